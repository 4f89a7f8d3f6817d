' Collects weather and sky readings from files written by external station and cloud-sensor
' programs, and keeps them as display text plus numeric values. The settings strings choose the
' parser: INI files, fixed-column or quoted-field log tails, comma-separated files or a downloaded
' text file. GetWeatherStationStatus and GetCloudSensorStatus are the refresh calls: each resets
' its shared fields and refills them, and both can write s_rain and s_Data, so whichever runs last
' decides those two. The read-only properties turn the stored text into rain, wind, cloud and
' day/night states, with wind speed and direction served as 20-sample running averages fed on each
' station refresh. GetWeatherCondition merges those states and holds back a bad verdict until
' Increment_GoToBadWeatherCounter has been called enough times, and AllowOpenShutter opens only on
' a good verdict.
Imports System.IO
Imports System.Text
Imports ASCOM.Utilities
Imports System.Math

Public Class Weather


    ''' <summary>
    ''' Stored and returned through TimeCounter only; nothing in this class reads it to time
    ''' anything.
    ''' </summary>
    Dim s_timer As DateTime = Now
    ''' <summary>
    ''' Copied from settings once at construction and exposed through RefreshInterval; the class
    ''' itself schedules nothing with it.
    ''' </summary>
    Dim s_refreshInterval As Integer = My.Settings.Def_WeatherScanInterval
    ''' <summary>
    ''' Upper index of both averaging arrays, so each array holds MaxCounter + 1 = 20 samples and
    ''' each average divides by 20.
    ''' </summary>
    Dim MaxCounter As Byte = 19
    ''' <summary>
    ''' Untyped, so it holds a Boolean inside an Object. It is evaluated once when the instance is
    ''' created, so setting or clearing the SQM file name later does not change whether
    ''' GetWeatherStationStatus reads the SQM file.
    ''' </summary>
    Dim s_useSQM = (My.Settings.Def_Weather_SQM_Status_FileName <> "")
    Dim s_sqmVal As String = "Not Set"
    ' Weather Cloud sensor data 
    Dim s_Data As String = ""
    ''' <summary>
    ''' Sky text from the cloud sensor. GetCloudSensorStatus maps exactly Unknown, Clear, Cloudy,
    ''' Overcast and Partial Cloudy to s_CloudSensorStatus; any other text leaves that status as it
    ''' was.
    ''' </summary>
    Dim s_ClearCloudy As String = ""
    ''' <summary>
    ''' Rain text written by both refresh methods and, when the card rain setting is on, by
    ''' RainSensorStatus itself. Only No Rain, Wet and Raining map to a known rain state.
    ''' </summary>
    Dim s_rain As String = "Not Set"
    ''' <summary>
    ''' DayNight_SensorStatus reads only Day and Night, so every other value, including lowercase
    ''' unknown, counts as not known.
    ''' </summary>
    Dim s_DayNight As String = ""
    ''' <summary>
    ''' Raw temperature from the cloud sensor log. The public property subtracts the configured
    ''' offset on every read, so this field itself stays uncorrected.
    ''' </summary>
    Dim s_CloudSensor_Tempereture_Value As Double = 0
    ''' <summary>
    ''' Cached result of the last GetCloudSensorStatus run; the CloudSensorStatus property returns
    ''' it without refreshing.
    ''' </summary>
    Dim s_CloudSensorStatus As TCloudSensorStatus = TCloudSensorStatus.stUnknown
    ''' <summary>
    ''' Starts from the bad-weather setting; UseWeatherProtect ORs it with the live setting on every
    ''' read.
    ''' </summary>
    Dim s_UseWeatherProtect = My.Settings.Def_Use_Bad_Weather
    ''' <summary>
    ''' Wind text from the cloud sensor branches. WindSensorStatus maps Calm, Windy and Very Windy,
    ''' but a non-negative averaged wind speed overrides that mapping.
    ''' </summary>
    Public s_WindSensorStatus As String = "Not Set"

    ' Cards External Temperature sensors
    ' Other Weather sensors (Heavy Weather) 
    Dim s_OutDorHumidity As String = "Not Set"
    Dim s_InDorHumidity As String = "Not Set"
    Dim s_OutdorTemperature As String = "Not Set"
    Dim s_IndorTemperature As String = "Not Set"
    Dim s_WindSpeed As String = "Not Set"
    ''' <summary>
    ''' -1 marks no reading. It is pushed into the speed average like any other value, so a run of
    ''' missing readings drags WindSpeed below zero.
    ''' </summary>
    Dim s_WindSpeed_Value As Double = -1
    Dim s_WindDirection As String
    Dim s_WindDirection_Value As Double = 0
    Dim s_PressureAbsolute As String
    Dim s_DevPoint As String = "Not Set"
    ''' <summary>
    ''' Ring-buffer write positions, where -1 means the buffer has not been seeded yet. The first
    ''' average call fills every slot with the first reading, so the average starts there instead of
    ''' being pulled toward zero by empty slots.
    ''' </summary>
    Dim s_Average_Wind_Direction_Counter As Integer = -1
    Dim s_Average_Wind_Speed_Counter As Integer = -1
    ''' <summary>
    ''' Declared with upper bound MaxCounter, giving 20 slots indexed 0 to 19 for each buffer.
    ''' </summary>
    Dim s_WindDirection_Average_List(MaxCounter) As Double
    Dim s_WindSpeed_Average_List(MaxCounter) As Double
    Dim s_WindDirection_Average As Double
    ''' <summary>
    ''' Returned by WindSpeed; it stays -1 until the first station refresh pushes a sample.
    ''' </summary>
    Dim s_WindSpeed_Average As Double = -1
    Dim s_Rain_mm_Value As Double = -1
    Dim s_Rain_mm As String = "Not Set"
    Dim s_WeatherStation_Temperature_In_Value As Double = 0
    Dim s_WeatherStation_Temperature_Out_Value As Double = 0
    ''' <summary>
    ''' Only clears the m_Weather reference held by myDome; the readings stored in this instance are
    ''' left as they are.
    ''' </summary>
    Public Sub Dispose()
        myDome.m_Weather = Nothing
    End Sub

    ''' <summary>
    ''' Pushes the current s_WindDirection_Value into a 20-slot ring buffer and stores the plain
    ''' arithmetic mean of all slots. Example: a first reading of 90 seeds all slots with 90, the
    ''' counter moves to 0 and the average is 90. A next reading of 180 lands in slot 1, giving (19
    ''' × 90 + 180) / 20 = 94.5.
    ''' </summary>
    Private Sub Average_WindDirection()
        ' add the last reading to the WindDirection_Average_List
        Dim I As Integer
        If s_Average_Wind_Direction_Counter = -1 Then
            For I = 0 To MaxCounter
                s_WindDirection_Average_List(I) = s_WindDirection_Value
            Next
        End If
        ' Advance, then wrap. After seeding, the first write goes to slot 0 and the 21st write
        ' overwrites slot 0 again.
        s_Average_Wind_Direction_Counter += 1
        If s_Average_Wind_Direction_Counter > MaxCounter Then
            s_Average_Wind_Direction_Counter = 0
        End If
        s_WindDirection_Average_List(s_Average_Wind_Direction_Counter) = s_WindDirection_Value
        ' Add all values in list
        Dim Average As Double = 0
        For I = 0 To MaxCounter
            Average += s_WindDirection_Average_List(I)
        Next
        ' Dividing by MaxCounter + 1 rather than by the number of real samples works because
        ' seeding leaves no empty slots.
        s_WindDirection_Average = (Average) / (MaxCounter + 1)
    End Sub
    ''' <summary>
    ''' Same ring-buffer scheme for speed. Negative sensor codes and the -1 no-reading marker are
    ''' averaged in as plain numbers; for example, 19 samples of 10 plus one -1 give (190 − 1) / 20
    ''' = 9.45.
    ''' </summary>
    Private Sub Average_WindSpeed()
        ' add the last reading to the WindSpeed_Average_List
        Dim I As Integer
        If s_Average_Wind_Speed_Counter = -1 Then
            For I = 0 To MaxCounter
                s_WindSpeed_Average_List(I) = s_WindSpeed_Value
            Next
        End If
        s_Average_Wind_Speed_Counter += 1
        If s_Average_Wind_Speed_Counter > MaxCounter Then
            s_Average_Wind_Speed_Counter = 0
        End If
        s_WindSpeed_Average_List(s_Average_Wind_Speed_Counter) = s_WindSpeed_Value
        ' Add all values in list
        Dim Average As Double = 0
        For I = 0 To MaxCounter
            Average += s_WindSpeed_Average_List(I)
        Next
        s_WindSpeed_Average = (Average) / (MaxCounter + 1)
    End Sub

    ''' <summary>
    ''' Reads the last 100 bytes of the SQM status file, finds today's date in yyyy-MM-dd form there
    ''' and returns the second comma field from that point. For a tail holding D T,18.50,x, where D
    ''' is today's date, the first ReadNextCommaValue drops D T and the second returns 18.50. If no
    ''' comma follows that field, the rest of the tail is returned.
    ''' </summary>
    Public Function GetActSqmValue() As String
        Dim Result As String = ""
        Dim Actday As String = Format(Now, "yyyy-MM-dd")
        Dim fname As String = My.Settings.Def_Weather_SQM_Status_FileName
        Dim flen As Long = My.Computer.FileSystem.GetFileInfo(fname).Length
        ' FileShare.ReadWrite lets the file be opened while the program producing it still has it
        ' open for writing.
        Dim fstream As New FileStream(fname, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        Dim l As Integer = 100
        ' bytes(l) gives l + 1 elements and only l are filled, so the decoded string ends in a NUL
        ' character. The Substring below takes l − pdate characters, which stops just before that
        ' last element.
        Dim bytes(l) As Byte
        ' A file shorter than l bytes gives a negative position, which throws. This method has no
        ' handler, so the error reaches the caller, where On Error Resume Next in
        ' GetWeatherStationStatus leaves s_sqmVal at Unknown.
        fstream.Position = flen - l                    ' Go to the end of the file - l chars
        fstream.Read(bytes, 0, l)                      ' Read the last l chars
        fstream.Dispose()
        Dim sbytes As String = System.Text.Encoding.ASCII.GetString(bytes)

        ' If the date is not in the tail, IndexOf gives -1 and the Substring below throws to the
        ' caller.
        Dim pdate As Integer = sbytes.IndexOf(Actday, 1)
        Dim Buf = sbytes.Substring(pdate, l - pdate).Trim
        Result = ReadNextCommaValue(Buf)      ' skip  date + time
        Result = ReadNextCommaValue(Buf)      ' Read the SQM status
        Return Result
    End Function

    ''' <summary>
    ''' Returns the raw last 195 bytes of today's log, whose path is the configured directory plus
    ''' today's date as yyyy-MM-dd and .txt. Callers cut fields at fixed offsets from the start of
    ''' this tail, such as the 5-character status at 23 and the day/night digit at 175. Those
    ''' offsets line up only when the final record and its line break fill exactly these 195 bytes.
    ''' A missing file makes the Length lookup throw.
    ''' </summary>
    Public Function GetBoltwoodLogLastLine() As String
        Dim Result As String = ""
        Dim Actday As String = Format(Now, "yyyy-MM-dd")
        Dim fname As String = My.Settings.Def_Weather_Boltwood_CloudSensor_Log_Directory & "\" & Actday & ".txt"
        Dim flen As Long = My.Computer.FileSystem.GetFileInfo(fname).Length
        Dim fstream As New FileStream(fname, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        Dim l As Integer = 195
        Dim bytes(l) As Byte
        fstream.Position = flen - l                    ' Go to the end of the file - l chars
        fstream.Read(bytes, 0, l)                      ' Read the last l chars
        fstream.Dispose()
        ' ASCII decoding turns each byte above 127 into a question mark, so the string keeps
        ' exactly one character per byte and the fixed offsets still count bytes.
        Dim sbytes As String = System.Text.Encoding.ASCII.GetString(bytes)

        Result = sbytes
        Return Result
    End Function

    ''' <summary>
    ''' Reads the last 320 bytes of the sky log, finds today's yyyy-MM-dd date in them and returns
    ''' the next 160 characters from that date, trimmed. If fewer than 160 characters follow the
    ''' date, or the date is absent and IndexOf gives -1, Substring throws to the caller.
    ''' </summary>
    Public Function GetAAGCloudSensorLogLastLine() As String
        Dim Result As String = ""
        Dim Actday As String = Format(Now, "yyyy-MM-dd")
        Dim fname As String = My.Settings.Def_Weather_Current_Sky_Condition_Log_Filename
        Dim flen As Long = My.Computer.FileSystem.GetFileInfo(fname).Length
        Dim fstream As New FileStream(fname, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        Dim l As Integer = 320

        ' l / 2 is a floating division converted to Integer: 320 / 2 keeps 160 characters after
        ' the date.
        Dim hDeltaTime As Integer = l / 2

        Dim bytes(l) As Byte
        fstream.Position = flen - l                    ' Go to the end of the file - l chars
        fstream.Read(bytes, 0, l)                      ' Read the last l chars
        fstream.Dispose()
        Dim sbytes As String = System.Text.Encoding.ASCII.GetString(bytes)

        Dim pdate As Integer = sbytes.IndexOf(Actday, 1)
        Result = sbytes.Substring(pdate, hDeltaTime).Trim()
        Return Result
    End Function
    ''' <summary>
    ''' Takes one field from a line whose fields are separated by quote, comma, quote, and removes
    ''' that field from the ByRef line. For a","","b" the first call returns a and leaves ","b". The
    ''' second sees quotes at 0 and 2, so it returns an empty string and leaves b". The third
    ''' returns b, then its Substring throws, so the line stays b" and later calls keep returning b.
    ''' A line with no quotes yields an empty string and stays unchanged.
    ''' </summary>
    Private Function ReadNextAAGLogValue(ByRef log As String) As String
        Dim Result As String = ""
        Try
            ' P1 is the first quote and P2 the first quote at index 1 or later, so when the line
            ' does not start with a quote both point at the same closing quote.
            Dim P1 As Integer = log.IndexOf("""", 0)
            Dim P2 As Integer = log.IndexOf("""", 1)
            ' Empty value ("")
            If P1 = 0 And P2 = 2 Then
                Result = ""
                log = log.Substring(P2 + 1, log.Length - P2 - 1)
                Return Result
            End If
            'cut found text and set log to the rest
            Result = log.Substring(0, P2)
            ' Skips the closing quote, the comma and the next opening quote, so the line then
            ' starts at the first character of the next field.
            log = log.Substring(P2 + 3, log.Length - P2 - 3)
        Catch ex As Exception

        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Returns the text before the first comma and shortens the ByRef string to what follows that
    ''' comma. With no comma, or with a comma at index 0, the whole string is returned and left
    ''' unchanged, so every further call returns the same remainder. Example: 12,34,5 yields 12,
    ''' then 34, then 5 on every later call.
    ''' </summary>
    Private Function ReadNextCommaValue(ByRef s As String) As String
        Dim Result As String = ""
        Dim P As Integer = s.IndexOf(",")
        If P > 0 Then
            Result = s.Substring(0, P)
            s = s.Substring(P + 1, Len(s) - P - 1)
            Return Result
        End If
        Return s
    End Function

    ''' <summary>
    ''' Splits on a run of three spaces, not on a semicolon. Only the first of the three spaces is
    ''' removed, so for ab   cd the result is ab and the remainder is two spaces followed by cd.
    ''' That remainder has no triple space, so the next call returns it whole.
    ''' </summary>
    Public Shared Function ReadNextSemicolonValue(ByRef s As String) As String
        Dim Result As String = ""
        Dim P As Integer = s.IndexOf("   ")
        If P > 0 Then
            Result = s.Substring(0, P)
            s = s.Substring(P + 1, Len(s) - P - 1)
            Return Result
        End If
        Return s
    End Function

    Public Function GetWeatherStationStatus() As Integer
        ' With On Error Resume Next, any failing statement is skipped and the next one runs. A
        ' missing file, short line or bad index therefore leaves the affected fields at the reset
        ' values below, or at whatever was filled before the failure, and the method still returns
        ' 1.
        On Error Resume Next
        ' All station fields are reset before the branches run, so a failed or unmatched read
        ' cannot leave values from an earlier refresh. s_WindDirection_Value, s_rain and s_Data
        ' are not reset here.
        Dim Result As Integer = 0
        ' Cleaned all weather data read from external weather
        s_OutDorHumidity = "Unknown"
        s_InDorHumidity = "Unknown"
        s_DevPoint = "Unknown"
        s_OutdorTemperature = "Unknown"
        s_IndorTemperature = "Unknown"
        s_WindSpeed = "Unknown"
        s_WindDirection = "Unknown"
        s_PressureAbsolute = "Unknown"
        s_WindSpeed_Value = -1
        ' This value is overwritten again at the end by Average_WindSpeed, which recomputes the
        ' mean from the ring buffer.
        s_WindSpeed_Average = -1
        s_Rain_mm = "Unknown"
        s_Rain_mm_Value = -1
        s_sqmVal = "Unknown"
        s_WeatherStation_Temperature_In_Value = 0
        s_WeatherStation_Temperature_Out_Value = 0
        ' clean all data
        If My.Settings.Def_Weather_StationType = "None" Then
            ' Repeats the reset for the None type. No readings are taken, but the end of the
            ' method still pushes the old direction value and the -1 speed into the averages.
            s_OutDorHumidity = "Unknown"
            s_InDorHumidity = "Unknown"
            s_DevPoint = "Unknown"
            s_OutdorTemperature = "Unknown"
            s_IndorTemperature = "Unknown"
            s_WindSpeed = "Unknown"
            s_WindDirection = "Unknown"
            s_PressureAbsolute = "Unknown"
            s_Rain_mm = "Unknown"
            s_Rain_mm_Value = -1
            s_WeatherStation_Temperature_In_Value = 0
            s_WeatherStation_Temperature_Out_Value = 0
        End If
        ' INI-style current-data file, read key by key with ReadINI. A missing section or key
        ' returns None, so the text fields then read like None %, and that None text is also what
        ' My_CDbl receives.
        If My.Settings.Def_Weather_StationType = "Heavy Weather" Then
            Dim fname As String = My.Settings.Def_Weather_CurrentData_FileName
            ' Weather data read from external weather
            s_OutDorHumidity = ReadINI("outdoor_humidity", "percent", fname) + " %"
            s_InDorHumidity = ReadINI("indoor_humidity", "percent", fname) + " %"
            s_DevPoint = ReadINI("dewpoint", "deg_C", fname) + " °C"
            s_OutdorTemperature = ReadINI("outdoor_temperature", "deg_C", fname) + " °C"
            s_IndorTemperature = ReadINI("indoor_temperature", "deg_C", fname) + " °C"
            s_WindSpeed = ReadINI("wind_speed", "kmh", fname) + " km/h"
            s_WindDirection = ReadINI("wind_direction", "deg", fname) + " °"
            s_PressureAbsolute = ReadINI("pressure_absolute", "hpa", fname) + " hpa"
            s_Rain_mm = ReadINI("rain_1h", "mm", fname) + " mm"

            s_WindDirection_Value = My_CDbl(ReadINI("wind_direction", "deg", fname).Replace(".", ","))
            s_WindSpeed_Value = My_CDbl(ReadINI("wind_speed", "kmh", fname))
            s_Rain_mm_Value = My_CDbl(ReadINI("rain_1h", "mm", fname))

            s_WeatherStation_Temperature_Out_Value = My_CDbl(ReadINI("outdoor_temperature", "deg_C", fname))
            s_WeatherStation_Temperature_In_Value = My_CDbl(ReadINI("indoor_temperature", "deg_C", fname))

            ' These pushes plus the ones at the end of the method add two identical samples per
            ' refresh, so for this station type the 20 slots cover only the last 10 refreshes.
            Average_WindDirection()
            Average_WindSpeed()

        End If
        ' Uses the same keys as the previous type, except that pressure comes from
        ' pressure_relative while still being stored in s_PressureAbsolute. This type also pushes
        ' two samples per refresh.
        If My.Settings.Def_Weather_StationType = "HeavyWeather PRO WS 2800" Then
            Dim fname As String = My.Settings.Def_Weather_CurrentData_FileName
            ' Weather data read from external weather
            s_OutDorHumidity = ReadINI("outdoor_humidity", "percent", fname) + " %"
            s_InDorHumidity = ReadINI("indoor_humidity", "percent", fname) + " %"
            s_DevPoint = ReadINI("dewpoint", "deg_C", fname) + " °C"
            s_OutdorTemperature = ReadINI("outdoor_temperature", "deg_C", fname) + " °C"
            s_IndorTemperature = ReadINI("indoor_temperature", "deg_C", fname) + " °C"
            s_WindSpeed = ReadINI("wind_speed", "kmh", fname) + " km/h"
            s_WindDirection = ReadINI("wind_direction", "deg", fname) + " °"
            s_PressureAbsolute = ReadINI("pressure_relative", "hpa", fname) + " hpa"
            s_Rain_mm = ReadINI("rain_1h", "mm", fname) + " mm"

            s_WindDirection_Value = My_CDbl(ReadINI("wind_direction", "deg", fname).Replace(".", ","))
            s_WindSpeed_Value = My_CDbl(ReadINI("wind_speed", "kmh", fname))
            s_Rain_mm_Value = My_CDbl(ReadINI("rain_1h", "mm", fname))

            s_WeatherStation_Temperature_Out_Value = My_CDbl(ReadINI("outdoor_temperature", "deg_C", fname))
            s_WeatherStation_Temperature_In_Value = My_CDbl(ReadINI("indoor_temperature", "deg_C", fname))
            Average_WindDirection()
            Average_WindSpeed()
        End If
        ' Fixed-column log. Fields are taken only when the 5 characters at offset 23 equal the
        ' expected status text; otherwise every station field keeps its reset value. The indoor
        ' temperature value is filled from the same outdoor column.
        If My.Settings.Def_Weather_StationType = "Boltwood Cloud Sensor" Then
            Dim line As String = GetBoltwoodLogLastLine()
            Dim BoltwoodStatus As String = line.Substring(23, 5)
            If BoltwoodStatus = "M  ~D" Then
                s_OutDorHumidity = (line.Substring(63, 5)).Trim & " %"
                s_DevPoint = (line.Substring(67, 6)).Trim & " °C"

                s_OutdorTemperature = (line.Substring(47, 6)).Trim & " °C"
                ' Drops the last three characters, which are the space, degree sign and C appended
                ' above. 12.3 °C has 7 characters, so Substring(0, 4) gives 12.3.
                s_WeatherStation_Temperature_Out_Value = My_CDbl(s_OutdorTemperature.Substring(0, s_OutdorTemperature.Length - 3))
                s_WeatherStation_Temperature_In_Value = My_CDbl(s_OutdorTemperature.Substring(0, s_OutdorTemperature.Length - 3))

                ' The wind column also carries negative codes -1.0 to -6.0, translated to text
                ' below. s_WindSpeed_Value keeps the negative number, and that number enters the
                ' speed average. The translated text does not last, because s_WindSpeed is rebuilt
                ' from the numeric value after the branches.
                s_WindSpeed = (line.Substring(53, 6)).Trim
                s_WindSpeed_Value = My_CDbl(s_WindSpeed)
                Select Case s_WindSpeed
                    Case "-1.0"
                        s_WindSpeed = "still heating up"
                    Case "-2.0"
                        s_WindSpeed = "wet sensor"
                    Case "-3.0"
                        s_WindSpeed = "not used value"
                    Case "-4.0"
                        s_WindSpeed = "probe is not heating"
                    Case "-5.0"
                        s_WindSpeed = "A/D from the wind probe is low"
                    Case "-6.0"
                        s_WindSpeed = "A/D from the wind probe is high"
                    Case Else
                        s_WindSpeed = s_WindSpeed & " km/h"
                End Select
                Average_WindSpeed()

                ' Rain digit at offset 35. A character other than 0 to 3 stays as the raw
                ' character, which RainSensorStatus reads as unknown.
                s_rain = (line.Substring(35, 1))
                Select Case s_rain
                    Case "0"
                        s_rain = "Unknown"
                    Case "1"
                        s_rain = "No Rain"
                    Case "2"
                        s_rain = "Wet"
                    Case "3"
                        s_rain = "Raining"
                End Select
            End If
        End If
        ' Quoted-field log. ReadNextAAGLogValue is called in a fixed order and each call consumes
        ' one field, so every field must be read to reach the later ones, whether or not its value
        ' is kept. Temp2 feeds both station temperatures and the last field, i, becomes the wind
        ' speed. Wind direction is not read here, so the previous s_WindDirection_Value is
        ' averaged again.
        If My.Settings.Def_Weather_StationType = "AAG CloudWatcher" Then
            Dim line As String = GetAAGCloudSensorLogLastLine()
            Dim Buf As String = line
            Dim logdate = ReadNextAAGLogValue(line)
            Dim logtime = ReadNextAAGLogValue(line)
            s_Data = logdate & " " & logtime
            s_ClearCloudy = ReadNextAAGLogValue(line)
            s_rain = ReadNextAAGLogValue(line)
            Dim DayLight As String = ReadNextAAGLogValue(line)
            Dim tempertaure As Double = My_CDbl(ReadNextAAGLogValue(line))
            Dim Temp2 As Double = My_CDbl(ReadNextAAGLogValue(line))
            Dim Rain As Double = My_CDbl(ReadNextAAGLogValue(line))
            Dim h As Double = My_CDbl(ReadNextAAGLogValue(line))
            Dim Windspeed As Double = My_CDbl(ReadNextAAGLogValue(line))
            Dim WindDirection As Double = My_CDbl(ReadNextAAGLogValue(line))
            Dim LightIntensity As Double = My_CDbl(ReadNextAAGLogValue(line))
            Dim int1 As String = ReadNextAAGLogValue(line)
            Dim int2 As String = ReadNextAAGLogValue(line)
            Dim d1 As Double = My_CDbl(ReadNextAAGLogValue(line))
            Dim i1 As Double = My_CDbl(ReadNextAAGLogValue(line))
            Dim e1 As Double = My_CDbl(ReadNextAAGLogValue(line))
            s_WindSensorStatus = ReadNextAAGLogValue(line)
            Dim i As Double = My_CDbl(ReadNextAAGLogValue(line))
            s_WeatherStation_Temperature_Out_Value = My_CDbl(Temp2)
            s_WeatherStation_Temperature_In_Value = My_CDbl(Temp2)
            ' Light and Very Light both count as Day; any other text, including an empty field,
            ' gives Unknown.
            Select Case DayLight
                Case "Dark"
                    s_DayNight = "Night"
                Case "Light"
                    s_DayNight = "Day"
                Case "Very Light"
                    s_DayNight = "Day"
                Case Else
                    s_DayNight = "Unknown"
            End Select
            ' Rain Sensor.
            Select Case s_rain
                ' Rain and Raining both map to Raining; anything else becomes Unknown.
                Case "Dry"
                    s_rain = "No Rain"
                Case "Wet"
                    s_rain = "Wet"
                Case "Raining"
                    s_rain = "Raining"
                Case "Rain"
                    s_rain = "Raining"
                Case Else
                    s_rain = "Unknown"
            End Select
            ' Concatenating a Double with text formats the number in the current culture.
            s_OutdorTemperature = Temp2 & " °C"
            s_Rain_mm_Value = My_CDbl(Rain)
            s_Rain_mm = Rain & " mm"
            s_WindSpeed_Value = i
            s_WindSpeed = s_WindSpeed_Value & " km/h"
        End If
        ' Comma-separated current-data file, read whole. The first 198 characters are skipped and
        ' the rest is consumed field by field in a fixed order, so each read below advances Buf
        ' whether or not its value is kept. s_Data joins the first three fields with slashes and
        ' the next three with colons.
        If My.Settings.Def_Weather_StationType = "Davis Vantage Pro" Then
            Dim fname As String = My.Settings.Def_Weather_CurrentData_FileName
            Dim flen As Long = My.Computer.FileSystem.GetFileInfo(fname).Length
            Dim fstream As New FileStream(fname, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            ' bytes(flen) has flen + 1 elements. Read is asked for flen + 1 bytes but can return
            ' at most the flen bytes in the file, so the final element stays 0.
            Dim bytes(flen) As Byte
            fstream.Read(bytes, 0, flen + 1)
            fstream.Dispose()
            Dim Buf As String = System.Text.Encoding.ASCII.GetString(bytes) + " "
            Buf = Buf.Substring(198)
            s_Data = ReadNextCommaValue(Buf) + "/" + ReadNextCommaValue(Buf) + "/" + ReadNextCommaValue(Buf) + " " + ReadNextCommaValue(Buf) + ":" + ReadNextCommaValue(Buf) + ":" + ReadNextCommaValue(Buf)
            s_WindSpeed_Value = My_CDbl(ReadNextCommaValue(Buf))
            ' Two direction fields follow the speed: the first goes only into this local, and the
            ' second is stored as the direction value.
            Dim WindDirectionInDegree As Double = My_CDbl(ReadNextCommaValue(Buf))
            s_WindDirection_Value = My_CDbl(ReadNextCommaValue(Buf))
            s_InDorHumidity = ReadNextCommaValue(Buf) & " %"
            s_OutDorHumidity = ReadNextCommaValue(Buf) & " %"
            s_IndorTemperature = ReadNextCommaValue(Buf) & " °C"
            s_OutdorTemperature = ReadNextCommaValue(Buf) & " °C"
            s_DevPoint = ReadNextCommaValue(Buf) & " °C"
            ' next temperatures
            Dim Temp1 As String = ReadNextCommaValue(Buf) & " °C"
            Dim Temp2 As String = ReadNextCommaValue(Buf) & " °C"
            s_PressureAbsolute = ReadNextCommaValue(Buf) & " hpa"

            ' next Rain 
            Dim Rain30 As String = ReadNextCommaValue(Buf) & " mm"
            Dim Rain1h As String = ReadNextCommaValue(Buf) & " mm"
            Dim Rain24h As String = ReadNextCommaValue(Buf) & " mm"
            Dim Rain_1m As String = ReadNextCommaValue(Buf) & " mm"
            Dim Rain_15m As String = ReadNextCommaValue(Buf) & " mm"
            ' next day and night
            Dim IsDay As String = ReadNextCommaValue(Buf)
            Dim IsSunUp As String = ReadNextCommaValue(Buf)
            ' Strips the trailing space, degree sign and C to get the number back. An empty field
            ' leaves just those 3 characters, and Substring(0, 0) then yields an empty string.
            s_WeatherStation_Temperature_Out_Value = My_CDbl(s_OutdorTemperature.Substring(0, s_OutdorTemperature.Length - 3))
            s_WeatherStation_Temperature_In_Value = My_CDbl(s_IndorTemperature.Substring(0, s_IndorTemperature.Length - 3))
        End If
        If My.Settings.Def_Weather_StationType = "Sirene" Then

            '30.03.2016    20:30    7.2    99    734    4.4    1    0.0    929

            On Error Resume Next
            ' Copies the address in the current-data setting to weather_data.dat in the
            ' application directory with WebClient.DownloadFile, then reads that copy and keeps
            ' only its last line.
            Dim lastFileName As String = My.Settings.Def_Weather_CurrentData_FileName
            Dim AOCProp_Data_Get_Actual_Path As String = My.Application.Info.DirectoryPath & "\weather_data.dat"
            Dim Client As New System.Net.WebClient
            Client.DownloadFile(lastFileName, AOCProp_Data_Get_Actual_Path)
            Dim flen As Long = My.Computer.FileSystem.GetFileInfo(AOCProp_Data_Get_Actual_Path).Length
            Dim file As New System.IO.StreamReader(AOCProp_Data_Get_Actual_Path)
            Dim line As String = ""
            ' The loop keeps only the final line. An empty file leaves line empty and tmp with no
            ' entries, so every tmp(...) statement below fails and is skipped, and the fields keep
            ' their reset values.
            While file.Peek <> -1
                line = file.ReadLine()
            End While
            file.Close()

            ' Spaces, semicolons and tabs all separate fields, and RemoveEmptyEntries collapses
            ' runs of them, so each tmp index is a fixed column position counted from the date.
            Dim sep As Char() = {" "c, ";"c, vbTab}
            Dim tmp() As String = line.Split(sep, StringSplitOptions.RemoveEmptyEntries)

            s_Data = tmp(0) & " " & tmp(1)
            ' The single temperature column fills both the indoor and outdoor text, and through
            ' them both numeric temperatures.
            s_IndorTemperature = tmp(2) & " °C"
            s_OutdorTemperature = tmp(2) & " °C"
            s_OutDorHumidity = tmp(3) & " %"
            s_PressureAbsolute = tmp(4) & " hpa"

            s_WindSpeed_Value = My_CDbl(tmp(5))
            s_WindSpeed = tmp(5) & " km/h"

            s_WindDirection_Value = My_CDbl(tmp(6))
            s_Rain_mm = tmp(7) & " mm"
            ' Indoor humidity copies outdoor. The dew point comes from tmp(2) and tmp(3) via
            ' Dew_Point, which also writes s_DevPoint itself, rounded to two decimals.
            s_InDorHumidity = s_OutDorHumidity
            s_DevPoint = Dew_Point(My_CDbl(tmp(2)), My_CDbl(tmp(3))) + " °C"
            s_WeatherStation_Temperature_Out_Value = My_CDbl(s_OutdorTemperature.Substring(0, s_OutdorTemperature.Length - 3))
            s_WeatherStation_Temperature_In_Value = My_CDbl(s_IndorTemperature.Substring(0, s_IndorTemperature.Length - 3))
        End If
        If My.Settings.Def_Weather_StationType = "Virtual Weather Station" Then
            ' 17.2.2013    15:26:00    230    59    53    16.4    17.5    2    463.9    16.4    1029.1    1.3    0.1011.1.    0
            ' date, time, windDirection, windspeed, indoorHumidty, OutdoorHumidty, indoorTemp, OutdorTemp, Indoortemp control var, 
            ' windpipe =4, T2 =4 , pressure, dewpoint, rain/h, rain/24H, dry ws wet , pipe1, pipe2, daily rain
            On Error Resume Next
            ' Reads the whole file and keeps only its last 112 characters, split on spaces,
            ' semicolons and tabs. Fields are taken by position, and tmp(0) is prefixed with
            ' today's date. If the file holds fewer than 112 characters, the Substring fails and
            ' is skipped, so the whole file is split instead and every position shifts.
            Dim lastFileName As String = My.Settings.Def_Weather_CurrentData_FileName
            Dim flen As Long = My.Computer.FileSystem.GetFileInfo(lastFileName).Length
            Dim fstream As New FileStream(lastFileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Dim bytes(flen) As Byte
            fstream.Read(bytes, 0, flen + 1)
            fstream.Dispose()
            Dim Buf As String = System.Text.Encoding.ASCII.GetString(bytes)
            Dim linestart As Integer = 112
            Buf = Buf.Substring(Buf.Length - linestart, linestart)
            Dim sep As Char() = {" "c, ";"c, vbTab}
            Dim tmp() As String = Buf.Split(sep, StringSplitOptions.RemoveEmptyEntries)
            s_Data = Format(Now, "yyyy/MM/dd") + " " + tmp(0)
            s_WindDirection_Value = My_CDbl(tmp(1))   '  in grad
            s_WindSpeed_Value = My_CDbl(tmp(2))
            s_WindSpeed = tmp(2) + " km/h"
            s_InDorHumidity = tmp(3) + " %"
            s_OutDorHumidity = tmp(4) + " %"
            s_IndorTemperature = tmp(5) + " °C"
            s_OutdorTemperature = tmp(6) + " °C"
            s_PressureAbsolute = tmp(7) + " hpa"
            s_DevPoint = tmp(8) + " °C"
            s_Rain_mm = tmp(9) + " mm/h"
            s_WeatherStation_Temperature_Out_Value = My_CDbl(s_OutdorTemperature.Substring(0, s_OutdorTemperature.Length - 3))
            s_WeatherStation_Temperature_In_Value = My_CDbl(s_IndorTemperature.Substring(0, s_IndorTemperature.Length - 3))
        End If
        ' Rebuilds both wind texts from the numeric values for every station type, replacing text
        ' set in the branches. After a failed read this gives -1 km/h, and the direction text
        ' shows whatever s_WindDirection_Value last held.
        s_WindSpeed = s_WindSpeed_Value & " km/h"
        s_WindDirection = s_WindDirection_Value & " °"
        ' Reads the SQM file only when a file name was configured at construction; a failure
        ' leaves s_sqmVal at Unknown.
        If s_useSQM Then
            s_sqmVal = GetActSqmValue()
        End If
        ' Adds one sample per refresh for every station type, including None. Branches that
        ' already pushed a sample add a second, identical one.
        Average_WindDirection()
        Average_WindSpeed()

        Result = 1
        Return Result
    End Function
    ''' <summary>
    ''' Computes the dew point from temperature and relative humidity in percent. With g =
    ''' ln(a·e^(bT/(T+c))·RH), the result is (c·g − d)/(e − g). Example T = 20, RH = 50: bT/(T+c) =
    ''' 1.3412, a·e^1.3412·50 = 11.685, g = 2.4583, giving (598.60 − 440.8)/17.0217 ≈ 9.27. The
    ''' untyped parameters are converted to Double on assignment, and s_DevPoint is written as a
    ''' side effect.
    ''' </summary>
    Function Dew_Point(ByVal Temperature, ByVal Humidity) As Double
        Dim tempVal As Double
        'refer to the same formula in Environmental Sensor Stick Specification
        Dim Htemp, RH As Double
        Htemp = Temperature
        RH = Humidity

        Dim a As Double = 0.061121
        Dim b As Double = 17.67
        Dim c As Double = 243.5
        Dim d As Double = 440.8
        Dim e As Double = 19.48
        tempVal = c * Math.Log(a * Exp(b * Htemp / (Htemp + c)) * RH)
        tempVal -= d
        tempVal /= e - Math.Log(a * Exp(b * Htemp / (Htemp + c)) * RH)
        ' Math.Round on the value × 100, then divided back, with midpoints going to the even
        ' neighbour: 9.2703 becomes 927.03, then 927, then 9.27.
        s_DevPoint = Round((tempVal * 100)) / 100 & " °C"
        Return tempVal
    End Function

    Public Function GetCloudSensorStatus() As TCloudSensorStatus
        ' A missing file or short log line makes the failing statements be skipped, leaving the
        ' fields at the Unknown values set just below.
        On Error Resume Next
        ' s_CloudSensorStatus is not reset. When a branch leaves sky text that the final mapping
        ' does not list, the previous status is returned again.
        Dim Result As TCloudSensorStatus = TCloudSensorStatus.stUnknown
        ' s_rain and s_Data are overwritten even for sensor types that never set them. Running
        ' this after GetWeatherStationStatus therefore discards the rain text the station branch
        ' produced.
        s_Data = "Unknown"
        s_ClearCloudy = "Unknown"
        s_rain = "Unknown"
        s_DayNight = "Unknown"
        If My.Settings.Def_Weather_CloudSensor_Type = "None" Then
            ' s_Data receives the current time converted to text.
            s_Data = Now
            s_ClearCloudy = "Unknown"
            s_DayNight = "Unknown"
            s_CloudSensor_Tempereture_Value = 0
        End If
        ' Plain three-line text file, read in order: timestamp, sky text, day/night text. The sky
        ' line is used as is, so it only sets a status if it matches one of the strings in the
        ' final mapping.
        If My.Settings.Def_Weather_CloudSensor_Type = "MiveVia Cloud Sensor" Then
            Dim fname As String = My.Settings.Def_Weather_Current_Sky_Condition_Log_Filename
            Dim file As System.IO.StreamReader
            file = My.Computer.FileSystem.OpenTextFileReader(fname)
            s_Data = file.ReadLine
            s_ClearCloudy = file.ReadLine
            s_DayNight = file.ReadLine
            file.Close()
            file.Dispose()
            s_CloudSensor_Tempereture_Value = 0
        End If
        If My.Settings.Def_Weather_CloudSensor_Type = "Boltwood Cloud Sensor" Then
            Dim line As String = GetBoltwoodLogLastLine()
            Dim BoltwoodStatus As String = line.Substring(23, 5)
            ' Same status gate and fixed offsets as the station branch; a mismatch leaves all four
            ' text fields at Unknown.
            If BoltwoodStatus = "M  ~D" Then
                s_Data = line.Substring(0, 19)

                s_ClearCloudy = line.Substring(31, 1)
                Select Case s_ClearCloudy
                    Case "0"
                        s_ClearCloudy = "Unknown"
                    Case "1"
                        s_ClearCloudy = "Clear"
                    Case "2"
                        s_ClearCloudy = "Partial Cloudy"
                    Case "3"
                        s_ClearCloudy = "Cloudy"
                End Select

                ' Offset 175 holds the day/night digit. 2 and 3 both mean Day, and 0 becomes
                ' lowercase unknown, which DayNight_SensorStatus also treats as neither day nor
                ' night.
                s_DayNight = line.Substring(175, 1)
                Select Case s_DayNight
                    Case "0"
                        s_DayNight = "unknown"
                    Case "1"
                        s_DayNight = "Night"
                    Case "2"
                        s_DayNight = "Day"
                    Case "3"
                        s_DayNight = "Day"
                End Select

                s_rain = line.Substring(35, 1)
                Select Case s_rain
                    Case "1"
                        s_rain = "No Rain"
                    Case "2"
                        s_rain = "Wet"
                    Case "3"
                        s_rain = "Raining"
                    Case Else
                        s_rain = "Unknown"
                End Select

                ' Offset 33 holds a wind digit, mapped to the words WindSensorStatus recognises.
                s_WindSensorStatus = line.Substring(33, 1)
                Select Case s_WindSensorStatus
                    Case "1"
                        s_WindSensorStatus = "Calm"
                    Case "2"
                        s_WindSensorStatus = "Windy"
                    Case "3"
                        s_WindSensorStatus = "Very Windy"
                    Case Else
                        s_WindSensorStatus = "Unknown"
                End Select
                ' Gets the raw 6-character column, untrimmed. The next GetWeatherStationStatus run
                ' rebuilds it from the numeric value.
                s_WindSpeed = (line.Substring(53, 6))
                s_CloudSensor_Tempereture_Value = My_CDbl(line.Substring(47, 6).Trim)
            End If
        End If
        ' Same field order as the station branch. Only Temp2 is kept, as the cloud sensor
        ' temperature, and s_WindSensorStatus takes the raw wind text field.
        If My.Settings.Def_Weather_CloudSensor_Type = "AAG CloudWatcher" Then
            Dim line As String = GetAAGCloudSensorLogLastLine()
            Dim Buf As String = line
            Dim logdate = ReadNextAAGLogValue(line)
            Dim logtime = ReadNextAAGLogValue(line)
            s_Data = logdate & " " & logtime
            s_ClearCloudy = ReadNextAAGLogValue(line)
            s_rain = ReadNextAAGLogValue(line)
            Dim DayLight As String = ReadNextAAGLogValue(line)
            Dim tempertaure As Double = My_CDbl(ReadNextAAGLogValue(line))
            Dim Temp2 As Double = My_CDbl(ReadNextAAGLogValue(line))
            Dim Rain As Double = My_CDbl(ReadNextAAGLogValue(line))
            Dim h As Double = My_CDbl(ReadNextAAGLogValue(line))
            Dim Windspeed As Double = My_CDbl(ReadNextAAGLogValue(line))
            Dim WindDirection As Double = My_CDbl(ReadNextAAGLogValue(line))
            Dim LightIntensity As Double = My_CDbl(ReadNextAAGLogValue(line))
            Dim int1 As String = ReadNextAAGLogValue(line)
            Dim int2 As String = ReadNextAAGLogValue(line)
            Dim d1 As Double = My_CDbl(ReadNextAAGLogValue(line))
            Dim i1 As Double = My_CDbl(ReadNextAAGLogValue(line))
            Dim e1 As Double = My_CDbl(ReadNextAAGLogValue(line))
            s_WindSensorStatus = ReadNextAAGLogValue(line)
            Dim i As Double = My_CDbl(ReadNextAAGLogValue(line))
            Select Case DayLight
                Case "Dark"
                    s_DayNight = "Night"
                Case "Light"
                    s_DayNight = "Day"
                Case "Very Light"
                    s_DayNight = "Day"
                Case Else
                    s_DayNight = "Unknown"
            End Select
            ' Rain Sensor.
            Select Case s_rain
                Case "Dry"
                    s_rain = "No Rain"
                Case "Wet"
                    s_rain = "Wet"
                Case "Raining"
                    s_rain = "Raining"
                Case "Rain"
                    s_rain = "Raining"
                Case Else
                    s_rain = "Unknown"
            End Select
            s_CloudSensor_Tempereture_Value = Temp2
        End If
        ' Use Multi Rain sensor card instead of Boltwod cloud sensor
        If My.Settings.Def_Use_Card_Cloud_Sensor Then
            ' With card cloud input enabled and a card of the listed type, a positive input forces
            ' Cloudy. Zero or below leaves the sensor-derived text, so the card can only add
            ' cloud, never clear it.
            If Not myDome.card Is Nothing Then
                If myDome.card.CardType = CardIo.TCardTypes.stMiveViaUSBCard_v20 Then
                    If myDome.card.Input_CloudSensor > 0 Then
                        s_ClearCloudy = "Cloudy"
                    End If
                End If
            End If
        End If
        ' Overcast and Cloudy both map to stCloudy. There is no Case Else, so unlisted text keeps
        ' the previous status.
        Select Case s_ClearCloudy
            Case "Unknown"
                s_CloudSensorStatus = TCloudSensorStatus.stUnknown
            Case "Clear"
                s_CloudSensorStatus = TCloudSensorStatus.stClear
            Case "Cloudy"
                s_CloudSensorStatus = TCloudSensorStatus.stCloudy
            Case "Overcast"
                s_CloudSensorStatus = TCloudSensorStatus.stCloudy
            Case "Partial Cloudy"
                s_CloudSensorStatus = TCloudSensorStatus.stPartialCloudy
        End Select
        Result = s_CloudSensorStatus
        Return Result
    End Function
    '-----------------------------
    ' Public readonly Objects
    Public ReadOnly Property CloudSensorStatus
        Get
            ' The property is untyped, so the enum comes back as Object. It is the cached value
            ' and does not trigger a refresh.
            Return s_CloudSensorStatus
        End Get
    End Property
    Public Property RefreshInterval() As Integer
        Get
            Return s_refreshInterval
        End Get
        Set(ByVal value As Integer)
            s_refreshInterval = value
        End Set
    End Property
    Public Property UseWeatherProtect() As Boolean
        Get
            ' True when either the field or the live setting is true, so a setting changed
            ' elsewhere takes effect on the next read. Setting false here clears both the field
            ' and the setting.
            Return s_UseWeatherProtect Or My.Settings.Def_Use_Bad_Weather
        End Get
        Set(ByVal Value As Boolean)
            s_UseWeatherProtect = Value
            My.Settings.Def_Use_Bad_Weather = Value
        End Set
    End Property
    Public Property TimeCounter() As DateTime
        Get
            Dim Result As DateTime = s_timer
            Return Result
        End Get
        Set(ByVal Value As DateTime)
            s_timer = Value
        End Set
    End Property
    '------------------------------------
    ' Cloud sensor data read from data file of boltwood or Temper sensor
    ' those properties read from sensor and every refresh time interval
    ' can be used on setup or to show some data.
    Public Property CloudSensorData_Txt() As String
        Get
            ' Timestamp text of the last reading; both refresh methods overwrite it, so a value
            ' set here lasts only until the next refresh.
            Return s_Data
        End Get
        Set(ByVal value As String)
            s_Data = value
        End Set
    End Property
    ''' <summary>
    ''' Untyped, so any value is accepted into the sky text. GetCloudSensorStatus resets that text
    ''' at its start, so a value set here never reaches s_CloudSensorStatus through that method.
    ''' </summary>
    Public Property CloudSensorClearCloudy_Txt()
        Get
            Return s_ClearCloudy
        End Get
        Set(ByVal value)
            s_ClearCloudy = value
        End Set
    End Property
    Public Property CloudSensorDayNight_Txt() As String
        Get
            Return s_DayNight
        End Get
        Set(ByVal value As String)
            s_DayNight = value
        End Set
    End Property
    ''' <summary>
    ''' The None check reads the live setting, so it can disagree with text left by an earlier
    ''' refresh.
    ''' </summary>
    Public Function Cloud_Short_Info_Txt() As String
        If My.Settings.Def_Weather_CloudSensor_Type = "None" Then
            Return "No cloud sensor " & vbCrLf & "selected"
        End If
        Return s_Data & vbCrLf & s_ClearCloudy & " " & s_DayNight
    End Function
    Public ReadOnly Property WeatherConditionTxt As String
        Get
            Dim Text As String = "Weather Unknown"
            ' Reads GetWeatherCondition, so displaying this text can reset the go-to-bad counter
            ' just as a direct read does. stUnknown falls through to the default text.
            Select Case GetWeatherCondition
                Case TWeatherCondition.stBad
                    Text = "Bad Weather " & vbCrLf & "do not open the shutter"
                Case TWeatherCondition.stGood
                    Text = "Good Weather " & vbCrLf & "you can open shutter"
                Case TWeatherCondition.stWindy
                    Text = "Too Windy " & vbCrLf & "do not open the shutter"
                Case TWeatherCondition.stRaining
                    Text = "Raining " & vbCrLf & "do not open the shutter"
                Case TWeatherCondition.stGoToBad
                    Text = "GoTo Bad Weather" & vbCrLf & "do not open the shutter"
            End Select
            Return Text
        End Get
    End Property
    Public Enum TWeatherCondition
        stUnknown = 0   ' unknown
        stGood = 1      ' Good weather and not windy
        stBad = 2       ' Bad weather
        stWindy = 3     ' Bad weather due to high wind speed
        stRaining = 4   ' Bad weather due to raining
        stGoToBad = 5   ' Weather is good but this is end of delay for it time overpass until this change reported to true.
    End Enum
    ' Get Weather Condition
    Public Property GetWeatherCondition() As TWeatherCondition
        Get
            ' Create meaning full weather condition
            Dim WindSpeedHi = My.Settings.Def_WeatherHiWindSpeed
            ' Recomputed from current sensor states on every read, from weakest to strongest.
            ' Clear sky gives Good, No Rain also gives Good, and Raining replaces that. A
            ' WindSpeed average at or above the high-wind setting gives Windy, and then Raining,
            ' Cloudy or Windy all collapse to Bad. Example: Partial Cloudy sky with unknown rain
            ' and low wind stays Unknown, while the same sky with No Rain gives Good.
            m_WeatherCondition = TWeatherCondition.stUnknown
            ' Cloud sensor data
            If CloudSensorStatus = TCloudSensorStatus.stClear Then
                m_WeatherCondition = TWeatherCondition.stGood
            End If
            ' short fix made overpass of bad weather conditions, this need more study
            If RainSensorStatus = TRainSensorStatus.stNoRain Then
                m_WeatherCondition = TWeatherCondition.stGood
            End If
            'Rain sensor data
            ' if rain sensor tell "Raining" then the weather orevrpass all the weather conditions
            If RainSensorStatus = TRainSensorStatus.stRaining Then
                m_WeatherCondition = TWeatherCondition.stRaining
            End If
            ' WindSpeed is the 20-sample average, so a single sample 20 above the others raises it
            ' by only 1.
            If WindSpeed >= WindSpeedHi Then
                m_WeatherCondition = TWeatherCondition.stWindy
            End If
            '' overpass all other conditions
            If RainSensorStatus = TRainSensorStatus.stRaining Or CloudSensorStatus = TCloudSensorStatus.stCloudy Or m_WeatherCondition = TWeatherCondition.stWindy Then
                m_WeatherCondition = TWeatherCondition.stBad
            End If
            ' Any non-bad read resets the delay, so one good evaluation between bad ones starts
            ' the count again from 0.
            If m_WeatherCondition <> TWeatherCondition.stBad Then
                m_GoToBadWeatherCounter = 0
            End If
            ' Bad is held back as GoToBad until the counter reaches the maximum. Example with
            ' maximum 3: Increment_GoToBadWeatherCounter raises the counter 0, 1, 2, 3; reads
            ' return GoToBad at 0, 1 and 2 and Bad from 3 on. With maximum 0, Bad is returned at
            ' once.
            If m_WeatherCondition = TWeatherCondition.stBad And m_GoToBadWeatherCounter < m_GoToBadWeatherCounter_Max Then
                m_WeatherCondition = TWeatherCondition.stGoToBad
            End If
            Return m_WeatherCondition
        End Get
        Set(value As TWeatherCondition)
            ' A value set here is replaced on the next read, because the getter recomputes from
            ' scratch.
            m_WeatherCondition = value
        End Set
    End Property
    Dim m_WeatherCondition As TWeatherCondition

    'GoToBadCounter
    Public Property GoToBadWeatherCounter_Max As Integer
        Get
            Return m_GoToBadWeatherCounter_Max
        End Get
        Set(value As Integer)
            m_GoToBadWeatherCounter_Max = value
        End Set
    End Property
    ''' <summary>
    ''' Read from settings once; GoToBadWeatherCounter_Max can replace it at run time.
    ''' </summary>
    Private m_GoToBadWeatherCounter_Max = My.Settings.Def_Weather_GoToBadWeatherCounter_Max
    ''' <summary>
    ''' Counts Increment_GoToBadWeatherCounter calls made while the weather reads Bad or GoToBad. It
    ''' is capped at the maximum and reset by any non-bad read of GetWeatherCondition.
    ''' </summary>
    Private m_GoToBadWeatherCounter = 0
    Public ReadOnly Property GoToBadWeatherCounter
        Get
            Return m_GoToBadWeatherCounter
        End Get
    End Property
    ''' <summary>
    ''' Advances the delay by one while the condition reads Bad or GoToBad, so the delay is measured
    ''' in calls, not time. Both reads of GetWeatherCondition recompute the condition and can
    ''' themselves reset the counter to 0 if the weather has turned good.
    ''' </summary>
    Public Sub Increment_GoToBadWeatherCounter()
        If (Me.GetWeatherCondition = TWeatherCondition.stBad) Or (Me.GetWeatherCondition = TWeatherCondition.stGoToBad) Then
            If m_GoToBadWeatherCounter < m_GoToBadWeatherCounter_Max Then
                m_GoToBadWeatherCounter += 1
            End If
        End If
    End Sub
    Public Enum TRainSensorStatus As Byte
        ''' <summary>
        ''' In GetWeatherCondition only stRaining makes the weather bad and only stNoRain makes it
        ''' good; stWet affects neither.
        ''' </summary>
        stUnknown = 0
        stNoRain = 1
        stWet = 2
        stRaining = 3
    End Enum
    Public ReadOnly Property RainSensorStatus() As TRainSensorStatus
        Get
            ' With the card rain setting on and a card of the listed type, every read overwrites
            ' s_rain from the card input: positive gives Raining, otherwise No Rain. That replaces
            ' whatever the refresh methods stored; without the setting, s_rain is mapped as
            ' stored.
            Dim Result As TRainSensorStatus = TRainSensorStatus.stUnknown
            ' Use Multi Rain sensor card instead of Boltwod cloud sensor
            If My.Settings.Def_Use_Card_Rain_Sensor Then
                If Not myDome.card Is Nothing Then
                    If myDome.card.CardType = CardIo.TCardTypes.stMiveViaUSBCard_v20 Then
                        If myDome.card.Input_RainSensor > 0 Then
                            s_rain = "Raining"
                        Else
                            s_rain = "No Rain"
                        End If
                    End If
                End If
            End If
            Select Case s_rain
                Case "No Rain"
                    Result = TRainSensorStatus.stNoRain
                Case "Wet"
                    Result = TRainSensorStatus.stWet
                Case "Raining"
                    Result = TRainSensorStatus.stRaining
            End Select
            Return Result
        End Get
    End Property
    Public ReadOnly Property RainSensorStatusTxt As String
        Get
            Select Case RainSensorStatus
                Case TRainSensorStatus.stNoRain
                    Return "No Rain"
                Case TRainSensorStatus.stRaining
                    Return "Raining"
                Case TRainSensorStatus.stWet
                    Return "Wet"
                Case Else
                    Return "Unknown"
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Returns 1 for Day, 0 for Night and -1 for any other text.
    ''' </summary>
    Public ReadOnly Property DayNight_SensorStatus() As Integer
        Get
            ' All allowed true or false value
            Select Case s_DayNight
                Case "Day"
                    Return 1
                Case "Night"
                    Return 0
            End Select
            Return -1
        End Get
    End Property
    ' Wind Sensor
    Public Enum TWindSensorStatus
        stUnknown = 0       ' unknown
        stNoWind = 1        ' No wind
        stWindy = 2         ' Windy
        stHiWind = 3        ' too high wind speed
    End Enum
    Public ReadOnly Property WindSensorStatus() As TWindSensorStatus
        Get
            ' Limits for not safe WindSpeed
            Dim WindSpeedHi As Integer = My.Settings.Def_WeatherHiWindSpeed
            Dim WindSpeedMid As Integer = My.Settings.Def_WeatherMidWindSpeed
            ' The sensor text is only a fallback: whenever the averaged WindSpeed is 0 or more,
            ' the three range tests decide. Example with mid 20 and high 40: an average of 25
            ' gives Windy even if the text says Calm, and 40 gives HiWind. An average of -1 (no
            ' readings) leaves the text-based result.
            Dim Result As TWindSensorStatus = TWindSensorStatus.stUnknown
            Select Case s_WindSensorStatus
                Case "Calm"
                    Result = TWindSensorStatus.stNoWind
                Case "Windy"
                    Result = TWindSensorStatus.stWindy
                Case "Very Windy"
                    Result = TWindSensorStatus.stHiWind
            End Select
            If WindSpeed >= 0 And WindSpeed < WindSpeedMid Then Result = TWindSensorStatus.stNoWind
            If WindSpeed >= WindSpeedMid And WindSpeed < WindSpeedHi Then Result = TWindSensorStatus.stWindy
            If WindSpeed >= WindSpeedHi Then Result = TWindSensorStatus.stHiWind
            Return Result
        End Get
    End Property
    Public ReadOnly Property WindSensorStatusTxt As String
        Get
            ' Goes through WindSensorStatus, so the averaged speed overrides the sensor text here
            ' too.
            Select Case WindSensorStatus
                Case TWindSensorStatus.stNoWind
                    Return "No wind"
                Case TWindSensorStatus.stWindy
                    Return "Windy"
                Case TWindSensorStatus.stHiWind
                    Return "Hi Wind"
                Case Else
                    Return "Unknown"
            End Select
        End Get
    End Property
    ''' <summary>
    ''' With weather protection off, the shutter is always allowed. Otherwise only stGood allows it,
    ''' so Unknown and GoToBad both keep it closed, and this read of GetWeatherCondition can also
    ''' reset the go-to-bad counter.
    ''' </summary>
    Public ReadOnly Property AllowOpenShutter() As Boolean
        Get
            ' If Not use Weather protect then retur allow to open shutter
            If UseWeatherProtect = False Then Return True
            Dim Result As Boolean = False
            ' if cloud sensor tell not safe return false
            Result = (GetWeatherCondition = TWeatherCondition.stGood)
            Return Result
        End Get
    End Property

    ''' <summary>
    ''' Reads one key through the Windows GetPrivateProfileStringA call. A missing file, section or
    ''' key returns the default None, and the 256-character buffer caps the value, so a longer entry
    ''' comes back cut short.
    ''' </summary>
    Public Function ReadINI(ByVal Section As String, ByVal Key As String, ByVal File As String) As String
        Dim Value As New StringBuilder(256)
        Dim [Default] As String = "None"
        GetPrivateProfileStringA(Section, Key, [Default], Value, Value.Capacity, File)
        Return Value.ToString
    End Function
    ' Heavy weather Readings
    Private Declare Function GetPrivateProfileStringA Lib "kernel32" (ByVal lpApplicationName As String, _
        ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, _
        ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ' all values read from heavy weather
    ' old name of properties kept
    Public ReadOnly Property HW_OutDorHumidity()
        Get
            Return s_OutDorHumidity
        End Get
    End Property
    Public ReadOnly Property HW_InDorHumidity()
        Get
            Return s_InDorHumidity
        End Get
    End Property
    Public ReadOnly Property HW_DevPoint()
        Get
            Return s_DevPoint
        End Get
    End Property
    Public ReadOnly Property HW_OutdorTemperature()
        Get
            Return s_OutdorTemperature
        End Get
    End Property
    Public ReadOnly Property HW_IndorTemperature()
        Get
            Return s_IndorTemperature
        End Get
    End Property
    Public ReadOnly Property HW_WindSpeed()
        Get
            ' Text form of the latest speed, rebuilt from the raw value on each station refresh;
            ' WindSpeed returns the 20-sample average instead.
            Return s_WindSpeed
        End Get
    End Property
    Public ReadOnly Property HW_WindDirection()
        Get
            Return s_WindDirection
        End Get
    End Property
    Public ReadOnly Property HW_PressureAbsolute()
        Get
            Return s_PressureAbsolute
        End Get
    End Property
    Public ReadOnly Property HW_Rain()
        Get
            ' Rain text, which a RainSensorStatus read may just have replaced from the card input.
            Return s_rain
        End Get
    End Property
    ''' <summary>
    ''' Untyped property returning the averaged speed, not the latest sample; it is -1 before the
    ''' first station refresh.
    ''' </summary>
    Public ReadOnly Property WindSpeed()
        Get
            Return s_WindSpeed_Average
        End Get
    End Property
    Public ReadOnly Property WindDirection()
        Get
            Return s_WindDirection_Average
        End Get
    End Property
    Public ReadOnly Property Hw_Rain_mm_Value() As Double
        Get
            Return s_Rain_mm_Value
        End Get
    End Property
    Public ReadOnly Property Hw_Rain_mm() As String
        Get
            Return s_Rain_mm

        End Get
    End Property
    Public ReadOnly Property SQMVal()
        Get
            ' Stays Unknown after a station refresh when no SQM file was configured, and is Not
            ' Set before any refresh.
            Return s_sqmVal
        End Get
    End Property

    Public ReadOnly Property CloudSensor_Tempereture_Value() As Double
        Get
            ' The offset is subtracted on every read, so a raw 5.0 with an offset of 1.5 returns
            ' 3.5. The raw field is never corrected in place.
            Return s_CloudSensor_Tempereture_Value - My.Settings.Def_Temp_Offset_CloudSensor
        End Get
    End Property
    Public ReadOnly Property WeatherStation_Temperature_In() As Double
        Get
            ' Same correction with the indoor offset. Several station types fill the raw indoor
            ' value from the outdoor column, so the indoor and outdoor results then differ only by
            ' their offsets.
            Return s_WeatherStation_Temperature_In_Value - My.Settings.Def_Temp_Offset_Weather_In
        End Get
    End Property
    Public ReadOnly Property WeatherStation_Temperature_Out() As Double
        Get
            ' A raw 0 left by a failed refresh comes back as minus the outdoor offset.
            Return s_WeatherStation_Temperature_Out_Value - My.Settings.Def_Temp_Offset_Weather_Out
        End Get
    End Property
    ' cloud Sensor
    Public Enum TCloudSensorStatus As Byte
        ''' <summary>
        ''' GetWeatherCondition treats only stClear as good and only stCloudy as bad;
        ''' stPartialCloudy and stUnknown count for neither.
        ''' </summary>
        stUnknown = 0
        stClear = 1
        stPartialCloudy = 2
        stCloudy = 3
    End Enum
    '---------------------------------------------------------
End Class
