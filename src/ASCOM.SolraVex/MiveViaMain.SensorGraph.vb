' Keeps time-stamped histories of the dome card's sensor readings and, when a weather object
' exists, of weather and cloud sensor readings, then shows them as labels and as a ZedGraph chart.
' Each call to InternalSensors_AddPoints appends one point per series at a shared timestamp, trims
' the series, derives a temperature difference and then drives the heating relays.
' InternalSensors_Display and the temperature lookups read the newest point of these same
' PointPairList fields, so they show what the last sampling call stored. The chart is rebuilt from
' the items checked in CheckedListBox_Sel_Graph, whose text must match the names
' InternalSensors_SelList knows.
Imports System.Threading
Imports System.Math
Imports ASCOM.DeviceInterface
Imports ASCOM.Utilities
Imports ASCOM.SolraVex.MiveViaMain
Imports DomeMapPoint
Imports ZedGraph

Partial Public Class MiveViaMain

#Region "START - Graph"

    Private Sub InternalSensors_AddPoints()

        ' Without a card nothing is sampled: no series grows and the relay calls at the end do not
        ' run.
        If MiveViaUSB_cardExists_Top(myDome.card) = False Then
            Exit Sub
        End If

        myDome.CardPowerStatus = myDome.card.ReadPowerSoursceStatus

        Dim dblTime As Double

        ' X values are OLE Automation dates, days held as a Double, which is the form the Date
        ' axis set in InternalSensors_SetGraphProperties reads; one value is shared so every
        ' series of a call lines up in time.
        dblTime = Now.ToOADate

        ' The input is stored as its integer enum value turned into a Double, so the rounding
        ' changes nothing; InternalSensors_Display later turns the value back into a CheckState.
        Me.List_PowerFailure.Add(dblTime, System.Convert.ToDouble(System.Math.Round(CInt(myDome.card.Input_PowerFailure), 2)))
        Me.List_ShutterLinkStrength.Add(dblTime, Math.Round(myDome.card.Multimeter_LinkStrength, 2))

        Me.List_CardBatteryPower.Add(dblTime, Math.Round(myDome.card.Multimeter_PowerSource12V_Battery_Main, 2))
        Me.List_CardInternalPower.Add(dblTime, Math.Round(myDome.card.Multimeter_PowerSource12V_Internal_Main, 2))

        Me.List_ShutterBatteryPower.Add(dblTime, Math.Round(myDome.card.Multimeter_PowerSource12V_Battery_Shutter, 2))
        Me.List_ShutterInternalPower.Add(dblTime, Math.Round(myDome.card.Multimeter_PowerSource12V_Internal_Shutter, 2))

        Me.List_TemperatureInDome.Add(dblTime, Math.Round(myDome.card.Multimeter_Temperature_In, 2))
        Me.List_TemperatureOutSideDome.Add(dblTime, Math.Round(myDome.card.Multimeter_Temperature_Out, 2))

        Me.List_Preassure.Add(dblTime, Math.Round(myDome.card.Multimeter_Preassure, 2))
        Me.List_Humidity.Add(dblTime, Math.Round(myDome.card.Multimeter_Humidity, 2))
        Me.List_TemperatureHumSensor.Add(dblTime, Math.Round(myDome.card.Multimeter_Temperature_HumiditySensor, 2))

        Me.List_ShutterState.Add(dblTime, System.Convert.ToDouble(System.Math.Round(CInt(myDome.card.ShutterState), 2)))
        Me.List_DomeAzimuth.Add(dblTime, Math.Round(myDome.DomeAz, 2))

        ' When m_Weather is Nothing the nine weather series get no point, so they can hold fewer
        ' points and other timestamps than the card series.
        If myDome.m_Weather Is Nothing Then
        Else
            Me.List_Cloud_Sensor_Day_Night.Add(dblTime, myDome.m_Weather.DayNight_SensorStatus)

            ' Sensor status values are rounded to whole numbers, while the temperatures and wind
            ' values below keep two decimals.
            Me.List_Cloud_Sensor_Rain.Add(dblTime, Math.Round(myDome.m_Weather.RainSensorStatus, 0))
            Me.List_Cloud_Sensor_Wind.Add(dblTime, Math.Round(myDome.m_Weather.WindSensorStatus, 0))
            Me.List_Cloud_Sensor_Clouds.Add(dblTime, Math.Round(myDome.m_Weather.CloudSensorStatus, 0))
            Me.List_Cloud_Sensor_Temperature.Add(dblTime, Math.Round(myDome.m_Weather.CloudSensor_Tempereture_Value, 2))

            Me.List_Weather_Station_Wind_Speed.Add(dblTime, Math.Round(myDome.m_Weather.WindSpeed, 2))
            Me.List_Weather_Station_Wind_Direction.Add(dblTime, Math.Round(myDome.m_Weather.WindDirection, 2))

            Me.List_Weather_Station_Temp_In.Add(dblTime, Math.Round(myDome.m_Weather.WeatherStation_Temperature_In, 2))
            Me.List_Weather_Station_Temp_Out.Add(dblTime, Math.Round(myDome.m_Weather.WeatherStation_Temperature_Out, 2))
        End If

        ' RemoveBadValues runs only on these five card climate series, and before the temperature
        ' lookups further down read their last points.
        RemoveBadValues(Me.List_TemperatureInDome)
        RemoveBadValues(Me.List_TemperatureOutSideDome)
        RemoveBadValues(Me.List_TemperatureHumSensor)
        RemoveBadValues(Me.List_Humidity)
        RemoveBadValues(Me.List_Preassure)

        ' ListCut is applied here to every series except List_DeltaT, which gets it after its own
        ' point is added.
        ListCut(Me.List_PowerFailure)
        ListCut(Me.List_ShutterLinkStrength)
        ListCut(Me.List_CardBatteryPower)
        ListCut(Me.List_CardInternalPower)
        ListCut(Me.List_ShutterBatteryPower)
        ListCut(Me.List_ShutterInternalPower)
        ListCut(Me.List_TemperatureInDome)
        ListCut(Me.List_TemperatureOutSideDome)
        ListCut(Me.List_Preassure)
        ListCut(Me.List_Humidity)
        ListCut(Me.List_TemperatureHumSensor)
        ListCut(Me.List_DomeAzimuth)
        ListCut(Me.List_ShutterState)

        ListCut(Me.List_Cloud_Sensor_Day_Night)
        ListCut(Me.List_Cloud_Sensor_Clouds)
        ListCut(Me.List_Cloud_Sensor_Rain)
        ListCut(Me.List_Cloud_Sensor_Wind)
        ListCut(Me.List_Cloud_Sensor_Temperature)

        ListCut(Me.List_Weather_Station_Wind_Speed)
        ListCut(Me.List_Weather_Station_Wind_Direction)
        ListCut(Me.List_Weather_Station_Temp_In)
        ListCut(Me.List_Weather_Station_Temp_Out)
        ' The in-dome minus outside difference stored here is replaced on the next line, so the Y
        ' kept for this timestamp comes from the two thermometers named in settings.
        Me.List_DeltaT.Add(dblTime, GetLastPoint_Y(Me.List_TemperatureInDome) - GetLastPoint_Y(Me.List_TemperatureOutSideDome))

        ' Example: settings naming "Card Temp. In" at 21.6 and "Card Temp. Out" at 14.4 give 22 -
        ' 14 = 8, because each reading is rounded to whole degrees on the way.
        Me.List_DeltaT.Item(Me.List_DeltaT.Count - 1).Y = GetTemperatureFromThrmometerByName(My.Settings.Def_Thermometers_Name_1) - GetTemperatureFromThrmometerByName(My.Settings.Def_Thermometers_Name_2)

        ListCut(Me.List_DeltaT)

        ' Relays are set only after every series, List_DeltaT included, holds the point from this
        ' call. Each call below passes one thermometer with its two relay settings, a threshold
        ' and a direction setting from My.Settings.
        myDome.DomeHeat_SetRelays_On_Delta()

        myDome.DomeHeat_SetRelays(myDome.Thermometers.st_Card_Temp_In, My.Settings.Def_Temp_In_ActiveRelay1, My.Settings.Def_Temp_In_ActiveRelay2, My.Settings.Def_Temp_In_Treshold, My.Settings.Def_Temp_In_Active_If_Biger_Lower)
        myDome.DomeHeat_SetRelays(myDome.Thermometers.st_Card_Temp_Out, My.Settings.Def_Temp_Out_ActiveRelay1, My.Settings.Def_Temp_Out_ActiveRelay2, My.Settings.Def_Temp_Out_Treshold, My.Settings.Def_Temp_Out_Active_If_Biger_Lower)
        myDome.DomeHeat_SetRelays(myDome.Thermometers.st_Card_Temp_Hum, My.Settings.Def_Temp_Hum_ActiveRelay1, My.Settings.Def_Temp_Hum_ActiveRelay2, My.Settings.Def_Temp_Hum_Treshold, My.Settings.Def_Temp_Hum_Active_If_Biger_Lower)
        myDome.DomeHeat_SetRelays(myDome.Thermometers.st_Temp_CloudSensor, My.Settings.Def_Temp_CloudSensor_ActiveRelay1, My.Settings.Def_Temp_CloudSensor_ActiveRelay2, My.Settings.Def_Temp_CloudSensor_Treshold, My.Settings.Def_Temp_CloudSensor_Active_If_Biger_Lower)
        myDome.DomeHeat_SetRelays(myDome.Thermometers.st_Temp_Weather_In, My.Settings.Def_Temp_Weather_In_ActiveRelay1, My.Settings.Def_Temp_Weather_In_ActiveRelay2, My.Settings.Def_Temp_Weather_In_Treshold, My.Settings.Def_Temp_Weather_In_Active_If_Biger_Lower)
        myDome.DomeHeat_SetRelays(myDome.Thermometers.st_Temp_Weather_Out, My.Settings.Def_Temp_Weather_Out_ActiveRelay1, My.Settings.Def_Temp_Weather_Out_ActiveRelay2, My.Settings.Def_Temp_Weather_Out_Treshold, My.Settings.Def_Temp_Weather_Out_Active_If_Biger_Lower)
    End Sub

    ''' <summary>
    ''' Returns the newest point of the series chosen by number: 1 to 3 are card sensors, 4 the
    ''' cloud sensor, 5 and 6 the weather station, 7 the delta series. The value passes through
    ''' Integer, and CInt rounds halves to even, so 21.5 gives 22 and 22.5 also gives 22. Any other
    ''' number leaves the result at 0.
    ''' </summary>
    Function GetTemperatureFromThrmometer(ByVal Thermometer As Byte) As Double

        Dim TempSumInt As Integer = 0

        Select Case Thermometer
            Case 1
                TempSumInt = CInt(GetLastPoint_Y(Me.List_TemperatureInDome))

            Case 2
                TempSumInt = CInt(GetLastPoint_Y(Me.List_TemperatureOutSideDome))

            Case 3
                TempSumInt = CInt(GetLastPoint_Y(Me.List_TemperatureHumSensor))

            Case 5
                TempSumInt = CInt(GetLastPoint_Y(Me.List_Weather_Station_Temp_In))

            Case 6
                TempSumInt = CInt(GetLastPoint_Y(Me.List_Weather_Station_Temp_Out))

            Case 4
                TempSumInt = CInt(GetLastPoint_Y(Me.List_Cloud_Sensor_Temperature))

            Case 7
                TempSumInt = CInt(GetLastPoint_Y(Me.List_DeltaT))

        End Select

        Return TempSumInt

    End Function

    ''' <summary>
    ''' Maps the display names used in settings to the numbers of GetTemperatureFromThrmometer. A
    ''' name matching none of these strings returns 0, which makes that side of the delta computed
    ''' in InternalSensors_AddPoints read as 0.
    ''' </summary>
    Function GetTemperatureFromThrmometerByName(ByVal name As String) As Double

        Dim TempSumInt As Integer = 0

        Select Case name
            Case "Card Temp. In"
                TempSumInt = CInt(GetTemperatureFromThrmometer(1))

            Case "Card Temp. Out"
                TempSumInt = CInt(GetTemperatureFromThrmometer(2))

            Case "Card Temp. Hum."
                TempSumInt = CInt(GetTemperatureFromThrmometer(3))

            Case "Temp. CloudSensor"
                TempSumInt = CInt(GetTemperatureFromThrmometer(4))

            Case "Weather Temp. In"
                TempSumInt = CInt(GetTemperatureFromThrmometer(5))

            Case "Weather Temp. Out"
                TempSumInt = CInt(GetTemperatureFromThrmometer(6))

            Case "Delta temp."
                TempSumInt = CInt(GetTemperatureFromThrmometer(7))

        End Select

        Return TempSumInt

    End Function


    Private Sub InternalSensors_Display()

        ' Any line that throws is skipped and the rest still run. When m_Weather is Nothing
        ' the dew point is left as it was.
        On Error Resume Next

        Dim dblDewP As Double
        ' The length of List_ShutterLinkStrength is the check that sampling has started; i also
        ' indexes List_PowerFailure, which grows in the same call.
        Dim i As Integer = Me.List_ShutterLinkStrength.Count - 1

        'Exit if values are bad at start-up.
        If i = -1 Then Exit Sub

        ' The stored 0, 1 or 2 becomes Unchecked, Checked or Indeterminate, since the enum value
        ' was stored in InternalSensors_AddPoints.
        Me.CheckBox_PowerFailure.CheckState = CInt(Me.List_PowerFailure.Item(i).Y)

        ' These inputs are read from the card itself, not from a stored series, so they can be
        ' newer than the labels below.
        Me.CheckBox_RainSensor.CheckState = myDome.card.Input_RainSensor
        Me.CheckBox_ObservSafe.CheckState = myDome.card.Input_ObservatorySafe
        Me.CheckBox_ScopeAtHome.CheckState = myDome.card.Input_ScopeAtHomeSensor
        Me.CheckBox_FreeInput.CheckState = myDome.card.Input_FreeInputSensor
        Me.CheckBox_CloudSensor.CheckState = myDome.card.Input_CloudSensor

        ' "00.00" pads to at least two integer digits and two decimals, so 5.3 volts shows as
        ' "05.30 V".
        Dim numFormat As String = "00.00"
        Me.Label_ShutterLinkStrength.Text = Format(GetLastPoint_Y(Me.List_ShutterLinkStrength), "000") & " %"
        Me.Label_CardBatteryPower.Text = Format(GetLastPoint_Y(Me.List_CardBatteryPower), numFormat) & " V"
        Me.Label_CardInternalPower.Text = Format(GetLastPoint_Y(Me.List_CardInternalPower), numFormat) & " V"

        Me.Label_ShutterBatteryPower.Text = Format(GetLastPoint_Y(Me.List_ShutterBatteryPower), numFormat) & " V"
        Me.Label_ShutterInternalPower.Text = Format(GetLastPoint_Y(Me.List_ShutterInternalPower), numFormat) & " V"

        Me.Label_Humidity.Text = Format(GetLastPoint_Y(Me.List_Humidity), "000.00") & " %"

        Me.Label_TemperatureInDome.Text = Format(GetLastPoint_Y(Me.List_TemperatureInDome), "00.0") & " °C"
        Me.Label_TemperatureOutsideDome.Text = Format(GetLastPoint_Y(Me.List_TemperatureOutSideDome), "00.0") & " °C"
        Me.Label_TemperatureHumSensor.Text = Format(GetLastPoint_Y(Me.List_TemperatureHumSensor), "00.0") & " °C"

        Me.Label_Preassure.Text = Format(GetLastPoint_Y(Me.List_Preassure), "0000.0") & " Hp"

        If myDome.m_Weather IsNot Nothing Then
            ' The dew point is worked out from the card's outside-dome temperature and humidity
            ' series, not from weather station values.
            dblDewP = myDome.m_Weather.Dew_Point(GetLastPoint_Y(Me.List_TemperatureOutSideDome), GetLastPoint_Y(Me.List_Humidity))
            Me.Label_DewPoint.Text = Format(dblDewP, "00.00") & " °C"
        End If

        ' m_Weather is read only when it exists and the card rain input is not checked.
        If myDome.card.Input_RainSensor = CheckState.Checked OrElse (myDome.m_Weather IsNot Nothing AndAlso myDome.m_Weather.RainSensorStatus = Weather.TRainSensorStatus.stRaining) Then
            Me.PictureBox_Rain.Visible = True
        Else
            Me.PictureBox_Rain.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Returns the series object itself, not a copy. A name with no matching case returns the empty
    ''' list created above, so its curve has no points.
    ''' </summary>
    Private Function InternalSensors_SelList(ByVal name As String) As PointPairList
        ' select data to display

        Dim newList As New PointPairList

        Select Case name
            Case "Power Failure"
                newList = Me.List_PowerFailure

            Case "Shutter Link Strength"
                newList = Me.List_ShutterLinkStrength

            Case "Humidity"
                newList = Me.List_Humidity

            Case "Preassure"
                newList = Me.List_Preassure

            Case "Temperature In Dome"
                newList = Me.List_TemperatureInDome

            Case "Temperature Outside Dome"
                newList = Me.List_TemperatureOutSideDome

            Case "Delta Temperature"
                newList = Me.List_DeltaT

            Case "Temperature Hum. Sensor"
                newList = Me.List_TemperatureHumSensor

            Case "Shutter Battery Power"
                newList = Me.List_ShutterBatteryPower

            Case "Shutter Internal Power"
                newList = Me.List_ShutterInternalPower

            Case "Card Battery Power"
                newList = Me.List_CardBatteryPower

            Case "Card Internal Power"
                newList = Me.List_CardInternalPower

            Case "Dome Azimuth"
                newList = Me.List_DomeAzimuth

            Case "Shutter State"
                newList = Me.List_ShutterState

            Case "Cloud Sensor Day/Night"
                newList = Me.List_Cloud_Sensor_Day_Night

            Case "Cloud Sensor Clouds"
                newList = Me.List_Cloud_Sensor_Clouds

            Case "Cloud Sensor Rain"
                newList = Me.List_Cloud_Sensor_Rain

            Case "Cloud Sensor Wind"
                newList = Me.List_Cloud_Sensor_Wind

            Case "Cloud Sensor Temperature"
                newList = Me.List_Cloud_Sensor_Temperature

            Case "Weather Station Wind Speed"
                newList = Me.List_Weather_Station_Wind_Speed

            Case "Weather Station Wind Direction"
                newList = Me.List_Weather_Station_Wind_Direction

            Case "Weather Station Temperature IN"
                newList = Me.List_Weather_Station_Temp_In

            Case "Weather Station Temperature OUT"
                newList = Me.List_Weather_Station_Temp_Out

        End Select

        Return newList

    End Function

    ''' <summary>
    ''' ColorNumber has no declared type; values outside 1 to 11 match no case and the function
    ''' returns the default Color value. InternalSensors_SelectGraph keeps its argument within 1 to
    ''' 11.
    ''' </summary>
    Private Function NumToColor(ByVal ColorNumber) As Color

        Select Case ColorNumber
            Case 1 : Return System.Drawing.Color.Blue
            Case 2 : Return System.Drawing.Color.Green
            Case 3 : Return System.Drawing.Color.Red
            Case 4 : Return System.Drawing.Color.RosyBrown
            Case 5 : Return System.Drawing.Color.Silver
            Case 6 : Return System.Drawing.Color.MediumBlue
            Case 7 : Return System.Drawing.Color.RoyalBlue
            Case 8 : Return System.Drawing.Color.SeaGreen
            Case 9 : Return System.Drawing.Color.Salmon
            Case 10 : Return System.Drawing.Color.Linen
            Case 11 : Return System.Drawing.Color.Indigo

        End Select

    End Function

    ''' <summary>
    ''' Rebuilds every curve in checked order. Each item's text is both the curve label and the key
    ''' passed to InternalSensors_SelList, so the list box items must be spelled exactly as its Case
    ''' strings.
    ''' </summary>
    Private Sub InternalSensors_SelectGraph()
        ' Select data to be displayed.
        Me.Zgc.GraphPane.CurveList.Clear()
        Dim ColorNum As Integer = 1

        For Each obj As Object In Me.CheckedListBox_Sel_Graph.CheckedItems
            Dim temp As String = obj.ToString
            ' Cycles through 1 to 11: the eleventh checked item gets 11 and the twelfth gets (12 -
            ' 1) Mod 11 + 1 = 1, reusing the first color and symbol.
            Dim n As Integer = (ColorNum - 1) Mod 11 + 1

            ' The symbol is the SymbolType whose enum value equals n.
            Me.Zgc.GraphPane.AddCurve(temp, InternalSensors_SelList(temp), NumToColor(n), CType(n, SymbolType))
            ColorNum += 1

        Next

        ' Refresh only repaints; axis ranges are refitted by the callers' AxisChange.
        Me.Zgc.Refresh()
    End Sub
    ' Graph END

    Private Sub InternalSensors_SetGraphProperties()

        ' The Y axis title is "V" whichever series are chosen, including temperatures and
        ' humidity.
        Me.Zgc.GraphPane.Title.Text = "Internal Sensors Monitor"
        Me.Zgc.GraphPane.XAxis.Title.Text = "Time"
        Me.Zgc.GraphPane.YAxis.Title.Text = "V"
        ' With a Date axis the X values, the OLE Automation dates written in
        ' InternalSensors_AddPoints, are shown as date and time.
        Me.Zgc.GraphPane.XAxis.Type = AxisType.Date

        ' Clearing removes every curve, so InternalSensors_SelectGraph has to run after this
        ' method to put the checked ones back.
        Me.Zgc.GraphPane.CurveList.Clear()
        Me.Zgc.GraphPane.CurveList.Clear()

        Me.Zgc.IsShowPointValues = True
        Dim GridColor = Color.LightGray
        Me.Zgc.GraphPane.XAxis.MajorTic.Color = GridColor
        Me.Zgc.GraphPane.XAxis.MinorTic.Color = GridColor

        Me.Zgc.GraphPane.YAxis.MajorTic.Color = GridColor
        Me.Zgc.GraphPane.YAxis.MinorTic.Color = GridColor

        Me.Zgc.GraphPane.Border.Color = GridColor
        Me.Zgc.GraphPane.Chart.Border.Color = GridColor

        ' AxisChange recalculates the axis ranges from the curves present at this moment.
        Me.Zgc.AxisChange()

    End Sub

    ''' <summary>
    ''' Refits the axis ranges to the points present now, then repaints, without changing which
    ''' curves are shown.
    ''' </summary>
    Private Sub InternalSensors_DisplayNewData()

        Me.Zgc.AxisChange()
        Me.Zgc.Refresh()

    End Sub

    ''' <summary>
    ''' The order matters: setting properties clears the curves, InternalSensors_SelectGraph adds
    ''' the checked ones again, then the axes are refitted and the chart redrawn.
    ''' </summary>
    Private Sub CheckedListBox_Sel_Graph_SelectedValueChanged(sender As Object, e As EventArgs) Handles CheckedListBox_Sel_Graph.SelectedValueChanged
        InternalSensors_SetGraphProperties()
        InternalSensors_SelectGraph()
        Me.Zgc.AxisChange()
        Me.Zgc.Refresh()
    End Sub

    Private Sub CheckedListBox_Sel_Graph_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles CheckedListBox_Sel_Graph.ItemCheck
        ' CheckedItems is updated only after this event, so the rebuild is deferred.
        Me.BeginInvoke(New MethodInvoker(Sub() CheckedListBox_Sel_Graph_SelectedValueChanged(sender, EventArgs.Empty)))
    End Sub

#End Region


    ''' <summary>
    ''' Shows the shutter counters and position read directly from the card, not from any stored
    ''' series; with no card the labels keep their last text.
    ''' </summary>
    Private Sub ShutterCounters_Display()

        If MiveViaUSB_cardExists_Top(myDome.card) = False Then
            Exit Sub
        End If

        Me.Label_Shutter_1_Counter_Value.Text = CStr(myDome.card.Shutter_1_Counter)
        Me.Label_Shutter_2_Counter_Value.Text = CStr(myDome.card.Shutter_2_Counter)

        Me.Label_Shutter_1_Counter_MaxValue.Text = CStr(myDome.card.Shutter_1_Counter_MaxValue)
        Me.Label_Shutter_2_Counter_MaxValue.Text = CStr(myDome.card.Shutter_2_Counter_MaxValue)

        ' Math.Round with zero digits rounds halves to even, so 12.5 degrees shows as "12°" and
        ' 13.5 as "14°".
        Me.Label_Shutter_Position_In_Degree.Text = CStr(Math.Round(myDome.card.Shutter_1_Degrees_Position, 0)) & "°"

    End Sub

End Class
