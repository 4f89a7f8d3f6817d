' Drives the settings form's buttons and text boxes. It fills the form with default values, saves
' and closes, picks files and folders through the shared open and folder dialogs, opens logs in
' Notepad, and sends some values straight to the running dome objects (`myDome`, its card, weather
' and scope). The flag `zn_DefUpdated` is set when defaults are restored or the weather interval
' reaches a live weather object, and it is cleared only on the save path. Handlers that touch the
' card first check that `myDome.card` exists, so the form also works with no card attached.
#Region "Imports"


#End Region


Partial Public Class Config
    Inherits System.Windows.Forms.Form

#Region "RestoreDefaultsSettings"

    ''' <summary>
    ''' Resets the form's controls to their default values and sets `zn_DefUpdated`. Nothing is
    ''' stored here; the values last only until `SaveSettings` runs. Several assignments fire
    ''' `TextChanged` handlers further down, so restoring defaults can also change live hardware and
    ''' weather settings.
    ''' </summary>
    Private Sub RestoreDefaultsSettings_00()

#Region "inpout.dll"

        RestoreDefaultsSettings_00_InpOut()
        ' Set after the InpOut defaults, so this checked state is the one left in place even if
        ' that call sets the same box.
        Def_Card_NegHomeSensor.CheckState = CheckState.Checked

#End Region

        Def_Low_Battery_Treshold_Shutter.Text = "11"
        Def_Low_Battery_Treshold_Dome.Text = "11"
        ' Numbers assigned to `.Text` are turned into strings implicitly, here and in the lines
        ' below.
        Def_GoToPowerFail_Counter_Max.Text = 5

        ' Setting this text already fires `Def_DomeAzCounterFor360_TextChanged`, which writes the
        ' scale once before the next line writes it again with the same result.
        Def_DomeAzCounterFor360.Text = 900
        ' Degrees per counter step: 360 / 900 = 0.4.
        Def_CounterScale.Text = 360 / CDbl(Def_DomeAzCounterFor360.Text)
        ' The limits of -900 and 900 equal one full turn of counts (900 for 360 degrees) in each
        ' direction.
        Def_DomeAzCounter_Min.Text = -900
        Def_DomeAzCounter_Max.Text = 900

        Def_DomeHomePosition.Text = 0
        Def_DomeParkPosition.Text = 0
        Def_DomeStopPause.Text = 1000
        Def_Gem_Axis.Text = 0
        Def_Relays_Name_01.Text = "Rotation CW"
        Def_Relays_Name_02.Text = "Rotation CCW"
        Def_Relays_Name_03.Text = "Shutter Open"
        Def_Relays_Name_04.Text = "Shutter Close"
        Def_Relays_Name_05.Text = "Telescope On/Off"
        Def_Relays_Name_06.Text = "Camera On/Off"
        Def_Relays_Name_07.Text = "Light On/Off"
        Def_Relays_Name_08.Text = "Fan On/Off"
        Def_Relays_Name_09.Text = "REL1"
        Def_Relays_Name_10.Text = "REL2"
        Def_Relays_Name_11.Text = "REL3"
        Def_Relays_Name_12.Text = "REL4"
        Def_Relays_Name_13.Text = "Shutter 2 - Open"
        Def_Relays_Name_14.Text = "Shutter 2 - Close"
        Def_Scope_X0.Text = 0
        Def_Scope_Y0.Text = 0
        Def_Scope_Z0.Text = 0
        Def_TelescopePositionScanInterval.Text = 2
        Def_SideOfPier_Use.Checked = True
        Def_Sensor_Name_01.Text = "Az Counter"
        Def_Sensor_Name_02.Text = "Rotate CWW"
        Def_Sensor_Name_03.Text = "Dome At Home"
        Def_Sensor_Name_04.Text = "Shutter 1 Open"
        Def_Sensor_Name_05.Text = "Shutter 1 Close"
        Def_Sensor_Name_06.Text = "Shutter 2 Open"
        Def_Sensor_Name_07.Text = "Shutter 2 Close"
        Def_Sensor_Name_08.Text = "Scope At Home"
        Def_Sensor_Name_09.Text = "Rain Sensor"
        Def_Sensor_Name_10.Text = "Cloud Sensor"
        Def_Sensor_Name_11.Text = "Observatory Safe"
        Def_Sensor_Name_12.Text = "Power Failure"
        Def_Sensor_Name_13.Text = "Free Input"
        Def_Card_USBdress.Text = 0
        ' Setting both debounce boxes fires `Def_CounterDebounceTime_TextChanged`, so a connected
        ' card that is not the simulator gets 2 and then 30 as soon as defaults are restored.
        Def_DebounceTime_Counter.Text = 2
        Def_DebounceTime_Sensors.Text = 30
        Def_Precision.Text = "1 degrees"
        Def_Site_Latitude_Direction.Text = "N"
        Def_Site_Latitude_Degrees.Text = 0
        Def_Site_Latitude_Minutes.Text = 0
        Def_Site_Latitude_Seconds.Text = 0
        Def_Site_Longitude_Direction.Text = "E"
        Def_Site_Longitude_Degrees.Text = 0
        Def_Site_Longitude_Minutes.Text = 0
        Def_Site_Longitude_Seconds.Text = 0
        Def_TelescopeParkSensorType.Text = "Do not Use AtPark"
        Def_TelescopeAtPark_Alt.Text = 180
        Def_TelescopeAtPark_Az.Text = 0
        Def_telescopeWakeUpPause.Text = 2
        Def_Telescope_Type.Text = "ASCOM"
        Def_Telescope_Sync_Slave.CheckState = CheckState.Checked
        Def_ShutterSensorDelay.Text = 3000
        Def_ShutterMaxOpeningTime.Text = 50
        Def_RotateMinDelta.Text = 1
        Def_DomeInertia.Text = 0

        Def_ProgramLoopTime.Text = 10
        Def_Rotate_TimeCheck.Text = 5
        Def_SensorsLoopTime.Text = 5
        Def_Log_FileName.Text = myDome.DefaultProgramLogFileName
        Def_Log_FileName_ASCOM.Text = myDome.DefaultProgramLogASCOMFileName
        Def_Log_Enable.Checked = True
        Def_Log_Max_File_Size.Text = 1024

        Def_Weather_AllSky_Camera_Ip_Address.Text = ""

        Def_Weather_Current_Sky_Condition_Log_Filename.Text = ""
        Def_Weather_CurrentData_FileName.Text = ""
        Def_Weather_StationType.Text = "None"
        Def_Weather_Boltwood_CloudSensor_Log_Directory.Text = ""
        Def_Weather_CloudSensor_Type.Text = "None"
        ' Fires `Def_WeatherScanInterval_TextChanged`, which applies 5 to a running weather object
        ' and then marks `zn_DefUpdated`.
        Def_WeatherScanInterval.Text = 5

        Def_WeatherMidWindSpeed.Text = 5
        Def_WeatherHiWindSpeed.Text = 40


        Def_Weather_GoToBadWeatherCounter_Max.Text = 5
        Def_Weather_SQM_Status_FileName.Text = ""

        Def_Thermometers_Delta_Temp.Text = 0

        Def_Use_Card_Cloud_Sensor.Checked = False
        Def_Use_Card_Rain_Sensor.Checked = False
        Def_Use_Card_NoPower_Sensor.Checked = False
        Def_Use_Card_FreeInput_Sensor.Checked = False
        Def_Use_Low_Dome_Battery_Treshold.Checked = False
        Def_Use_Low_Shutter_Battery_Treshold.Checked = False
        Def_Use_Bad_Weather.Checked = False
        Def_Max_Graph_List_Count.Text = 100

        Def_MapPoint_UseMapPoint.Checked = False
        Def_MapPoint_FileName.Text = "MapPoints.txt"
        Def_Rotate_Range_To.Text = 0
        Def_Rotate_Range_From.Text = 0
        Def_Max_Derotate_Angle.Text = 180

        Def_Use_Two_Shutters.Checked = False
        Def_Shutter_HavePower_Only_AtHomeSensor.Checked = False
        Def_Shutter_Powered_By_Cable.Checked = True

        Def_Script_Directory.Text = "c:\MiveVia\Scripts"

        ' Marks the form as holding values that differ from the saved settings. Only
        ' `ButtonSaveSettings_Click` clears it.
        zn_DefUpdated = True
    End Sub

    ''' <summary>
    ''' Closes without saving and leaves `zn_DefUpdated` as it is.
    ''' </summary>
    Private Sub Button_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Exit.Click
        Me.Close()
    End Sub

    Private Sub ButtonSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveSettings.Click
        ' Saves first, then clears the flag, so the flag is false by the time `Me.Close()` runs.
        SaveSettings()
        zn_DefUpdated = False
        Me.Close()
    End Sub

    Private Sub Button_RestoreDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_RestoreDefault.Click
        RestoreDefaultsSettings()
    End Sub

    ''' <summary>
    ''' `Val` reads leading digits and ignores the rest instead of throwing as `CDbl` would. For
    ''' example, "9x" gives 9 and a scale of 40.
    ''' </summary>
    Private Sub Def_DomeAzCounterFor360_TextChanged(sender As Object, e As EventArgs) Handles Def_DomeAzCounterFor360.TextChanged
        ' This runs on every keystroke. Val reads empty text as 0, so a box cleared while typing
        ' shows an infinite scale, as a count of 0 does, until a number is typed.
        Def_CounterScale.Text = 360 / Val(Def_DomeAzCounterFor360.Text)
    End Sub

    Private Sub ButtonSetParkPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetParkPosition.Click
        ' After `setPark` the box is refreshed from the stored setting, not from the dome object.
        myDome.setPark()
        Def_DomeParkPosition.Text = My.Settings.Def_DomeParkPosition
    End Sub

    Private Sub ButtonCalibrate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCalibrate.Click
        If MsgBox("Do you want to start dome calibration?" & vbNewLine & _
                  "Do not move dome while calibration in progress !!!", _
                   MsgBoxStyle.OkCancel,
                  "Calibrate Dome") = MsgBoxResult.Ok Then
            ' Only the requested action is set and the form closes. Nothing here waits for
            ' calibration. Cancel leaves everything unchanged.
            myDome.DomeAction = CardIo.TAction.DomeCalibrate
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Shared by both debounce boxes, so a change in either one resends both values. With no card,
    ''' or with the simulator card, nothing is sent.
    ''' </summary>
    Private Sub Def_CounterDebounceTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Def_DebounceTime_Counter.TextChanged, Def_DebounceTime_Sensors.TextChanged

        If myDome.card Is Nothing Then
            Exit Sub
        End If
        If myDome.card.CardType = CardIo.TCardTypes.stMiveViaUSBCard_Simulator Then
            Exit Sub
        End If
        ' `CInt` throws on empty or non-numeric text. With `Resume Next` only the failing call is
        ' skipped. For example, a cleared counter box still lets the sensors value reach the card.
        On Error Resume Next
        myDome.card.CardSetCounterDebounceTime_Counter(CInt(Def_DebounceTime_Counter.Text))
        myDome.card.CardSetCounterDebounceTime_Sensors(CInt(Def_DebounceTime_Sensors.Text))
    End Sub

    Private Sub ButtonSelectScope_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectScope.Click
        myDome.SelectScope()

    End Sub

    Private Sub ButtonGetCurrentPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetCurrentPosition.Click
        ' A missing scope object is reported as power being off, while an existing but unconnected
        ' scope gets a separate message.
        If myDome.m_scope IsNot Nothing Then
            If myDome.m_scope.ScopeConnected Then
                Def_TelescopeAtPark_Az.Text = myDome.m_scope.Az
                Def_TelescopeAtPark_Alt.Text = myDome.m_scope.Alt
                ' `SaveSettings` stores every field on the form, not just the park Alt and Az. Any
                ' other unsaved edits are therefore kept at this point too.
                SaveSettings()
            Else
                MsgBox("Telescope is not connected", MsgBoxStyle.Critical, "Telescope")
            End If
        Else
            MsgBox("Telescope is not on" & vbNewLine & _
                    "Turn on telescope power relay", MsgBoxStyle.Critical, "Telescope")
        End If
    End Sub

    Private Sub Button_SetTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SetTime.Click
        myDome.MyTelescopeSetTime()
    End Sub

    Private Sub Button_ViewLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ViewLog.Click
        Dim fname As String
        Dim x As String

        ' Reads the saved setting, not `Def_Log_FileName.Text`, so a path picked but not yet saved
        ' is not the one opened.
        fname = My.Settings.Def_Log_FileName
        fname = Log.GetLogFileName(fname, myDome.DefaultProgramLogFileName)
        ' Quotes around the path keep a path with spaces as one argument to Notepad.
        x = "notepad.exe """ & fname & """"
        Shell(x, AppWinStyle.NormalFocus)

    End Sub

    Private Sub Button_Select_Current_Wether_FileName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Select_Current_Wether_FileName.Click
        ' The dialog result is not checked. The box is overwritten with whatever `FileName` holds
        ' when the dialog returns.
        OpenFileDialog1.FileName = Def_Weather_CurrentData_FileName.Text
        OpenFileDialog1.ShowDialog()
        Def_Weather_CurrentData_FileName.Text = OpenFileDialog1.FileName

    End Sub

    Private Sub Button_Select_CloudSensor_Status_FileName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Select_CloudSensor_Status_FileName.Click
        ' `On Error Resume Next` skips any error from the dialog steps. `On Error GoTo 0` restores
        ' normal error handling before the method ends.
        On Error Resume Next
        OpenFileDialog1.FileName = Def_Weather_Current_Sky_Condition_Log_Filename.Text
        OpenFileDialog1.ShowDialog()
        Def_Weather_Current_Sky_Condition_Log_Filename.Text = OpenFileDialog1.FileName
        On Error GoTo 0
    End Sub

    Private Sub Button_Select_Boltwood_Log_Directory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Select_Boltwood_Log_Directory.Click
        ' The current box value becomes the starting folder, and the box takes `SelectedPath`
        ' whichever way the dialog closes.
        FolderBrowserDialog1.SelectedPath = Def_Weather_Boltwood_CloudSensor_Log_Directory.Text
        FolderBrowserDialog1.ShowDialog()
        Def_Weather_Boltwood_CloudSensor_Log_Directory.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub Def_WeatherScanInterval_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Def_WeatherScanInterval.TextChanged
        If Not myDome.m_Weather Is Nothing Then
            ' The interval is applied to the running weather object straight away, and the flag is
            ' marked only when that object exists. While TextChanged runs, Mono's masked box still
            ' shows its prompt characters ("5__", or "___" when its mask is set), so Val reads the number.
            myDome.m_Weather.RefreshInterval = CInt(Val(Def_WeatherScanInterval.Text))
            zn_DefUpdated = True
        End If
    End Sub

    Private Sub Button_Select_Log_FileName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Select_Log_FileName.Click
        Dim fname As String

        fname = My.Settings.Def_Log_FileName
        fname = Log.GetLogFileName(fname, myDome.DefaultProgramLogFileName)

        ' The dialog starts in the folder of the current log. `FileName` is cleared first, so an
        ' empty result after the dialog leaves the box unchanged.
        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.GetParentPath(fname)
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName <> "" Then
            Def_Log_FileName.Text = OpenFileDialog1.FileName
        End If

    End Sub

    ''' <summary>
    ''' Same steps as the program log picker, but with the ASCOM log setting and default name.
    ''' </summary>
    Private Sub Button_Select_Log_FileName_ASCOM_Click(sender As Object, e As EventArgs) Handles Button_Select_Log_FileName_ASCOM.Click
        Dim fname As String

        fname = My.Settings.Def_Log_FileName_ASCOM
        fname = Log.GetLogFileName(fname, myDome.DefaultProgramLogASCOMFileName)

        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.GetParentPath(fname)
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName <> "" Then
            Def_Log_FileName_ASCOM.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same as `Button_ViewLog_Click`, for the ASCOM log. It also reads the saved setting rather
    ''' than the text box.
    ''' </summary>
    Private Sub Button_ViewLog_ASCOM_Click(sender As Object, e As EventArgs) Handles Button_ViewLog_ASCOM.Click

        Dim fname As String
        Dim x As String

        fname = My.Settings.Def_Log_FileName_ASCOM
        fname = Log.GetLogFileName(fname, myDome.DefaultProgramLogASCOMFileName)

        x = "notepad.exe """ & fname & """"
        Shell(x, AppWinStyle.NormalFocus)
    End Sub

    Private Sub Button_Reg_ASCOM_Click(sender As Object, e As EventArgs) Handles Button_Reg_ASCOM.Click
        ' Registering goes through `InstallDllAndRegister`, while unregistering calls
        ' `MyRegUnregASCOM` directly with `False`.
        myDome.InstallDllAndRegister()
    End Sub

    Private Sub Button_UnReg_ASCOM_Click(sender As Object, e As EventArgs) Handles Button_UnReg_ASCOM.Click
        myDome.MyRegUnregASCOM(False)
    End Sub

    Private Sub Button_Select_MapPoint_FileName_Click(sender As Object, e As EventArgs) Handles Button_Select_MapPoint_FileName.Click
        Dim fname As String

        fname = Def_MapPoint_FileName.Text
        ' Unlike the log pickers, this starts from the text box, so an unsaved typed name is used.
        ' The dialog is preset with the resolved path, and that path is written back to the box
        ' whichever way the dialog closes.
        fname = Log.GetLogFileName(fname, "MapPoints.txt")

        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.GetParentPath(fname)
        OpenFileDialog1.FileName = fname
        OpenFileDialog1.ShowDialog()
        Def_MapPoint_FileName.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub Button_View_MapPoint_File_Click(sender As Object, e As EventArgs) Handles Button_View_MapPoint_File.Click
        Dim fname As String
        Dim x As String

        fname = Def_MapPoint_FileName.Text
        ' Opens the name currently in the box, saved or not, unlike the log viewers, which read
        ' `My.Settings`.
        fname = Log.GetLogFileName(fname, "MapPoints.txt")

        x = "notepad.exe """ & fname & """"
        Shell(x, AppWinStyle.NormalFocus)
    End Sub

    Private Sub Button_Restart_USB_Click(sender As Object, e As EventArgs) Handles Button_Restart_USB.Click
        If myDome.card Is Nothing Then
            Exit Sub
        End If
        myDome.card.RestartUSBPort()
    End Sub

    Private Sub Button_Def_Rotate_Range_From_Click(sender As Object, e As EventArgs) Handles Button_Def_Rotate_Range_From.Click
        ' The box always takes the value from `setposition`. The card's range is updated only when
        ' a card exists.
        Def_Rotate_Range_From.Text = myDome.setposition("Rotate From")
        If myDome.card Is Nothing Then Exit Sub
        myDome.card.Rotate_Range_From = CDbl(Def_Rotate_Range_From.Text)
    End Sub

    Private Sub Button_Def_Rotate_Range_To_Click(sender As Object, e As EventArgs) Handles Button_Def_Rotate_Range_To.Click
        Def_Rotate_Range_To.Text = myDome.setposition("Rotate To")
        If myDome.card Is Nothing Then Exit Sub
        myDome.card.Rotate_Range_To = CDbl(Def_Rotate_Range_To.Text)
    End Sub

    Private Sub Button_About_Click(sender As Object, e As EventArgs) Handles Button_About.Click
        ' Each click makes a new, non-modal about box, so several can be open at once.
        Dim FC As New MiveViaAboutBox
        FC.Show()

    End Sub

    Private Sub Button_select_sqmstatusfile_Click(sender As Object, e As EventArgs) Handles Button_Select_SQM_Status_FileName.Click
        On Error Resume Next

        OpenFileDialog1.FileName = Def_Weather_SQM_Status_FileName.Text
        OpenFileDialog1.ShowDialog()
        Def_Weather_SQM_Status_FileName.Text = OpenFileDialog1.FileName

        On Error GoTo 0
    End Sub

    Private Sub Button_ResetDerotateCounter_Click(sender As Object, e As EventArgs) Handles Button_ResetDerotateCounter.Click

        ' Clears the in-memory counter, label and stored setting before touching the card. With no
        ' card, only the software side is reset.
        myDome.DomeRotateCounter = 0
        Label_Def_Counter_Rotate.Text = CStr(0)
        My.Settings.Def_Dome_Counter_Rotate = 0
        My.Settings.Def_Dome_Counter_Rotate = myDome.DomeRotateCounter


        If myDome.card Is Nothing Then
            Exit Sub
        End If

        myDome.card.CardRotateCounter_Reset()
    End Sub

    Private Sub Button_Reset_Dome_Counter_Click(sender As Object, e As EventArgs) Handles Button_Reset_Dome_Counter.Click
        ' Resets the software counter and its stored setting first. The card is told which counter
        ' to reset through the az counter role number setting.
        myDome.DomeAzCounter = 0
        Label_Def_Counter_Az.Text = CStr(0)
        My.Settings.Def_Dome_Counter_Az = 0

        If myDome.card Is Nothing Then
            Exit Sub
        End If

        myDome.card.CardResetCounter(My.Settings.Def_Sensor_Role_Number_01_Az_Counter)
    End Sub

#End Region

#Region "Def_Card_Name_SelectedIndexChanged"

    Private Sub Def_IoCardName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Def_Card_Name.SelectedIndexChanged
        ' Each change of the selected card reloads the InpOut defaults into the form.
        RestoreDefaultSettings_InpOut()
    End Sub

#End Region

#Region "Settings_Save_Load"

    Private Sub Button_Save_Config_To_File_Click(sender As Object, e As EventArgs) Handles Button_Save_Config_To_File.Click
        ' Save and load both use the path in `Def_Load_Save_Config_ToFile`, so one box serves both
        ' directions.
        Settings_Save_To_File(Def_Load_Save_Config_ToFile.Text)
    End Sub

    Private Sub Button_Load_Config_From_File_Click(sender As Object, e As EventArgs) Handles Button_Load_Config_From_File.Click
        Settings_Load_From_File(Def_Load_Save_Config_ToFile.Text)
    End Sub

    Private Sub Button_Select_FileName_For_Save_Load_Config_Click(sender As Object, e As EventArgs) Handles Button_Select_FileName_For_Save_Load_Config.Click
        Dim fname As String

        fname = Def_Load_Save_Config_ToFile.Text
        ' A name is resolved from the box, with `MiveVia_Config.ini` passed as the default. The
        ' box changes only when the dialog returns a non-empty name.
        fname = Log.GetLogFileName(fname, "MiveVia_Config.ini")

        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.GetParentPath(fname)
        OpenFileDialog1.FileName = fname
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName <> "" Then
            Def_Load_Save_Config_ToFile.Text = OpenFileDialog1.FileName
        End If
    End Sub

#End Region


End Class
