Imports ASCOM.SolraVex
Imports System.Reflection

''' <summary>The dome's jobs as an ASCOM client and the main window drive them, with the Simulator card.</summary>
Public Class DomeTests

    ''' <summary>
    ''' Under Xvfb the main window is never made active; Windows raises Activated when it shows,
    ''' and the window then takes up the rotate limits.
    ''' </summary>
    Private Sub Activated(ByVal m As MiveViaMain)
        GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m, {EventArgs.Empty})
    End Sub

    Private Shared Function NoSettings() As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object)
    End Function

    <Fact>
    Public Sub ConnectOpensTheMainWindowAndDisconnectClosesIt()
        Connect()
        UI(Sub()
               Assert.True(Dome.Connected)
               Assert.Equal(CardIo.TCardTypes.stMiveViaUSBCard_Simulator, myDome.card.CardType)
           End Sub)
        Disconnect()
        UI(Sub()
               Assert.False(Dome.Connected)
               Assert.Null(myDome.MiveViaMainForm)
           End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub SlewToAzimuthTurnsTheDomeThere()
        FromHome(New Dictionary(Of String, Object), Sub()
                                                         Dome.SlewToAzimuth(120)
                                                         Assert.InRange(Dome.Azimuth, 119.0, 121.0)
                                                         Assert.False(Dome.Slewing)
                                                     End Sub)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>After a whole turn the home sensor is still where the dome reads its home azimuth.</summary>
    <Fact>
    Public Sub FindHomeTurnsTheDomeToItsHomeSensor()
        ' The tests count one count a degree; the settings' own defaults agree the same way.
        Assert.Equal(360.0, CDbl(Settings.Properties("Def_CounterScale").DefaultValue) * CInt(Settings.Properties("Def_DomeAzCounterFor360").DefaultValue), 6)
        FromHome(NoSettings(), Sub()
                                   Dome.SlewToAzimuth(120)
                                   Assert.False(Dome.AtHome)
                                   Dome.FindHome()
                                   Assert.True(Dome.AtHome)
                                   Assert.Equal(Settings.Def_DomeHomePosition, Dome.Azimuth)
                                   For Each Az In {120, 240, 0}
                                       Dome.SlewToAzimuth(Az)
                                   Next
                                   Assert.Equal(-360, myDome.DomeRotateCounter)
                                   Assert.True(Dome.AtHome)
                                   Assert.Equal(Settings.Def_DomeHomePosition, Dome.Azimuth)
                               End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub SetParkKeepsTheAzimuthAndParkReturnsThere()
        FromHome(New Dictionary(Of String, Object) From {{"Def_DomeParkPosition", Settings.Def_DomeParkPosition}},
                 Sub()
                     Dome.SlewToAzimuth(200)
                     Dome.SetPark()
                     Dome.SlewToAzimuth(100)
                     Assert.False(Dome.AtPark)
                     Dome.Park()
                     Assert.True(Dome.AtPark)
                     Assert.InRange(Dome.Azimuth, 199.0, 201.0)
                 End Sub)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>The shutter has power only on the home sensor (the default), so opening homes the dome first.</summary>
    <Fact>
    Public Sub OpenShutterHomesTheDomeAndOpensCloseShutterCloses()
        FromHome(NoSettings(), Sub()
                                   Assert.True(Settings.Def_Shutter_HavePower_Only_AtHomeSensor)
                                   Dome.SlewToAzimuth(60)
                                   Dome.OpenShutter()
                                   Assert.True(Dome.AtHome)
                                   Assert.Equal(ASCOM.Interface.ShutterState.shutterOpen, Dome.ShutterStatus)
                                   Dome.CloseShutter()
                                   Assert.Equal(ASCOM.Interface.ShutterState.shutterClosed, Dome.ShutterStatus)
                                   Assert.Equal(0, myDome.errorNumber)
                               End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub MainWindowDomeButtonsTurnGoHomeParkAndDerotate()
        FromHome(New Dictionary(Of String, Object) From {{"Def_Shutter_Powered_By_Cable", True}}, Sub()
                                   Dim m As MiveViaMain = myDome.MiveViaMainForm
                                   Mouse(m.ButtonCW, True)
                                   WaitFor(Function() Dome.Azimuth >= 20)
                                   Mouse(m.ButtonCW, False)
                                   Dim az As Double = Dome.Azimuth
                                   Assert.Equal(CardIo.TDomeState.DomeStop, myDome.card.DomeState)
                                   Mouse(m.ButtonCCW, True)
                                   WaitFor(Function() Dome.Azimuth <= az - 10)
                                   m.ButtonDomeStop.PerformClick()
                                   az = Dome.Azimuth
                                   Assert.InRange(az, 1.0, 19.0)
                                   myDome.Pause(300)
                                   Assert.Equal(az, Dome.Azimuth)

                                   ' A go-to position that is no number sends none.
                                   m.CurrentDomeGoToPosition.Text = "1OO"
                                   m.ButtonGoTo.PerformClick()
                                   Assert.Equal(az, Dome.Azimuth)
                                   m.CurrentDomeGoToPosition.Text = "100"
                                   m.ButtonGoTo.PerformClick()
                                   Assert.InRange(Dome.Azimuth, 99.0, 101.0)
                                   ' With the shutter on a cable, Home asks first; the closed box cancels.
                                   m.ButtonHome.PerformClick()
                                   Assert.StartsWith("ASCOM.SolraVex: This function can rotate dome", Assert.Single(Messages))
                                   Messages.Clear()
                                   Assert.InRange(Dome.Azimuth, 99.0, 101.0)
                                   Settings.Def_Shutter_Powered_By_Cable = False
                                   m.ButtonHome.PerformClick()
                                   Assert.True(Dome.AtHome)
                                   m.ButtonPark.PerformClick()
                                   Assert.True(Dome.AtPark)
                                   Assert.NotEqual(0, myDome.DomeRotateCounter)
                                   m.ButtonDerotate.PerformClick()
                                   Assert.Equal(0, myDome.DomeRotateCounter)
                                   Assert.True(Dome.AtHome)
                               End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub MainWindowRelayButtonsSwitchTheCardOutputs()
        FromHome(NoSettings(), Sub()
                                   Dim m As MiveViaMain = myDome.MiveViaMainForm
                                   Dim rel() As CardIo.TOutRole = {CardIo.TOutRole.Rel1, CardIo.TOutRole.Rel2, CardIo.TOutRole.Rel3, CardIo.TOutRole.Rel4}
                                   Dim buttons() As Button = {m.Button_REL1, m.Button_REL2, m.Button_REL3, m.Button_REL4}
                                   For i As Integer = 0 To 3
                                       buttons(i).PerformClick()
                                       Assert.Equal(CheckState.Checked, myDome.card.Out(rel(i)))
                                       buttons(i).PerformClick()
                                       Assert.Equal(CheckState.Unchecked, myDome.card.Out(rel(i)))
                                   Next
                                   Dim all() As CardIo.TOutRole = {CardIo.TOutRole.TelescopeOnOff, CardIo.TOutRole.CCDOnOff, CardIo.TOutRole.LightOnOff, CardIo.TOutRole.FanOnOff,
                                                                  CardIo.TOutRole.Rel1, CardIo.TOutRole.Rel2, CardIo.TOutRole.Rel3, CardIo.TOutRole.Rel4}
                                   m.ButtonOnOff_All.PerformClick()
                                   For Each r In all
                                       Assert.Equal(CheckState.Checked, myDome.card.Out(r))
                                   Next
                                   m.Relay7.Checked = False
                                   Assert.Equal(CheckState.Unchecked, myDome.card.Out(CardIo.TOutRole.LightOnOff))
                                   m.ButtonOnOff_All.PerformClick()
                                   For Each r In all
                                       Assert.Equal(CheckState.Unchecked, myDome.card.Out(r))
                                   Next
                               End Sub)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>
    ''' The rotate range 300..240 closes the sector between 240 and 300: a GoTo into it is refused
    ''' with error 107, a GoTo whose short way crosses it goes the long way round, and turning by
    ''' hand stops at its edge with error 109.
    ''' </summary>
    <Fact>
    Public Sub RotateRangeRefusesAGoToOutsideAndGoesRoundTheClosedSector()
        FromHome(New Dictionary(Of String, Object) From {{"Def_Rotate_Range_From", 300.0}, {"Def_Rotate_Range_To", 240.0}},
                 Sub()
                     Dome.SlewToAzimuth(270)
                     Assert.Equal(107, myDome.errorNumber)
                     Assert.Equal(0.0, Dome.Azimuth)
                     WaitFor(Function() myDome.MiveViaMainForm.ErrorStateLabel.Text = "107: GoTo Az Not In Range")
                     ' The short way to 200 is 160 degrees CCW, through the closed sector.
                     Dome.SlewToAzimuth(200)
                     Assert.Equal(0, myDome.errorNumber)
                     Assert.InRange(Dome.Azimuth, 199.0, 201.0)
                     Assert.InRange(myDome.DomeRotateCounter, -201, -199)
                     Activated(myDome.MiveViaMainForm)
                     Mouse(myDome.MiveViaMainForm.ButtonCW, True)
                     WaitFor(Function() myDome.errorNumber <> 0)
                     Mouse(myDome.MiveViaMainForm.ButtonCW, False)
                     Assert.Equal(109, myDome.errorNumber)
                     Assert.InRange(Dome.Azimuth, 239.0, 240.0)
                 End Sub)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>
    ''' With a derotate limit of 90 degrees, a GoTo or a Park that would turn the dome further from
    ''' its untwisted position is refused with error 108 (and Park returns), and turning by hand stops
    ''' at the limit with error 109.
    ''' </summary>
    <Fact>
    Public Sub DerotateLimitRefusesGoToAndParkAndStopsTurningByHand()
        FromHome(New Dictionary(Of String, Object) From {{"Def_Max_Derotate_Angle", 90.0}, {"Def_DomeParkPosition", 150.0}},
                 Sub()
                     Dim m As MiveViaMain = myDome.MiveViaMainForm
                     Dome.SlewToAzimuth(60)
                     Assert.Equal(0, myDome.errorNumber)
                     Dome.SlewToAzimuth(120)
                     Assert.Equal(108, myDome.errorNumber)
                     Assert.InRange(Dome.Azimuth, 59.0, 61.0)
                     Dome.Park()
                     Assert.False(Dome.AtPark)
                     Assert.Equal(108, myDome.errorNumber)
                     Activated(m)
                     Mouse(m.ButtonCW, True)
                     WaitFor(Function() myDome.errorNumber <> 0)
                     Mouse(m.ButtonCW, False)
                     Assert.Equal(109, myDome.errorNumber)
                     Assert.InRange(myDome.DomeRotateCounter, -91, -89)
                 End Sub)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>
    ''' The main loop's errors, shown in the window: 106 the free input sensor is on, 105 then 104
    ''' the power is failing then failed (a dome battery below its threshold), 100 the dome turns
    ''' too slowly and is stopped. 103 (weather protection refuses the open) is in WeatherTests; the
    ''' shutter's 101 and 102 race the Simulator's shutter travel, so they have no test.
    ''' </summary>
    <Fact>
    Public Sub MainLoopErrorsStopTheDome()
        FromHome(New Dictionary(Of String, Object) From {{"Def_SensorsLoopTime", 0}, {"Def_Use_Card_FreeInput_Sensor", True}, {"Def_Use_Low_Dome_Battery_Treshold", False},
                                                         {"Def_Low_Battery_Treshold_Dome", 100.0}, {"Def_Rotate_TimeCheck", 1}, {"Def_RotateMinDelta", 100000}},
                 Sub()
                     Dim m As MiveViaMain = myDome.MiveViaMainForm
                     WaitFor(Function() m.ErrorStateLabel.Text = "106: FreeInput-Close Shutter")
                     Settings.Def_Use_Card_FreeInput_Sensor = False
                     Settings.Def_Use_Low_Dome_Battery_Treshold = True
                     WaitFor(Function() myDome.errorNumber = 105)
                     WaitFor(Function() myDome.errorNumber = 104)
                     Settings.Def_Use_Low_Dome_Battery_Treshold = False

                     Mouse(m.ButtonCW, True)
                     WaitFor(Function() m.ErrorStateLabel.Text = "100: Rotate too Slow")
                     Assert.Equal(CardIo.TDomeState.DomeStop, myDome.card.DomeState)
                     Mouse(m.ButtonCW, False)
                 End Sub)
        Assert.Empty(Messages)
    End Sub

End Class
