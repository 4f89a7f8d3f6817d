Partial Class Config
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'Label140
        '
        Me.Label140.Size = New System.Drawing.Size(19, 13)
        Me.Label140.TabIndex = 5
        Me.Label140.Text = "10"
        '
        'Def_Sensor_Name_09
        '
        Me.Def_Sensor_Name_09.Location = New System.Drawing.Point(26, 225)
        Me.Def_Sensor_Name_09.Name = "Def_Sensor_Name_09"
        Me.Def_Sensor_Name_09.Size = New System.Drawing.Size(114, 20)
        Me.Def_Sensor_Name_09.TabIndex = 4
        Me.Def_Sensor_Name_09.Text = "Rain Sensor"
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(7, 228)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(13, 13)
        Me.Label139.TabIndex = 5
        Me.Label139.Text = "9"
        '
        'Def_Sensor_Name_08
        '
        Me.Def_Sensor_Name_08.Location = New System.Drawing.Point(26, 199)
        Me.Def_Sensor_Name_08.Name = "Def_Sensor_Name_08"
        Me.Def_Sensor_Name_08.Size = New System.Drawing.Size(114, 20)
        Me.Def_Sensor_Name_08.TabIndex = 4
        Me.Def_Sensor_Name_08.Text = "Scope At Home"
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(7, 202)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(13, 13)
        Me.Label138.TabIndex = 5
        Me.Label138.Text = "8"
        '
        'Def_Sensor_Name_07
        '
        Me.Def_Sensor_Name_07.Location = New System.Drawing.Point(26, 173)
        Me.Def_Sensor_Name_07.Name = "Def_Sensor_Name_07"
        Me.Def_Sensor_Name_07.Size = New System.Drawing.Size(114, 20)
        Me.Def_Sensor_Name_07.TabIndex = 4
        Me.Def_Sensor_Name_07.Text = "Shutter 2 Close"
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(7, 176)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(13, 13)
        Me.Label131.TabIndex = 5
        Me.Label131.Text = "7"
        '
        'Def_Sensor_Name_06
        '
        Me.Def_Sensor_Name_06.Location = New System.Drawing.Point(26, 148)
        Me.Def_Sensor_Name_06.Name = "Def_Sensor_Name_06"
        Me.Def_Sensor_Name_06.Size = New System.Drawing.Size(114, 20)
        Me.Def_Sensor_Name_06.TabIndex = 4
        Me.Def_Sensor_Name_06.Text = "Shutter 2 Open"
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(7, 151)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(13, 13)
        Me.Label130.TabIndex = 5
        Me.Label130.Text = "6"
        '
        'Def_Sensor_Name_05
        '
        Me.Def_Sensor_Name_05.Location = New System.Drawing.Point(26, 123)
        Me.Def_Sensor_Name_05.Name = "Def_Sensor_Name_05"
        Me.Def_Sensor_Name_05.Size = New System.Drawing.Size(114, 20)
        Me.Def_Sensor_Name_05.TabIndex = 4
        Me.Def_Sensor_Name_05.Text = "Shutter 1 Close"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(7, 126)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(13, 13)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "5"
        '
        'Def_Sensor_Name_04
        '
        Me.Def_Sensor_Name_04.Location = New System.Drawing.Point(26, 97)
        Me.Def_Sensor_Name_04.Name = "Def_Sensor_Name_04"
        Me.Def_Sensor_Name_04.Size = New System.Drawing.Size(114, 20)
        Me.Def_Sensor_Name_04.TabIndex = 4
        Me.Def_Sensor_Name_04.Text = "Shutter 1 Open"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(7, 100)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(13, 13)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "4"
        '
        'Def_Sensor_Name_03
        '
        Me.Def_Sensor_Name_03.Location = New System.Drawing.Point(26, 71)
        Me.Def_Sensor_Name_03.Name = "Def_Sensor_Name_03"
        Me.Def_Sensor_Name_03.Size = New System.Drawing.Size(114, 20)
        Me.Def_Sensor_Name_03.TabIndex = 4
        Me.Def_Sensor_Name_03.Text = "Dome Home"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(7, 74)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(13, 13)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "3"
        '
        'GroupBox_RelaysName
        '
        Me.GroupBox_RelaysName.Controls.Add(Me.Def_Relays_Name_14)
        Me.GroupBox_RelaysName.Controls.Add(Me.Label123)
        Me.GroupBox_RelaysName.Controls.Add(Me.Def_Relays_Name_13)
        Me.GroupBox_RelaysName.Controls.Add(Me.Label121)
        Me.GroupBox_RelaysName.Controls.Add(Me.Def_Relays_Name_12)
        Me.GroupBox_RelaysName.Controls.Add(Me.Label120)
        Me.GroupBox_RelaysName.Controls.Add(Me.Def_Relays_Name_11)
        Me.GroupBox_RelaysName.Controls.Add(Me.Label119)
        Me.GroupBox_RelaysName.Controls.Add(Me.Def_Relays_Name_10)
        Me.GroupBox_RelaysName.Controls.Add(Me.Label118)
        Me.GroupBox_RelaysName.Controls.Add(Me.Def_Relays_Name_09)
        Me.GroupBox_RelaysName.Controls.Add(Me.Label117)
        Me.GroupBox_RelaysName.Controls.Add(Me.Def_Relays_Name_08)
        Me.GroupBox_RelaysName.Controls.Add(Me.Label29)
        Me.GroupBox_RelaysName.Controls.Add(Me.Def_Relays_Name_07)
        Me.GroupBox_RelaysName.Controls.Add(Me.Label28)
        Me.GroupBox_RelaysName.Controls.Add(Me.Def_Relays_Name_06)
        Me.GroupBox_RelaysName.Controls.Add(Me.Label27)
        Me.GroupBox_RelaysName.Controls.Add(Me.Def_Relays_Name_02)
        Me.GroupBox_RelaysName.Controls.Add(Me.Def_Relays_Name_01)
        Me.GroupBox_RelaysName.Controls.Add(Me.Label19)
        Me.GroupBox_RelaysName.Controls.Add(Me.Label23)
        Me.GroupBox_RelaysName.Controls.Add(Me.Def_Relays_Name_05)
        Me.GroupBox_RelaysName.Controls.Add(Me.Label24)
        Me.GroupBox_RelaysName.Controls.Add(Me.Def_Relays_Name_04)
        Me.GroupBox_RelaysName.Controls.Add(Me.Label25)
        Me.GroupBox_RelaysName.Controls.Add(Me.Def_Relays_Name_03)
        Me.GroupBox_RelaysName.Controls.Add(Me.Label26)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox_RelaysName, "460")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox_RelaysName, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GroupBox_RelaysName.Location = New System.Drawing.Point(167, 6)
        Me.GroupBox_RelaysName.Name = "GroupBox_RelaysName"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox_RelaysName, True)
        Me.GroupBox_RelaysName.Size = New System.Drawing.Size(189, 363)
        Me.GroupBox_RelaysName.TabIndex = 62
        Me.GroupBox_RelaysName.TabStop = False
        Me.GroupBox_RelaysName.Text = "Relays Name"
        '
        'Def_Relays_Name_14
        '
        Me.Def_Relays_Name_14.Location = New System.Drawing.Point(26, 337)
        Me.Def_Relays_Name_14.Name = "Def_Relays_Name_14"
        Me.Def_Relays_Name_14.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_14.TabIndex = 6
        Me.Def_Relays_Name_14.Text = "Shutter 2 Close"
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(1, 340)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(19, 13)
        Me.Label123.TabIndex = 7
        Me.Label123.Text = "14"
        '
        'Def_Relays_Name_13
        '
        Me.Def_Relays_Name_13.Location = New System.Drawing.Point(26, 314)
        Me.Def_Relays_Name_13.Name = "Def_Relays_Name_13"
        Me.Def_Relays_Name_13.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_13.TabIndex = 6
        Me.Def_Relays_Name_13.Text = "Shutter 2 Open"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(1, 317)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(19, 13)
        Me.Label121.TabIndex = 7
        Me.Label121.Text = "13"
        '
        'Def_Relays_Name_12
        '
        Me.Def_Relays_Name_12.Location = New System.Drawing.Point(26, 285)
        Me.Def_Relays_Name_12.Name = "Def_Relays_Name_12"
        Me.Def_Relays_Name_12.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_12.TabIndex = 6
        Me.Def_Relays_Name_12.Text = "Rel4"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(1, 288)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(19, 13)
        Me.Label120.TabIndex = 7
        Me.Label120.Text = "12"
        '
        'Def_Relays_Name_11
        '
        Me.Def_Relays_Name_11.Location = New System.Drawing.Point(26, 263)
        Me.Def_Relays_Name_11.Name = "Def_Relays_Name_11"
        Me.Def_Relays_Name_11.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_11.TabIndex = 6
        Me.Def_Relays_Name_11.Text = "Rel3"
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(1, 266)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(19, 13)
        Me.Label119.TabIndex = 7
        Me.Label119.Text = "11"
        '
        'Def_Relays_Name_10
        '
        Me.Def_Relays_Name_10.Location = New System.Drawing.Point(26, 241)
        Me.Def_Relays_Name_10.Name = "Def_Relays_Name_10"
        Me.Def_Relays_Name_10.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_10.TabIndex = 6
        Me.Def_Relays_Name_10.Text = "Rel2"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(1, 244)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(19, 13)
        Me.Label118.TabIndex = 7
        Me.Label118.Text = "10"
        '
        'Def_Relays_Name_09
        '
        Me.Def_Relays_Name_09.Location = New System.Drawing.Point(26, 218)
        Me.Def_Relays_Name_09.Name = "Def_Relays_Name_09"
        Me.Def_Relays_Name_09.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_09.TabIndex = 6
        Me.Def_Relays_Name_09.Text = "Rel1"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(7, 221)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(13, 13)
        Me.Label117.TabIndex = 7
        Me.Label117.Text = "9"
        '
        'Def_Relays_Name_08
        '
        Me.Def_Relays_Name_08.Location = New System.Drawing.Point(26, 183)
        Me.Def_Relays_Name_08.Name = "Def_Relays_Name_08"
        Me.Def_Relays_Name_08.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_08.TabIndex = 6
        Me.Def_Relays_Name_08.Text = "Fun"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(7, 186)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(13, 13)
        Me.Label29.TabIndex = 7
        Me.Label29.Text = "8"
        '
        'Def_Relays_Name_07
        '
        Me.Def_Relays_Name_07.Location = New System.Drawing.Point(26, 160)
        Me.Def_Relays_Name_07.Name = "Def_Relays_Name_07"
        Me.Def_Relays_Name_07.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_07.TabIndex = 6
        Me.Def_Relays_Name_07.Text = "Light"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(7, 163)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(13, 13)
        Me.Label28.TabIndex = 7
        Me.Label28.Text = "7"
        '
        'Def_Relays_Name_06
        '
        Me.Def_Relays_Name_06.Location = New System.Drawing.Point(26, 138)
        Me.Def_Relays_Name_06.Name = "Def_Relays_Name_06"
        Me.Def_Relays_Name_06.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_06.TabIndex = 6
        Me.Def_Relays_Name_06.Text = "Camera On/Off"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(7, 141)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(13, 13)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "6"
        '
        'Def_Relays_Name_02
        '
        Me.Def_Relays_Name_02.Location = New System.Drawing.Point(26, 38)
        Me.Def_Relays_Name_02.Name = "Def_Relays_Name_02"
        Me.Def_Relays_Name_02.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_02.TabIndex = 1
        Me.Def_Relays_Name_02.Text = "Rotation CCW"
        '
        'Def_Relays_Name_01
        '
        Me.Def_Relays_Name_01.Location = New System.Drawing.Point(26, 15)
        Me.Def_Relays_Name_01.Name = "Def_Relays_Name_01"
        Me.Def_Relays_Name_01.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_01.TabIndex = 0
        Me.Def_Relays_Name_01.Text = "Rotation CW"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(7, 18)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(13, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "1"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(7, 41)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(13, 13)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "2"
        '
        'Def_Relays_Name_05
        '
        Me.Def_Relays_Name_05.Location = New System.Drawing.Point(26, 116)
        Me.Def_Relays_Name_05.Name = "Def_Relays_Name_05"
        Me.Def_Relays_Name_05.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_05.TabIndex = 4
        Me.Def_Relays_Name_05.Text = "Telescop On/Off"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(7, 119)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(13, 13)
        Me.Label24.TabIndex = 5
        Me.Label24.Text = "5"
        '
        'Def_Relays_Name_04
        '
        Me.Def_Relays_Name_04.Location = New System.Drawing.Point(26, 89)
        Me.Def_Relays_Name_04.Name = "Def_Relays_Name_04"
        Me.Def_Relays_Name_04.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_04.TabIndex = 4
        Me.Def_Relays_Name_04.Text = "Shutter Close"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(7, 92)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(13, 13)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "4"
        '
        'Def_Relays_Name_03
        '
        Me.Def_Relays_Name_03.Location = New System.Drawing.Point(26, 64)
        Me.Def_Relays_Name_03.Name = "Def_Relays_Name_03"
        Me.Def_Relays_Name_03.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_03.TabIndex = 4
        Me.Def_Relays_Name_03.Text = "Shutter Open"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(7, 67)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(13, 13)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "3"
        '
        'GroupBox_RelaysRole
        '
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_14_Shutter2_Close)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_13_Shutter2_Open)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_12_REL4)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_11_REL3)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_10_REL2)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label116)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_09_REL1)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label115)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_08_Fan_On_Off)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label122)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label114)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label113)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label112)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label30)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_07_Light_On_Off)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label31)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_06_CCD_On_Off)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label32)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_02_Rotation_CW)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_01_Rotation_CCW)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label33)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label34)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_05_Scope_On_Off)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label35)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_04_Shutter_1_Close)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label36)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_03_Shutter_1_Open)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label37)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox_RelaysRole, "460")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox_RelaysRole, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GroupBox_RelaysRole.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox_RelaysRole.Name = "GroupBox_RelaysRole"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox_RelaysRole, True)
        Me.GroupBox_RelaysRole.Size = New System.Drawing.Size(155, 363)
        Me.GroupBox_RelaysRole.TabIndex = 63
        Me.GroupBox_RelaysRole.TabStop = False
        Me.GroupBox_RelaysRole.Text = "Role for Relays Number"
        '
        'Def_Relays_Role_Number_14_Shutter2_Close
        '
        Me.Def_Relays_Role_Number_14_Shutter2_Close.Location = New System.Drawing.Point(113, 337)
        Me.Def_Relays_Role_Number_14_Shutter2_Close.Name = "Def_Relays_Role_Number_14_Shutter2_Close"
        Me.Def_Relays_Role_Number_14_Shutter2_Close.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_14_Shutter2_Close.TabIndex = 6
        Me.Def_Relays_Role_Number_14_Shutter2_Close.Text = "14"
        '
        'Def_Relays_Role_Number_13_Shutter2_Open
        '
        Me.Def_Relays_Role_Number_13_Shutter2_Open.Location = New System.Drawing.Point(113, 314)
        Me.Def_Relays_Role_Number_13_Shutter2_Open.Name = "Def_Relays_Role_Number_13_Shutter2_Open"
        Me.Def_Relays_Role_Number_13_Shutter2_Open.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_13_Shutter2_Open.TabIndex = 6
        Me.Def_Relays_Role_Number_13_Shutter2_Open.Text = "13"
        '
        'Def_Relays_Role_Number_12_REL4
        '
        Me.Def_Relays_Role_Number_12_REL4.Location = New System.Drawing.Point(113, 285)
        Me.Def_Relays_Role_Number_12_REL4.Name = "Def_Relays_Role_Number_12_REL4"
        Me.Def_Relays_Role_Number_12_REL4.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_12_REL4.TabIndex = 6
        Me.Def_Relays_Role_Number_12_REL4.Text = "12"
        '
        'Def_Relays_Role_Number_11_REL3
        '
        Me.Def_Relays_Role_Number_11_REL3.Location = New System.Drawing.Point(113, 263)
        Me.Def_Relays_Role_Number_11_REL3.Name = "Def_Relays_Role_Number_11_REL3"
        Me.Def_Relays_Role_Number_11_REL3.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_11_REL3.TabIndex = 6
        Me.Def_Relays_Role_Number_11_REL3.Text = "11"
        '
        'Def_Relays_Role_Number_10_REL2
        '
        Me.Def_Relays_Role_Number_10_REL2.Location = New System.Drawing.Point(113, 241)
        Me.Def_Relays_Role_Number_10_REL2.Name = "Def_Relays_Role_Number_10_REL2"
        Me.Def_Relays_Role_Number_10_REL2.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_10_REL2.TabIndex = 6
        Me.Def_Relays_Role_Number_10_REL2.Text = "10"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(7, 340)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(85, 13)
        Me.Label116.TabIndex = 7
        Me.Label116.Text = "Shutter 2 - Close"
        '
        'Def_Relays_Role_Number_09_REL1
        '
        Me.Def_Relays_Role_Number_09_REL1.Location = New System.Drawing.Point(113, 218)
        Me.Def_Relays_Role_Number_09_REL1.Name = "Def_Relays_Role_Number_09_REL1"
        Me.Def_Relays_Role_Number_09_REL1.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_09_REL1.TabIndex = 6
        Me.Def_Relays_Role_Number_09_REL1.Text = "9"
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(7, 317)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(85, 13)
        Me.Label115.TabIndex = 7
        Me.Label115.Text = "Shutter 2 - Open"
        '
        'Def_Relays_Role_Number_08_Fan_On_Off
        '
        Me.Def_Relays_Role_Number_08_Fan_On_Off.Location = New System.Drawing.Point(113, 183)
        Me.Def_Relays_Role_Number_08_Fan_On_Off.Name = "Def_Relays_Role_Number_08_Fan_On_Off"
        Me.Def_Relays_Role_Number_08_Fan_On_Off.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_08_Fan_On_Off.TabIndex = 6
        Me.Def_Relays_Role_Number_08_Fan_On_Off.Text = "8"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(7, 288)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(32, 13)
        Me.Label122.TabIndex = 7
        Me.Label122.Text = "Rel 4"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(7, 266)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(32, 13)
        Me.Label114.TabIndex = 7
        Me.Label114.Text = "Rel 3"
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(7, 244)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(32, 13)
        Me.Label113.TabIndex = 7
        Me.Label113.Text = "Rel 2"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(7, 221)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(32, 13)
        Me.Label112.TabIndex = 7
        Me.Label112.Text = "Rel 1"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(7, 186)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(25, 13)
        Me.Label30.TabIndex = 7
        Me.Label30.Text = "Fun"
        '
        'Def_Relays_Role_Number_07_Light_On_Off
        '
        Me.Def_Relays_Role_Number_07_Light_On_Off.Location = New System.Drawing.Point(113, 160)
        Me.Def_Relays_Role_Number_07_Light_On_Off.Name = "Def_Relays_Role_Number_07_Light_On_Off"
        Me.Def_Relays_Role_Number_07_Light_On_Off.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_07_Light_On_Off.TabIndex = 6
        Me.Def_Relays_Role_Number_07_Light_On_Off.Text = "7"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(7, 163)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(66, 13)
        Me.Label31.TabIndex = 7
        Me.Label31.Text = "Light On/Off"
        '
        'Def_Relays_Role_Number_06_CCD_On_Off
        '
        Me.Def_Relays_Role_Number_06_CCD_On_Off.Location = New System.Drawing.Point(113, 138)
        Me.Def_Relays_Role_Number_06_CCD_On_Off.Name = "Def_Relays_Role_Number_06_CCD_On_Off"
        Me.Def_Relays_Role_Number_06_CCD_On_Off.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_06_CCD_On_Off.TabIndex = 6
        Me.Def_Relays_Role_Number_06_CCD_On_Off.Text = "6"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(7, 141)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(65, 13)
        Me.Label32.TabIndex = 7
        Me.Label32.Text = "CCD On/Off"
        '
        'Def_Relays_Role_Number_02_Rotation_CW
        '
        Me.Def_Relays_Role_Number_02_Rotation_CW.Location = New System.Drawing.Point(113, 42)
        Me.Def_Relays_Role_Number_02_Rotation_CW.Name = "Def_Relays_Role_Number_02_Rotation_CW"
        Me.Def_Relays_Role_Number_02_Rotation_CW.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_02_Rotation_CW.TabIndex = 1
        Me.Def_Relays_Role_Number_02_Rotation_CW.Text = "2"
        '
        'Def_Relays_Role_Number_01_Rotation_CCW
        '
        Me.Def_Relays_Role_Number_01_Rotation_CCW.Location = New System.Drawing.Point(113, 19)
        Me.Def_Relays_Role_Number_01_Rotation_CCW.Name = "Def_Relays_Role_Number_01_Rotation_CCW"
        Me.Def_Relays_Role_Number_01_Rotation_CCW.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_01_Rotation_CCW.TabIndex = 0
        Me.Def_Relays_Role_Number_01_Rotation_CCW.Text = "1"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(7, 22)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(68, 13)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "Rotation CW"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(7, 45)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(75, 13)
        Me.Label34.TabIndex = 3
        Me.Label34.Text = "Rotation CCW"
        '
        'Def_Relays_Role_Number_05_Scope_On_Off
        '
        Me.Def_Relays_Role_Number_05_Scope_On_Off.Location = New System.Drawing.Point(113, 116)
        Me.Def_Relays_Role_Number_05_Scope_On_Off.Name = "Def_Relays_Role_Number_05_Scope_On_Off"
        Me.Def_Relays_Role_Number_05_Scope_On_Off.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_05_Scope_On_Off.TabIndex = 4
        Me.Def_Relays_Role_Number_05_Scope_On_Off.Text = "5"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(7, 119)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(87, 13)
        Me.Label35.TabIndex = 5
        Me.Label35.Text = "Teleskop On/Off"
        '
        'Def_Relays_Role_Number_04_Shutter_1_Close
        '
        Me.Def_Relays_Role_Number_04_Shutter_1_Close.Location = New System.Drawing.Point(113, 89)
        Me.Def_Relays_Role_Number_04_Shutter_1_Close.Name = "Def_Relays_Role_Number_04_Shutter_1_Close"
        Me.Def_Relays_Role_Number_04_Shutter_1_Close.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_04_Shutter_1_Close.TabIndex = 4
        Me.Def_Relays_Role_Number_04_Shutter_1_Close.Text = "4"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(7, 92)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(85, 13)
        Me.Label36.TabIndex = 5
        Me.Label36.Text = "Shutter 1 - Close"
        '
        'Def_Relays_Role_Number_03_Shutter_1_Open
        '
        Me.Def_Relays_Role_Number_03_Shutter_1_Open.Location = New System.Drawing.Point(113, 66)
        Me.Def_Relays_Role_Number_03_Shutter_1_Open.Name = "Def_Relays_Role_Number_03_Shutter_1_Open"
        Me.Def_Relays_Role_Number_03_Shutter_1_Open.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_03_Shutter_1_Open.TabIndex = 4
        Me.Def_Relays_Role_Number_03_Shutter_1_Open.Text = "3"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(7, 69)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(85, 13)
        Me.Label37.TabIndex = 5
        Me.Label37.Text = "Shutter 1 - Open"
        '
        'ButtonSaveSettings
        '
        Me.ButtonSaveSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonSaveSettings.ForeColor = System.Drawing.Color.Maroon
        Me.ButtonSaveSettings.Location = New System.Drawing.Point(312, 445)
        Me.ButtonSaveSettings.Name = "ButtonSaveSettings"
        Me.ButtonSaveSettings.Size = New System.Drawing.Size(66, 42)
        Me.ButtonSaveSettings.TabIndex = 64
        Me.ButtonSaveSettings.Text = "Save" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Settings"
        Me.ToolTip1.SetToolTip(Me.ButtonSaveSettings, "Save current settings")
        Me.ButtonSaveSettings.UseVisualStyleBackColor = True
        '
        'Button_RestoreDefault
        '
        Me.Button_RestoreDefault.Location = New System.Drawing.Point(250, 445)
        Me.Button_RestoreDefault.Name = "Button_RestoreDefault"
        Me.Button_RestoreDefault.Size = New System.Drawing.Size(56, 42)
        Me.Button_RestoreDefault.TabIndex = 65
        Me.Button_RestoreDefault.Text = "Restore" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Default"
        Me.ToolTip1.SetToolTip(Me.Button_RestoreDefault, "Restore Default settings")
        Me.Button_RestoreDefault.UseVisualStyleBackColor = True
        '
        'Button_Exit
        '
        Me.Button_Exit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Exit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Exit.ForeColor = System.Drawing.Color.Maroon
        Me.Button_Exit.Location = New System.Drawing.Point(383, 445)
        Me.Button_Exit.Name = "Button_Exit"
        Me.Button_Exit.Size = New System.Drawing.Size(44, 42)
        Me.Button_Exit.TabIndex = 66
        Me.Button_Exit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.Button_Exit, "Close config window")
        Me.Button_Exit.UseVisualStyleBackColor = True
        '
        'GroupBox_DomeMechanics
        '
        Me.GroupBox_DomeMechanics.Controls.Add(Me.Label111)
        Me.GroupBox_DomeMechanics.Controls.Add(Me.Button_Reset_Dome_Counter)
        Me.GroupBox_DomeMechanics.Controls.Add(Me.Label39)
        Me.GroupBox_DomeMechanics.Controls.Add(Me.Label_Def_Counter_Rotate)
        Me.GroupBox_DomeMechanics.Controls.Add(Me.Label38)
        Me.GroupBox_DomeMechanics.Controls.Add(Me.ButtonCalibrate)
        Me.GroupBox_DomeMechanics.Controls.Add(Me.Button_ResetDerotateCounter)
        Me.GroupBox_DomeMechanics.Controls.Add(Me.Def_DomeAzCounterFor360)
        Me.GroupBox_DomeMechanics.Controls.Add(Me.Label_Def_Counter_Az)
        Me.GroupBox_DomeMechanics.Controls.Add(Me.Label42)
        Me.GroupBox_DomeMechanics.Controls.Add(Me.Def_CounterScale)
        Me.GroupBox_DomeMechanics.Controls.Add(Me.Label43)
        Me.GroupBox_DomeMechanics.Controls.Add(Me.Label78)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox_DomeMechanics, "530")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox_DomeMechanics, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GroupBox_DomeMechanics.Location = New System.Drawing.Point(6, 205)
        Me.GroupBox_DomeMechanics.Name = "GroupBox_DomeMechanics"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox_DomeMechanics, True)
        Me.GroupBox_DomeMechanics.Size = New System.Drawing.Size(241, 141)
        Me.GroupBox_DomeMechanics.TabIndex = 61
        Me.GroupBox_DomeMechanics.TabStop = False
        Me.GroupBox_DomeMechanics.Text = "Dome Mechanics"
        Me.GroupBox_DomeMechanics.UseCompatibleTextRendering = True
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(7, 107)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(51, 13)
        Me.Label111.TabIndex = 89
        Me.Label111.Text = "Derotate:"
        '
        'Button_Reset_Dome_Counter
        '
        Me.Button_Reset_Dome_Counter.Location = New System.Drawing.Point(138, 65)
        Me.Button_Reset_Dome_Counter.Name = "Button_Reset_Dome_Counter"
        Me.Button_Reset_Dome_Counter.Size = New System.Drawing.Size(82, 39)
        Me.Button_Reset_Dome_Counter.TabIndex = 81
        Me.Button_Reset_Dome_Counter.Text = "Reset Dome " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Main Counter"
        Me.Button_Reset_Dome_Counter.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label39.Location = New System.Drawing.Point(197, 42)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(35, 13)
        Me.Label39.TabIndex = 16
        Me.Label39.Text = "°/clk"
        '
        'Label_Def_Counter_Rotate
        '
        Me.Label_Def_Counter_Rotate.AutoSize = True
        Me.Label_Def_Counter_Rotate.Location = New System.Drawing.Point(60, 107)
        Me.Label_Def_Counter_Rotate.Name = "Label_Def_Counter_Rotate"
        Me.Label_Def_Counter_Rotate.Size = New System.Drawing.Size(22, 13)
        Me.Label_Def_Counter_Rotate.TabIndex = 88
        Me.Label_Def_Counter_Rotate.Text = "Ext"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label38.Location = New System.Drawing.Point(196, 17)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(24, 13)
        Me.Label38.TabIndex = 16
        Me.Label38.Text = "clk"
        '
        'ButtonCalibrate
        '
        Me.ButtonCalibrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonCalibrate.ForeColor = System.Drawing.Color.Maroon
        Me.ButtonCalibrate.Location = New System.Drawing.Point(138, 107)
        Me.ButtonCalibrate.Name = "ButtonCalibrate"
        Me.ButtonCalibrate.Size = New System.Drawing.Size(82, 28)
        Me.ButtonCalibrate.TabIndex = 63
        Me.ButtonCalibrate.Text = "Calibrate"
        Me.ToolTip1.SetToolTip(Me.ButtonCalibrate, "Calibrate Dome")
        Me.ButtonCalibrate.UseVisualStyleBackColor = True
        '
        'Button_ResetDerotateCounter
        '
        Me.Button_ResetDerotateCounter.Location = New System.Drawing.Point(9, 67)
        Me.Button_ResetDerotateCounter.Name = "Button_ResetDerotateCounter"
        Me.Button_ResetDerotateCounter.Size = New System.Drawing.Size(97, 37)
        Me.Button_ResetDerotateCounter.TabIndex = 71
        Me.Button_ResetDerotateCounter.Text = "Reset Dome " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Derotate Counter"
        Me.ToolTip1.SetToolTip(Me.Button_ResetDerotateCounter, "Reset derotate counter")
        Me.Button_ResetDerotateCounter.UseVisualStyleBackColor = True
        '
        'Def_DomeAzCounterFor360
        '
        Me.HelpProvider1.SetHelpKeyword(Me.Def_DomeAzCounterFor360, "530")
        Me.HelpProvider1.SetHelpNavigator(Me.Def_DomeAzCounterFor360, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Def_DomeAzCounterFor360.Location = New System.Drawing.Point(141, 14)
        Me.Def_DomeAzCounterFor360.Name = "Def_DomeAzCounterFor360"
        Me.HelpProvider1.SetShowHelp(Me.Def_DomeAzCounterFor360, True)
        Me.Def_DomeAzCounterFor360.Size = New System.Drawing.Size(50, 20)
        Me.Def_DomeAzCounterFor360.TabIndex = 1
        Me.Def_DomeAzCounterFor360.Text = "1100"
        Me.ToolTip1.SetToolTip(Me.Def_DomeAzCounterFor360, "Encoder value when dome rotate at 360 degrees")
        '
        'Label_Def_Counter_Az
        '
        Me.Label_Def_Counter_Az.AutoSize = True
        Me.Label_Def_Counter_Az.Location = New System.Drawing.Point(83, 125)
        Me.Label_Def_Counter_Az.Name = "Label_Def_Counter_Az"
        Me.Label_Def_Counter_Az.Size = New System.Drawing.Size(23, 13)
        Me.Label_Def_Counter_Az.TabIndex = 69
        Me.Label_Def_Counter_Az.Text = "RR"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(7, 17)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(99, 13)
        Me.Label42.TabIndex = 3
        Me.Label42.Text = "Az Counter for 360°"
        '
        'Def_CounterScale
        '
        Me.HelpProvider1.SetHelpKeyword(Me.Def_CounterScale, "530")
        Me.HelpProvider1.SetHelpNavigator(Me.Def_CounterScale, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Def_CounterScale.Location = New System.Drawing.Point(141, 39)
        Me.Def_CounterScale.Name = "Def_CounterScale"
        Me.HelpProvider1.SetShowHelp(Me.Def_CounterScale, True)
        Me.Def_CounterScale.Size = New System.Drawing.Size(50, 20)
        Me.Def_CounterScale.TabIndex = 4
        Me.Def_CounterScale.Text = "0,1"
        Me.ToolTip1.SetToolTip(Me.Def_CounterScale, "Encoder (DomeAz Counter) scale in degrees per tick")
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(7, 43)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(89, 13)
        Me.Label43.TabIndex = 5
        Me.Label43.Text = "Az Counter Scale"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(6, 123)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(73, 13)
        Me.Label78.TabIndex = 70
        Me.Label78.Text = "Main Counter:"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(6, 87)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(92, 26)
        Me.Label108.TabIndex = 80
        Me.Label108.Text = "Total Dome's" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Revolutions num.:"
        '
        'DomeWay_Counter
        '
        Me.DomeWay_Counter.AutoSize = True
        Me.DomeWay_Counter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DomeWay_Counter.ForeColor = System.Drawing.Color.Black
        Me.DomeWay_Counter.Location = New System.Drawing.Point(99, 100)
        Me.DomeWay_Counter.Name = "DomeWay_Counter"
        Me.DomeWay_Counter.Size = New System.Drawing.Size(25, 13)
        Me.DomeWay_Counter.TabIndex = 79
        Me.DomeWay_Counter.Text = "000"
        Me.ToolTip1.SetToolTip(Me.DomeWay_Counter, "Total dome way couter")
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label109.Location = New System.Drawing.Point(139, 61)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(12, 13)
        Me.Label109.TabIndex = 81
        Me.Label109.Text = "°"
        '
        'Def_Max_Derotate_Angle
        '
        Me.Def_Max_Derotate_Angle.Location = New System.Drawing.Point(103, 61)
        Me.Def_Max_Derotate_Angle.Name = "Def_Max_Derotate_Angle"
        Me.Def_Max_Derotate_Angle.Size = New System.Drawing.Size(34, 20)
        Me.Def_Max_Derotate_Angle.TabIndex = 73
        Me.Def_Max_Derotate_Angle.Text = "360"
        Me.ToolTip1.SetToolTip(Me.Def_Max_Derotate_Angle, "Enter value to prevent  shutter cable wrap")
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(7, 61)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(65, 26)
        Me.Label107.TabIndex = 72
        Me.Label107.Text = "Max Rotate:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Angle)"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label40.Location = New System.Drawing.Point(133, 17)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(22, 13)
        Me.Label40.TabIndex = 16
        Me.Label40.Text = "ms"
        '
        'Def_DomeStopPause
        '
        Me.HelpProvider1.SetHelpKeyword(Me.Def_DomeStopPause, "530")
        Me.HelpProvider1.SetHelpNavigator(Me.Def_DomeStopPause, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Def_DomeStopPause.Location = New System.Drawing.Point(100, 14)
        Me.Def_DomeStopPause.Name = "Def_DomeStopPause"
        Me.HelpProvider1.SetShowHelp(Me.Def_DomeStopPause, True)
        Me.Def_DomeStopPause.Size = New System.Drawing.Size(34, 20)
        Me.Def_DomeStopPause.TabIndex = 0
        Me.Def_DomeStopPause.Text = "500"
        Me.ToolTip1.SetToolTip(Me.Def_DomeStopPause, "Dome Pause after stop command")
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 18)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(96, 17)
        Me.Label41.TabIndex = 2
        Me.Label41.Text = "Dome Stop Pause"
        Me.Label41.UseCompatibleTextRendering = True
        '
        'GroupBox_ProgramFlow
        '
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Label151)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Def_GoToPowerFail_Counter_Max)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Label149)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Def_Low_Battery_Treshold_Dome)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Label150)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Label126)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Def_Card_NegHomeSensor)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Label110)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Label145)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Label148)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Def_DomeAzCounter_Min)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Def_DomeAzCounter_Max)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Def_Low_Battery_Treshold_Shutter)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Label144)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Def_SensorsLoopTime)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Label155)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Label147)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Label127)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Label16)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Def_Card_Name)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Label56)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Def_Card_USBdress)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Label46)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Label125)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Label44)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Def_DebounceTime_Sensors)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Label124)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Def_DebounceTime_Counter)
        Me.GroupBox_ProgramFlow.Controls.Add(Me.Label45)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox_ProgramFlow, "480")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox_ProgramFlow, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GroupBox_ProgramFlow.Location = New System.Drawing.Point(8, 3)
        Me.GroupBox_ProgramFlow.Name = "GroupBox_ProgramFlow"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox_ProgramFlow, True)
        Me.GroupBox_ProgramFlow.Size = New System.Drawing.Size(245, 359)
        Me.GroupBox_ProgramFlow.TabIndex = 61
        Me.GroupBox_ProgramFlow.TabStop = False
        Me.GroupBox_ProgramFlow.Text = "Card Configuration"
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label151.Location = New System.Drawing.Point(215, 303)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(24, 13)
        Me.Label151.TabIndex = 84
        Me.Label151.Text = "clk"
        '
        'Def_GoToPowerFail_Counter_Max
        '
        Me.Def_GoToPowerFail_Counter_Max.Location = New System.Drawing.Point(159, 300)
        Me.Def_GoToPowerFail_Counter_Max.Name = "Def_GoToPowerFail_Counter_Max"
        Me.Def_GoToPowerFail_Counter_Max.Size = New System.Drawing.Size(50, 20)
        Me.Def_GoToPowerFail_Counter_Max.TabIndex = 83
        Me.Def_GoToPowerFail_Counter_Max.Text = "5"
        Me.Def_GoToPowerFail_Counter_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_GoToPowerFail_Counter_Max, "Max Power Fail Count befor shutter close")
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label149.Location = New System.Drawing.Point(215, 185)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(15, 13)
        Me.Label149.TabIndex = 82
        Me.Label149.Text = "V"
        '
        'Def_Low_Battery_Treshold_Dome
        '
        Me.Def_Low_Battery_Treshold_Dome.Location = New System.Drawing.Point(159, 182)
        Me.Def_Low_Battery_Treshold_Dome.Name = "Def_Low_Battery_Treshold_Dome"
        Me.Def_Low_Battery_Treshold_Dome.Size = New System.Drawing.Size(50, 20)
        Me.Def_Low_Battery_Treshold_Dome.TabIndex = 80
        Me.Def_Low_Battery_Treshold_Dome.Text = "0"
        Me.Def_Low_Battery_Treshold_Dome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_Low_Battery_Treshold_Dome, "Value = 0 disable shutter auto close  on low battery " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Location = New System.Drawing.Point(5, 185)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(138, 13)
        Me.Label150.TabIndex = 81
        Me.Label150.Text = "Low Dome Battery Treshold"
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label126.Location = New System.Drawing.Point(215, 138)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(24, 13)
        Me.Label126.TabIndex = 31
        Me.Label126.Text = "clk"
        '
        'Def_Card_NegHomeSensor
        '
        Me.Def_Card_NegHomeSensor.AutoSize = True
        Me.Def_Card_NegHomeSensor.Location = New System.Drawing.Point(8, 205)
        Me.Def_Card_NegHomeSensor.Name = "Def_Card_NegHomeSensor"
        Me.Def_Card_NegHomeSensor.Size = New System.Drawing.Size(133, 17)
        Me.Def_Card_NegHomeSensor.TabIndex = 77
        Me.Def_Card_NegHomeSensor.Text = "Negative HomeSensor"
    End Sub

End Class
