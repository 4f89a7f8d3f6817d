Partial Class MiveViaMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MiveViaMain))
        Me.ButtonShuterOn = New System.Windows.Forms.Button
        Me.ButtonCW = New System.Windows.Forms.Button
        Me.ButtonCCW = New System.Windows.Forms.Button
        Me.ButtonPark = New System.Windows.Forms.Button
        Me.ButtonSyncScope = New System.Windows.Forms.Button
        Me.ButtonHome = New System.Windows.Forms.Button
        Me.ButtonShuterOff = New System.Windows.Forms.Button
        Me.TelescopeAlt = New System.Windows.Forms.Label
        Me.LabelCurrentDomePosition = New System.Windows.Forms.Label
        Me.ButtonGoTo = New System.Windows.Forms.Button
        Me.DomeMoveDirection = New System.Windows.Forms.Label
        Me.button_Config = New System.Windows.Forms.Button
        Me.Sensor5_Label = New System.Windows.Forms.Label
        Me.Sensor4_Label = New System.Windows.Forms.Label
        Me.Sensor3_Label = New System.Windows.Forms.Label
        Me.Sensor1_Label = New System.Windows.Forms.Label
        Me.Sensor5 = New System.Windows.Forms.CheckBox
        Me.Sensor4 = New System.Windows.Forms.CheckBox
        Me.Sensor3 = New System.Windows.Forms.CheckBox
        Me.Sensor1 = New System.Windows.Forms.CheckBox
        Me.ButtonSkyTrack = New System.Windows.Forms.Button
        Me.DomeActionLabel = New System.Windows.Forms.Label
        Me.ShutterStateLabel = New System.Windows.Forms.Label
        Me.ButtonShuterStop = New System.Windows.Forms.Button
        Me.LabelDomeGoToPosition = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ButtonExit = New System.Windows.Forms.Button
        Me.ButtonDomeStop = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ErrorStateLabel = New System.Windows.Forms.Label
        Me.AscomButton = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button_DomeMap = New System.Windows.Forms.Button
        Me.Telescope_Status = New System.Windows.Forms.Label
        Me.ButtonTelescopePark = New System.Windows.Forms.Button
        Me.ButtonTelescopeHome = New System.Windows.Forms.Button
        Me.Scope_Pier_Side = New System.Windows.Forms.CheckBox
        Me.ButtonTelescopeConnect = New System.Windows.Forms.Button
        Me.TelescopeDec = New System.Windows.Forms.Label
        Me.TelescopeHa = New System.Windows.Forms.Label
        Me.TelescopeAz = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.CurrentScriptName = New System.Windows.Forms.Label
        Me.Button_REL4 = New System.Windows.Forms.Button
        Me.Button_REL3 = New System.Windows.Forms.Button
        Me.Button_REL2 = New System.Windows.Forms.Button
        Me.Button_REL1 = New System.Windows.Forms.Button
        Me.Label_AtPark = New System.Windows.Forms.Label
        Me.CheckBox_Map_Standard = New System.Windows.Forms.CheckBox
        Me.Label_MapPointStatus = New System.Windows.Forms.Label
        Me.ButtonOnOff_All = New System.Windows.Forms.Button
        Me.Ico_Telescope = New System.Windows.Forms.PictureBox
        Me.Ico_CCD = New System.Windows.Forms.PictureBox
        Me.Ico_Light = New System.Windows.Forms.PictureBox
        Me.Ico_Fan = New System.Windows.Forms.PictureBox
        Me.DomeActionLabelSmallSize = New System.Windows.Forms.Label
        Me.Label_Wind = New System.Windows.Forms.Label
        Me.ButtonTopMost = New System.Windows.Forms.Button
        Me.ButtonMinMaxInterface = New System.Windows.Forms.Button
        Me.Label_AtHome = New System.Windows.Forms.Label
        Me.Shutter_ProgressBar = New System.Windows.Forms.ProgressBar
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Sensor7 = New System.Windows.Forms.CheckBox
        Me.Sensor6 = New System.Windows.Forms.CheckBox
        Me.Sensor7_Label = New System.Windows.Forms.Label
        Me.Sensor6_Label = New System.Windows.Forms.Label
        Me.ProgresIndicator = New System.Windows.Forms.Label
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonDerotate = New System.Windows.Forms.Button
        Me.CurrentDomeGoToPosition = New System.Windows.Forms.ComboBox
        Me.CheckBox_Weather_Protect = New System.Windows.Forms.CheckBox
        Me.CheckBox_Wind_Sync = New System.Windows.Forms.CheckBox
        Me.ScriptName = New System.Windows.Forms.ComboBox
        Me.ScriptListBox = New System.Windows.Forms.RichTextBox
        Me.ComboBox_Script_Command = New System.Windows.Forms.ComboBox
        Me.ComboBoxScript_Parameter1 = New System.Windows.Forms.ComboBox
        Me.ComboBoxScript_Parameter2 = New System.Windows.Forms.ComboBox
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.Shutter_2_Counter_Reset = New System.Windows.Forms.Button
        Me.Shutter_1_Counter_Reset = New System.Windows.Forms.Button
        Me.Label_Shutter_2_Counter_Value = New System.Windows.Forms.Label
        Me.Label_Shutter_2_Counter_MaxValue = New System.Windows.Forms.Label
        Me.Label_Shutter_1_Counter_MaxValue = New System.Windows.Forms.Label
        Me.Label_Shutter_1_Counter_Value = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label_Shutter_Position_In_Degree = New System.Windows.Forms.Label
        Me.PictureBox_Rain = New System.Windows.Forms.PictureBox
        Me.PictureBox_WeatherProtect = New System.Windows.Forms.PictureBox
        Me.PictureBox_DomeImage = New System.Windows.Forms.PictureBox
        Me.PictureBox_Radar = New System.Windows.Forms.PictureBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage_Main = New System.Windows.Forms.TabPage
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Button_PowerOnOff = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Oposite_Position = New System.Windows.Forms.CheckBox
        Me.TabPage_Script = New System.Windows.Forms.TabPage
        Me.Button_Add_Line = New System.Windows.Forms.Button
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.ButtonScript_Save = New System.Windows.Forms.Button
        Me.Button_ScriptClear = New System.Windows.Forms.Button
        Me.Button_Script_Run = New System.Windows.Forms.Button
        Me.TabPage_Relays = New System.Windows.Forms.TabPage
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.Relay12 = New System.Windows.Forms.CheckBox
        Me.Label_Relay10 = New System.Windows.Forms.Label
        Me.Relay11 = New System.Windows.Forms.CheckBox
        Me.Label_Relay9 = New System.Windows.Forms.Label
        Me.Relay10 = New System.Windows.Forms.CheckBox
        Me.Label_Relay11 = New System.Windows.Forms.Label
        Me.Relay9 = New System.Windows.Forms.CheckBox
        Me.Label_Relay12 = New System.Windows.Forms.Label
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.Relay5 = New System.Windows.Forms.CheckBox
        Me.Relay6 = New System.Windows.Forms.CheckBox
        Me.Label_Relay8 = New System.Windows.Forms.Label
        Me.Relay7 = New System.Windows.Forms.CheckBox
        Me.Label_Relay7 = New System.Windows.Forms.Label
        Me.Label_Relay6 = New System.Windows.Forms.Label
        Me.Label_Relay5 = New System.Windows.Forms.Label
        Me.Relay8 = New System.Windows.Forms.CheckBox
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.Label_Relay2 = New System.Windows.Forms.Label
        Me.Label_Relay3 = New System.Windows.Forms.Label
        Me.Relay1 = New System.Windows.Forms.CheckBox
        Me.Label_Relay4 = New System.Windows.Forms.Label
        Me.Relay2 = New System.Windows.Forms.CheckBox
        Me.Label_Relay1 = New System.Windows.Forms.Label
        Me.Relay3 = New System.Windows.Forms.CheckBox
        Me.Relay4 = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Relay14 = New System.Windows.Forms.CheckBox
        Me.Relay13 = New System.Windows.Forms.CheckBox
        Me.Label_Relay13 = New System.Windows.Forms.Label
        Me.Label_Relay14 = New System.Windows.Forms.Label
        Me.TabPage_Sensors = New System.Windows.Forms.TabPage
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.CheckBox_RainSensor = New System.Windows.Forms.CheckBox
        Me.CheckBox_CloudSensor = New System.Windows.Forms.CheckBox
        Me.CheckBox_ScopeAtHome = New System.Windows.Forms.CheckBox
        Me.CheckBox_FreeInput = New System.Windows.Forms.CheckBox
        Me.CheckBox_ObservSafe = New System.Windows.Forms.CheckBox
        Me.CheckBox_PowerFailure = New System.Windows.Forms.CheckBox
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Label_DewPoint = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label_Preassure = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label_Humidity = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label_TemperatureHumSensor = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label_TemperatureOutsideDome = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label_TemperatureInDome = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label_CardBatteryPower = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label_CardInternalPower = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label_ShutterBatteryPower = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label_ShutterInternalPower = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label_ShutterLinkStrength = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.CheckBox_AtPark = New System.Windows.Forms.CheckBox
        Me.CheckBox_AtHome = New System.Windows.Forms.CheckBox
        Me.CheckBox_Slaved = New System.Windows.Forms.CheckBox
        Me.CheckBox_Sleving = New System.Windows.Forms.CheckBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.TabPage_Weather = New System.Windows.Forms.TabPage
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label_DayNightSensorStatus = New System.Windows.Forms.Label
        Me.Label_SkyCondition = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label_WindSensorStatus = New System.Windows.Forms.Label
        Me.Label_RainSensorStatus = New System.Windows.Forms.Label
        Me.Label_CloudSensorStatus = New System.Windows.Forms.Label
        Me.Label_Allow_Open_Shutter = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label_Hw_Rain = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label_Hw_Preassure = New System.Windows.Forms.Label
        Me.Label_Hw_Dew_Point = New System.Windows.Forms.Label
        Me.Label_Hw_Outdor_Hum = New System.Windows.Forms.Label
        Me.Label_HW_Indor_Hum = New System.Windows.Forms.Label
        Me.Label_Hw_OutDor_Temp = New System.Windows.Forms.Label
        Me.Label_HW_Indor_Temp = New System.Windows.Forms.Label
        Me.Label_HW_WindDirection = New System.Windows.Forms.Label
        Me.Label_HW_WindSpid = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.PictureBox_CurrentSkyImage = New System.Windows.Forms.PictureBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Label_sqmVal = New System.Windows.Forms.Label
        Me.ProgressBar_GoToBadWeatherCounter = New System.Windows.Forms.ProgressBar
        Me.PictureBox_SkyCondition = New System.Windows.Forms.PictureBox
        Me.Button_Sync_Dome_With_Wind = New System.Windows.Forms.Button
        Me.TabPage_Graph_Select = New System.Windows.Forms.TabPage
        Me.CheckedListBox_Sel_Graph = New System.Windows.Forms.CheckedListBox
        Me.TabPage_Graph = New System.Windows.Forms.TabPage
        Me.Zgc = New ZedGraph.ZedGraphControl
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SyncWithScopeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.CCWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GoToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ParkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.DomeStopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShutterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShutterOnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShutterOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ShutterStopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuOnOffAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ConfigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.CheckForNewVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DriverRegistrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MiveViaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.Ico_Telescope, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ico_CCD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ico_Light, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ico_Fan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        CType(Me.PictureBox_Rain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_WeatherProtect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_DomeImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Radar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage_Main.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage_Script.SuspendLayout()
        Me.TabPage_Relays.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage_Sensors.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.TabPage_Weather.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.PictureBox_CurrentSkyImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.PictureBox_SkyCondition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Graph_Select.SuspendLayout()
        Me.TabPage_Graph.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonShuterOn
        '
        Me.ButtonShuterOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonShuterOn.Location = New System.Drawing.Point(6, 15)
        Me.ButtonShuterOn.Name = "ButtonShuterOn"
        Me.ButtonShuterOn.Size = New System.Drawing.Size(101, 23)
        Me.ButtonShuterOn.TabIndex = 0
        Me.ButtonShuterOn.Text = "Open"
        Me.ToolTip1.SetToolTip(Me.ButtonShuterOn, "Open Shutter")
        Me.ButtonShuterOn.UseVisualStyleBackColor = True
        '
        'ButtonCW
        '
        Me.ButtonCW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonCW.Location = New System.Drawing.Point(6, 65)
        Me.ButtonCW.Name = "ButtonCW"
        Me.ButtonCW.Size = New System.Drawing.Size(63, 23)
        Me.ButtonCW.TabIndex = 2
        Me.ButtonCW.Text = "CW"
        Me.ToolTip1.SetToolTip(Me.ButtonCW, "Rotete dome in CW direction")
        Me.ButtonCW.UseVisualStyleBackColor = True
        '
        'ButtonCCW
        '
        Me.ButtonCCW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonCCW.Location = New System.Drawing.Point(6, 16)
        Me.ButtonCCW.Name = "ButtonCCW"
        Me.ButtonCCW.Size = New System.Drawing.Size(63, 23)
        Me.ButtonCCW.TabIndex = 1
        Me.ButtonCCW.Text = "CCW"
        Me.ToolTip1.SetToolTip(Me.ButtonCCW, "Rotete dome in CCW direction")
        Me.ButtonCCW.UseVisualStyleBackColor = True
        '
        'ButtonPark
        '
        Me.ButtonPark.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonPark.Location = New System.Drawing.Point(130, 90)
        Me.ButtonPark.Name = "ButtonPark"
        Me.ButtonPark.Size = New System.Drawing.Size(53, 22)
        Me.ButtonPark.TabIndex = 3
        Me.ButtonPark.Text = "Park"
        Me.ToolTip1.SetToolTip(Me.ButtonPark, "Goto Park position")
        Me.ButtonPark.UseVisualStyleBackColor = True
        '
        'ButtonSyncScope
        '
        Me.ButtonSyncScope.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonSyncScope.Location = New System.Drawing.Point(79, 16)
        Me.ButtonSyncScope.Name = "ButtonSyncScope"
        Me.ButtonSyncScope.Size = New System.Drawing.Size(104, 23)
        Me.ButtonSyncScope.TabIndex = 5
        Me.ButtonSyncScope.Text = "Scope Sync"
        Me.ToolTip1.SetToolTip(Me.ButtonSyncScope, "Sync dome position with the telescope")
        Me.ButtonSyncScope.UseVisualStyleBackColor = True
        '
        'ButtonHome
        '
        Me.ButtonHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonHome.ForeColor = System.Drawing.Color.Maroon
        Me.ButtonHome.Location = New System.Drawing.Point(79, 90)
        Me.ButtonHome.Name = "ButtonHome"
        Me.ButtonHome.Size = New System.Drawing.Size(50, 22)
        Me.ButtonHome.TabIndex = 4
        Me.ButtonHome.Text = "Home"
        Me.ToolTip1.SetToolTip(Me.ButtonHome, "Find Home Position")
        Me.ButtonHome.UseVisualStyleBackColor = True
        '
        'ButtonShuterOff
        '
        Me.ButtonShuterOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonShuterOff.Location = New System.Drawing.Point(6, 61)
        Me.ButtonShuterOff.Name = "ButtonShuterOff"
        Me.ButtonShuterOff.Size = New System.Drawing.Size(101, 23)
        Me.ButtonShuterOff.TabIndex = 6
        Me.ButtonShuterOff.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.ButtonShuterOff, "Close Shutter")
        Me.ButtonShuterOff.UseVisualStyleBackColor = True
        '
        'TelescopeAlt
        '
        Me.TelescopeAlt.AutoSize = True
        Me.TelescopeAlt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TelescopeAlt.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TelescopeAlt.Location = New System.Drawing.Point(33, 18)
        Me.TelescopeAlt.Name = "TelescopeAlt"
        Me.TelescopeAlt.Size = New System.Drawing.Size(34, 13)
        Me.TelescopeAlt.TabIndex = 9
        Me.TelescopeAlt.Text = "---.--.--"
        Me.TelescopeAlt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelCurrentDomePosition
        '
        Me.LabelCurrentDomePosition.AutoSize = True
        Me.LabelCurrentDomePosition.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LabelCurrentDomePosition.ForeColor = System.Drawing.Color.Maroon
        Me.LabelCurrentDomePosition.Location = New System.Drawing.Point(5, 16)
        Me.LabelCurrentDomePosition.Name = "LabelCurrentDomePosition"
        Me.LabelCurrentDomePosition.Size = New System.Drawing.Size(123, 34)
        Me.LabelCurrentDomePosition.TabIndex = 10
        Me.LabelCurrentDomePosition.Text = "000:00:00"
        Me.ToolTip1.SetToolTip(Me.LabelCurrentDomePosition, "Dome Position")
        Me.LabelCurrentDomePosition.UseCompatibleTextRendering = True
        '
        'ButtonGoTo
        '
        Me.ButtonGoTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonGoTo.Location = New System.Drawing.Point(79, 41)
        Me.ButtonGoTo.Name = "ButtonGoTo"
        Me.ButtonGoTo.Size = New System.Drawing.Size(48, 23)
        Me.ButtonGoTo.TabIndex = 12
        Me.ButtonGoTo.Text = "GoTo"
        Me.ToolTip1.SetToolTip(Me.ButtonGoTo, "Doe GoTo Az position described below")
        Me.ButtonGoTo.UseVisualStyleBackColor = True
        '
        'DomeMoveDirection
        '
        Me.DomeMoveDirection.AutoSize = True
        Me.DomeMoveDirection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DomeMoveDirection.Location = New System.Drawing.Point(60, 39)
        Me.DomeMoveDirection.Name = "DomeMoveDirection"
        Me.DomeMoveDirection.Size = New System.Drawing.Size(65, 13)
        Me.DomeMoveDirection.TabIndex = 24
        Me.DomeMoveDirection.Text = "Left/Right"
        Me.DomeMoveDirection.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.DomeMoveDirection, "Current rotation direction")
        '
        'button_Config
        '
        Me.button_Config.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.HelpProvider1.SetHelpKeyword(Me.button_Config, "300")
        Me.HelpProvider1.SetHelpNavigator(Me.button_Config, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me.button_Config, "")
        Me.button_Config.Location = New System.Drawing.Point(6, 44)
        Me.button_Config.Name = "button_Config"
        Me.HelpProvider1.SetShowHelp(Me.button_Config, True)
        Me.button_Config.Size = New System.Drawing.Size(59, 22)
        Me.button_Config.TabIndex = 25
        Me.button_Config.Text = "Config"
        Me.ToolTip1.SetToolTip(Me.button_Config, "Configure the dome and program parameters")
        Me.button_Config.UseVisualStyleBackColor = True
        '
        'Sensor5_Label
        '
        Me.Sensor5_Label.AutoSize = True
        Me.Sensor5_Label.Location = New System.Drawing.Point(29, 77)
        Me.Sensor5_Label.Name = "Sensor5_Label"
        Me.Sensor5_Label.Size = New System.Drawing.Size(39, 13)
        Me.Sensor5_Label.TabIndex = 43
        Me.Sensor5_Label.Text = "Label3"
        '
        'Sensor4_Label
        '
        Me.Sensor4_Label.AutoSize = True
        Me.Sensor4_Label.Location = New System.Drawing.Point(29, 57)
        Me.Sensor4_Label.Name = "Sensor4_Label"
        Me.Sensor4_Label.Size = New System.Drawing.Size(39, 13)
        Me.Sensor4_Label.TabIndex = 42
        Me.Sensor4_Label.Text = "Label3"
        '
        'Sensor3_Label
        '
        Me.Sensor3_Label.AutoSize = True
        Me.Sensor3_Label.Location = New System.Drawing.Point(29, 39)
        Me.Sensor3_Label.Name = "Sensor3_Label"
        Me.Sensor3_Label.Size = New System.Drawing.Size(39, 13)
        Me.Sensor3_Label.TabIndex = 41
        Me.Sensor3_Label.Text = "Label3"
        '
        'Sensor1_Label
        '
        Me.Sensor1_Label.AutoSize = True
        Me.Sensor1_Label.Location = New System.Drawing.Point(29, 19)
        Me.Sensor1_Label.Name = "Sensor1_Label"
        Me.Sensor1_Label.Size = New System.Drawing.Size(39, 13)
        Me.Sensor1_Label.TabIndex = 39
        Me.Sensor1_Label.Text = "Label3"
        '
        'Sensor5
        '
        Me.Sensor5.AutoSize = True
        Me.Sensor5.Enabled = False
        Me.Sensor5.Location = New System.Drawing.Point(9, 77)
        Me.Sensor5.Name = "Sensor5"
        Me.Sensor5.Size = New System.Drawing.Size(15, 14)
        Me.Sensor5.TabIndex = 38
        Me.Sensor5.UseVisualStyleBackColor = True
        '
        'Sensor4
        '
        Me.Sensor4.AutoSize = True
        Me.Sensor4.Enabled = False
        Me.Sensor4.Location = New System.Drawing.Point(9, 57)
        Me.Sensor4.Name = "Sensor4"
        Me.Sensor4.Size = New System.Drawing.Size(15, 14)
        Me.Sensor4.TabIndex = 37
        Me.Sensor4.UseVisualStyleBackColor = True
        '
        'Sensor3
        '
        Me.Sensor3.AutoSize = True
        Me.Sensor3.Enabled = False
        Me.Sensor3.Location = New System.Drawing.Point(9, 39)
        Me.Sensor3.Name = "Sensor3"
        Me.Sensor3.Size = New System.Drawing.Size(15, 14)
        Me.Sensor3.TabIndex = 36
        Me.Sensor3.UseVisualStyleBackColor = True
        '
        'Sensor1
        '
        Me.Sensor1.AutoSize = True
        Me.Sensor1.Enabled = False
        Me.Sensor1.Location = New System.Drawing.Point(9, 19)
        Me.Sensor1.Name = "Sensor1"
        Me.Sensor1.Size = New System.Drawing.Size(15, 14)
        Me.Sensor1.TabIndex = 34
        Me.Sensor1.UseVisualStyleBackColor = True
        '
        'ButtonSkyTrack
        '
        Me.ButtonSkyTrack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonSkyTrack.Location = New System.Drawing.Point(6, 90)
        Me.ButtonSkyTrack.Name = "ButtonSkyTrack"
        Me.ButtonSkyTrack.Size = New System.Drawing.Size(62, 23)
        Me.ButtonSkyTrack.TabIndex = 44
        Me.ButtonSkyTrack.Text = "Sky"
        Me.ToolTip1.SetToolTip(Me.ButtonSkyTrack, "Track Sky button")
        Me.ButtonSkyTrack.UseVisualStyleBackColor = True
        '
        'DomeActionLabel
        '
        Me.DomeActionLabel.AutoSize = True
        Me.DomeActionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DomeActionLabel.Location = New System.Drawing.Point(61, 19)
        Me.DomeActionLabel.Name = "DomeActionLabel"
        Me.DomeActionLabel.Size = New System.Drawing.Size(75, 13)
        Me.DomeActionLabel.TabIndex = 45
        Me.DomeActionLabel.Text = "DomeAction"
        Me.DomeActionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.DomeActionLabel, "Current dome command")
        '
        'ShutterStateLabel
        '
        Me.ShutterStateLabel.AutoSize = True
        Me.ShutterStateLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ShutterStateLabel.Location = New System.Drawing.Point(60, 61)
        Me.ShutterStateLabel.Name = "ShutterStateLabel"
        Me.ShutterStateLabel.Size = New System.Drawing.Size(82, 13)
        Me.ShutterStateLabel.TabIndex = 46
        Me.ShutterStateLabel.Text = "Shutter State"
        Me.ShutterStateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.ShutterStateLabel, "Shutter state - Open/Close etc.")
        '
        'ButtonShuterStop
        '
        Me.ButtonShuterStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonShuterStop.ForeColor = System.Drawing.Color.Maroon
        Me.ButtonShuterStop.Location = New System.Drawing.Point(6, 38)
        Me.ButtonShuterStop.Name = "ButtonShuterStop"
        Me.ButtonShuterStop.Size = New System.Drawing.Size(101, 23)
        Me.ButtonShuterStop.TabIndex = 47
        Me.ButtonShuterStop.Text = "Stop"
        Me.ButtonShuterStop.UseVisualStyleBackColor = True
        '
        'LabelDomeGoToPosition
        '
        Me.LabelDomeGoToPosition.AutoSize = True
        Me.LabelDomeGoToPosition.ForeColor = System.Drawing.Color.DimGray
        Me.LabelDomeGoToPosition.Location = New System.Drawing.Point(54, 59)
        Me.LabelDomeGoToPosition.Name = "LabelDomeGoToPosition"
        Me.LabelDomeGoToPosition.Size = New System.Drawing.Size(61, 17)
        Me.LabelDomeGoToPosition.TabIndex = 48
        Me.LabelDomeGoToPosition.Text = "DomeGoTo"
        Me.ToolTip1.SetToolTip(Me.LabelDomeGoToPosition, "Current dome goto azimuth")
        Me.LabelDomeGoToPosition.UseCompatibleTextRendering = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "Rotation"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "Mode"
        '
        'ButtonExit
        '
        Me.ButtonExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonExit.ForeColor = System.Drawing.Color.Maroon
        Me.ButtonExit.Location = New System.Drawing.Point(6, 19)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(59, 24)
        Me.ButtonExit.TabIndex = 52
        Me.ButtonExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.ButtonExit, "Exit (Program End)")
        Me.ButtonExit.UseVisualStyleBackColor = True
        '
        'ButtonDomeStop
        '
        Me.ButtonDomeStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonDomeStop.ForeColor = System.Drawing.Color.Maroon
        Me.ButtonDomeStop.Location = New System.Drawing.Point(6, 41)
        Me.ButtonDomeStop.Name = "ButtonDomeStop"
        Me.ButtonDomeStop.Size = New System.Drawing.Size(63, 23)
        Me.ButtonDomeStop.TabIndex = 54
        Me.ButtonDomeStop.Text = "Stop"
        Me.ButtonDomeStop.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 56
        Me.Label4.Text = "Shutter"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Location = New System.Drawing.Point(6, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 52)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "Alt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Az" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ra" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dec"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 17)
        Me.Label7.TabIndex = 63
        Me.Label7.Text = "GoTo:"
        Me.Label7.UseCompatibleTextRendering = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ErrorStateLabel)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ShutterStateLabel)
        Me.GroupBox1.Controls.Add(Me.DomeMoveDirection)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.DomeActionLabel)
        Me.GroupBox1.Controls.Add(Me.AscomButton)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 172)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(202, 81)
        Me.GroupBox1.TabIndex = 66
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dome Action"
        '
        'ErrorStateLabel
        '
        Me.ErrorStateLabel.AutoSize = True
        Me.ErrorStateLabel.BackColor = System.Drawing.Color.Transparent
        Me.ErrorStateLabel.Location = New System.Drawing.Point(73, 0)
        Me.ErrorStateLabel.Name = "ErrorStateLabel"
        Me.ErrorStateLabel.Size = New System.Drawing.Size(74, 13)
        Me.ErrorStateLabel.TabIndex = 73
        Me.ErrorStateLabel.Text = "AzCount/Error"
        Me.ToolTip1.SetToolTip(Me.ErrorStateLabel, "Card Az Counter/Error msg - click to reset error code")
        '
        'AscomButton
        '
        Me.AscomButton.BackgroundImage = My.Resources.Resources.Ascom
        Me.AscomButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.AscomButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AscomButton.Location = New System.Drawing.Point(157, 27)
        Me.AscomButton.Name = "AscomButton"
        Me.AscomButton.Size = New System.Drawing.Size(42, 50)
        Me.AscomButton.TabIndex = 72
        Me.ToolTip1.SetToolTip(Me.AscomButton, "ASCOM Link")
        Me.AscomButton.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button_DomeMap)
        Me.GroupBox2.Controls.Add(Me.Telescope_Status)
        Me.GroupBox2.Controls.Add(Me.ButtonTelescopePark)
        Me.GroupBox2.Controls.Add(Me.ButtonTelescopeHome)
        Me.GroupBox2.Controls.Add(Me.Scope_Pier_Side)
        Me.GroupBox2.Controls.Add(Me.ButtonTelescopeConnect)
        Me.GroupBox2.Controls.Add(Me.TelescopeDec)
        Me.GroupBox2.Controls.Add(Me.TelescopeHa)
        Me.GroupBox2.Controls.Add(Me.TelescopeAz)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.TelescopeAlt)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 258)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(202, 87)
        Me.GroupBox2.TabIndex = 67
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Telescope Command"
        Me.ToolTip1.SetToolTip(Me.GroupBox2, "Current telescope postion")
        '
        'Button_DomeMap
        '
        Me.Button_DomeMap.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_DomeMap.Location = New System.Drawing.Point(113, 34)
        Me.Button_DomeMap.Name = "Button_DomeMap"
        Me.Button_DomeMap.Size = New System.Drawing.Size(41, 35)
        Me.Button_DomeMap.TabIndex = 76
        Me.Button_DomeMap.Text = "Map" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Point"
        Me.ToolTip1.SetToolTip(Me.Button_DomeMap, "Map Point")
        Me.Button_DomeMap.UseVisualStyleBackColor = True
        '
        'Telescope_Status
        '
        Me.Telescope_Status.AutoSize = True
        Me.Telescope_Status.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Telescope_Status.ForeColor = System.Drawing.Color.Maroon
        Me.Telescope_Status.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Telescope_Status.Location = New System.Drawing.Point(6, 71)
        Me.Telescope_Status.Name = "Telescope_Status"
        Me.Telescope_Status.Size = New System.Drawing.Size(79, 13)
        Me.Telescope_Status.TabIndex = 75
        Me.Telescope_Status.Text = "ScopeStatus"
        Me.Telescope_Status.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Telescope_Status, "Telescope Status")
        '
        'ButtonTelescopePark
        '
        Me.ButtonTelescopePark.Location = New System.Drawing.Point(156, 34)
        Me.ButtonTelescopePark.Name = "ButtonTelescopePark"
        Me.ButtonTelescopePark.Size = New System.Drawing.Size(43, 35)
        Me.ButtonTelescopePark.TabIndex = 68
        Me.ButtonTelescopePark.Text = "Park"
        Me.ToolTip1.SetToolTip(Me.ButtonTelescopePark, "Park Scope")
        Me.ButtonTelescopePark.UseVisualStyleBackColor = True
        '
        'ButtonTelescopeHome
        '
        Me.ButtonTelescopeHome.Location = New System.Drawing.Point(156, 10)
        Me.ButtonTelescopeHome.Name = "ButtonTelescopeHome"
        Me.ButtonTelescopeHome.Size = New System.Drawing.Size(43, 24)
        Me.ButtonTelescopeHome.TabIndex = 69
        Me.ButtonTelescopeHome.Text = "Home"
        Me.ToolTip1.SetToolTip(Me.ButtonTelescopeHome, "Home Scope")
        Me.ButtonTelescopeHome.UseVisualStyleBackColor = True
        '
        'Scope_Pier_Side
        '
        Me.Scope_Pier_Side.AutoSize = True
        Me.Scope_Pier_Side.Location = New System.Drawing.Point(115, 70)
        Me.Scope_Pier_Side.Name = "Scope_Pier_Side"
        Me.Scope_Pier_Side.Size = New System.Drawing.Size(76, 17)
        Me.Scope_Pier_Side.TabIndex = 76
        Me.Scope_Pier_Side.Text = "SideOfPier"
        Me.ToolTip1.SetToolTip(Me.Scope_Pier_Side, "Telescope SideOfPier status")
        Me.Scope_Pier_Side.UseVisualStyleBackColor = True
        '
        'ButtonTelescopeConnect
        '
        Me.ButtonTelescopeConnect.Location = New System.Drawing.Point(113, 10)
        Me.ButtonTelescopeConnect.Name = "ButtonTelescopeConnect"
        Me.ButtonTelescopeConnect.Size = New System.Drawing.Size(41, 24)
        Me.ButtonTelescopeConnect.TabIndex = 70
        Me.ButtonTelescopeConnect.Text = "Conn"
        Me.ToolTip1.SetToolTip(Me.ButtonTelescopeConnect, "Connect / Disconnect Scope")
        Me.ButtonTelescopeConnect.UseVisualStyleBackColor = True
        '
        'TelescopeDec
        '
        Me.TelescopeDec.AutoSize = True
        Me.TelescopeDec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TelescopeDec.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TelescopeDec.Location = New System.Drawing.Point(33, 57)
        Me.TelescopeDec.Name = "TelescopeDec"
        Me.TelescopeDec.Size = New System.Drawing.Size(34, 13)
        Me.TelescopeDec.TabIndex = 64
        Me.TelescopeDec.Text = "---.--.--"
        Me.TelescopeDec.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TelescopeHa
        '
        Me.TelescopeHa.AutoSize = True
        Me.TelescopeHa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TelescopeHa.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TelescopeHa.Location = New System.Drawing.Point(33, 44)
        Me.TelescopeHa.Name = "TelescopeHa"
        Me.TelescopeHa.Size = New System.Drawing.Size(34, 13)
        Me.TelescopeHa.TabIndex = 63
        Me.TelescopeHa.Text = "---.--.--"
        Me.TelescopeHa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TelescopeAz
        '
        Me.TelescopeAz.AutoSize = True
        Me.TelescopeAz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TelescopeAz.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TelescopeAz.Location = New System.Drawing.Point(33, 31)
        Me.TelescopeAz.Name = "TelescopeAz"
        Me.TelescopeAz.Size = New System.Drawing.Size(34, 13)
        Me.TelescopeAz.TabIndex = 62
        Me.TelescopeAz.Text = "---.--.--"
        Me.TelescopeAz.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CurrentScriptName)
        Me.GroupBox3.Controls.Add(Me.Button_REL4)
        Me.GroupBox3.Controls.Add(Me.Button_REL3)
        Me.GroupBox3.Controls.Add(Me.Button_REL2)
        Me.GroupBox3.Controls.Add(Me.Button_REL1)
        Me.GroupBox3.Controls.Add(Me.Label_AtPark)
        Me.GroupBox3.Controls.Add(Me.CheckBox_Map_Standard)
        Me.GroupBox3.Controls.Add(Me.Label_MapPointStatus)
        Me.GroupBox3.Controls.Add(Me.ButtonOnOff_All)
        Me.GroupBox3.Controls.Add(Me.Ico_Telescope)
        Me.GroupBox3.Controls.Add(Me.Ico_CCD)
        Me.GroupBox3.Controls.Add(Me.Ico_Light)
        Me.GroupBox3.Controls.Add(Me.Ico_Fan)
        Me.GroupBox3.Controls.Add(Me.DomeActionLabelSmallSize)
        Me.GroupBox3.Controls.Add(Me.LabelDomeGoToPosition)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label_Wind)
        Me.GroupBox3.Controls.Add(Me.ButtonTopMost)
        Me.GroupBox3.Controls.Add(Me.ButtonMinMaxInterface)
        Me.GroupBox3.Controls.Add(Me.LabelCurrentDomePosition)
        Me.GroupBox3.Controls.Add(Me.Label_AtHome)
        Me.GroupBox3.Controls.Add(Me.Shutter_ProgressBar)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(202, 163)
        Me.GroupBox3.TabIndex = 68
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Dome Position"
        '
        'CurrentScriptName
        '
        Me.CurrentScriptName.AutoSize = True
        Me.CurrentScriptName.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.CurrentScriptName.Location = New System.Drawing.Point(8, 12)
        Me.CurrentScriptName.Name = "CurrentScriptName"
        Me.CurrentScriptName.Size = New System.Drawing.Size(25, 9)
        Me.CurrentScriptName.TabIndex = 80
        Me.CurrentScriptName.Text = "Script"
        '
        'Button_REL4
        '
        Me.Button_REL4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_REL4.Location = New System.Drawing.Point(146, 115)
        Me.Button_REL4.Name = "Button_REL4"
        Me.Button_REL4.Size = New System.Drawing.Size(45, 28)
        Me.Button_REL4.TabIndex = 79
        Me.Button_REL4.Text = "REL4"
        Me.ToolTip1.SetToolTip(Me.Button_REL4, "Relase 4 On/Off")
        Me.Button_REL4.UseVisualStyleBackColor = True
        '
        'Button_REL3
        '
        Me.Button_REL3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_REL3.Location = New System.Drawing.Point(100, 115)
        Me.Button_REL3.Name = "Button_REL3"
        Me.Button_REL3.Size = New System.Drawing.Size(45, 28)
        Me.Button_REL3.TabIndex = 79
        Me.Button_REL3.Text = "REL3"
        Me.ToolTip1.SetToolTip(Me.Button_REL3, "Relase 3 On/Off")
        Me.Button_REL3.UseVisualStyleBackColor = True
        '
        'Button_REL2
        '
        Me.Button_REL2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_REL2.Location = New System.Drawing.Point(54, 115)
        Me.Button_REL2.Name = "Button_REL2"
        Me.Button_REL2.Size = New System.Drawing.Size(45, 28)
        Me.Button_REL2.TabIndex = 79
        Me.Button_REL2.Text = "REL2"
        Me.ToolTip1.SetToolTip(Me.Button_REL2, "Relase 2 On/Off")
        Me.Button_REL2.UseVisualStyleBackColor = True
        '
        'Button_REL1
        '
        Me.Button_REL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_REL1.Location = New System.Drawing.Point(8, 115)
        Me.Button_REL1.Name = "Button_REL1"
        Me.Button_REL1.Size = New System.Drawing.Size(45, 28)
        Me.Button_REL1.TabIndex = 79
        Me.Button_REL1.Text = "REL1"
        Me.ToolTip1.SetToolTip(Me.Button_REL1, "Relase 1 On/Off")
        Me.Button_REL1.UseVisualStyleBackColor = True
        '
        'Label_AtPark
        '
        Me.Label_AtPark.AutoSize = True
        Me.Label_AtPark.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_AtPark.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label_AtPark.Location = New System.Drawing.Point(144, 21)
        Me.Label_AtPark.Name = "Label_AtPark"
        Me.Label_AtPark.Size = New System.Drawing.Size(45, 13)
        Me.Label_AtPark.TabIndex = 78
        Me.Label_AtPark.Text = "AtPark"
        Me.Label_AtPark.Visible = False
        '
        'CheckBox_Map_Standard
        '
        Me.CheckBox_Map_Standard.AutoSize = True
        Me.CheckBox_Map_Standard.Location = New System.Drawing.Point(161, 146)
        Me.CheckBox_Map_Standard.Name = "CheckBox_Map_Standard"
        Me.CheckBox_Map_Standard.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_Map_Standard.TabIndex = 77
        Me.ToolTip1.SetToolTip(Me.CheckBox_Map_Standard, "Use Dome Map or Standard Scope to Dome position algorytm")
        Me.CheckBox_Map_Standard.UseVisualStyleBackColor = True
        '
        'Label_MapPointStatus
        '
        Me.Label_MapPointStatus.AutoSize = True
        Me.Label_MapPointStatus.BackColor = System.Drawing.Color.Transparent
        Me.Label_MapPointStatus.ForeColor = System.Drawing.Color.LightGray
        Me.Label_MapPointStatus.Location = New System.Drawing.Point(173, 146)
        Me.Label_MapPointStatus.Name = "Label_MapPointStatus"
        Me.Label_MapPointStatus.Size = New System.Drawing.Size(28, 13)
        Me.Label_MapPointStatus.TabIndex = 74
        Me.Label_MapPointStatus.Text = "Map"
        Me.ToolTip1.SetToolTip(Me.Label_MapPointStatus, "Dome MapPoints or Standard procedure indicator")
        '
        'ButtonOnOff_All
        '
        Me.ButtonOnOff_All.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonOnOff_All.ForeColor = System.Drawing.Color.Maroon
        Me.ButtonOnOff_All.Location = New System.Drawing.Point(8, 75)
        Me.ButtonOnOff_All.Name = "ButtonOnOff_All"
        Me.ButtonOnOff_All.Size = New System.Drawing.Size(51, 39)
        Me.ButtonOnOff_All.TabIndex = 34
        Me.ButtonOnOff_All.Text = "On All"
        Me.ToolTip1.SetToolTip(Me.ButtonOnOff_All, "Turn On/Off all Relays")
        Me.ButtonOnOff_All.UseVisualStyleBackColor = True
        '
        'Ico_Telescope
        '
        Me.Ico_Telescope.BackgroundImage = My.Resources.Resources.Telescope_Off
        Me.Ico_Telescope.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ico_Telescope.Location = New System.Drawing.Point(61, 76)
        Me.Ico_Telescope.Name = "Ico_Telescope"
        Me.Ico_Telescope.Size = New System.Drawing.Size(30, 37)
        Me.Ico_Telescope.TabIndex = 69
        Me.Ico_Telescope.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Ico_Telescope, "Telescope On/Off")
        '
        'Ico_CCD
        '
        Me.Ico_CCD.BackgroundImage = My.Resources.Resources.Camera_Off
        Me.Ico_CCD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ico_CCD.Location = New System.Drawing.Point(94, 76)
        Me.Ico_CCD.Name = "Ico_CCD"
        Me.Ico_CCD.Size = New System.Drawing.Size(30, 37)
        Me.Ico_CCD.TabIndex = 68
        Me.Ico_CCD.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Ico_CCD, "CCD On/Off")
        '
        'Ico_Light
        '
        Me.Ico_Light.BackgroundImage = My.Resources.Resources.Light_Off
        Me.Ico_Light.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ico_Light.Location = New System.Drawing.Point(127, 76)
        Me.Ico_Light.Name = "Ico_Light"
        Me.Ico_Light.Size = New System.Drawing.Size(30, 37)
        Me.Ico_Light.TabIndex = 67
        Me.Ico_Light.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Ico_Light, "light On/Off")
        '
        'Ico_Fan
        '
        Me.Ico_Fan.BackgroundImage = My.Resources.Resources.Fan_Off
        Me.Ico_Fan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ico_Fan.Location = New System.Drawing.Point(160, 76)
        Me.Ico_Fan.Name = "Ico_Fan"
        Me.Ico_Fan.Size = New System.Drawing.Size(30, 37)
        Me.Ico_Fan.TabIndex = 66
        Me.Ico_Fan.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Ico_Fan, "Fan On/Off")
        '
        'DomeActionLabelSmallSize
        '
        Me.DomeActionLabelSmallSize.AutoSize = True
        Me.DomeActionLabelSmallSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DomeActionLabelSmallSize.ForeColor = System.Drawing.Color.DimGray
        Me.DomeActionLabelSmallSize.Location = New System.Drawing.Point(118, 57)
        Me.DomeActionLabelSmallSize.Name = "DomeActionLabelSmallSize"
        Me.DomeActionLabelSmallSize.Size = New System.Drawing.Size(68, 17)
        Me.DomeActionLabelSmallSize.TabIndex = 57
        Me.DomeActionLabelSmallSize.Text = "DomeAction"
        Me.DomeActionLabelSmallSize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.DomeActionLabelSmallSize, "Current dome command")
        Me.DomeActionLabelSmallSize.UseCompatibleTextRendering = True
        Me.DomeActionLabelSmallSize.Visible = False
        '
        'Label_Wind
        '
        Me.Label_Wind.AutoSize = True
        Me.Label_Wind.BackColor = System.Drawing.Color.Transparent
        Me.Label_Wind.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Wind.ForeColor = System.Drawing.Color.Silver
        Me.Label_Wind.Location = New System.Drawing.Point(7, 45)
        Me.Label_Wind.Name = "Label_Wind"
        Me.Label_Wind.Size = New System.Drawing.Size(26, 15)
        Me.Label_Wind.TabIndex = 76
        Me.Label_Wind.Text = "Wind"
        Me.Label_Wind.UseCompatibleTextRendering = True
        '
        'ButtonTopMost
        '
        Me.ButtonTopMost.BackgroundImage = My.Resources.Resources.ArrowUp
        Me.ButtonTopMost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonTopMost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonTopMost.Location = New System.Drawing.Point(161, 0)
        Me.ButtonTopMost.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonTopMost.Name = "ButtonTopMost"
        Me.ButtonTopMost.Padding = New System.Windows.Forms.Padding(3)
        Me.ButtonTopMost.Size = New System.Drawing.Size(16, 16)
        Me.ButtonTopMost.TabIndex = 65
        Me.ToolTip1.SetToolTip(Me.ButtonTopMost, "Always On Top on/Off")
        Me.ButtonTopMost.UseVisualStyleBackColor = True
        '
        'ButtonMinMaxInterface
        '
        Me.ButtonMinMaxInterface.BackgroundImage = My.Resources.Resources.ArrowLeft
        Me.ButtonMinMaxInterface.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonMinMaxInterface.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonMinMaxInterface.Location = New System.Drawing.Point(179, 0)
        Me.ButtonMinMaxInterface.Margin = New System.Windows.Forms.Padding(5)
        Me.ButtonMinMaxInterface.Name = "ButtonMinMaxInterface"
        Me.ButtonMinMaxInterface.Size = New System.Drawing.Size(16, 16)
        Me.ButtonMinMaxInterface.TabIndex = 64
        Me.ToolTip1.SetToolTip(Me.ButtonMinMaxInterface, "Interface Size Min/Middle/Max")
        Me.ButtonMinMaxInterface.UseVisualStyleBackColor = True
        '
        'Label_AtHome
        '
        Me.Label_AtHome.AutoSize = True
        Me.Label_AtHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_AtHome.ForeColor = System.Drawing.Color.Maroon
        Me.Label_AtHome.Location = New System.Drawing.Point(144, 34)
        Me.Label_AtHome.Name = "Label_AtHome"
        Me.Label_AtHome.Size = New System.Drawing.Size(51, 13)
        Me.Label_AtHome.TabIndex = 70
        Me.Label_AtHome.Text = "AtHome"
        Me.Label_AtHome.Visible = False
        '
        'Shutter_ProgressBar
        '
        Me.Shutter_ProgressBar.Location = New System.Drawing.Point(9, 147)
        Me.Shutter_ProgressBar.Name = "Shutter_ProgressBar"
        Me.Shutter_ProgressBar.Size = New System.Drawing.Size(148, 10)
        Me.Shutter_ProgressBar.TabIndex = 44
        Me.ToolTip1.SetToolTip(Me.Shutter_ProgressBar, "Shutter Open/Close progress bar")
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Sensor1)
        Me.GroupBox5.Controls.Add(Me.Sensor3)
        Me.GroupBox5.Controls.Add(Me.Sensor4)
        Me.GroupBox5.Controls.Add(Me.Sensor7)
        Me.GroupBox5.Controls.Add(Me.Sensor6)
        Me.GroupBox5.Controls.Add(Me.Sensor5)
        Me.GroupBox5.Controls.Add(Me.Sensor1_Label)
        Me.GroupBox5.Controls.Add(Me.Sensor3_Label)
        Me.GroupBox5.Controls.Add(Me.Sensor4_Label)
        Me.GroupBox5.Controls.Add(Me.Sensor7_Label)
        Me.GroupBox5.Controls.Add(Me.Sensor6_Label)
        Me.GroupBox5.Controls.Add(Me.Sensor5_Label)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(140, 129)
        Me.GroupBox5.TabIndex = 70
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Sensors"
        '
        'Sensor7
        '
        Me.Sensor7.AutoSize = True
        Me.Sensor7.Enabled = False
        Me.Sensor7.Location = New System.Drawing.Point(9, 110)
        Me.Sensor7.Name = "Sensor7"
        Me.Sensor7.Size = New System.Drawing.Size(15, 14)
        Me.Sensor7.TabIndex = 38
        Me.Sensor7.UseVisualStyleBackColor = True
        '
        'Sensor6
        '
        Me.Sensor6.AutoSize = True
        Me.Sensor6.Enabled = False
        Me.Sensor6.Location = New System.Drawing.Point(9, 94)
        Me.Sensor6.Name = "Sensor6"
        Me.Sensor6.Size = New System.Drawing.Size(15, 14)
        Me.Sensor6.TabIndex = 38
        Me.Sensor6.UseVisualStyleBackColor = True
        '
        'Sensor7_Label
        '
        Me.Sensor7_Label.AutoSize = True
        Me.Sensor7_Label.Location = New System.Drawing.Point(29, 110)
        Me.Sensor7_Label.Name = "Sensor7_Label"
        Me.Sensor7_Label.Size = New System.Drawing.Size(39, 13)
        Me.Sensor7_Label.TabIndex = 43
        Me.Sensor7_Label.Text = "Label3"
        '
        'Sensor6_Label
        '
        Me.Sensor6_Label.AutoSize = True
        Me.Sensor6_Label.Location = New System.Drawing.Point(29, 94)
        Me.Sensor6_Label.Name = "Sensor6_Label"
        Me.Sensor6_Label.Size = New System.Drawing.Size(39, 13)
        Me.Sensor6_Label.TabIndex = 43
        Me.Sensor6_Label.Text = "Label3"
        '
        'ProgresIndicator
        '
        Me.ProgresIndicator.AutoSize = True
        Me.ProgresIndicator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ProgresIndicator.ForeColor = System.Drawing.Color.Maroon
        Me.ProgresIndicator.Location = New System.Drawing.Point(3, 249)
        Me.ProgresIndicator.Name = "ProgresIndicator"
        Me.ProgresIndicator.Size = New System.Drawing.Size(14, 13)
        Me.ProgresIndicator.TabIndex = 44
        Me.ProgresIndicator.Text = "•"
        Me.ToolTip1.SetToolTip(Me.ProgresIndicator, "Program loop indicator")
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ""
        '
        'ButtonDerotate
        '
        Me.ButtonDerotate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonDerotate.Location = New System.Drawing.Point(79, 65)
        Me.ButtonDerotate.Name = "ButtonDerotate"
        Me.ButtonDerotate.Size = New System.Drawing.Size(104, 23)
        Me.ButtonDerotate.TabIndex = 75
        Me.ButtonDerotate.Text = "Derotate"
        Me.ToolTip1.SetToolTip(Me.ButtonDerotate, "Derotate Dome")
        Me.ButtonDerotate.UseVisualStyleBackColor = True
        '
        'CurrentDomeGoToPosition
        '
        Me.CurrentDomeGoToPosition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.CurrentDomeGoToPosition.FormattingEnabled = True
        Me.CurrentDomeGoToPosition.Items.AddRange(New Object() {"Home", "Park", "000", "005", "010", "015", "030", "045", "060", "075", "090", "105", "120", "135", "150", "165", "180", "195", "210", "225", "240", "255", "270", "285", "300", "315", "330", "345", "360"})
        Me.CurrentDomeGoToPosition.Location = New System.Drawing.Point(130, 42)
        Me.CurrentDomeGoToPosition.Name = "CurrentDomeGoToPosition"
        Me.CurrentDomeGoToPosition.Size = New System.Drawing.Size(53, 21)
        Me.CurrentDomeGoToPosition.TabIndex = 77
        Me.CurrentDomeGoToPosition.Text = "Park"
        Me.ToolTip1.SetToolTip(Me.CurrentDomeGoToPosition, "Enter dome GoTo Az angle | go to Home and Park position")
        '
        'CheckBox_Weather_Protect
        '
        Me.CheckBox_Weather_Protect.AutoSize = True
        Me.CheckBox_Weather_Protect.Location = New System.Drawing.Point(98, 120)
        Me.CheckBox_Weather_Protect.Name = "CheckBox_Weather_Protect"
        Me.CheckBox_Weather_Protect.Size = New System.Drawing.Size(92, 17)
        Me.CheckBox_Weather_Protect.TabIndex = 76
        Me.CheckBox_Weather_Protect.Text = "Weather Prot."
        Me.ToolTip1.SetToolTip(Me.CheckBox_Weather_Protect, "Weather Protect (Close shutter on bad weather)")
        Me.CheckBox_Weather_Protect.UseVisualStyleBackColor = True
        '
        'CheckBox_Wind_Sync
        '
        Me.CheckBox_Wind_Sync.AutoSize = True
        Me.CheckBox_Wind_Sync.Location = New System.Drawing.Point(98, 140)
        Me.CheckBox_Wind_Sync.Name = "CheckBox_Wind_Sync"
        Me.CheckBox_Wind_Sync.Size = New System.Drawing.Size(78, 17)
        Me.CheckBox_Wind_Sync.TabIndex = 76
        Me.CheckBox_Wind_Sync.Text = "Wind Sync"
        Me.ToolTip1.SetToolTip(Me.CheckBox_Wind_Sync, "Sync dome with wind direction")
        Me.CheckBox_Wind_Sync.UseVisualStyleBackColor = True
        '
        'ScriptName
        '
        Me.ScriptName.FormattingEnabled = True
        Me.ScriptName.Items.AddRange(New Object() {"Script Sample", "", "My Script 1", "My Script 2", "My Script 3", "", "Driver Start", "Driver End", "Before Shutter Open", "After Shutter Open", "Before Shutter Close", "After Shutter Close", "", "Before Park", "After Park", "", "Before Home", "After Home", "", "Before Derotate", "After Derotate", "Rel1 On", "Rel1 Off", "Rel2 On", "Rel2 Off", "Rel3 On", "Rel3 Off", "Rel4 On", "Rel4 Off", "Telescope On", "Telescope Off", "CCD On", "CCD Off", "Light On", "Light Off", "Fan On", "Fan Off", "REL_Shutter_2_Open On", "REL_Shutter_2_Open Off", "REL_Shutter_2_Close On", "REL_Shutter_2_Close Off"})
        Me.ScriptName.Location = New System.Drawing.Point(8, 12)
        Me.ScriptName.Name = "ScriptName"
        Me.ScriptName.Size = New System.Drawing.Size(104, 21)
        Me.ScriptName.TabIndex = 5
        Me.ScriptName.Text = "Select Script"
        Me.ToolTip1.SetToolTip(Me.ScriptName, "Select Script")
        '
        'ScriptListBox
        '
        Me.ScriptListBox.Location = New System.Drawing.Point(118, 12)
        Me.ScriptListBox.Name = "ScriptListBox"
        Me.ScriptListBox.Size = New System.Drawing.Size(289, 278)
        Me.ScriptListBox.TabIndex = 6
        Me.ScriptListBox.Text = ""
        Me.ToolTip1.SetToolTip(Me.ScriptListBox, "Script text")
        '
        'ComboBox_Script_Command
        '
        Me.ComboBox_Script_Command.FormattingEnabled = True
        Me.ComboBox_Script_Command.Items.AddRange(New Object() {"Stop", "Wait", "GoTo", "Park", "FindHome", "Derotate", "Shutter", "SyncScope", "Relay"})
        Me.ComboBox_Script_Command.Location = New System.Drawing.Point(121, 314)
        Me.ComboBox_Script_Command.Name = "ComboBox_Script_Command"
        Me.ComboBox_Script_Command.Size = New System.Drawing.Size(105, 21)
        Me.ComboBox_Script_Command.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.ComboBox_Script_Command, "Script command")
        '
        'ComboBoxScript_Parameter1
        '
        Me.ComboBoxScript_Parameter1.FormattingEnabled = True
        Me.ComboBoxScript_Parameter1.Items.AddRange(New Object() {"Open", "Close", "Stop", "Telescope", "CCD", "Fan", "Light", "Rel1", "Rel2", "Rel3", "Rel4", "Rel_Shutter_1_Open", "Rel_Shutter_1_Close", "Rel_Shutter_2_Open", "Rel_Shutter_2_Close"})
        Me.ComboBoxScript_Parameter1.Location = New System.Drawing.Point(232, 314)
        Me.ComboBoxScript_Parameter1.Name = "ComboBoxScript_Parameter1"
        Me.ComboBoxScript_Parameter1.Size = New System.Drawing.Size(94, 21)
        Me.ComboBoxScript_Parameter1.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.ComboBoxScript_Parameter1, "Script command parameter")
        '
        'ComboBoxScript_Parameter2
        '
        Me.ComboBoxScript_Parameter2.FormattingEnabled = True
        Me.ComboBoxScript_Parameter2.Items.AddRange(New Object() {"On", "Off"})
        Me.ComboBoxScript_Parameter2.Location = New System.Drawing.Point(332, 314)
        Me.ComboBoxScript_Parameter2.Name = "ComboBoxScript_Parameter2"
        Me.ComboBoxScript_Parameter2.Size = New System.Drawing.Size(75, 21)
        Me.ComboBoxScript_Parameter2.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.ComboBoxScript_Parameter2, "Script command parameter")
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.Shutter_2_Counter_Reset)
        Me.GroupBox20.Controls.Add(Me.Shutter_1_Counter_Reset)
        Me.GroupBox20.Controls.Add(Me.Label_Shutter_2_Counter_Value)
        Me.GroupBox20.Controls.Add(Me.Label_Shutter_2_Counter_MaxValue)
        Me.GroupBox20.Controls.Add(Me.Label_Shutter_1_Counter_MaxValue)
        Me.GroupBox20.Controls.Add(Me.Label_Shutter_1_Counter_Value)
        Me.GroupBox20.Controls.Add(Me.Label36)
        Me.GroupBox20.Controls.Add(Me.Label38)
        Me.GroupBox20.Controls.Add(Me.Label37)
        Me.GroupBox20.Controls.Add(Me.Label35)
        Me.GroupBox20.Location = New System.Drawing.Point(6, 143)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(140, 196)
        Me.GroupBox20.TabIndex = 75
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Shutter Pos. Counters"
        Me.ToolTip1.SetToolTip(Me.GroupBox20, "Shutter position counters")
        '
        'Shutter_2_Counter_Reset
        '
        Me.Shutter_2_Counter_Reset.Location = New System.Drawing.Point(71, 98)
        Me.Shutter_2_Counter_Reset.Name = "Shutter_2_Counter_Reset"
        Me.Shutter_2_Counter_Reset.Size = New System.Drawing.Size(60, 23)
        Me.Shutter_2_Counter_Reset.TabIndex = 2
        Me.Shutter_2_Counter_Reset.Text = "Reset 2"
        Me.Shutter_2_Counter_Reset.UseVisualStyleBackColor = True
        '
        'Shutter_1_Counter_Reset
        '
        Me.Shutter_1_Counter_Reset.Location = New System.Drawing.Point(5, 97)
        Me.Shutter_1_Counter_Reset.Name = "Shutter_1_Counter_Reset"
        Me.Shutter_1_Counter_Reset.Size = New System.Drawing.Size(60, 23)
        Me.Shutter_1_Counter_Reset.TabIndex = 2
        Me.Shutter_1_Counter_Reset.Text = "Reset 1"
        Me.Shutter_1_Counter_Reset.UseVisualStyleBackColor = True
        '
        'Label_Shutter_2_Counter_Value
        '
        Me.Label_Shutter_2_Counter_Value.AutoSize = True
        Me.Label_Shutter_2_Counter_Value.Location = New System.Drawing.Point(63, 75)
        Me.Label_Shutter_2_Counter_Value.Name = "Label_Shutter_2_Counter_Value"
        Me.Label_Shutter_2_Counter_Value.Size = New System.Drawing.Size(31, 13)
        Me.Label_Shutter_2_Counter_Value.TabIndex = 1
        Me.Label_Shutter_2_Counter_Value.Text = "0000"
        '
        'Label_Shutter_2_Counter_MaxValue
        '
        Me.Label_Shutter_2_Counter_MaxValue.AutoSize = True
        Me.Label_Shutter_2_Counter_MaxValue.Location = New System.Drawing.Point(98, 75)
        Me.Label_Shutter_2_Counter_MaxValue.Name = "Label_Shutter_2_Counter_MaxValue"
        Me.Label_Shutter_2_Counter_MaxValue.Size = New System.Drawing.Size(31, 13)
        Me.Label_Shutter_2_Counter_MaxValue.TabIndex = 1
        Me.Label_Shutter_2_Counter_MaxValue.Text = "0000"
        '
        'Label_Shutter_1_Counter_MaxValue
        '
        Me.Label_Shutter_1_Counter_MaxValue.AutoSize = True
        Me.Label_Shutter_1_Counter_MaxValue.Location = New System.Drawing.Point(98, 49)
        Me.Label_Shutter_1_Counter_MaxValue.Name = "Label_Shutter_1_Counter_MaxValue"
        Me.Label_Shutter_1_Counter_MaxValue.Size = New System.Drawing.Size(31, 13)
        Me.Label_Shutter_1_Counter_MaxValue.TabIndex = 1
        Me.Label_Shutter_1_Counter_MaxValue.Text = "0000"
        '
        'Label_Shutter_1_Counter_Value
        '
        Me.Label_Shutter_1_Counter_Value.AutoSize = True
        Me.Label_Shutter_1_Counter_Value.Location = New System.Drawing.Point(63, 49)
        Me.Label_Shutter_1_Counter_Value.Name = "Label_Shutter_1_Counter_Value"
        Me.Label_Shutter_1_Counter_Value.Size = New System.Drawing.Size(31, 13)
        Me.Label_Shutter_1_Counter_Value.TabIndex = 1
        Me.Label_Shutter_1_Counter_Value.Text = "0000"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(4, 75)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(53, 13)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "Counter 2"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(99, 33)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(30, 13)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "Max."
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(63, 33)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(29, 13)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "Curr."
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(4, 49)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(53, 13)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "Counter 1"
        '
        'Label_Shutter_Position_In_Degree
        '
        Me.Label_Shutter_Position_In_Degree.AutoSize = True
        Me.Label_Shutter_Position_In_Degree.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Shutter_Position_In_Degree.Location = New System.Drawing.Point(2, 15)
        Me.Label_Shutter_Position_In_Degree.Name = "Label_Shutter_Position_In_Degree"
        Me.Label_Shutter_Position_In_Degree.Size = New System.Drawing.Size(15, 9)
        Me.Label_Shutter_Position_In_Degree.TabIndex = 76
        Me.Label_Shutter_Position_In_Degree.Text = "90"
        Me.ToolTip1.SetToolTip(Me.Label_Shutter_Position_In_Degree, "Shutter Position in Degree")
        '
        'PictureBox_Rain
        '
        Me.PictureBox_Rain.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Rain.Image = My.Resources.Resources.water_drop_1
        Me.PictureBox_Rain.Location = New System.Drawing.Point(82, 43)
        Me.PictureBox_Rain.Name = "PictureBox_Rain"
        Me.PictureBox_Rain.Size = New System.Drawing.Size(26, 30)
        Me.PictureBox_Rain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Rain.TabIndex = 75
        Me.PictureBox_Rain.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Rain, "Rain")
        '
        'PictureBox_WeatherProtect
        '
        Me.PictureBox_WeatherProtect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_WeatherProtect.Image = My.Resources.Resources.clear
        Me.PictureBox_WeatherProtect.Location = New System.Drawing.Point(76, 7)
        Me.PictureBox_WeatherProtect.Name = "PictureBox_WeatherProtect"
        Me.PictureBox_WeatherProtect.Size = New System.Drawing.Size(35, 33)
        Me.PictureBox_WeatherProtect.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_WeatherProtect.TabIndex = 74
        Me.PictureBox_WeatherProtect.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_WeatherProtect, "Click to refresh weather condition")
        '
        'PictureBox_DomeImage
        '
        Me.PictureBox_DomeImage.Image = My.Resources.Resources.dome_Stop_shutter_Close
        Me.PictureBox_DomeImage.Location = New System.Drawing.Point(6, 15)
        Me.PictureBox_DomeImage.Name = "PictureBox_DomeImage"
        Me.PictureBox_DomeImage.Size = New System.Drawing.Size(76, 64)
        Me.PictureBox_DomeImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_DomeImage.TabIndex = 57
        Me.PictureBox_DomeImage.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_DomeImage, "Dome state graphics")
        '
        'PictureBox_Radar
        '
        Me.PictureBox_Radar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PictureBox_Radar.Location = New System.Drawing.Point(117, 15)
        Me.PictureBox_Radar.Name = "PictureBox_Radar"
        Me.PictureBox_Radar.Size = New System.Drawing.Size(66, 60)
        Me.PictureBox_Radar.TabIndex = 70
        Me.PictureBox_Radar.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Radar, "Dome Radar and Rotate Counter")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage_Main)
        Me.TabControl1.Controls.Add(Me.TabPage_Script)
        Me.TabControl1.Controls.Add(Me.TabPage_Relays)
        Me.TabControl1.Controls.Add(Me.TabPage_Sensors)
        Me.TabControl1.Controls.Add(Me.TabPage_Weather)
        Me.TabControl1.Controls.Add(Me.TabPage_Graph_Select)
        Me.TabControl1.Controls.Add(Me.TabPage_Graph)
        Me.TabControl1.Location = New System.Drawing.Point(0, 24)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(424, 373)
        Me.TabControl1.TabIndex = 76
        '
        'TabPage_Main
        '
        Me.TabPage_Main.Controls.Add(Me.GroupBox9)
        Me.TabPage_Main.Controls.Add(Me.GroupBox8)
        Me.TabPage_Main.Controls.Add(Me.GroupBox6)
        Me.TabPage_Main.Controls.Add(Me.GroupBox7)
        Me.TabPage_Main.Controls.Add(Me.GroupBox2)
        Me.TabPage_Main.Controls.Add(Me.GroupBox3)
        Me.TabPage_Main.Controls.Add(Me.GroupBox1)
        Me.TabPage_Main.Controls.Add(Me.ProgresIndicator)
        Me.TabPage_Main.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Main.Name = "TabPage_Main"
        Me.TabPage_Main.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Main.Size = New System.Drawing.Size(416, 347)
        Me.TabPage_Main.TabIndex = 0
        Me.TabPage_Main.Text = "Main"
        Me.TabPage_Main.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Button_PowerOnOff)
        Me.GroupBox9.Controls.Add(Me.ButtonExit)
        Me.GroupBox9.Controls.Add(Me.button_Config)
        Me.GroupBox9.Location = New System.Drawing.Point(334, 258)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(71, 87)
        Me.GroupBox9.TabIndex = 77
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Program"
        '
        'Button_PowerOnOff
        '
        Me.Button_PowerOnOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_PowerOnOff.Location = New System.Drawing.Point(6, 68)
        Me.Button_PowerOnOff.Name = "Button_PowerOnOff"
        Me.Button_PowerOnOff.Size = New System.Drawing.Size(59, 16)
        Me.Button_PowerOnOff.TabIndex = 78
        Me.Button_PowerOnOff.Text = "Power On"
        Me.Button_PowerOnOff.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label_Shutter_Position_In_Degree)
        Me.GroupBox8.Controls.Add(Me.PictureBox_Rain)
        Me.GroupBox8.Controls.Add(Me.PictureBox_WeatherProtect)
        Me.GroupBox8.Controls.Add(Me.PictureBox_DomeImage)
        Me.GroupBox8.Controls.Add(Me.PictureBox_Radar)
        Me.GroupBox8.Location = New System.Drawing.Point(216, 172)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(189, 81)
        Me.GroupBox8.TabIndex = 77
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Dome State"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ButtonShuterOn)
        Me.GroupBox6.Controls.Add(Me.ButtonShuterStop)
        Me.GroupBox6.Controls.Add(Me.ButtonShuterOff)
        Me.GroupBox6.Location = New System.Drawing.Point(215, 258)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(113, 87)
        Me.GroupBox6.TabIndex = 77
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Shutter Command"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Oposite_Position)
        Me.GroupBox7.Controls.Add(Me.CurrentDomeGoToPosition)
        Me.GroupBox7.Controls.Add(Me.CheckBox_Wind_Sync)
        Me.GroupBox7.Controls.Add(Me.CheckBox_Weather_Protect)
        Me.GroupBox7.Controls.Add(Me.ButtonCCW)
        Me.GroupBox7.Controls.Add(Me.ButtonDomeStop)
        Me.GroupBox7.Controls.Add(Me.ButtonDerotate)
        Me.GroupBox7.Controls.Add(Me.ButtonSyncScope)
        Me.GroupBox7.Controls.Add(Me.ButtonCW)
        Me.GroupBox7.Controls.Add(Me.ButtonSkyTrack)
        Me.GroupBox7.Controls.Add(Me.ButtonGoTo)
        Me.GroupBox7.Controls.Add(Me.ButtonHome)
        Me.GroupBox7.Controls.Add(Me.ButtonPark)
        Me.GroupBox7.Location = New System.Drawing.Point(216, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(189, 163)
        Me.GroupBox7.TabIndex = 77
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Dome Command"
        '
        'Oposite_Position
        '
        Me.Oposite_Position.AutoSize = True
        Me.Oposite_Position.Location = New System.Drawing.Point(6, 140)
        Me.Oposite_Position.Name = "Oposite_Position"
        Me.Oposite_Position.Size = New System.Drawing.Size(86, 17)
        Me.Oposite_Position.TabIndex = 77
        Me.Oposite_Position.Text = "Oposite Pos."
        Me.Oposite_Position.UseVisualStyleBackColor = True
        '
        'TabPage_Script
        '
        Me.TabPage_Script.Controls.Add(Me.Button_Add_Line)
        Me.TabPage_Script.Controls.Add(Me.ComboBoxScript_Parameter2)
        Me.TabPage_Script.Controls.Add(Me.ComboBoxScript_Parameter1)
        Me.TabPage_Script.Controls.Add(Me.ComboBox_Script_Command)
        Me.TabPage_Script.Controls.Add(Me.Label34)
        Me.TabPage_Script.Controls.Add(Me.Label33)
        Me.TabPage_Script.Controls.Add(Me.Label29)
        Me.TabPage_Script.Controls.Add(Me.ButtonScript_Save)
        Me.TabPage_Script.Controls.Add(Me.ScriptListBox)
        Me.TabPage_Script.Controls.Add(Me.ScriptName)
        Me.TabPage_Script.Controls.Add(Me.Button_ScriptClear)
        Me.TabPage_Script.Controls.Add(Me.Button_Script_Run)
        Me.TabPage_Script.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Script.Name = "TabPage_Script"
        Me.TabPage_Script.Size = New System.Drawing.Size(416, 347)
        Me.TabPage_Script.TabIndex = 6
        Me.TabPage_Script.Text = "Scripts"
        Me.TabPage_Script.UseVisualStyleBackColor = True
        '
        'Button_Add_Line
        '
        Me.Button_Add_Line.Location = New System.Drawing.Point(10, 309)
        Me.Button_Add_Line.Name = "Button_Add_Line"
        Me.Button_Add_Line.Size = New System.Drawing.Size(101, 28)
        Me.Button_Add_Line.TabIndex = 14
        Me.Button_Add_Line.Text = "Add Line"
        Me.Button_Add_Line.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(329, 294)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(61, 13)
        Me.Label34.TabIndex = 10
        Me.Label34.Text = "Parameter2"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(229, 294)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(61, 13)
        Me.Label33.TabIndex = 9
        Me.Label33.Text = "Parameter1"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(118, 294)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(54, 13)
        Me.Label29.TabIndex = 8
        Me.Label29.Text = "Command"
        '
        'ButtonScript_Save
        '
        Me.ButtonScript_Save.Location = New System.Drawing.Point(10, 39)
        Me.ButtonScript_Save.Name = "ButtonScript_Save"
        Me.ButtonScript_Save.Size = New System.Drawing.Size(101, 24)
        Me.ButtonScript_Save.TabIndex = 7
        Me.ButtonScript_Save.Text = "Save"
        Me.ButtonScript_Save.UseVisualStyleBackColor = True
        '
        'Button_ScriptClear
        '
        Me.Button_ScriptClear.Location = New System.Drawing.Point(8, 98)
        Me.Button_ScriptClear.Name = "Button_ScriptClear"
        Me.Button_ScriptClear.Size = New System.Drawing.Size(104, 24)
        Me.Button_ScriptClear.TabIndex = 4
        Me.Button_ScriptClear.Text = "Script Clear"
        Me.Button_ScriptClear.UseVisualStyleBackColor = True
        '
        'Button_Script_Run
        '
        Me.Button_Script_Run.Location = New System.Drawing.Point(8, 69)
        Me.Button_Script_Run.Name = "Button_Script_Run"
        Me.Button_Script_Run.Size = New System.Drawing.Size(104, 23)
        Me.Button_Script_Run.TabIndex = 0
        Me.Button_Script_Run.Text = "Run Script"
        Me.Button_Script_Run.UseVisualStyleBackColor = True
        '
        'TabPage_Relays
        '
        Me.TabPage_Relays.Controls.Add(Me.GroupBox19)
        Me.TabPage_Relays.Controls.Add(Me.GroupBox18)
        Me.TabPage_Relays.Controls.Add(Me.GroupBox17)
        Me.TabPage_Relays.Controls.Add(Me.GroupBox4)
        Me.TabPage_Relays.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Relays.Name = "TabPage_Relays"
        Me.TabPage_Relays.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Relays.Size = New System.Drawing.Size(416, 347)
        Me.TabPage_Relays.TabIndex = 5
        Me.TabPage_Relays.Text = "Relays"
        Me.TabPage_Relays.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Relay12)
        Me.GroupBox19.Controls.Add(Me.Label_Relay10)
        Me.GroupBox19.Controls.Add(Me.Relay11)
        Me.GroupBox19.Controls.Add(Me.Label_Relay9)
        Me.GroupBox19.Controls.Add(Me.Relay10)
        Me.GroupBox19.Controls.Add(Me.Label_Relay11)
        Me.GroupBox19.Controls.Add(Me.Relay9)
        Me.GroupBox19.Controls.Add(Me.Label_Relay12)
        Me.GroupBox19.Location = New System.Drawing.Point(173, 103)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(173, 101)
        Me.GroupBox19.TabIndex = 73
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Free Relays"
        '
        'Relay12
        '
        Me.Relay12.AutoSize = True
        Me.Relay12.Location = New System.Drawing.Point(10, 72)
        Me.Relay12.Name = "Relay12"
        Me.Relay12.Size = New System.Drawing.Size(15, 14)
        Me.Relay12.TabIndex = 20
        Me.Relay12.UseVisualStyleBackColor = True
        '
        'Label_Relay10
        '
        Me.Label_Relay10.AutoSize = True
        Me.Label_Relay10.Location = New System.Drawing.Point(33, 36)
        Me.Label_Relay10.Name = "Label_Relay10"
        Me.Label_Relay10.Size = New System.Drawing.Size(39, 13)
        Me.Label_Relay10.TabIndex = 33
        Me.Label_Relay10.Text = "Label3"
        '
        'Relay11
        '
        Me.Relay11.AutoSize = True
        Me.Relay11.Location = New System.Drawing.Point(10, 53)
        Me.Relay11.Name = "Relay11"
        Me.Relay11.Size = New System.Drawing.Size(15, 14)
        Me.Relay11.TabIndex = 20
        Me.Relay11.UseVisualStyleBackColor = True
        '
        'Label_Relay9
        '
        Me.Label_Relay9.AutoSize = True
        Me.Label_Relay9.Location = New System.Drawing.Point(33, 18)
        Me.Label_Relay9.Name = "Label_Relay9"
        Me.Label_Relay9.Size = New System.Drawing.Size(39, 13)
        Me.Label_Relay9.TabIndex = 33
        Me.Label_Relay9.Text = "Label3"
        '
        'Relay10
        '
        Me.Relay10.AutoSize = True
        Me.Relay10.Location = New System.Drawing.Point(10, 36)
        Me.Relay10.Name = "Relay10"
        Me.Relay10.Size = New System.Drawing.Size(15, 14)
        Me.Relay10.TabIndex = 20
        Me.Relay10.UseVisualStyleBackColor = True
        '
        'Label_Relay11
        '
        Me.Label_Relay11.AutoSize = True
        Me.Label_Relay11.Location = New System.Drawing.Point(33, 53)
        Me.Label_Relay11.Name = "Label_Relay11"
        Me.Label_Relay11.Size = New System.Drawing.Size(39, 13)
        Me.Label_Relay11.TabIndex = 33
        Me.Label_Relay11.Text = "Label3"
        '
        'Relay9
        '
        Me.Relay9.AutoSize = True
        Me.Relay9.Location = New System.Drawing.Point(10, 18)
        Me.Relay9.Name = "Relay9"
        Me.Relay9.Size = New System.Drawing.Size(15, 14)
        Me.Relay9.TabIndex = 20
        Me.Relay9.UseVisualStyleBackColor = True
        '
        'Label_Relay12
        '
        Me.Label_Relay12.AutoSize = True
        Me.Label_Relay12.Location = New System.Drawing.Point(33, 72)
        Me.Label_Relay12.Name = "Label_Relay12"
        Me.Label_Relay12.Size = New System.Drawing.Size(39, 13)
        Me.Label_Relay12.TabIndex = 33
        Me.Label_Relay12.Text = "Label3"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Relay5)
        Me.GroupBox18.Controls.Add(Me.Relay6)
        Me.GroupBox18.Controls.Add(Me.Label_Relay8)
        Me.GroupBox18.Controls.Add(Me.Relay7)
        Me.GroupBox18.Controls.Add(Me.Label_Relay7)
        Me.GroupBox18.Controls.Add(Me.Label_Relay6)
        Me.GroupBox18.Controls.Add(Me.Label_Relay5)
        Me.GroupBox18.Controls.Add(Me.Relay8)
        Me.GroupBox18.Location = New System.Drawing.Point(173, 7)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(173, 90)
        Me.GroupBox18.TabIndex = 72
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Power Control"
        '
        'Relay5
        '
        Me.Relay5.AutoSize = True
        Me.Relay5.Location = New System.Drawing.Point(10, 16)
        Me.Relay5.Name = "Relay5"
        Me.Relay5.Size = New System.Drawing.Size(15, 14)
        Me.Relay5.TabIndex = 17
        Me.Relay5.UseVisualStyleBackColor = True
        '
        'Relay6
        '
        Me.Relay6.AutoSize = True
        Me.Relay6.Location = New System.Drawing.Point(10, 33)
        Me.Relay6.Name = "Relay6"
        Me.Relay6.Size = New System.Drawing.Size(15, 14)
        Me.Relay6.TabIndex = 18
        Me.Relay6.UseVisualStyleBackColor = True
        '
        'Label_Relay8
        '
        Me.Label_Relay8.AutoSize = True
        Me.Label_Relay8.Location = New System.Drawing.Point(33, 68)
        Me.Label_Relay8.Name = "Label_Relay8"
        Me.Label_Relay8.Size = New System.Drawing.Size(39, 13)
        Me.Label_Relay8.TabIndex = 33
        Me.Label_Relay8.Text = "Label3"
        '
        'Relay7
        '
        Me.Relay7.AutoSize = True
        Me.Relay7.Location = New System.Drawing.Point(10, 51)
        Me.Relay7.Name = "Relay7"
        Me.Relay7.Size = New System.Drawing.Size(15, 14)
        Me.Relay7.TabIndex = 19
        Me.Relay7.UseVisualStyleBackColor = True
        '
        'Label_Relay7
        '
        Me.Label_Relay7.AutoSize = True
        Me.Label_Relay7.Location = New System.Drawing.Point(33, 51)
        Me.Label_Relay7.Name = "Label_Relay7"
        Me.Label_Relay7.Size = New System.Drawing.Size(39, 13)
        Me.Label_Relay7.TabIndex = 32
        Me.Label_Relay7.Text = "Label3"
        '
        'Label_Relay6
        '
        Me.Label_Relay6.AutoSize = True
        Me.Label_Relay6.Location = New System.Drawing.Point(33, 33)
        Me.Label_Relay6.Name = "Label_Relay6"
        Me.Label_Relay6.Size = New System.Drawing.Size(39, 13)
        Me.Label_Relay6.TabIndex = 31
        Me.Label_Relay6.Text = "Label3"
        '
        'Label_Relay5
        '
        Me.Label_Relay5.AutoSize = True
        Me.Label_Relay5.Location = New System.Drawing.Point(33, 16)
        Me.Label_Relay5.Name = "Label_Relay5"
        Me.Label_Relay5.Size = New System.Drawing.Size(39, 13)
        Me.Label_Relay5.TabIndex = 30
        Me.Label_Relay5.Text = "Label3"
        '
        'Relay8
        '
        Me.Relay8.AutoSize = True
        Me.Relay8.Location = New System.Drawing.Point(10, 68)
        Me.Relay8.Name = "Relay8"
        Me.Relay8.Size = New System.Drawing.Size(15, 14)
        Me.Relay8.TabIndex = 20
        Me.Relay8.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label_Relay2)
        Me.GroupBox17.Controls.Add(Me.Label_Relay3)
        Me.GroupBox17.Controls.Add(Me.Relay1)
        Me.GroupBox17.Controls.Add(Me.Label_Relay4)
        Me.GroupBox17.Controls.Add(Me.Relay2)
        Me.GroupBox17.Controls.Add(Me.Label_Relay1)
        Me.GroupBox17.Controls.Add(Me.Relay3)
        Me.GroupBox17.Controls.Add(Me.Relay4)
        Me.GroupBox17.Location = New System.Drawing.Point(9, 6)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(158, 91)
        Me.GroupBox17.TabIndex = 71
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Rotate and Shutter"
        '
        'Label_Relay2
        '
        Me.Label_Relay2.AutoSize = True
        Me.Label_Relay2.Location = New System.Drawing.Point(33, 34)
        Me.Label_Relay2.Name = "Label_Relay2"
        Me.Label_Relay2.Size = New System.Drawing.Size(39, 13)
        Me.Label_Relay2.TabIndex = 27
        Me.Label_Relay2.Text = "Label3"
        '
        'Label_Relay3
        '
        Me.Label_Relay3.AutoSize = True
        Me.Label_Relay3.Location = New System.Drawing.Point(33, 50)
        Me.Label_Relay3.Name = "Label_Relay3"
        Me.Label_Relay3.Size = New System.Drawing.Size(39, 13)
        Me.Label_Relay3.TabIndex = 28
        Me.Label_Relay3.Text = "Label3"
        '
        'Relay1
        '
        Me.Relay1.AutoSize = True
        Me.Relay1.Enabled = False
        Me.Relay1.Location = New System.Drawing.Point(10, 16)
        Me.Relay1.Name = "Relay1"
        Me.Relay1.Size = New System.Drawing.Size(15, 14)
        Me.Relay1.TabIndex = 13
        Me.Relay1.UseVisualStyleBackColor = True
        '
        'Label_Relay4
        '
        Me.Label_Relay4.AutoSize = True
        Me.Label_Relay4.Location = New System.Drawing.Point(33, 68)
        Me.Label_Relay4.Name = "Label_Relay4"
        Me.Label_Relay4.Size = New System.Drawing.Size(39, 13)
        Me.Label_Relay4.TabIndex = 29
        Me.Label_Relay4.Text = "Label3"
        '
        'Relay2
        '
        Me.Relay2.AutoSize = True
        Me.Relay2.Enabled = False
        Me.Relay2.Location = New System.Drawing.Point(10, 33)
        Me.Relay2.Name = "Relay2"
        Me.Relay2.Size = New System.Drawing.Size(15, 14)
        Me.Relay2.TabIndex = 14
        Me.Relay2.UseVisualStyleBackColor = True
        '
        'Label_Relay1
        '
        Me.Label_Relay1.AutoSize = True
        Me.Label_Relay1.Location = New System.Drawing.Point(33, 16)
        Me.Label_Relay1.Name = "Label_Relay1"
        Me.Label_Relay1.Size = New System.Drawing.Size(39, 13)
        Me.Label_Relay1.TabIndex = 26
        Me.Label_Relay1.Text = "Label3"
        '
        'Relay3
        '
        Me.Relay3.AutoSize = True
        Me.Relay3.Enabled = False
        Me.Relay3.Location = New System.Drawing.Point(10, 50)
        Me.Relay3.Name = "Relay3"
        Me.Relay3.Size = New System.Drawing.Size(15, 14)
        Me.Relay3.TabIndex = 15
        Me.Relay3.UseVisualStyleBackColor = True
        '
        'Relay4
        '
        Me.Relay4.AutoSize = True
        Me.Relay4.Enabled = False
        Me.Relay4.Location = New System.Drawing.Point(10, 67)
        Me.Relay4.Name = "Relay4"
        Me.Relay4.Size = New System.Drawing.Size(15, 14)
        Me.Relay4.TabIndex = 16
        Me.Relay4.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Relay14)
        Me.GroupBox4.Controls.Add(Me.Relay13)
        Me.GroupBox4.Controls.Add(Me.Label_Relay13)
        Me.GroupBox4.Controls.Add(Me.Label_Relay14)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 103)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(158, 101)
        Me.GroupBox4.TabIndex = 70
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Shutter 2 Control"
        '
        'Relay14
        '
        Me.Relay14.AutoSize = True
        Me.Relay14.Location = New System.Drawing.Point(10, 38)
        Me.Relay14.Name = "Relay14"
        Me.Relay14.Size = New System.Drawing.Size(15, 14)
        Me.Relay14.TabIndex = 35
        Me.Relay14.UseVisualStyleBackColor = True
        '
        'Relay13
        '
        Me.Relay13.AutoSize = True
        Me.Relay13.Location = New System.Drawing.Point(10, 19)
        Me.Relay13.Name = "Relay13"
        Me.Relay13.Size = New System.Drawing.Size(15, 14)
        Me.Relay13.TabIndex = 34
        Me.Relay13.UseVisualStyleBackColor = True
        '
        'Label_Relay13
        '
        Me.Label_Relay13.AutoSize = True
        Me.Label_Relay13.Location = New System.Drawing.Point(33, 19)
        Me.Label_Relay13.Name = "Label_Relay13"
        Me.Label_Relay13.Size = New System.Drawing.Size(39, 13)
        Me.Label_Relay13.TabIndex = 37
        Me.Label_Relay13.Text = "Label3"
        '
        'Label_Relay14
        '
        Me.Label_Relay14.AutoSize = True
        Me.Label_Relay14.Location = New System.Drawing.Point(33, 38)
        Me.Label_Relay14.Name = "Label_Relay14"
        Me.Label_Relay14.Size = New System.Drawing.Size(39, 13)
        Me.Label_Relay14.TabIndex = 36
        Me.Label_Relay14.Text = "Label3"
        '
        'TabPage_Sensors
        '
        Me.TabPage_Sensors.Controls.Add(Me.GroupBox20)
        Me.TabPage_Sensors.Controls.Add(Me.GroupBox16)
        Me.TabPage_Sensors.Controls.Add(Me.GroupBox15)
        Me.TabPage_Sensors.Controls.Add(Me.GroupBox14)
        Me.TabPage_Sensors.Controls.Add(Me.GroupBox5)
        Me.TabPage_Sensors.Controls.Add(Me.Label28)
        Me.TabPage_Sensors.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Sensors.Name = "TabPage_Sensors"
        Me.TabPage_Sensors.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Sensors.Size = New System.Drawing.Size(416, 347)
        Me.TabPage_Sensors.TabIndex = 1
        Me.TabPage_Sensors.Text = "Sensors"
        Me.TabPage_Sensors.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.CheckBox_RainSensor)
        Me.GroupBox16.Controls.Add(Me.CheckBox_CloudSensor)
        Me.GroupBox16.Controls.Add(Me.CheckBox_ScopeAtHome)
        Me.GroupBox16.Controls.Add(Me.CheckBox_FreeInput)
        Me.GroupBox16.Controls.Add(Me.CheckBox_ObservSafe)
        Me.GroupBox16.Controls.Add(Me.CheckBox_PowerFailure)
        Me.GroupBox16.Location = New System.Drawing.Point(291, 7)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(116, 128)
        Me.GroupBox16.TabIndex = 74
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "V2 Card Sensors"
        '
        'CheckBox_RainSensor
        '
        Me.CheckBox_RainSensor.AutoSize = True
        Me.CheckBox_RainSensor.Location = New System.Drawing.Point(7, 71)
        Me.CheckBox_RainSensor.Name = "CheckBox_RainSensor"
        Me.CheckBox_RainSensor.Size = New System.Drawing.Size(84, 17)
        Me.CheckBox_RainSensor.TabIndex = 74
        Me.CheckBox_RainSensor.Text = "Rain Sensor"
        Me.CheckBox_RainSensor.UseVisualStyleBackColor = True
        '
        'CheckBox_CloudSensor
        '
        Me.CheckBox_CloudSensor.AutoSize = True
        Me.CheckBox_CloudSensor.Location = New System.Drawing.Point(7, 53)
        Me.CheckBox_CloudSensor.Name = "CheckBox_CloudSensor"
        Me.CheckBox_CloudSensor.Size = New System.Drawing.Size(89, 17)
        Me.CheckBox_CloudSensor.TabIndex = 74
        Me.CheckBox_CloudSensor.Text = "Cloud Sensor"
        Me.CheckBox_CloudSensor.UseVisualStyleBackColor = True
        '
        'CheckBox_ScopeAtHome
        '
        Me.CheckBox_ScopeAtHome.AutoSize = True
        Me.CheckBox_ScopeAtHome.Location = New System.Drawing.Point(7, 90)
        Me.CheckBox_ScopeAtHome.Name = "CheckBox_ScopeAtHome"
        Me.CheckBox_ScopeAtHome.Size = New System.Drawing.Size(101, 17)
        Me.CheckBox_ScopeAtHome.TabIndex = 74
        Me.CheckBox_ScopeAtHome.Text = "Scope At Home"
        Me.CheckBox_ScopeAtHome.UseVisualStyleBackColor = True
        '
        'CheckBox_FreeInput
        '
        Me.CheckBox_FreeInput.AutoSize = True
        Me.CheckBox_FreeInput.Location = New System.Drawing.Point(7, 108)
        Me.CheckBox_FreeInput.Name = "CheckBox_FreeInput"
        Me.CheckBox_FreeInput.Size = New System.Drawing.Size(74, 17)
        Me.CheckBox_FreeInput.TabIndex = 74
        Me.CheckBox_FreeInput.Text = "Free Input"
        Me.CheckBox_FreeInput.UseVisualStyleBackColor = True
        '
        'CheckBox_ObservSafe
        '
        Me.CheckBox_ObservSafe.AutoSize = True
        Me.CheckBox_ObservSafe.Location = New System.Drawing.Point(7, 34)
        Me.CheckBox_ObservSafe.Name = "CheckBox_ObservSafe"
        Me.CheckBox_ObservSafe.Size = New System.Drawing.Size(108, 17)
        Me.CheckBox_ObservSafe.TabIndex = 73
        Me.CheckBox_ObservSafe.Text = "Observatory Safe"
        Me.CheckBox_ObservSafe.UseVisualStyleBackColor = True
        '
        'CheckBox_PowerFailure
        '
        Me.CheckBox_PowerFailure.AutoSize = True
        Me.CheckBox_PowerFailure.Location = New System.Drawing.Point(7, 15)
        Me.CheckBox_PowerFailure.Name = "CheckBox_PowerFailure"
        Me.CheckBox_PowerFailure.Size = New System.Drawing.Size(90, 17)
        Me.CheckBox_PowerFailure.TabIndex = 73
        Me.CheckBox_PowerFailure.Text = "Power Failure"
        Me.CheckBox_PowerFailure.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label_DewPoint)
        Me.GroupBox15.Controls.Add(Me.Label32)
        Me.GroupBox15.Controls.Add(Me.Label_Preassure)
        Me.GroupBox15.Controls.Add(Me.Label27)
        Me.GroupBox15.Controls.Add(Me.Label_Humidity)
        Me.GroupBox15.Controls.Add(Me.Label26)
        Me.GroupBox15.Controls.Add(Me.Label_TemperatureHumSensor)
        Me.GroupBox15.Controls.Add(Me.Label25)
        Me.GroupBox15.Controls.Add(Me.Label_TemperatureOutsideDome)
        Me.GroupBox15.Controls.Add(Me.Label23)
        Me.GroupBox15.Controls.Add(Me.Label_TemperatureInDome)
        Me.GroupBox15.Controls.Add(Me.Label9)
        Me.GroupBox15.Controls.Add(Me.Label_CardBatteryPower)
        Me.GroupBox15.Controls.Add(Me.Label31)
        Me.GroupBox15.Controls.Add(Me.Label_CardInternalPower)
        Me.GroupBox15.Controls.Add(Me.Label30)
        Me.GroupBox15.Controls.Add(Me.Label_ShutterBatteryPower)
        Me.GroupBox15.Controls.Add(Me.Label8)
        Me.GroupBox15.Controls.Add(Me.Label_ShutterInternalPower)
        Me.GroupBox15.Controls.Add(Me.Label6)
        Me.GroupBox15.Controls.Add(Me.Label_ShutterLinkStrength)
        Me.GroupBox15.Controls.Add(Me.Label1)
        Me.GroupBox15.Location = New System.Drawing.Point(156, 141)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(251, 198)
        Me.GroupBox15.TabIndex = 72
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "V2 Card Internal Envirovment Sensors"
        '
        'Label_DewPoint
        '
        Me.Label_DewPoint.AutoSize = True
        Me.Label_DewPoint.Location = New System.Drawing.Point(150, 174)
        Me.Label_DewPoint.Name = "Label_DewPoint"
        Me.Label_DewPoint.Size = New System.Drawing.Size(19, 13)
        Me.Label_DewPoint.TabIndex = 3
        Me.Label_DewPoint.Text = "??"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(6, 175)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(56, 13)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "Dew Point"
        '
        'Label_Preassure
        '
        Me.Label_Preassure.AutoSize = True
        Me.Label_Preassure.Location = New System.Drawing.Point(150, 161)
        Me.Label_Preassure.Name = "Label_Preassure"
        Me.Label_Preassure.Size = New System.Drawing.Size(19, 13)
        Me.Label_Preassure.TabIndex = 1
        Me.Label_Preassure.Text = "??"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 162)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(54, 13)
        Me.Label27.TabIndex = 1
        Me.Label27.Text = "Preassure"
        '
        'Label_Humidity
        '
        Me.Label_Humidity.AutoSize = True
        Me.Label_Humidity.Location = New System.Drawing.Point(150, 148)
        Me.Label_Humidity.Name = "Label_Humidity"
        Me.Label_Humidity.Size = New System.Drawing.Size(19, 13)
        Me.Label_Humidity.TabIndex = 1
        Me.Label_Humidity.Text = "??"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 148)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(47, 13)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Humidity"
        '
        'Label_TemperatureHumSensor
        '
        Me.Label_TemperatureHumSensor.AutoSize = True
        Me.Label_TemperatureHumSensor.Location = New System.Drawing.Point(150, 135)
        Me.Label_TemperatureHumSensor.Name = "Label_TemperatureHumSensor"
        Me.Label_TemperatureHumSensor.Size = New System.Drawing.Size(19, 13)
        Me.Label_TemperatureHumSensor.TabIndex = 1
        Me.Label_TemperatureHumSensor.Text = "??"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 135)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(131, 13)
        Me.Label25.TabIndex = 1
        Me.Label25.Text = "Temperature Hum. Sensor"
        '
        'Label_TemperatureOutsideDome
        '
        Me.Label_TemperatureOutsideDome.AutoSize = True
        Me.Label_TemperatureOutsideDome.Location = New System.Drawing.Point(150, 122)
        Me.Label_TemperatureOutsideDome.Name = "Label_TemperatureOutsideDome"
        Me.Label_TemperatureOutsideDome.Size = New System.Drawing.Size(19, 13)
        Me.Label_TemperatureOutsideDome.TabIndex = 1
        Me.Label_TemperatureOutsideDome.Text = "??"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 122)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(137, 13)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "Temperature Outside Dome"
        '
        'Label_TemperatureInDome
        '
        Me.Label_TemperatureInDome.AutoSize = True
        Me.Label_TemperatureInDome.Location = New System.Drawing.Point(150, 109)
        Me.Label_TemperatureInDome.Name = "Label_TemperatureInDome"
        Me.Label_TemperatureInDome.Size = New System.Drawing.Size(19, 13)
        Me.Label_TemperatureInDome.TabIndex = 1
        Me.Label_TemperatureInDome.Text = "??"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 109)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(110, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Temperature In Dome"
        '
        'Label_CardBatteryPower
        '
        Me.Label_CardBatteryPower.AutoSize = True
        Me.Label_CardBatteryPower.Location = New System.Drawing.Point(150, 88)
        Me.Label_CardBatteryPower.Name = "Label_CardBatteryPower"
        Me.Label_CardBatteryPower.Size = New System.Drawing.Size(19, 13)
        Me.Label_CardBatteryPower.TabIndex = 1
        Me.Label_CardBatteryPower.Text = "??"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 88)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(98, 13)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Card Battery Power"
        '
        'Label_CardInternalPower
        '
        Me.Label_CardInternalPower.AutoSize = True
        Me.Label_CardInternalPower.Location = New System.Drawing.Point(150, 74)
        Me.Label_CardInternalPower.Name = "Label_CardInternalPower"
        Me.Label_CardInternalPower.Size = New System.Drawing.Size(19, 13)
        Me.Label_CardInternalPower.TabIndex = 0
        Me.Label_CardInternalPower.Text = "??"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 74)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(100, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Card Internal Power"
        '
        'Label_ShutterBatteryPower
        '
        Me.Label_ShutterBatteryPower.AutoSize = True
        Me.Label_ShutterBatteryPower.Location = New System.Drawing.Point(150, 61)
        Me.Label_ShutterBatteryPower.Name = "Label_ShutterBatteryPower"
        Me.Label_ShutterBatteryPower.Size = New System.Drawing.Size(19, 13)
        Me.Label_ShutterBatteryPower.TabIndex = 1
        Me.Label_ShutterBatteryPower.Text = "??"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 60)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Shutter Battery Power"
        '
        'Label_ShutterInternalPower
        '
        Me.Label_ShutterInternalPower.AutoSize = True
        Me.Label_ShutterInternalPower.Location = New System.Drawing.Point(150, 47)
        Me.Label_ShutterInternalPower.Name = "Label_ShutterInternalPower"
        Me.Label_ShutterInternalPower.Size = New System.Drawing.Size(19, 13)
        Me.Label_ShutterInternalPower.TabIndex = 0
        Me.Label_ShutterInternalPower.Text = "??"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 47)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Shutter Internal Power"
        '
        'Label_ShutterLinkStrength
        '
        Me.Label_ShutterLinkStrength.AutoSize = True
        Me.Label_ShutterLinkStrength.Location = New System.Drawing.Point(150, 20)
        Me.Label_ShutterLinkStrength.Name = "Label_ShutterLinkStrength"
        Me.Label_ShutterLinkStrength.Size = New System.Drawing.Size(19, 13)
        Me.Label_ShutterLinkStrength.TabIndex = 0
        Me.Label_ShutterLinkStrength.Text = "??"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Shutter Link Strength"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.CheckBox_AtPark)
        Me.GroupBox14.Controls.Add(Me.CheckBox_AtHome)
        Me.GroupBox14.Controls.Add(Me.CheckBox_Slaved)
        Me.GroupBox14.Controls.Add(Me.CheckBox_Sleving)
        Me.GroupBox14.Location = New System.Drawing.Point(156, 7)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(129, 128)
        Me.GroupBox14.TabIndex = 71
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Ascom"
        '
        'CheckBox_AtPark
        '
        Me.CheckBox_AtPark.AutoSize = True
        Me.CheckBox_AtPark.Location = New System.Drawing.Point(7, 75)
        Me.CheckBox_AtPark.Name = "CheckBox_AtPark"
        Me.CheckBox_AtPark.Size = New System.Drawing.Size(58, 17)
        Me.CheckBox_AtPark.TabIndex = 3
        Me.CheckBox_AtPark.Text = "AtPark"
        Me.CheckBox_AtPark.UseVisualStyleBackColor = True
        '
        'CheckBox_AtHome
        '
        Me.CheckBox_AtHome.AutoSize = True
        Me.CheckBox_AtHome.Location = New System.Drawing.Point(7, 55)
        Me.CheckBox_AtHome.Name = "CheckBox_AtHome"
        Me.CheckBox_AtHome.Size = New System.Drawing.Size(64, 17)
        Me.CheckBox_AtHome.TabIndex = 2
        Me.CheckBox_AtHome.Text = "AtHome"
        Me.CheckBox_AtHome.UseVisualStyleBackColor = True
        '
        'CheckBox_Slaved
        '
        Me.CheckBox_Slaved.AutoSize = True
        Me.CheckBox_Slaved.Location = New System.Drawing.Point(7, 35)
        Me.CheckBox_Slaved.Name = "CheckBox_Slaved"
        Me.CheckBox_Slaved.Size = New System.Drawing.Size(59, 17)
        Me.CheckBox_Slaved.TabIndex = 1
        Me.CheckBox_Slaved.Text = "Slaved"
        Me.CheckBox_Slaved.UseVisualStyleBackColor = True
        '
        'CheckBox_Sleving
        '
        Me.CheckBox_Sleving.AutoSize = True
        Me.CheckBox_Sleving.Location = New System.Drawing.Point(7, 15)
        Me.CheckBox_Sleving.Name = "CheckBox_Sleving"
        Me.CheckBox_Sleving.Size = New System.Drawing.Size(63, 17)
        Me.CheckBox_Sleving.TabIndex = 0
        Me.CheckBox_Sleving.Text = "Slewing"
        Me.CheckBox_Sleving.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(299, 22)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(0, 13)
        Me.Label28.TabIndex = 1
        '
        'TabPage_Weather
        '
        Me.TabPage_Weather.Controls.Add(Me.GroupBox13)
        Me.TabPage_Weather.Controls.Add(Me.GroupBox12)
        Me.TabPage_Weather.Controls.Add(Me.GroupBox11)
        Me.TabPage_Weather.Controls.Add(Me.GroupBox10)
        Me.TabPage_Weather.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Weather.Name = "TabPage_Weather"
        Me.TabPage_Weather.Size = New System.Drawing.Size(416, 347)
        Me.TabPage_Weather.TabIndex = 2
        Me.TabPage_Weather.Text = "Weather"
        Me.TabPage_Weather.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label_DayNightSensorStatus)
        Me.GroupBox13.Controls.Add(Me.Label_SkyCondition)
        Me.GroupBox13.Controls.Add(Me.Label24)
        Me.GroupBox13.Controls.Add(Me.Label_WindSensorStatus)
        Me.GroupBox13.Controls.Add(Me.Label_RainSensorStatus)
        Me.GroupBox13.Controls.Add(Me.Label_CloudSensorStatus)
        Me.GroupBox13.Controls.Add(Me.Label_Allow_Open_Shutter)
        Me.GroupBox13.Controls.Add(Me.Label22)
        Me.GroupBox13.Controls.Add(Me.Label21)
        Me.GroupBox13.Controls.Add(Me.Label20)
        Me.GroupBox13.Controls.Add(Me.Label18)
        Me.GroupBox13.Location = New System.Drawing.Point(252, 178)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(149, 146)
        Me.GroupBox13.TabIndex = 89
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Cloud Sensor Status"
        '
        'Label_DayNightSensorStatus
        '
        Me.Label_DayNightSensorStatus.AutoSize = True
        Me.Label_DayNightSensorStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_DayNightSensorStatus.Location = New System.Drawing.Point(67, 29)
        Me.Label_DayNightSensorStatus.Name = "Label_DayNightSensorStatus"
        Me.Label_DayNightSensorStatus.Size = New System.Drawing.Size(65, 13)
        Me.Label_DayNightSensorStatus.TabIndex = 88
        Me.Label_DayNightSensorStatus.Text = "Day/Night"
        '
        'Label_SkyCondition
        '
        Me.Label_SkyCondition.AutoSize = True
        Me.Label_SkyCondition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_SkyCondition.Location = New System.Drawing.Point(6, 14)
        Me.Label_SkyCondition.Name = "Label_SkyCondition"
        Me.Label_SkyCondition.Size = New System.Drawing.Size(34, 13)
        Me.Label_SkyCondition.TabIndex = 2
        Me.Label_SkyCondition.Text = "Data"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 29)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(56, 13)
        Me.Label24.TabIndex = 87
        Me.Label24.Text = "Day/Night"
        '
        'Label_WindSensorStatus
        '
        Me.Label_WindSensorStatus.AutoSize = True
        Me.Label_WindSensorStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_WindSensorStatus.Location = New System.Drawing.Point(67, 74)
        Me.Label_WindSensorStatus.Name = "Label_WindSensorStatus"
        Me.Label_WindSensorStatus.Size = New System.Drawing.Size(36, 13)
        Me.Label_WindSensorStatus.TabIndex = 86
        Me.Label_WindSensorStatus.Text = "Wind"
        '
        'Label_RainSensorStatus
        '
        Me.Label_RainSensorStatus.AutoSize = True
        Me.Label_RainSensorStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_RainSensorStatus.Location = New System.Drawing.Point(67, 59)
        Me.Label_RainSensorStatus.Name = "Label_RainSensorStatus"
        Me.Label_RainSensorStatus.Size = New System.Drawing.Size(33, 13)
        Me.Label_RainSensorStatus.TabIndex = 85
        Me.Label_RainSensorStatus.Text = "Rain"
        '
        'Label_CloudSensorStatus
        '
        Me.Label_CloudSensorStatus.AutoSize = True
        Me.Label_CloudSensorStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_CloudSensorStatus.Location = New System.Drawing.Point(67, 44)
        Me.Label_CloudSensorStatus.Name = "Label_CloudSensorStatus"
        Me.Label_CloudSensorStatus.Size = New System.Drawing.Size(45, 13)
        Me.Label_CloudSensorStatus.TabIndex = 84
        Me.Label_CloudSensorStatus.Text = "Clouds"
        '
        'Label_Allow_Open_Shutter
        '
        Me.Label_Allow_Open_Shutter.AutoSize = True
        Me.Label_Allow_Open_Shutter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Allow_Open_Shutter.Location = New System.Drawing.Point(7, 109)
        Me.Label_Allow_Open_Shutter.Name = "Label_Allow_Open_Shutter"
        Me.Label_Allow_Open_Shutter.Size = New System.Drawing.Size(114, 26)
        Me.Label_Allow_Open_Shutter.TabIndex = 3
        Me.Label_Allow_Open_Shutter.Text = "Allow open Shutter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(7, 93)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(116, 13)
        Me.Label22.TabIndex = 83
        Me.Label22.Text = "Weather Condition Info"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 74)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(32, 13)
        Me.Label21.TabIndex = 82
        Me.Label21.Text = "Wind"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 59)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(29, 13)
        Me.Label20.TabIndex = 81
        Me.Label20.Text = "Rain"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 44)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(39, 13)
        Me.Label18.TabIndex = 80
        Me.Label18.Text = "Clouds"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label_Hw_Rain)
        Me.GroupBox12.Controls.Add(Me.Label19)
        Me.GroupBox12.Controls.Add(Me.Label_Hw_Preassure)
        Me.GroupBox12.Controls.Add(Me.Label_Hw_Dew_Point)
        Me.GroupBox12.Controls.Add(Me.Label_Hw_Outdor_Hum)
        Me.GroupBox12.Controls.Add(Me.Label_HW_Indor_Hum)
        Me.GroupBox12.Controls.Add(Me.Label_Hw_OutDor_Temp)
        Me.GroupBox12.Controls.Add(Me.Label_HW_Indor_Temp)
        Me.GroupBox12.Controls.Add(Me.Label_HW_WindDirection)
        Me.GroupBox12.Controls.Add(Me.Label_HW_WindSpid)
        Me.GroupBox12.Controls.Add(Me.Label17)
        Me.GroupBox12.Controls.Add(Me.Label16)
        Me.GroupBox12.Controls.Add(Me.Label15)
        Me.GroupBox12.Controls.Add(Me.Label14)
        Me.GroupBox12.Controls.Add(Me.Label13)
        Me.GroupBox12.Controls.Add(Me.Label12)
        Me.GroupBox12.Controls.Add(Me.Label11)
        Me.GroupBox12.Controls.Add(Me.Label10)
        Me.GroupBox12.Location = New System.Drawing.Point(9, 178)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(237, 146)
        Me.GroupBox12.TabIndex = 78
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "WeatherStation"
        '
        'Label_Hw_Rain
        '
        Me.Label_Hw_Rain.AutoSize = True
        Me.Label_Hw_Rain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Hw_Rain.Location = New System.Drawing.Point(103, 132)
        Me.Label_Hw_Rain.Name = "Label_Hw_Rain"
        Me.Label_Hw_Rain.Size = New System.Drawing.Size(33, 13)
        Me.Label_Hw_Rain.TabIndex = 17
        Me.Label_Hw_Rain.Text = "Rain"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label19.Location = New System.Drawing.Point(6, 132)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 13)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "Rain"
        '
        'Label_Hw_Preassure
        '
        Me.Label_Hw_Preassure.AutoSize = True
        Me.Label_Hw_Preassure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Hw_Preassure.Location = New System.Drawing.Point(103, 119)
        Me.Label_Hw_Preassure.Name = "Label_Hw_Preassure"
        Me.Label_Hw_Preassure.Size = New System.Drawing.Size(63, 13)
        Me.Label_Hw_Preassure.TabIndex = 15
        Me.Label_Hw_Preassure.Text = "Preassure"
        '
        'Label_Hw_Dew_Point
        '
        Me.Label_Hw_Dew_Point.AutoSize = True
        Me.Label_Hw_Dew_Point.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Hw_Dew_Point.Location = New System.Drawing.Point(103, 104)
        Me.Label_Hw_Dew_Point.Name = "Label_Hw_Dew_Point"
        Me.Label_Hw_Dew_Point.Size = New System.Drawing.Size(59, 13)
        Me.Label_Hw_Dew_Point.TabIndex = 14
        Me.Label_Hw_Dew_Point.Text = "DevPoint"
        '
        'Label_Hw_Outdor_Hum
        '
        Me.Label_Hw_Outdor_Hum.AutoSize = True
        Me.Label_Hw_Outdor_Hum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Hw_Outdor_Hum.Location = New System.Drawing.Point(103, 89)
        Me.Label_Hw_Outdor_Hum.Name = "Label_Hw_Outdor_Hum"
        Me.Label_Hw_Outdor_Hum.Size = New System.Drawing.Size(78, 13)
        Me.Label_Hw_Outdor_Hum.TabIndex = 13
        Me.Label_Hw_Outdor_Hum.Text = "Outdor Hum."
        '
        'Label_HW_Indor_Hum
        '
        Me.Label_HW_Indor_Hum.AutoSize = True
        Me.Label_HW_Indor_Hum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_HW_Indor_Hum.Location = New System.Drawing.Point(103, 74)
        Me.Label_HW_Indor_Hum.Name = "Label_HW_Indor_Hum"
        Me.Label_HW_Indor_Hum.Size = New System.Drawing.Size(69, 13)
        Me.Label_HW_Indor_Hum.TabIndex = 12
        Me.Label_HW_Indor_Hum.Text = "Indor Hum."
        '
        'Label_Hw_OutDor_Temp
        '
        Me.Label_Hw_OutDor_Temp.AutoSize = True
        Me.Label_Hw_OutDor_Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Hw_OutDor_Temp.Location = New System.Drawing.Point(103, 59)
        Me.Label_Hw_OutDor_Temp.Name = "Label_Hw_OutDor_Temp"
        Me.Label_Hw_OutDor_Temp.Size = New System.Drawing.Size(86, 13)
        Me.Label_Hw_OutDor_Temp.TabIndex = 11
        Me.Label_Hw_OutDor_Temp.Text = "OutDor Temp."
        '
        'Label_HW_Indor_Temp
        '
        Me.Label_HW_Indor_Temp.AutoSize = True
        Me.Label_HW_Indor_Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_HW_Indor_Temp.Location = New System.Drawing.Point(103, 44)
        Me.Label_HW_Indor_Temp.Name = "Label_HW_Indor_Temp"
        Me.Label_HW_Indor_Temp.Size = New System.Drawing.Size(75, 13)
        Me.Label_HW_Indor_Temp.TabIndex = 10
        Me.Label_HW_Indor_Temp.Text = "Indor Temp."
        '
        'Label_HW_WindDirection
        '
        Me.Label_HW_WindDirection.AutoSize = True
        Me.Label_HW_WindDirection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_HW_WindDirection.Location = New System.Drawing.Point(103, 29)
        Me.Label_HW_WindDirection.Name = "Label_HW_WindDirection"
        Me.Label_HW_WindDirection.Size = New System.Drawing.Size(91, 13)
        Me.Label_HW_WindDirection.TabIndex = 9
        Me.Label_HW_WindDirection.Text = "Wind Direction"
        '
        'Label_HW_WindSpid
        '
        Me.Label_HW_WindSpid.AutoSize = True
        Me.Label_HW_WindSpid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_HW_WindSpid.Location = New System.Drawing.Point(103, 14)
        Me.Label_HW_WindSpid.Name = "Label_HW_WindSpid"
        Me.Label_HW_WindSpid.Size = New System.Drawing.Size(76, 13)
        Me.Label_HW_WindSpid.TabIndex = 8
        Me.Label_HW_WindSpid.Text = "Wind Speed"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label17.Location = New System.Drawing.Point(6, 119)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(54, 13)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "Preassure"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label16.Location = New System.Drawing.Point(6, 104)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(51, 13)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "DevPoint"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label15.Location = New System.Drawing.Point(6, 89)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(67, 13)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Outdor Hum."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 74)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 13)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Indor Hum."
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label13.Location = New System.Drawing.Point(6, 59)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "OutDor Temp."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Indor Temp."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 29)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Wind Direction"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 14)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Wind Speed"
        '
        'GroupBox11
        '
        Me.GroupBox11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox11.Controls.Add(Me.PictureBox_CurrentSkyImage)
        Me.GroupBox11.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(243, 175)
        Me.GroupBox11.TabIndex = 77
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Sky View"
        '
        'PictureBox_CurrentSkyImage
        '
        Me.PictureBox_CurrentSkyImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_CurrentSkyImage.Location = New System.Drawing.Point(6, 21)
        Me.PictureBox_CurrentSkyImage.Name = "PictureBox_CurrentSkyImage"
        Me.PictureBox_CurrentSkyImage.Size = New System.Drawing.Size(231, 148)
        Me.PictureBox_CurrentSkyImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_CurrentSkyImage.TabIndex = 1
        Me.PictureBox_CurrentSkyImage.TabStop = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label_sqmVal)
        Me.GroupBox10.Controls.Add(Me.ProgressBar_GoToBadWeatherCounter)
        Me.GroupBox10.Controls.Add(Me.PictureBox_SkyCondition)
        Me.GroupBox10.Controls.Add(Me.Button_Sync_Dome_With_Wind)
        Me.GroupBox10.Location = New System.Drawing.Point(252, 3)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(149, 175)
        Me.GroupBox10.TabIndex = 3
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Cloud Sensor"
        '
        'Label_sqmVal
        '
        Me.Label_sqmVal.AutoSize = True
        Me.Label_sqmVal.Location = New System.Drawing.Point(9, 119)
        Me.Label_sqmVal.Name = "Label_sqmVal"
        Me.Label_sqmVal.Size = New System.Drawing.Size(31, 13)
        Me.Label_sqmVal.TabIndex = 81
        Me.Label_sqmVal.Text = "SQM"
        '
        'ProgressBar_GoToBadWeatherCounter
        '
        Me.ProgressBar_GoToBadWeatherCounter.Location = New System.Drawing.Point(6, 134)
        Me.ProgressBar_GoToBadWeatherCounter.Maximum = 100000
        Me.ProgressBar_GoToBadWeatherCounter.Name = "ProgressBar_GoToBadWeatherCounter"
        Me.ProgressBar_GoToBadWeatherCounter.Size = New System.Drawing.Size(137, 10)
        Me.ProgressBar_GoToBadWeatherCounter.TabIndex = 80
        '
        'PictureBox_SkyCondition
        '
        Me.PictureBox_SkyCondition.Image = My.Resources.Resources.partial_cloudy
        Me.PictureBox_SkyCondition.InitialImage = My.Resources.Resources.partial_cloudy
        Me.PictureBox_SkyCondition.Location = New System.Drawing.Point(6, 21)
        Me.PictureBox_SkyCondition.Name = "PictureBox_SkyCondition"
        Me.PictureBox_SkyCondition.Size = New System.Drawing.Size(137, 94)
        Me.PictureBox_SkyCondition.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_SkyCondition.TabIndex = 0
        Me.PictureBox_SkyCondition.TabStop = False
        '
        'Button_Sync_Dome_With_Wind
        '
        Me.Button_Sync_Dome_With_Wind.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Sync_Dome_With_Wind.Location = New System.Drawing.Point(6, 146)
        Me.Button_Sync_Dome_With_Wind.Name = "Button_Sync_Dome_With_Wind"
        Me.Button_Sync_Dome_With_Wind.Size = New System.Drawing.Size(137, 23)
        Me.Button_Sync_Dome_With_Wind.TabIndex = 79
        Me.Button_Sync_Dome_With_Wind.Text = "Sync Dome with wind"
        Me.Button_Sync_Dome_With_Wind.UseVisualStyleBackColor = True
        '
        'TabPage_Graph_Select
        '
        Me.TabPage_Graph_Select.Controls.Add(Me.CheckedListBox_Sel_Graph)
        Me.TabPage_Graph_Select.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Graph_Select.Name = "TabPage_Graph_Select"
        Me.TabPage_Graph_Select.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Graph_Select.Size = New System.Drawing.Size(416, 347)
        Me.TabPage_Graph_Select.TabIndex = 4
        Me.TabPage_Graph_Select.Text = "Graph Select"
        Me.TabPage_Graph_Select.UseVisualStyleBackColor = True
        '
        'CheckedListBox_Sel_Graph
        '
        Me.CheckedListBox_Sel_Graph.FormattingEnabled = True
        Me.CheckedListBox_Sel_Graph.Items.AddRange(New Object() {"Shutter Link Strength", "Power Failure", "Shutter Internal Power", "Shutter Battery Power", "Card Internal Power", "Card Battery Power", "Temperature In Dome", "Temperature Outside Dome", "Delta Temperature", "Temperature Hum. Sensor", "Humidity", "Preassure", "Shutter State", "Dome Azimuth", "Cloud Sensor Day/Night", "Cloud Sensor Clouds", "Cloud Sensor Rain", "Cloud Sensor Wind", "Cloud Sensor Temperature", "Weather Station Wind Speed", "Weather Station Wind Direction", "Weather Station Temperature IN", "Weather Station Temperature OUT"})
        Me.CheckedListBox_Sel_Graph.Location = New System.Drawing.Point(9, 6)
        Me.CheckedListBox_Sel_Graph.Name = "CheckedListBox_Sel_Graph"
        Me.CheckedListBox_Sel_Graph.Size = New System.Drawing.Size(229, 319)
        Me.CheckedListBox_Sel_Graph.TabIndex = 2
        '
        'TabPage_Graph
        '
        Me.TabPage_Graph.Controls.Add(Me.Zgc)
        Me.TabPage_Graph.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Graph.Name = "TabPage_Graph"
        Me.TabPage_Graph.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Graph.Size = New System.Drawing.Size(416, 347)
        Me.TabPage_Graph.TabIndex = 3
        Me.TabPage_Graph.Text = "Graph"
        Me.TabPage_Graph.UseVisualStyleBackColor = True
        '
        'Zgc
        '
        Me.Zgc.Location = New System.Drawing.Point(3, 4)
        Me.Zgc.Name = "Zgc"
        Me.Zgc.ScrollGrace = 0
        Me.Zgc.ScrollMaxX = 0
        Me.Zgc.ScrollMaxY = 0
        Me.Zgc.ScrollMaxY2 = 0
        Me.Zgc.ScrollMinX = 0
        Me.Zgc.ScrollMinY = 0
        Me.Zgc.ScrollMinY2 = 0
        Me.Zgc.Size = New System.Drawing.Size(407, 322)
        Me.Zgc.TabIndex = 0
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(423, 24)
        Me.MenuStrip1.TabIndex = 77
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DomeToolStripMenuItem, Me.ShutterToolStripMenuItem, Me.ToolStripSeparator3, Me.ToolStripMenuOnOffAll, Me.ToolStripSeparator6, Me.ConfigToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.FileToolStripMenuItem.Text = "Action"
        '
        'DomeToolStripMenuItem
        '
        Me.DomeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SyncWithScopeToolStripMenuItem, Me.ToolStripSeparator7, Me.CCWToolStripMenuItem, Me.CWToolStripMenuItem, Me.GoToToolStripMenuItem, Me.HomeToolStripMenuItem, Me.ParkToolStripMenuItem, Me.ToolStripSeparator4, Me.DomeStopToolStripMenuItem})
        Me.DomeToolStripMenuItem.Name = "DomeToolStripMenuItem"
        Me.DomeToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.DomeToolStripMenuItem.Text = "Dome"
        '
        'SyncWithScopeToolStripMenuItem
        '
        Me.SyncWithScopeToolStripMenuItem.Name = "SyncWithScopeToolStripMenuItem"
        Me.SyncWithScopeToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.SyncWithScopeToolStripMenuItem.Text = "Sync with Scope"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(166, 6)
        '
        'CCWToolStripMenuItem
        '
        Me.CCWToolStripMenuItem.Name = "CCWToolStripMenuItem"
        Me.CCWToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.CCWToolStripMenuItem.Text = "CCW"
        '
        'CWToolStripMenuItem
        '
        Me.CWToolStripMenuItem.Name = "CWToolStripMenuItem"
        Me.CWToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.CWToolStripMenuItem.Text = "CW"
        '
        'GoToToolStripMenuItem
        '
        Me.GoToToolStripMenuItem.Name = "GoToToolStripMenuItem"
        Me.GoToToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.GoToToolStripMenuItem.Text = "GoTo"
        '
        'HomeToolStripMenuItem
        '
        Me.HomeToolStripMenuItem.Name = "HomeToolStripMenuItem"
        Me.HomeToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.HomeToolStripMenuItem.Text = "Home"
        '
        'ParkToolStripMenuItem
        '
        Me.ParkToolStripMenuItem.Name = "ParkToolStripMenuItem"
        Me.ParkToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ParkToolStripMenuItem.Text = "Park"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(166, 6)
        '
        'DomeStopToolStripMenuItem
        '
        Me.DomeStopToolStripMenuItem.Name = "DomeStopToolStripMenuItem"
        Me.DomeStopToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.DomeStopToolStripMenuItem.Text = "Stop"
        '
        'ShutterToolStripMenuItem
        '
        Me.ShutterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShutterOnToolStripMenuItem, Me.ShutterOffToolStripMenuItem, Me.ToolStripSeparator5, Me.ShutterStopToolStripMenuItem})
        Me.ShutterToolStripMenuItem.Name = "ShutterToolStripMenuItem"
        Me.ShutterToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.ShutterToolStripMenuItem.Text = "Shutter"
        '
        'ShutterOnToolStripMenuItem
        '
        Me.ShutterOnToolStripMenuItem.Name = "ShutterOnToolStripMenuItem"
        Me.ShutterOnToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.ShutterOnToolStripMenuItem.Text = "On"
        '
        'ShutterOffToolStripMenuItem
        '
        Me.ShutterOffToolStripMenuItem.Name = "ShutterOffToolStripMenuItem"
        Me.ShutterOffToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.ShutterOffToolStripMenuItem.Text = "Off"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(97, 6)
        '
        'ShutterStopToolStripMenuItem
        '
        Me.ShutterStopToolStripMenuItem.Name = "ShutterStopToolStripMenuItem"
        Me.ShutterStopToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.ShutterStopToolStripMenuItem.Text = "Stop"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(170, 6)
        '
        'ToolStripMenuOnOffAll
        '
        Me.ToolStripMenuOnOffAll.Name = "ToolStripMenuOnOffAll"
        Me.ToolStripMenuOnOffAll.Size = New System.Drawing.Size(173, 22)
        Me.ToolStripMenuOnOffAll.Text = "On/Off All Relays"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(170, 6)
        '
        'ConfigToolStripMenuItem
        '
        Me.ConfigToolStripMenuItem.Name = "ConfigToolStripMenuItem"
        Me.ConfigToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.ConfigToolStripMenuItem.Text = "Config"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(170, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem1, Me.AboutToolStripMenuItem, Me.ToolStripSeparator2, Me.CheckForNewVersionToolStripMenuItem, Me.DriverRegistrationToolStripMenuItem, Me.MiveViaToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(45, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.HelpToolStripMenuItem1.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(177, 6)
        '
        'CheckForNewVersionToolStripMenuItem
        '
        Me.CheckForNewVersionToolStripMenuItem.Name = "CheckForNewVersionToolStripMenuItem"
        Me.CheckForNewVersionToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CheckForNewVersionToolStripMenuItem.Text = "Check Updates"
        '
        'DriverRegistrationToolStripMenuItem
        '
        Me.DriverRegistrationToolStripMenuItem.Name = "DriverRegistrationToolStripMenuItem"
        Me.DriverRegistrationToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DriverRegistrationToolStripMenuItem.Text = "Driver Registration"
        '
        'MiveViaToolStripMenuItem
        '
        Me.MiveViaToolStripMenuItem.Name = "MiveViaToolStripMenuItem"
        Me.MiveViaToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.MiveViaToolStripMenuItem.Text = "MiveVia.com"
        '
        'Timer1
        '
        Me.Timer1.Interval = 25
        '
        'MiveViaMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(423, 402)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider1.SetHelpKeyword(Me, "90")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me, "")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MiveViaMain"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "MiveVia"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.Ico_Telescope, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ico_CCD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ico_Light, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ico_Fan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        CType(Me.PictureBox_Rain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_WeatherProtect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_DomeImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Radar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_Main.ResumeLayout(False)
        Me.TabPage_Main.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage_Script.ResumeLayout(False)
        Me.TabPage_Script.PerformLayout()
        Me.TabPage_Relays.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage_Sensors.ResumeLayout(False)
        Me.TabPage_Sensors.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.TabPage_Weather.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.PictureBox_CurrentSkyImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.PictureBox_SkyCondition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Graph_Select.ResumeLayout(False)
        Me.TabPage_Graph.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
