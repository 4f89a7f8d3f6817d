' Runs the main dome-control form from load to close, with myDome as the state shared by every
' routine here. Load sets up the logs, loads or restores the configuration, opens the I/O card
' through DomeCardConnect, fills in missing settings and runs the start script, then enables
' Timer1 as its last step. Each tick then refreshes the display, runs the dome command processor
' and the main loop. Activation refreshes labels and re-initialises the dome when a card exists.
' Closing stops the timer, saves the counters and releases the card, telescope, weather and
' map-point objects.
Option Explicit On

Imports System.Threading

Partial Public Class MiveViaMain
    Inherits System.Windows.Forms.Form

#Region "Timer1 - Call Main Program Loop"
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer stays off for the whole pass so that card I/O or a message box inside the loop
        ' cannot let the next tick re-enter it; it is switched back on at the end.
        Timer1.Enabled = False

        DisplayDomeGlobalInfo()

        myDome.DomeCommandProcesor()
        MainProgramLoop()

        Timer1.Enabled = True
    End Sub
#End Region

#Region "Register Driver in MiveVia Server"
    ''' <summary>
    ''' The check only looks for the registration file whose name comes from Log.GetLogFileName. If
    ''' the file is absent, OK opens the Driver_Register dialog and Cancel returns. If the file
    ''' exists, nothing happens.
    ''' </summary>
    Private Sub RegisterDriverInMiveVia()
        Dim s As Object
        Dim b As Boolean
        s = Log.GetLogFileName(myDome.def_RegFileName, myDome.def_RegFileName)
        b = My.Computer.FileSystem.FileExists(s)
        If b = False Then
            If MsgBox("Please register your driver !!!", MsgBoxStyle.OkCancel, "Register driver before check for updates") = MsgBoxResult.Ok Then
                Dim infoBox As Driver_Register
                infoBox = New Driver_Register
                infoBox.ShowDialog()
            End If
            Return
        End If

    End Sub
#End Region

#Region "Check For Updates"
    ''' <summary>
    ''' The message shows the current version, the web version and the What_New text. DisplayInfo
    ''' only controls the "no updates" box, so the start-up call passes False and stays silent when
    ''' nothing is new.
    ''' </summary>
    Private Sub CheckDriverUpdates(ByVal DisplayInfo As Boolean)
        Dim Result As MsgBoxResult
        Dim TextToDisplay As String
        If myDome.CheckForNewDriverVersion() Then
            TextToDisplay = ""
            TextToDisplay = TextToDisplay & "New version available!"
            TextToDisplay = TextToDisplay & vbCrLf
            TextToDisplay = TextToDisplay & vbCrLf
            TextToDisplay = TextToDisplay & "Your version: " & myDome.getVersionNumber() & vbCrLf
            TextToDisplay = TextToDisplay & "New version: " & myDome.NewVersionFromWeb & vbCrLf
            TextToDisplay = TextToDisplay & vbCrLf
            TextToDisplay = TextToDisplay & myDome.What_New & ""
            TextToDisplay = TextToDisplay & vbCrLf
            TextToDisplay = TextToDisplay & vbCrLf
            TextToDisplay = TextToDisplay & "If you want to download new driver version press OK button"

            Result = MsgBox(TextToDisplay, MsgBoxStyle.OkCancel, "Download new driver version?")

            If Result = MsgBoxResult.Ok Then
                ' Shell starts the downloader without waiting for it. The 5000 ms pause gives it
                ' time to start before Me.Close begins the form's closing path.
                Shell(My.Application.Info.DirectoryPath & "\MiveViaDownload.exe", AppWinStyle.NormalFocus)
                myDome.Pause(5000)
                Me.Close()
            End If
        Else
            If DisplayInfo = True Then
                MsgBox("No new updates available")
            End If
            Return
        End If
    End Sub
#End Region

#Region "Load Form - Load Config - Connect to MiveVia .."
    Private Sub MiveVia_Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        System.Windows.Forms.Application.EnableVisualStyles()

        'Load and show logo
        Dim f As SplashScreen1
        f = New SplashScreen1
        f.Show()
        f.Refresh()

        'Load Help
        HelpProvider1.HelpNamespace = myDome.HelpFileName

        ' This restores the dome-way counter that SaveDomeCounters stored at the last close.
        myDome.DomeAzCounter_DomeWay = My.Settings.Def_DomeAzCounter_DomeWay

        'Create Log Files
        Log.CreateLog(My.Settings.Def_Log_FileName)
        ' All four log files are created before any AddToLog call below writes to them.
        Log.CreateLog(My.Settings.Def_Log_FileName_ASCOM)
        Log.CreateLog(Log.GetCurrentStatusLogFileName)
        Log.CreateLog(MyError.GetErrorLogFileName)

        'Add To Log File
        Log.AddToLog(Log.TLogEntryType.ProgramStart, myDome.DomeAzCounter, "")
        Log.AddToLog(Log.TLogEntryType.Param_CardType, myDome.DomeAzCounter, My.Settings.Def_Card_Name)

        Log.AddToASCOMLog("-------------", "Load Main Screen", "")
        Log.AddToASCOMLog("Program Start", "Load Main Screen", "")
        Log.AddToASCOMLog("-------------", "Load Main Screen", "")

        ' A registered ASCOM profile holding a non-empty Def_DebounceTime_Counter counts as a
        ' saved configuration, which is loaded before jumping to L2. An unregistered profile, an
        ' empty value or any error while reading or loading falls through to L1. That path
        ' installs and registers, restores defaults, saves to settings and registry, and opens the
        ' config window, as on a first run.
        If myDome.AscomProfileIsRegistered() Then
            On Error GoTo L1
            Dim TempStr As String
            TempStr = myDome.DomeProfile.GetValue(myDome.csDriverID, "Def_DebounceTime_Counter", "")

            If TempStr = "" Then
                GoTo L1
            End If


            myDome.Config_Read_Write_to_Registry(myDome.TReadWriteSelector.selLoad)
            On Error GoTo 0
            GoTo L2
        End If
L1:     myDome.InstallDllAndRegister()
        myDome.RestoreMyDefaultsSettings()
        My.Settings.Save()
        myDome.Config_Read_Write_to_Registry(myDome.TReadWriteSelector.selSave)
        OpenConfigWindow()
L2:
        ' Error trapping ends here, so later errors raise normally instead of jumping back into
        ' the first-run path at L1.
        On Error GoTo 0
        ' Empty or zero settings get working values. For example, a maximum opening of 0 would
        ' become the progress bar's Maximum below, so 99 is used instead.
        If My.Settings.Def_Temp_Offset_Humidity = "" Then
            My.Settings.Def_Temp_Offset_Humidity = 0
        End If

        If My.Settings.Def_Shutter_1_MaxOpening_Degree = 0 Then
            My.Settings.Def_Shutter_1_MaxOpening_Degree = 99
        End If

        If My.Settings.Def_Shutter_2_MaxOpening_Degree = 0 Then
            My.Settings.Def_Shutter_2_MaxOpening_Degree = 99
        End If


        If My.Settings.Def_CloseShutter_Automatically_On_Lost_Internet_Connection_Site_ToCheck = "" Then
            My.Settings.Def_CloseShutter_Automatically_On_Lost_Internet_Connection_Site_ToCheck = "http://www.google.com"
        End If

        If My.Settings.Def_Load_Save_Config_ToFile = "" Then
            My.Settings.Def_Load_Save_Config_ToFile = "C:\MiveVia\" & "MiveVia_Config.ini"
        End If

        ' This value is forced to True on every load, whatever was stored.
        My.Settings.Def_Shutter_2_Have_Encoder = True

        '******
        'Call DomeCardConnect
        '******
        DomeCardConnect()


        ' Card calls are guarded by the existence check. The pier-side control is enabled only
        ' when neither the use nor the calculate side-of-pier setting is on.
        If (MiveViaUSB_cardExists_Top(myDome.card) = True) Then
            myDome.GetDomeMoveDirection(myDome.Direction)

            Scope_Pier_Side.Enabled = (My.Settings.Def_SideOfPier_Use = False) And (My.Settings.Def_SideOfPier_Calculate = False)
        End If
        Me.timeCounter = Now()
        Me.ProgresIndicatorLocOrg = Me.ProgresIndicator.Location
        Me.Shutter_ProgressBar.Maximum = My.Settings.Def_Shutter_1_MaxOpening_Degree

        Weather_GetCondition()

        If My.Settings.Def_MapPoint_UseMapPoint = True Then
            myDome.Map_Point_LoadPoints()

        End If

        '-------------------------------------------------------------
        ' Check for new card firmware version
        ' If version of firmware is higher than the new firmware version
        ' then turn On Save Position of that card
        '-------------------------------------------------------------
        If (MiveViaUSB_cardExists_Top(myDome.card) = True) Then
            ' A card whose firmware is newer than mNewFirmvareVersion has SavePosition switched
            ' on.
            If myDome.card.CardVersionFirmware > myDome.mNewFirmvareVersion Then
                myDome.card.SavePosition = True
            End If
        End If

        ' The dome action is reset before the start script runs and before the timer starts, so
        ' the first tick does not act on an earlier action.
        myDome.DomeAction = CardIo.TAction.DomeDoNothing

        CurrentScriptName.Text = ""
        ' The "Driver Start" script runs once per load; MiveVia_Main_Closed runs the matching
        ' "Driver End".
        ExecuteScript("Driver Start")

        RegisterDriverInMiveVia()

        If My.Settings.Def_Check_ForUpdates Then
            CheckDriverUpdates(False)
        End If

        ' Only a positive loop time is applied, because a Windows Forms Timer rejects an Interval
        ' of zero or less; otherwise the designer interval stays.
        If My.Settings.Def_ProgramLoopTime > 0 Then
            Timer1.Interval = My.Settings.Def_ProgramLoopTime
        End If

        MinMaxInterface()
        SetTopMost()

        InternalSensors_Display()

        ' The weather object can be Nothing, so its counter range and checkbox are set only when
        ' it exists.
        If myDome.m_Weather IsNot Nothing Then
            ProgressBar_GoToBadWeatherCounter.Maximum = myDome.m_Weather.GoToBadWeatherCounter_Max
            CheckBox_Weather_Protect.Checked = My.Settings.Def_Use_Bad_Weather
        End If

        f.Close()

        ' The timer starts only after the splash screen is closed and all setup above has
        ' finished.
        Timer1.Enabled = True
    End Sub
#End Region

#Region "Form On GotFocus"
    ''' <summary>
    ''' This runs every time the form is activated, for example when returning from a dialog. The
    ''' timer is paused while labels and interval are refreshed, then resumed before the card check
    ''' so the loop keeps running even without a card.
    ''' </summary>
    Private Sub MiveViaMain_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Timer1.Enabled = False

        SetLabelsName()
        Set_Timer1_Interval_Top()
        Timer1.Enabled = True

        If MiveViaUSB_cardExists_Top(myDome.card) = False Then
            Return
        End If

        myDome.DomeInit()

        If MiveViaUSB_cardExists_Top(myDome.card) = True Then
            myDome.GetDomeMoveDirection(myDome.Direction)
        End If

        ' Not binds tighter than And, and And tighter than Or, so this is (Max≠0 And Min≠0) Or
        ' derotate≠0. For example, Max=360, Min=0, derotate=0 gives False, while Max=0, Min=0,
        ' derotate=90 gives True.
        myDome.Use_RotateAngleLimit = Not (My.Settings.Def_DomeAzCounter_Max = 0) And Not (My.Settings.Def_DomeAzCounter_Min = 0) _
                            Or (My.Settings.Def_Max_Derotate_Angle <> 0)

        If My.Settings.Def_SideOfPier_Use Or My.Settings.Def_SideOfPier_Calculate Then
            Scope_Pier_Side.Enabled = False
        Else
            Scope_Pier_Side.Enabled = True
        End If
    End Sub
#End Region

#Region "MiveVia Main - On Closed"
    Private Sub MiveVia_Main_Closed()
        ' The timer stops first so that no tick uses the card while it is being closed. The end
        ' script and SaveDomeCounters run before CardClose because both can still reach the card.
        Timer1.Enabled = False
        ExecuteScript("Driver End")

        SaveDomeCounters()

        Log.AddToLog(Log.TLogEntryType.ProgramEnd, myDome.DomeAzCounter, "")
        Log.AddToASCOMLog("-----------", "Close Main Screen", "")
        Log.AddToASCOMLog("Program End", "Close Main Screen", "")
        Log.AddToASCOMLog("-----------", "Close Main Screen", "")

        If MiveViaUSB_cardExists_Top(myDome.card) Then
            myDome.card.CardClose()
        End If
        myDome.card = Nothing

        Log.AddToLog(Log.TLogEntryType.ProgramEnd, myDome.DomeAzCounter, "")

        If myDome.m_scope IsNot Nothing Then

            myDome.m_scope.Dispose()
        End If

        If myDome.m_Weather IsNot Nothing Then

            myDome.m_Weather.Dispose()
        End If
        myDome.m_scope = Nothing
        myDome.TelescopeConnectState = False
        myDome.m_Weather = Nothing
        myDome.DomeIsConnected = False

        ' The empty Catch ensures that a failure while releasing map points does not stop the form
        ' from being disposed; Points is replaced with a fresh instance.
        Try
            myDome.Points.MapPointsRelaseMemory()
            myDome.Points = New Class_DomeMapPoints
        Catch ex As Exception

        End Try

        myDome.MiveViaMainForm.Dispose()
        myDome.MiveViaMainForm = Nothing
    End Sub
#End Region

#Region "Save Dome Counters"
    ''' <summary>
    ''' Counters are stored only when the card reports error number 0. Any exception, such as
    ''' myDome.card being Nothing, returns without saving. Settings are saved before the registry
    ''' copy so that both stores hold the same values.
    ''' </summary>
    Private Sub SaveDomeCounters()
        Try
            If (myDome.card.ErrorNumber = 0) Then
                My.Settings.Def_Dome_Counter_Rotate = myDome.DomeRotateCounter
                My.Settings.Def_Dome_Counter_Az = myDome.DomeAzCounter
                My.Settings.Def_DomeAzCounter_DomeWay = myDome.DomeAzCounter_DomeWay
                My.Settings.Def_Shutter_1_Counter = myDome.card.Shutter_1_Counter_Get()
                My.Settings.Def_Shutter_2_Counter = myDome.card.Shutter_2_Counter_Get()
                My.Settings.Def_Shutter_1_Counter_MaxValue = myDome.card.Shutter_1_Counter_MaxValue
                My.Settings.Def_Shutter_2_Counter_MaxValue = myDome.card.Shutter_2_Counter_MaxValue
                My.Settings.Save()
                myDome.Config_Read_Write_to_Registry(myDome.TReadWriteSelector.selSave)
            End If
        Catch ex As Exception
            Return
        End Try
    End Sub
#End Region

#Region "SetLabelsName"
    Public Sub SetLabelsName()
        ' Each label takes the name the card gives to an output or input role. The Rel1 to Rel4
        ' names appear on both the labels and the REL buttons.
        Label_Relay1.Text = myDome.card.OutputName(CardIo.TOutRole.RotateCW)
        Label_Relay2.Text = myDome.card.OutputName(CardIo.TOutRole.RotateCCW)

        Label_Relay3.Text = myDome.card.OutputName(CardIo.TOutRole.Shutter_1_Open)
        Label_Relay4.Text = myDome.card.OutputName(CardIo.TOutRole.Shutter_1_Close)

        Label_Relay5.Text = myDome.card.OutputName(CardIo.TOutRole.TelescopeOnOff)
        Label_Relay6.Text = myDome.card.OutputName(CardIo.TOutRole.CCDOnOff)
        Label_Relay7.Text = myDome.card.OutputName(CardIo.TOutRole.LightOnOff)
        Label_Relay8.Text = myDome.card.OutputName(CardIo.TOutRole.FanOnOff)

        Label_Relay9.Text = myDome.card.OutputName(CardIo.TOutRole.Rel1)
        Label_Relay10.Text = myDome.card.OutputName(CardIo.TOutRole.Rel2)
        Label_Relay11.Text = myDome.card.OutputName(CardIo.TOutRole.Rel3)
        Label_Relay12.Text = myDome.card.OutputName(CardIo.TOutRole.Rel4)

        Label_Relay13.Text = myDome.card.OutputName(CardIo.TOutRole.Shutter_2_Open)
        Label_Relay14.Text = myDome.card.OutputName(CardIo.TOutRole.Shutter_2_Close)

        Sensor1_Label.Text = myDome.card.InputName(CardIo.TInpRole.AzCounter)
        Sensor3_Label.Text = myDome.card.InputName(CardIo.TInpRole.AtHome)

        Sensor4_Label.Text = myDome.card.InputName(CardIo.TInpRole.Shutter_1_Open)
        Sensor5_Label.Text = myDome.card.InputName(CardIo.TInpRole.Shutter_1_Close)
        Sensor6_Label.Text = myDome.card.InputName(CardIo.TInpRole.Shutter_2_Open)
        Sensor7_Label.Text = myDome.card.InputName(CardIo.TInpRole.Shutter_2_Close)

        Button_REL1.Text = myDome.card.OutputName(CardIo.TOutRole.Rel1)
        Button_REL2.Text = myDome.card.OutputName(CardIo.TOutRole.Rel2)
        Button_REL3.Text = myDome.card.OutputName(CardIo.TOutRole.Rel3)
        Button_REL4.Text = myDome.card.OutputName(CardIo.TOutRole.Rel4)
    End Sub
#End Region

#Region "Connect To MiveVia card"
    ''' <summary>
    ''' Any existing card is closed (except the simulator), replaced by a new CardIo of the type in
    ''' settings, and opened. A CardOpen result of 0 shows a message and marks the dome as
    ''' disconnected. A result above 0 initialises the dome and clears both error numbers. A
    ''' negative result runs neither branch, so DomeIsConnected keeps its earlier value.
    ''' </summary>
    Public Sub DomeCardConnect()
        Dim TempCardConnected As Integer

        '-------------------------------
        'Close Com or USB-to-RS485 port
        '-------------------------------
        If (MiveViaUSB_cardExists_Top(myDome.card) = True) Then
            If myDome.card.CardType <> CardIo.TCardTypes.stMiveViaUSBCard_Simulator Then
                myDome.card.CardClose()
            End If
        End If

        myDome.card = Nothing
        myDome.card = New CardIo

        myDome.card.Card_Select(myDome.card.GetCardTypeFromSettings)

        TempCardConnected = myDome.card.CardOpen()

        If TempCardConnected = 0 Then
            MsgBox(myDome.card.CardName & " is not Connected")
            myDome.DomeIsConnected = False
        End If

        If TempCardConnected > 0 Then

            'Init Dome - Read all data from Dome
            myDome.DomeInit()
            myDome.card.SavePosition = True

            myDome.DomeIsConnected = True

            myDome.card.ErrorNumber = 0
            myDome.errorNumber = 0
        End If
    End Sub
#End Region

#Region "Enable Shutter Button (Obsolete)"
    Private Sub ShutterEnable()
    End Sub
#End Region

#Region "ConnectState To Txt (Obsolete)"
    ''' <summary>
    ''' A False state returns "Conn" and a True state returns "Disc", and the same text is put on
    ''' the telescope button. Because ConstNC is True, a Boolean input never leaves "???".
    ''' </summary>
    Private Function TelescopeConnectStateToTxt(ByVal ConnectState As Boolean) As Object
        Dim ConstNC As Boolean = True
        Dim retstr As Object
        retstr = "???"
        If ConnectState = False Then
            retstr = "Conn"
        ElseIf ConnectState = ConstNC Then
            retstr = "Disc"
        End If
        ButtonTelescopeConnect.Text = retstr
        Return retstr
    End Function
#End Region

#Region "Get Last Point from list (ZedGraph)"
    ''' <summary>
    ''' An empty list gives 0, so the caller cannot tell an empty list from a last reading of 0.
    ''' </summary>
    Private Function GetLastPoint_Y(ByVal list As ZedGraph.PointPairList) As Double
        Dim tempret As Double = 0
        If list.Count > 0 Then
            tempret = list(list.Count - 1).Y
        End If
        Return tempret
    End Function
#End Region

#Region "Remove Bad Values For List (Obsolete)"
    ''' <summary>
    ''' Only the last point is checked, and at most one point is removed. It is dropped when its Y
    ''' equals one of the fixed readings plus the configured offset. For example, with
    ''' Def_Temp_Offset_In = 2, a last value of 87 is removed.
    ''' </summary>
    Private Sub RemoveBadValues(ByRef List As ZedGraph.PointPairList)
        Dim tempdouble As Double
        Dim BadTempPoints() As Double
        Dim i As Double

        If List.Count > 0 Then

            tempdouble = List(List.Count - 1).Y

            BadTempPoints = New Double() _
                {327.67, _
                    85 + My.Settings.Def_Temp_Offset_In, _
                    85 + My.Settings.Def_Temp_Offset_Out, _
                    85 + CDbl(My.Settings.Def_Temp_Offset_Humidity), _
                    3276.7 + My.Settings.Def_Temp_Offset_In, _
                    3276.7 + My.Settings.Def_Temp_Offset_Out, _
                    3276.7 + CDbl(My.Settings.Def_Temp_Offset_Humidity) _
                }

            For Each i In BadTempPoints
                If tempdouble = i Then

                    List.RemoveAt(List.Count - 1)
                    Exit For
                End If
            Next
        End If
    End Sub
#End Region

#Region "Cut List If exceed Max Size (Obsolete)"
    ''' <summary>
    ''' Each call removes only the oldest point, so a list that is several points over the limit
    ''' shrinks by one point per call.
    ''' </summary>
    Private Sub ListCut(ByRef List As ZedGraph.PointPairList)
        If List.Count > My.Settings.Def_Max_Graph_List_Count Then
            List.RemoveAt(0)
        End If
    End Sub
#End Region

End Class
