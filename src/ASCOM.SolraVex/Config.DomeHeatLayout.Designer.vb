Partial Class Config
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Config))
        Me.GroupBox7.Controls.Add(Me.Def_Temp_Out_ActiveRelay1)
        Me.GroupBox7.Controls.Add(Me.Def_Temp_In_ActiveRelay2)
        Me.GroupBox7.Controls.Add(Me.Def_Temp_In_ActiveRelay1)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 14)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(399, 225)
        Me.GroupBox7.TabIndex = 93
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Dome Heating"
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label180.Location = New System.Drawing.Point(110, 46)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(20, 13)
        Me.Label180.TabIndex = 90
        Me.Label180.Text = "°C"
        '
        'Def_Temp_CloudSensor_Active_If_Biger_Lower
        '
        Me.Def_Temp_CloudSensor_Active_If_Biger_Lower.FormattingEnabled = True
        Me.Def_Temp_CloudSensor_Active_If_Biger_Lower.Items.AddRange(New Object() {"Biger", "Lower"})
        Me.Def_Temp_CloudSensor_Active_If_Biger_Lower.Location = New System.Drawing.Point(270, 194)
        Me.Def_Temp_CloudSensor_Active_If_Biger_Lower.Name = "Def_Temp_CloudSensor_Active_If_Biger_Lower"
        Me.Def_Temp_CloudSensor_Active_If_Biger_Lower.Size = New System.Drawing.Size(54, 21)
        Me.Def_Temp_CloudSensor_Active_If_Biger_Lower.TabIndex = 10
        Me.Def_Temp_CloudSensor_Active_If_Biger_Lower.Text = "Lower"
        '
        'Def_Temp_Weather_Out_Active_If_Biger_Lower
        '
        Me.Def_Temp_Weather_Out_Active_If_Biger_Lower.FormattingEnabled = True
        Me.Def_Temp_Weather_Out_Active_If_Biger_Lower.Items.AddRange(New Object() {"Biger", "Lower"})
        Me.Def_Temp_Weather_Out_Active_If_Biger_Lower.Location = New System.Drawing.Point(270, 167)
        Me.Def_Temp_Weather_Out_Active_If_Biger_Lower.Name = "Def_Temp_Weather_Out_Active_If_Biger_Lower"
        Me.Def_Temp_Weather_Out_Active_If_Biger_Lower.Size = New System.Drawing.Size(54, 21)
        Me.Def_Temp_Weather_Out_Active_If_Biger_Lower.TabIndex = 10
        Me.Def_Temp_Weather_Out_Active_If_Biger_Lower.Text = "Lower"
        '
        'Def_Temp_Weather_In_Active_If_Biger_Lower
        '
        Me.Def_Temp_Weather_In_Active_If_Biger_Lower.FormattingEnabled = True
        Me.Def_Temp_Weather_In_Active_If_Biger_Lower.Items.AddRange(New Object() {"Biger", "Lower"})
        Me.Def_Temp_Weather_In_Active_If_Biger_Lower.Location = New System.Drawing.Point(270, 141)
        Me.Def_Temp_Weather_In_Active_If_Biger_Lower.Name = "Def_Temp_Weather_In_Active_If_Biger_Lower"
        Me.Def_Temp_Weather_In_Active_If_Biger_Lower.Size = New System.Drawing.Size(54, 21)
        Me.Def_Temp_Weather_In_Active_If_Biger_Lower.TabIndex = 10
        Me.Def_Temp_Weather_In_Active_If_Biger_Lower.Text = "Lower"
        '
        'Def_Temp_Hum_Active_If_Biger_Lower
        '
        Me.Def_Temp_Hum_Active_If_Biger_Lower.FormattingEnabled = True
        Me.Def_Temp_Hum_Active_If_Biger_Lower.Items.AddRange(New Object() {"Biger", "Lower"})
        Me.Def_Temp_Hum_Active_If_Biger_Lower.Location = New System.Drawing.Point(270, 113)
        Me.Def_Temp_Hum_Active_If_Biger_Lower.Name = "Def_Temp_Hum_Active_If_Biger_Lower"
        Me.Def_Temp_Hum_Active_If_Biger_Lower.Size = New System.Drawing.Size(54, 21)
        Me.Def_Temp_Hum_Active_If_Biger_Lower.TabIndex = 10
        Me.Def_Temp_Hum_Active_If_Biger_Lower.Text = "Lower"
        '
        'Def_Temp_Offset_CloudSensor
        '
        Me.Def_Temp_Offset_CloudSensor.Location = New System.Drawing.Point(366, 193)
        Me.Def_Temp_Offset_CloudSensor.Name = "Def_Temp_Offset_CloudSensor"
        Me.Def_Temp_Offset_CloudSensor.Size = New System.Drawing.Size(27, 20)
        Me.Def_Temp_Offset_CloudSensor.TabIndex = 88
        Me.Def_Temp_Offset_CloudSensor.Text = "0"
        Me.Def_Temp_Offset_CloudSensor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_Temp_Offset_CloudSensor, "Temperature offset for calibrating " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "cloud sensor outside thermometer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Def_Temp_Offset_Weather_Out
        '
        Me.Def_Temp_Offset_Weather_Out.Location = New System.Drawing.Point(366, 165)
        Me.Def_Temp_Offset_Weather_Out.Name = "Def_Temp_Offset_Weather_Out"
        Me.Def_Temp_Offset_Weather_Out.Size = New System.Drawing.Size(27, 20)
        Me.Def_Temp_Offset_Weather_Out.TabIndex = 88
        Me.Def_Temp_Offset_Weather_Out.Text = "0"
        Me.Def_Temp_Offset_Weather_Out.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_Temp_Offset_Weather_Out, "Temperature offset for calibrating " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "weather station outside thermomete" & _
        "r")
        '
        'Def_Temp_Offset_Weather_In
        '
        Me.Def_Temp_Offset_Weather_In.Location = New System.Drawing.Point(366, 139)
        Me.Def_Temp_Offset_Weather_In.Name = "Def_Temp_Offset_Weather_In"
        Me.Def_Temp_Offset_Weather_In.Size = New System.Drawing.Size(27, 20)
        Me.Def_Temp_Offset_Weather_In.TabIndex = 88
        Me.Def_Temp_Offset_Weather_In.Text = "0"
        Me.Def_Temp_Offset_Weather_In.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_Temp_Offset_Weather_In, "Temperature offset for calibrating " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "weather station inside thermometer" & _
        "")
        '
        'Def_Temp_Out_Active_If_Biger_Lower
        '
        Me.Def_Temp_Out_Active_If_Biger_Lower.FormattingEnabled = True
        Me.Def_Temp_Out_Active_If_Biger_Lower.Items.AddRange(New Object() {"Biger", "Lower"})
        Me.Def_Temp_Out_Active_If_Biger_Lower.Location = New System.Drawing.Point(270, 87)
        Me.Def_Temp_Out_Active_If_Biger_Lower.Name = "Def_Temp_Out_Active_If_Biger_Lower"
        Me.Def_Temp_Out_Active_If_Biger_Lower.Size = New System.Drawing.Size(54, 21)
        Me.Def_Temp_Out_Active_If_Biger_Lower.TabIndex = 10
        Me.Def_Temp_Out_Active_If_Biger_Lower.Text = "Lower"
        '
        'Def_Temp_In_Active_If_Biger_Lower
        '
        Me.Def_Temp_In_Active_If_Biger_Lower.FormattingEnabled = True
        Me.Def_Temp_In_Active_If_Biger_Lower.Items.AddRange(New Object() {"Biger", "Lower"})
        Me.Def_Temp_In_Active_If_Biger_Lower.Location = New System.Drawing.Point(270, 61)
        Me.Def_Temp_In_Active_If_Biger_Lower.Name = "Def_Temp_In_Active_If_Biger_Lower"
        Me.Def_Temp_In_Active_If_Biger_Lower.Size = New System.Drawing.Size(54, 21)
        Me.Def_Temp_In_Active_If_Biger_Lower.TabIndex = 10
        Me.Def_Temp_In_Active_If_Biger_Lower.Text = "Lower"
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.Location = New System.Drawing.Point(87, 27)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(54, 13)
        Me.Label176.TabIndex = 9
        Me.Label176.Text = "Treshhold"
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Location = New System.Drawing.Point(207, 27)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(40, 13)
        Me.Label174.TabIndex = 8
        Me.Label174.Text = "Relay2"
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.Location = New System.Drawing.Point(148, 14)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(76, 13)
        Me.Label175.TabIndex = 8
        Me.Label175.Text = "Activate Relay"
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.Location = New System.Drawing.Point(147, 27)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(40, 13)
        Me.Label173.TabIndex = 8
        Me.Label173.Text = "Relay1"
        '
        'Def_Temp_CloudSensor_Treshold
        '
        Me.Def_Temp_CloudSensor_Treshold.Location = New System.Drawing.Point(113, 195)
        Me.Def_Temp_CloudSensor_Treshold.Mask = "###"
        Me.Def_Temp_CloudSensor_Treshold.Name = "Def_Temp_CloudSensor_Treshold"
        Me.Def_Temp_CloudSensor_Treshold.Size = New System.Drawing.Size(31, 20)
        Me.Def_Temp_CloudSensor_Treshold.TabIndex = 7
        Me.Def_Temp_CloudSensor_Treshold.Text = "3"
        '
        'Def_Temp_Weather_Out_Treshold
        '
        Me.Def_Temp_Weather_Out_Treshold.Location = New System.Drawing.Point(113, 168)
        Me.Def_Temp_Weather_Out_Treshold.Mask = "###"
        Me.Def_Temp_Weather_Out_Treshold.Name = "Def_Temp_Weather_Out_Treshold"
        Me.Def_Temp_Weather_Out_Treshold.Size = New System.Drawing.Size(31, 20)
        Me.Def_Temp_Weather_Out_Treshold.TabIndex = 7
        Me.Def_Temp_Weather_Out_Treshold.Text = "3"
        '
        'Def_Temp_Weather_In_Treshold
        '
        Me.Def_Temp_Weather_In_Treshold.Location = New System.Drawing.Point(113, 142)
        Me.Def_Temp_Weather_In_Treshold.Mask = "###"
        Me.Def_Temp_Weather_In_Treshold.Name = "Def_Temp_Weather_In_Treshold"
        Me.Def_Temp_Weather_In_Treshold.Size = New System.Drawing.Size(31, 20)
        Me.Def_Temp_Weather_In_Treshold.TabIndex = 7
        Me.Def_Temp_Weather_In_Treshold.Text = "3"
        '
        'Def_Temp_Hum_Treshold
        '
        Me.Def_Temp_Hum_Treshold.Location = New System.Drawing.Point(113, 114)
        Me.Def_Temp_Hum_Treshold.Mask = "###"
        Me.Def_Temp_Hum_Treshold.Name = "Def_Temp_Hum_Treshold"
        Me.Def_Temp_Hum_Treshold.Size = New System.Drawing.Size(31, 20)
        Me.Def_Temp_Hum_Treshold.TabIndex = 7
        Me.Def_Temp_Hum_Treshold.Text = "3"
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.Location = New System.Drawing.Point(6, 200)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(100, 13)
        Me.Label179.TabIndex = 5
        Me.Label179.Text = "Temp. CloudSensor"
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Location = New System.Drawing.Point(6, 172)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(101, 13)
        Me.Label178.TabIndex = 5
        Me.Label178.Text = "Temp. Weather Out"
        '
        'Def_Temp_Out_Treshold
        '
        Me.Def_Temp_Out_Treshold.Location = New System.Drawing.Point(113, 88)
        Me.Def_Temp_Out_Treshold.Mask = "###"
        Me.Def_Temp_Out_Treshold.Name = "Def_Temp_Out_Treshold"
        Me.Def_Temp_Out_Treshold.Size = New System.Drawing.Size(31, 20)
        Me.Def_Temp_Out_Treshold.TabIndex = 7
        Me.Def_Temp_Out_Treshold.Text = "3"
        Me.ToolTip1.SetToolTip(Me.Def_Temp_Out_Treshold, "The minimal environmental temperature, by which selected relay turned on")
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Location = New System.Drawing.Point(6, 146)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(96, 13)
        Me.Label177.TabIndex = 5
        Me.Label177.Text = "Temp. Weather In."
        '
        'Def_Temp_In_Treshold
        '
        Me.Def_Temp_In_Treshold.Location = New System.Drawing.Point(113, 61)
        Me.Def_Temp_In_Treshold.Mask = "###"
        Me.Def_Temp_In_Treshold.Name = "Def_Temp_In_Treshold"
        Me.Def_Temp_In_Treshold.Size = New System.Drawing.Size(31, 20)
        Me.Def_Temp_In_Treshold.TabIndex = 6
        Me.Def_Temp_In_Treshold.Text = "3"
        Me.ToolTip1.SetToolTip(Me.Def_Temp_In_Treshold, "The minimal environmental temperature, by which selected relay turned on")
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Location = New System.Drawing.Point(6, 122)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(90, 13)
        Me.Label172.TabIndex = 5
        Me.Label172.Text = "Temp. Card Hum."
        '
        'Def_Temp_CloudSensor_ActiveRelay2
        '
        Me.Def_Temp_CloudSensor_ActiveRelay2.FormattingEnabled = True
        Me.Def_Temp_CloudSensor_ActiveRelay2.Items.AddRange(New Object() {"none", "CCD", "Light", "Fan", "Rel1", "Rel2", "Rel3", "Rel4", "Rel_Shutter_1_Open", "Rel_Shutter_1_Close", "Rel_Shutter_2_Open", "Rel_Shutter_2_Close"})
        Me.Def_Temp_CloudSensor_ActiveRelay2.Location = New System.Drawing.Point(210, 194)
        Me.Def_Temp_CloudSensor_ActiveRelay2.Name = "Def_Temp_CloudSensor_ActiveRelay2"
        Me.Def_Temp_CloudSensor_ActiveRelay2.Size = New System.Drawing.Size(54, 21)
        Me.Def_Temp_CloudSensor_ActiveRelay2.TabIndex = 3
        Me.Def_Temp_CloudSensor_ActiveRelay2.Text = "none"
        '
        'Def_Temp_Weather_Out_ActiveRelay2
        '
        Me.Def_Temp_Weather_Out_ActiveRelay2.FormattingEnabled = True
        Me.Def_Temp_Weather_Out_ActiveRelay2.Items.AddRange(New Object() {"none", "CCD", "Light", "Fan", "Rel1", "Rel2", "Rel3", "Rel4", "Rel_Shutter_1_Open", "Rel_Shutter_1_Close", "Rel_Shutter_2_Open", "Rel_Shutter_2_Close"})
        Me.Def_Temp_Weather_Out_ActiveRelay2.Location = New System.Drawing.Point(210, 167)
        Me.Def_Temp_Weather_Out_ActiveRelay2.Name = "Def_Temp_Weather_Out_ActiveRelay2"
        Me.Def_Temp_Weather_Out_ActiveRelay2.Size = New System.Drawing.Size(54, 21)
        Me.Def_Temp_Weather_Out_ActiveRelay2.TabIndex = 3
        Me.Def_Temp_Weather_Out_ActiveRelay2.Text = "none"
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(6, 92)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(82, 13)
        Me.Label161.TabIndex = 5
        Me.Label161.Text = "Temp. Card Out"
        '
        'Def_Temp_Weather_In_ActiveRelay2
        '
        Me.Def_Temp_Weather_In_ActiveRelay2.FormattingEnabled = True
        Me.Def_Temp_Weather_In_ActiveRelay2.Items.AddRange(New Object() {"none", "CCD", "Light", "Fan", "Rel1", "Rel2", "Rel3", "Rel4", "Rel_Shutter_1_Open", "Rel_Shutter_1_Close", "Rel_Shutter_2_Open", "Rel_Shutter_2_Close"})
        Me.Def_Temp_Weather_In_ActiveRelay2.Location = New System.Drawing.Point(210, 141)
        Me.Def_Temp_Weather_In_ActiveRelay2.Name = "Def_Temp_Weather_In_ActiveRelay2"
        Me.Def_Temp_Weather_In_ActiveRelay2.Size = New System.Drawing.Size(54, 21)
        Me.Def_Temp_Weather_In_ActiveRelay2.TabIndex = 3
        Me.Def_Temp_Weather_In_ActiveRelay2.Text = "none"
        '
        'Def_Temp_CloudSensor_ActiveRelay1
        '
        Me.Def_Temp_CloudSensor_ActiveRelay1.FormattingEnabled = True
        Me.Def_Temp_CloudSensor_ActiveRelay1.Items.AddRange(New Object() {"none", "CCD", "Light", "Fan", "Rel1", "Rel2", "Rel3", "Rel4", "Rel_Shutter_1_Open", "Rel_Shutter_1_Close", "Rel_Shutter_2_Open", "Rel_Shutter_2_Close"})
        Me.Def_Temp_CloudSensor_ActiveRelay1.Location = New System.Drawing.Point(150, 194)
        Me.Def_Temp_CloudSensor_ActiveRelay1.Name = "Def_Temp_CloudSensor_ActiveRelay1"
        Me.Def_Temp_CloudSensor_ActiveRelay1.Size = New System.Drawing.Size(54, 21)
        Me.Def_Temp_CloudSensor_ActiveRelay1.TabIndex = 3
        Me.Def_Temp_CloudSensor_ActiveRelay1.Text = "none"
        '
        'Def_Temp_Weather_Out_ActiveRelay1
        '
        Me.Def_Temp_Weather_Out_ActiveRelay1.FormattingEnabled = True
        Me.Def_Temp_Weather_Out_ActiveRelay1.Items.AddRange(New Object() {"none", "CCD", "Light", "Fan", "Rel1", "Rel2", "Rel3", "Rel4", "Rel_Shutter_1_Open", "Rel_Shutter_1_Close", "Rel_Shutter_2_Open", "Rel_Shutter_2_Close"})
        Me.Def_Temp_Weather_Out_ActiveRelay1.Location = New System.Drawing.Point(150, 167)
        Me.Def_Temp_Weather_Out_ActiveRelay1.Name = "Def_Temp_Weather_Out_ActiveRelay1"
        Me.Def_Temp_Weather_Out_ActiveRelay1.Size = New System.Drawing.Size(54, 21)
        Me.Def_Temp_Weather_Out_ActiveRelay1.TabIndex = 3
        Me.Def_Temp_Weather_Out_ActiveRelay1.Text = "none"
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Location = New System.Drawing.Point(6, 64)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(77, 13)
        Me.Label160.TabIndex = 4
        Me.Label160.Text = "Temp. Card In."
        '
        'Def_Temp_Weather_In_ActiveRelay1
        '
        Me.Def_Temp_Weather_In_ActiveRelay1.FormattingEnabled = True
        Me.Def_Temp_Weather_In_ActiveRelay1.Items.AddRange(New Object() {"none", "CCD", "Light", "Fan", "Rel1", "Rel2", "Rel3", "Rel4", "Rel_Shutter_1_Open", "Rel_Shutter_1_Close", "Rel_Shutter_2_Open", "Rel_Shutter_2_Close"})
        Me.Def_Temp_Weather_In_ActiveRelay1.Location = New System.Drawing.Point(150, 141)
        Me.Def_Temp_Weather_In_ActiveRelay1.Name = "Def_Temp_Weather_In_ActiveRelay1"
        Me.Def_Temp_Weather_In_ActiveRelay1.Size = New System.Drawing.Size(54, 21)
        Me.Def_Temp_Weather_In_ActiveRelay1.TabIndex = 3
        Me.Def_Temp_Weather_In_ActiveRelay1.Text = "none"
        '
        'Def_Temp_Hum_ActiveRelay2
        '
        Me.Def_Temp_Hum_ActiveRelay2.FormattingEnabled = True
        Me.Def_Temp_Hum_ActiveRelay2.Items.AddRange(New Object() {"none", "CCD", "Light", "Fan", "Rel1", "Rel2", "Rel3", "Rel4", "Rel_Shutter_1_Open", "Rel_Shutter_1_Close", "Rel_Shutter_2_Open", "Rel_Shutter_2_Close"})
        Me.Def_Temp_Hum_ActiveRelay2.Location = New System.Drawing.Point(210, 113)
        Me.Def_Temp_Hum_ActiveRelay2.Name = "Def_Temp_Hum_ActiveRelay2"
        Me.Def_Temp_Hum_ActiveRelay2.Size = New System.Drawing.Size(54, 21)
        Me.Def_Temp_Hum_ActiveRelay2.TabIndex = 3
        Me.Def_Temp_Hum_ActiveRelay2.Text = "none"
        '
        'Def_Temp_Hum_ActiveRelay1
        '
        Me.Def_Temp_Hum_ActiveRelay1.FormattingEnabled = True
        Me.Def_Temp_Hum_ActiveRelay1.Items.AddRange(New Object() {"none", "CCD", "Light", "Fan", "Rel1", "Rel2", "Rel3", "Rel4", "Rel_Shutter_1_Open", "Rel_Shutter_1_Close", "Rel_Shutter_2_Open", "Rel_Shutter_2_Close"})
        Me.Def_Temp_Hum_ActiveRelay1.Location = New System.Drawing.Point(150, 113)
        Me.Def_Temp_Hum_ActiveRelay1.Name = "Def_Temp_Hum_ActiveRelay1"
        Me.Def_Temp_Hum_ActiveRelay1.Size = New System.Drawing.Size(54, 21)
        Me.Def_Temp_Hum_ActiveRelay1.TabIndex = 3
        Me.Def_Temp_Hum_ActiveRelay1.Text = "none"
        '
        'Def_Temp_Out_ActiveRelay2
        '
        Me.Def_Temp_Out_ActiveRelay2.FormattingEnabled = True
        Me.Def_Temp_Out_ActiveRelay2.Items.AddRange(New Object() {"none", "CCD", "Light", "Fan", "Rel1", "Rel2", "Rel3", "Rel4", "Rel_Shutter_1_Open", "Rel_Shutter_1_Close", "Rel_Shutter_2_Open", "Rel_Shutter_2_Close"})
        Me.Def_Temp_Out_ActiveRelay2.Location = New System.Drawing.Point(210, 87)
        Me.Def_Temp_Out_ActiveRelay2.Name = "Def_Temp_Out_ActiveRelay2"
        Me.Def_Temp_Out_ActiveRelay2.Size = New System.Drawing.Size(54, 21)
        Me.Def_Temp_Out_ActiveRelay2.TabIndex = 3
        Me.Def_Temp_Out_ActiveRelay2.Text = "none"
        '
        'Def_Temp_Out_ActiveRelay1
        '
        Me.Def_Temp_Out_ActiveRelay1.FormattingEnabled = True
        Me.Def_Temp_Out_ActiveRelay1.Items.AddRange(New Object() {"none", "CCD", "Light", "Fan", "Rel1", "Rel2", "Rel3", "Rel4", "Rel_Shutter_1_Open", "Rel_Shutter_1_Close", "Rel_Shutter_2_Open", "Rel_Shutter_2_Close"})
        Me.Def_Temp_Out_ActiveRelay1.Location = New System.Drawing.Point(150, 87)
        Me.Def_Temp_Out_ActiveRelay1.Name = "Def_Temp_Out_ActiveRelay1"
        Me.Def_Temp_Out_ActiveRelay1.Size = New System.Drawing.Size(54, 21)
        Me.Def_Temp_Out_ActiveRelay1.TabIndex = 3
        Me.Def_Temp_Out_ActiveRelay1.Text = "none"
        Me.ToolTip1.SetToolTip(Me.Def_Temp_Out_ActiveRelay1, "Select relay name, or set this  parameter to ""none"" for disable this function")
        '
        'Def_Temp_In_ActiveRelay2
        '
        Me.Def_Temp_In_ActiveRelay2.FormattingEnabled = True
        Me.Def_Temp_In_ActiveRelay2.Items.AddRange(New Object() {"none", "CCD", "Light", "Fan", "Rel1", "Rel2", "Rel3", "Rel4", "Rel_Shutter_1_Open", "Rel_Shutter_1_Close", "Rel_Shutter_2_Open", "Rel_Shutter_2_Close"})
        Me.Def_Temp_In_ActiveRelay2.Location = New System.Drawing.Point(210, 60)
        Me.Def_Temp_In_ActiveRelay2.Name = "Def_Temp_In_ActiveRelay2"
        Me.Def_Temp_In_ActiveRelay2.Size = New System.Drawing.Size(54, 21)
        Me.Def_Temp_In_ActiveRelay2.TabIndex = 2
        Me.Def_Temp_In_ActiveRelay2.Text = "none"
        '
        'Def_Temp_In_ActiveRelay1
        '
        Me.Def_Temp_In_ActiveRelay1.FormattingEnabled = True
        Me.Def_Temp_In_ActiveRelay1.Items.AddRange(New Object() {"none", "CCD", "Light", "Fan", "Rel1", "Rel2", "Rel3", "Rel4", "Rel_Shutter_1_Open", "Rel_Shutter_1_Close", "Rel_Shutter_2_Open", "Rel_Shutter_2_Close"})
        Me.Def_Temp_In_ActiveRelay1.Location = New System.Drawing.Point(150, 60)
        Me.Def_Temp_In_ActiveRelay1.Name = "Def_Temp_In_ActiveRelay1"
        Me.Def_Temp_In_ActiveRelay1.Size = New System.Drawing.Size(54, 21)
        Me.Def_Temp_In_ActiveRelay1.TabIndex = 2
        Me.Def_Temp_In_ActiveRelay1.Text = "none"
        Me.ToolTip1.SetToolTip(Me.Def_Temp_In_ActiveRelay1, "Select relay name, or set this  parameter to ""none"" for disable this function")
        '
        'Button_About
        '
        Me.Button_About.Location = New System.Drawing.Point(196, 445)
        Me.Button_About.Name = "Button_About"
        Me.Button_About.Size = New System.Drawing.Size(49, 42)
        Me.Button_About.TabIndex = 78
        Me.Button_About.Text = "About"
        Me.Button_About.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(113, 201)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(28, 20)
        Me.TextBox1.TabIndex = 6
        Me.TextBox1.Text = "8"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(7, 204)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(37, 13)
        Me.Label48.TabIndex = 7
        Me.Label48.Text = "Free-2"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(113, 175)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(28, 20)
        Me.TextBox2.TabIndex = 6
        Me.TextBox2.Text = "7"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(7, 178)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(37, 13)
        Me.Label49.TabIndex = 7
        Me.Label49.Text = "Free-1"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(113, 149)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(28, 20)
        Me.TextBox3.TabIndex = 6
        Me.TextBox3.Text = "6"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(7, 152)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(65, 13)
        Me.Label50.TabIndex = 7
        Me.Label50.Text = "CCD On/Off"
        '
        'TextBox4
        '
        Me.TextBox4.Enabled = False
        Me.TextBox4.Location = New System.Drawing.Point(113, 45)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(28, 20)
        Me.TextBox4.TabIndex = 1
        Me.TextBox4.Text = "2"
        '
        'TextBox5
        '
        Me.TextBox5.Enabled = False
        Me.TextBox5.Location = New System.Drawing.Point(113, 19)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(28, 20)
        Me.TextBox5.TabIndex = 0
        Me.TextBox5.Text = "1"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(7, 22)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(83, 13)
        Me.Label51.TabIndex = 2
        Me.Label51.Text = "Rotation On/Off"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(7, 48)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(98, 13)
        Me.Label52.TabIndex = 3
        Me.Label52.Text = "Rotation CW/CCW"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(113, 123)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(28, 20)
        Me.TextBox6.TabIndex = 4
        Me.TextBox6.Text = "5"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(7, 126)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(87, 13)
        Me.Label53.TabIndex = 5
        Me.Label53.Text = "Teleskop On/Off"
        '
        'TextBox7
        '
        Me.TextBox7.Enabled = False
        Me.TextBox7.Location = New System.Drawing.Point(113, 97)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(28, 20)
        Me.TextBox7.TabIndex = 4
        Me.TextBox7.Text = "4"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(7, 100)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(91, 13)
        Me.Label54.TabIndex = 5
        Me.Label54.Text = "Shutter Up/Down"
        '
        'TextBox8
        '
        Me.TextBox8.Enabled = False
        Me.TextBox8.Location = New System.Drawing.Point(113, 71)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(28, 20)
        Me.TextBox8.TabIndex = 4
        Me.TextBox8.Text = "3"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(7, 74)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(77, 13)
        Me.Label55.TabIndex = 5
        Me.Label55.Text = "Shutter On/Off"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ""
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ComboBox1.ForeColor = System.Drawing.Color.Maroon
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Dome", "RollOffRoof", "RollOff with Shutter"})
        Me.ComboBox1.Location = New System.Drawing.Point(7, 22)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(119, 21)
        Me.ComboBox1.TabIndex = 69
        Me.ToolTip1.SetToolTip(Me.ComboBox1, "Select type of your observatory")
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.ASCOM.SolraVex.My.Resources.Resources.mivevia_Male
        Me.PictureBox1.Location = New System.Drawing.Point(4, 445)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(173, 43)
        Me.PictureBox1.TabIndex = 67
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "MiveVia Logo :)")
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Config
        '
        Me.AcceptButton = Me.ButtonSaveSettings
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Exit
        Me.ClientSize = New System.Drawing.Size(437, 491)
        Me.Controls.Add(Me.Button_About)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button_Exit)
        Me.Controls.Add(Me.Button_RestoreDefault)
        Me.Controls.Add(Me.ButtonSaveSettings)
        Me.HelpProvider1.SetHelpKeyword(Me, "300")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me, "")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Config"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Tag = "ScanFreq"
        Me.Text = "Config"
        Me.TopMost = True
        Me.GroupBox_DomeGeometry.ResumeLayout(False)
        Me.GroupBox_DomeGeometry.PerformLayout()
        Me.GroupBox_SensorsPosition.ResumeLayout(False)
        Me.GroupBox_SensorsPosition.PerformLayout()
        Me.GroupBox_SensorsName.ResumeLayout(False)
        Me.GroupBox_SensorsName.PerformLayout()
        Me.GroupBox_RelaysName.ResumeLayout(False)
        Me.GroupBox_RelaysName.PerformLayout()
        Me.GroupBox_RelaysRole.ResumeLayout(False)
        Me.GroupBox_RelaysRole.PerformLayout()
        Me.GroupBox_DomeMechanics.ResumeLayout(False)
        Me.GroupBox_DomeMechanics.PerformLayout()
        Me.GroupBox_ProgramFlow.ResumeLayout(False)
        Me.GroupBox_ProgramFlow.PerformLayout()
        Me.GroupBox_Shutter_Auto_Close.ResumeLayout(False)
        Me.GroupBox_Shutter_Auto_Close.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.Dome.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox_DomeRotate.ResumeLayout(False)
        Me.GroupBox_DomeRotate.PerformLayout()
        Me.GroupBox_MovmentDelays.ResumeLayout(False)
        Me.GroupBox_MovmentDelays.PerformLayout()
        Me.CardConfiguration.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Program.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox_Program.ResumeLayout(False)
        Me.GroupBox_Program.PerformLayout()
        Me.GroupBox_AscomBox.ResumeLayout(False)
        Me.GroupBox_MapPoints.ResumeLayout(False)
        Me.GroupBox_MapPoints.PerformLayout()
        Me.GroupBox_ASCOMLogFiles.ResumeLayout(False)
        Me.GroupBox_ASCOMLogFiles.PerformLayout()
        Me.GroupBox_LogFiles.ResumeLayout(False)
        Me.GroupBox_LogFiles.PerformLayout()
        Me.Telescope.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox_SiteInfo.ResumeLayout(False)
        Me.GroupBox_SiteInfo.PerformLayout()
        Me.GroupBox_ParkSensor.ResumeLayout(False)
        Me.GroupBox_ParkSensor.PerformLayout()
        Me.GroupBox_TelescopeSetup.ResumeLayout(False)
        Me.GroupBox_TelescopeSetup.PerformLayout()
        Me.Weather.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox_WeatherStation.ResumeLayout(False)
        Me.GroupBox_WeatherStation.PerformLayout()
        Me.GroupBox_CloudSensor.ResumeLayout(False)
        Me.GroupBox_CloudSensor.PerformLayout()
        Me.Relays.ResumeLayout(False)
        Me.Sensors.ResumeLayout(False)
        Me.GroupBox_SensorRole.ResumeLayout(False)
        Me.GroupBox_SensorRole.PerformLayout()
        Me.DomeHeat.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
