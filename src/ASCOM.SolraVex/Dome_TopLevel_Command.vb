''' <summary>
''' Drives the dome and its shutter through blocking sequences on the shared myDome object and its
''' card. Each routine first checks the card with MiveViaUSB_cardExists_Top. It then sets
''' myDome.DomeAction and calls myDome.DomeCommandProcesor to act on it. Most routines then poll the
''' card about every 50 ms, refreshing the main form and pumping Application.DoEvents, until the
''' dome or shutter reaches a wanted state. Home, park, derotate and the shutter moves stop the dome
''' first and wrap the move in named before/after scripts. The three public fields are set when a
''' shutter move starts and cleared by myDomeShutterStop_Top.
''' </summary>
Module Dome_TopLevel_Command
    ''' <summary>
    ''' Set to Now at the start of each shutter open or close; until then it holds the time the
    ''' module was first loaded.
    ''' </summary>
    Public timeCounterShutterMoveStart As DateTime = Now()
    ''' <summary>
    ''' Set True only when the shutter was fully closed or fully open as a move began; cleared with
    ''' CheckShutterMoveTime in myDomeShutterStop_Top.
    ''' </summary>
    Public CheckShutterStartTime As Boolean = False
    Public CheckShutterMoveTime As Boolean = False

    ''' <summary>
    ''' Leaves DomeStop as the action across the wait so the second DomeCommandProcesor call
    ''' processes the stop once more before the action returns to DomeDoNothing.
    ''' </summary>
    Public Sub MyDomeStop_Top()
        ' ARRET DU DOME
        If Not MiveViaUSB_cardExists_Top(myDome.card) Then Exit Sub
        myDome.card.ScopeSync = CheckState.Unchecked
        myDome.DomeAction = ASCOM.SolraVex.CardIo.TAction.DomeStop
        myDome.DomeCommandProcesor()
        WaitForDomeStop_Top()
        myDome.DomeCommandProcesor()
        myDome.DomeAction = ASCOM.SolraVex.CardIo.TAction.DomeDoNothing
    End Sub
    ''' <summary>
    ''' Does not call DomeCommandProcesor, so the rotation takes effect only when that method is
    ''' next called elsewhere.
    ''' </summary>
    Private Sub MyDomeMoveCCW_Top()
        ' DEPLACEMENT CONTINU VERS LA DROITE
        If Not MiveViaUSB_cardExists_Top(myDome.card) Then Exit Sub
        myDome.DomeAction = ASCOM.SolraVex.CardIo.TAction.DomeRotateCCW
        myDome.SaveStartMovePosition()
    End Sub

    Private Sub MyDomeMoveCW_Top()
        ' DEPLACEMENT CONTINU VERS LA GAUCHE
        If Not MiveViaUSB_cardExists_Top(myDome.card) Then Exit Sub
        myDome.DomeAction = ASCOM.SolraVex.CardIo.TAction.DomeRotateCW
        myDome.SaveStartMovePosition()
    End Sub

    ''' <summary>
    ''' Busy-waits on the calling thread with no DoEvents, so the form does not repaint during the
    ''' pause.
    ''' </summary>
    Private Sub Pause(ByVal miliseconds As Long)
        ' PAUSE EN MILISECONDE
        Dim StartTime As DateTime = Now()
        Dim EndTime As Integer = 0
        While EndTime < miliseconds
            EndTime = Now.Subtract(StartTime).Milliseconds
        End While
    End Sub

    Public Sub WaitForDomeStop_Top()
        'ENREGISTRE LE RETOURN DES VALEURS DE LA CARTE JUSQU'A L'IMMOBILISATION DU DOME
        Dim EndTime As Long
        If Not MiveViaUSB_cardExists_Top(myDome.card) Then Exit Sub
        ' Returns at once when the dome is already stopped, which keeps repeated stop calls cheap.
        If myDome.card.DomeState = CardIo.TDomeState.DomeStop Then Exit Sub
        myDome.MiveViaMainForm.ButtonDomeStop.Focus()
        If myDome.errorNumber <> 0 Then Exit Sub
        ' Unlike the shutter wait, this loop does not call DomeCommandProcesor, so the card's
        ' state must change on its own or through the form refresh.
        Do Until myDome.card.DomeState = CardIo.TDomeState.DomeStop
            Pause(50)
            EndTime = myDome.card.CardState_Current
            myDome.MiveViaMainForm.DisplayDomeGlobalInfo()
            Application.DoEvents()
            If myDome.errorNumber <> 0 Then
                ' On any error the dome is stopped, and DomeStop is left as the action instead of
                ' DomeDoNothing.
                MyDomeStop_Top()
                myDome.DomeAction = ASCOM.SolraVex.CardIo.TAction.DomeStop
                Exit Sub
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Returns when the shutter is in any of the three given states; callers pass the same state
    ''' twice when they need only two targets.
    ''' </summary>
    Public Sub WaitForShutterState_Top(ByVal ShutterState1 As ASCOM.SolraVex.CardIo.TShutterState, ByVal ShutterState2 As ASCOM.SolraVex.CardIo.TShutterState, ByVal ShutterState3 As ASCOM.SolraVex.CardIo.TShutterState)
        'ENREGISTRE LE RETOURN DES VALEURS DE LA CARTE JUSQU'A L'IMMOBILISATION DE L'OBTURATEUR
        Dim StartTime, EndTime As Long
        If Not MiveViaUSB_cardExists_Top(myDome.card) Then Exit Sub
        myDome.MiveViaMainForm.ButtonShuterStop.Focus()
        ' Only errors 101 and 102 end the wait; other error numbers are ignored here.
        If myDome.errorNumber = 101 Or myDome.errorNumber = 102 Then Exit Sub
        StartTime = myDome.card.CardState_Current
        Do Until myDome.card.ShutterState = ShutterState1 Or myDome.card.ShutterState = ShutterState2 Or myDome.card.ShutterState = ShutterState3
            Pause(50)
            EndTime = myDome.card.CardState_Current
            myDome.MiveViaMainForm.DisplayDomeGlobalInfo()
            ' Calls DomeCommandProcesor on every poll so the pending action keeps being processed
            ' while the shutter moves.
            myDome.DomeCommandProcesor()
            Application.DoEvents()
            If myDome.errorNumber = 101 Or myDome.errorNumber = 102 Then
                '  AUCUN COURANT SUR L'OBTURATEUR, Arret obturateur
                myDomeShutterStop_Top()
                ' ARRET DE L'OBTURATEUR
                myDome.DomeAction = ASCOM.SolraVex.CardIo.TAction.ShutterStop
                myDome.DomeCommandProcesor()
                Exit Sub
            End If

        Loop
        ' ON RECOMFIRME L'ARRET DE L'OBTURATEUR SI CE DERNIER EST ARRETE
        If myDome.card.ShutterState = CardIo.TShutterState.ShutterStop Then
            ' Writes the stop command directly to the card as well as through the action, so a
            ' stopped shutter stays commanded to stop.
            myDome.card.ShutterCommand = CardIo.TShutterState.ShutterStop
            myDome.DomeCommandProcesor()
            myDome.DomeAction = CardIo.TAction.ShutterDoNothing
        End If
    End Sub

    Public Sub MyDomeHome_Top()
        ' RETOUR A LA POSITION ORIGINE (CAPTEUR HOME)
        If Not MiveViaUSB_cardExists_Top(myDome.card) Then Exit Sub
        ExecuteScript("Before Home")
        MyDomeStop_Top()
        WaitForDomeStop_Top()
        myDome.SaveStartMovePosition()
        ' DomeFindHome sets up the move and DomeCommandProcesor starts it; the loop then ends on
        ' the home sensor or when the card reports the dome stopped.
        myDome.DomeFindHome()
        myDome.DomeCommandProcesor()
        Dim EndTime, StartTime As Long
        StartTime = myDome.card.CardState_Current
        If MiveViaUSB_cardExists_Top(myDome.card) Then
            Do Until myDome.GetDomeAtHome() Or myDome.card.DomeState = CardIo.TDomeState.DomeStop
                Pause(50)
                EndTime = myDome.card.CardState_Current
                myDome.MiveViaMainForm.DisplayDomeGlobalInfo()
                myDome.DomeCommandProcesor()
                Application.DoEvents()
            Loop
        End If
        ' Stops even after reaching home, because the dome may still be turning when the sensor is
        ' first seen.
        MyDomeStop_Top()
        WaitForDomeStop_Top()
        ExecuteScript("After Home")
    End Sub

    Public Sub MyDomePark_Top()
        ' ROTATION DU DOME JUSQ'A LA POSITION PARK DU PROGRAMME
        If Not MiveViaUSB_cardExists_Top(myDome.card) Then Exit Sub
        ExecuteScript("Before Park")
        MyDomeStop_Top()
        WaitForDomeStop_Top()
        ' MyDomeGoTo_Top already waits for the dome to stop, so the loop below normally ends on
        ' its first test.
        MyDomeGoTo_Top(My.Settings.Def_DomeParkPosition)
        Dim EndTime, StartTime As Long
        StartTime = myDome.card.CardState_Current
        If MiveViaUSB_cardExists_Top(myDome.card) Then
            Do Until myDome.DomeAtPark Or myDome.card.DomeState = CardIo.TDomeState.DomeStop
                Pause(50)
                EndTime = myDome.card.CardState_Current
                myDome.MiveViaMainForm.DisplayDomeGlobalInfo()
                myDome.DomeCommandProcesor()
                Application.DoEvents()
            Loop
        End If
        MyDomeStop_Top()
        WaitForDomeStop_Top()
        WaitForDomeStop_Top()
        ExecuteScript("After Park")
    End Sub

    Public Sub MyDomeGoTo_Top(ByVal GoToAz As Double)
        ' ROTATION DU DOME VERS LA POSITION CALCULEE
        If Not MiveViaUSB_cardExists_Top(myDome.card) Then Exit Sub
        ' Skips the move, and leaves any previous error in place, when the dome already counts as
        ' being at the target.
        If (myDome.AngleIsEqual(myDome.DomeAz, GoToAz)) Then Exit Sub
        myDome.MiveViaMainForm.ButtonDomeStop.Focus()
        ' Folds 360 onto 0 so both values give the same target; other values are passed on
        ' unchanged.
        If GoToAz = 360 Then GoToAz = 0
        ' Clears stale errors on both myDome and the card; otherwise the first loop below could
        ' end at once on an old error.
        myDome.errorNumber = 0
        If Not myDome.card Is Nothing Then myDome.card.ErrorNumber = 0
        myDome.SaveStartMovePosition()
        myDome.DomeGoToAz = GoToAz
        myDome.DomeAction = CardIo.TAction.DomeGoToAzPosition

        myDome.DomeCommandProcesor()
        Dim EndTime, StartTime As Long
        If MiveViaUSB_cardExists_Top(myDome.card) Then
            Pause(50)
            StartTime = myDome.card.CardState_Current
            ' This first loop waits, without pausing, until the card leaves DomeStop, meaning
            ' the GoTo has actually started, or the GoTo is refused with an error. Without it,
            ' the loop below would end at once because the dome is still stopped when the
            ' command is sent.
            Do While (myDome.card.DomeState = CardIo.TDomeState.DomeStop) And myDome.errorNumber = 0
                EndTime = myDome.card.CardState_Current
                myDome.MiveViaMainForm.DisplayDomeGlobalInfo()
                myDome.DomeCommandProcesor()
                Application.DoEvents()
            Loop
        End If
        If MiveViaUSB_cardExists_Top(myDome.card) Then
            StartTime = myDome.card.CardState_Current
            ' Second phase: once movement has begun, wait until the card reports the dome stopped.
            Do While (myDome.card.DomeState <> CardIo.TDomeState.DomeStop)
                Pause(50)
                EndTime = myDome.card.CardState_Current
                myDome.MiveViaMainForm.DisplayDomeGlobalInfo()
                myDome.DomeCommandProcesor()
                Application.DoEvents()
            Loop
            MyDomeStop_Top()
        End If
        WaitForDomeStop_Top()
        myDome.DomeAction = CardIo.TAction.DomeDoNothing
    End Sub

    Public Sub MyDomeDerotate_Top()
        ' DEROTATE DU DOME
        If Not MiveViaUSB_cardExists_Top(myDome.card) Then Exit Sub
        ExecuteScript("Before Derotate")
        MyDomeStop_Top()
        WaitForDomeStop_Top()
        myDome.DomeAction = CardIo.TAction.DomeDerotate
        myDome.DomeCommandProcesor()
        myDome.MiveViaMainForm.ButtonDomeStop.Focus()
        Dim EndTime, StartTime As Long
        StartTime = myDome.card.CardState_Current
        ' This loop, unlike the GoTo loops, does not check the card first, so a missing card
        ' during derotate is not guarded here.
        Do While (myDome.card.DomeState <> CardIo.TDomeState.DomeStop)
            Pause(50)
            EndTime = myDome.card.CardState_Current
            myDome.MiveViaMainForm.DisplayDomeGlobalInfo()
            myDome.DomeCommandProcesor()
            Application.DoEvents()
        Loop
        MyDomeStop_Top()
        WaitForDomeStop_Top()
        MyDomeStop_Top()
        ExecuteScript("After Derotate")
    End Sub

    Public Sub myDomeShutterClose_Top()
        ' FERMETURE DE L'OBTURATEUR
        If Not MiveViaUSB_cardExists_Top(myDome.card) Then Exit Sub
        ExecuteScript("Before Shutter Close")
        ' The Before Shutter Close script has already run even when this exits early because the
        ' shutter is closed.
        If myDome.card.ShutterState = CardIo.TShutterState.ShutterIsClose Then Exit Sub
        MyDomeStop_Top()
        WaitForDomeStop_Top()
        myDomeShutterStop_Top()
        ' When the shutter gets power only at the home sensor, the dome is homed first so the
        ' shutter motor can run.
        If My.Settings.Def_Shutter_HavePower_Only_AtHomeSensor And Not myDome.GetDomeAtHome() Then
            MyDomeHome_Top()
            WaitForDomeStop_Top()
        End If
        timeCounterShutterMoveStart = Now()
        If myDome.card.ShutterState = CardIo.TShutterState.ShutterIsClose Or myDome.card.ShutterState = CardIo.TShutterState.ShutterIsOpen Then
            CheckShutterStartTime = True
        End If
        CheckShutterMoveTime = True
        myDome.DomeAction = CardIo.TAction.ShutterClose
        myDome.DomeCommandProcesor()
        ' Two-stage wait. The first call returns once closing starts, or if the shutter is already
        ' closed or stopped. The second call waits for fully closed or stopped. For example, from
        ' open: closing → first returns; then close → second returns.
        WaitForShutterState_Top(CardIo.TShutterState.ShutterIsClosing, CardIo.TShutterState.ShutterIsClose, CardIo.TShutterState.ShutterStop)
        WaitForShutterState_Top(CardIo.TShutterState.ShutterIsClose, CardIo.TShutterState.ShutterStop, CardIo.TShutterState.ShutterStop)
        myDomeShutterStop_Top()
        ExecuteScript("After Shutter Close")
    End Sub

    Public Sub myDomeShutterOpen_Top()
        ' OUVERTURE DE L'OBTURATEUR
        If Not MiveViaUSB_cardExists_Top(myDome.card) Then Exit Sub
        ExecuteScript("Before Shutter Open")
        If myDome.card.ShutterState = CardIo.TShutterState.ShutterIsOpen Then Exit Sub
        MyDomeStop_Top()
        WaitForDomeStop_Top()
        myDomeShutterStop_Top()
        If My.Settings.Def_Shutter_HavePower_Only_AtHomeSensor And Not myDome.GetDomeAtHome() Then
            MyDomeHome_Top()
            WaitForDomeStop_Top()
        End If
        ' Checked after any homing, so the dome may already have moved home when opening is
        ' refused with error 103, and the After script is not run.
        If myDome.m_Weather.AllowOpenShutter = False Then
            myDome.errorNumber = 103
            Exit Sub
        End If
        timeCounterShutterMoveStart = Now()
        If myDome.card.ShutterState = CardIo.TShutterState.ShutterIsClose Or myDome.card.ShutterState = CardIo.TShutterState.ShutterIsOpen Then
            CheckShutterStartTime = True
        End If
        CheckShutterMoveTime = True
        myDome.DomeAction = CardIo.TAction.ShutterOpen
        myDome.DomeCommandProcesor()
        WaitForShutterState_Top(CardIo.TShutterState.ShutterIsOpening, CardIo.TShutterState.ShutterIsOpen, CardIo.TShutterState.ShutterStop)
        WaitForShutterState_Top(CardIo.TShutterState.ShutterIsOpen, CardIo.TShutterState.ShutterStop, CardIo.TShutterState.ShutterStop)
        myDomeShutterStop_Top()
        ExecuteScript("After Shutter Open")
    End Sub

    Public Sub myDomeShutterStop_Top()
        ' ARRET DE L'OBTURATEUR
        If Not MiveViaUSB_cardExists_Top(myDome.card) Then Exit Sub
        myDome.DomeAction = CardIo.TAction.ShutterStop
        myDome.DomeCommandProcesor()
        ' Waits until the shutter is stopped, closed or open, so a moving shutter blocks here
        ' until it halts.
        WaitForShutterState_Top(CardIo.TShutterState.ShutterStop, CardIo.TShutterState.ShutterIsClose, CardIo.TShutterState.ShutterIsOpen)
        myDome.DomeAction = CardIo.TAction.DomeDoNothing
        CheckShutterStartTime = False
        CheckShutterMoveTime = False
    End Sub

    Public Sub MyCalibrate_Top()
        ' ROTATION DU DOME VERS LA DROITE JUSQ'AU CAPTEUR CENTRE (prend en compte une seule fois MoveOffset)
        If Not MiveViaUSB_cardExists_Top(myDome.card) Then Exit Sub
        ' Resets the home-sensor counter and both error numbers before calibration so the loop
        ' below does not end on a stale card error.
        myDome.waitForHomeSensor = 0
        myDome.errorNumber = 0
        If MiveViaUSB_cardExists_Top(myDome.card) Then _
            myDome.card.ErrorNumber = 0
        myDome.DomeAction = CardIo.TAction.DomeCalibrate
        myDome.DomeCommandProcesor()
        Dim EndTime, StartTime As Long
        StartTime = myDome.card.CardState_Current
        ' Returns as soon as the card reports DomeRotateCW, not when calibration ends, or when
        ' the card reports an error. There is no pause between polls.
        Do While (myDome.card.DomeState <> CardIo.TDomeState.DomeRotateCW) And myDome.card.ErrorNumber = 0
            EndTime = myDome.card.CardState_Current
            myDome.MiveViaMainForm.DisplayDomeGlobalInfo()
            myDome.DomeCommandProcesor()
            Application.DoEvents()
        Loop
    End Sub

    Public Sub MyDomeShutter_Top(ByVal command As String)
        ' OUVERTURE / FERMETURE DE L'OBTURATEUR
        If Not MiveViaUSB_cardExists_Top(myDome.card) Then Exit Sub
        ' Matching ignores case; any other string does nothing, and a Nothing command throws on
        ' ToUpper.
        Select Case command.ToUpper
            Case "OPEN"
                myDomeShutterOpen_Top()
            Case "CLOSE"
                myDomeShutterClose_Top()
            Case "STOP"
                myDomeShutterStop_Top()
            Case Else
        End Select
    End Sub

    Public Sub ExecuteScript(ByVal ScriptName As String)
        If Not MiveViaUSB_cardExists_Top(myDome.card) Then Exit Sub
        Dim m_ScF As DomeScriptProcesor = New DomeScriptProcesor
        If m_ScF.ScriptExists(ScriptName) Then
            ' The script name is shown and the form pumped before RunScript so the label repaints
            ' before the script blocks the thread.
            myDome.MiveViaMainForm.CurrentScriptName.Text = ScriptName
            Application.DoEvents()
            m_ScF.RunScript(ScriptName)
            myDome.MiveViaMainForm.CurrentScriptName.Text = ""
        End If
        m_ScF = Nothing
    End Sub

    ''' <summary>
    ''' card is typed Object, so CardExists is resolved late-bound; any exception, including a
    ''' missing member, gives False.
    ''' </summary>
    Public Function MiveViaUSB_cardExists_Top(ByVal card As Object) As Boolean
        ' VERIFIE QUE L'OBJECT CARD EXISTE
        If card Is Nothing Then Return False
        Try
            Return card.CardExists
        Catch e As Exception
            Return False
        End Try
    End Function

    Public Sub Set_Timer1_Interval_Top()
        ' CONFIGURATION DU TIMER SUIVANT LES PARAMETRES
        If Not MiveViaUSB_cardExists_Top(myDome.card) Then Exit Sub
        ' A zero, negative or empty setting leaves Timer1 unchanged; otherwise CInt rounds, so
        ' "250.4" gives 250 ms.
        Dim Interval As Double = My_CDbl(My.Settings.Def_ProgramLoopTime.ToString)
        If Interval > 0 Then myDome.MiveViaMainForm.Timer1.Interval = CInt(Interval)
    End Sub

    ''' <summary>
    ''' Empty input gives 0. CDbl parses with the current culture; if that fails, dots are swapped
    ''' for commas, so "0.5" still parses under a comma-decimal culture. If the retry also fails,
    ''' its exception reaches the caller.
    ''' </summary>
    Public Function My_CDbl(ByVal s As String) As Double
        If s = "" Then s = "0"
        Try
            Return CDbl(s)
        Catch
            Return CDbl(s.Replace(".", ","))
        End Try
    End Function
End Module
