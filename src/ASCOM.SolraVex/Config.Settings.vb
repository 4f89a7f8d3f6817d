' Moves the driver's configuration between the controls of this form, the application settings
' store, the ASCOM Profile and a sectioned text file. Loading registers the profile first if
' needed, fills the controls from the settings, and then attaches a change handler to each
' editable control so that closing the form can offer to save. Saving walks the same tab page,
' group box and control tree, converts each control's text to the type of the setting with the
' same name, stores the settings and then writes them to the profile. A control's name is its
' setting key and its file key, so renaming a control without its setting breaks loading and
' saving. The restore routines reset the settings and then overwrite chosen controls with defaults
' for each card.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Runtime.InteropServices
Imports ASCOM
Imports ASCOM.Utilities
Imports System.Math
Imports ASCOM.DeviceInterface
Imports System.Text.RegularExpressions

Partial Public Class Config
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The rotate range is copied from the form to the card before the user is asked anything, so
    ''' the card keeps it even when Cancel is chosen. Validate_Limits runs before the flag test, so
    ''' it also runs when nothing was changed. Cancel does not stop the form closing; it only skips
    ''' SaveSettings.
    ''' </summary>
    Private Sub Config_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If myDome.card IsNot Nothing Then
            myDome.card.Rotate_Range_To = Def_Rotate_Range_To.Text
            myDome.card.Rotate_Range_From = Def_Rotate_Range_From.Text
        End If

        '
        ' Ask if defaults should be saved
        '
        Validate_Limits()
        ' zn_DefUpdated is set by the DefUpdated handlers wired in Config_Load and cleared at the
        ' end of LoadSettings, so the question appears only after an edit made since the last
        ' load.
        If zn_DefUpdated Then
            If MsgBox("Save Settings?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                SaveSettings()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The order matters: the profile and settings are loaded into the controls before any change
    ''' handler is attached, so filling the form does not mark it as modified.
    ''' </summary>
    Private Sub Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'Define the path to the help file

        HelpProvider1.HelpNamespace = myDome.HelpFileName

        '
        ' Check if the ASCOM Profile is registered
        '

        If myDome.AscomProfileIsRegistered = False Then
            '
            ' The driver has not been correctly installed 
            '
            myDome.InstallDllAndRegister()
            ' This branch builds a first profile: defaults go into My.Settings, are saved to the
            ' settings file, and are then written to the profile with selSave. LoadSettings is not
            ' called in this branch.
            myDome.RestoreMyDefaultsSettings() ' Read the defaults variables to Mysettings
            My.Settings.Save()
            myDome.Config_Read_Write_to_Registry(myDome.TReadWriteSelector.selSave) ' Read default 

        Else

            '
            ' The driver is properly registered in the ASCOM Profile. Read the variabls from the Profile and the configuration form.
            '
            myDome.Config_Read_Write_to_Registry(myDome.TReadWriteSelector.selLoad) ' Read from Regstry to MysSettings
            ' Runs after the profile has been read into My.Settings, so the controls show the
            ' profile's values. It also clears zn_DefUpdated.
            LoadSettings()    ' Read the Variables from Mysettings to the configuration form

        End If

        '
        ' Verify if the configuration can be made with the card connected.
        '

        Dim CardOpenResult As Integer
        ' The card checks and counter labels below run only when this test reports a card.
        If Dome_TopLevel_Command.MiveViaUSB_cardExists_Top(myDome.card) Then
            ' For the simulator, the card type is selected again from the stored settings before
            ' the card is opened.
            If myDome.card.CardType = CardIo.TCardTypes.stMiveViaUSBCard_Simulator Then
                myDome.card.Card_Select(myDome.card.GetCardTypeFromSettings)    ' Simulator
                CardOpenResult = myDome.card.CardOpen()
            End If


            ' The relay and sensor role groups become editable only for the v1.1, v1.2 and v2.0
            ' card types. For any other type they keep the state they had at design time.
            If myDome.card.CardType = CardIo.TCardTypes.stMiveViaUSBCard_v11 Or myDome.card.CardType = CardIo.TCardTypes.stMiveViaUSBCard_v12 Or myDome.card.CardType = CardIo.TCardTypes.stMiveViaUSBCard_v20 Then
                GroupBox_RelaysRole.Enabled = True
                GroupBox_SensorRole.Enabled = True

            End If
            Label_Def_Counter_Rotate.Text = myDome.card.CardRotateCounter_Get
            Label_Def_Counter_Az.Text = myDome.card.CounterAz
        End If

        ' While a telescope is connected, its type, park sensor type and selection button are
        ' locked, so they cannot change under a live connection.
        If myDome.m_scope IsNot Nothing Then
            If myDome.m_scope.ScopeConnected = True Then
                Def_Telescope_Type.Enabled = False
                Def_TelescopeParkSensorType.Enabled = False
                ButtonSelectScope.Enabled = False
            End If
        End If

        '
        ' Create modified event to record modification in defautls settings
        ' and initialise the callback subroutine of each control of the configuration form
        '
        For Each MyTabControl As Control In (Me.TabControl1.Controls)

            ' Only two levels are searched: the direct children of each tab page and the children
            ' of group boxes found there. Controls nested more deeply get no handler. A check box
            ' placed directly on a tab page is not wired either.
            For Each c As Control In (MyTabControl.Controls)
                Dim IsTextBox As Boolean = TypeOf c Is System.Windows.Forms.TextBox
                Dim IsMaskedTextBox As Boolean = TypeOf c Is System.Windows.Forms.MaskedTextBox
                Dim IsComboBox As Boolean = TypeOf c Is System.Windows.Forms.ComboBox
                Dim IsGroupBox As Boolean = TypeOf c Is System.Windows.Forms.GroupBox

                ' Plain TextBoxes use ModifiedChanged, which follows the user-edit Modified flag.
                ' The masked boxes and combo boxes below use TextChanged, which also fires when
                ' code sets their text, for example during file loading.
                If IsTextBox Then
                    Dim Box As TextBox = CType(c, TextBox)
                    AddHandler Box.ModifiedChanged, AddressOf DefUpdated
                End If

                If IsMaskedTextBox Then
                    Dim Box As MaskedTextBox = CType(c, MaskedTextBox)
                    AddHandler Box.TextChanged, AddressOf DefUpdated
                End If

                If IsComboBox Then
                    Dim Box As ComboBox = CType(c, ComboBox)
                    AddHandler Box.TextChanged, AddressOf DefUpdated
                End If

                If IsGroupBox Then
                    For Each ch As Control In (c.Controls)
                        Dim IsTextBox_ch As Boolean = TypeOf ch Is System.Windows.Forms.TextBox
                        Dim IsMaskedTextBox_ch As Boolean = TypeOf ch Is System.Windows.Forms.MaskedTextBox
                        Dim IsComboBox_ch As Boolean = TypeOf ch Is System.Windows.Forms.ComboBox
                        Dim IsCheckBox_ch As Boolean = TypeOf ch Is System.Windows.Forms.CheckBox
                        If IsTextBox_ch Then
                            Dim Box As TextBox = CType(ch, TextBox)
                            AddHandler Box.ModifiedChanged, AddressOf DefUpdated
                        End If

                        If IsMaskedTextBox_ch Then
                            Dim Box As MaskedTextBox = CType(ch, MaskedTextBox)
                            AddHandler Box.TextChanged, AddressOf DefUpdated
                        End If

                        If IsComboBox_ch Then
                            Dim Box As ComboBox = CType(ch, ComboBox)
                            AddHandler Box.TextChanged, AddressOf DefUpdated
                        End If

                        If IsCheckBox_ch Then
                            Dim Box As CheckBox = CType(ch, CheckBox)
                            AddHandler Box.CheckedChanged, AddressOf DefUpdated
                        End If
                    Next
                End If

            Next
        Next


    End Sub


    ''' <summary>
    ''' Only controls inside a group box on a tab page are saved; controls placed directly on a tab
    ''' page are skipped. Every saved control needs a setting with exactly its name.
    ''' </summary>
    Public Sub SaveSettings()
        ' Set the control that contains the text
        '
        ' Save Each control and its value of the configuration form into MySettings...

        ' Tcontrol will allow me to browse all controls placed on the configuration form and in each group box
        '

        For Each MyTabControl As Control In (Me.TabControl1.Controls)

            For Each c As Control In (MyTabControl.Controls)

                Dim IsGroupBox As Boolean = TypeOf c Is System.Windows.Forms.GroupBox
                If IsGroupBox Then
                    For Each ch As Control In (c.Controls)
                        Dim IsTextBox_ch As Boolean = TypeOf ch Is System.Windows.Forms.TextBox
                        Dim IsMaskedTextBox_ch As Boolean = TypeOf ch Is System.Windows.Forms.MaskedTextBox
                        Dim IsComboBox_ch As Boolean = TypeOf ch Is System.Windows.Forms.ComboBox
                        Dim IsCheckBox_ch As Boolean = TypeOf ch Is System.Windows.Forms.CheckBox
                        Dim Key As String = ch.Name


                        If IsTextBox_ch Or IsMaskedTextBox_ch Or IsComboBox_ch Then
                            Dim MyControl As Control = ch
                            Dim Myvalue As Object = Nothing
                            ' The target type is taken from the setting's current value, so that
                            ' value must not be Nothing. The matching Case then decides how the
                            ' text is converted.
                            Dim MyType As String = My.Settings.Item(Key).GetType().FullName
                            Select Case MyType
                                Case "System.String"
                                    Myvalue = MyControl.Text
                                Case "System.Integer"
                                    ' Numeric text first goes through My_CDbl, then CInt rounds to
                                    ' the nearest even number at .5. For example, "12.6" gives 13
                                    ' and "2.5" gives 2.
                                    Myvalue = CInt(My_CDbl(MyControl.Text))
                                Case "System.Int32"
                                    Myvalue = CInt(My_CDbl(MyControl.Text))
                                Case "System.Int64"
                                    Myvalue = CLng(My_CDbl(MyControl.Text))
                                Case "System.Long"
                                    Myvalue = CLng(My_CDbl(MyControl.Text))
                                Case "System.Double"
                                    Myvalue = My_CDbl(MyControl.Text)
                                Case "System.DateTime"
                                    ' CDate parses with the current culture, so a date written
                                    ' under another culture may fail to convert.
                                    Myvalue = CDate(MyControl.Text)
                                Case "System.Boolean"
                                    ' A Boolean setting stored in a text control is read as a
                                    ' number: "0" gives False and any other number, such as "1",
                                    ' gives True.
                                    Myvalue = CBool(My_CDbl(MyControl.Text))
                                Case "System.Byte"
                                    ' Byte settings accept only 0 to 255 after rounding. Text such
                                    ' as "300" raises an overflow.
                                    Myvalue = CByte(My_CDbl(MyControl.Text))
                                Case Else
                                    MsgBox("Save Settings - Unhandlet settings type", MsgBoxStyle.OkOnly)
                            End Select
                            My.Settings.Item(Key) = Myvalue
                        End If

                        ' Check boxes bypass the type switch: their Checked state is stored
                        ' directly.
                        If IsCheckBox_ch Then
                            Dim MyControl As CheckBox = CType(ch, CheckBox)
                            My.Settings.Item(Key) = MyControl.Checked
                        End If

                    Next
                End If
            Next
        Next


        '
        ' Add to MySettings each object of the MySetting not related to a control of the config Form
        '
        If myDome.card IsNot Nothing Then
            ' Card event state is set before My.Settings.Save, so the profile write that follows
            ' sees the card already updated.
            myDome.card.Shutter_AutoClose_Events = CardDllEvent.dllEventEnable
        End If
        '
        ' Save MySettings to the file generated by microsoft vb 10
        '
        My.Settings.Save()

        ' Below, Write myDome settings into the ASCOM Profile

        myDome.Config_Read_Write_to_Registry(myDome.TReadWriteSelector.selSave) ' Save to the ASCOM Profile only the variables linked to the configuration form

        ' Above, Write myDome settings into the ASCOM Profile

    End Sub


    ''' <summary>
    ''' Builds one line for each text, masked, combo or check box control inside a group box, in the
    ''' form Name = "value". Sorting these lines puts them in order of control name, so the file
    ''' order does not depend on the form layout.
    ''' </summary>
    Public Sub Settings_Save_To_File(ByVal FileName As String)
        Dim Ligne As String
        Dim list As New List(Of String)
        Ligne = ""

        For Each MyTabControl As Control In (Me.TabControl1.Controls)

            For Each GroupBox_In_TabControl As Control In (MyTabControl.Controls)

                Dim IsGroupBox As Boolean = TypeOf GroupBox_In_TabControl Is System.Windows.Forms.GroupBox
                If IsGroupBox Then
                    For Each Control_In_GroupBox As Control In (GroupBox_In_TabControl.Controls)
                        Dim IsTextBox_ch As Boolean = TypeOf Control_In_GroupBox Is System.Windows.Forms.TextBox
                        Dim IsMaskedTextBox_ch As Boolean = TypeOf Control_In_GroupBox Is System.Windows.Forms.MaskedTextBox
                        Dim IsComboBox_ch As Boolean = TypeOf Control_In_GroupBox Is System.Windows.Forms.ComboBox
                        Dim IsCheckBox_ch As Boolean = TypeOf Control_In_GroupBox Is System.Windows.Forms.CheckBox
                        Dim Key As String = Control_In_GroupBox.Name

                        Dim MyValue As String = ""


                        If IsTextBox_ch Or IsMaskedTextBox_ch Or IsComboBox_ch Then
                            MyValue = Control_In_GroupBox.Text
                        End If

                        If IsCheckBox_ch Then
                            Dim MyControl As CheckBox = CType(Control_In_GroupBox, CheckBox)
                            ' CStr of a Boolean gives "True" or "False", which is the exact text
                            ' Settings_Load_From_File tests for.
                            MyValue = CStr(MyControl.Checked)
                        End If

                        If IsTextBox_ch Or IsMaskedTextBox_ch Or IsComboBox_ch Or IsCheckBox_ch Then
                            ' The value is written between double quotes with nothing escaped
                            ' inside them.
                            Ligne = Key & " = " & Chr(34) & MyValue & Chr(34) & vbCrLf
                            list.Add(Ligne)
                        End If

                    Next
                End If
            Next
        Next

        list.Sort()

        ' The first write passes append False, which creates or truncates the file. Every later
        ' write appends.
        My.Computer.FileSystem.WriteAllText(FileName, "[header]" & vbCrLf, False)
        My.Computer.FileSystem.WriteAllText(FileName, "programm_name = " & Chr(34) & "MiveVia Driver" & Chr(34) & vbCrLf, True)
        My.Computer.FileSystem.WriteAllText(FileName, "programm_version = " & Chr(34) & myDome.getVersionNumber() & Chr(34) & vbCrLf, True)
        My.Computer.FileSystem.WriteAllText(FileName, "file_name = " & Chr(34) & FileName & Chr(34) & vbCrLf, True)
        My.Computer.FileSystem.WriteAllText(FileName, "file_format_version = " & Chr(34) & "ver. 1.0" & Chr(34) & vbCrLf & vbCrLf, True)

        ' The controls are written under [SC], the section that Settings_Load_From_File reads
        ' back.
        My.Computer.FileSystem.WriteAllText(FileName, "[SC]" & vbCrLf, True)


        For Each Ligne In list
            My.Computer.FileSystem.WriteAllText(FileName, Ligne, True)
        Next

    End Sub

    ''' <summary>
    ''' Values go into the form controls only. My.Settings and the profile change only if
    ''' SaveSettings runs afterwards, for example through the save prompt when the form closes.
    ''' </summary>
    Public Sub Settings_Load_From_File(ByVal FileName As String)
        Dim Ligne As String
        Dim list As New List(Of String)
        Ligne = ""
        ' The weather object reads the file; the main window makes it only once it runs.
        If myDome.m_Weather Is Nothing Then myDome.m_Weather = New Weather()

        For Each MyTabControl As Control In (Me.TabControl1.Controls)

            For Each GroupBox_In_TabControl As Control In (MyTabControl.Controls)

                Dim IsGroupBox As Boolean = TypeOf GroupBox_In_TabControl Is System.Windows.Forms.GroupBox
                If IsGroupBox Then
                    For Each Control_In_GroupBox As Control In (GroupBox_In_TabControl.Controls)
                        Dim IsTextBox_ch As Boolean = TypeOf Control_In_GroupBox Is System.Windows.Forms.TextBox
                        Dim IsMaskedTextBox_ch As Boolean = TypeOf Control_In_GroupBox Is System.Windows.Forms.MaskedTextBox
                        Dim IsComboBox_ch As Boolean = TypeOf Control_In_GroupBox Is System.Windows.Forms.ComboBox
                        Dim IsCheckBox_ch As Boolean = TypeOf Control_In_GroupBox Is System.Windows.Forms.CheckBox
                        Dim Key As String = Control_In_GroupBox.Name

                        Dim MyValue As String = ""


                        If IsTextBox_ch Or IsMaskedTextBox_ch Or IsComboBox_ch Or IsCheckBox_ch Then
                            ' Each control looks up its own name as the key in section "SC" of the
                            ' file.
                            MyValue = myDome.m_Weather.ReadINI("SC", Key, FileName)

                            If IsTextBox_ch Or IsMaskedTextBox_ch Or IsComboBox_ch Then
                                ' Setting Text here raises TextChanged on masked and combo boxes,
                                ' so loading from a file can set zn_DefUpdated.
                                Control_In_GroupBox.Text = MyValue
                            End If

                            If IsCheckBox_ch Then
                                Dim MyControl As CheckBox = CType(Control_In_GroupBox, CheckBox)
                                ' A check box is ticked only on an exact "True"; any other text,
                                ' including "true", leaves it unticked.
                                MyControl.Checked = MyValue = "True"
                            End If

                        End If

                    Next
                End If
            Next
        Next

    End Sub


    ''' <summary>
    ''' This mirrors the tree walk of SaveSettings, so the same controls are filled that
    ''' SaveSettings writes back. Each setting is turned into text with CType, whatever its stored
    ''' type.
    ''' </summary>
    Public Sub LoadSettings()
        ' Set the control that contains the text
        '
        ' Load the back the variables from MySettings to each control of the configuration form

        ' TCopntrol will allow me to browse all controls placed on the configuration form and in each group box
        '

        For Each MyTabControl As Control In (Me.TabControl1.Controls)

            For Each c As Control In (MyTabControl.Controls)

                Dim IsGroupBox As Boolean = TypeOf c Is System.Windows.Forms.GroupBox
                If IsGroupBox Then
                    For Each ch As Control In (c.Controls)
                        Dim IsTextBox_ch As Boolean = TypeOf ch Is System.Windows.Forms.TextBox
                        Dim IsMaskedTextBox_ch As Boolean = TypeOf ch Is System.Windows.Forms.MaskedTextBox
                        Dim IsComboBox_ch As Boolean = TypeOf ch Is System.Windows.Forms.ComboBox
                        Dim IsCheckBox_ch As Boolean = TypeOf ch Is System.Windows.Forms.CheckBox
                        Dim Key As String = ch.Name

                        If IsTextBox_ch Or IsMaskedTextBox_ch Or IsComboBox_ch Then
                            Dim MyControl As Control = ch
                            MyControl.Text = CType(My.Settings.Item(Key), String)
                        End If

                        If IsCheckBox_ch Then
                            Dim MyControl As CheckBox = CType(ch, CheckBox)
                            MyControl.Checked = CType(My.Settings.Item(Key), Boolean)
                        End If

                    Next
                End If
            Next
        Next


        ' The DomeWay counter is divided by the counts-for-360 value on the form and rounded to
        ' one decimal. For example, 5000 / 3461 is about 1.4447, shown as "1.4". That field must
        ' hold a nonzero integer text.
        DomeWay_Counter.Text = CStr(Round(myDome.DomeAzCounter_DomeWay / CInt(Def_DomeAzCounterFor360.Text), 1))

        ' The flag is cleared last, after filling controls whose TextChanged handlers may already
        ' have set it.
        zn_DefUpdated = False ' No pending modification of the settings
    End Sub


    ''' <summary>
    ''' Every setting is set back to its declared default and saved. This touches neither the form
    ''' nor the profile.
    ''' </summary>
    Public Sub Restore_Defaults_From_App_Settings()
        Dim a As Object
        Dim Typename As String

        '
        '  copy / restore Defaults from  MySettings for each kind of systeme
        '
        For Each a In My.Settings.Properties
            Dim MySettingName As Object = a.Name
            Dim MyDefaultValue As Object = Nothing

            ' The conversion type comes from the setting's current value, and the default is
            ' converted to match. Double converts the default object directly; the other types
            ' convert its string form.
            Typename = My.Settings.Item(MySettingName).GetType().FullName
            Select Case Typename
                Case "System.String"
                    MyDefaultValue = a.DefaultValue.ToString
                Case "System.Integer"
                    MyDefaultValue = CInt(a.DefaultValue.ToString)
                Case "System.Int32"
                    MyDefaultValue = CInt(a.DefaultValue.ToString)
                Case "System.Int64"
                    MyDefaultValue = CLng(a.DefaultValue.ToString)
                Case "System.Long"
                    MyDefaultValue = CLng(a.DefaultValue.ToString)
                Case "System.Double"
                    MyDefaultValue = CDbl(a.DefaultValue)
                Case "System.DateTime"
                    MyDefaultValue = CDate(a.DefaultValue.ToString)
                Case "System.Boolean"
                    MyDefaultValue = CBool(a.DefaultValue.ToString)
                Case "System.Byte"
                    MyDefaultValue = CByte(a.DefaultValue.ToString)
                Case Else
                    MsgBox("Save Settings - Unhandlet settings type", MsgBoxStyle.OkOnly)
            End Select
            My.Settings.Item(MySettingName) = MyDefaultValue

        Next

        My.Settings.Save()
    End Sub

#Region "Restore_Defaults_From_My_Settings"
    ''' <summary>
    ''' When the card name text matches none of these names, nothing is changed.
    ''' RestoreDefaultsSettings instead falls back to the simulator.
    ''' </summary>
    Private Sub RestoreDefaultSettings_InpOut()



        ' Set the control that contains the text
        Select Case Def_Card_Name.Text
            Case "Simulator"
                RestoreDefaultsSettings_00_InpOut() ' install simulator default
            Case "MiveViaUSB v1.0"
                RestoreDefaultsSettings_10_InpOut()
            Case "MiveViaUSB v1.1"
                RestoreDefaultsSettings_11_InpOut()
            Case "MiveViaUSB v1.2"
                RestoreDefaultsSettings_12_InpOut()
            Case "MiveViaUSB v2.0"
                RestoreDefaultsSettings_20_InpOut()
        End Select

    End Sub
    ''' <summary>
    ''' The card name and dome radius are kept because Reset and LoadSettings overwrite every
    ''' control. Both are written back before the defaults for that card and radius are chosen.
    ''' </summary>
    Private Sub RestoreDefaultsSettings()
        Dim CardName As String = Def_Card_Name.Text
        Dim RadiusString As String = Def_DomeRadius.Text
        ' Set the control that contains the text)
        My.Settings.Reset()
        LoadSettings() ' Load from MySetting to the configuration form
        Def_Card_Name.Text = CardName
        Def_DomeRadius.Text = RadiusString
        ' The radius is compared as exact text. "2000" sets 4627, while "2000.0" or " 2000" falls
        ' to Case Else and sets 1111.
        Select Case Def_DomeRadius.Text
            Case CStr(1500)
                Def_DomeAzCounterFor360.Text = CStr(3461)

            Case CStr(2000)
                Def_DomeAzCounterFor360.Text = CStr(4627)

            Case CStr(2750)
                Def_DomeAzCounterFor360.Text = CStr(6381)

            Case Else


                Def_DomeAzCounterFor360.Text = CStr(1111)
        End Select

        ' Set the control that contains the text
        Select Case Def_Card_Name.Text
            Case "Simulator"
                RestoreDefaultsSettings_00() ' install simulator default
            Case "MiveViaUSB v1.0"
                RestoreDefaultsSettings_10()
            Case "MiveViaUSB v1.1"
                RestoreDefaultsSettings_11()
            Case "MiveViaUSB v1.2"
                RestoreDefaultsSettings_12()
            Case "MiveViaUSB v2.0"
                RestoreDefaultsSettings_20()
            ' An unknown card name gets the simulator defaults.
            Case Else
                RestoreDefaultsSettings_00()


        End Select

    End Sub

#End Region

#Region "Subroutines_RestoreDefaultsSettings_20"

    ''' <summary>
    ''' Fills the relay and sensor role fields with the v2.0 numbering. Sensor roles 1 to 13 take
    ''' the same numbers. The first eight relay roles use numbers 1 to 8, and the extra relays and
    ''' the second shutter use 21 to 26. Only the form changes here; SaveSettings must run to store
    ''' these values.
    ''' </summary>
    Private Sub RestoreDefaultsSettings_20_InpOut()

        Def_Card_Name.Text = "MiveViaUSB v2.0"
        Def_Relays_Role_Number_01_Rotation_CCW.Text = CStr(1)
        Def_Relays_Role_Number_02_Rotation_CW.Text = CStr(2)
        Def_Relays_Role_Number_03_Shutter_1_Open.Text = CStr(3)
        Def_Relays_Role_Number_04_Shutter_1_Close.Text = CStr(4)
        Def_Relays_Role_Number_05_Scope_On_Off.Text = CStr(8) ' Changed 20131110
        Def_Relays_Role_Number_06_CCD_On_Off.Text = CStr(7)
        Def_Relays_Role_Number_07_Light_On_Off.Text = CStr(6)
        Def_Relays_Role_Number_08_Fan_On_Off.Text = CStr(5) ' Changed 20131110
        Def_Relays_Role_Number_09_REL1.Text = CStr(21)
        Def_Relays_Role_Number_10_REL2.Text = CStr(22)
        Def_Relays_Role_Number_11_REL3.Text = CStr(23)
        Def_Relays_Role_Number_12_REL4.Text = CStr(24)
        Def_Relays_Role_Number_13_Shutter2_Open.Text = CStr(25)
        Def_Relays_Role_Number_14_Shutter2_Close.Text = CStr(26)
        Def_Sensor_Role_Number_01_Az_Counter.Text = CStr(1)
        Def_Sensor_Role_Number_02_Rotate_CCW.Text = CStr(2)
        Def_Sensor_Role_Number_03_Home.Text = CStr(3)
        Def_Sensor_Role_Number_04_Shutter_1_Open.Text = CStr(4)
        Def_Sensor_Role_Number_05_Shutter_1_Close.Text = CStr(5)
        Def_Sensor_Role_Number_06_Shutter_2_Open.Text = CStr(6)
        Def_Sensor_Role_Number_07_Shutter_2_Close.Text = CStr(7)
        Def_Sensor_Role_Number_08_Scope_At_Home.Text = CStr(8)
        Def_Sensor_Role_Number_09_Rain_Sensor.Text = CStr(9)
        Def_Sensor_Role_Number_10_Cloud_Sensor.Text = CStr(10)
        Def_Sensor_Role_Number_11_Observatory_Safe.Text = CStr(11)
        Def_Sensor_Role_Number_12_Power_Failure.Text = CStr(12)
        Def_Sensor_Role_Number_13_Free_Input.Text = CStr(13)

    End Sub


#End Region


End Class
