''' <summary>
''' myDome, part 2: the telescope, the dome slaved to the telescope or to the wind, the map
''' points, the relays by name and the dome heating relays.
''' </summary>
Partial Module myDome

    Public TelescopeConnectState As Boolean = False
    Public SiteLatitude As Double = 0.0
    ''' <summary>
    ''' "Map" when the last dome position came from the map points, "Std" when from the dome
    ''' geometry.
    ''' </summary>
    Public MapPointsIndicator As String = "Std"

#Region "Telescope"

    ''' <summary>
    ''' Creates m_scope of the type in Def_Telescope_Type and connects it. "no Scope" leaves
    ''' m_scope as it is.
    ''' </summary>
    Public Sub TelescopeInit()
        If My.Settings.Def_Telescope_Type = "no Scope" Then Exit Sub
        m_scope = New Class_Telescope(My.Settings.Def_Telescope_Type)
        m_scope(My.Settings.Def_Telescope_Type) = True
        TelescopeConnectState = m_scope.ScopeConnected
    End Sub

    ''' <summary>
    ''' Connects the telescope, or disconnects and drops it when connected.
    ''' </summary>
    Public Sub MyTelescopeConnect()
        If TelescopeConnectState = False Then
            TelescopeInit()
            Exit Sub
        End If
        If m_scope IsNot Nothing Then
            m_scope(My.Settings.Def_Telescope_Type) = False
            m_scope.Dispose()
            m_scope = Nothing
        End If
        TelescopeConnectState = False
    End Sub

    Public Sub MyTelescopeHome()
        If m_scope IsNot Nothing Then m_scope.FindHome()
    End Sub

    Public Sub ParkScope()
        If m_scope IsNot Nothing Then m_scope.ParkScope(My.Settings.Def_Telescope_Sync_Slave)
    End Sub

    Public Sub MyTelescopeSetTime()
        If m_scope IsNot Nothing Then m_scope.ScopeTime = Date.UtcNow
    End Sub

    ''' <summary>
    ''' Shows the setup dialog of a telescope of the configured type, where the hub telescope
    ''' chooses its mount.
    ''' </summary>
    Public Sub SelectScope()
        Dim Scope As New Class_Telescope(My.Settings.Def_Telescope_Type)
        Scope.SetupDialog()
        Scope.Dispose()
    End Sub

    ''' <summary>
    ''' The site latitude in degrees, negative in the south.
    ''' </summary>
    Public Function GetSiteLatitude() As Double
        GetSiteLatitude = My.Settings.Def_Site_Latitude_Degrees + My.Settings.Def_Site_Latitude_Minutes / 60 + My.Settings.Def_Site_Latitude_Seconds / 3600
        If My.Settings.Def_Site_Latitude_Direction = "S" Then GetSiteLatitude = -GetSiteLatitude
    End Function

#End Region

#Region "Slaving"

    ''' <summary>
    ''' The dome azimuth, in radians from north through east, that puts the slit in front of a
    ''' telescope pointing at Alt/Az (degrees). Where Def_MapPoint_UseMapPoint is set and the map
    ''' points give a position, that one; else the German equatorial mount in the dome geometry
    ''' settings: the crossing of its polar and declination axes at Def_Scope_X0/Y0/Z0 mm from the
    ''' dome centre (+south, +east, +up), the tube Def_Gem_Axis mm out along the declination axis on
    ''' the ScopePierSide side, and its pointing ray cut with the dome sphere of Def_DomeRadius mm.
    ''' </summary>
    Public Function TelescopeToDomePosition(ByVal Alt As Double, ByVal Az As Double) As Double
        Dim DAz As Double = -1, DAlt As Double
        If My.Settings.Def_MapPoint_UseMapPoint Then
            Points.CalculatePosition(ScopePierSide = ASCOM.Interface.PierSide.pierWest, Az, Alt, My.Settings.Def_MapPoint_Accuracy, My.Settings.Def_MapPoint_Radius, DAz, DAlt)
        End If
        If DAz <> -1 Then
            MapPointsIndicator = "Map"
            Return Astro32.degrad(DAz)
        End If
        MapPointsIndicator = "Std"

        Dim Lat As Double = Astro32.degrad(GetSiteLatitude())
        Dim A As Double = Astro32.degrad(Alt), Z As Double = Astro32.degrad(Az)
        Dim Ha, Dec As Double
        Astro32.aa_hadec(Lat, A, Z, Ha, Dec)
        ' pierWest is looking west with the counterweights down, as Class_Telescope.m_SideOfPier
        ' reckons it; an unknown side is taken with the counterweights down.
        Dim r As Double = My.Settings.Def_Gem_Axis * If(ScopePierSide = ASCOM.Interface.PierSide.pierWest, 1, If(ScopePierSide = ASCOM.Interface.PierSide.pierEast, -1, Math.Sign(Math.Sin(Ha))))
        ' The tube (x south, y east, u up): the declination axis points along
        ' sin(Ha) * (the equator on the meridian) + cos(Ha) * east.
        Dim X As Double = My.Settings.Def_Scope_X0 + r * Math.Sin(Ha) * Math.Sin(Lat)
        Dim Y As Double = My.Settings.Def_Scope_Y0 + r * Math.Cos(Ha)
        Dim U As Double = My.Settings.Def_Scope_Z0 + r * Math.Sin(Ha) * Math.Cos(Lat)
        ' The pointing direction P, and t so that |tube + t * P| is the dome radius.
        Dim PX As Double = -Math.Cos(A) * Math.Cos(Z), PY As Double = Math.Cos(A) * Math.Sin(Z), PU As Double = Math.Sin(A)
        Dim b As Double = X * PX + Y * PY + U * PU
        Dim t As Double = Math.Sqrt(b * b - X * X - Y * Y - U * U + My.Settings.Def_DomeRadius ^ 2) - b
        TelescopeToDomePosition = Math.Atan2(Y + t * PY, -(X + t * PX))
        If TelescopeToDomePosition < 0 Then TelescopeToDomePosition += 2 * Math.PI
    End Function

    ''' <summary>
    ''' Slaves the dome to the connected telescope: sets DomeGoToAz (degrees) to the dome position
    ''' for its current position and, the first time, the action DomeSyncWithScope, which
    ''' DomeCommandProcesor carries out and repeats through this each tick.
    ''' </summary>
    Public Sub MyDomeSyncScope()
        If m_scope Is Nothing Then Exit Sub
        If m_scope.ScopeConnected = False Then Exit Sub
        ScopeAlt = m_scope.Alt
        ScopeAz = m_scope.Az
        ScopePierSide = m_scope.SideOfPier
        DomeGoToAz = Astro32.raddeg(TelescopeToDomePosition(ScopeAlt, ScopeAz))
        If DomeAction <> CardIo.TAction.DomeSyncWithScope Then
            Log.AddToLog(Log.TLogEntryType.DomeScopeSync, DomeAzCounter, "GoTo " & DomeGoToAz)
            card.ScopeSync = CheckState.Checked
            Slaved = True
            SaveStartMovePosition()
            DomeAction = CardIo.TAction.DomeSyncWithScope
        End If
    End Sub

    ''' <summary>
    ''' Turns the dome to the wind direction, or to the opposite side while DomeInOpisitPosition
    ''' is set, as the action DomeSyncWithWind.
    ''' </summary>
    Public Sub MyDomeSyncWithWind()
        If m_Weather Is Nothing Then Exit Sub
        DomeGoToAz = (m_Weather.WindDirection + If(DomeInOpisitPosition, 180, 0)) Mod 360
        If DomeAction <> CardIo.TAction.DomeSyncWithWind Then
            Log.AddToLog(Log.TLogEntryType.DomeWindSync, DomeAzCounter, "GoTo " & DomeGoToAz)
            SaveStartMovePosition()
            DomeAction = CardIo.TAction.DomeSyncWithWind
        End If
    End Sub

    ''' <summary>
    ''' Loads the map file named by Def_MapPoint_FileName into Points, which hands them on to the
    ''' map point library.
    ''' </summary>
    Public Sub Map_Point_LoadPoints()
        Dim FileName As String = My.Settings.Def_MapPoint_FileName
        Points.Load(FileName)
    End Sub

#End Region

#Region "Relays"

    ''' <summary>
    ''' The card output of a relay name as the settings, the scripts and the main window give it.
    ''' 0 for "none" and unknown names.
    ''' </summary>
    Private Function RelayRole(ByVal RelayName As String) As CardIo.TOutRole
        Select Case RelayName.ToUpper
            Case "TELESCOPE" : Return CardIo.TOutRole.TelescopeOnOff
            Case "CCD" : Return CardIo.TOutRole.CCDOnOff
            Case "LIGHT" : Return CardIo.TOutRole.LightOnOff
            Case "FAN" : Return CardIo.TOutRole.FanOnOff
            Case "REL1" : Return CardIo.TOutRole.Rel1
            Case "REL2" : Return CardIo.TOutRole.Rel2
            Case "REL3" : Return CardIo.TOutRole.Rel3
            Case "REL4" : Return CardIo.TOutRole.Rel4
            Case "REL_SHUTTER_1_OPEN" : Return CardIo.TOutRole.Shutter_1_Open
            Case "REL_SHUTTER_1_CLOSE" : Return CardIo.TOutRole.Shutter_1_Close
            Case "REL_SHUTTER_2_OPEN" : Return CardIo.TOutRole.Shutter_2_Open
            Case "REL_SHUTTER_2_CLOSE" : Return CardIo.TOutRole.Shutter_2_Close
        End Select
        Return 0
    End Function

    Public Sub RelayOnOff(ByVal RelayName As String, ByVal State As CheckState)
        Dim Role As CardIo.TOutRole = RelayRole(RelayName)
        If Role <> 0 Then card.setStateOutDigitalChannel(Role, State)
    End Sub

    Public Function RelayState(ByVal RelayName As String) As CheckState
        Dim Role As CardIo.TOutRole = RelayRole(RelayName)
        If Role = 0 Then Return CheckState.Unchecked
        Return card.Out(Role)
    End Function

    ''' <summary>
    ''' The script command RELAY: "On" or "Off", in any case.
    ''' </summary>
    Public Sub RelayOnOff_ForScriptOperation(ByVal RelayName As String, ByVal OnOff As String)
        Select Case OnOff.ToUpper
            Case "ON" : RelayOnOff(RelayName, CheckState.Checked)
            Case "OFF" : RelayOnOff(RelayName, CheckState.Unchecked)
        End Select
    End Sub

#End Region

#Region "Dome heating"

    ''' <summary>
    ''' Switches Relay1 and Relay2 on while the last reading of the thermometer is above
    ''' ("Biger") or below ("Lower") Treshold, off otherwise.
    ''' </summary>
    Public Sub DomeHeat_SetRelays(ByVal Thermometer As Thermometers, ByVal Relay1 As String, ByVal Relay2 As String, ByVal Treshold As Double, ByVal BigerLower As String)
        Dim Number As Byte
        Select Case Thermometer
            Case Thermometers.st_Card_Temp_In : Number = 1
            Case Thermometers.st_Card_Temp_Out : Number = 2
            Case Thermometers.st_Card_Temp_Hum : Number = 3
            Case Thermometers.st_Temp_CloudSensor : Number = 4
            Case Thermometers.st_Temp_Weather_In : Number = 5
            Case Thermometers.st_Temp_Weather_Out : Number = 6
        End Select
        Dim Temp As Double = MiveViaMainForm.GetTemperatureFromThrmometer(Number)
        Dim State As CheckState = CheckState.Unchecked
        If (BigerLower = "Biger" And Temp > Treshold) Or (BigerLower = "Lower" And Temp < Treshold) Then State = CheckState.Checked
        RelayOnOff(Relay1, State)
        RelayOnOff(Relay2, State)
    End Sub

    ''' <summary>
    ''' Def_Thermometers_Delta_Temp above 0 is fan control: the relays go on while the last
    ''' DeltaT (thermometer 1 less thermometer 2) is above it. Below 0 is heater control: on while
    ''' DeltaT is below it. 0 leaves the relays alone.
    ''' </summary>
    Public Sub DomeHeat_SetRelays_On_Delta()
        Dim Delta As Double = My.Settings.Def_Thermometers_Delta_Temp
        If Delta = 0 Then Exit Sub
        Dim DeltaT As Double = MiveViaMainForm.GetTemperatureFromThrmometer(7)
        Dim State As CheckState = CheckState.Unchecked
        If (Delta > 0 And DeltaT > Delta) Or (Delta < 0 And DeltaT < Delta) Then State = CheckState.Checked
        RelayOnOff(My.Settings.Def_Thermometers_RelayName_1, State)
        RelayOnOff(My.Settings.Def_Thermometers_RelayName_2, State)
    End Sub

#End Region

End Module
