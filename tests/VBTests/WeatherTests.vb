Imports ASCOM.SolraVex

''' <summary>
''' Weather read from a Heavy Weather INI, a MiveVia cloud-sensor file and a Sirene data file, the
''' shutter closed on bad weather, and the dome heating relays switched on the temperatures read.
''' </summary>
Public Class WeatherTests

    ''' <summary>Connects from home with the settings given (made once the tests' folder is there), runs the body, then puts them back.</summary>
    Private Sub WithSettings(ByVal values As Func(Of Dictionary(Of String, Object)), ByVal body As Action)
        ' Calling Disconnect first also makes sure the test folder exists, because it runs through
        ' UI, which starts the environment. Only after that may the values function write its
        ' files into that folder.
        Disconnect()
        ' The values function is called only here, after the folder exists. FromHome then swaps
        ' these settings in, connects with the dome at home, runs the body on the UI thread, and
        ' puts the settings back before the disconnect saves them.
        FromHome(values(), body)
    End Sub

    ''' <summary>
    ''' Each call overwrites the same currdat.lst and returns its full path. Calling it again in the
    ''' middle of a test therefore changes what the driver reads on its next scan. Only the two
    ''' temperatures and the wind speed vary between calls; the wind direction stays at 225.
    ''' </summary>
    Private Function HeavyWeatherIni(ByVal tempIn As String, ByVal tempOut As String, ByVal wind As String) As String
        Return WriteFile("currdat.lst", "[indoor_temperature]", "deg_C=" & tempIn, "[outdoor_temperature]", "deg_C=" & tempOut,
                         "[indoor_humidity]", "percent=45", "[outdoor_humidity]", "percent=80", "[dewpoint]", "deg_C=9.1",
                         "[wind_speed]", "kmh=" & wind, "[wind_direction]", "deg=225", "[pressure_absolute]", "hpa=1013.2",
                         "[rain_1h]", "mm=0.4")
    End Function

    ''' <summary>
    ''' The file has three lines: a time stamp, the sky condition and day or night. Later calls
    ''' overwrite it in place, as the sensor would.
    ''' </summary>
    Private Function CloudFile(ByVal sky As String) As String
        Return WriteFile("cloud.txt", "2024-05-01 22:15", sky, "Night")
    End Function

    <Fact>
    Public Sub HeavyWeatherIniShowsInTheMainWindow()
        ' The dictionary is built inside a Func, so HeavyWeatherIni writes its file only once
        ' WithSettings has made the test folder.
        WithSettings(Function() New Dictionary(Of String, Object) From {
                         {"Def_Weather_StationType", "Heavy Weather"},
                         {"Def_Weather_CurrentData_FileName", HeavyWeatherIni("21.0", "12.5", "10")}},
                     Sub()
                         Dim m As MiveViaMain = myDome.MiveViaMainForm
                         ' The labels fill only after a scan has read the file. The test waits on
                         ' the wind label and then reads the others without waiting again.
                         WaitFor(Function() m.Label_Wind.Text.StartsWith("Wind:"))
                         Assert.Equal("12.5 °C", m.Label_Hw_OutDor_Temp.Text)
                         Assert.Equal("45 %", m.Label_HW_Indor_Hum.Text)
                         Assert.Equal("9.1 °C", m.Label_Hw_Dew_Point.Text)
                         Assert.Equal("1013.2 hpa", m.Label_Hw_Preassure.Text)
                         Assert.Equal("0.4 mm", m.Label_Hw_Rain.Text)
                         ' Speed and direction are both shown with two decimals: kmh=10 becomes
                         ' "10.00" and deg=225 becomes "225.00°".
                         Assert.Equal("Wind: 10.00 km/h | 225.00°", m.Label_Wind.Text)
                     End Sub)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>
    ''' With protection on, bad weather refuses the open (error 103); good weather lets it open;
    ''' bad weather again closes it once the bad-weather counter has run out, not before.
    ''' </summary>
    <Fact>
    Public Sub CloudSensorFileShownAndBadWeatherClosesTheShutterWhenTheCounterRunsOut()
        ' With a scan every second and a counter maximum of 3, the closing comes after a few
        ' seconds of cloudy readings.
        WithSettings(Function() New Dictionary(Of String, Object) From {
                         {"Def_Weather_CloudSensor_Type", "MiveVia Cloud Sensor"},
                         {"Def_Weather_Current_Sky_Condition_Log_Filename", CloudFile("Cloudy")},
                         {"Def_Use_Bad_Weather", True},
                         {"Def_WeatherScanInterval", 1},
                         {"Def_Weather_GoToBadWeatherCounter_Max", 3}},
                     Sub()
                         Dim m As MiveViaMain = myDome.MiveViaMainForm
                         Assert.True(m.CheckBox_Weather_Protect.Checked)
                         ' With protection on and a cloudy sky, the open is refused with error 103
                         ' and the shutter stays closed.
                         Dome.OpenShutter()
                         Assert.Equal(103, myDome.errorNumber)
                         Assert.Equal(ASCOM.Interface.ShutterState.shutterClosed, Dome.ShutterStatus)
                         ' The error is cleared so that the later opening in good weather is
                         ' judged on its own.
                         myDome.errorNumber = 0

                         CloudFile("Clear")
                         ' The Clear label shows that the driver has read the rewritten file.
                         WaitFor(Function() m.Label_CloudSensorStatus.Text = "Clear")
                         Assert.Equal("2024-05-01 22:15", m.Label_SkyCondition.Text)
                         Assert.Equal("Night", m.Label_DayNightSensorStatus.Text)
                         ' Only the start of the text is checked, because the label carries more
                         ' after "Good Weather".
                         Assert.StartsWith("Good Weather", m.Label_Allow_Open_Shutter.Text)
                         Dome.OpenShutter()
                         Assert.Equal(ASCOM.Interface.ShutterState.shutterOpen, Dome.ShutterStatus)

                         CloudFile("Cloudy")
                         ' The first cloudy reading raises the counter to 1, but the shutter is
                         ' still open at that point. This shows that one bad reading is not enough
                         ' to close it.
                         WaitFor(Function() myDome.m_Weather.GoToBadWeatherCounter = 1)
                         Assert.Equal(ASCOM.Interface.ShutterState.shutterOpen, Dome.ShutterStatus)
                         WaitFor(Function() Dome.ShutterStatus = ASCOM.Interface.ShutterState.shutterClosed)
                         ' The shutter closes only when the counter has reached its maximum of 3,
                         ' and the progress bar shows the same count.
                         Assert.Equal(3, myDome.m_Weather.GoToBadWeatherCounter)
                         Assert.Equal(3, m.ProgressBar_GoToBadWeatherCounter.Value)
                     End Sub)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>
    ''' With protection on, a wind above Def_WeatherHiWindSpeed turns the closed dome to the wind
    ''' direction; when the wind drops again the turn is ended.
    ''' </summary>
    <Fact>
    Public Sub ProtectionTurnsTheClosedDomeToAHighWind()
        ' A counter maximum of 0 makes high wind count as bad weather at once. Wind of 50 km/h is
        ' meant to exceed the high-wind limit, which the test leaves at its default.
        WithSettings(Function() New Dictionary(Of String, Object) From {
                         {"Def_Weather_StationType", "Heavy Weather"},
                         {"Def_Weather_CurrentData_FileName", HeavyWeatherIni("20", "10", "50")},
                         {"Def_Use_Bad_Weather", True},
                         {"Def_WeatherScanInterval", 1},
                         {"Def_Weather_GoToBadWeatherCounter_Max", 0}},
                     Sub()
                         WaitFor(Function() myDome.DomeAction = CardIo.TAction.DomeSyncWithWind, 120)
                         ' The dome must stand within a degree of 225, the direction given in the
                         ' INI, and must have stopped turning.
                         WaitFor(Function() Math.Abs(Dome.Azimuth - 225) <= 1 And Not Dome.Slewing, 120)
                         ' Rewriting the file with a 10 km/h wind ends the high wind, and with it
                         ' the turn to the wind.
                         HeavyWeatherIni("20", "10", "10")
                         WaitFor(Function() myDome.DomeAction <> CardIo.TAction.DomeSyncWithWind, 120)
                     End Sub)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>
    ''' The weather station's outside temperature switches the Fan below its threshold, and the
    ''' inside less outside difference switches the Light above Def_Thermometers_Delta_Temp.
    ''' </summary>
    <Fact>
    Public Sub DomeHeatingRelaysFollowTheTemperaturesRead()
        ' At first the outside is 5 °C, below the 10 °C threshold under "Lower", so the Fan turns
        ' on. The inside less the outside is 25 - 5 = 20, above the delta of 10, so the Light
        ' turns on.
        WithSettings(Function() New Dictionary(Of String, Object) From {
                         {"Def_Weather_StationType", "Heavy Weather"},
                         {"Def_Weather_CurrentData_FileName", HeavyWeatherIni("25", "5", "0")},
                         {"Def_WeatherScanInterval", 1},
                         {"Def_SensorsLoopTime", 1},
                         {"Def_Temp_Weather_Out_ActiveRelay1", "Fan"},
                         {"Def_Temp_Weather_Out_Treshold", 10.0},
                         {"Def_Temp_Weather_Out_Active_If_Biger_Lower", "Lower"},
                         {"Def_Thermometers_Name_1", "Weather Temp. In"},
                         {"Def_Thermometers_Name_2", "Weather Temp. Out"},
                         {"Def_Thermometers_Delta_Temp", 10.0},
                         {"Def_Thermometers_RelayName_1", "Light"}},
                     Sub()
                         WaitFor(Function() myDome.RelayState("Fan") = CheckState.Checked And myDome.RelayState("Light") = CheckState.Checked)
                         ' Now the outside is 20 °C, which is not below 10, so the Fan turns off.
                         ' The difference is 25 - 20 = 5, which is not above 10, so the Light
                         ' turns off too.
                         HeavyWeatherIni("25", "20", "0")
                         WaitFor(Function() myDome.RelayState("Fan") = CheckState.Unchecked And myDome.RelayState("Light") = CheckState.Unchecked)
                     End Sub)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>The Sirene station gives no dew point: it is worked out from its temperature and humidity.</summary>
    <Fact>
    Public Sub DewPointFromTemperatureAndHumidity()
        WithSettings(Function() New Dictionary(Of String, Object) From {
                         {"Def_Weather_StationType", "Sirene"},
                         {"Def_Weather_CurrentData_FileName", WriteFile("sirene.dat", "01.05.2024    22:00    20.0    50    1013    4.4    180    0.0    929")}},
                     Sub()
                         Dim m As MiveViaMain = myDome.MiveViaMainForm
                         ' The expected dew point for 20.0 °C at 50 % humidity is 9.27 °C, shown
                         ' with two decimals.
                         Assert.Equal("9.27 °C", m.Label_Hw_Dew_Point.Text)
                     End Sub)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>
    ''' The counter climbs one a bad reading and stops at its maximum, the condition turns bad only
    ''' there, a good reading resets it; high wind is bad weather in a clear sky; without protection
    ''' the shutter may open in any weather.
    ''' </summary>
    <Fact>
    Public Sub WeatherConditionRules()
        ' This test never connects. It drives a Weather object directly on the UI thread, so it
        ' sets and restores the settings itself instead of going through WithSettings.
        Dim old As New Dictionary(Of String, Object)
        UI(Sub()
               Dim values As New Dictionary(Of String, Object) From {
                   {"Def_Weather_CloudSensor_Type", "MiveVia Cloud Sensor"},
                   {"Def_Weather_Current_Sky_Condition_Log_Filename", CloudFile("Cloudy")},
                   {"Def_Weather_StationType", "Heavy Weather"},
                   {"Def_Weather_CurrentData_FileName", HeavyWeatherIni("20", "10", "10")},
                   {"Def_Weather_GoToBadWeatherCounter_Max", 2},
                   {"Def_Use_Bad_Weather", True}}
               For Each v In values
                   old(v.Key) = Settings(v.Key)
                   Settings(v.Key) = v.Value
               Next
               Try
                   Dim w As New Weather
                   w.GetCloudSensorStatus()
                   w.GetWeatherStationStatus()
                   ' While the counter is still 0, a cloudy sky gives stGoToBad, not stBad.
                   Assert.Equal(Weather.TWeatherCondition.stGoToBad, w.GetWeatherCondition)
                   w.Increment_GoToBadWeatherCounter()
                   Assert.Equal(1, w.GoToBadWeatherCounter)
                   Assert.Equal(Weather.TWeatherCondition.stGoToBad, w.GetWeatherCondition)
                   w.Increment_GoToBadWeatherCounter()
                   ' Together with the earlier call there are three increments, but the counter
                   ' stops at its maximum of 2.
                   w.Increment_GoToBadWeatherCounter()
                   Assert.Equal(2, w.GoToBadWeatherCounter)
                   ' Only at the maximum does the condition become stBad, and then the shutter may
                   ' not open.
                   Assert.Equal(Weather.TWeatherCondition.stBad, w.GetWeatherCondition)
                   Assert.False(w.AllowOpenShutter)

                   CloudFile("Clear")
                   w.GetCloudSensorStatus()
                   ' A clear reading makes the condition good, and the counter is back at 0 when
                   ' it is read.
                   Assert.Equal(Weather.TWeatherCondition.stGood, w.GetWeatherCondition)
                   Assert.Equal(0, w.GoToBadWeatherCounter)
                   Assert.True(w.AllowOpenShutter)

                   HeavyWeatherIni("20", "10", "50")
                   ' The new object's maximum of 0 lets the high wind alone make the condition
                   ' bad, even under the clear sky still in the cloud file.
                   w = New Weather With {.GoToBadWeatherCounter_Max = 0}
                   w.GetCloudSensorStatus()
                   w.GetWeatherStationStatus()
                   Assert.Equal("Hi Wind", w.WindSensorStatusTxt)
                   Assert.Equal(Weather.TWeatherCondition.stBad, w.GetWeatherCondition)

                   ' With protection off, the shutter may open even though the condition is bad.
                   w.UseWeatherProtect = False
                   Assert.True(w.AllowOpenShutter)
               Finally
                   ' The settings are restored in Finally, so a failed assertion does not leave
                   ' them changed for the tests that run later.
                   For Each v In old
                       Settings(v.Key) = v.Value
                   Next
               End Try
           End Sub)
    End Sub

End Class
