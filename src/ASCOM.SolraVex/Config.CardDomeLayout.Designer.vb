Partial Class Config
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()

        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Config))

        Me.Def_Card_NegHomeSensor.UseVisualStyleBackColor = True
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label110.Location = New System.Drawing.Point(215, 116)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(24, 13)
        Me.Label110.TabIndex = 31
        Me.Label110.Text = "clk"
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label145.Location = New System.Drawing.Point(215, 161)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(15, 13)
        Me.Label145.TabIndex = 31
        Me.Label145.Text = "V"
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label148.Location = New System.Drawing.Point(215, 329)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(13, 13)
        Me.Label148.TabIndex = 31
        Me.Label148.Text = "s"
        '
        'Def_DomeAzCounter_Min
        '
        Me.Def_DomeAzCounter_Min.Location = New System.Drawing.Point(159, 135)
        Me.Def_DomeAzCounter_Min.Name = "Def_DomeAzCounter_Min"
        Me.Def_DomeAzCounter_Min.Size = New System.Drawing.Size(50, 20)
        Me.Def_DomeAzCounter_Min.TabIndex = 27
        Me.Def_DomeAzCounter_Min.Text = "-16000"
        Me.Def_DomeAzCounter_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_DomeAzCounter_Min, "Min value of MiveVia USB Card Az counter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "use -9000 for 1.0,  1.1 and 1.2 card" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "use -16000 for" & _
                                   " 2.0 card" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Set this value to 0 to disable this function for 2.0 card only" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Def_DomeAzCounter_Max
        '
        Me.Def_DomeAzCounter_Max.Location = New System.Drawing.Point(159, 113)
        Me.Def_DomeAzCounter_Max.Name = "Def_DomeAzCounter_Max"
        Me.Def_DomeAzCounter_Max.Size = New System.Drawing.Size(50, 20)
        Me.Def_DomeAzCounter_Max.TabIndex = 27
        Me.Def_DomeAzCounter_Max.Text = "16000"
        Me.Def_DomeAzCounter_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_DomeAzCounter_Max, "Max value of MiveVia USB Card Az counter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "use 9000 for 1.0,  1.1 and 1.2 card" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "use 16000 for " & _
                                   "2.0 card" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Set this value to 0 to disable this function for 2.0 card only")
        '
        'Def_Low_Battery_Treshold_Shutter
        '
        Me.Def_Low_Battery_Treshold_Shutter.Location = New System.Drawing.Point(159, 158)
        Me.Def_Low_Battery_Treshold_Shutter.Name = "Def_Low_Battery_Treshold_Shutter"
        Me.Def_Low_Battery_Treshold_Shutter.Size = New System.Drawing.Size(50, 20)
        Me.Def_Low_Battery_Treshold_Shutter.TabIndex = 29
        Me.Def_Low_Battery_Treshold_Shutter.Text = "0"
        Me.Def_Low_Battery_Treshold_Shutter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_Low_Battery_Treshold_Shutter, "Value = 0 disable shutter auto close on low battery ")
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Location = New System.Drawing.Point(5, 161)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(144, 13)
        Me.Label144.TabIndex = 30
        Me.Label144.Text = "Low Shutter Battery Treshold"
        '
        'Def_SensorsLoopTime
        '
        Me.Def_SensorsLoopTime.Location = New System.Drawing.Point(159, 326)
        Me.Def_SensorsLoopTime.Name = "Def_SensorsLoopTime"
        Me.Def_SensorsLoopTime.Size = New System.Drawing.Size(50, 20)
        Me.Def_SensorsLoopTime.TabIndex = 29
        Me.Def_SensorsLoopTime.Text = "5"
        Me.Def_SensorsLoopTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_SensorsLoopTime, "Frequency of check card inputs")
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Location = New System.Drawing.Point(5, 294)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(112, 26)
        Me.Label155.TabIndex = 30
        Me.Label155.Text = "Max Fail Signal Count " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "before shutter close"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Location = New System.Drawing.Point(5, 331)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(123, 13)
        Me.Label147.TabIndex = 30
        Me.Label147.Text = "Card Sensors Loop Time"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(5, 138)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(109, 13)
        Me.Label127.TabIndex = 28
        Me.Label127.Text = "Az Counter Min Value"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(5, 116)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(112, 13)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "Az Counter Max Value"
        '
        'Def_Card_Name
        '
        Me.Def_Card_Name.FormattingEnabled = True
        Me.Def_Card_Name.Items.AddRange(New Object() {"Simulator", "MiveViaUSB v1.0", "MiveViaUSB v1.1", "MiveViaUSB v1.2", "MiveViaUSB v2.0"})
        Me.Def_Card_Name.Location = New System.Drawing.Point(69, 21)
        Me.Def_Card_Name.Name = "Def_Card_Name"
        Me.Def_Card_Name.Size = New System.Drawing.Size(140, 21)
        Me.Def_Card_Name.TabIndex = 26
        Me.Def_Card_Name.Text = "Simulator"
        Me.ToolTip1.SetToolTip(Me.Def_Card_Name, "Select Io Card")
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(7, 23)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(56, 13)
        Me.Label56.TabIndex = 25
        Me.Label56.Text = "Card Type"
        '
        'Def_Card_USBdress
        '
        Me.Def_Card_USBdress.Location = New System.Drawing.Point(159, 45)
        Me.Def_Card_USBdress.Name = "Def_Card_USBdress"
        Me.Def_Card_USBdress.Size = New System.Drawing.Size(50, 20)
        Me.Def_Card_USBdress.TabIndex = 20
        Me.Def_Card_USBdress.Text = "0"
        Me.Def_Card_USBdress.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_Card_USBdress, "Card USB Port Number - for future use")
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(5, 48)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(89, 13)
        Me.Label46.TabIndex = 21
        Me.Label46.Text = "USB Card Adress"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label125.Location = New System.Drawing.Point(215, 93)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(22, 13)
        Me.Label125.TabIndex = 19
        Me.Label125.Text = "ms"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label44.Location = New System.Drawing.Point(215, 71)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(22, 13)
        Me.Label44.TabIndex = 19
        Me.Label44.Text = "ms"
        '
        'Def_DebounceTime_Sensors
        '
        Me.Def_DebounceTime_Sensors.Location = New System.Drawing.Point(159, 90)
        Me.Def_DebounceTime_Sensors.Name = "Def_DebounceTime_Sensors"
        Me.Def_DebounceTime_Sensors.Size = New System.Drawing.Size(50, 20)
        Me.Def_DebounceTime_Sensors.TabIndex = 17
        Me.Def_DebounceTime_Sensors.Text = "30"
        Me.Def_DebounceTime_Sensors.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_DebounceTime_Sensors, "Shutter sensors debounce time")
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(5, 93)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(124, 13)
        Me.Label124.TabIndex = 18
        Me.Label124.Text = "Sensors Debounce Time"
        '
        'Def_DebounceTime_Counter
        '
        Me.Def_DebounceTime_Counter.Location = New System.Drawing.Point(159, 68)
        Me.Def_DebounceTime_Counter.Name = "Def_DebounceTime_Counter"
        Me.Def_DebounceTime_Counter.Size = New System.Drawing.Size(50, 20)
        Me.Def_DebounceTime_Counter.TabIndex = 17
        Me.Def_DebounceTime_Counter.Text = "2"
        Me.Def_DebounceTime_Counter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_DebounceTime_Counter, "Encoder debounce time")
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(5, 71)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(120, 13)
        Me.Label45.TabIndex = 18
        Me.Label45.Text = "Counter DebounceTime"
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label163.Location = New System.Drawing.Point(373, 46)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(20, 13)
        Me.Label163.TabIndex = 90
        Me.Label163.Text = "°C"
        '
        'Def_Temp_Offset_Out
        '
        Me.Def_Temp_Offset_Out.Location = New System.Drawing.Point(366, 87)
        Me.Def_Temp_Offset_Out.Name = "Def_Temp_Offset_Out"
        Me.Def_Temp_Offset_Out.Size = New System.Drawing.Size(27, 20)
        Me.Def_Temp_Offset_Out.TabIndex = 89
        Me.Def_Temp_Offset_Out.Text = "0"
        Me.Def_Temp_Offset_Out.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_Temp_Offset_Out, "Temperature offset for calibrating Thermometer OUT")
        '
        'Def_Temp_Offset_Humidity
        '
        Me.Def_Temp_Offset_Humidity.Location = New System.Drawing.Point(366, 113)
        Me.Def_Temp_Offset_Humidity.Name = "Def_Temp_Offset_Humidity"
        Me.Def_Temp_Offset_Humidity.Size = New System.Drawing.Size(27, 20)
        Me.Def_Temp_Offset_Humidity.TabIndex = 88
        Me.Def_Temp_Offset_Humidity.Text = "0"
        Me.Def_Temp_Offset_Humidity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_Temp_Offset_Humidity, "Temperature offset for calibrating Humidity Sensor ")
        '
        'Def_Temp_Offset_In
        '
        Me.Def_Temp_Offset_In.Location = New System.Drawing.Point(366, 62)
        Me.Def_Temp_Offset_In.Name = "Def_Temp_Offset_In"
        Me.Def_Temp_Offset_In.Size = New System.Drawing.Size(27, 20)
        Me.Def_Temp_Offset_In.TabIndex = 87
        Me.Def_Temp_Offset_In.Text = "0"
        Me.Def_Temp_Offset_In.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_Temp_Offset_In, "Temperature offset for calibrating Thermometer IN")
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Location = New System.Drawing.Point(319, 14)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(74, 26)
        Me.Label162.TabIndex = 85
        Me.Label162.Text = "Thermometers" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Offset"
        Me.Label162.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label154.Location = New System.Drawing.Point(113, 18)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(20, 13)
        Me.Label154.TabIndex = 31
        Me.Label154.Text = "°C"
        '
        'Def_Thermometers_Delta_Temp
        '
        Me.Def_Thermometers_Delta_Temp.Location = New System.Drawing.Point(76, 16)
        Me.Def_Thermometers_Delta_Temp.Name = "Def_Thermometers_Delta_Temp"
        Me.Def_Thermometers_Delta_Temp.Size = New System.Drawing.Size(31, 20)
        Me.Def_Thermometers_Delta_Temp.TabIndex = 29
        Me.Def_Thermometers_Delta_Temp.Text = "0"
        Me.Def_Thermometers_Delta_Temp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_Thermometers_Delta_Temp, "Set value >0 for fan control " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or <0 for heater" & _
                    " control" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Set value to 0 (zero) for turn off this option" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DeltaT = LastTempIn - LastTempOut")
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(6, 16)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(61, 13)
        Me.Label153.TabIndex = 30
        Me.Label153.Text = "Delta temp."
        '
        'GroupBox_Shutter_Auto_Close
        '
        Me.GroupBox_Shutter_Auto_Close.Controls.Add(Me.Def_Use_Card_PCLink_Sensor)
        Me.GroupBox_Shutter_Auto_Close.Controls.Add(Me.Def_Use_Card_Cloud_Sensor)
        Me.GroupBox_Shutter_Auto_Close.Controls.Add(Me.Def_Use_Card_Rain_Sensor)
        Me.GroupBox_Shutter_Auto_Close.Controls.Add(Me.Def_Use_Bad_Weather)
        Me.GroupBox_Shutter_Auto_Close.Controls.Add(Me.Def_Use_Low_Shutter_Battery_Treshold)
        Me.GroupBox_Shutter_Auto_Close.Controls.Add(Me.Def_Use_Low_Dome_Battery_Treshold)
        Me.GroupBox_Shutter_Auto_Close.Controls.Add(Me.Def_Use_Card_NoPower_Sensor)
        Me.GroupBox_Shutter_Auto_Close.Controls.Add(Me.Def_Use_Card_FreeInput_Sensor)
        Me.GroupBox_Shutter_Auto_Close.Location = New System.Drawing.Point(262, 7)
        Me.GroupBox_Shutter_Auto_Close.Name = "GroupBox_Shutter_Auto_Close"
        Me.GroupBox_Shutter_Auto_Close.Size = New System.Drawing.Size(155, 157)
        Me.GroupBox_Shutter_Auto_Close.TabIndex = 79
        Me.GroupBox_Shutter_Auto_Close.TabStop = False
        Me.GroupBox_Shutter_Auto_Close.Text = "Auto Close Shutter on signal"
        Me.ToolTip1.SetToolTip(Me.GroupBox_Shutter_Auto_Close, "This function works with 2.0 card only ")
        '
        'Def_Use_Card_PCLink_Sensor
        '
        Me.Def_Use_Card_PCLink_Sensor.AutoSize = True
        Me.Def_Use_Card_PCLink_Sensor.Location = New System.Drawing.Point(6, 135)
        Me.Def_Use_Card_PCLink_Sensor.Name = "Def_Use_Card_PCLink_Sensor"
        Me.Def_Use_Card_PCLink_Sensor.Size = New System.Drawing.Size(63, 17)
        Me.Def_Use_Card_PCLink_Sensor.TabIndex = 80
        Me.Def_Use_Card_PCLink_Sensor.Text = "PC Link"
        Me.ToolTip1.SetToolTip(Me.Def_Use_Card_PCLink_Sensor, "Select this option to close shutter on bad weather signal from weather station")
        Me.Def_Use_Card_PCLink_Sensor.UseVisualStyleBackColor = True
        '
        'Def_Use_Card_Cloud_Sensor
        '
        Me.Def_Use_Card_Cloud_Sensor.AutoSize = True
        Me.Def_Use_Card_Cloud_Sensor.Location = New System.Drawing.Point(6, 20)
        Me.Def_Use_Card_Cloud_Sensor.Name = "Def_Use_Card_Cloud_Sensor"
        Me.Def_Use_Card_Cloud_Sensor.Size = New System.Drawing.Size(89, 17)
        Me.Def_Use_Card_Cloud_Sensor.TabIndex = 79
        Me.Def_Use_Card_Cloud_Sensor.Text = "Cloud Sensor"
        Me.ToolTip1.SetToolTip(Me.Def_Use_Card_Cloud_Sensor, "Select option to close shutter on Cloud Sensor ")
        Me.Def_Use_Card_Cloud_Sensor.UseVisualStyleBackColor = True
        '
        'Def_Use_Card_Rain_Sensor
        '
        Me.Def_Use_Card_Rain_Sensor.AutoSize = True
        Me.Def_Use_Card_Rain_Sensor.Location = New System.Drawing.Point(6, 37)
        Me.Def_Use_Card_Rain_Sensor.Name = "Def_Use_Card_Rain_Sensor"
        Me.Def_Use_Card_Rain_Sensor.Size = New System.Drawing.Size(84, 17)
        Me.Def_Use_Card_Rain_Sensor.TabIndex = 78
        Me.Def_Use_Card_Rain_Sensor.Text = "Rain Sensor"
        Me.ToolTip1.SetToolTip(Me.Def_Use_Card_Rain_Sensor, "Select option to close shutter on Rain Sensor")
        Me.Def_Use_Card_Rain_Sensor.UseVisualStyleBackColor = True
        '
        'Def_Use_Bad_Weather
        '
        Me.Def_Use_Bad_Weather.AutoSize = True
        Me.Def_Use_Bad_Weather.Location = New System.Drawing.Point(6, 119)
        Me.Def_Use_Bad_Weather.Name = "Def_Use_Bad_Weather"
        Me.Def_Use_Bad_Weather.Size = New System.Drawing.Size(89, 17)
        Me.Def_Use_Bad_Weather.TabIndex = 78
        Me.Def_Use_Bad_Weather.Text = "Bad Weather"
        Me.ToolTip1.SetToolTip(Me.Def_Use_Bad_Weather, "Select this option to close shutter on bad weather signal from weather station")
        Me.Def_Use_Bad_Weather.UseVisualStyleBackColor = True
        '
        'Def_Use_Low_Shutter_Battery_Treshold
        '
        Me.Def_Use_Low_Shutter_Battery_Treshold.AutoSize = True
        Me.Def_Use_Low_Shutter_Battery_Treshold.Location = New System.Drawing.Point(6, 103)
        Me.Def_Use_Low_Shutter_Battery_Treshold.Name = "Def_Use_Low_Shutter_Battery_Treshold"
        Me.Def_Use_Low_Shutter_Battery_Treshold.Size = New System.Drawing.Size(119, 17)
        Me.Def_Use_Low_Shutter_Battery_Treshold.TabIndex = 78
        Me.Def_Use_Low_Shutter_Battery_Treshold.Text = "Low Shutter Battery"
        Me.ToolTip1.SetToolTip(Me.Def_Use_Low_Shutter_Battery_Treshold, "Select this option to close shutter on Low Shutter Battery Treshold")
        Me.Def_Use_Low_Shutter_Battery_Treshold.UseVisualStyleBackColor = True
        '
        'Def_Use_Low_Dome_Battery_Treshold
        '
        Me.Def_Use_Low_Dome_Battery_Treshold.AutoSize = True
        Me.Def_Use_Low_Dome_Battery_Treshold.Location = New System.Drawing.Point(6, 87)
        Me.Def_Use_Low_Dome_Battery_Treshold.Name = "Def_Use_Low_Dome_Battery_Treshold"
        Me.Def_Use_Low_Dome_Battery_Treshold.Size = New System.Drawing.Size(113, 17)
        Me.Def_Use_Low_Dome_Battery_Treshold.TabIndex = 78
        Me.Def_Use_Low_Dome_Battery_Treshold.Text = "Low Dome Battery"
        Me.ToolTip1.SetToolTip(Me.Def_Use_Low_Dome_Battery_Treshold, "Select this option to close shutter on Low Dome Battery Treshold")
        Me.Def_Use_Low_Dome_Battery_Treshold.UseVisualStyleBackColor = True
        '
        'Def_Use_Card_NoPower_Sensor
        '
        Me.Def_Use_Card_NoPower_Sensor.AutoSize = True
        Me.Def_Use_Card_NoPower_Sensor.Location = New System.Drawing.Point(6, 71)
        Me.Def_Use_Card_NoPower_Sensor.Name = "Def_Use_Card_NoPower_Sensor"
        Me.Def_Use_Card_NoPower_Sensor.Size = New System.Drawing.Size(73, 17)
        Me.Def_Use_Card_NoPower_Sensor.TabIndex = 78
        Me.Def_Use_Card_NoPower_Sensor.Text = "No Power"
        Me.ToolTip1.SetToolTip(Me.Def_Use_Card_NoPower_Sensor, "Select option to close shutter on No Power Input ")
        Me.Def_Use_Card_NoPower_Sensor.UseVisualStyleBackColor = True
        '
        'Def_Use_Card_FreeInput_Sensor
        '
        Me.Def_Use_Card_FreeInput_Sensor.AutoSize = True
        Me.Def_Use_Card_FreeInput_Sensor.Location = New System.Drawing.Point(6, 54)
        Me.Def_Use_Card_FreeInput_Sensor.Name = "Def_Use_Card_FreeInput_Sensor"
        Me.Def_Use_Card_FreeInput_Sensor.Size = New System.Drawing.Size(74, 17)
        Me.Def_Use_Card_FreeInput_Sensor.TabIndex = 78
        Me.Def_Use_Card_FreeInput_Sensor.Text = "Free Input"
        Me.ToolTip1.SetToolTip(Me.Def_Use_Card_FreeInput_Sensor, "Select option to close shutter on Free Input ")
        Me.Def_Use_Card_FreeInput_Sensor.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Dome)
        Me.TabControl1.Controls.Add(Me.CardConfiguration)
        Me.TabControl1.Controls.Add(Me.Program)
        Me.TabControl1.Controls.Add(Me.Telescope)
        Me.TabControl1.Controls.Add(Me.Weather)
        Me.TabControl1.Controls.Add(Me.Relays)
        Me.TabControl1.Controls.Add(Me.Sensors)
        Me.TabControl1.Controls.Add(Me.DomeHeat)
        Me.HelpProvider1.SetHelpKeyword(Me.TabControl1, "450")
        Me.HelpProvider1.SetHelpNavigator(Me.TabControl1, System.Windows.Forms.HelpNavigator.TopicId)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.HelpProvider1.SetShowHelp(Me.TabControl1, True)
        Me.TabControl1.Size = New System.Drawing.Size(430, 439)
        Me.TabControl1.TabIndex = 68
        '
        'Dome
        '
        Me.Dome.BackColor = System.Drawing.Color.Transparent
        Me.Dome.Controls.Add(Me.GroupBox4)
        Me.Dome.Controls.Add(Me.GroupBox_DomeRotate)
        Me.Dome.Controls.Add(Me.GroupBox_MovmentDelays)
        Me.Dome.Controls.Add(Me.GroupBox_DomeGeometry)
        Me.Dome.Controls.Add(Me.GroupBox_DomeMechanics)
        Me.Dome.Controls.Add(Me.GroupBox_SensorsPosition)
        Me.HelpProvider1.SetHelpKeyword(Me.Dome, "450")
        Me.HelpProvider1.SetHelpNavigator(Me.Dome, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Dome.Location = New System.Drawing.Point(4, 22)
        Me.Dome.Name = "Dome"
        Me.Dome.Padding = New System.Windows.Forms.Padding(3)
        Me.HelpProvider1.SetShowHelp(Me.Dome, True)
        Me.Dome.Size = New System.Drawing.Size(422, 413)
        Me.Dome.TabIndex = 0
        Me.Dome.Text = "Dome"
        Me.Dome.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Button_Def_Rotate_Range_To)
        Me.GroupBox4.Controls.Add(Me.Label107)
        Me.GroupBox4.Controls.Add(Me.Label105)
        Me.GroupBox4.Controls.Add(Me.Def_Rotate_Range_To)
        Me.GroupBox4.Controls.Add(Me.Def_Max_Derotate_Angle)
        Me.GroupBox4.Controls.Add(Me.Label109)
        Me.GroupBox4.Controls.Add(Me.Label106)
        Me.GroupBox4.Controls.Add(Me.Def_Rotate_Range_From)
        Me.GroupBox4.Controls.Add(Me.Button_Def_Rotate_Range_From)
        Me.GroupBox4.Controls.Add(Me.Label103)
        Me.GroupBox4.Controls.Add(Me.Label104)
        Me.GroupBox4.Location = New System.Drawing.Point(253, 272)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(157, 94)
        Me.GroupBox4.TabIndex = 73
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Rotate Limits"
        Me.ToolTip1.SetToolTip(Me.GroupBox4, resources.GetString("GroupBox4.ToolTip"))
        '
        'Button_Def_Rotate_Range_To
        '
        Me.Button_Def_Rotate_Range_To.BackgroundImage = My.Resources.Resources.ArrowRight
        Me.Button_Def_Rotate_Range_To.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Def_Rotate_Range_To.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Def_Rotate_Range_To.Location = New System.Drawing.Point(62, 39)
        Me.Button_Def_Rotate_Range_To.Margin = New System.Windows.Forms.Padding(5)
        Me.Button_Def_Rotate_Range_To.Name = "Button_Def_Rotate_Range_To"
        Me.Button_Def_Rotate_Range_To.Size = New System.Drawing.Size(16, 16)
        Me.Button_Def_Rotate_Range_To.TabIndex = 86
        Me.Button_Def_Rotate_Range_To.UseVisualStyleBackColor = True
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(7, 41)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(20, 13)
        Me.Label105.TabIndex = 37
        Me.Label105.Text = "To"
        '
        'Def_Rotate_Range_To
        '
        Me.HelpProvider1.SetHelpKeyword(Me.Def_Rotate_Range_To, "530")
        Me.HelpProvider1.SetHelpNavigator(Me.Def_Rotate_Range_To, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Def_Rotate_Range_To.Location = New System.Drawing.Point(103, 38)
        Me.Def_Rotate_Range_To.Name = "Def_Rotate_Range_To"
        Me.HelpProvider1.SetShowHelp(Me.Def_Rotate_Range_To, True)
        Me.Def_Rotate_Range_To.Size = New System.Drawing.Size(34, 20)
        Me.Def_Rotate_Range_To.TabIndex = 35
        Me.Def_Rotate_Range_To.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Def_Rotate_Range_To, "Max dome rotation azimuth value")
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label106.Location = New System.Drawing.Point(140, 41)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(12, 13)
        Me.Label106.TabIndex = 36
        Me.Label106.Text = "°"
        '
        'Def_Rotate_Range_From
        '
        Me.HelpProvider1.SetHelpKeyword(Me.Def_Rotate_Range_From, "530")
        Me.HelpProvider1.SetHelpNavigator(Me.Def_Rotate_Range_From, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Def_Rotate_Range_From.Location = New System.Drawing.Point(103, 16)
        Me.Def_Rotate_Range_From.Name = "Def_Rotate_Range_From"
        Me.HelpProvider1.SetShowHelp(Me.Def_Rotate_Range_From, True)
        Me.Def_Rotate_Range_From.Size = New System.Drawing.Size(34, 20)
        Me.Def_Rotate_Range_From.TabIndex = 32
        Me.Def_Rotate_Range_From.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Def_Rotate_Range_From, "Min dome rotation azimuth value")
        '
        'Button_Def_Rotate_Range_From
        '
        Me.Button_Def_Rotate_Range_From.BackgroundImage = My.Resources.Resources.ArrowRight
        Me.Button_Def_Rotate_Range_From.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Def_Rotate_Range_From.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Def_Rotate_Range_From.Location = New System.Drawing.Point(62, 17)
        Me.Button_Def_Rotate_Range_From.Margin = New System.Windows.Forms.Padding(5)
        Me.Button_Def_Rotate_Range_From.Name = "Button_Def_Rotate_Range_From"
        Me.Button_Def_Rotate_Range_From.Size = New System.Drawing.Size(16, 16)
        Me.Button_Def_Rotate_Range_From.TabIndex = 87
        Me.Button_Def_Rotate_Range_From.UseVisualStyleBackColor = True
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(7, 19)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(30, 13)
        Me.Label103.TabIndex = 34
        Me.Label103.Text = "From"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label104.Location = New System.Drawing.Point(140, 19)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(12, 13)
        Me.Label104.TabIndex = 33
        Me.Label104.Text = "°"
        '
        'GroupBox_DomeRotate
        '
        Me.GroupBox_DomeRotate.Controls.Add(Me.Label108)
        Me.GroupBox_DomeRotate.Controls.Add(Me.DomeWay_Counter)
        Me.GroupBox_DomeRotate.Controls.Add(Me.Label87)
        Me.GroupBox_DomeRotate.Controls.Add(Me.Def_DomeInertia)
        Me.GroupBox_DomeRotate.Controls.Add(Me.Label88)
        Me.GroupBox_DomeRotate.Controls.Add(Me.Label86)
        Me.GroupBox_DomeRotate.Controls.Add(Me.Label82)
        Me.GroupBox_DomeRotate.Controls.Add(Me.Def_Rotate_TimeCheck)
        Me.GroupBox_DomeRotate.Controls.Add(Me.Label83)
        Me.GroupBox_DomeRotate.Controls.Add(Me.Label89)
        Me.GroupBox_DomeRotate.Controls.Add(Me.Def_RotateMinDelta)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox_DomeRotate, "780")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox_DomeRotate, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GroupBox_DomeRotate.Location = New System.Drawing.Point(253, 113)
        Me.GroupBox_DomeRotate.Name = "GroupBox_DomeRotate"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox_DomeRotate, True)
        Me.GroupBox_DomeRotate.Size = New System.Drawing.Size(157, 152)
        Me.GroupBox_DomeRotate.TabIndex = 69
        Me.GroupBox_DomeRotate.TabStop = False
        Me.GroupBox_DomeRotate.Text = "Dome Rotate"
        Me.GroupBox_DomeRotate.UseCompatibleTextRendering = True
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(6, 67)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(67, 13)
        Me.Label87.TabIndex = 28
        Me.Label87.Text = "Dome Inertia"
        '
        'Def_DomeInertia
        '
        Me.HelpProvider1.SetHelpKeyword(Me.Def_DomeInertia, "530")
        Me.HelpProvider1.SetHelpNavigator(Me.Def_DomeInertia, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Def_DomeInertia.Location = New System.Drawing.Point(101, 61)
        Me.Def_DomeInertia.Name = "Def_DomeInertia"
        Me.HelpProvider1.SetShowHelp(Me.Def_DomeInertia, True)
        Me.Def_DomeInertia.Size = New System.Drawing.Size(27, 20)
        Me.Def_DomeInertia.TabIndex = 26
        Me.Def_DomeInertia.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Def_DomeInertia, "Dome inertia counter error")
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(6, 45)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(75, 13)
        Me.Label88.TabIndex = 30
        Me.Label88.Text = "Time to check"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label86.Location = New System.Drawing.Point(127, 64)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(24, 13)
        Me.Label86.TabIndex = 27
        Me.Label86.Text = "clk"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(6, 17)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(66, 26)
        Me.Label82.TabIndex = 24
        Me.Label82.Text = "Min counter " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "delta" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Def_Rotate_TimeCheck
        '
        Me.HelpProvider1.SetHelpKeyword(Me.Def_Rotate_TimeCheck, "530")
        Me.HelpProvider1.SetHelpNavigator(Me.Def_Rotate_TimeCheck, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Def_Rotate_TimeCheck.Location = New System.Drawing.Point(101, 38)
        Me.Def_Rotate_TimeCheck.Name = "Def_Rotate_TimeCheck"
        Me.HelpProvider1.SetShowHelp(Me.Def_Rotate_TimeCheck, True)
        Me.Def_Rotate_TimeCheck.Size = New System.Drawing.Size(27, 20)
        Me.Def_Rotate_TimeCheck.TabIndex = 29
        Me.Def_Rotate_TimeCheck.Text = "5"
        Me.ToolTip1.SetToolTip(Me.Def_Rotate_TimeCheck, "Time of measure dome rotating speed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Set value to 0 (zero) for disable this function")
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label83.Location = New System.Drawing.Point(129, 18)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(24, 13)
        Me.Label83.TabIndex = 25
        Me.Label83.Text = "clk"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label89.Location = New System.Drawing.Point(129, 41)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(13, 13)
        Me.Label89.TabIndex = 31
        Me.Label89.Text = "s"
        '
        'Def_RotateMinDelta
        '
        Me.HelpProvider1.SetHelpKeyword(Me.Def_RotateMinDelta, "530")
        Me.HelpProvider1.SetHelpNavigator(Me.Def_RotateMinDelta, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Def_RotateMinDelta.Location = New System.Drawing.Point(101, 15)
        Me.Def_RotateMinDelta.Name = "Def_RotateMinDelta"
        Me.HelpProvider1.SetShowHelp(Me.Def_RotateMinDelta, True)
        Me.Def_RotateMinDelta.Size = New System.Drawing.Size(27, 20)
        Me.Def_RotateMinDelta.TabIndex = 23
        Me.Def_RotateMinDelta.Text = "1"
        Me.ToolTip1.SetToolTip(Me.Def_RotateMinDelta, "Minimum change of dome counter value in Time To Check interval")
        '
        'GroupBox_MovmentDelays
        '
        Me.GroupBox_MovmentDelays.Controls.Add(Me.Def_ShutterMaxOpeningTime)
        Me.GroupBox_MovmentDelays.Controls.Add(Me.Def_ShutterSensorDelay)
        Me.GroupBox_MovmentDelays.Controls.Add(Me.Def_DomeStopPause)
        Me.GroupBox_MovmentDelays.Controls.Add(Me.Label80)
        Me.GroupBox_MovmentDelays.Controls.Add(Me.Label81)
        Me.GroupBox_MovmentDelays.Controls.Add(Me.Label57)
        Me.GroupBox_MovmentDelays.Controls.Add(Me.Label79)
        Me.GroupBox_MovmentDelays.Controls.Add(Me.Label41)
        Me.GroupBox_MovmentDelays.Controls.Add(Me.Label40)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox_MovmentDelays, "770")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox_MovmentDelays, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GroupBox_MovmentDelays.Location = New System.Drawing.Point(255, 6)
        Me.GroupBox_MovmentDelays.Name = "GroupBox_MovmentDelays"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox_MovmentDelays, True)
        Me.GroupBox_MovmentDelays.Size = New System.Drawing.Size(155, 101)
        Me.GroupBox_MovmentDelays.TabIndex = 72
        Me.GroupBox_MovmentDelays.TabStop = False
        Me.GroupBox_MovmentDelays.Text = "Movment Delays"
        Me.GroupBox_MovmentDelays.UseCompatibleTextRendering = True
        '
        'Def_ShutterMaxOpeningTime
        '
        Me.HelpProvider1.SetHelpKeyword(Me.Def_ShutterMaxOpeningTime, "530")
        Me.HelpProvider1.SetHelpNavigator(Me.Def_ShutterMaxOpeningTime, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Def_ShutterMaxOpeningTime.Location = New System.Drawing.Point(99, 69)
        Me.Def_ShutterMaxOpeningTime.Name = "Def_ShutterMaxOpeningTime"
        Me.HelpProvider1.SetShowHelp(Me.Def_ShutterMaxOpeningTime, True)
        Me.Def_ShutterMaxOpeningTime.Size = New System.Drawing.Size(35, 20)
        Me.Def_ShutterMaxOpeningTime.TabIndex = 20
        Me.Def_ShutterMaxOpeningTime.Text = "50"
        Me.ToolTip1.SetToolTip(Me.Def_ShutterMaxOpeningTime, "Shutter opening or closing max time" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Set value to 0 (zero) for disable this function")
        '
        'Def_ShutterSensorDelay
        '
        Me.HelpProvider1.SetHelpKeyword(Me.Def_ShutterSensorDelay, "530")
        Me.HelpProvider1.SetHelpNavigator(Me.Def_ShutterSensorDelay, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Def_ShutterSensorDelay.Location = New System.Drawing.Point(100, 38)
        Me.Def_ShutterSensorDelay.Name = "Def_ShutterSensorDelay"
        Me.HelpProvider1.SetShowHelp(Me.Def_ShutterSensorDelay, True)
        Me.Def_ShutterSensorDelay.Size = New System.Drawing.Size(34, 20)
        Me.Def_ShutterSensorDelay.TabIndex = 17
        Me.Def_ShutterSensorDelay.Text = "3000"
        Me.ToolTip1.SetToolTip(Me.Def_ShutterSensorDelay, "Max time for start the movment of shutter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Set value to 0 (zero) for disable this function")
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(4, 67)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(75, 30)
        Me.Label80.TabIndex = 21
        Me.Label80.Text = "Max Shutter " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "opening time" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label80.UseCompatibleTextRendering = True
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label81.Location = New System.Drawing.Point(135, 72)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(13, 13)
        Me.Label81.TabIndex = 22
        Me.Label81.Text = "s"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(4, 37)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(72, 30)
        Me.Label57.TabIndex = 18
        Me.Label57.Text = "Shutter start" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "delay"
        Me.Label57.UseCompatibleTextRendering = True
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label79.Location = New System.Drawing.Point(133, 41)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(22, 13)
        Me.Label79.TabIndex = 19
        Me.Label79.Text = "ms"
        '
        'CardConfiguration
        '
        Me.CardConfiguration.Controls.Add(Me.GroupBox3)
        Me.CardConfiguration.Controls.Add(Me.GroupBox_ProgramFlow)
        Me.CardConfiguration.Controls.Add(Me.GroupBox_Shutter_Auto_Close)
        Me.CardConfiguration.Controls.Add(Me.Button_Restart_USB)
        Me.CardConfiguration.Location = New System.Drawing.Point(4, 22)
        Me.CardConfiguration.Name = "CardConfiguration"
        Me.CardConfiguration.Size = New System.Drawing.Size(422, 413)
        Me.CardConfiguration.TabIndex = 6
        Me.CardConfiguration.Text = "Card"
        Me.CardConfiguration.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label169)
        Me.GroupBox3.Controls.Add(Me.Def_Shutter_2_Counter_MaxValue)
        Me.GroupBox3.Controls.Add(Me.Label168)
        Me.GroupBox3.Controls.Add(Me.Def_Shutter_1_Counter_MaxValue)
        Me.GroupBox3.Controls.Add(Me.Def_Shutter_2_Have_Encoder)
        Me.GroupBox3.Controls.Add(Me.Def_Shutter_1_Have_Encoder)
        Me.GroupBox3.Controls.Add(Me.Def_Shutter_Powered_By_Cable)
        Me.GroupBox3.Controls.Add(Me.Def_Shutter_HavePower_Only_AtHomeSensor)
        Me.GroupBox3.Controls.Add(Me.Def_Use_Two_Shutters)
        Me.GroupBox3.Location = New System.Drawing.Point(262, 170)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(154, 240)
        Me.GroupBox3.TabIndex = 80
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Shutters Config"
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Location = New System.Drawing.Point(50, 189)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(93, 26)
        Me.Label169.TabIndex = 6
        Me.Label169.Text = "Shutter 2 Counter " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Max Value"
        '
        'Def_Shutter_2_Counter_MaxValue
        '
        Me.Def_Shutter_2_Counter_MaxValue.Location = New System.Drawing.Point(5, 192)
        Me.Def_Shutter_2_Counter_MaxValue.Name = "Def_Shutter_2_Counter_MaxValue"
        Me.Def_Shutter_2_Counter_MaxValue.Size = New System.Drawing.Size(38, 20)
        Me.Def_Shutter_2_Counter_MaxValue.TabIndex = 5
        Me.Def_Shutter_2_Counter_MaxValue.Text = "1"
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.Location = New System.Drawing.Point(50, 153)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(93, 26)
        Me.Label168.TabIndex = 6
        Me.Label168.Text = "Shutter 1 Counter " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Max Value"
        '
        'Def_Shutter_1_Counter_MaxValue
        '
        Me.Def_Shutter_1_Counter_MaxValue.Location = New System.Drawing.Point(5, 156)
        Me.Def_Shutter_1_Counter_MaxValue.Name = "Def_Shutter_1_Counter_MaxValue"
        Me.Def_Shutter_1_Counter_MaxValue.Size = New System.Drawing.Size(38, 20)
        Me.Def_Shutter_1_Counter_MaxValue.TabIndex = 5
        Me.Def_Shutter_1_Counter_MaxValue.Text = "1"
        '
        'Def_Shutter_2_Have_Encoder
        '
        Me.Def_Shutter_2_Have_Encoder.AutoSize = True
        Me.Def_Shutter_2_Have_Encoder.Location = New System.Drawing.Point(5, 133)
        Me.Def_Shutter_2_Have_Encoder.Name = "Def_Shutter_2_Have_Encoder"
        Me.Def_Shutter_2_Have_Encoder.Size = New System.Drawing.Size(138, 17)
        Me.Def_Shutter_2_Have_Encoder.TabIndex = 4
        Me.Def_Shutter_2_Have_Encoder.Text = "Shutter 2 have encoder"
        Me.Def_Shutter_2_Have_Encoder.UseVisualStyleBackColor = True
        '
        'Def_Shutter_1_Have_Encoder
        '
        Me.Def_Shutter_1_Have_Encoder.AutoSize = True
        Me.Def_Shutter_1_Have_Encoder.Location = New System.Drawing.Point(5, 110)
        Me.Def_Shutter_1_Have_Encoder.Name = "Def_Shutter_1_Have_Encoder"
        Me.Def_Shutter_1_Have_Encoder.Size = New System.Drawing.Size(138, 17)
        Me.Def_Shutter_1_Have_Encoder.TabIndex = 3
        Me.Def_Shutter_1_Have_Encoder.Text = "Shutter 1 have encoder"
        Me.Def_Shutter_1_Have_Encoder.UseVisualStyleBackColor = True
        '
        'Def_Shutter_Powered_By_Cable
        '
        Me.Def_Shutter_Powered_By_Cable.AutoSize = True
        Me.Def_Shutter_Powered_By_Cable.Location = New System.Drawing.Point(5, 59)
        Me.Def_Shutter_Powered_By_Cable.Name = "Def_Shutter_Powered_By_Cable"
        Me.Def_Shutter_Powered_By_Cable.Size = New System.Drawing.Size(107, 30)
        Me.Def_Shutter_Powered_By_Cable.TabIndex = 2
        Me.Def_Shutter_Powered_By_Cable.Text = "Shutter powered " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "by cable"
        Me.ToolTip1.SetToolTip(Me.Def_Shutter_Powered_By_Cable, "Select this option if your shutter motor is powered and control by cable." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "It means" & _
                                                 " that the dome can open or close shutter at all positions.")
        Me.Def_Shutter_Powered_By_Cable.UseVisualStyleBackColor = True
        '
        'Def_Shutter_HavePower_Only_AtHomeSensor
        '
        Me.Def_Shutter_HavePower_Only_AtHomeSensor.AutoSize = True
        Me.Def_Shutter_HavePower_Only_AtHomeSensor.Location = New System.Drawing.Point(6, 16)
        Me.Def_Shutter_HavePower_Only_AtHomeSensor.Name = "Def_Shutter_HavePower_Only_AtHomeSensor"
        Me.Def_Shutter_HavePower_Only_AtHomeSensor.Size = New System.Drawing.Size(130, 43)
        Me.Def_Shutter_HavePower_Only_AtHomeSensor.TabIndex = 1
        Me.Def_Shutter_HavePower_Only_AtHomeSensor.Text = "Shutter have power " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "only on Home Sensor " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "position"
        Me.ToolTip1.SetToolTip(Me.Def_Shutter_HavePower_Only_AtHomeSensor, "Set this option when your shutter " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "gets power only at Home Sensor pos" & _
                                                 "ition." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dome before open or close shutter will do FindHome procedure." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.Def_Shutter_HavePower_Only_AtHomeSensor.UseVisualStyleBackColor = True
        '
        'Def_Use_Two_Shutters
        '
        Me.Def_Use_Two_Shutters.AutoSize = True
        Me.Def_Use_Two_Shutters.Location = New System.Drawing.Point(5, 90)
        Me.Def_Use_Two_Shutters.Name = "Def_Use_Two_Shutters"
        Me.Def_Use_Two_Shutters.Size = New System.Drawing.Size(111, 17)
        Me.Def_Use_Two_Shutters.TabIndex = 0
        Me.Def_Use_Two_Shutters.Text = "Use Two Shutters"
        Me.ToolTip1.SetToolTip(Me.Def_Use_Two_Shutters, "Set this option if you use two shutters dome")
        Me.Def_Use_Two_Shutters.UseVisualStyleBackColor = True
        '
        'Button_Restart_USB
        '
        Me.Button_Restart_USB.Location = New System.Drawing.Point(8, 368)
        Me.Button_Restart_USB.Name = "Button_Restart_USB"
        Me.Button_Restart_USB.Size = New System.Drawing.Size(152, 32)
        Me.Button_Restart_USB.TabIndex = 75
        Me.Button_Restart_USB.Text = "Restart USB Port"
        Me.Button_Restart_USB.UseVisualStyleBackColor = True
        '
        'Program
        '
        Me.Program.Controls.Add(Me.GroupBox12)
        Me.Program.Controls.Add(Me.GroupBox8)
        Me.Program.Controls.Add(Me.GroupBox6)
        Me.Program.Controls.Add(Me.GroupBox5)
        Me.Program.Controls.Add(Me.GroupBox2)
        Me.Program.Controls.Add(Me.GroupBox_Program)
        Me.Program.Controls.Add(Me.GroupBox_AscomBox)
        Me.Program.Controls.Add(Me.GroupBox_MapPoints)
        Me.Program.Controls.Add(Me.GroupBox_ASCOMLogFiles)
        Me.Program.Controls.Add(Me.GroupBox_LogFiles)
        Me.HelpProvider1.SetHelpKeyword(Me.Program, "480")
        Me.HelpProvider1.SetHelpNavigator(Me.Program, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Program.Location = New System.Drawing.Point(4, 22)
        Me.Program.Name = "Program"
        Me.Program.Padding = New System.Windows.Forms.Padding(3)
        Me.HelpProvider1.SetShowHelp(Me.Program, True)
        Me.Program.Size = New System.Drawing.Size(422, 413)
        Me.Program.TabIndex = 3
        Me.Program.Text = "Program"
        Me.Program.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Button_Load_Config_From_File)
        Me.GroupBox12.Controls.Add(Me.Button_Select_FileName_For_Save_Load_Config)
        Me.GroupBox12.Controls.Add(Me.Button_Save_Config_To_File)
        Me.GroupBox12.Controls.Add(Me.Def_Load_Save_Config_ToFile)
        Me.GroupBox12.Location = New System.Drawing.Point(260, 252)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(149, 79)
        Me.GroupBox12.TabIndex = 95
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Save/Load Config to File"
        '
        'Button_Load_Config_From_File
        '
        Me.Button_Load_Config_From_File.Location = New System.Drawing.Point(60, 46)
        Me.Button_Load_Config_From_File.Name = "Button_Load_Config_From_File"
        Me.Button_Load_Config_From_File.Size = New System.Drawing.Size(51, 22)
        Me.Button_Load_Config_From_File.TabIndex = 92
        Me.Button_Load_Config_From_File.Text = "Load"
        Me.Button_Load_Config_From_File.UseVisualStyleBackColor = True
        '
        'Button_Select_FileName_For_Save_Load_Config
        '
        Me.Button_Select_FileName_For_Save_Load_Config.BackgroundImage = My.Resources.Resources.ArrowRight
        Me.Button_Select_FileName_For_Save_Load_Config.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Select_FileName_For_Save_Load_Config.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Select_FileName_For_Save_Load_Config.Location = New System.Drawing.Point(119, 49)
        Me.Button_Select_FileName_For_Save_Load_Config.Margin = New System.Windows.Forms.Padding(5)
        Me.Button_Select_FileName_For_Save_Load_Config.Name = "Button_Select_FileName_For_Save_Load_Config"
        Me.Button_Select_FileName_For_Save_Load_Config.Size = New System.Drawing.Size(16, 16)
        Me.Button_Select_FileName_For_Save_Load_Config.TabIndex = 85
        Me.ToolTip1.SetToolTip(Me.Button_Select_FileName_For_Save_Load_Config, "Select file name")
        Me.Button_Select_FileName_For_Save_Load_Config.UseVisualStyleBackColor = True
        '
        'Button_Save_Config_To_File
        '
        Me.Button_Save_Config_To_File.Location = New System.Drawing.Point(4, 46)
        Me.Button_Save_Config_To_File.Name = "Button_Save_Config_To_File"
        Me.Button_Save_Config_To_File.Size = New System.Drawing.Size(50, 23)
        Me.Button_Save_Config_To_File.TabIndex = 91
        Me.Button_Save_Config_To_File.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.Button_Save_Config_To_File, "Save config to selected file")
        Me.Button_Save_Config_To_File.UseVisualStyleBackColor = True
        '
        'Def_Load_Save_Config_ToFile
        '
        Me.Def_Load_Save_Config_ToFile.Location = New System.Drawing.Point(4, 23)
        Me.Def_Load_Save_Config_ToFile.Name = "Def_Load_Save_Config_ToFile"
    End Sub

End Class
