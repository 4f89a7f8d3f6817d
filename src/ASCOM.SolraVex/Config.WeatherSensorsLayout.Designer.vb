Partial Class Config
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'Def_TelescopeAtPark_Alt
        '
        Def_TelescopeAtPark_Alt.Location = New System.Drawing.Point(64, 62)
        Def_TelescopeAtPark_Alt.Name = "Def_TelescopeAtPark_Alt"
        Def_TelescopeAtPark_Alt.Size = New System.Drawing.Size(53, 20)
        Def_TelescopeAtPark_Alt.TabIndex = 74
        Def_TelescopeAtPark_Alt.Text = "0"
        ToolTip1.SetToolTip(Def_TelescopeAtPark_Alt, "Telescope at Park  Altitude posution")
        '
        'ButtonGetCurrentPosition
        '
        ButtonGetCurrentPosition.Location = New System.Drawing.Point(132, 62)
        ButtonGetCurrentPosition.Name = "ButtonGetCurrentPosition"
        ButtonGetCurrentPosition.Size = New System.Drawing.Size(75, 46)
        ButtonGetCurrentPosition.TabIndex = 77
        ButtonGetCurrentPosition.Text = "Get Current Position"
        ButtonGetCurrentPosition.UseVisualStyleBackColor = True
        '
        'GroupBox_TelescopeSetup
        '
        GroupBox_TelescopeSetup.Controls.Add(Button_SetTime)
        GroupBox_TelescopeSetup.Controls.Add(ButtonSelectScope)
        GroupBox_TelescopeSetup.Controls.Add(Def_Precision)
        GroupBox_TelescopeSetup.Controls.Add(Label47)
        GroupBox_TelescopeSetup.Controls.Add(Def_TelescopePositionScanInterval)
        GroupBox_TelescopeSetup.Controls.Add(Label3)
        GroupBox_TelescopeSetup.Controls.Add(Label77)
        GroupBox_TelescopeSetup.Controls.Add(Label74)
        GroupBox_TelescopeSetup.Controls.Add(Def_telescopeWakeUpPause)
        GroupBox_TelescopeSetup.Controls.Add(Label75)
        GroupBox_TelescopeSetup.Controls.Add(Label76)
        GroupBox_TelescopeSetup.Controls.Add(Def_Telescope_Type)
        GroupBox_TelescopeSetup.Controls.Add(Def_Telescope_Sync_Slave)
        HelpProvider1.SetHelpNavigator(GroupBox_TelescopeSetup, System.Windows.Forms.HelpNavigator.TopicId)
        HelpProvider1.SetHelpString(GroupBox_TelescopeSetup, "")
        GroupBox_TelescopeSetup.Location = New System.Drawing.Point(8, 11)
        GroupBox_TelescopeSetup.Name = "GroupBox_TelescopeSetup"
        HelpProvider1.SetShowHelp(GroupBox_TelescopeSetup, True)
        GroupBox_TelescopeSetup.Size = New System.Drawing.Size(213, 222)
        GroupBox_TelescopeSetup.TabIndex = 90
        GroupBox_TelescopeSetup.TabStop = False
        GroupBox_TelescopeSetup.Text = "Telescope Setup"
        '
        'Button_SetTime
        '
        Button_SetTime.Location = New System.Drawing.Point(119, 165)
        Button_SetTime.Name = "Button_SetTime"
        Button_SetTime.Size = New System.Drawing.Size(81, 44)
        Button_SetTime.TabIndex = 92
        Button_SetTime.Text = "Set Scope Time"
        ToolTip1.SetToolTip(Button_SetTime, "Set scope mount time to current date and time")
        Button_SetTime.UseVisualStyleBackColor = True
        '
        'ButtonSelectScope
        '
        Me.ButtonSelectScope.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonSelectScope.ForeColor = System.Drawing.Color.Maroon
        Me.ButtonSelectScope.Location = New System.Drawing.Point(9, 165)
        Me.ButtonSelectScope.Name = "ButtonSelectScope"
        Me.ButtonSelectScope.Size = New System.Drawing.Size(101, 43)
        Me.ButtonSelectScope.TabIndex = 65
        Me.ButtonSelectScope.Text = "Select Scope"
        ToolTip1.SetToolTip(ButtonSelectScope, "Select Scope in ASCOM Chooser")
        Me.ButtonSelectScope.UseVisualStyleBackColor = True
        '
        'Def_Precision
        '
        Def_Precision.FormattingEnabled = True
        Def_Precision.Items.AddRange(New Object() {"10 degrees", "5 degrees", "2 degrees", "1 degrees", "30 minutes", "10 minutes", "1 minute"})
        Def_Precision.Location = New System.Drawing.Point(97, 122)
        Def_Precision.Name = "Def_Precision"
        Def_Precision.Size = New System.Drawing.Size(103, 21)
        Def_Precision.TabIndex = 29
        Def_Precision.Text = "1 degrees"
        ToolTip1.SetToolTip(Def_Precision, "Choose teleskop and dome position compare precision")
        '
        'Label47
        '
        Label47.AutoSize = True
        Label47.Location = New System.Drawing.Point(6, 122)
        Label47.Name = "Label47"
        Label47.Size = New System.Drawing.Size(88, 26)
        Label47.TabIndex = 28
        Label47.Text = "Position compare" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "precision"
        '
        'Def_TelescopePositionScanInterval
        '
        Def_TelescopePositionScanInterval.Location = New System.Drawing.Point(136, 22)
        Def_TelescopePositionScanInterval.Name = "Def_TelescopePositionScanInterval"
        Def_TelescopePositionScanInterval.Size = New System.Drawing.Size(50, 20)
        Def_TelescopePositionScanInterval.TabIndex = 26
        Def_TelescopePositionScanInterval.Text = "2"
        ToolTip1.SetToolTip(Def_TelescopePositionScanInterval, "Telescope position update interval")
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(6, 25)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(104, 13)
        Label3.TabIndex = 27
        Label3.Text = "Scope Scan Interval"
        '
        'Label77
        '
        Label77.AutoSize = True
        Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Label77.Location = New System.Drawing.Point(192, 25)
        Label77.Name = "Label77"
        Label77.Size = New System.Drawing.Size(13, 13)
        Label77.TabIndex = 25
        Label77.Text = "s"
        '
        'Label74
        '
        Label74.AutoSize = True
        Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Label74.Location = New System.Drawing.Point(192, 48)
        Label74.Name = "Label74"
        Label74.Size = New System.Drawing.Size(13, 13)
        Label74.TabIndex = 25
        Label74.Text = "s"
        '
        'Def_telescopeWakeUpPause
        '
        Def_telescopeWakeUpPause.Location = New System.Drawing.Point(136, 45)
        Def_telescopeWakeUpPause.Name = "Def_telescopeWakeUpPause"
        Def_telescopeWakeUpPause.Size = New System.Drawing.Size(50, 20)
        Def_telescopeWakeUpPause.TabIndex = 23
        Def_telescopeWakeUpPause.Text = "2"
        ToolTip1.SetToolTip(Def_telescopeWakeUpPause, "Telescope Wake Up time")
        '
        'Label75
        '
        Label75.AutoSize = True
        Label75.Location = New System.Drawing.Point(6, 48)
        Label75.Name = "Label75"
        Label75.Size = New System.Drawing.Size(120, 13)
        Label75.TabIndex = 24
        Label75.Text = "Scope Wake Up Pause"
        '
        'Label76
        '
        Label76.AutoSize = True
        Label76.Location = New System.Drawing.Point(6, 98)
        Label76.Name = "Label76"
        Label76.Size = New System.Drawing.Size(65, 13)
        Label76.TabIndex = 22
        Label76.Text = "Scope Type"
        '
        'Def_Telescope_Type
        '
        Def_Telescope_Type.FormattingEnabled = True
        Def_Telescope_Type.Items.AddRange(New Object() {"no Scope", "ASCOM", "TheSky6", "TheSkyX", "FileSystem"})
        Def_Telescope_Type.Location = New System.Drawing.Point(97, 94)
        Def_Telescope_Type.Name = "Def_Telescope_Type"
        Def_Telescope_Type.Size = New System.Drawing.Size(103, 21)
        Def_Telescope_Type.TabIndex = 21
        Def_Telescope_Type.Text = "ASCOM"
        ToolTip1.SetToolTip(Def_Telescope_Type, "Choose telescope type")
        '
        'Def_Telescope_Sync_Slave
        '
        Def_Telescope_Sync_Slave.AutoSize = True
        Def_Telescope_Sync_Slave.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Def_Telescope_Sync_Slave.Location = New System.Drawing.Point(5, 71)
        Def_Telescope_Sync_Slave.Name = "Def_Telescope_Sync_Slave"
        Def_Telescope_Sync_Slave.Size = New System.Drawing.Size(145, 17)
        Def_Telescope_Sync_Slave.TabIndex = 20
        Def_Telescope_Sync_Slave.Text = "Slew mode (Sync/Async)"
        ToolTip1.SetToolTip(Def_Telescope_Sync_Slave, "Telescope Slew mode")
        Def_Telescope_Sync_Slave.UseVisualStyleBackColor = True
        '
        'Weather
        '
        Me.Weather.Controls.Add(Me.GroupBox9)
        Me.Weather.Controls.Add(Me.GroupBox1)
        Me.Weather.Controls.Add(GroupBox_WeatherStation)
        Me.Weather.Controls.Add(Me.GroupBox_CloudSensor)
        Me.HelpProvider1.SetHelpKeyword(Me.Weather, "790")
        Me.HelpProvider1.SetHelpNavigator(Me.Weather, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Weather.Location = New System.Drawing.Point(4, 22)
        Me.Weather.Name = "Weather"
        Me.HelpProvider1.SetShowHelp(Me.Weather, True)
        Me.Weather.Size = New System.Drawing.Size(422, 413)
        Me.Weather.TabIndex = 5
        Me.Weather.Text = "Weather"
        Me.Weather.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Def_Weather_GoToBadWeatherCounter_Max)
        Me.GroupBox9.Controls.Add(Me.Label146)
        Me.GroupBox9.Controls.Add(Me.Label100)
        Me.GroupBox9.Controls.Add(Me.Def_WeatherMidWindSpeed)
        Me.GroupBox9.Controls.Add(Me.Def_WeatherHiWindSpeed)
        Me.GroupBox9.Controls.Add(Me.Label98)
        Me.GroupBox9.Controls.Add(Me.Label97)
        Me.GroupBox9.Controls.Add(Me.Def_WeatherScanInterval)
        Me.GroupBox9.Controls.Add(Me.Label96)
        Me.GroupBox9.Location = New System.Drawing.Point(164, 19)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(234, 93)
        Me.GroupBox9.TabIndex = 87
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Bad Weather Sensor"
        '
        'Def_Weather_GoToBadWeatherCounter_Max
        '
        Me.Def_Weather_GoToBadWeatherCounter_Max.Location = New System.Drawing.Point(149, 43)
        Me.Def_Weather_GoToBadWeatherCounter_Max.Mask = "##"
        Me.Def_Weather_GoToBadWeatherCounter_Max.Name = "Def_Weather_GoToBadWeatherCounter_Max"
        Me.Def_Weather_GoToBadWeatherCounter_Max.Size = New System.Drawing.Size(43, 20)
        Me.Def_Weather_GoToBadWeatherCounter_Max.TabIndex = 85
        Me.Def_Weather_GoToBadWeatherCounter_Max.Text = "5"
        ToolTip1.SetToolTip(Me.Def_Weather_GoToBadWeatherCounter_Max, "MaxBad Weather Count befor shutter close")
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Location = New System.Drawing.Point(6, 46)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(133, 13)
        Me.Label146.TabIndex = 84
        Me.Label146.Text = "Bad Weather Counter Max"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(201, 68)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(32, 13)
        Me.Label100.TabIndex = 83
        Me.Label100.Text = "km/h"
        '
        'Def_WeatherMidWindSpeed
        '
        Me.Def_WeatherMidWindSpeed.Location = New System.Drawing.Point(108, 65)
        Me.Def_WeatherMidWindSpeed.Mask = "###"
        Me.Def_WeatherMidWindSpeed.Name = "Def_WeatherMidWindSpeed"
        Me.Def_WeatherMidWindSpeed.Size = New System.Drawing.Size(37, 20)
        Me.Def_WeatherMidWindSpeed.TabIndex = 82
        Me.Def_WeatherMidWindSpeed.Text = "5"
        '
        'Def_WeatherHiWindSpeed
        '
        Me.Def_WeatherHiWindSpeed.Location = New System.Drawing.Point(149, 65)
        Me.Def_WeatherHiWindSpeed.Mask = "###"
        Me.Def_WeatherHiWindSpeed.Name = "Def_WeatherHiWindSpeed"
        Me.Def_WeatherHiWindSpeed.Size = New System.Drawing.Size(43, 20)
        Me.Def_WeatherHiWindSpeed.TabIndex = 81
        Me.Def_WeatherHiWindSpeed.Text = "40"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(6, 68)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(96, 13)
        Me.Label98.TabIndex = 79
        Me.Label98.Text = "Lo/Hi Wind Speed"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(201, 24)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(12, 13)
        Me.Label97.TabIndex = 78
        Me.Label97.Text = "s"
        '
        'Def_WeatherScanInterval
        '
        Me.Def_WeatherScanInterval.Location = New System.Drawing.Point(149, 21)
        Me.Def_WeatherScanInterval.Mask = "###"
        Me.Def_WeatherScanInterval.Name = "Def_WeatherScanInterval"
        Me.Def_WeatherScanInterval.Size = New System.Drawing.Size(43, 20)
        Me.Def_WeatherScanInterval.TabIndex = 77
        Me.Def_WeatherScanInterval.Text = "10"
        ToolTip1.SetToolTip(Me.Def_WeatherScanInterval, "Frequency of check wether station")
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(6, 21)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(114, 13)
        Me.Label96.TabIndex = 76
        Me.Label96.Text = "Weather Scan Interval"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Def_Weather_SQM_Status_FileName)
        Me.GroupBox1.Controls.Add(Me.Button_Select_SQM_Status_FileName)
        Me.GroupBox1.Controls.Add(Me.Label152)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 351)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(389, 54)
        Me.GroupBox1.TabIndex = 86
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sky Quality Meter"
        '
        'Def_Weather_SQM_Status_FileName
        '
        Me.Def_Weather_SQM_Status_FileName.Location = New System.Drawing.Point(133, 21)
        Me.Def_Weather_SQM_Status_FileName.Name = "Def_Weather_SQM_Status_FileName"
        Me.Def_Weather_SQM_Status_FileName.Size = New System.Drawing.Size(231, 20)
        Me.Def_Weather_SQM_Status_FileName.TabIndex = 72
        ToolTip1.SetToolTip(Me.Def_Weather_SQM_Status_FileName, "If empty then dont use SQM")
        '
        'Button_Select_SQM_Status_FileName
        '
        Me.Button_Select_SQM_Status_FileName.BackgroundImage = My.Resources.Resources.ArrowRight
        Me.Button_Select_SQM_Status_FileName.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Select_SQM_Status_FileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Select_SQM_Status_FileName.Location = New System.Drawing.Point(366, 23)
        Me.Button_Select_SQM_Status_FileName.Margin = New System.Windows.Forms.Padding(5)
        Me.Button_Select_SQM_Status_FileName.Name = "Button_Select_SQM_Status_FileName"
        Me.Button_Select_SQM_Status_FileName.Size = New System.Drawing.Size(16, 16)
        Me.Button_Select_SQM_Status_FileName.TabIndex = 73
        ToolTip1.SetToolTip(Me.Button_Select_SQM_Status_FileName, "Select Boltwood log directory name")
        Me.Button_Select_SQM_Status_FileName.UseVisualStyleBackColor = True
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Location = New System.Drawing.Point(7, 18)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(93, 26)
        Me.Label152.TabIndex = 71
        Me.Label152.Text = "Sky Quality Meter " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status File Name"
        '
        'GroupBox_WeatherStation
        '
        GroupBox_WeatherStation.Controls.Add(Me.Def_Weather_CurrentData_FileName)
        GroupBox_WeatherStation.Controls.Add(Me.Label92)
        GroupBox_WeatherStation.Controls.Add(Me.Button_Select_Current_Wether_FileName)
        GroupBox_WeatherStation.Controls.Add(Me.Def_Weather_StationType)
        GroupBox_WeatherStation.Controls.Add(Me.Label93)
        GroupBox_WeatherStation.Location = New System.Drawing.Point(8, 118)
        GroupBox_WeatherStation.Name = "GroupBox_WeatherStation"
        GroupBox_WeatherStation.Size = New System.Drawing.Size(390, 77)
        GroupBox_WeatherStation.TabIndex = 73
        GroupBox_WeatherStation.TabStop = False
        GroupBox_WeatherStation.Text = "Weather Station"
        '
        'Def_Weather_CurrentData_FileName
        '
        Me.Def_Weather_CurrentData_FileName.Location = New System.Drawing.Point(140, 46)
        Me.Def_Weather_CurrentData_FileName.Name = "Def_Weather_CurrentData_FileName"
        Me.Def_Weather_CurrentData_FileName.Size = New System.Drawing.Size(225, 20)
        Me.Def_Weather_CurrentData_FileName.TabIndex = 6
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(7, 43)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(85, 26)
        Me.Label92.TabIndex = 5
        Me.Label92.Text = "Current Weather" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Data FileName" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Button_Select_Current_Wether_FileName
        '
        Me.Button_Select_Current_Wether_FileName.BackgroundImage = My.Resources.Resources.ArrowRight
        Me.Button_Select_Current_Wether_FileName.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Select_Current_Wether_FileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Select_Current_Wether_FileName.Location = New System.Drawing.Point(367, 48)
        Me.Button_Select_Current_Wether_FileName.Margin = New System.Windows.Forms.Padding(5)
        Me.Button_Select_Current_Wether_FileName.Name = "Button_Select_Current_Wether_FileName"
        Me.Button_Select_Current_Wether_FileName.Size = New System.Drawing.Size(16, 16)
        Me.Button_Select_Current_Wether_FileName.TabIndex = 66
        ToolTip1.SetToolTip(Me.Button_Select_Current_Wether_FileName, "Select current weather station data fie name")
        Me.Button_Select_Current_Wether_FileName.UseVisualStyleBackColor = True
        '
        'Def_Weather_StationType
        '
        Me.Def_Weather_StationType.FormattingEnabled = True
        Me.Def_Weather_StationType.Items.AddRange(New Object() {"None", "Heavy Weather", "HeavyWeather PRO WS 2800", "Boltwood Cloud Sensor", "AAG CloudWatcher", "Davis Vantage Pro", "Sirene", "Virtual Weather Station"})
        Me.Def_Weather_StationType.Location = New System.Drawing.Point(140, 19)
        Me.Def_Weather_StationType.Name = "Def_Weather_StationType"
        Me.Def_Weather_StationType.Size = New System.Drawing.Size(225, 21)
        Me.Def_Weather_StationType.TabIndex = 8
        Me.Def_Weather_StationType.Text = "None"
        ToolTip1.SetToolTip(Me.Def_Weather_StationType, "Select weather station type")
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(10, 22)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(111, 13)
        Me.Label93.TabIndex = 7
        Me.Label93.Text = "Weather Station Type"
        '
        'GroupBox_CloudSensor
        '
        GroupBox_CloudSensor.Controls.Add(Me.Def_Weather_Boltwood_CloudSensor_Log_Directory)
        GroupBox_CloudSensor.Controls.Add(Me.Button_Select_Boltwood_Log_Directory)
        GroupBox_CloudSensor.Controls.Add(Me.Def_Weather_Current_Sky_Condition_Log_Filename)
        GroupBox_CloudSensor.Controls.Add(Me.Label94)
        GroupBox_CloudSensor.Controls.Add(Me.Label90)
        GroupBox_CloudSensor.Controls.Add(Me.Def_Weather_AllSky_Camera_Ip_Address)
        GroupBox_CloudSensor.Controls.Add(Me.Button_Select_CloudSensor_Status_FileName)
        GroupBox_CloudSensor.Controls.Add(Me.Label91)
        GroupBox_CloudSensor.Controls.Add(Me.Def_Weather_CloudSensor_Type)
        GroupBox_CloudSensor.Controls.Add(Me.Label95)
        GroupBox_CloudSensor.Location = New System.Drawing.Point(9, 198)
        GroupBox_CloudSensor.Name = "GroupBox_CloudSensor"
        GroupBox_CloudSensor.Size = New System.Drawing.Size(389, 147)
        GroupBox_CloudSensor.TabIndex = 72
        GroupBox_CloudSensor.TabStop = False
        GroupBox_CloudSensor.Text = "Cloud Sensor Config"
        '
        'Def_Weather_Boltwood_CloudSensor_Log_Directory
        '
        Me.Def_Weather_Boltwood_CloudSensor_Log_Directory.Location = New System.Drawing.Point(134, 119)
        Me.Def_Weather_Boltwood_CloudSensor_Log_Directory.Name = "Def_Weather_Boltwood_CloudSensor_Log_Directory"
        Me.Def_Weather_Boltwood_CloudSensor_Log_Directory.Size = New System.Drawing.Size(231, 20)
        Me.Def_Weather_Boltwood_CloudSensor_Log_Directory.TabIndex = 69
        '
        'Button_Select_Boltwood_Log_Directory
        '
        Me.Button_Select_Boltwood_Log_Directory.BackgroundImage = My.Resources.Resources.ArrowRight
        Me.Button_Select_Boltwood_Log_Directory.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Select_Boltwood_Log_Directory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Select_Boltwood_Log_Directory.Location = New System.Drawing.Point(367, 121)
        Me.Button_Select_Boltwood_Log_Directory.Margin = New System.Windows.Forms.Padding(5)
        Me.Button_Select_Boltwood_Log_Directory.Name = "Button_Select_Boltwood_Log_Directory"
        Me.Button_Select_Boltwood_Log_Directory.Size = New System.Drawing.Size(16, 16)
        Me.Button_Select_Boltwood_Log_Directory.TabIndex = 70
        ToolTip1.SetToolTip(Me.Button_Select_Boltwood_Log_Directory, "Select Boltwood log directory name")
        Me.Button_Select_Boltwood_Log_Directory.UseVisualStyleBackColor = True
        '
        'Def_Weather_Current_Sky_Condition_Log_Filename
        '
        Me.Def_Weather_Current_Sky_Condition_Log_Filename.Location = New System.Drawing.Point(139, 87)
        Me.Def_Weather_Current_Sky_Condition_Log_Filename.Name = "Def_Weather_Current_Sky_Condition_Log_Filename"
        Me.Def_Weather_Current_Sky_Condition_Log_Filename.Size = New System.Drawing.Size(226, 20)
        Me.Def_Weather_Current_Sky_Condition_Log_Filename.TabIndex = 4
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(8, 116)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(117, 26)
        Me.Label94.TabIndex = 68
        Me.Label94.Text = "Boltwood Cloud Sensor" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Log Directory" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(6, 52)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(109, 26)
        Me.Label90.TabIndex = 0
        Me.Label90.Text = "Cloud Sensor Camera" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IP Address"
        '
        'Def_Weather_AllSky_Camera_Ip_Address
        '
        Me.Def_Weather_AllSky_Camera_Ip_Address.Location = New System.Drawing.Point(139, 53)
        Me.Def_Weather_AllSky_Camera_Ip_Address.Name = "Def_Weather_AllSky_Camera_Ip_Address"
        Me.Def_Weather_AllSky_Camera_Ip_Address.Size = New System.Drawing.Size(226, 20)
        Me.Def_Weather_AllSky_Camera_Ip_Address.TabIndex = 1
        Me.Def_Weather_AllSky_Camera_Ip_Address.Text = "http://203.0.113.10/Jpeg/CamImg.jpg"
        '
        'Button_Select_CloudSensor_Status_FileName
        '
        Me.Button_Select_CloudSensor_Status_FileName.BackgroundImage = My.Resources.Resources.ArrowRight
        Me.Button_Select_CloudSensor_Status_FileName.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Select_CloudSensor_Status_FileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Select_CloudSensor_Status_FileName.Location = New System.Drawing.Point(367, 88)
        Me.Button_Select_CloudSensor_Status_FileName.Margin = New System.Windows.Forms.Padding(5)
        Me.Button_Select_CloudSensor_Status_FileName.Name = "Button_Select_CloudSensor_Status_FileName"
        Me.Button_Select_CloudSensor_Status_FileName.Size = New System.Drawing.Size(16, 16)
        Me.Button_Select_CloudSensor_Status_FileName.TabIndex = 65
        ToolTip1.SetToolTip(Me.Button_Select_CloudSensor_Status_FileName, "Select current MiveVia CloudSensor status file")
        Me.Button_Select_CloudSensor_Status_FileName.UseVisualStyleBackColor = True
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(6, 84)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(110, 26)
        Me.Label91.TabIndex = 3
        Me.Label91.Text = "Current Cloud Sensor " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status FileName" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Def_Weather_CloudSensor_Type
        '
        Me.Def_Weather_CloudSensor_Type.FormattingEnabled = True
        Me.Def_Weather_CloudSensor_Type.Items.AddRange(New Object() {"None", "MiveVia Cloud Sensor", "Boltwood Cloud Sensor", "AAG CloudWatcher"})
        Me.Def_Weather_CloudSensor_Type.Location = New System.Drawing.Point(140, 17)
        Me.Def_Weather_CloudSensor_Type.Name = "Def_Weather_CloudSensor_Type"
        Me.Def_Weather_CloudSensor_Type.Size = New System.Drawing.Size(225, 21)
        Me.Def_Weather_CloudSensor_Type.TabIndex = 74
        Me.Def_Weather_CloudSensor_Type.Text = "None"
        ToolTip1.SetToolTip(Me.Def_Weather_CloudSensor_Type, "Select weather station type")
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(6, 17)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(70, 26)
        Me.Label95.TabIndex = 75
        Me.Label95.Text = "Cloud Sensor" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Station Type"
        '
        'Relays
        '
        Relays.Controls.Add(GroupBox_RelaysRole)
        Relays.Controls.Add(GroupBox_RelaysName)
        Me.HelpProvider1.SetHelpKeyword(Relays, "460")
        Me.HelpProvider1.SetHelpNavigator(Relays, System.Windows.Forms.HelpNavigator.TopicId)
        Relays.Location = New System.Drawing.Point(4, 22)
        Relays.Name = "Relays"
        Relays.Padding = New System.Windows.Forms.Padding(3)
        Me.HelpProvider1.SetShowHelp(Relays, True)
        Relays.Size = New System.Drawing.Size(422, 413)
        Relays.TabIndex = 1
        Relays.Text = "Relays"
        Relays.UseVisualStyleBackColor = True
        '
        'Sensors
        '
        Sensors.Controls.Add(GroupBox_SensorRole)
        Sensors.Controls.Add(GroupBox_SensorsName)
        Me.HelpProvider1.SetHelpKeyword(Sensors, "470")
        Me.HelpProvider1.SetHelpNavigator(Sensors, System.Windows.Forms.HelpNavigator.TopicId)
        Sensors.Location = New System.Drawing.Point(4, 22)
        Sensors.Name = "Sensors"
        Sensors.Padding = New System.Windows.Forms.Padding(3)
        Me.HelpProvider1.SetShowHelp(Sensors, True)
        Sensors.Size = New System.Drawing.Size(422, 413)
        Sensors.TabIndex = 2
        Sensors.Text = "Sensors"
        Sensors.UseVisualStyleBackColor = True
        '
        'GroupBox_SensorRole
        '
        GroupBox_SensorRole.Controls.Add(Me.Def_Sensor_Role_Number_02_Rotate_CCW)
        GroupBox_SensorRole.Controls.Add(Me.Def_Sensor_Role_Number_01_Az_Counter)
        GroupBox_SensorRole.Controls.Add(Me.Label59)
        GroupBox_SensorRole.Controls.Add(Me.Label60)
        GroupBox_SensorRole.Controls.Add(Me.Def_Sensor_Role_Number_13_Free_Input)
        GroupBox_SensorRole.Controls.Add(Me.Def_Sensor_Role_Number_12_Power_Failure)
        GroupBox_SensorRole.Controls.Add(Me.Def_Sensor_Role_Number_11_Observatory_Safe)
        GroupBox_SensorRole.Controls.Add(Me.Def_Sensor_Role_Number_10_Cloud_Sensor)
        GroupBox_SensorRole.Controls.Add(Me.Def_Sensor_Role_Number_09_Rain_Sensor)
        GroupBox_SensorRole.Controls.Add(Me.Def_Sensor_Role_Number_08_Scope_At_Home)
        GroupBox_SensorRole.Controls.Add(Me.Def_Sensor_Role_Number_07_Shutter_2_Close)
        GroupBox_SensorRole.Controls.Add(Me.Def_Sensor_Role_Number_06_Shutter_2_Open)
        GroupBox_SensorRole.Controls.Add(Me.Def_Sensor_Role_Number_05_Shutter_1_Close)
        GroupBox_SensorRole.Controls.Add(Me.Label137)
        GroupBox_SensorRole.Controls.Add(Me.Label136)
        GroupBox_SensorRole.Controls.Add(Me.Label135)
        GroupBox_SensorRole.Controls.Add(Me.Label134)
        GroupBox_SensorRole.Controls.Add(Me.Label133)
        GroupBox_SensorRole.Controls.Add(Me.Label132)
        GroupBox_SensorRole.Controls.Add(Me.Label129)
        GroupBox_SensorRole.Controls.Add(Me.Label128)
        GroupBox_SensorRole.Controls.Add(Me.Label61)
        GroupBox_SensorRole.Controls.Add(Me.Def_Sensor_Role_Number_04_Shutter_1_Open)
        GroupBox_SensorRole.Controls.Add(Me.Label62)
        GroupBox_SensorRole.Controls.Add(Me.Def_Sensor_Role_Number_03_Home)
        GroupBox_SensorRole.Controls.Add(Me.Label63)
        Me.HelpProvider1.SetHelpKeyword(GroupBox_SensorRole, "470")
        Me.HelpProvider1.SetHelpNavigator(GroupBox_SensorRole, System.Windows.Forms.HelpNavigator.TopicId)
        GroupBox_SensorRole.Location = New System.Drawing.Point(8, 9)
        GroupBox_SensorRole.Name = "GroupBox_SensorRole"
        Me.HelpProvider1.SetShowHelp(GroupBox_SensorRole, True)
        GroupBox_SensorRole.Size = New System.Drawing.Size(155, 354)
        GroupBox_SensorRole.TabIndex = 64
        GroupBox_SensorRole.TabStop = False
        GroupBox_SensorRole.Text = "Role for Sensors Number"
        '
        'Def_Sensor_Role_Number_02_Rotate_CCW
        '
        Me.Def_Sensor_Role_Number_02_Rotate_CCW.Location = New System.Drawing.Point(113, 45)
        Me.Def_Sensor_Role_Number_02_Rotate_CCW.Name = "Def_Sensor_Role_Number_02_Rotate_CCW"
        Me.Def_Sensor_Role_Number_02_Rotate_CCW.Size = New System.Drawing.Size(28, 20)
        Me.Def_Sensor_Role_Number_02_Rotate_CCW.TabIndex = 1
        Me.Def_Sensor_Role_Number_02_Rotate_CCW.Text = "2"
        '
        'Def_Sensor_Role_Number_01_Az_Counter
        '
        Me.Def_Sensor_Role_Number_01_Az_Counter.Location = New System.Drawing.Point(113, 19)
        Me.Def_Sensor_Role_Number_01_Az_Counter.Name = "Def_Sensor_Role_Number_01_Az_Counter"
        Me.Def_Sensor_Role_Number_01_Az_Counter.Size = New System.Drawing.Size(28, 20)
        Me.Def_Sensor_Role_Number_01_Az_Counter.TabIndex = 0
        Me.Def_Sensor_Role_Number_01_Az_Counter.Text = "1"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(7, 22)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(59, 13)
        Me.Label59.TabIndex = 2
        Me.Label59.Text = "Az Counter"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(7, 48)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(67, 13)
        Me.Label60.TabIndex = 3
        Me.Label60.Text = "Rotate CCW"
        '
        'Def_Sensor_Role_Number_13_Free_Input
        '
        Me.Def_Sensor_Role_Number_13_Free_Input.Location = New System.Drawing.Point(113, 329)
        Me.Def_Sensor_Role_Number_13_Free_Input.Name = "Def_Sensor_Role_Number_13_Free_Input"
        Me.Def_Sensor_Role_Number_13_Free_Input.Size = New System.Drawing.Size(28, 20)
        Me.Def_Sensor_Role_Number_13_Free_Input.TabIndex = 4
        Me.Def_Sensor_Role_Number_13_Free_Input.Text = "13"
        '
        'Def_Sensor_Role_Number_12_Power_Failure
        '
        Me.Def_Sensor_Role_Number_12_Power_Failure.Location = New System.Drawing.Point(113, 303)
        Me.Def_Sensor_Role_Number_12_Power_Failure.Name = "Def_Sensor_Role_Number_12_Power_Failure"
        Me.Def_Sensor_Role_Number_12_Power_Failure.Size = New System.Drawing.Size(28, 20)
        Me.Def_Sensor_Role_Number_12_Power_Failure.TabIndex = 4
        Me.Def_Sensor_Role_Number_12_Power_Failure.Text = "12"
        '
        'Def_Sensor_Role_Number_11_Observatory_Safe
        '
        Me.Def_Sensor_Role_Number_11_Observatory_Safe.Location = New System.Drawing.Point(113, 277)
        Me.Def_Sensor_Role_Number_11_Observatory_Safe.Name = "Def_Sensor_Role_Number_11_Observatory_Safe"
        Me.Def_Sensor_Role_Number_11_Observatory_Safe.Size = New System.Drawing.Size(28, 20)
        Me.Def_Sensor_Role_Number_11_Observatory_Safe.TabIndex = 4
        Me.Def_Sensor_Role_Number_11_Observatory_Safe.Text = "11"
        '
        'Def_Sensor_Role_Number_10_Cloud_Sensor
        '
        Me.Def_Sensor_Role_Number_10_Cloud_Sensor.Location = New System.Drawing.Point(113, 251)
        Me.Def_Sensor_Role_Number_10_Cloud_Sensor.Name = "Def_Sensor_Role_Number_10_Cloud_Sensor"
        Me.Def_Sensor_Role_Number_10_Cloud_Sensor.Size = New System.Drawing.Size(28, 20)
        Me.Def_Sensor_Role_Number_10_Cloud_Sensor.TabIndex = 4
        Me.Def_Sensor_Role_Number_10_Cloud_Sensor.Text = "10"
        '
        'Def_Sensor_Role_Number_09_Rain_Sensor
        '
        Me.Def_Sensor_Role_Number_09_Rain_Sensor.Location = New System.Drawing.Point(113, 225)
        Me.Def_Sensor_Role_Number_09_Rain_Sensor.Name = "Def_Sensor_Role_Number_09_Rain_Sensor"
        Me.Def_Sensor_Role_Number_09_Rain_Sensor.Size = New System.Drawing.Size(28, 20)
        Me.Def_Sensor_Role_Number_09_Rain_Sensor.TabIndex = 4
        Me.Def_Sensor_Role_Number_09_Rain_Sensor.Text = "9"
        '
        'Def_Sensor_Role_Number_08_Scope_At_Home
        '
        Me.Def_Sensor_Role_Number_08_Scope_At_Home.Location = New System.Drawing.Point(113, 199)
        Me.Def_Sensor_Role_Number_08_Scope_At_Home.Name = "Def_Sensor_Role_Number_08_Scope_At_Home"
        Me.Def_Sensor_Role_Number_08_Scope_At_Home.Size = New System.Drawing.Size(28, 20)
        Me.Def_Sensor_Role_Number_08_Scope_At_Home.TabIndex = 4
        Me.Def_Sensor_Role_Number_08_Scope_At_Home.Text = "8"
        '
        'Def_Sensor_Role_Number_07_Shutter_2_Close
        '
        Me.Def_Sensor_Role_Number_07_Shutter_2_Close.Location = New System.Drawing.Point(113, 173)
        Me.Def_Sensor_Role_Number_07_Shutter_2_Close.Name = "Def_Sensor_Role_Number_07_Shutter_2_Close"
        Me.Def_Sensor_Role_Number_07_Shutter_2_Close.Size = New System.Drawing.Size(28, 20)
        Me.Def_Sensor_Role_Number_07_Shutter_2_Close.TabIndex = 4
        Me.Def_Sensor_Role_Number_07_Shutter_2_Close.Text = "7"
        '
        'Def_Sensor_Role_Number_06_Shutter_2_Open
        '
        Me.Def_Sensor_Role_Number_06_Shutter_2_Open.Location = New System.Drawing.Point(113, 148)
        Me.Def_Sensor_Role_Number_06_Shutter_2_Open.Name = "Def_Sensor_Role_Number_06_Shutter_2_Open"
        Me.Def_Sensor_Role_Number_06_Shutter_2_Open.Size = New System.Drawing.Size(28, 20)
        Me.Def_Sensor_Role_Number_06_Shutter_2_Open.TabIndex = 4
        Me.Def_Sensor_Role_Number_06_Shutter_2_Open.Text = "6"
        '
        'Def_Sensor_Role_Number_05_Shutter_1_Close
        '
        Me.Def_Sensor_Role_Number_05_Shutter_1_Close.Location = New System.Drawing.Point(113, 123)
        Me.Def_Sensor_Role_Number_05_Shutter_1_Close.Name = "Def_Sensor_Role_Number_05_Shutter_1_Close"
        Me.Def_Sensor_Role_Number_05_Shutter_1_Close.Size = New System.Drawing.Size(28, 20)
        Me.Def_Sensor_Role_Number_05_Shutter_1_Close.TabIndex = 4
        Me.Def_Sensor_Role_Number_05_Shutter_1_Close.Text = "5"
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Location = New System.Drawing.Point(7, 332)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(55, 13)
        Me.Label137.TabIndex = 5
        Me.Label137.Text = "Free Input"
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(7, 306)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(71, 13)
        Me.Label136.TabIndex = 5
        Me.Label136.Text = "Power Failure"
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(7, 280)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(89, 13)
        Me.Label135.TabIndex = 5
        Me.Label135.Text = "Observatory Safe"
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(7, 254)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(70, 13)
        Me.Label134.TabIndex = 5
        Me.Label134.Text = "Cloud Sensor"
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(7, 228)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(65, 13)
        Me.Label133.TabIndex = 5
        Me.Label133.Text = "Rain Sensor"
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(7, 202)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(82, 13)
        Me.Label132.TabIndex = 5
        Me.Label132.Text = "Scope At Home"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(7, 176)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(79, 13)
        Me.Label129.TabIndex = 5
        Me.Label129.Text = "Shutter 2 Close"
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(7, 151)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(79, 13)
        Me.Label128.TabIndex = 5
        Me.Label128.Text = "Shutter 2 Open"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(7, 126)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(79, 13)
        Me.Label61.TabIndex = 5
        Me.Label61.Text = "Shutter 1 Close"
        '
        'Def_Sensor_Role_Number_04_Shutter_1_Open
        '
        Me.Def_Sensor_Role_Number_04_Shutter_1_Open.Location = New System.Drawing.Point(113, 97)
        Me.Def_Sensor_Role_Number_04_Shutter_1_Open.Name = "Def_Sensor_Role_Number_04_Shutter_1_Open"
        Me.Def_Sensor_Role_Number_04_Shutter_1_Open.Size = New System.Drawing.Size(28, 20)
        Me.Def_Sensor_Role_Number_04_Shutter_1_Open.TabIndex = 4
        Me.Def_Sensor_Role_Number_04_Shutter_1_Open.Text = "4"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(7, 100)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(79, 13)
        Me.Label62.TabIndex = 5
        Me.Label62.Text = "Shutter 1 Open"
        '
        'Def_Sensor_Role_Number_03_Home
        '
        Me.Def_Sensor_Role_Number_03_Home.Location = New System.Drawing.Point(113, 71)
        Me.Def_Sensor_Role_Number_03_Home.Name = "Def_Sensor_Role_Number_03_Home"
        Me.Def_Sensor_Role_Number_03_Home.Size = New System.Drawing.Size(28, 20)
        Me.Def_Sensor_Role_Number_03_Home.TabIndex = 4
        Me.Def_Sensor_Role_Number_03_Home.Text = "3"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(7, 74)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(79, 13)
        Me.Label63.TabIndex = 5
        Me.Label63.Text = "Dome At Home"
        '
        'DomeHeat
        '
        DomeHeat.Controls.Add(Me.GroupBox10)
        Me.DomeHeat.Controls.Add(GroupBox7)
        DomeHeat.Location = New System.Drawing.Point(4, 22)
        DomeHeat.Name = "DomeHeat"
        DomeHeat.Size = New System.Drawing.Size(422, 413)
        DomeHeat.TabIndex = 7
        DomeHeat.Text = "Dome Heat"
        DomeHeat.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.def_thermometers_name_2)
        Me.GroupBox10.Controls.Add(Me.def_thermometers_name_1)
        Me.GroupBox10.Controls.Add(Me.Label153)
        Me.GroupBox10.Controls.Add(Me.Def_Thermometers_Delta_Temp)
        Me.GroupBox10.Controls.Add(Me.Label154)
        Me.GroupBox10.Controls.Add(Me.Def_Thermometers_RelayName_2)
        Me.GroupBox10.Controls.Add(Me.Def_Thermometers_RelayName_1)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 245)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(398, 73)
        Me.GroupBox10.TabIndex = 94
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Delta Temerature for Fan/Heater Control"
        '
        'def_thermometers_name_2
        '
        Me.def_thermometers_name_2.FormattingEnabled = True
        Me.def_thermometers_name_2.Items.AddRange(New Object() {"Card Temp. In", "Card Temp. Out", "Card Temp. Hum.", "Temp. CloudSensor", "Weather Temp. In", "Weather Temp. Out"})
        Me.def_thermometers_name_2.Location = New System.Drawing.Point(270, 43)
        Me.def_thermometers_name_2.Name = "def_thermometers_name_2"
        Me.def_thermometers_name_2.Size = New System.Drawing.Size(122, 21)
        Me.def_thermometers_name_2.TabIndex = 92
        Me.def_thermometers_name_2.Text = "Card Temp. Out"
        ToolTip1.SetToolTip(Me.def_thermometers_name_2, "Select thermometer 2")
        '
        'def_thermometers_name_1
        '
        Me.def_thermometers_name_1.FormattingEnabled = True
        Me.def_thermometers_name_1.Items.AddRange(New Object() {"Card Temp. In", "Card Temp. Out", "Card Temp. Hum.", "Temp. CloudSensor", "Weather Temp. In", "Weather Temp. Out"})
        Me.def_thermometers_name_1.Location = New System.Drawing.Point(270, 16)
        Me.def_thermometers_name_1.Name = "def_thermometers_name_1"
        Me.def_thermometers_name_1.Size = New System.Drawing.Size(122, 21)
        Me.def_thermometers_name_1.TabIndex = 92
        Me.def_thermometers_name_1.Text = "Card Temp. In"
        ToolTip1.SetToolTip(Me.def_thermometers_name_1, "Select thermometer 1")
        '
        'Def_Thermometers_RelayName_2
        '
        Me.Def_Thermometers_RelayName_2.FormattingEnabled = True
        Me.Def_Thermometers_RelayName_2.Items.AddRange(New Object() {"none", "CCD", "Light", "Fan", "Rel1", "Rel2", "Rel3", "Rel4", "Rel_Shutter_1_Open", "Rel_Shutter_1_Close", "Rel_Shutter_2_Open", "Rel_Shutter_2_Close"})
        Me.Def_Thermometers_RelayName_2.Location = New System.Drawing.Point(210, 16)
        Me.Def_Thermometers_RelayName_2.Name = "Def_Thermometers_RelayName_2"
        Me.Def_Thermometers_RelayName_2.Size = New System.Drawing.Size(54, 21)
        Me.Def_Thermometers_RelayName_2.TabIndex = 3
        Me.Def_Thermometers_RelayName_2.Text = "none"
        ToolTip1.SetToolTip(Me.Def_Thermometers_RelayName_2, "Select relay to activate for delta temp.")
        '
        'Def_Thermometers_RelayName_1
        '
        Me.Def_Thermometers_RelayName_1.FormattingEnabled = True
        Me.Def_Thermometers_RelayName_1.Items.AddRange(New Object() {"none", "CCD", "Light", "Fan", "Rel1", "Rel2", "Rel3", "Rel4", "Rel_Shutter_1_Open", "Rel_Shutter_1_Close", "Rel_Shutter_2_Open", "Rel_Shutter_2_Close"})
        Me.Def_Thermometers_RelayName_1.Location = New System.Drawing.Point(150, 16)
        Me.Def_Thermometers_RelayName_1.Name = "Def_Thermometers_RelayName_1"
        Me.Def_Thermometers_RelayName_1.Size = New System.Drawing.Size(54, 21)
        Me.Def_Thermometers_RelayName_1.TabIndex = 3
        Me.Def_Thermometers_RelayName_1.Text = "none"
        ToolTip1.SetToolTip(Me.Def_Thermometers_RelayName_1, "Select relay to activate for delta temp.")
        '
        'GroupBox7
        '
        GroupBox7.Controls.Add(Me.Label180)
        GroupBox7.Controls.Add(Me.Label163)
        GroupBox7.Controls.Add(Me.Def_Temp_CloudSensor_Active_If_Biger_Lower)
        GroupBox7.Controls.Add(Me.Def_Temp_Weather_Out_Active_If_Biger_Lower)
        GroupBox7.Controls.Add(Me.Def_Temp_Offset_Out)
        GroupBox7.Controls.Add(Me.Def_Temp_Weather_In_Active_If_Biger_Lower)
        GroupBox7.Controls.Add(Me.Label162)
        GroupBox7.Controls.Add(Me.Def_Temp_Hum_Active_If_Biger_Lower)
        GroupBox7.Controls.Add(Me.Def_Temp_Offset_In)
        GroupBox7.Controls.Add(Me.Def_Temp_Offset_CloudSensor)
        GroupBox7.Controls.Add(Me.Def_Temp_Offset_Weather_Out)
        GroupBox7.Controls.Add(Me.Def_Temp_Offset_Weather_In)
        GroupBox7.Controls.Add(Me.Def_Temp_Offset_Humidity)
        GroupBox7.Controls.Add(Me.Def_Temp_Out_Active_If_Biger_Lower)
        GroupBox7.Controls.Add(Me.Def_Temp_In_Active_If_Biger_Lower)
        GroupBox7.Controls.Add(Me.Label176)
        GroupBox7.Controls.Add(Me.Label174)
        GroupBox7.Controls.Add(Me.Label175)
        GroupBox7.Controls.Add(Me.Label173)
        GroupBox7.Controls.Add(Me.Def_Temp_CloudSensor_Treshold)
        GroupBox7.Controls.Add(Me.Def_Temp_Weather_Out_Treshold)
        GroupBox7.Controls.Add(Me.Def_Temp_Weather_In_Treshold)
        GroupBox7.Controls.Add(Me.Def_Temp_Hum_Treshold)
        GroupBox7.Controls.Add(Me.Label179)
        GroupBox7.Controls.Add(Me.Label178)
        GroupBox7.Controls.Add(Me.Def_Temp_Out_Treshold)
        GroupBox7.Controls.Add(Me.Label177)
        GroupBox7.Controls.Add(Me.Def_Temp_In_Treshold)
        GroupBox7.Controls.Add(Me.Label172)
        GroupBox7.Controls.Add(Me.Def_Temp_CloudSensor_ActiveRelay2)
        GroupBox7.Controls.Add(Me.Def_Temp_Weather_Out_ActiveRelay2)
        GroupBox7.Controls.Add(Me.Label161)
        GroupBox7.Controls.Add(Me.Def_Temp_Weather_In_ActiveRelay2)
        GroupBox7.Controls.Add(Me.Def_Temp_CloudSensor_ActiveRelay1)
        GroupBox7.Controls.Add(Me.Def_Temp_Weather_Out_ActiveRelay1)
        GroupBox7.Controls.Add(Me.Label160)
        GroupBox7.Controls.Add(Me.Def_Temp_Weather_In_ActiveRelay1)
        GroupBox7.Controls.Add(Me.Def_Temp_Hum_ActiveRelay2)
        GroupBox7.Controls.Add(Me.Def_Temp_Hum_ActiveRelay1)
        GroupBox7.Controls.Add(Me.Def_Temp_Out_ActiveRelay2)
    End Sub

End Class
