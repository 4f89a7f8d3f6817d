Partial Class Config
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.Def_Load_Save_Config_ToFile.Size = New System.Drawing.Size(136, 20)
        Me.Def_Load_Save_Config_ToFile.TabIndex = 90
        Me.Def_Load_Save_Config_ToFile.Text = "C:\MiveVia\MiveVia_Config.ini"
        Me.Def_Load_Save_Config_ToFile.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_Load_Save_Config_ToFile, "File name for save config parameters to separate files")
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label170)
        Me.GroupBox8.Controls.Add(Me.Def_CloseShutter_Automatically_On_Lost_Internet_Connection)
        Me.GroupBox8.Controls.Add(Me.Label171)
        Me.GroupBox8.Controls.Add(Me.Def_CloseShutter_Automatically_On_Lost_Internet_Connection_Site_ToCheck)
        Me.GroupBox8.Controls.Add(Me.Def_CloseShutter_Automatically_TimeInHours)
        Me.GroupBox8.Location = New System.Drawing.Point(10, 338)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(400, 69)
        Me.GroupBox8.TabIndex = 94
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Automatically close the shutter if:"
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Location = New System.Drawing.Point(267, 35)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(78, 26)
        Me.Label170.TabIndex = 1
        Me.Label170.Text = "Sessinon time" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "no longer then:"
        '
        'Def_CloseShutter_Automatically_On_Lost_Internet_Connection
        '
        Me.Def_CloseShutter_Automatically_On_Lost_Internet_Connection.AutoSize = True
        Me.Def_CloseShutter_Automatically_On_Lost_Internet_Connection.Location = New System.Drawing.Point(15, 20)
        Me.Def_CloseShutter_Automatically_On_Lost_Internet_Connection.Name = "Def_CloseShutter_Automatically_On_Lost_Internet_Connection"
        Me.Def_CloseShutter_Automatically_On_Lost_Internet_Connection.Size = New System.Drawing.Size(140, 17)
        Me.Def_CloseShutter_Automatically_On_Lost_Internet_Connection.TabIndex = 0
        Me.Def_CloseShutter_Automatically_On_Lost_Internet_Connection.Text = "Lost internet connection"
        Me.Def_CloseShutter_Automatically_On_Lost_Internet_Connection.UseVisualStyleBackColor = True
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label171.Location = New System.Drawing.Point(381, 42)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(14, 13)
        Me.Label171.TabIndex = 79
        Me.Label171.Text = "h"
        '
        'Def_CloseShutter_Automatically_On_Lost_Internet_Connection_Site_ToCheck
        '
        Me.Def_CloseShutter_Automatically_On_Lost_Internet_Connection_Site_ToCheck.Location = New System.Drawing.Point(13, 41)
        Me.Def_CloseShutter_Automatically_On_Lost_Internet_Connection_Site_ToCheck.Name = "Def_CloseShutter_Automatically_On_Lost_Internet_Connection_Site_ToCheck"
        Me.Def_CloseShutter_Automatically_On_Lost_Internet_Connection_Site_ToCheck.Size = New System.Drawing.Size(194, 20)
        Me.Def_CloseShutter_Automatically_On_Lost_Internet_Connection_Site_ToCheck.TabIndex = 77
        Me.Def_CloseShutter_Automatically_On_Lost_Internet_Connection_Site_ToCheck.Text = "http://www.google.com"
        Me.ToolTip1.SetToolTip(Me.Def_CloseShutter_Automatically_On_Lost_Internet_Connection_Site_ToCheck, "Enter site to check " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "http addres eq." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "http://www.google.com")
        '
        'Def_CloseShutter_Automatically_TimeInHours
        '
        Me.Def_CloseShutter_Automatically_TimeInHours.Location = New System.Drawing.Point(351, 39)
        Me.Def_CloseShutter_Automatically_TimeInHours.Name = "Def_CloseShutter_Automatically_TimeInHours"
        Me.Def_CloseShutter_Automatically_TimeInHours.Size = New System.Drawing.Size(26, 20)
        Me.Def_CloseShutter_Automatically_TimeInHours.TabIndex = 77
        Me.Def_CloseShutter_Automatically_TimeInHours.Text = "0"
        Me.Def_CloseShutter_Automatically_TimeInHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_CloseShutter_Automatically_TimeInHours, "set this value to 0 (zero) " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to disable this function")
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Def_Script_Directory)
        Me.GroupBox6.Location = New System.Drawing.Point(258, 198)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(152, 48)
        Me.GroupBox6.TabIndex = 92
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Scripts Directory"
        '
        'Def_Script_Directory
        '
        Me.Def_Script_Directory.Location = New System.Drawing.Point(6, 19)
        Me.Def_Script_Directory.Name = "Def_Script_Directory"
        Me.Def_Script_Directory.Size = New System.Drawing.Size(136, 20)
        Me.Def_Script_Directory.TabIndex = 90
        Me.Def_Script_Directory.Text = "c:\MiveVia\Scripts"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label159)
        Me.GroupBox5.Controls.Add(Me.Label158)
        Me.GroupBox5.Controls.Add(Me.Def_OnHomeSensor_Relay_Delay)
        Me.GroupBox5.Controls.Add(Me.Def_OnHomeSensor_Relay_Name)
        Me.GroupBox5.Controls.Add(Me.Label157)
        Me.GroupBox5.Location = New System.Drawing.Point(9, 252)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(243, 80)
        Me.GroupBox5.TabIndex = 89
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "On Home Sensor Action"
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Location = New System.Drawing.Point(10, 52)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(145, 13)
        Me.Label159.TabIndex = 33
        Me.Label159.Text = "Delay for activate/deactivate"
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label158.Location = New System.Drawing.Point(217, 52)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(13, 13)
        Me.Label158.TabIndex = 32
        Me.Label158.Text = "s"
        '
        'Def_OnHomeSensor_Relay_Delay
        '
        Me.Def_OnHomeSensor_Relay_Delay.Location = New System.Drawing.Point(183, 49)
        Me.Def_OnHomeSensor_Relay_Delay.Name = "Def_OnHomeSensor_Relay_Delay"
        Me.Def_OnHomeSensor_Relay_Delay.Size = New System.Drawing.Size(28, 20)
        Me.Def_OnHomeSensor_Relay_Delay.TabIndex = 2
        Me.Def_OnHomeSensor_Relay_Delay.Text = "5"
        '
        'Def_OnHomeSensor_Relay_Name
        '
        Me.Def_OnHomeSensor_Relay_Name.FormattingEnabled = True
        Me.Def_OnHomeSensor_Relay_Name.Items.AddRange(New Object() {"none", "CCD", "Light", "Fan", "Rel1", "Rel2", "Rel3", "Rel4"})
        Me.Def_OnHomeSensor_Relay_Name.Location = New System.Drawing.Point(98, 22)
        Me.Def_OnHomeSensor_Relay_Name.Name = "Def_OnHomeSensor_Relay_Name"
        Me.Def_OnHomeSensor_Relay_Name.Size = New System.Drawing.Size(132, 21)
        Me.Def_OnHomeSensor_Relay_Name.TabIndex = 1
        Me.Def_OnHomeSensor_Relay_Name.Text = "none"
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Location = New System.Drawing.Point(10, 25)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(76, 13)
        Me.Label157.TabIndex = 0
        Me.Label157.Text = "Activate Relay"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Def_Max_Graph_List_Count)
        Me.GroupBox2.Controls.Add(Me.Label156)
        Me.GroupBox2.Location = New System.Drawing.Point(258, 140)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(152, 52)
        Me.GroupBox2.TabIndex = 88
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Graph Panel"
        '
        'Def_Max_Graph_List_Count
        '
        Me.Def_Max_Graph_List_Count.Location = New System.Drawing.Point(74, 23)
        Me.Def_Max_Graph_List_Count.Mask = "00000"
        Me.Def_Max_Graph_List_Count.Name = "Def_Max_Graph_List_Count"
        Me.Def_Max_Graph_List_Count.Size = New System.Drawing.Size(40, 20)
        Me.Def_Max_Graph_List_Count.TabIndex = 87
        Me.Def_Max_Graph_List_Count.Text = "1000"
        Me.Def_Max_Graph_List_Count.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Def_Max_Graph_List_Count.ValidatingType = GetType(Integer)
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Location = New System.Drawing.Point(6, 20)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(62, 26)
        Me.Label156.TabIndex = 76
        Me.Label156.Text = "Max Points " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "on Graph"
        '
        'GroupBox_Program
        '
        Me.GroupBox_Program.Controls.Add(Me.Def_Check_ForUpdates)
        Me.GroupBox_Program.Controls.Add(Me.Label84)
        Me.GroupBox_Program.Controls.Add(Me.Label85)
        Me.GroupBox_Program.Controls.Add(Me.Def_ProgramLoopTime)
        Me.GroupBox_Program.Location = New System.Drawing.Point(258, 6)
        Me.GroupBox_Program.Name = "GroupBox_Program"
        Me.GroupBox_Program.Size = New System.Drawing.Size(152, 73)
        Me.GroupBox_Program.TabIndex = 80
        Me.GroupBox_Program.TabStop = False
        Me.GroupBox_Program.Text = "Program"
        '
        'Def_Check_ForUpdates
        '
        Me.Def_Check_ForUpdates.AutoSize = True
        Me.Def_Check_ForUpdates.Checked = True
        Me.Def_Check_ForUpdates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Def_Check_ForUpdates.Location = New System.Drawing.Point(11, 53)
        Me.Def_Check_ForUpdates.Name = "Def_Check_ForUpdates"
        Me.Def_Check_ForUpdates.Size = New System.Drawing.Size(113, 17)
        Me.Def_Check_ForUpdates.TabIndex = 80
        Me.Def_Check_ForUpdates.Text = "Check for updates"
        Me.Def_Check_ForUpdates.UseVisualStyleBackColor = True
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(6, 16)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(75, 26)
        Me.Label84.TabIndex = 78
        Me.Label84.Text = "Program Main " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Loop Time"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label85.Location = New System.Drawing.Point(130, 16)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(22, 13)
        Me.Label85.TabIndex = 79
        Me.Label85.Text = "ms"
        '
        'Def_ProgramLoopTime
        '
        Me.Def_ProgramLoopTime.Location = New System.Drawing.Point(87, 13)
        Me.Def_ProgramLoopTime.Name = "Def_ProgramLoopTime"
        Me.Def_ProgramLoopTime.Size = New System.Drawing.Size(39, 20)
        Me.Def_ProgramLoopTime.TabIndex = 77
        Me.Def_ProgramLoopTime.Text = "10"
        Me.Def_ProgramLoopTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_ProgramLoopTime, "MiveVia card read time interval")
        '
        'GroupBox_AscomBox
        '
        Me.GroupBox_AscomBox.Controls.Add(Me.Button_UnReg_ASCOM)
        Me.GroupBox_AscomBox.Controls.Add(Me.Button_Reg_ASCOM)
        Me.GroupBox_AscomBox.Location = New System.Drawing.Point(258, 85)
        Me.GroupBox_AscomBox.Name = "GroupBox_AscomBox"
        Me.GroupBox_AscomBox.Size = New System.Drawing.Size(152, 49)
        Me.GroupBox_AscomBox.TabIndex = 76
        Me.GroupBox_AscomBox.TabStop = False
        Me.GroupBox_AscomBox.Text = "ASCOM "
        '
        'Button_UnReg_ASCOM
        '
        Me.Button_UnReg_ASCOM.Location = New System.Drawing.Point(69, 19)
        Me.Button_UnReg_ASCOM.Name = "Button_UnReg_ASCOM"
        Me.Button_UnReg_ASCOM.Size = New System.Drawing.Size(78, 23)
        Me.Button_UnReg_ASCOM.TabIndex = 73
        Me.Button_UnReg_ASCOM.Text = "UnRegister"
        Me.Button_UnReg_ASCOM.UseVisualStyleBackColor = True
        '
        'Button_Reg_ASCOM
        '
        Me.Button_Reg_ASCOM.Location = New System.Drawing.Point(11, 19)
        Me.Button_Reg_ASCOM.Name = "Button_Reg_ASCOM"
        Me.Button_Reg_ASCOM.Size = New System.Drawing.Size(57, 23)
        Me.Button_Reg_ASCOM.TabIndex = 72
        Me.Button_Reg_ASCOM.Text = "Register"
        Me.Button_Reg_ASCOM.UseVisualStyleBackColor = True
        '
        'GroupBox_MapPoints
        '
        Me.GroupBox_MapPoints.Controls.Add(Me.Button_View_MapPoint_File)
        Me.GroupBox_MapPoints.Controls.Add(Me.Button_Select_MapPoint_FileName)
        Me.GroupBox_MapPoints.Controls.Add(Me.Label102)
        Me.GroupBox_MapPoints.Controls.Add(Me.Def_MapPoint_FileName)
        Me.GroupBox_MapPoints.Controls.Add(Me.Def_MapPoint_UseMapPoint)
        Me.GroupBox_MapPoints.Location = New System.Drawing.Point(9, 178)
        Me.GroupBox_MapPoints.Name = "GroupBox_MapPoints"
        Me.GroupBox_MapPoints.Size = New System.Drawing.Size(243, 68)
        Me.GroupBox_MapPoints.TabIndex = 74
        Me.GroupBox_MapPoints.TabStop = False
        Me.GroupBox_MapPoints.Text = "Dome MapPoints"
        '
        'Button_View_MapPoint_File
        '
        Me.Button_View_MapPoint_File.Location = New System.Drawing.Point(116, 14)
        Me.Button_View_MapPoint_File.Name = "Button_View_MapPoint_File"
        Me.Button_View_MapPoint_File.Size = New System.Drawing.Size(116, 23)
        Me.Button_View_MapPoint_File.TabIndex = 86
        Me.Button_View_MapPoint_File.Text = "View MapPoint file"
        Me.ToolTip1.SetToolTip(Me.Button_View_MapPoint_File, "View MapPoint file in Notepad")
        Me.Button_View_MapPoint_File.UseVisualStyleBackColor = True
        '
        'Button_Select_MapPoint_FileName
        '
        Me.Button_Select_MapPoint_FileName.BackgroundImage = Global.ASCOM.SolraVex.My.Resources.Resources.ArrowRight
        Me.Button_Select_MapPoint_FileName.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Select_MapPoint_FileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Select_MapPoint_FileName.Location = New System.Drawing.Point(216, 40)
        Me.Button_Select_MapPoint_FileName.Margin = New System.Windows.Forms.Padding(5)
        Me.Button_Select_MapPoint_FileName.Name = "Button_Select_MapPoint_FileName"
        Me.Button_Select_MapPoint_FileName.Size = New System.Drawing.Size(16, 16)
        Me.Button_Select_MapPoint_FileName.TabIndex = 85
        Me.ToolTip1.SetToolTip(Me.Button_Select_MapPoint_FileName, "Select MapPoints File Name")
        Me.Button_Select_MapPoint_FileName.UseVisualStyleBackColor = True
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(7, 35)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(60, 26)
        Me.Label102.TabIndex = 84
        Me.Label102.Text = "MapPoints " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FileName"
        '
        'Def_MapPoint_FileName
        '
        Me.Def_MapPoint_FileName.Location = New System.Drawing.Point(73, 39)
        Me.Def_MapPoint_FileName.Name = "Def_MapPoint_FileName"
        Me.Def_MapPoint_FileName.Size = New System.Drawing.Size(135, 20)
        Me.Def_MapPoint_FileName.TabIndex = 83
        Me.Def_MapPoint_FileName.Text = "c:\MiveVia\MapPoints.txt"
        Me.Def_MapPoint_FileName.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_MapPoint_FileName, "MapPoint File Name")
        '
        'Def_MapPoint_UseMapPoint
        '
        Me.Def_MapPoint_UseMapPoint.AutoSize = True
        Me.Def_MapPoint_UseMapPoint.Location = New System.Drawing.Point(9, 18)
        Me.Def_MapPoint_UseMapPoint.Name = "Def_MapPoint_UseMapPoint"
        Me.Def_MapPoint_UseMapPoint.Size = New System.Drawing.Size(93, 17)
        Me.Def_MapPoint_UseMapPoint.TabIndex = 82
        Me.Def_MapPoint_UseMapPoint.Text = "Use MapPoint"
        Me.Def_MapPoint_UseMapPoint.UseVisualStyleBackColor = True
        '
        'GroupBox_ASCOMLogFiles
        '
        Me.GroupBox_ASCOMLogFiles.Controls.Add(Me.Button_Select_Log_FileName_ASCOM)
        Me.GroupBox_ASCOMLogFiles.Controls.Add(Me.Button_ViewLog_ASCOM)
        Me.GroupBox_ASCOMLogFiles.Controls.Add(Me.Def_Log_FileName_ASCOM)
        Me.GroupBox_ASCOMLogFiles.Location = New System.Drawing.Point(9, 106)
        Me.GroupBox_ASCOMLogFiles.Name = "GroupBox_ASCOMLogFiles"
        Me.GroupBox_ASCOMLogFiles.Size = New System.Drawing.Size(243, 66)
        Me.GroupBox_ASCOMLogFiles.TabIndex = 71
        Me.GroupBox_ASCOMLogFiles.TabStop = False
        Me.GroupBox_ASCOMLogFiles.Text = "ASCOM Command Log File"
        '
        'Button_Select_Log_FileName_ASCOM
        '
        Me.Button_Select_Log_FileName_ASCOM.BackgroundImage = Global.ASCOM.SolraVex.My.Resources.Resources.ArrowRight
        Me.Button_Select_Log_FileName_ASCOM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Select_Log_FileName_ASCOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Select_Log_FileName_ASCOM.Location = New System.Drawing.Point(216, 19)
        Me.Button_Select_Log_FileName_ASCOM.Margin = New System.Windows.Forms.Padding(5)
        Me.Button_Select_Log_FileName_ASCOM.Name = "Button_Select_Log_FileName_ASCOM"
        Me.Button_Select_Log_FileName_ASCOM.Size = New System.Drawing.Size(16, 16)
        Me.Button_Select_Log_FileName_ASCOM.TabIndex = 66
        Me.ToolTip1.SetToolTip(Me.Button_Select_Log_FileName_ASCOM, "Select ASCOM Log File Name")
        Me.Button_Select_Log_FileName_ASCOM.UseVisualStyleBackColor = True
        '
        'Button_ViewLog_ASCOM
        '
        Me.Button_ViewLog_ASCOM.Location = New System.Drawing.Point(116, 40)
        Me.Button_ViewLog_ASCOM.Name = "Button_ViewLog_ASCOM"
        Me.Button_ViewLog_ASCOM.Size = New System.Drawing.Size(116, 23)
        Me.Button_ViewLog_ASCOM.TabIndex = 2
        Me.Button_ViewLog_ASCOM.Text = "View Ascom Log"
        Me.Button_ViewLog_ASCOM.UseVisualStyleBackColor = True
        '
        'Def_Log_FileName_ASCOM
        '
        Me.Def_Log_FileName_ASCOM.Location = New System.Drawing.Point(11, 18)
        Me.Def_Log_FileName_ASCOM.Name = "Def_Log_FileName_ASCOM"
        Me.Def_Log_FileName_ASCOM.Size = New System.Drawing.Size(197, 20)
        Me.Def_Log_FileName_ASCOM.TabIndex = 0
        Me.Def_Log_FileName_ASCOM.Text = "c:\MiveVia\MiveViaUSBCard_Log_ASCOM.txt"
        Me.Def_Log_FileName_ASCOM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_Log_FileName_ASCOM, "Log File Name")
        '
        'GroupBox_LogFiles
        '
        Me.GroupBox_LogFiles.Controls.Add(Me.Def_Log_Max_File_Size)
        Me.GroupBox_LogFiles.Controls.Add(Me.Label101)
        Me.GroupBox_LogFiles.Controls.Add(Me.Label99)
        Me.GroupBox_LogFiles.Controls.Add(Me.Button_Select_Log_FileName)
        Me.GroupBox_LogFiles.Controls.Add(Me.Button_ViewLog)
        Me.GroupBox_LogFiles.Controls.Add(Me.Def_Log_Enable)
        Me.GroupBox_LogFiles.Controls.Add(Me.Def_Log_FileName)
        Me.GroupBox_LogFiles.Location = New System.Drawing.Point(9, 6)
        Me.GroupBox_LogFiles.Name = "GroupBox_LogFiles"
        Me.GroupBox_LogFiles.Size = New System.Drawing.Size(243, 94)
        Me.GroupBox_LogFiles.TabIndex = 62
        Me.GroupBox_LogFiles.TabStop = False
        Me.GroupBox_LogFiles.Text = "MiveVia Log File"
        '
        'Def_Log_Max_File_Size
        '
        Me.Def_Log_Max_File_Size.Location = New System.Drawing.Point(116, 69)
        Me.Def_Log_Max_File_Size.Name = "Def_Log_Max_File_Size"
        Me.Def_Log_Max_File_Size.Size = New System.Drawing.Size(51, 20)
        Me.Def_Log_Max_File_Size.TabIndex = 70
        Me.Def_Log_Max_File_Size.Text = "1024"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label101.Location = New System.Drawing.Point(174, 72)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(22, 13)
        Me.Label101.TabIndex = 69
        Me.Label101.Text = "kB"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(9, 72)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(87, 13)
        Me.Label99.TabIndex = 67
        Me.Label99.Text = "Max Log file Size"
        '
        'Button_Select_Log_FileName
        '
        Me.Button_Select_Log_FileName.BackgroundImage = Global.ASCOM.SolraVex.My.Resources.Resources.ArrowRight
        Me.Button_Select_Log_FileName.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Select_Log_FileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Select_Log_FileName.Location = New System.Drawing.Point(214, 19)
        Me.Button_Select_Log_FileName.Margin = New System.Windows.Forms.Padding(5)
        Me.Button_Select_Log_FileName.Name = "Button_Select_Log_FileName"
        Me.Button_Select_Log_FileName.Size = New System.Drawing.Size(16, 16)
        Me.Button_Select_Log_FileName.TabIndex = 66
        Me.ToolTip1.SetToolTip(Me.Button_Select_Log_FileName, "Select Log File Name")
        Me.Button_Select_Log_FileName.UseVisualStyleBackColor = True
        '
        'Button_ViewLog
        '
        Me.Button_ViewLog.Location = New System.Drawing.Point(116, 40)
        Me.Button_ViewLog.Name = "Button_ViewLog"
        Me.Button_ViewLog.Size = New System.Drawing.Size(114, 23)
        Me.Button_ViewLog.TabIndex = 2
        Me.Button_ViewLog.Text = "View Log File"
        Me.Button_ViewLog.UseVisualStyleBackColor = True
        '
        'Def_Log_Enable
        '
        Me.Def_Log_Enable.AutoSize = True
        Me.Def_Log_Enable.Location = New System.Drawing.Point(11, 44)
        Me.Def_Log_Enable.Name = "Def_Log_Enable"
        Me.Def_Log_Enable.Size = New System.Drawing.Size(80, 17)
        Me.Def_Log_Enable.TabIndex = 1
        Me.Def_Log_Enable.Text = "Log Enable"
        Me.ToolTip1.SetToolTip(Me.Def_Log_Enable, "Log Enable/Disable")
        Me.Def_Log_Enable.UseVisualStyleBackColor = True
        '
        'Def_Log_FileName
        '
        Me.Def_Log_FileName.Location = New System.Drawing.Point(11, 18)
        Me.Def_Log_FileName.Name = "Def_Log_FileName"
        Me.Def_Log_FileName.Size = New System.Drawing.Size(197, 20)
        Me.Def_Log_FileName.TabIndex = 0
        Me.Def_Log_FileName.Text = "c:\MiveVia\MiveViaUSBCard_Log.txt"
        Me.Def_Log_FileName.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Def_Log_FileName, "Log File Name")
        '
        'Telescope
        '
        Me.Telescope.Controls.Add(Me.GroupBox11)
        Me.Telescope.Controls.Add(Me.GroupBox_SiteInfo)
        Me.Telescope.Controls.Add(Me.GroupBox_ParkSensor)
        Me.Telescope.Controls.Add(Me.GroupBox_TelescopeSetup)
        Me.HelpProvider1.SetHelpKeyword(Me.Telescope, "610")
        Me.HelpProvider1.SetHelpNavigator(Me.Telescope, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Telescope.Location = New System.Drawing.Point(4, 22)
        Me.Telescope.Name = "Telescope"
        Me.Telescope.Padding = New System.Windows.Forms.Padding(3)
        Me.HelpProvider1.SetShowHelp(Me.Telescope, True)
        Me.Telescope.Size = New System.Drawing.Size(422, 413)
        Me.Telescope.TabIndex = 4
        Me.Telescope.Text = "Telescope"
        Me.Telescope.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Def_SideOfPier_From_Diagram)
        Me.GroupBox11.Controls.Add(Me.Label188)
        Me.GroupBox11.Controls.Add(Me.Label187)
        Me.GroupBox11.Controls.Add(Me.Label186)
        Me.GroupBox11.Controls.Add(Me.Label185)
        Me.GroupBox11.Controls.Add(Me.Def_SideOfPier_Diagram_Part_D)
        Me.GroupBox11.Controls.Add(Me.Def_SideOfPier_Diagram_Part_B)
        Me.GroupBox11.Controls.Add(Me.Def_SideOfPier_Diagram_Part_A)
        Me.GroupBox11.Controls.Add(Me.Def_SideOfPier_Diagram_Part_C)
        Me.GroupBox11.Controls.Add(Me.Label184)
        Me.GroupBox11.Controls.Add(Me.Label183)
        Me.GroupBox11.Controls.Add(Me.Label182)
        Me.GroupBox11.Controls.Add(Me.Label181)
        Me.GroupBox11.Controls.Add(Me.Def_SideOfPier_Invers)
        Me.GroupBox11.Controls.Add(Me.Def_SideOfPier_Calculate)
        Me.GroupBox11.Controls.Add(Me.Def_SideOfPier_Use)
        Me.GroupBox11.Controls.Add(Me.ShapeContainer1)
        Me.GroupBox11.Location = New System.Drawing.Point(227, 116)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(166, 294)
        Me.GroupBox11.TabIndex = 93
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "SideOfPier"
        '
        'Def_SideOfPier_From_Diagram
        '
        Me.Def_SideOfPier_From_Diagram.AutoSize = True
        Me.Def_SideOfPier_From_Diagram.Location = New System.Drawing.Point(-2, 66)
        Me.Def_SideOfPier_From_Diagram.Name = "Def_SideOfPier_From_Diagram"
        Me.Def_SideOfPier_From_Diagram.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Def_SideOfPier_From_Diagram.Size = New System.Drawing.Size(161, 17)
        Me.Def_SideOfPier_From_Diagram.TabIndex = 94
        Me.Def_SideOfPier_From_Diagram.Text = "Use SideOfPier from diagram"
        Me.Def_SideOfPier_From_Diagram.UseVisualStyleBackColor = True
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label188.Location = New System.Drawing.Point(60, 194)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(15, 13)
        Me.Label188.TabIndex = 97
        Me.Label188.Text = "D"
        Me.ToolTip1.SetToolTip(Me.Label188, "Part of the Sky = D")
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label187.Location = New System.Drawing.Point(60, 121)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(14, 13)
        Me.Label187.TabIndex = 97
        Me.Label187.Text = "B"
        Me.ToolTip1.SetToolTip(Me.Label187, "Part of the Sky = B")
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label186.Location = New System.Drawing.Point(95, 194)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(14, 13)
        Me.Label186.TabIndex = 97
        Me.Label186.Text = "A"
        Me.ToolTip1.SetToolTip(Me.Label186, "Part of the Sky = A")
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label185.Location = New System.Drawing.Point(92, 121)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(14, 13)
        Me.Label185.TabIndex = 97
        Me.Label185.Text = "C"
        Me.ToolTip1.SetToolTip(Me.Label185, "Part of the Sky = C")
        '
        'Def_SideOfPier_Diagram_Part_D
        '
        Me.Def_SideOfPier_Diagram_Part_D.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Def_SideOfPier_Diagram_Part_D.FormattingEnabled = True
        Me.Def_SideOfPier_Diagram_Part_D.Items.AddRange(New Object() {"E", "W"})
        Me.Def_SideOfPier_Diagram_Part_D.Location = New System.Drawing.Point(41, 166)
        Me.Def_SideOfPier_Diagram_Part_D.Name = "Def_SideOfPier_Diagram_Part_D"
        Me.Def_SideOfPier_Diagram_Part_D.Size = New System.Drawing.Size(37, 21)
        Me.Def_SideOfPier_Diagram_Part_D.TabIndex = 98
        Me.Def_SideOfPier_Diagram_Part_D.Text = "W"
        Me.ToolTip1.SetToolTip(Me.Def_SideOfPier_Diagram_Part_D, "Select SideOfPier for part of the sky")
        '
        'Def_SideOfPier_Diagram_Part_B
        '
        Me.Def_SideOfPier_Diagram_Part_B.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Def_SideOfPier_Diagram_Part_B.FormattingEnabled = True
        Me.Def_SideOfPier_Diagram_Part_B.Items.AddRange(New Object() {"E", "W"})
        Me.Def_SideOfPier_Diagram_Part_B.Location = New System.Drawing.Point(40, 139)
        Me.Def_SideOfPier_Diagram_Part_B.Name = "Def_SideOfPier_Diagram_Part_B"
        Me.Def_SideOfPier_Diagram_Part_B.Size = New System.Drawing.Size(38, 21)
        Me.Def_SideOfPier_Diagram_Part_B.TabIndex = 98
        Me.Def_SideOfPier_Diagram_Part_B.Text = "W"
        Me.ToolTip1.SetToolTip(Me.Def_SideOfPier_Diagram_Part_B, "Select SideOfPier for part of the sky")
        '
        'Def_SideOfPier_Diagram_Part_A
        '
        Me.Def_SideOfPier_Diagram_Part_A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Def_SideOfPier_Diagram_Part_A.FormattingEnabled = True
        Me.Def_SideOfPier_Diagram_Part_A.Items.AddRange(New Object() {"E", "W"})
        Me.Def_SideOfPier_Diagram_Part_A.Location = New System.Drawing.Point(89, 166)
        Me.Def_SideOfPier_Diagram_Part_A.Name = "Def_SideOfPier_Diagram_Part_A"
        Me.Def_SideOfPier_Diagram_Part_A.Size = New System.Drawing.Size(36, 21)
        Me.Def_SideOfPier_Diagram_Part_A.TabIndex = 98
        Me.Def_SideOfPier_Diagram_Part_A.Text = "E"
        Me.ToolTip1.SetToolTip(Me.Def_SideOfPier_Diagram_Part_A, "Select SideOfPier for part of the sky")
        '
        'Def_SideOfPier_Diagram_Part_C
        '
        Me.Def_SideOfPier_Diagram_Part_C.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Def_SideOfPier_Diagram_Part_C.FormattingEnabled = True
        Me.Def_SideOfPier_Diagram_Part_C.Items.AddRange(New Object() {"E", "W"})
        Me.Def_SideOfPier_Diagram_Part_C.Location = New System.Drawing.Point(88, 140)
        Me.Def_SideOfPier_Diagram_Part_C.Name = "Def_SideOfPier_Diagram_Part_C"
        Me.Def_SideOfPier_Diagram_Part_C.Size = New System.Drawing.Size(37, 21)
        Me.Def_SideOfPier_Diagram_Part_C.TabIndex = 98
        Me.Def_SideOfPier_Diagram_Part_C.Text = "E"
        Me.ToolTip1.SetToolTip(Me.Def_SideOfPier_Diagram_Part_C, "Select SideOfPier for part of the sky")
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label184.Location = New System.Drawing.Point(6, 155)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(18, 13)
        Me.Label184.TabIndex = 97
        Me.Label184.Text = "W"
        Me.ToolTip1.SetToolTip(Me.Label184, "West=270°")
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label183.Location = New System.Drawing.Point(143, 157)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(14, 13)
        Me.Label183.TabIndex = 97
        Me.Label183.Text = "E"
        Me.ToolTip1.SetToolTip(Me.Label183, "East = 90°")
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label182.Location = New System.Drawing.Point(76, 229)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(14, 13)
        Me.Label182.TabIndex = 97
        Me.Label182.Text = "S"
        Me.ToolTip1.SetToolTip(Me.Label182, "South =180°")
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label181.Location = New System.Drawing.Point(75, 91)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(15, 13)
        Me.Label181.TabIndex = 97
        Me.Label181.Text = "N"
        Me.ToolTip1.SetToolTip(Me.Label181, "North = 0°")
        '
        'Def_SideOfPier_Invers
        '
        Me.Def_SideOfPier_Invers.AutoSize = True
        Me.Def_SideOfPier_Invers.Location = New System.Drawing.Point(51, 265)
        Me.Def_SideOfPier_Invers.Name = "Def_SideOfPier_Invers"
        Me.Def_SideOfPier_Invers.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Def_SideOfPier_Invers.Size = New System.Drawing.Size(108, 17)
        Me.Def_SideOfPier_Invers.TabIndex = 95
        Me.Def_SideOfPier_Invers.Text = "Invers SideOfPier"
        Me.Def_SideOfPier_Invers.UseVisualStyleBackColor = True
        '
        'Def_SideOfPier_Calculate
        '
        Me.Def_SideOfPier_Calculate.AutoSize = True
        Me.Def_SideOfPier_Calculate.Location = New System.Drawing.Point(22, 43)
        Me.Def_SideOfPier_Calculate.Name = "Def_SideOfPier_Calculate"
        Me.Def_SideOfPier_Calculate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Def_SideOfPier_Calculate.Size = New System.Drawing.Size(137, 17)
        Me.Def_SideOfPier_Calculate.TabIndex = 94
        Me.Def_SideOfPier_Calculate.Text = "Calcalculate SideOfPier"
        Me.ToolTip1.SetToolTip(Me.Def_SideOfPier_Calculate, "Calculate SideOfPier base on scope azimuth")
        Me.Def_SideOfPier_Calculate.UseVisualStyleBackColor = True
        '
        'Def_SideOfPier_Use
        '
        Me.Def_SideOfPier_Use.AutoSize = True
        Me.Def_SideOfPier_Use.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Def_SideOfPier_Use.Checked = True
        Me.Def_SideOfPier_Use.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Def_SideOfPier_Use.Location = New System.Drawing.Point(6, 19)
        Me.Def_SideOfPier_Use.Name = "Def_SideOfPier_Use"
        Me.Def_SideOfPier_Use.Size = New System.Drawing.Size(153, 17)
        Me.Def_SideOfPier_Use.TabIndex = 93
        Me.Def_SideOfPier_Use.Text = "Use SideOfPier from scope"
        Me.ToolTip1.SetToolTip(Me.Def_SideOfPier_Use, "Get SideOfPier information from telescope driver")
        Me.Def_SideOfPier_Use.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1, Me.OvalShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(160, 275)
        Me.ShapeContainer1.TabIndex = 96
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineShape2.Name = "LineShape1"
        Me.LineShape2.X1 = 139
        Me.LineShape2.X2 = 18
        Me.LineShape2.Y1 = 147
        Me.LineShape2.Y2 = 147
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 79
        Me.LineShape1.X2 = 79
        Me.LineShape1.Y1 = 84
        Me.LineShape1.Y2 = 212
        '
        'OvalShape1
        '
        Me.OvalShape1.Location = New System.Drawing.Point(24, 92)
        Me.OvalShape1.Name = "OvalShape1"
        Me.OvalShape1.Size = New System.Drawing.Size(111, 111)
        '
        'GroupBox_SiteInfo
        '
        Me.GroupBox_SiteInfo.Controls.Add(Me.Def_Site_Longitude_Direction)
        Me.GroupBox_SiteInfo.Controls.Add(Me.Def_Site_Longitude_Degrees)
        Me.GroupBox_SiteInfo.Controls.Add(Me.Def_Site_Longitude_Minutes)
        Me.GroupBox_SiteInfo.Controls.Add(Me.Label67)
        Me.GroupBox_SiteInfo.Controls.Add(Me.Def_Site_Longitude_Seconds)
        Me.GroupBox_SiteInfo.Controls.Add(Me.Label68)
        Me.GroupBox_SiteInfo.Controls.Add(Me.Label69)
        Me.GroupBox_SiteInfo.Controls.Add(Me.Def_Site_Latitude_Direction)
        Me.GroupBox_SiteInfo.Controls.Add(Me.Def_Site_Latitude_Degrees)
        Me.GroupBox_SiteInfo.Controls.Add(Me.Def_Site_Latitude_Minutes)
        Me.GroupBox_SiteInfo.Controls.Add(Me.Label66)
        Me.GroupBox_SiteInfo.Controls.Add(Me.Def_Site_Latitude_Seconds)
        Me.GroupBox_SiteInfo.Controls.Add(Me.Label65)
        Me.GroupBox_SiteInfo.Controls.Add(Me.Label64)
        Me.GroupBox_SiteInfo.Controls.Add(Me.Label71)
        Me.GroupBox_SiteInfo.Controls.Add(Me.Label70)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox_SiteInfo, "550")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox_SiteInfo, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GroupBox_SiteInfo.Location = New System.Drawing.Point(227, 11)
        Me.GroupBox_SiteInfo.Name = "GroupBox_SiteInfo"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox_SiteInfo, True)
        Me.GroupBox_SiteInfo.Size = New System.Drawing.Size(166, 98)
        Me.GroupBox_SiteInfo.TabIndex = 92
        Me.GroupBox_SiteInfo.TabStop = False
        Me.GroupBox_SiteInfo.Text = "Site Info"
        Me.ToolTip1.SetToolTip(Me.GroupBox_SiteInfo, "Site latitude and longitude")
        Me.GroupBox_SiteInfo.UseCompatibleTextRendering = True
        '
        'Def_Site_Longitude_Direction
        '
        Me.Def_Site_Longitude_Direction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Def_Site_Longitude_Direction.FormattingEnabled = True
        Me.Def_Site_Longitude_Direction.Items.AddRange(New Object() {"E", "W"})
        Me.Def_Site_Longitude_Direction.Location = New System.Drawing.Point(7, 71)
        Me.Def_Site_Longitude_Direction.Name = "Def_Site_Longitude_Direction"
        Me.Def_Site_Longitude_Direction.Size = New System.Drawing.Size(41, 21)
        Me.Def_Site_Longitude_Direction.TabIndex = 85
        Me.Def_Site_Longitude_Direction.Text = "E"
        '
        'Def_Site_Longitude_Degrees
        '
        Me.Def_Site_Longitude_Degrees.Location = New System.Drawing.Point(54, 71)
        Me.Def_Site_Longitude_Degrees.Name = "Def_Site_Longitude_Degrees"
        Me.Def_Site_Longitude_Degrees.Size = New System.Drawing.Size(33, 20)
        Me.Def_Site_Longitude_Degrees.TabIndex = 79
        Me.Def_Site_Longitude_Degrees.Text = "0"
        Me.Def_Site_Longitude_Degrees.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Def_Site_Longitude_Minutes
        '
        Me.Def_Site_Longitude_Minutes.Location = New System.Drawing.Point(93, 71)
        Me.Def_Site_Longitude_Minutes.Name = "Def_Site_Longitude_Minutes"
        Me.Def_Site_Longitude_Minutes.Size = New System.Drawing.Size(26, 20)
        Me.Def_Site_Longitude_Minutes.TabIndex = 80
        Me.Def_Site_Longitude_Minutes.Text = "0"
        Me.Def_Site_Longitude_Minutes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(84, 72)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(11, 13)
        Me.Label67.TabIndex = 82
        Me.Label67.Text = "°"
        '
        'Def_Site_Longitude_Seconds
        '
        Me.Def_Site_Longitude_Seconds.Location = New System.Drawing.Point(125, 71)
        Me.Def_Site_Longitude_Seconds.Name = "Def_Site_Longitude_Seconds"
        Me.Def_Site_Longitude_Seconds.Size = New System.Drawing.Size(24, 20)
        Me.Def_Site_Longitude_Seconds.TabIndex = 81
        Me.Def_Site_Longitude_Seconds.Text = "0"
        Me.Def_Site_Longitude_Seconds.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(116, 72)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(9, 13)
        Me.Label68.TabIndex = 83
        Me.Label68.Text = "'"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(147, 71)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(11, 13)
        Me.Label69.TabIndex = 84
        Me.Label69.Text = "''"
        '
        'Def_Site_Latitude_Direction
        '
        Me.Def_Site_Latitude_Direction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Def_Site_Latitude_Direction.FormattingEnabled = True
        Me.Def_Site_Latitude_Direction.Items.AddRange(New Object() {"N", "S"})
        Me.Def_Site_Latitude_Direction.Location = New System.Drawing.Point(8, 28)
        Me.Def_Site_Latitude_Direction.Name = "Def_Site_Latitude_Direction"
        Me.Def_Site_Latitude_Direction.Size = New System.Drawing.Size(41, 21)
        Me.Def_Site_Latitude_Direction.TabIndex = 78
        Me.Def_Site_Latitude_Direction.Text = "N"
        '
        'Def_Site_Latitude_Degrees
        '
        Me.Def_Site_Latitude_Degrees.Location = New System.Drawing.Point(55, 28)
        Me.Def_Site_Latitude_Degrees.Name = "Def_Site_Latitude_Degrees"
        Me.Def_Site_Latitude_Degrees.Size = New System.Drawing.Size(33, 20)
        Me.Def_Site_Latitude_Degrees.TabIndex = 72
        Me.Def_Site_Latitude_Degrees.Text = "0"
        Me.Def_Site_Latitude_Degrees.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Def_Site_Latitude_Minutes
        '
        Me.Def_Site_Latitude_Minutes.Location = New System.Drawing.Point(94, 28)
        Me.Def_Site_Latitude_Minutes.Name = "Def_Site_Latitude_Minutes"
        Me.Def_Site_Latitude_Minutes.Size = New System.Drawing.Size(26, 20)
        Me.Def_Site_Latitude_Minutes.TabIndex = 73
        Me.Def_Site_Latitude_Minutes.Text = "0"
        Me.Def_Site_Latitude_Minutes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(85, 29)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(11, 13)
        Me.Label66.TabIndex = 75
        Me.Label66.Text = "°"
        '
        'Def_Site_Latitude_Seconds
        '
        Me.Def_Site_Latitude_Seconds.Location = New System.Drawing.Point(126, 28)
        Me.Def_Site_Latitude_Seconds.Name = "Def_Site_Latitude_Seconds"
        Me.Def_Site_Latitude_Seconds.Size = New System.Drawing.Size(24, 20)
        Me.Def_Site_Latitude_Seconds.TabIndex = 74
        Me.Def_Site_Latitude_Seconds.Text = "0"
        Me.Def_Site_Latitude_Seconds.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(117, 29)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(9, 13)
        Me.Label65.TabIndex = 76
        Me.Label65.Text = "'"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(148, 28)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(11, 13)
        Me.Label64.TabIndex = 77
        Me.Label64.Text = "''"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.ForeColor = System.Drawing.Color.Maroon
        Me.Label71.Location = New System.Drawing.Point(6, 55)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(54, 13)
        Me.Label71.TabIndex = 87
        Me.Label71.Text = "Longitude"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.ForeColor = System.Drawing.Color.Maroon
        Me.Label70.Location = New System.Drawing.Point(5, 14)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(45, 13)
        Me.Label70.TabIndex = 86
        Me.Label70.Text = "Latitude"
        '
        'GroupBox_ParkSensor
        '
        Me.GroupBox_ParkSensor.Controls.Add(Me.Def_TelescopeParkSensorType)
        Me.GroupBox_ParkSensor.Controls.Add(Me.Def_TelescopeAtPark_Az)
        Me.GroupBox_ParkSensor.Controls.Add(Me.Label58)
        Me.GroupBox_ParkSensor.Controls.Add(Me.Label72)
        Me.GroupBox_ParkSensor.Controls.Add(Me.Label73)
        Me.GroupBox_ParkSensor.Controls.Add(Me.Def_TelescopeAtPark_Alt)
        Me.GroupBox_ParkSensor.Controls.Add(Me.ButtonGetCurrentPosition)
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox_ParkSensor, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me.GroupBox_ParkSensor, "")
        Me.GroupBox_ParkSensor.Location = New System.Drawing.Point(8, 290)
        Me.GroupBox_ParkSensor.Name = "GroupBox_ParkSensor"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox_ParkSensor, True)
        Me.GroupBox_ParkSensor.Size = New System.Drawing.Size(213, 120)
        Me.GroupBox_ParkSensor.TabIndex = 91
        Me.GroupBox_ParkSensor.TabStop = False
        Me.GroupBox_ParkSensor.Text = "Park Sensor"
        '
        'Def_TelescopeParkSensorType
        '
        Me.Def_TelescopeParkSensorType.FormattingEnabled = True
        Me.Def_TelescopeParkSensorType.Items.AddRange(New Object() {"Do not Use AtPark", "ASCOM AtPark", "Telescop Alt Az", "TheSky6", "TheSkyX", "Program AtPark Solution", "FileSystem"})
        Me.Def_TelescopeParkSensorType.Location = New System.Drawing.Point(9, 19)
        Me.Def_TelescopeParkSensorType.Name = "Def_TelescopeParkSensorType"
        Me.Def_TelescopeParkSensorType.Size = New System.Drawing.Size(191, 21)
        Me.Def_TelescopeParkSensorType.TabIndex = 72
        Me.Def_TelescopeParkSensorType.Text = "ASCOM AtPark"
        Me.ToolTip1.SetToolTip(Me.Def_TelescopeParkSensorType, "Select Park Sensor Type")
        '
        'Def_TelescopeAtPark_Az
        '
        Me.Def_TelescopeAtPark_Az.Location = New System.Drawing.Point(64, 88)
        Me.Def_TelescopeAtPark_Az.Name = "Def_TelescopeAtPark_Az"
        Me.Def_TelescopeAtPark_Az.Size = New System.Drawing.Size(53, 20)
        Me.Def_TelescopeAtPark_Az.TabIndex = 73
        Me.Def_TelescopeAtPark_Az.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Def_TelescopeAtPark_Az, "Telescope at Park  Azimuth posution")
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(5, 43)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(153, 13)
        Me.Label58.TabIndex = 78
        Me.Label58.Text = "Teleskope Park Alt/Az position"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(6, 65)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(42, 13)
        Me.Label72.TabIndex = 75
        Me.Label72.Text = "Altitude"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(6, 91)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(44, 13)
        Me.Label73.TabIndex = 76
        Me.Label73.Text = "Azimuth"
    End Sub

End Class
