Imports ASCOM
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.PowerPacks.Printing

Partial Public Class MiveViaMain
    Inherits System.Windows.Forms.Form

    '
    ' Function: DisplayWeatherData
    ' Display Weather information...
    '
    ' ---weather
    Public Sub DisplayWeatherData()
        If myDome.m_Weather Is Nothing Then Exit Sub
        If My.Settings.Def_Weather_StationType <> "None" Then
            Label_Wind.Text = "Wind: " & Format(myDome.m_Weather.WindSpeed, "0.00") & " km/h | " & Format(myDome.m_Weather.WindDirection, "0.00") & "°"
        Else
            Label_Wind.Text = ""
        End If

        ' SQM is appended even when the wind text was cleared, so the label can then start
        ' with "| SQM".
        If My.Settings.Def_Weather_SQM_Status_FileName <> "" Then
            Label_Wind.Text += ("| SQM: " + "" + myDome.m_Weather.SQMVal + " mpsas")
            Label_sqmVal.Text = "SQM: " + "" + myDome.m_Weather.SQMVal + " mpsas"
        End If
        Label_SkyCondition.Text = myDome.m_Weather.CloudSensorData_Txt

        Label_DayNightSensorStatus.Text = myDome.m_Weather.CloudSensorDayNight_Txt
        Label_CloudSensorStatus.Text = myDome.m_Weather.CloudSensorClearCloudy_Txt
        Label_RainSensorStatus.Text = myDome.m_Weather.RainSensorStatusTxt

        Label_WindSensorStatus.Text = myDome.m_Weather.WindSensorStatusTxt
        Label_Allow_Open_Shutter.Text = myDome.m_Weather.WeatherConditionTxt

        ' Only stBad turns the label red; any other condition stays black.
        If myDome.m_Weather.GetWeatherCondition = Weather.TWeatherCondition.stBad Then
            Label_Allow_Open_Shutter.ForeColor = Color.DarkRed
        Else
            Label_Allow_Open_Shutter.ForeColor = Color.Black
        End If


    End Sub
    '
    ' Function: DisplayAscomInfo
    ' Display ASCOM Command properties...
    '
    Public Sub DisplayAscomInfo()
        CheckBox_Slaved.Checked = myDome.Slaved
        CheckBox_Sleving.Checked = myDome.Slewing
        CheckBox_AtHome.Checked = myDome.GetDomeAtHome()
        CheckBox_AtPark.Checked = myDome.GetDomeAtpark()

    End Sub

    '
    ' Function: DisplayDomeGlobalInfo
    ' Display information about the dome...
    '
    Public Sub DisplayDomeGlobalInfo()
        Dim TruePowerOn, OnInitDigitalChannel, Temp As Boolean

        TruePowerOn = True

        ' read dome position from binary input 
        myDome.DomeAz = myDome.GetDomeAzPosition(myDome.DomeAzCounter)

        ' compute position from dome shutter counter
        myDome.DomeAlt = myDome.GetDomeAltPozition()

        ' write power state on test/surveillance screen
        OnInitDigitalChannel = myDome.card.PowerOnOff
        ' The button offers the opposite action: when power is off it reads "Power On".
        If OnInitDigitalChannel = False Then
            Button_PowerOnOff.Text = "Power On"
        ElseIf OnInitDigitalChannel = TruePowerOn Then
            Button_PowerOnOff.Text = "Power Off"
        End If

        ' display a small animation to view if the timer are working
        If LoopCounterDirection = False Then
            loopcounter = loopcounter + 1
        Else
            loopcounter = loopcounter - 1
        End If

        ' The test runs after the step, so the counter reaches 196 or -1 before it turns back.
        ' The indicator therefore slides about 197 pixels right of ProgresIndicatorLocOrg.X.
        If loopcounter > 195 Or loopcounter < 0 Then
            LoopCounterDirection = Not LoopCounterDirection
        End If

        ProgresIndicator.Location = New Point(ProgresIndicatorLocOrg.X + loopcounter, ProgresIndicator.Location.Y)

        ' display the dome move state
        DomeMoveDirection.Text = myDome.card.DomeStateTxt

        ' Parameters needed to control the dome
        ' all from ActiveX dome (using ascom activex variable)
        ' action executed by dome
        DomeActionLabel.Text = myDome.GetDomeActionTxt
        DomeActionLabelSmallSize.Text = DomeActionLabel.Text

        ' display the shutter state
        ShutterStateLabel.Text = myDome.card.ShutterStateTxt

        ' While power is off, the azimuth is replaced by "StandBy" because the counter
        ' position is not shown then.
        If myDome.card.PowerOnOff = False Then
            LabelCurrentDomePosition.Text = "StandBy"
        Else
            LabelCurrentDomePosition.Text = FmtSexa(myDome.DomeAz, False)
        End If

        LabelDomeGoToPosition.Text = FmtSexa(myDome.DomeGoToAz, False)

        Label_MapPointStatus.Text = myDome.MapPointsIndicator

        ' we are at home ?
        Temp = myDome.GetDomeAtHome()

        If Temp Then
            Label_AtHome.Visible = True
        Else
            Label_AtHome.Visible = False
        End If

        ' Green only when the AtHome input reads Unchecked while GetDomeAtHome reports home;
        ' every other combination is maroon.
        If myDome.card(CardIo.TInpRole.AtHome) = CheckState.Unchecked And Temp = True Then
            Label_AtHome.ForeColor = Color.Green
        Else
            Label_AtHome.ForeColor = Color.Maroon
        End If

        ' we are park ?
        Temp = myDome.GetDomeAtpark()

        If Temp Then
            Label_AtPark.Visible = True
        Else
            Label_AtPark.Visible = False
        End If

        ' display what the weather serveur is doing
        DisplayWeatherData()

        ' display dome ascom variable
        DisplayAscomInfo()

        ' we have an error ?
        '============================================
        If (myDome.card.ErrorNumber > 0) Then
            myDome.errorNumber = myDome.card.ErrorNumber
        End If

        If (myDome.errorNumber > 0) Then
            ' display the error message
            ErrorStateLabel.Text = MyError.Error2Txt(myDome.errorNumber)

            ' display error with red color text
            ErrorStateLabel.ForeColor = Color.Maroon
        Else
            ErrorStateLabel.ForeColor = Color.Black
            ' With no error, this label shows the raw azimuth counter instead.
            ErrorStateLabel.Text = myDome.DomeAzCounter
        End If
        '
        ' Display the shutter progress
        '
        Shutter_ProgressBar.Maximum = My.Settings.Def_Shutter_1_MaxOpening_Degree

        If myDome.card.Shutter_1_Counter_Get >= 0 Then
            ' display progress bar
            Shutter_ProgressBar.Value = myDome.card.Shutter_1_Degrees_Position
        End If


        ' display shutter counters..
        '========================
        ShutterCounters_Display()

        ' Read a global card state
        ' if one input (Digital, telescope position...)
        ' have change since last card scan, the goal of the 
        ' CardState is to detect change...
        DomeStateCurrent = myDome.card.CardState_Current

        ' if CardState have not change..we have nothing to do
        ' just display the GlobalDomeInfo..
        If (DomeStateCurrent = myDome.card.CardState_Old) Then
            Exit Sub
        End If
        ' some change...
        ' update the test/surveillance screen
        '======================================
        DisplayOutDigitalChannelState()
        ' Display digitals Channel...
        DisplayInpDigitalChannelState()

        ' radar...
        PictureBox_Radar.Refresh()

        ' display telescope status
        '====================================
        If (myDome.card.TelescopeOnOff = CheckState.Checked) Then
            Ico_Telescope.BackgroundImage = My.Resources.Telescope_On
        Else
            Ico_Telescope.BackgroundImage = My.Resources.Telescope_Off
        End If

        If (myDome.card.CCDOnOff = CheckState.Checked) Then
            Ico_CCD.BackgroundImage = My.Resources.Camera_On
        Else
            Ico_CCD.BackgroundImage = My.Resources.Camera_Off
        End If


        If (myDome.card.LightOnOff = CheckState.Checked) Then
            Ico_Light.BackgroundImage = My.Resources.Light_On
        Else
            Ico_Light.BackgroundImage = My.Resources.Light_Off
        End If

        If (myDome.card.FanOnOff = CheckState.Checked) Then
            Ico_Fan.BackgroundImage = My.Resources.Fan_On
        Else
            Ico_Fan.BackgroundImage = My.Resources.Fan_Off
        End If

        ' update the test/surveillance screen
        '======================================
        If myDome.card.REL1_OnOff = CheckState.Checked Then
            Button_REL1.ForeColor = Color.Maroon
        Else
            Button_REL1.ForeColor = Color.Black
        End If

        If myDome.card.REL2_OnOff = CheckState.Checked Then
            Button_REL2.ForeColor = Color.Maroon
        Else
            Button_REL2.ForeColor = Color.Black
        End If

        If myDome.card.REL3_OnOff = CheckState.Checked Then
            Button_REL3.ForeColor = Color.Maroon
        Else
            Button_REL3.ForeColor = Color.Black
        End If

        If myDome.card.REL4_OnOff = CheckState.Checked Then
            Button_REL4.ForeColor = Color.Maroon
        Else
            Button_REL4.ForeColor = Color.Black
        End If


        ' Dome image
        '============================================

        Select Case myDome.card.ShutterState
            Case CardIo.TShutterState.ShutterIsClose
                ' The shutter is closed
                ' did we plan to open it ?
                Select Case myDome.card.DomeState
                    Case CardIo.TDomeState.DomeStop
                        PictureBox_DomeImage.Image = My.Resources.Resources.dome_Stop_shutter_Close
                    Case CardIo.TDomeState.DomeRotateCW
                        PictureBox_DomeImage.Image = My.Resources.Resources.dome_CW_shutter_Close
                    Case CardIo.TDomeState.DomeRotateCCW
                        PictureBox_DomeImage.Image = My.Resources.Resources.dome_CCW_shutter_Close
                End Select

            Case CardIo.TShutterState.ShutterIsOpen
                ' The shutter is open
                Select Case myDome.card.DomeState
                    Case CardIo.TDomeState.DomeStop
                        PictureBox_DomeImage.Image = My.Resources.Resources.dome_Stop_shutter_Open
                    Case CardIo.TDomeState.DomeRotateCCW
                        PictureBox_DomeImage.Image = My.Resources.Resources.dome_CCW_shutter_Open
                    Case CardIo.TDomeState.DomeRotateCW
                        PictureBox_DomeImage.Image = My.Resources.Resources.dome_CW_shutter_Open
                End Select
            ' Any shutter state other than fully open or closed, including the moving ones,
            ' shows the error image. A DomeState outside the three listed cases leaves the
            ' previous image.
            Case Else
                ' The shutter state is unknown
                PictureBox_DomeImage.Image = My.Resources.Resources.dome_shutter_Error
        End Select

        ' Check if using map point file,
        ' update radio button in consequence
        CheckBox_Map_Standard.Checked = My.Settings.Def_MapPoint_UseMapPoint

        ' weather check box... 
        '=========================================================================
        CheckBox_Weather_Protect.CheckState = myDome.card.WeatherProtect
        CheckBox_Wind_Sync.CheckState = myDome.card.WindSync

        ' scope sync 
        '=========================================================================
        If (myDome.card.ScopeSync = CheckState.Checked) Then
            ButtonSyncScope.Text = "Scope Sync On"
            ButtonSyncScope.ForeColor = Color.Maroon
            ' While scope sync is checked, each card change re-asserts the sync action.
            ' GetTelescopeStatus only recomputes the dome position while this action is set.
            myDome.DomeAction = CardIo.TAction.DomeSyncWithScope
        Else
            ButtonSyncScope.Text = "Scope Sync"
            ButtonSyncScope.ForeColor = Color.Black
        End If

        ' This must stay last, after all change-driven updates, or the next tick would see no
        ' change and skip them.
        myDome.card.CardState_Old = DomeStateCurrent
    End Sub


    ' Function: MainProgramLoop
    ' Main program loop checks for Card status,
    ' shutter timers, on home sensor...
    ' The card is check in a very short delay
    ' to avoid any change in digital channel lost..
    '====================================================
    Public Sub MainProgramLoop()
        Dim dt As TimeSpan
        Dim CCWCounter As Integer

        ' security, be sure all variable and object are destroy before the program end..
        '====================================================================================
        If MiveViaUSB_cardExists_Top(myDome.card) = False Then Exit Sub



        ' check internal sensors
        '=======================
        dt = Now.Subtract(T3_TimeCounter)
        If dt.TotalSeconds > My.Settings.Def_SensorsLoopTime Then
            InternalSensors_AddPoints()
            InternalSensors_Display()
            InternalSensors_DisplayNewData()
            T3_TimeCounter = Now()
        End If

        If myDome.m_Weather IsNot Nothing Then
            ' Check if the weather condition change over time...
            dt = Now.Subtract(myDome.m_Weather.TimeCounter)
            ' The timestamp is reset before the refresh, so a slow or failing
            ' Weather_GetCondition is not retried before the next interval.
            If dt.TotalSeconds > myDome.m_Weather.RefreshInterval Then
                myDome.m_Weather.TimeCounter = Now()
                Weather_GetCondition()

                myDome.m_Weather.Increment_GoToBadWeatherCounter()
                ' GoToBadWeatherCounter must stay within the bar's Minimum..Maximum or the
                ' assignment throws.
                ProgressBar_GoToBadWeatherCounter.Value = myDome.m_Weather.GoToBadWeatherCounter


                If (myDome.m_Weather.UseWeatherProtect = True) Then


                    ' Skipping closed and closing states keeps repeated passes from reissuing
                    ' the close command. While the bad-weather counter runs (stGoToBad) the shutter
                    ' stays open: it closes when the counter reaches Def_Weather_GoToBadWeatherCounter_Max.
                    If (myDome.m_Weather.AllowOpenShutter = False) And (myDome.m_Weather.GetWeatherCondition <> Weather.TWeatherCondition.stGoToBad) And (myDome.card.ShutterState <> CardIo.TShutterState.ShutterIsClose) And (myDome.card.ShutterState <> CardIo.TShutterState.ShutterIsClosing) Then
                        ' close shutter..
                        Log.AddToLog(Log.TLogEntryType.Shutter_1_Close, myDome.DomeAzCounter, "Close Shutter On Bad Weather")
                        myDomeShutterClose_Top()
                    End If

                    If (myDome.m_Weather.WindSpeed > My.Settings.Def_WeatherHiWindSpeed) Then
                        ' Wind sync starts only with the shutter closed and the dome stopped,
                        ' so it never interrupts a move.
                        If (myDome.card.ShutterState = CardIo.TShutterState.ShutterIsClose) And (myDome.card.DomeState = CardIo.TDomeState.DomeStop) Then
                            ' Sync with wind only if shutter is close..
                            myDome.DomeAction = CardIo.TAction.DomeSyncWithWind
                            myDome.MyDomeSyncWithWind()
                        End If
                    Else
                        ' Only a rotation started by wind sync is stopped. Rotations for other
                        ' actions continue.
                        If (myDome.DomeAction = CardIo.TAction.DomeSyncWithWind) Then
                            ' Stop rotate if it is due wind sync,
                            ' but keep others rotate...
                            MyDomeStop_Top()
                        End If
                    End If
                End If
            End If
        End If


        'Check On Lost Power Status....
        '====================================
        dt = Now.Subtract(T4_TimeCounter)
        ' This shares Def_SensorsLoopTime with the sensor display but has its own timer, T4.
        If dt.TotalSeconds > My.Settings.Def_SensorsLoopTime Then
            T4_TimeCounter = Now()

            myDome.CardPowerStatus = myDome.card.GetPowerStatus
            If myDome.CardPowerStatus = CardIo.PowerStatus.PowerFail Then
                myDome.errorNumber = 104
            End If

            ' PowerGoToFail only sets error 105. Only PowerFail closes the shutter.
            If myDome.CardPowerStatus = CardIo.PowerStatus.PowerGoToFail Then
                myDome.errorNumber = 105
            End If

            If myDome.CardPowerStatus = CardIo.PowerStatus.PowerFail Then
                Log.AddToLog(Log.TLogEntryType.Shutter_1_Close, myDome.DomeAzCounter, "Close Shutter On Power Failure")
                myDomeShutterClose_Top()
            End If

            ' Check the free input sensor
            If (My.Settings.Def_Use_Card_FreeInput_Sensor = True) AndAlso (myDome.card.Input_FreeInputSensor = CheckState.Checked) Then
                ' the sensor trigger
                ' close the shutter..
                Log.AddToLog(Log.TLogEntryType.Shutter_1_Close, myDome.DomeAzCounter, "Close Shutter On Free Input")
                ' This runs every period while the input stays checked, so the close is
                ' reissued each time. Because it comes last, 106 overwrites 104 or 105 set in
                ' the same pass.
                myDome.errorNumber = 106
                Call myDomeShutterClose_Top()
            End If
        End If

        dt = Now.Subtract(timeCounter)
        '
        ' check the scope status
        '======================
        If dt.TotalSeconds > My.Settings.Def_TelescopePositionScanInterval Then
            timeCounter = Now()
            GetTelescopeStatus()

            PictureBox_Radar.Refresh()
        End If


        ' Check if a rotate movement is stuck...
        '======================================
        dt = Now.Subtract(myDome.timeCounterMoveStart)
        ' A Def_Rotate_TimeCheck of 0 turns the stuck check off. The window restarts every
        ' interval, rotating or not. For example, with Def_RotateMinDelta = 5 and a counter
        ' going from 120 to 123 within one window, the delta is 3, so the dome gets error 100.
        If dt.TotalSeconds > My.Settings.Def_Rotate_TimeCheck And (My.Settings.Def_Rotate_TimeCheck <> 0) Then
            myDome.timeCounterMoveStart = Now()
            If (myDome.card.DomeRotateCCW = CheckState.Checked) Or (myDome.card.DomeRotateCW = CheckState.Checked) Then
                CCWCounter = myDome.card.CardReadCounter(My.Settings.Def_Sensor_Role_Number_01_Az_Counter, myDome.Direction)

                If Math.Abs(CCWCounter - myDome.CounterMoveStart) < My.Settings.Def_RotateMinDelta Then
                    myDome.DomeAction = CardIo.TAction.DomeStop
                    myDome.DomeCommandProcesor()
                    myDome.errorNumber = 100 '"Dome Rotate To Slow"
                    Log.AddToLog(Log.TLogEntryType.DomeError, myDome.DomeAzCounter, myDome.errorNumber & "-Dome Rotate To Slow")
                    myDomeShutterStop_Top()
                Else
                    ' The baseline moves only when the dome progressed enough, so each window
                    ' measures only its own travel.
                    myDome.CounterMoveStart = CCWCounter
                End If

            End If

        End If

        ' Check shutter start time
        '=======================================
        If CheckShutterStartTime = True Then
            DeltaTShutterStartDelay = Now.Subtract(timeCounterShutterMoveStart)
            ' Def_ShutterSensorDelay is in milliseconds, unlike the other intervals here,
            ' which are in seconds. A value of 0 or less turns this check off.
            If (DeltaTShutterStartDelay.TotalMilliseconds > My.Settings.Def_ShutterSensorDelay) AndAlso (My.Settings.Def_ShutterSensorDelay > 0) Then
                ' stop shutter..
                If MiveViaUSB_cardExists_Top(myDome.card) Then
                    myDomeShutterStop_Top()
                    ' The flag is cleared only when the card exists. If it is missing, error
                    ' 101 is set and logged again on every pass.
                    CheckShutterStartTime = False
                End If

                ' "Shutter Start To Long"
                myDome.errorNumber = 101
                Log.AddToLog(Log.TLogEntryType.DomeError, myDome.DomeAzCounter, myDome.errorNumber & "-Shutter Start To Long")
            End If
        End If

        ' Check if a shutter has left its end sensors
        If (myDome.card.Shutter_1_Stop <> CheckState.Checked) And (myDome.card(CardIo.TInpRole.Shutter_1_Close) = CheckState.Unchecked And myDome.card(CardIo.TInpRole.Shutter_1_Open) = CheckState.Unchecked) Then
            ' yes, stop the check
            CheckShutterStartTime = False
        End If

        ' Check shutter end time
        '======================================
        If CheckShutterMoveTime = True Then
            dt = Now.Subtract(timeCounterShutterMoveStart)
            ' Def_ShutterMaxOpeningTime is in seconds, and 0 turns this check off.
            ' myDomeShutterStop_Top clears CheckShutterMoveTime, so the stop and error 102 are
            ' issued once per move.
            If (dt.TotalSeconds > My.Settings.Def_ShutterMaxOpeningTime) AndAlso (My.Settings.Def_ShutterMaxOpeningTime > 0) Then
                ' stop shutter..
                If MiveViaUSB_cardExists_Top(myDome.card) Then
                    myDomeShutterStop_Top()
                End If

                ' "Shutter OpenClose To Long"
                myDome.errorNumber = 102
                Log.AddToLog(Log.TLogEntryType.DomeError, myDome.DomeAzCounter, myDome.errorNumber & "-Shutter OpenClose To Long")
            End If
        End If

        ' Check if a shutter has reach it end
        If ((myDome.DomeAction = CardIo.TAction.ShutterClose) And (myDome.card.ShutterState = CardIo.TShutterState.ShutterIsClose)) _
            Or ((myDome.DomeAction = CardIo.TAction.ShutterOpen) And (myDome.card.ShutterState = CardIo.TShutterState.ShutterIsOpen)) Then
            ' Yes stop the check
            CheckShutterMoveTime = False
        End If


        Dim delayPowerOnOff As Integer
        Dim ActionTimeInterval As Double
        Dim ActionTimeBegin As Double
        Dim RelayName As String
        Dim RelayState As CheckState

        ' what do we do on home sensor = True/False ?
        ' Action on home...
        '==========================================================
        If (My.Settings.Def_OnHomeSensor_Relay_Name <> "none") AndAlso (myDome.OnHomeSensorActionActivate = True) Then
            ActionTimeInterval = Now.Subtract(myDome.timeHomeSensorOn).TotalSeconds
            ActionTimeBegin = Now.Subtract(myDome.timeHomeSensorOff).TotalSeconds
            delayPowerOnOff = My.Settings.Def_OnHomeSensor_Relay_Delay
            RelayName = My.Settings.Def_OnHomeSensor_Relay_Name
            RelayState = myDome.RelayState(RelayName)

            ' RelayState is read once, so at most one branch fires per pass. The relay turns
            ' on once Def_OnHomeSensor_Relay_Delay seconds have passed since the sensor came
            ' on, and off once that delay has passed since it went off. Either switch clears
            ' OnHomeSensorActionActivate, so each activation switches the relay only once.
            If ((ActionTimeInterval > delayPowerOnOff) And (RelayState = CheckState.Unchecked)) Then
                myDome.RelayOnOff(RelayName, CheckState.Checked)
                myDome.OnHomeSensorActionActivate = False
            End If

            If (ActionTimeBegin > delayPowerOnOff) And (RelayState = CheckState.Checked) Then
                myDome.RelayOnOff(RelayName, CheckState.Unchecked)
                myDome.OnHomeSensorActionActivate = False
            End If
        End If

        ' what do we do after 12 hout of operation & start openning ?
        ' Action every X Hours (12 hours by default)
        '==========================================================
        Dim ActionTimeIntervalHours As Double

        ' A value of 0 turns this off. Resetting Driver_Start_Time makes the close repeat once
        ' per period. For example, 12 closes the shutter every 12 hours whatever its state.
        If My.Settings.Def_CloseShutter_Automatically_TimeInHours > 0.0 Then
            ActionTimeIntervalHours = Now.Subtract(Driver_Start_Time).TotalHours

            If ActionTimeIntervalHours > My.Settings.Def_CloseShutter_Automatically_TimeInHours Then
                Driver_Start_Time = Now()
                ' Yes, close the shutter..
                Call myDomeShutterClose_Top()
            End If
        End If

        ' close shutter on lost internet connection
        '==========================================================
        Dim ActionTimeIntervalMinutes As Double
        If My.Settings.Def_CloseShutter_Automatically_On_Lost_Internet_Connection Then
            ActionTimeIntervalMinutes = Now.Subtract(Timer_InternetConnection).TotalMinutes

            ' Connectivity is tested at most every 10 minutes. The timer is reset before the
            ' test, so a failed test waits a full period before the next close.
            If ActionTimeIntervalMinutes > 10 Then
                Timer_InternetConnection = Now()
                If myDome.IsInternetConnectionAvailable = False Then
                    ' No, close the shutter..
                    Call myDomeShutterClose_Top()
                End If
            End If
        End If

    End Sub

    '
    ' Function: MyDomeMoveCCW
    ' Start the rotate counter clockwise
    '
    Private Sub MyDomeMoveCCW()
        If MiveViaUSB_cardExists_Top(myDome.card) = False Then Exit Sub

        ' The action is set before the start position is saved and before DomeCommandProcesor
        ' runs, because the processor acts on DomeAction.
        myDome.DomeAction = CardIo.TAction.DomeRotateCCW
        myDome.SaveStartMovePosition()
        myDome.DomeCommandProcesor()
    End Sub

    Private Sub MyDomeMoveCW()
        If MiveViaUSB_cardExists_Top(myDome.card) = False Then Exit Sub

        myDome.DomeAction = CardIo.TAction.DomeRotateCW
        myDome.SaveStartMovePosition()
        myDome.DomeCommandProcesor()
    End Sub

    Public Sub MyDomeGoTo(GoToAz As Double)
        MyDomeGoTo_Top(GoToAz)
    End Sub


    Private Sub GoToList()
        Dim AZcurrentPosition As Double

        ' The call is ignored until the form handle exists.
        If Created = False Then Exit Sub
        ' If the text is neither "Home", "Park" nor a number, no azimuth is sent. The
        ' conversion uses the current culture's decimal separator.
        On Error Resume Next

        ' select Az choose by user
        AZcurrentPosition = 0
        ' Select Case
        Select Case CurrentDomeGoToPosition.Text
            Case "Home"
                AZcurrentPosition = My.Settings.Def_DomeHomePosition
            Case "Park"
                AZcurrentPosition = My.Settings.Def_DomeParkPosition
            Case Else
                If Double.TryParse(CurrentDomeGoToPosition.Text, AZcurrentPosition) = False Then Exit Sub
        End Select

        ' Az Dome goto Position Ascom
        Call MyDomeGoTo(AZcurrentPosition)
        On Error GoTo 0
    End Sub

    Public Function GetTelescopeTxtStatus() As String
        GetTelescopeTxtStatus = "UnKnown"

        ' Relay5 mirrors the TelescopeOnOff output, and it only updates when the card state
        ' changes. An Indeterminate state keeps "UnKnown".
        If Relay5.CheckState = CheckState.Unchecked Then
            GetTelescopeTxtStatus = "Power is Off"
        End If

        If Relay5.CheckState = CheckState.Checked Then
            GetTelescopeTxtStatus = "Power is On"
        End If

        ' When a scope object exists, its status text overrides the relay-based text.
        If myDome.m_scope Is Nothing = False Then GetTelescopeTxtStatus = myDome.m_scope.TelescopeStatusTxt


    End Function

    Private Sub GetTelescopeStatus()
        If (myDome.m_scope Is Nothing) = False Then
            ' show mount status
            Telescope_Status.Text = GetTelescopeTxtStatus()

            ' A scope that exists but is not connected keeps its last values on screen. Only a
            ' missing scope object resets them to placeholders.
            If myDome.m_scope.ScopeConnected Then
                ButtonSyncScope.Enabled = True
                myDome.ScopeConnected = True
                myDome.SiteLatitude = myDome.GetSiteLatitude
                myDome.ScopeAlt = myDome.m_scope.Alt
                myDome.ScopeAz = myDome.m_scope.Az
                myDome.ScopeAltTxt = FmtSexa(myDome.ScopeAlt, True)
                myDome.ScopeAzTxt = FmtSexa(myDome.ScopeAz, True)
                myDome.ScopeHourAngleTxt = FmtSexaHour(myDome.m_scope.Ra, True)
                myDome.ScopeDecTxt = FmtSexa(myDome.m_scope.Dec, True)
                myDome.ScopePierSide = myDome.m_scope.SideOfPier
                Scope_Pier_Side.Text = myDome.m_scope.SideOfPier_ToString(myDome.ScopePierSide)
            End If
        Else
            myDome.ScopeConnected = False
            ButtonSyncScope.Enabled = False
            myDome.ScopeAzTxt = "?---.--.--"
            myDome.ScopeAltTxt = "?---.--.--"
            myDome.ScopeHourAngleTxt = "?---.--.--"
            myDome.ScopeDecTxt = "?---.--.--"
        End If

        TelescopeAlt.Text = myDome.ScopeAltTxt
        TelescopeAz.Text = myDome.ScopeAzTxt
        TelescopeHa.Text = myDome.ScopeHourAngleTxt
        TelescopeDec.Text = myDome.ScopeDecTxt

        Select Case myDome.ScopePierSide
            Case ASCOM.Interface.PierSide.pierEast
                Scope_Pier_Side.CheckState = CheckState.Unchecked
            Case ASCOM.Interface.PierSide.pierWest
                Scope_Pier_Side.CheckState = CheckState.Checked
            Case ASCOM.Interface.PierSide.pierUnknown
                Scope_Pier_Side.CheckState = CheckState.Indeterminate
        End Select

        ' Az Dome sync with telescope
        If (myDome.F_DomeMap Is Nothing = False) Then
            ' The dome map is only recomputed while its form exists and scope sync is the
            ' current action.
            If (myDome.F_DomeMap.Created = True) And (myDome.DomeAction = CardIo.TAction.DomeSyncWithScope) Then
                myDome.F_DomeMap.Get_Current_Scope_Position()
                myDome.F_DomeMap.Calculate_Dome_Position()
            End If
        End If
    End Sub

    Private Sub setStateDigitalChannel(n As CardIo.TOutRole, state As CheckState)
        myDome.card.setStateOutDigitalChannel(n, state)
    End Sub

    Private Sub DisplayInpDigitalChannelState()
        Sensor1.CheckState = myDome.card(CardIo.TInpRole.AzCounter)
        Sensor3.CheckState = myDome.card(CardIo.TInpRole.AtHome)
        Sensor4.CheckState = myDome.card(CardIo.TInpRole.Shutter_1_Open)
        Sensor5.CheckState = myDome.card(CardIo.TInpRole.Shutter_1_Close)
        Sensor6.CheckState = myDome.card(CardIo.TInpRole.Shutter_2_Open)
        Sensor7.CheckState = myDome.card(CardIo.TInpRole.Shutter_2_Close)
    End Sub

    Private Sub DisplayOutDigitalChannelState()
        ' Relay numbers map to output roles in this order. Relay5 is the telescope power state
        ' read by GetTelescopeTxtStatus.
        Relay1.CheckState = myDome.card.Out(CardIo.TOutRole.RotateCCW)
        Relay2.CheckState = myDome.card.Out(CardIo.TOutRole.RotateCW)
        Relay3.CheckState = myDome.card.Out(CardIo.TOutRole.Shutter_1_Open)
        Relay4.CheckState = myDome.card.Out(CardIo.TOutRole.Shutter_1_Close)
        Relay5.CheckState = myDome.card.Out(CardIo.TOutRole.TelescopeOnOff)
        Relay6.CheckState = myDome.card.Out(CardIo.TOutRole.CCDOnOff)
        Relay7.CheckState = myDome.card.Out(CardIo.TOutRole.LightOnOff)
        Relay8.CheckState = myDome.card.Out(CardIo.TOutRole.FanOnOff)
        Relay9.CheckState = myDome.card.Out(CardIo.TOutRole.Rel1)
        Relay10.CheckState = myDome.card.Out(CardIo.TOutRole.Rel2)
        Relay11.CheckState = myDome.card.Out(CardIo.TOutRole.Rel3)
        Relay12.CheckState = myDome.card.Out(CardIo.TOutRole.Rel4)
        Relay13.CheckState = myDome.card.Out(CardIo.TOutRole.Shutter_2_Open)
        Relay14.CheckState = myDome.card.Out(CardIo.TOutRole.Shutter_2_Close)
    End Sub

End Class
