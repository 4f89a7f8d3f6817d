' Runs the dome control window's user actions: relay switching, dome and shutter motion,
' configuration, window layout, menu commands, the radar drawing and the weather readout. Each
' relay check box writes its state to myDome.card, runs the matching named script through
' Dome_TopLevel_Command and adds a log entry tagged with the current dome azimuth counter. Motion
' handlers first clear myDome.errorNumber and, only when the card is present, the card's own
' ErrorNumber, then hand the command to Dome_TopLevel_Command or to myDome. Shared state lives on
' myDome and in My.Settings, which also keeps the form size and top-most choice.
Imports System.IO.Ports
Imports System.Math
Imports System.Data.Common
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Timers
Imports ASCOM.Helper
Imports ASCOM.Utilities
Imports System.Windows


Partial Public Class MiveViaMain
    Inherits System.Windows.Forms.Form


#Region "Relay Check Changed"
    '******************************************************************************************
    ' relay check change 
    '******************************************************************************************
    '*************************************
    ' GROUP - CONTROL
    '*************************************
    ' Telescope Power Relay
    Private Sub Relay5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Relay5.CheckedChanged ' telescope
        ' The card state is written before the "no Scope" check, so the relay still switches when
        ' no telescope is set up; only the scripts, connection and logging are skipped.
        myDome.card.TelescopeOnOff = Relay5.CheckState
        
        'if the user have scope driver and he is set to "no scope"
        If My.Settings.Def_Telescope_Type = "no Scope" Then
            Exit Sub
        End If

        ' Switching on runs the power script, marks the telescope connected, waits for it to wake
        ' up and only then initialises it, so TelescopeInit never talks to an unpowered mount.
        If Relay5.Checked Then
            Dome_TopLevel_Command.ExecuteScript("Telescope On")
            myDome.TelescopeConnectState = True

            ' The setting is in seconds; for example a setting of 5 gives Pause(5000).
            myDome.Pause(1000 * My.Settings.Def_TelescopeWakeUpPause)

            myDome.TelescopeInit()
            Log.AddToLog(Log.TLogEntryType.SwichTelescopeOn, myDome.DomeAzCounter, "")
        Else
            ' Switching off clears the connected flag first, then disposes and forgets the driver
            ' object, so the next switch-on has to build a new one through TelescopeInit.
            myDome.TelescopeConnectState = False
            TelescopeConnectStateToTxt(myDome.TelescopeConnectState)

            Log.AddToLog(Log.TLogEntryType.SwichTelescopeOff, myDome.DomeAzCounter, "")
            If Not myDome.m_scope Is Nothing Then
                myDome.m_scope.Dispose()          ' Force disposal of any existing driver
                myDome.m_scope = Nothing
            End If

            ' With the telescope gone, any dome action that follows it is replaced by a stop
            ' before the power-off script runs.
            myDome.DomeAction = CardIo.TAction.DomeStop

            Dome_TopLevel_Command.ExecuteScript("Telescope Off")
        End If

        ' Runs on both branches, so the status text always matches TelescopeConnectState after the
        ' toggle.
        TelescopeConnectStateToTxt(myDome.TelescopeConnectState)
    End Sub
    'CCD Power Relay
    Private Sub Relay6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Relay6.CheckedChanged 'Imaging Train Camera
        ' The CCD, light, fan and REL1 to REL4 handlers all follow one pattern: store the check
        ' state on the card, then run the "<name> On" or "<name> Off" script and log the change
        ' with the azimuth counter.
        myDome.card.CCDOnOff = Relay6.CheckState
        If Relay6.Checked Then
            Dome_TopLevel_Command.ExecuteScript("CCD On")
            Log.AddToLog(Log.TLogEntryType.SwichCCDOn, myDome.DomeAzCounter, "")
        Else
            Log.AddToLog(Log.TLogEntryType.SwichCCDOff, myDome.DomeAzCounter, "")
            Dome_TopLevel_Command.ExecuteScript("CCD Off")
        End If
    End Sub
    ' ligtht
    Private Sub Relay7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Relay7.CheckedChanged
        myDome.card.LightOnOff = Relay7.CheckState
        If Relay7.Checked Then
            Dome_TopLevel_Command.ExecuteScript("Light On")
            Log.AddToLog(Log.TLogEntryType.SwichLightOn, myDome.DomeAzCounter, "")
        Else
            Log.AddToLog(Log.TLogEntryType.SwichLightOff, myDome.DomeAzCounter, "")
            Dome_TopLevel_Command.ExecuteScript("Light Off")
        End If
    End Sub
    ' fan
    Private Sub Relay8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Relay8.CheckedChanged
        myDome.card.FanOnOff = Relay8.CheckState
        If Relay8.Checked Then
            Dome_TopLevel_Command.ExecuteScript("Fan On")
            Log.AddToLog(Log.TLogEntryType.SwichFanOn, myDome.DomeAzCounter, "")
        Else
            Log.AddToLog(Log.TLogEntryType.SwichFanOff, myDome.DomeAzCounter, "")
            Dome_TopLevel_Command.ExecuteScript("Fan Off")
        End If
    End Sub
    '*************************************
    ' GROUP - REL1-4
    '*************************************
    'REL1
    ' relay check change 
    Private Sub Relay9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Relay9.CheckedChanged
        myDome.card.REL1_OnOff = Relay9.CheckState
        If Relay9.Checked Then
            Dome_TopLevel_Command.ExecuteScript("Rel1 On")
            Log.AddToLog(Log.TLogEntryType.SwichRel1On, myDome.DomeAzCounter, "")
        Else
            Dome_TopLevel_Command.ExecuteScript("Rel1 Off")
            Log.AddToLog(Log.TLogEntryType.SwichRel1Off, myDome.DomeAzCounter, "")
        End If
    End Sub
    'REL2
    Private Sub Relay10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Relay10.CheckedChanged
        myDome.card.REL2_OnOff = Relay10.CheckState
        If Relay10.Checked Then
            Dome_TopLevel_Command.ExecuteScript("Rel2 On")
            Log.AddToLog(Log.TLogEntryType.SwichRel2On, myDome.DomeAzCounter, "")
        Else
            Dome_TopLevel_Command.ExecuteScript("Rel2 Off")
            Log.AddToLog(Log.TLogEntryType.SwichRel2Off, myDome.DomeAzCounter, "")
        End If
    End Sub
    'REL3
    Private Sub Relay11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Relay11.CheckedChanged
        myDome.card.REL3_OnOff = Relay11.CheckState
        If Relay11.Checked Then
            Dome_TopLevel_Command.ExecuteScript("Rel3 On")
            Log.AddToLog(Log.TLogEntryType.SwichRel3On, myDome.DomeAzCounter, "")
        Else
            Dome_TopLevel_Command.ExecuteScript("Rel3 Off")
            Log.AddToLog(Log.TLogEntryType.SwichRel3Off, myDome.DomeAzCounter, "")
        End If
    End Sub
    'REL4
    Private Sub Relay12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Relay12.CheckedChanged
        myDome.card.REL4_OnOff = Relay12.CheckState
        If Relay12.Checked Then
            Dome_TopLevel_Command.ExecuteScript("Rel4 On")
            Log.AddToLog(Log.TLogEntryType.SwichRel4On, myDome.DomeAzCounter, "")
        Else
            Dome_TopLevel_Command.ExecuteScript("Rel4 Off")
            Log.AddToLog(Log.TLogEntryType.SwichRel4Off, myDome.DomeAzCounter, "")
        End If
    End Sub
    '*************************************
    ' GROUP - Shutter_2
    '*************************************
    'REL12
    Private Sub Relay13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Relay13.CheckedChanged
        ' The two second-shutter relays log under the same entry type for both states and tell
        ' them apart only by the message text ("Enabled" or "Disabled").
        myDome.card.Shutter_2_Open = Relay13.CheckState
        If Relay13.Checked Then
            Dome_TopLevel_Command.ExecuteScript("REL_SHUTTER_2_Open On")
            Log.AddToLog(Log.TLogEntryType.Shutter_2_Open, myDome.DomeAzCounter, "Shutter 2 Open Enabled")
        Else
            Dome_TopLevel_Command.ExecuteScript("REL_SHUTTER_2_Open Off")
            Log.AddToLog(Log.TLogEntryType.Shutter_2_Open, myDome.DomeAzCounter, "Shutter 2 Open Disabled")
        End If
    End Sub
    'REL13
    Private Sub Relay14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Relay14.CheckedChanged
        myDome.card.Shutter_2_Close = Relay14.CheckState
        If Relay14.Checked Then
            Dome_TopLevel_Command.ExecuteScript("REL_SHUTTER_2_Close On")
            Log.AddToLog(Log.TLogEntryType.Shutter_2_Close, myDome.DomeAzCounter, "Shutter 2 Close Enabled")
        Else
            Dome_TopLevel_Command.ExecuteScript("REL_SHUTTER_2_Close Off")
            Log.AddToLog(Log.TLogEntryType.Shutter_2_Close, myDome.DomeAzCounter, "Shutter 2 Close Disabled")
        End If
    End Sub
#End Region

#Region "GetSetupAndInit"
    ''' <summary>
    ''' Press-and-hold control: mouse down starts the rotation and mouse up on the same button stops
    ''' it, so the dome turns only while the button is held.
    ''' </summary>
    Private Sub ButtonCCW_MouseDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCCW.MouseDown
        myDome.errorNumber = 0
        ' The card's error is cleared only when the card exists, so no card property is touched
        ' when the card is absent.
        If Dome_TopLevel_Command.MiveViaUSB_cardExists_Top(myDome.card) Then
            myDome.card.ErrorNumber = 0
        End If
        MyDomeMoveCCW()
    End Sub

    ''' <summary>
    ''' Releasing the button always sends a stop, whether or not the move started.
    ''' </summary>
    Private Sub ButtonCCW_MouseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCCW.MouseUp
        Dome_TopLevel_Command.MyDomeStop_Top()
    End Sub

    Private Sub ButtonCW_MouseDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCW.MouseDown
        myDome.errorNumber = 0
        If Dome_TopLevel_Command.MiveViaUSB_cardExists_Top(myDome.card) Then
            myDome.card.ErrorNumber = 0
        End If
        MyDomeMoveCW()
    End Sub
    Private Sub ButtonCW_MouseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCW.MouseUp
        Dome_TopLevel_Command.MyDomeStop_Top()
    End Sub
    Private Sub ButtonShuterOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShuterOn.Click
        myDome.errorNumber = 0
        If Dome_TopLevel_Command.MiveViaUSB_cardExists_Top(myDome.card) Then
            myDome.card.ErrorNumber = 0
        End If
        Dome_TopLevel_Command.myDomeShutterOpen_Top()
    End Sub

    Private Sub ButtonShuterStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShuterStop.Click
        myDome.errorNumber = 0
        If Dome_TopLevel_Command.MiveViaUSB_cardExists_Top(myDome.card) Then
            myDome.card.ErrorNumber = 0
        End If
        Dome_TopLevel_Command.myDomeShutterStop_Top()
    End Sub

    Private Sub ButtonShuterOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShuterOff.Click
        myDome.errorNumber = 0
        If Dome_TopLevel_Command.MiveViaUSB_cardExists_Top(myDome.card) Then
            myDome.card.ErrorNumber = 0
        End If
        Dome_TopLevel_Command.myDomeShutterClose_Top()
    End Sub

    Private Sub ButtonHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHome.Click
        ' The confirmation is asked only when the shutter is cable powered. Cancel returns
        ' before any state is changed.
        If My.Settings.Def_Shutter_Powered_By_Cable Then
            If MsgBox("This function can rotate dome out of the limits range" & vbCrLf & "It always work in CCW direction", MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then
                Exit Sub
            End If
        End If

        ' The starting position is saved and the home-sensor wait counter reset before the home
        ' command, so the homing run starts from fresh values instead of those left by an earlier
        ' move.
        myDome.SaveStartMovePosition()

        myDome.waitForHomeSensor = 0  'dealing with new movment

        myDome.errorNumber = 0
        If Dome_TopLevel_Command.MiveViaUSB_cardExists_Top(myDome.card) Then
            myDome.card.ErrorNumber = 0
        End If
        Dome_TopLevel_Command.MyDomeHome_Top()
    End Sub

    Private Sub ButtonPark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPark.Click
        myDome.errorNumber = 0
        If Dome_TopLevel_Command.MiveViaUSB_cardExists_Top(myDome.card) Then
            myDome.card.ErrorNumber = 0
        End If
        Dome_TopLevel_Command.MyDomePark_Top()
    End Sub

    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        Me.Close()
    End Sub

    Private Sub ButtonSyncScope_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSyncScope.Click
        myDome.errorNumber = 0
        If Dome_TopLevel_Command.MiveViaUSB_cardExists_Top(myDome.card) Then
            myDome.card.ErrorNumber = 0
        End If
        myDome.MyDomeSyncScope()
    End Sub

    ''' <summary>
    ''' Saves the dome counters before the modal dialog so a change of azimuth made in it starts
    ''' from current values, then after it closes makes DomeAzCounterOld equal to DomeAzCounter. The
    ''' card is reconnected afterwards unless a calibration is running.
    ''' </summary>
    Private Sub OpenConfigWindow()

        Dim f As New Config 'Definition of the new Form object

        SaveDomeCounters() ' in case user change Azimuth half way.

        f.ShowDialog()      ' Show the new form modally
        ' ShowDialog does not dispose the form when it closes, so it is disposed here.
        f.Dispose()

        myDome.DomeAzCounterOld = myDome.DomeAzCounter
        If myDome.DomeAction <> CardIo.TAction.DomeCalibrate Then
            DomeCardConnect()
        End If

    End Sub

    Private Sub button_Config_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_Config.Click
        myDome.errorNumber = 0
        ' The dome action is set to do nothing before the dialog, which also means
        ' OpenConfigWindow reconnects the card afterwards unless the dialog itself starts a
        ' calibration.
        myDome.DomeAction = CardIo.TAction.DomeDoNothing

        If Dome_TopLevel_Command.MiveViaUSB_cardExists_Top(myDome.card) Then
            myDome.card.ErrorNumber = 0
        End If

        OpenConfigWindow()

        ' Labels are refreshed after the dialog because their names may have been changed in the
        ' configuration.
        SetLabelsName()
    End Sub

    ''' <summary>
    ''' Both the button and a change of selection in the position list call GoToList, so picking an
    ''' entry acts on it at once.
    ''' </summary>
    Private Sub ButtonGoTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGoTo.Click
        GoToList()
    End Sub
    Private Sub CurrentDomeGoToPosition_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentDomeGoToPosition.SelectedIndexChanged
        GoToList()
    End Sub

    Private Sub ButtonSkyTrack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSkyTrack.Click
        myDome.errorNumber = 0
        If Dome_TopLevel_Command.MiveViaUSB_cardExists_Top(myDome.card) Then
            myDome.card.ErrorNumber = 0
        End If

        ' The start azimuth is stored before the action is switched, so whatever reads the
        ' DomeTrackSky action finds it already set.
        myDome.TrackSkyStartAz = myDome.DomeAz
        myDome.DomeAction = CardIo.TAction.DomeTrackSky
    End Sub

    Private Sub ButtonDomeStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDomeStop.Click
        myDome.errorNumber = 0
        If Dome_TopLevel_Command.MiveViaUSB_cardExists_Top(myDome.card) Then
            myDome.card.ErrorNumber = 0
        End If
        Dome_TopLevel_Command.MyDomeStop_Top()
    End Sub

    'set all IO controls
    Public Sub SetAllRelase(ByVal OnOffAllState As CheckState)
        Relay5.CheckState = OnOffAllState
        myDome.Pause(50)
        Relay6.CheckState = OnOffAllState
        myDome.Pause(50)
        Relay7.CheckState = OnOffAllState
        myDome.Pause(50)
        Relay8.CheckState = OnOffAllState
        myDome.Pause(50)

        Relay9.CheckState = OnOffAllState
        myDome.Pause(50)
        Relay10.CheckState = OnOffAllState
        myDome.Pause(50)
        Relay11.CheckState = OnOffAllState
        myDome.Pause(50)
        Relay12.CheckState = OnOffAllState
    End Sub
    'On Off All Relases
    Public Sub OnOffAllRelays()

        'check if element is on and off all relase
        If myDome.card.OnOffAllState = CheckState.Checked Then
            myDome.card.OnOffAllState = CheckState.Unchecked
            ButtonOnOff_All.Text = "Turn On All"
        Else 'if it off, turn all relays on
            myDome.card.OnOffAllState = CheckState.Checked
            ButtonOnOff_All.Text = "Turn Off All"
        End If

        SetAllRelase(myDome.card.OnOffAllState)

    End Sub

    Private Sub ButtonOnOff_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOnOff_All.Click
        myDome.errorNumber = 0
        If Dome_TopLevel_Command.MiveViaUSB_cardExists_Top(myDome.card) Then
            myDome.card.ErrorNumber = 0
        End If
        OnOffAllRelays()
    End Sub

    ''' <summary>
    ''' Picks the window size from FormSizeState: 1 is the full 421 by 424 layout, 2 a 226-wide
    ''' panel of the same height, 3 a 226 by 246 compact view that shows the small action label. Any
    ''' other value leaves newFormSize at zero width and height. The chosen state is saved to
    ''' settings.
    ''' </summary>
    Private Sub MinMaxInterface()
        Dim newFormSize As New Size()

        Select Case FormSizeState
            Case 1 'full interface
                newFormSize.Height = 424
                newFormSize.Width = 421
                DomeActionLabelSmallSize.Visible = False
                ButtonMinMaxInterface.BackgroundImage = My.Resources.ArrowLeft
                Me.Size = newFormSize
            Case 2 'close form
                newFormSize.Height = 424
                newFormSize.Width = 226
                DomeActionLabelSmallSize.Visible = False
                ButtonMinMaxInterface.BackgroundImage = My.Resources.ArrowLeft

            Case 3 'minimize
                newFormSize.Height = 246
                newFormSize.Width = 226
                DomeActionLabelSmallSize.Visible = True
                ButtonMinMaxInterface.BackgroundImage = My.Resources.ArrowRight
        End Select
        Me.Size = newFormSize

        My.Settings.Def_FormSizeState = FormSizeState
    End Sub

    Private Sub ButtonMinMaxInterface_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMinMaxInterface.Click
        ' Cycles 1, 2, 3 and back to 1; for example from 3 the value becomes 4 and wraps to 1.
        FormSizeState = FormSizeState + 1
        If FormSizeState > 3 Then FormSizeState = 1

        MinMaxInterface()
    End Sub

    ''' <summary>
    ''' Applies FormTopMostState to the window, shows the down arrow while it stays on top and the
    ''' up arrow otherwise, and saves the choice to settings.
    ''' </summary>
    Private Sub SetTopMost()
        Me.TopMost = FormTopMostState
        If FormTopMostState Then
            ButtonTopMost.BackgroundImage = My.Resources.ArrowDown
        Else
            ButtonTopMost.BackgroundImage = My.Resources.ArrowUp
        End If

        My.Settings.Def_FormTopMostState = FormTopMostState
    End Sub

    Private Sub ButtonTopMost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTopMost.Click
        FormTopMostState = Not FormTopMostState
        SetTopMost()
    End Sub

#Region "Menu Strips"

    Private Sub AscomButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AscomButton.Click
        ' Builds the browser path from the Program Files folder and opens the ASCOM standards site
        ' maximized through Shell.
        Dim startInfo As String = My.Computer.FileSystem.SpecialDirectories.ProgramFiles
        Shell(startInfo + "\Internet Explorer\iexplore.exe http://ascom-standards.org/", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' The about box is shown modeless, so each click opens another instance.
        Dim MiveViaAboutBox As New MiveViaAboutBox
        MiveViaAboutBox.Show()
    End Sub
    Private Sub MiveViaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiveViaToolStripMenuItem.Click
        Dim startInfo As String = My.Computer.FileSystem.SpecialDirectories.ProgramFiles
        Shell(startInfo + "\Internet Explorer\iexplore.exe http://www.dome-vendor.example", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click
        ' Show the help, specifying ourselves as the "parent" form, so the help window is modal to us, and passing the
        ' name of the help file, which is the same as this app name, but with .CHM extension
        Help.ShowHelp(Me, myDome.HelpFileName)
    End Sub

    Private Sub CheckForNewVersionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForNewVersionToolStripMenuItem.Click
        CheckDriverUpdates(True)
    End Sub

    Private Sub DriverRegistrationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DriverRegistrationToolStripMenuItem.Click
        Dim RegisterUpdate As New Driver_Register

        RegisterUpdate.Show()
    End Sub
    Private Sub ConfigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigToolStripMenuItem.Click
        OpenConfigWindow()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The menu entries below call the same commands as the window buttons, but only the on/off-all
    ''' entry goes through the shared toggle; none of them clear the error numbers before acting.
    ''' </summary>
    Private Sub ToolStripMenuOnOffAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuOnOffAll.Click
        OnOffAllRelays()
    End Sub

    Private Sub SyncWithScopeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SyncWithScopeToolStripMenuItem.Click
        myDome.MyDomeSyncScope()
    End Sub

    ''' <summary>
    ''' Same hold-to-move pattern as the window buttons: the dome turns from mouse down until mouse
    ''' up on the menu item.
    ''' </summary>
    Private Sub CCWToolStripMenuItem_MouseDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CCWToolStripMenuItem.MouseDown
        MyDomeMoveCCW()
    End Sub
    Private Sub CCWToolStripMenuItem_MouseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CCWToolStripMenuItem.MouseUp
        Dome_TopLevel_Command.MyDomeStop_Top()
    End Sub

    Private Sub CWToolStripMenuItem_MouseDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CWToolStripMenuItem.MouseDown
        MyDomeMoveCW()
    End Sub
    Private Sub CWToolStripMenuItem_MouseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CWToolStripMenuItem.MouseUp
        Dome_TopLevel_Command.MyDomeStop_Top()
    End Sub

    Private Sub HomeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HomeToolStripMenuItem.Click
        Dome_TopLevel_Command.MyDomeHome_Top()
    End Sub

    Private Sub ParkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParkToolStripMenuItem.Click
        Dome_TopLevel_Command.MyDomePark_Top()
    End Sub

    Private Sub DomeStopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DomeStopToolStripMenuItem.Click
        Dome_TopLevel_Command.MyDomeStop_Top()
    End Sub

    Private Sub ShutterOnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShutterOnToolStripMenuItem.Click
        Dome_TopLevel_Command.myDomeShutterOpen_Top()
    End Sub

    Private Sub ShutterOffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShutterOffToolStripMenuItem.Click
        Dome_TopLevel_Command.myDomeShutterClose_Top()
    End Sub

    Private Sub ShutterStopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShutterStopToolStripMenuItem.Click
        Dome_TopLevel_Command.myDomeShutterStop_Top()
    End Sub

    Private Sub GoToToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToToolStripMenuItem.Click
        GoToList()
    End Sub

#End Region

#End Region

#Region "OnOffSiderBar"

    Private Sub ButtonTelescopeConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTelescopeConnect.Click
        ' After the connect attempt the status text is refreshed from TelescopeConnectState, so it
        ' shows the result whether or not the connection succeeded.
        myDome.MyTelescopeConnect()

        TelescopeConnectStateToTxt(myDome.TelescopeConnectState)
    End Sub

    Private Sub ButtonTelescopeHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTelescopeHome.Click
        myDome.MyTelescopeHome()
    End Sub

    Private Sub ButtonTelescopePark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTelescopePark.Click
        myDome.ParkScope()
    End Sub

#Region "OnOff Icon State"
    ''' <summary>
    ''' The icon handlers flip the card's stored state between Checked and Unchecked; an
    ''' Indeterminate value matches neither case and stays as it is. They write only to the card and
    ''' do not set the Relay check boxes themselves.
    ''' </summary>
    Private Sub Ico_Telescope_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ico_Telescope.Click
        Select Case myDome.card.TelescopeOnOff
            Case CheckState.Checked
                myDome.card.TelescopeOnOff = CheckState.Unchecked
            Case CheckState.Unchecked
                myDome.card.TelescopeOnOff = CheckState.Checked
        End Select
    End Sub

    Private Sub Ico_CCD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ico_CCD.Click
        Select Case myDome.card.CCDOnOff
            Case CheckState.Checked
                myDome.card.CCDOnOff = CheckState.Unchecked
            Case CheckState.Unchecked
                myDome.card.CCDOnOff = CheckState.Checked
        End Select
    End Sub

    Private Sub Ico_Light_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ico_Light.Click
        Select Case myDome.card.LightOnOff
            Case CheckState.Checked
                myDome.card.LightOnOff = CheckState.Unchecked
            Case CheckState.Unchecked
                myDome.card.LightOnOff = CheckState.Checked
        End Select
    End Sub

    Private Sub Ico_Fan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ico_Fan.Click
        Select Case myDome.card.FanOnOff
            Case CheckState.Checked
                myDome.card.FanOnOff = CheckState.Unchecked
            Case CheckState.Unchecked
                myDome.card.FanOnOff = CheckState.Checked
        End Select
    End Sub

    Private Sub Ico_REL1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_REL1.Click
        Select Case myDome.card.REL1_OnOff
            Case CheckState.Checked
                myDome.card.REL1_OnOff = CheckState.Unchecked
            Case CheckState.Unchecked
                myDome.card.REL1_OnOff = CheckState.Checked
        End Select
    End Sub

    Private Sub Ico_REL2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_REL2.Click
        Select Case myDome.card.REL2_OnOff
            Case CheckState.Checked
                myDome.card.REL2_OnOff = CheckState.Unchecked
            Case CheckState.Unchecked
                myDome.card.REL2_OnOff = CheckState.Checked
        End Select
    End Sub

    Private Sub Ico_REL3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_REL3.Click
        Select Case myDome.card.REL3_OnOff
            Case CheckState.Checked
                myDome.card.REL3_OnOff = CheckState.Unchecked
            Case CheckState.Unchecked
                myDome.card.REL3_OnOff = CheckState.Checked
        End Select
    End Sub

    Private Sub Ico_REL4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_REL4.Click
        Select Case myDome.card.REL4_OnOff
            Case CheckState.Checked
                myDome.card.REL4_OnOff = CheckState.Unchecked
            Case CheckState.Unchecked
                myDome.card.REL4_OnOff = CheckState.Checked
        End Select
    End Sub
#End Region

#Region "FieldRotator"
    Private Sub ButtonDerotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDerotate.Click
        ' Only the card's error number is cleared here; myDome.errorNumber is left as it is before
        ' the derotate command.
        If Dome_TopLevel_Command.MiveViaUSB_cardExists_Top(myDome.card) Then
            myDome.card.ErrorNumber = 0
        End If

        Dome_TopLevel_Command.MyDomeDerotate_Top()
    End Sub

#End Region

#End Region

#Region "Draw Scope And Dome"

    ''' <summary>
    ''' Draws the dome radar on the full picture box: the cable-powered shutter arc, a 40-degree
    ''' wedge for the dome opening, an inner ring, an optional wind marker, the telescope shape, the
    ''' arc value and compass letters. GDI+ angles start at the positive x axis and run clockwise,
    ''' so every angle gets -90 to put 0 degrees at the top.
    ''' </summary>
    Private Sub PictureBox_Radar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox_Radar.Paint
        Dim tempDomeWidth As Int32 = 0   'width is all 360 degree
        Dim tempDomeHeigtht As Int32 = 0

        Dim DomeWidth As Single = e.Graphics.VisibleClipBounds.Width
        Dim DomeHeight As Single = e.Graphics.VisibleClipBounds.Height
        ' Integer centre of the drawing area, used as the rotation origin for the telescope and to
        ' place the labels.
        Dim DomeXLoc As Int32 = DomeWidth / 2
        Dim DomeYLoc As Int32 = DomeHeight / 2

        ' Azimuth in degrees derived from the raw counter, used to aim the opening wedge.
        Dim tempDomeAz As Int32 = myDome.GetDomeAzPosition(myDome.DomeAzCounter)
        Dim shutterpos As Int32 = My.Settings.Def_DomeHomePosition
        ' Since shutterpos equals the home position, this reduces to CounterScale *
        ' (DomeAzCounterFor360 - DomeRotateCounter) - 360. For example, with a scale of 1, 360
        ' counts per turn and a rotate counter of 100, it gives 1 * 260 - 360 = -100.
        Dim shutterOpenArcTemp As Int32 = -shutterpos - 360 + My.Settings.Def_DomeHomePosition + My.Settings.Def_CounterScale * (My.Settings.Def_DomeAzCounterFor360 - myDome.DomeRotateCounter)

        Dim tempBrushDomeArc As Brush = Brushes.PaleGoldenrod
        Dim tempBrushScopePie As Brush = Brushes.CornflowerBlue
        Dim drFont As New Font("Arial", 7, FontStyle.Bold)
        Dim myRedBrush As Brush = Brushes.Black
        Dim myRedBrushPie As Brush = Brushes.Maroon

        ' A value beyond one full turn either way, with a cable-powered shutter, switches the
        ' dome, wedge and text colours to the warning set.
        If (shutterOpenArcTemp < -360 Or shutterOpenArcTemp > 360) And My.Settings.Def_Shutter_Powered_By_Cable Then
            tempBrushDomeArc = Brushes.Maroon
            tempBrushScopePie = Brushes.Red
            myRedBrush = Brushes.Yellow
        End If

        If My.Settings.Def_Shutter_Powered_By_Cable Then
            ' The arc starts at the home position and sweeps shutterOpenArcTemp degrees; a
            ' negative sweep draws counter-clockwise.
            e.Graphics.FillPie(Brushes.DarkKhaki, tempDomeWidth, tempDomeHeigtht, DomeWidth, DomeHeight, -90 + shutterpos, shutterOpenArcTemp)
        End If
        ' Start angle -110 with a 40-degree sweep centres the wedge on the dome azimuth: -90 for
        ' north at the top, then 20 degrees each side.
        e.Graphics.FillPie(tempBrushScopePie, tempDomeWidth, tempDomeHeigtht, DomeWidth, DomeHeight, -110 + tempDomeAz, 40)
        Using ellipsePen As New Pen(Color.PaleGoldenrod, 1)
            e.Graphics.DrawEllipse(ellipsePen, tempDomeWidth + 4, tempDomeHeigtht + 4, DomeWidth - 8, DomeHeight - 8)
        End Using

        'Draw wind sensor
        If My.Settings.Def_Weather_StationType <> "None" Then
            If Not myDome.m_Weather Is Nothing Then
                ' Start angle WindDirection - 4 - 90 with an 8-degree sweep centres a thin marker
                ' on the wind direction, 4 degrees each side.
                e.Graphics.FillPie(Brushes.DarkRed, tempDomeWidth, tempDomeHeigtht, DomeWidth, DomeHeight, myDome.m_Weather.WindDirection - 4 - 90, 8)
            End If
        End If
        Using borderPen As New Pen(Color.LightGray, 1)
            e.Graphics.DrawRectangle(borderPen, 0, 0, DomeWidth - 1, DomeHeight - 1)
        End Using

        If Not myDome.m_scope Is Nothing Then
            If (myDome.m_scope.ScopeConnected) Then
                ' The origin moves to the centre and turns by 180 + ScopeAz, so the rectangles
                ' drawn at positive y point along the telescope azimuth. ResetTransform afterwards
                ' keeps the later text upright.
                e.Graphics.TranslateTransform(DomeXLoc, DomeYLoc)
                e.Graphics.RotateTransform(180 + myDome.ScopeAz)
                e.Graphics.FillRectangle(Brushes.Gray, -3, 8, 7, 20)
                e.Graphics.FillRectangle(Brushes.DarkGray, -4, 17, 9, 3)
                e.Graphics.ResetTransform()
            End If
        End If

        Using arcFont As New Font("Arial", 8, FontStyle.Bold)
            ' The arc value is written near the top, in yellow when the warning colours are active
            ' and black otherwise.
            e.Graphics.DrawString(shutterOpenArcTemp.ToString, arcFont, myRedBrush, DomeXLoc - 6, 12)
        End Using

        e.Graphics.DrawString("W", drFont, myRedBrushPie, 1, DomeYLoc - 6)
        e.Graphics.DrawString("E", drFont, myRedBrushPie, DomeWidth - 10, DomeYLoc - 6)
        e.Graphics.DrawString("N", drFont, myRedBrushPie, DomeXLoc - 4, 0)

        e.Graphics.DrawString("Dome Radar", drFont, Brushes.Gray, 3, DomeHeight - 11)
        ' The shared label font is created with New at the top of the method, so it is disposed at
        ' the end of each paint.
        drFont.Dispose()
        drFont = Nothing
    End Sub

#End Region
    
#Region "ErrorStatusLabel"
    ''' <summary>
    ''' Clicking the error label clears the dome error and, if the card is not found, tries to
    ''' connect to it again.
    ''' </summary>
    Private Sub ErrorStateLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorStateLabel.Click
        myDome.errorNumber = 0
        If Not Dome_TopLevel_Command.MiveViaUSB_cardExists_Top(myDome.card) Then
            DomeCardConnect()
        End If
    End Sub
#End Region

#Region "weather"


    Private Sub Weather_GetCondition()
        ' The weather object is created on first use, so this method works before any other code
        ' has set one up.
        If myDome.m_Weather Is Nothing Then
            myDome.m_Weather = New Weather()
        End If

        CloudSensorStatus = myDome.m_Weather.GetCloudSensorStatus()
        ' The station status is cast into the cloud sensor's status type and stored on its own;
        ' only CloudSensorStatus chooses the images below.
        WeatherStationStatus = CType(myDome.m_Weather.GetWeatherStationStatus(), Weather.TCloudSensorStatus)

        ' Both picture boxes show the same cloud image; a status outside the four listed values
        ' leaves the previous images in place.
        Select Case CloudSensorStatus
            Case Weather.TCloudSensorStatus.stUnknown
                PictureBox_SkyCondition.Image = My.Resources.unknown_weather
                PictureBox_WeatherProtect.Image = My.Resources.unknown_weather
            Case Weather.TCloudSensorStatus.stCloudy
                PictureBox_SkyCondition.Image = My.Resources.cloudy
                PictureBox_WeatherProtect.Image = My.Resources.cloudy
            Case Weather.TCloudSensorStatus.stClear
                PictureBox_SkyCondition.Image = My.Resources.clear
                PictureBox_WeatherProtect.Image = My.Resources.clear
            Case Weather.TCloudSensorStatus.stPartialCloudy
                PictureBox_SkyCondition.Image = My.Resources.partial_cloudy
                PictureBox_WeatherProtect.Image = My.Resources.partial_cloudy
        End Select

        ' The readings are copied into the labels as the weather object gives them, with no
        ' formatting or units added here.
        Label_Hw_Dew_Point.Text = myDome.m_Weather.HW_DevPoint
        Label_HW_Indor_Hum.Text = myDome.m_Weather.HW_InDorHumidity
        Label_HW_Indor_Temp.Text = myDome.m_Weather.HW_IndorTemperature
        Label_Hw_Outdor_Hum.Text = myDome.m_Weather.HW_OutDorHumidity
        Label_Hw_OutDor_Temp.Text = myDome.m_Weather.HW_OutdorTemperature
        Label_Hw_Preassure.Text = myDome.m_Weather.HW_PressureAbsolute
        Label_HW_WindDirection.Text = myDome.m_Weather.HW_WindDirection
        Label_HW_WindSpid.Text = myDome.m_Weather.HW_WindSpeed
        Label_Hw_Rain.Text = myDome.m_Weather.Hw_Rain_mm

    End Sub
#End Region


End Class
