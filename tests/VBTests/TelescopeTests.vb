Imports ASCOM.SolraVex

''' <summary>
''' The dome slaved to a telescope (the hub telescope stand-in and a telescope status file) or to the
''' wind, the ASCOM command strings, and the slit geometry the slaving rests on.
''' </summary>
Public Class TelescopeTests

    ''' <summary>The hub's one mount, as every hub client sees it.</summary>
    Private ReadOnly Mount As New Hub.Telescope

    <Fact>
    Public Sub SlavedDomeFollowsTheHubTelescopeUntilReleased()
        Mount.SlewToAltAz(100, 30)
        Connected({"Def_Telescope_Type", "ASCOM", "Def_Gem_Axis", 400, "Def_Site_Latitude_Degrees", 45.0},
                  Sub()
                      Dome.Slaved = True
                      Assert.True(Dome.Slaved)
                      WaitFor(Function() DomeFacesScope(30, 100))
                      Mount.SlewToAltAz(250, 40)
                      WaitFor(Function() DomeFacesScope(40, 250))
                      Dome.Slaved = False
                      Assert.False(Dome.Slaved)
                      Dim Az As Double = Dome.Azimuth
                      Mount.SlewToAltAz(100, 30)
                      myDome.Pause(3000)
                      Assert.Equal(Az, Dome.Azimuth)
                  End Sub)
    End Sub

    <Fact>
    Public Sub ScopeSyncFollowsTheTelescopeStatusFile()
        Disconnect()
        Dim StatusFile As String = ScopeStatus("TelescopeStatus.txt", 30, 100, 0)
        Connected({"Def_Telescope_Type", "FileSystem", "Def_TelescopeStatusFileName", StatusFile, "Def_TelescopeParkSensorType", "FileSystem"},
                  Sub()
                      ' A client that connects again finds the window's telescope button connecting again.
                      myDome.MiveViaMainForm.ButtonTelescopeConnect.PerformClick()
                      Dome.Connected = False
                      Dome.Connected = True
                      Dim Main As MiveViaMain = myDome.MiveViaMainForm
                      Main.ButtonTelescopeConnect.PerformClick()
                      WaitFor(Function() Main.ButtonSyncScope.Enabled)
                      Main.ButtonSyncScope.PerformClick()
                      WaitFor(Function() DomeFacesScope(30, 100))
                      ScopeStatus("TelescopeStatus.txt", 45, 200, 1)
                      WaitFor(Function() DomeFacesScope(45, 200))
                      Assert.Equal(ASCOM.Interface.PierSide.pierWest, myDome.ScopePierSide)
                      Assert.True(Dome.Slaved)
                  End Sub)
    End Sub

    <Fact>
    Public Sub CommandStringsSwitchARelay()
        Connected({}, Sub()
                          Assert.Equal("", Dome.CommandString("LightOn"))
                          Assert.Equal(CheckState.Checked, myDome.card.Out(CardIo.TOutRole.LightOnOff))
                          Assert.Equal(CheckState.Checked, myDome.RelayState("Light"))
                          Dome.CommandBlind("LightOff")
                          Assert.Equal(CheckState.Unchecked, myDome.RelayState("Light"))
                          ' A command that gives no value has no Boolean answer.
                          Assert.Throws(Of ArgumentOutOfRangeException)(Sub() Dome.CommandBool("LightOff"))
                      End Sub)
    End Sub

    <Fact>
    Public Sub CommandStringsGiveTheScopeData()
        Mount.SlewToAltAz(120, 35)
        Mount.SlewToCoordinates(5.5, 20)
        Connected({"Def_Telescope_Type", "ASCOM"},
                  Sub()
                      Assert.False(Dome.CommandBool("Dome_ScopeIsConnected"))
                      Assert.True(Dome.CommandBool("Dome_ConnectScope"))
                      Assert.True(Dome.CommandBool("Dome_ScopeIsConnected"))
                      Assert.Equal(35.0, CDbl(Dome.CommandString("Dome_ScopeAlt")))
                      Assert.Equal(120.0, CDbl(Dome.CommandString("Dome_ScopeAz")))
                      Assert.Equal(5.5, CDbl(Dome.CommandString("Dome_ScopeRa")))
                      Assert.Equal(20.0, CDbl(Dome.CommandString("Dome_ScopeDec")))
                  End Sub)
    End Sub

    ''' <summary>
    ''' The slit azimuth for a mount in the dome, worked out by hand: a ray from the tube, Def_DomeRadius
    ''' 1500, a mount or tube offset of 750 gives asin(750 / 1500) = 30 degrees beside the scope azimuth.
    ''' </summary>
    <Fact>
    Public Sub DomePositionFollowsTheMountGeometry()
        Dim Kept As Dictionary(Of String, Object) = Keep({"Def_DomeRadius", 1500, "Def_Gem_Axis", 0, "Def_Scope_X0", 0, "Def_Scope_Y0", 0, "Def_Scope_Z0", 0,
                                                          "Def_Site_Latitude_Degrees", 45.0, "Def_Site_Latitude_Direction", "N", "Def_MapPoint_UseMapPoint", False})
        Try
            UI(Sub()
                   ' The telescope at the dome centre: the dome turns where the scope points.
                   Assert.Equal(123.0, SlitAz(45, 123), 6)
                   ' The mount 750 east of the centre, looking at the north horizon.
                   Settings.Def_Scope_Y0 = 750
                   Assert.Equal(30.0, SlitAz(0, 0), 6)
                   ' A German mount, tube 750 from the polar axis, looking at the south horizon (on the
                   ' meridian): looking west (pierWest) the tube is east of the axis, looking east west.
                   Settings.Def_Scope_Y0 = 0
                   Settings.Def_Gem_Axis = 750
                   Assert.Equal(150.0, SlitAz(0, 180, ASCOM.Interface.PierSide.pierWest), 6)
                   Assert.Equal(210.0, SlitAz(0, 180, ASCOM.Interface.PierSide.pierEast), 6)
                   ' An unknown side is the one with the counterweights down for the hour angle.
                   Assert.Equal(SlitAz(30, 250, ASCOM.Interface.PierSide.pierWest), SlitAz(30, 250, ASCOM.Interface.PierSide.pierUnknown), 6)
                   Assert.Equal(SlitAz(30, 110, ASCOM.Interface.PierSide.pierEast), SlitAz(30, 110, ASCOM.Interface.PierSide.pierUnknown), 6)
                   Assert.NotEqual(SlitAz(30, 110, ASCOM.Interface.PierSide.pierWest), SlitAz(30, 110, ASCOM.Interface.PierSide.pierEast), 3)
                   ' South of the equator the same mount looking at the north horizon.
                   Settings.Def_Site_Latitude_Direction = "S"
                   Assert.Equal(30.0, SlitAz(0, 0, ASCOM.Interface.PierSide.pierWest), 6)
                   Assert.Equal("Std", myDome.MapPointsIndicator)
               End Sub)
        Finally
            PutBack(Kept)
            myDome.ScopePierSide = ASCOM.Interface.PierSide.pierUnknown
        End Try
    End Sub

    <Fact>
    Public Sub WindSyncTurnsTheDomeToTheWindOrAwayFromIt()
        Disconnect()
        Dim Station As String = WriteFile("WindStation.ini", "[wind_direction]", "deg=200", "[wind_speed]", "kmh=10")
        Connected({"Def_Weather_StationType", "Heavy Weather", "Def_Weather_CurrentData_FileName", Station},
                  Sub()
                      Dim Main As MiveViaMain = myDome.MiveViaMainForm
                      Try
                          Main.TabControl1.SelectedTab = Main.TabPage_Weather
                          Main.Button_Sync_Dome_With_Wind.PerformClick()
                          WaitFor(Function() DomeAt(200))
                          Main.Oposite_Position.Checked = True
                          Main.Button_Sync_Dome_With_Wind.PerformClick()
                          WaitFor(Function() DomeAt(20))
                      Finally
                          Main.Oposite_Position.Checked = False
                      End Try
                  End Sub)
    End Sub

    ''' <summary>
    ''' Runs Body on the UI thread with the driver connected afresh with the given settings (name, value,
    ''' ...), then disconnects and puts the settings back. The derotate limit is off, so the turns that
    ''' earlier tests left on the rotate counter stop no move.
    ''' </summary>
    Private Sub Connected(ByVal Values() As Object, ByVal Body As Action)
        Disconnect()
        Dim Kept As Dictionary(Of String, Object) = Keep(Values.Concat({"Def_Max_Derotate_Angle", 0.0}).ToArray)
        Try
            Connect()
            UI(Body)
            Assert.Empty(Messages)
        Finally
            Disconnect()
            PutBack(Kept)
        End Try
    End Sub

    Private Function Keep(ByVal Values() As Object) As Dictionary(Of String, Object)
        Dim Kept As New Dictionary(Of String, Object)
        UI(Sub()
               For i As Integer = 0 To Values.Length - 1 Step 2
                   Kept(CStr(Values(i))) = Settings(CStr(Values(i)))
                   Settings(CStr(Values(i))) = Values(i + 1)
               Next
           End Sub)
        Return Kept
    End Function

    Private Sub PutBack(ByVal Kept As Dictionary(Of String, Object))
        UI(Sub()
               For Each k As KeyValuePair(Of String, Object) In Kept
                   Settings(k.Key) = k.Value
               Next
           End Sub)
    End Sub

    Private Function ScopeStatus(ByVal Name As String, ByVal Alt As Double, ByVal Az As Double, ByVal Side As Integer) As String
        Return WriteFile(Name, "[Telescope]", "Alt=" & Alt, "Az=" & Az, "Ra=1.5", "Dec=20", "SideOfPier=" & Side, "Slewing=False", "AtPark=False")
    End Function

    Private Function SlitAz(ByVal Alt As Double, ByVal Az As Double, Optional ByVal Side As ASCOM.Interface.PierSide = ASCOM.Interface.PierSide.pierUnknown) As Double
        myDome.ScopePierSide = Side
        Return Astro32.raddeg(myDome.TelescopeToDomePosition(Alt, Az))
    End Function

    ''' <summary>The dome stands within a degree of Az.</summary>
    Private Function DomeAt(ByVal Az As Double) As Boolean
        Dim d As Double = Math.Abs(Dome.Azimuth - Az) Mod 360
        Return Not Dome.Slewing AndAlso Math.Min(d, 360 - d) <= 1
    End Function

    ''' <summary>The dome stands where TelescopeToDomePosition puts the slit for the scope's pier side.</summary>
    Private Function DomeFacesScope(ByVal Alt As Double, ByVal Az As Double) As Boolean
        Return DomeAt(Astro32.raddeg(myDome.TelescopeToDomePosition(Alt, Az)))
    End Function

End Class
