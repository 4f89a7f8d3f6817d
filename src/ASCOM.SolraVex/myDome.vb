''' <summary>
''' myDome, part 1: the dome objects and state, the azimuth from the card's counters and
''' DomeCommandProcesor, which carries out DomeAction through the card on each call.
''' Counter conventions (the simulator's and CardIo's): the azimuth counter and the rotate counter
''' both count up turning CCW, and the azimuth grows turning CW.
''' </summary>
Partial Module myDome

    Public card As CardIo
    Public Points As New Class_DomeMapPoints
    Public m_scope As Class_Telescope
    Public m_Weather As Weather
    Public F_DomeMap As DomeMap
    Public MiveViaMainForm As MiveViaMain

    Public Enum TReadWriteSelector
        selLoad
        selSave
    End Enum

    Public Enum Thermometers
        st_Card_Temp_In
        st_Card_Temp_Out
        st_Card_Temp_Hum
        st_Temp_CloudSensor
        st_Temp_Weather_In
        st_Temp_Weather_Out
    End Enum

    Public Const csDriverID As String = "ASCOM.SolraVex.Dome"
    Public Const csDriverDescription As String = "MiveVia Dome Driver"
    Public ReadOnly HelpFileName As String = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".chm"
    Public Const def_RegFileName As String = "c:\MiveVia\MiveVia_Register.txt"
    Public Const DefaultProgramLogFileName As String = "c:\MiveVia\MiveViaUSBCard_Log.txt"
    Public Const DefaultProgramLogASCOMFileName As String = "c:\MiveVia\MiveViaUSBCard_Log_ASCOM.txt"
    Public Const DefaultProgramLogCurrentStatusFileName As String = "c:\MiveVia\MiveViaUSBCard_Log_CurrentStatus.txt"
    Public Const DefaultProgramLogCardError As String = "c:\MiveVia\MiveViaUSBCard_Log_CardError.txt"
    ''' <summary>
    ''' Firmware above this version saves the dome position on the card.
    ''' </summary>
    Public Const mNewFirmvareVersion As Double = 1.0

    Public DomeAction As CardIo.TAction = CardIo.TAction.DoNothing
    Public Direction As CardIo.TDomeState = CardIo.TDomeState.DomeStop
    Public CardPowerStatus As CardIo.PowerStatus = CardIo.PowerStatus.PowerOk
    Public errorNumber As Integer = 0

    Public DomeAzCounter, DomeAzCounterOld, DomeAzCounter_DomeWay, DomeRotateCounter As Long
    Public CounterMoveStart As Long
    Public DomeAz, DomeAlt, DomeGoToAz, DomeGoToAzOld, TrackSkyStartAz, ScopeAlt, ScopeAz As Double
    Public DomeIsConnected, Slaved, Slewing, DomeAtPark, DomeInOpisitPosition, OnHomeSensorActionActivate, Use_RotateAngleLimit, ScopeConnected As Boolean
    Public ScopeAltTxt, ScopeAzTxt, ScopeDecTxt, ScopeHourAngleTxt As String
    Public ScopePierSide As ASCOM.Interface.PierSide = ASCOM.Interface.PierSide.pierUnknown
    Public timeCounterMoveStart, timeHomeSensorOn, timeHomeSensorOff As Date
    ''' <summary>
    ''' Calibration stage: 0 looks for the home sensor, 1 waits to leave it, 2 waits for it again.
    ''' </summary>
    Public waitForHomeSensor As Integer = 0

    Private m_LastAction As CardIo.TAction = CardIo.TAction.DoNothing
    Private m_ActionStartTime As Date = Now
    Private m_AtHome As Boolean = False
    Private m_CalibrateStart As Long = 0
    ''' <summary>
    ''' Degrees per second the sky turns (one turn per sidereal day).
    ''' </summary>
    Private Const SiderealRate As Double = 360 / 86164.0905

#Region "Positions and state"

    ''' <summary>
    ''' Degrees of the counter's place in its turn, counted back from Def_DomeHomePosition.
    ''' </summary>
    Public Function GetDomeAzPosition(ByVal AzCounter As Long) As Double
        Dim Az As Double = (My.Settings.Def_DomeHomePosition - (AzCounter Mod My.Settings.Def_DomeAzCounterFor360) * My.Settings.Def_CounterScale) Mod 360
        If Az < 0 Then Az += 360
        Return Az
    End Function

    Public Function GetDomeAltPozition() As Double
        Return card.Shutter_1_Degrees_Position
    End Function

    Public Function GetDomeAtHome() As Boolean
        Return card(CardIo.TInpRole.AtHome) = CheckState.Checked
    End Function

    Public Function GetDomeAtpark() As Boolean
        Return AngleIsEqual(GetDomeAzPosition(DomeAzCounter), My.Settings.Def_DomeParkPosition)
    End Function

    ''' <summary>
    ''' A shutter stopped between its ends reports open.
    ''' </summary>
    Public Function GetShutterStatus() As ASCOM.Interface.ShutterState
        Select Case card.ShutterState
            Case CardIo.TShutterState.ShutterIsClose : Return ASCOM.Interface.ShutterState.shutterClosed
            Case CardIo.TShutterState.ShutterIsOpening : Return ASCOM.Interface.ShutterState.shutterOpening
            Case CardIo.TShutterState.ShutterIsClosing : Return ASCOM.Interface.ShutterState.shutterClosing
            Case CardIo.TShutterState.ShutterIsOpen, CardIo.TShutterState.ShutterStop : Return ASCOM.Interface.ShutterState.shutterOpen
            Case Else : Return ASCOM.Interface.ShutterState.shutterError
        End Select
    End Function

    Public Sub GetDomeMoveDirection(ByRef DomeDirection As CardIo.TDomeState)
        DomeDirection = card.DomeState
    End Sub

    Public Function GetDomeActionTxt() As String
        Return DomeAction.ToString()
    End Function

    ''' <summary>
    ''' The position compare precision of Def_Precision ("1 degrees", "30 minutes"...) in degrees.
    ''' </summary>
    Private Function Precision() As Double
        Precision = Val(My.Settings.Def_Precision)
        If My.Settings.Def_Precision.Contains("minute") Then Precision /= 60
    End Function

    ''' <summary>
    ''' Equal within half the compare precision, and never finer than half a counter step, which
    ''' a move cannot resolve.
    ''' </summary>
    Public Function AngleIsEqual(ByVal Angle1 As Double, ByVal Angle2 As Double) As Boolean
        Dim Delta As Double = Math.Abs(Angle1 - Angle2) Mod 360
        Delta = Math.Min(Delta, 360 - Delta)
        Return Math.Round(Delta, 4) <= Math.Round(Math.Max(Precision(), My.Settings.Def_CounterScale) / 2, 4)
    End Function

    Public Function RoundPosition(ByVal Position As Double) As String
        Return CStr(Math.Round(Position / Precision()) * Precision())
    End Function

    Public Function InRange(ByVal RangeFrom As Double, ByVal RangeTo As Double, ByVal Value As Double) As Boolean
        Return Value >= RangeFrom And Value <= RangeTo
    End Function

    ''' <summary>
    ''' The counts turned from OldCounter to NewCounter, positive CCW, across the turn's end.
    ''' </summary>
    Public Function DAz(ByVal OldCounter As Long, ByVal NewCounter As Long) As Long
        Dim Delta As Long = NewCounter - OldCounter
        If Delta > My.Settings.Def_DomeAzCounterFor360 / 2 Then Delta -= My.Settings.Def_DomeAzCounterFor360
        If Delta < -My.Settings.Def_DomeAzCounterFor360 / 2 Then Delta += My.Settings.Def_DomeAzCounterFor360
        Return Delta
    End Function

    ''' <summary>
    ''' The current azimuth, in whole degrees, for the rotate range limit PositionName.
    ''' </summary>
    Public Function setposition(ByVal PositionName As String) As String
        Dim Position As Integer = CInt(GetDomeAzPosition(DomeAzCounter)) Mod 360
        Log.AddToLog(Log.TLogEntryType.DomeAction, DomeAzCounter, PositionName & " = " & Position)
        Return CStr(Position)
    End Function

    Public Sub setPark()
        My.Settings.Def_DomeParkPosition = GetDomeAzPosition(DomeAzCounter)
    End Sub

    ''' <summary>
    ''' The start of the check that the dome is turning (MainProgramLoop).
    ''' </summary>
    Public Sub SaveStartMovePosition()
        CounterMoveStart = DomeAzCounter
        timeCounterMoveStart = Now
    End Sub

    ''' <summary>
    ''' Waits the given milliseconds while the window goes on.
    ''' </summary>
    Public Sub Pause(ByVal Milliseconds As Long)
        Dim StartTime As Date = Now
        Do While Now.Subtract(StartTime).TotalMilliseconds < Milliseconds
            Application.DoEvents()
            System.Threading.Thread.Sleep(1)
        Loop
    End Sub

#End Region

#Region "Dome commands"

    ''' <summary>
    ''' Reads the dome from the card, starting the turn counting from where it stands.
    ''' </summary>
    Public Sub DomeInit()
        DomeAzCounter = card.CardReadCounter(My.Settings.Def_Sensor_Role_Number_01_Az_Counter, Direction)
        DomeAzCounterOld = DomeAzCounter
        ReadDomeState()
    End Sub

    ''' <summary>
    ''' Turns CCW to the home sensor; DomeCommandProcesor carries it out.
    ''' </summary>
    Public Sub DomeFindHome()
        DomeAction = CardIo.TAction.DomeGoToHomePosition
        card.FindHome()
    End Sub

    ''' <summary>
    ''' Turns back the counted turns, to a rotate counter of 0.
    ''' </summary>
    Public Sub DomeDerotate()
        If DomeRotateCounter > 0 Then card.DomeRotate(CardIo.TDomeState.DomeRotateCW, DomeRotateCounter)
        If DomeRotateCounter < 0 Then card.DomeRotate(CardIo.TDomeState.DomeRotateCCW, -DomeRotateCounter)
    End Sub

    Private Sub StopDome()
        card.DomeCommand = CardIo.TDomeState.DomeStop
        card.DomeStop = CheckState.Checked
    End Sub

    ''' <summary>
    ''' Starts the turn to DomeGoToAz the way the card's rotate range and derotate limit allow;
    ''' else sets error 107 or 108.
    ''' </summary>
    Private Sub RotateToGoToAz()
        Dim Way As CardIo.TDomeState, WayAngle As Double, WayCounter As Long
        card.DomeCommand = CardIo.TDomeState.DomeRotateTo
        card.GoToAz_Cross_From_To_Limits(DomeAz, DomeGoToAz, Way, WayAngle, WayCounter)
        If Not card.GoToAz_In_Range(DomeAz, DomeGoToAz, Way) Then
            ' the card holds error 107
        ElseIf card.Derotate_Angle_In_Range(DomeAz, DomeGoToAz, Way) Then
            card.DomeRotate(Way, WayCounter)
            Return
        Else
            card.ErrorNumber = 108
        End If
        card.DomeCommand = CardIo.TDomeState.DomeStop
        errorNumber = card.ErrorNumber
    End Sub

    ''' <summary>
    ''' Keeps the counters, positions and flags current from the last counter reading.
    ''' </summary>
    Private Sub ReadDomeState()
        DomeRotateCounter = card.CardRotateCounter_Get
        DomeAzCounter_DomeWay += Math.Abs(DAz(DomeAzCounterOld, DomeAzCounter))
        DomeAzCounterOld = DomeAzCounter
        DomeAz = GetDomeAzPosition(DomeAzCounter)
        GetDomeMoveDirection(Direction)
        Slewing = Direction > CardIo.TDomeState.DomeStop And Direction < CardIo.TDomeState.DomeOnStanBy
        Slaved = DomeAction = CardIo.TAction.DomeSyncWithScope
        DomeAtPark = GetDomeAtpark()
        If GetDomeAtHome() <> m_AtHome Then
            m_AtHome = Not m_AtHome
            If m_AtHome Then timeHomeSensorOn = Now Else timeHomeSensorOff = Now
            OnHomeSensorActionActivate = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the card's counters, then carries out the current DomeAction. Moves start when the
    ''' dome stands; the card ends counted moves itself.
    ''' </summary>
    Public Sub DomeCommandProcesor()
        If Not MiveViaUSB_cardExists_Top(card) Then Exit Sub
        DomeAzCounter = card.CardReadCounter(My.Settings.Def_Sensor_Role_Number_01_Az_Counter, Direction)
        ReadDomeState()
        If Direction = CardIo.TDomeState.DomeOnStanBy Then DomeAction = CardIo.TAction.DomeOnStandBy
        If DomeAction <> m_LastAction Then
            m_LastAction = DomeAction
            m_ActionStartTime = Now
            waitForHomeSensor = 0
        End If
        Dim Standing As Boolean = Direction = CardIo.TDomeState.DomeStop

        Select Case DomeAction
            Case CardIo.TAction.DomeStop
                If Not Standing Or card.DomeCommand <> CardIo.TDomeState.DomeStop Then StopDome()

            Case CardIo.TAction.DomeRotateCW, CardIo.TAction.DomeRotateCCW
                ' s is the step's sign: +1 CW, -1 CCW. The limits are tested one step ahead.
                Dim s As Integer = If(DomeAction = CardIo.TAction.DomeRotateCW, 1, -1)
                If Use_RotateAngleLimit AndAlso card.DomeAz_OutOff_Limits((DomeAz + s * My.Settings.Def_CounterScale + 360) Mod 360, DomeRotateCounter - s) Then
                    StopDome()
                    card.ErrorNumber = 109
                    errorNumber = 109
                ElseIf Standing Then
                    card.DomeCommand = If(s = 1, CardIo.TDomeState.DomeRotateCW, CardIo.TDomeState.DomeRotateCCW)
                    If s = 1 Then card.DomeRotateCW = CheckState.Checked Else card.DomeRotateCCW = CheckState.Checked
                End If

            Case CardIo.TAction.DomeGoToAzPosition, CardIo.TAction.DomeSyncWithScope, CardIo.TAction.DomeSyncWithWind, CardIo.TAction.DomeTrackSky
                If Standing Then
                    Select Case DomeAction
                        Case CardIo.TAction.DomeSyncWithScope : MyDomeSyncScope()
                        Case CardIo.TAction.DomeSyncWithWind : MyDomeSyncWithWind()
                        Case CardIo.TAction.DomeTrackSky
                            DomeGoToAz = (TrackSkyStartAz + If(My.Settings.Def_Site_Latitude_Direction = "S", -1, 1) * SiderealRate * Now.Subtract(m_ActionStartTime).TotalSeconds) Mod 360
                            If DomeGoToAz < 0 Then DomeGoToAz += 360
                    End Select
                    If Not AngleIsEqual(DomeAz, DomeGoToAz) Then RotateToGoToAz()
                End If

            Case CardIo.TAction.DomeGoToHomePosition
                If m_AtHome Then
                    StopDome()
                    DomeAction = CardIo.TAction.DomeStop
                ElseIf Standing Then
                    card.DomeCommand = CardIo.TDomeState.DomeRotateCCW
                    card.DomeRotateCCW = CheckState.Checked
                End If

            Case CardIo.TAction.DomeDerotate
                If Standing Then
                    If DomeRotateCounter = 0 Then DomeAction = CardIo.TAction.DomeStop Else DomeDerotate()
                End If

            Case CardIo.TAction.DomeCalibrate
                ' Turns CW looking for home, and counts one whole turn from home to home.
                If Standing Then
                    card.DomeCommand = CardIo.TDomeState.DomeFindHome
                    card.DomeRotateCW = CheckState.Checked
                End If
                If waitForHomeSensor = 0 And m_AtHome Then
                    m_CalibrateStart = DomeAzCounter_DomeWay
                    waitForHomeSensor = 1
                ElseIf waitForHomeSensor = 1 And Not m_AtHome Then
                    waitForHomeSensor = 2
                ElseIf waitForHomeSensor = 2 And m_AtHome Then
                    My.Settings.Def_DomeAzCounterFor360 = DomeAzCounter_DomeWay - m_CalibrateStart
                    My.Settings.Def_CounterScale = 360 / My.Settings.Def_DomeAzCounterFor360
                    card.CounterScale = My.Settings.Def_CounterScale
                    StopDome()
                    DomeAction = CardIo.TAction.DomeStop
                End If

            Case CardIo.TAction.ShutterOpen
                If card.ShutterCommand <> CardIo.TShutterState.ShutterIsOpening Then
                    card.ShutterCommand = CardIo.TShutterState.ShutterIsOpening
                    card.Shutter_1_Open = CheckState.Checked
                End If

            Case CardIo.TAction.ShutterClose
                If card.ShutterCommand <> CardIo.TShutterState.ShutterIsClosing Then
                    card.ShutterCommand = CardIo.TShutterState.ShutterIsClosing
                    card.Shutter_1_Close = CheckState.Checked
                End If

            Case CardIo.TAction.ShutterStop
                card.ShutterCommand = CardIo.TShutterState.ShutterStop
                card.Shutter_1_Stop = CheckState.Checked
        End Select
    End Sub

#End Region

End Module
