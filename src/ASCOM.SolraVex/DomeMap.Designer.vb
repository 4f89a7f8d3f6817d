<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DomeMap
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DomeMap))
        Me.T_Alt = New System.Windows.Forms.TextBox()
        Me.T_Az = New System.Windows.Forms.TextBox()
        Me.D_Az = New System.Windows.Forms.TextBox()
        Me.D_Alt = New System.Windows.Forms.TextBox()
        Me.Calculate = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Current_ScopePierFlip = New System.Windows.Forms.CheckBox()
        Me.Button_Get_Current_Scope_Position = New System.Windows.Forms.Button()
        Me.Button_Random = New System.Windows.Forms.Button()
        Me.Label_Radius = New System.Windows.Forms.Label()
        Me.Label_Acuracy = New System.Windows.Forms.Label()
        Me.Acuracy = New System.Windows.Forms.TextBox()
        Me.Radius = New System.Windows.Forms.TextBox()
        Me.T_ScopePierFlip = New System.Windows.Forms.CheckBox()
        Me.Button_Load = New System.Windows.Forms.Button()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.Button_Save_As = New System.Windows.Forms.Button()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Button_MapPoint = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox_Points = New System.Windows.Forms.GroupBox()
        Me.RadioButton_Scope = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Dome = New System.Windows.Forms.RadioButton()
        Me.Button_Point_Add = New System.Windows.Forms.Button()
        Me.MapPointIndexNumber = New System.Windows.Forms.TextBox()
        Me.Button_Point_Delete = New System.Windows.Forms.Button()
        Me.Button_Point_Next = New System.Windows.Forms.Button()
        Me.Button_Point_Prev = New System.Windows.Forms.Button()
        Me.Button_Sleve_Dome_To_Point = New System.Windows.Forms.Button()
        Me.T_Az_Degree = New System.Windows.Forms.TextBox()
        Me.T_Az_Minutes = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.T_Az_Seconds = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.T_Alt_Seconds = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.T_Alt_Minutes = New System.Windows.Forms.TextBox()
        Me.T_Alt_Degree = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Auto_Slave_Scope = New System.Windows.Forms.CheckBox()
        Me.Button_SlaveScope_To_Point = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Auto_Slave_Dome = New System.Windows.Forms.CheckBox()
        Me.D_Alt_Degree = New System.Windows.Forms.TextBox()
        Me.D_Az_Degree = New System.Windows.Forms.TextBox()
        Me.D_Alt_Minutes = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.D_Az_Minutes = New System.Windows.Forms.TextBox()
        Me.D_Alt_Seconds = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.D_Az_Seconds = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Button_Generate_Flat_Mesh = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Button_Generate_Dome_Mesh = New System.Windows.Forms.Button()
        Me.Mesh_Alt_Grid = New System.Windows.Forms.TextBox()
        Me.Mesh_Az_Grid = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button_Clear_Mesh = New System.Windows.Forms.Button()
        Me.zgc = New ZedGraph.ZedGraphControl()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label_MapPointFileName = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabelXY = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox_Points.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'T_Alt
        '
        Me.T_Alt.Location = New System.Drawing.Point(40, 71)
        Me.T_Alt.Name = "T_Alt"
        Me.T_Alt.Size = New System.Drawing.Size(47, 20)
        Me.T_Alt.TabIndex = 1
        Me.T_Alt.Text = "0"
        '
        'T_Az
        '
        Me.T_Az.Location = New System.Drawing.Point(93, 71)
        Me.T_Az.Name = "T_Az"
        Me.T_Az.Size = New System.Drawing.Size(45, 20)
        Me.T_Az.TabIndex = 2
        Me.T_Az.Text = "0"
        '
        'D_Az
        '
        Me.D_Az.Location = New System.Drawing.Point(93, 97)
        Me.D_Az.Name = "D_Az"
        Me.D_Az.Size = New System.Drawing.Size(45, 20)
        Me.D_Az.TabIndex = 4
        Me.D_Az.Text = "0"
        '
        'D_Alt
        '
        Me.D_Alt.Location = New System.Drawing.Point(40, 97)
        Me.D_Alt.Name = "D_Alt"
        Me.D_Alt.Size = New System.Drawing.Size(47, 20)
        Me.D_Alt.TabIndex = 3
        Me.D_Alt.Text = "0"
        '
        'Calculate
        '
        Me.Calculate.Location = New System.Drawing.Point(6, 138)
        Me.Calculate.Name = "Calculate"
        Me.Calculate.Size = New System.Drawing.Size(64, 49)
        Me.Calculate.TabIndex = 5
        Me.Calculate.Text = "Calculate"
        Me.Calculate.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(41, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Alt"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(90, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Az"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(1, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Scope"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(1, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Dome"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Current_ScopePierFlip)
        Me.GroupBox1.Controls.Add(Me.Button_Get_Current_Scope_Position)
        Me.GroupBox1.Controls.Add(Me.Button_Random)
        Me.GroupBox1.Controls.Add(Me.Label_Radius)
        Me.GroupBox1.Controls.Add(Me.Label_Acuracy)
        Me.GroupBox1.Controls.Add(Me.Acuracy)
        Me.GroupBox1.Controls.Add(Me.Radius)
        Me.GroupBox1.Controls.Add(Me.T_Alt)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.T_Az)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.D_Alt)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.D_Az)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Calculate)
        Me.GroupBox1.Location = New System.Drawing.Point(366, 350)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(212, 200)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Test"
        '
        'Current_ScopePierFlip
        '
        Me.Current_ScopePierFlip.AutoSize = True
        Me.Current_ScopePierFlip.Location = New System.Drawing.Point(145, 73)
        Me.Current_ScopePierFlip.Name = "Current_ScopePierFlip"
        Me.Current_ScopePierFlip.Size = New System.Drawing.Size(55, 30)
        Me.Current_ScopePierFlip.TabIndex = 16
        Me.Current_ScopePierFlip.Text = "Side" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "OfPier"
        Me.Current_ScopePierFlip.UseVisualStyleBackColor = True
        '
        'Button_Get_Current_Scope_Position
        '
        Me.Button_Get_Current_Scope_Position.Location = New System.Drawing.Point(6, 28)
        Me.Button_Get_Current_Scope_Position.Name = "Button_Get_Current_Scope_Position"
        Me.Button_Get_Current_Scope_Position.Size = New System.Drawing.Size(23, 21)
        Me.Button_Get_Current_Scope_Position.TabIndex = 15
        Me.Button_Get_Current_Scope_Position.Text = "G"
        Me.ToolTip1.SetToolTip(Me.Button_Get_Current_Scope_Position, "Get current telescope position")
        Me.Button_Get_Current_Scope_Position.UseVisualStyleBackColor = True
        '
        'Button_Random
        '
        Me.Button_Random.Location = New System.Drawing.Point(76, 138)
        Me.Button_Random.Name = "Button_Random"
        Me.Button_Random.Size = New System.Drawing.Size(62, 49)
        Me.Button_Random.TabIndex = 14
        Me.Button_Random.Text = "Random"
        Me.Button_Random.UseVisualStyleBackColor = True
        '
        'Label_Radius
        '
        Me.Label_Radius.AutoSize = True
        Me.Label_Radius.Location = New System.Drawing.Point(90, 14)
        Me.Label_Radius.Name = "Label_Radius"
        Me.Label_Radius.Size = New System.Drawing.Size(40, 13)
        Me.Label_Radius.TabIndex = 13
        Me.Label_Radius.Text = "Radius"
        '
        'Label_Acuracy
        '
        Me.Label_Acuracy.AutoSize = True
        Me.Label_Acuracy.Location = New System.Drawing.Point(41, 16)
        Me.Label_Acuracy.Name = "Label_Acuracy"
        Me.Label_Acuracy.Size = New System.Drawing.Size(46, 13)
        Me.Label_Acuracy.TabIndex = 12
        Me.Label_Acuracy.Text = "Acuracy"
        '
        'Acuracy
        '
        Me.Acuracy.Location = New System.Drawing.Point(40, 30)
        Me.Acuracy.Name = "Acuracy"
        Me.Acuracy.Size = New System.Drawing.Size(47, 20)
        Me.Acuracy.TabIndex = 10
        Me.Acuracy.Text = "1"
        '
        'Radius
        '
        Me.Radius.Location = New System.Drawing.Point(101, 29)
        Me.Radius.Name = "Radius"
        Me.Radius.Size = New System.Drawing.Size(37, 20)
        Me.Radius.TabIndex = 11
        Me.Radius.Text = "15,5"
        '
        'T_ScopePierFlip
        '
        Me.T_ScopePierFlip.AutoSize = True
        Me.T_ScopePierFlip.Location = New System.Drawing.Point(30, 70)
        Me.T_ScopePierFlip.Name = "T_ScopePierFlip"
        Me.T_ScopePierFlip.Size = New System.Drawing.Size(76, 17)
        Me.T_ScopePierFlip.TabIndex = 94
        Me.T_ScopePierFlip.Text = "SideOfPier"
        Me.ToolTip1.SetToolTip(Me.T_ScopePierFlip, "Scope Pier Flip Property")
        Me.T_ScopePierFlip.UseVisualStyleBackColor = True
        '
        'Button_Load
        '
        Me.Button_Load.Location = New System.Drawing.Point(584, 401)
        Me.Button_Load.Name = "Button_Load"
        Me.Button_Load.Size = New System.Drawing.Size(75, 23)
        Me.Button_Load.TabIndex = 16
        Me.Button_Load.Text = "Load"
        Me.Button_Load.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.Location = New System.Drawing.Point(584, 351)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(75, 23)
        Me.Button_Save.TabIndex = 15
        Me.Button_Save.Text = "Save"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'Button_Save_As
        '
        Me.Button_Save_As.Location = New System.Drawing.Point(584, 376)
        Me.Button_Save_As.Name = "Button_Save_As"
        Me.Button_Save_As.Size = New System.Drawing.Size(75, 23)
        Me.Button_Save_As.TabIndex = 16
        Me.Button_Save_As.Text = "Save As"
        Me.Button_Save_As.UseVisualStyleBackColor = True
        '
        'Button_Close
        '
        Me.Button_Close.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Close.ForeColor = System.Drawing.Color.Maroon
        Me.Button_Close.Location = New System.Drawing.Point(584, 427)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(75, 23)
        Me.Button_Close.TabIndex = 17
        Me.Button_Close.Text = "Exit"
        Me.Button_Close.UseVisualStyleBackColor = True
        '
        'Button_MapPoint
        '
        Me.Button_MapPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_MapPoint.Location = New System.Drawing.Point(6, 47)
        Me.Button_MapPoint.Name = "Button_MapPoint"
        Me.Button_MapPoint.Size = New System.Drawing.Size(96, 23)
        Me.Button_MapPoint.TabIndex = 13
        Me.Button_MapPoint.Text = "Map Point"
        Me.ToolTip1.SetToolTip(Me.Button_MapPoint, "Map curent dome position ")
        Me.Button_MapPoint.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(19, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Az"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(19, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Alt"
        '
        'GroupBox_Points
        '
        Me.GroupBox_Points.Controls.Add(Me.RadioButton_Scope)
        Me.GroupBox_Points.Controls.Add(Me.RadioButton_Dome)
        Me.GroupBox_Points.Controls.Add(Me.Button_MapPoint)
        Me.GroupBox_Points.Controls.Add(Me.Button_Point_Add)
        Me.GroupBox_Points.Controls.Add(Me.MapPointIndexNumber)
        Me.GroupBox_Points.Controls.Add(Me.Button_Point_Delete)
        Me.GroupBox_Points.Controls.Add(Me.Button_Point_Next)
        Me.GroupBox_Points.Controls.Add(Me.Button_Point_Prev)
        Me.GroupBox_Points.Location = New System.Drawing.Point(3, 350)
        Me.GroupBox_Points.Name = "GroupBox_Points"
        Me.GroupBox_Points.Size = New System.Drawing.Size(111, 200)
        Me.GroupBox_Points.TabIndex = 83
        Me.GroupBox_Points.TabStop = False
        Me.GroupBox_Points.Text = "Points"
        '
        'RadioButton_Scope
        '
        Me.RadioButton_Scope.AutoSize = True
        Me.RadioButton_Scope.Checked = True
        Me.RadioButton_Scope.Location = New System.Drawing.Point(13, 141)
        Me.RadioButton_Scope.Name = "RadioButton_Scope"
        Me.RadioButton_Scope.Size = New System.Drawing.Size(80, 17)
        Me.RadioButton_Scope.TabIndex = 17
        Me.RadioButton_Scope.TabStop = True
        Me.RadioButton_Scope.Text = "Scope Map"
        Me.ToolTip1.SetToolTip(Me.RadioButton_Scope, "Display Scope Points")
        Me.RadioButton_Scope.UseVisualStyleBackColor = True
        '
        'RadioButton_Dome
        '
        Me.RadioButton_Dome.AutoSize = True
        Me.RadioButton_Dome.Location = New System.Drawing.Point(13, 119)
        Me.RadioButton_Dome.Name = "RadioButton_Dome"
        Me.RadioButton_Dome.Size = New System.Drawing.Size(77, 17)
        Me.RadioButton_Dome.TabIndex = 16
        Me.RadioButton_Dome.Text = "Dome Map"
        Me.ToolTip1.SetToolTip(Me.RadioButton_Dome, "Display Dome Points")
        Me.RadioButton_Dome.UseVisualStyleBackColor = True
        '
        'Button_Point_Add
        '
        Me.Button_Point_Add.Location = New System.Drawing.Point(56, 76)
        Me.Button_Point_Add.Name = "Button_Point_Add"
        Me.Button_Point_Add.Size = New System.Drawing.Size(46, 23)
        Me.Button_Point_Add.TabIndex = 15
        Me.Button_Point_Add.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.Button_Point_Add, "Add point with current scope and dome position")
        Me.Button_Point_Add.UseVisualStyleBackColor = True
        '
        'MapPointIndexNumber
        '
        Me.MapPointIndexNumber.Location = New System.Drawing.Point(33, 21)
        Me.MapPointIndexNumber.Name = "MapPointIndexNumber"
        Me.MapPointIndexNumber.Size = New System.Drawing.Size(42, 20)
        Me.MapPointIndexNumber.TabIndex = 14
        Me.MapPointIndexNumber.Text = "-1"
        Me.MapPointIndexNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.MapPointIndexNumber, "Enter Point Number")
        '
        'Button_Point_Delete
        '
        Me.Button_Point_Delete.Location = New System.Drawing.Point(6, 76)
        Me.Button_Point_Delete.Name = "Button_Point_Delete"
        Me.Button_Point_Delete.Size = New System.Drawing.Size(46, 23)
        Me.Button_Point_Delete.TabIndex = 13
        Me.Button_Point_Delete.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.Button_Point_Delete, "Delete Current Point")
        Me.Button_Point_Delete.UseVisualStyleBackColor = True
        '
        'Button_Point_Next
        '
        Me.Button_Point_Next.BackgroundImage = My.Resources.Resources.ArrowRight
        Me.Button_Point_Next.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Point_Next.Location = New System.Drawing.Point(81, 21)
        Me.Button_Point_Next.Name = "Button_Point_Next"
        Me.Button_Point_Next.Size = New System.Drawing.Size(21, 20)
        Me.Button_Point_Next.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.Button_Point_Next, "Next Point")
        Me.Button_Point_Next.UseVisualStyleBackColor = True
        '
        'Button_Point_Prev
        '
        Me.Button_Point_Prev.BackgroundImage = My.Resources.Resources.ArrowLeft
        Me.Button_Point_Prev.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Point_Prev.Location = New System.Drawing.Point(6, 19)
        Me.Button_Point_Prev.Name = "Button_Point_Prev"
        Me.Button_Point_Prev.Size = New System.Drawing.Size(21, 20)
        Me.Button_Point_Prev.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.Button_Point_Prev, "Previous point")
        Me.Button_Point_Prev.UseVisualStyleBackColor = True
        '
        'Button_Sleve_Dome_To_Point
        '
        Me.Button_Sleve_Dome_To_Point.Location = New System.Drawing.Point(30, 89)
        Me.Button_Sleve_Dome_To_Point.Name = "Button_Sleve_Dome_To_Point"
        Me.Button_Sleve_Dome_To_Point.Size = New System.Drawing.Size(61, 23)
        Me.Button_Sleve_Dome_To_Point.TabIndex = 12
        Me.Button_Sleve_Dome_To_Point.Text = "Slew To"
        Me.Button_Sleve_Dome_To_Point.UseVisualStyleBackColor = True
        '
        'T_Az_Degree
        '
        Me.T_Az_Degree.Location = New System.Drawing.Point(30, 22)
        Me.T_Az_Degree.Name = "T_Az_Degree"
        Me.T_Az_Degree.Size = New System.Drawing.Size(32, 20)
        Me.T_Az_Degree.TabIndex = 87
        '
        'T_Az_Minutes
        '
        Me.T_Az_Minutes.Location = New System.Drawing.Point(67, 22)
        Me.T_Az_Minutes.Name = "T_Az_Minutes"
        Me.T_Az_Minutes.Size = New System.Drawing.Size(18, 20)
        Me.T_Az_Minutes.TabIndex = 88
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(59, 23)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(11, 13)
        Me.Label66.TabIndex = 90
        Me.Label66.Text = "°"
        '
        'T_Az_Seconds
        '
        Me.T_Az_Seconds.Location = New System.Drawing.Point(89, 22)
        Me.T_Az_Seconds.Name = "T_Az_Seconds"
        Me.T_Az_Seconds.Size = New System.Drawing.Size(18, 20)
        Me.T_Az_Seconds.TabIndex = 89
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(82, 23)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(9, 13)
        Me.Label65.TabIndex = 91
        Me.Label65.Text = "'"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(105, 22)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(11, 13)
        Me.Label64.TabIndex = 92
        Me.Label64.Text = "''"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(105, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(11, 13)
        Me.Label10.TabIndex = 92
        Me.Label10.Text = "''"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(82, 49)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(9, 13)
        Me.Label11.TabIndex = 91
        Me.Label11.Text = "'"
        '
        'T_Alt_Seconds
        '
        Me.T_Alt_Seconds.Location = New System.Drawing.Point(89, 48)
        Me.T_Alt_Seconds.Name = "T_Alt_Seconds"
        Me.T_Alt_Seconds.Size = New System.Drawing.Size(18, 20)
        Me.T_Alt_Seconds.TabIndex = 89
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(59, 49)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(11, 13)
        Me.Label12.TabIndex = 90
        Me.Label12.Text = "°"
        '
        'T_Alt_Minutes
        '
        Me.T_Alt_Minutes.Location = New System.Drawing.Point(67, 48)
        Me.T_Alt_Minutes.Name = "T_Alt_Minutes"
        Me.T_Alt_Minutes.Size = New System.Drawing.Size(18, 20)
        Me.T_Alt_Minutes.TabIndex = 88
        '
        'T_Alt_Degree
        '
        Me.T_Alt_Degree.Location = New System.Drawing.Point(30, 48)
        Me.T_Alt_Degree.Name = "T_Alt_Degree"
        Me.T_Alt_Degree.Size = New System.Drawing.Size(32, 20)
        Me.T_Alt_Degree.TabIndex = 87
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.T_ScopePierFlip)
        Me.GroupBox4.Controls.Add(Me.CheckBox_Auto_Slave_Scope)
        Me.GroupBox4.Controls.Add(Me.Button_SlaveScope_To_Point)
        Me.GroupBox4.Controls.Add(Me.T_Alt_Degree)
        Me.GroupBox4.Controls.Add(Me.T_Az_Degree)
        Me.GroupBox4.Controls.Add(Me.T_Alt_Minutes)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.T_Az_Minutes)
        Me.GroupBox4.Controls.Add(Me.T_Alt_Seconds)
        Me.GroupBox4.Controls.Add(Me.Label66)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.T_Az_Seconds)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label65)
        Me.GroupBox4.Controls.Add(Me.Label64)
        Me.GroupBox4.Location = New System.Drawing.Point(120, 350)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(117, 119)
        Me.GroupBox4.TabIndex = 93
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Scope Position"
        Me.ToolTip1.SetToolTip(Me.GroupBox4, "Scope position map point coordinate")
        '
        'CheckBox_Auto_Slave_Scope
        '
        Me.CheckBox_Auto_Slave_Scope.AutoSize = True
        Me.CheckBox_Auto_Slave_Scope.Location = New System.Drawing.Point(97, 97)
        Me.CheckBox_Auto_Slave_Scope.Name = "CheckBox_Auto_Slave_Scope"
        Me.CheckBox_Auto_Slave_Scope.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_Auto_Slave_Scope.TabIndex = 94
        Me.ToolTip1.SetToolTip(Me.CheckBox_Auto_Slave_Scope, "Auto slave scope to point on point change")
        Me.CheckBox_Auto_Slave_Scope.UseVisualStyleBackColor = True
        '
        'Button_SlaveScope_To_Point
        '
        Me.Button_SlaveScope_To_Point.Location = New System.Drawing.Point(30, 90)
        Me.Button_SlaveScope_To_Point.Name = "Button_SlaveScope_To_Point"
        Me.Button_SlaveScope_To_Point.Size = New System.Drawing.Size(61, 23)
        Me.Button_SlaveScope_To_Point.TabIndex = 93
        Me.Button_SlaveScope_To_Point.Text = "Slew To"
        Me.Button_SlaveScope_To_Point.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.CheckBox_Auto_Slave_Dome)
        Me.GroupBox5.Controls.Add(Me.D_Alt_Degree)
        Me.GroupBox5.Controls.Add(Me.D_Az_Degree)
        Me.GroupBox5.Controls.Add(Me.D_Alt_Minutes)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.Button_Sleve_Dome_To_Point)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.D_Az_Minutes)
        Me.GroupBox5.Controls.Add(Me.D_Alt_Seconds)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.D_Az_Seconds)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Location = New System.Drawing.Point(243, 351)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(117, 118)
        Me.GroupBox5.TabIndex = 93
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Dome Position"
        Me.ToolTip1.SetToolTip(Me.GroupBox5, "Dome position map point coordinate")
        '
        'CheckBox_Auto_Slave_Dome
        '
        Me.CheckBox_Auto_Slave_Dome.AutoSize = True
        Me.CheckBox_Auto_Slave_Dome.Location = New System.Drawing.Point(96, 94)
        Me.CheckBox_Auto_Slave_Dome.Name = "CheckBox_Auto_Slave_Dome"
        Me.CheckBox_Auto_Slave_Dome.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_Auto_Slave_Dome.TabIndex = 95
        Me.ToolTip1.SetToolTip(Me.CheckBox_Auto_Slave_Dome, "Auto slave dome to point on point change")
        Me.CheckBox_Auto_Slave_Dome.UseVisualStyleBackColor = True
        '
        'D_Alt_Degree
        '
        Me.D_Alt_Degree.Enabled = False
        Me.D_Alt_Degree.Location = New System.Drawing.Point(30, 48)
        Me.D_Alt_Degree.Name = "D_Alt_Degree"
        Me.D_Alt_Degree.Size = New System.Drawing.Size(32, 20)
        Me.D_Alt_Degree.TabIndex = 87
        '
        'D_Az_Degree
        '
        Me.D_Az_Degree.Location = New System.Drawing.Point(30, 22)
        Me.D_Az_Degree.Name = "D_Az_Degree"
        Me.D_Az_Degree.Size = New System.Drawing.Size(32, 20)
        Me.D_Az_Degree.TabIndex = 87
        '
        'D_Alt_Minutes
        '
        Me.D_Alt_Minutes.Enabled = False
        Me.D_Alt_Minutes.Location = New System.Drawing.Point(67, 48)
        Me.D_Alt_Minutes.Name = "D_Alt_Minutes"
        Me.D_Alt_Minutes.Size = New System.Drawing.Size(18, 20)
        Me.D_Alt_Minutes.TabIndex = 88
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(5, 51)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(19, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Alt"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(19, 13)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "Az"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(59, 49)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(11, 13)
        Me.Label15.TabIndex = 90
        Me.Label15.Text = "°"
        '
        'D_Az_Minutes
        '
        Me.D_Az_Minutes.Location = New System.Drawing.Point(67, 22)
        Me.D_Az_Minutes.Name = "D_Az_Minutes"
        Me.D_Az_Minutes.Size = New System.Drawing.Size(18, 20)
        Me.D_Az_Minutes.TabIndex = 88
        '
        'D_Alt_Seconds
        '
        Me.D_Alt_Seconds.Enabled = False
        Me.D_Alt_Seconds.Location = New System.Drawing.Point(89, 48)
        Me.D_Alt_Seconds.Name = "D_Alt_Seconds"
        Me.D_Alt_Seconds.Size = New System.Drawing.Size(18, 20)
        Me.D_Alt_Seconds.TabIndex = 89
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(59, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(11, 13)
        Me.Label16.TabIndex = 90
        Me.Label16.Text = "°"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(82, 49)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(9, 13)
        Me.Label17.TabIndex = 91
        Me.Label17.Text = "'"
        '
        'D_Az_Seconds
        '
        Me.D_Az_Seconds.Location = New System.Drawing.Point(89, 22)
        Me.D_Az_Seconds.Name = "D_Az_Seconds"
        Me.D_Az_Seconds.Size = New System.Drawing.Size(18, 20)
        Me.D_Az_Seconds.TabIndex = 89
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(105, 48)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(11, 13)
        Me.Label18.TabIndex = 92
        Me.Label18.Text = "''"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(82, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(9, 13)
        Me.Label19.TabIndex = 91
        Me.Label19.Text = "'"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(105, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(11, 13)
        Me.Label20.TabIndex = 92
        Me.Label20.Text = "''"
        '
        'Button_Generate_Flat_Mesh
        '
        Me.Button_Generate_Flat_Mesh.Location = New System.Drawing.Point(97, 13)
        Me.Button_Generate_Flat_Mesh.Name = "Button_Generate_Flat_Mesh"
        Me.Button_Generate_Flat_Mesh.Size = New System.Drawing.Size(62, 49)
        Me.Button_Generate_Flat_Mesh.TabIndex = 94
        Me.Button_Generate_Flat_Mesh.Text = "Generate" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Flat" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Mesh"
        Me.ToolTip1.SetToolTip(Me.Button_Generate_Flat_Mesh, "Generate flat diagonal mesh for maping")
        Me.Button_Generate_Flat_Mesh.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Button_Generate_Dome_Mesh)
        Me.GroupBox6.Controls.Add(Me.Mesh_Alt_Grid)
        Me.GroupBox6.Controls.Add(Me.Mesh_Az_Grid)
        Me.GroupBox6.Controls.Add(Me.Button_Generate_Flat_Mesh)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Location = New System.Drawing.Point(120, 475)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(240, 75)
        Me.GroupBox6.TabIndex = 95
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Mesh Generator"
        '
        'Button_Generate_Dome_Mesh
        '
        Me.Button_Generate_Dome_Mesh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Generate_Dome_Mesh.Location = New System.Drawing.Point(165, 13)
        Me.Button_Generate_Dome_Mesh.Name = "Button_Generate_Dome_Mesh"
        Me.Button_Generate_Dome_Mesh.Size = New System.Drawing.Size(69, 49)
        Me.Button_Generate_Dome_Mesh.TabIndex = 97
        Me.Button_Generate_Dome_Mesh.Text = "Generate" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dome" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Mesh"
        Me.ToolTip1.SetToolTip(Me.Button_Generate_Dome_Mesh, "Generate map point mesh form standard dome to telescope function")
        Me.Button_Generate_Dome_Mesh.UseVisualStyleBackColor = True
        '
        'Mesh_Alt_Grid
        '
        Me.Mesh_Alt_Grid.Location = New System.Drawing.Point(38, 42)
        Me.Mesh_Alt_Grid.Name = "Mesh_Alt_Grid"
        Me.Mesh_Alt_Grid.Size = New System.Drawing.Size(42, 20)
        Me.Mesh_Alt_Grid.TabIndex = 96
        Me.Mesh_Alt_Grid.Text = "11"
        Me.ToolTip1.SetToolTip(Me.Mesh_Alt_Grid, "Alt Grid")
        '
        'Mesh_Az_Grid
        '
        Me.Mesh_Az_Grid.Location = New System.Drawing.Point(38, 15)
        Me.Mesh_Az_Grid.Name = "Mesh_Az_Grid"
        Me.Mesh_Az_Grid.Size = New System.Drawing.Size(42, 20)
        Me.Mesh_Az_Grid.TabIndex = 95
        Me.Mesh_Az_Grid.Text = "20"
        Me.ToolTip1.SetToolTip(Me.Mesh_Az_Grid, "Az grid")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(19, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Alt"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(19, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Az"
        '
        'Button_Clear_Mesh
        '
        Me.Button_Clear_Mesh.ForeColor = System.Drawing.Color.Maroon
        Me.Button_Clear_Mesh.Location = New System.Drawing.Point(584, 485)
        Me.Button_Clear_Mesh.Name = "Button_Clear_Mesh"
        Me.Button_Clear_Mesh.Size = New System.Drawing.Size(75, 49)
        Me.Button_Clear_Mesh.TabIndex = 98
        Me.Button_Clear_Mesh.Text = "Clear" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dome" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Mesh"
        Me.ToolTip1.SetToolTip(Me.Button_Clear_Mesh, "Generate map point mesh form standard dome to telescope function")
        Me.Button_Clear_Mesh.UseVisualStyleBackColor = True
        '
        'zgc
        '
        Me.zgc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.zgc.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.zgc.Location = New System.Drawing.Point(3, 5)
        Me.zgc.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.zgc.Name = "zgc"
        Me.zgc.SaveFileDialog = Me.SaveFileDialog1
        Me.zgc.ScrollGrace = 0
        Me.zgc.ScrollMaxX = 0
        Me.zgc.ScrollMaxY = 0
        Me.zgc.ScrollMaxY2 = 0
        Me.zgc.ScrollMinX = 0
        Me.zgc.ScrollMinY = 0
        Me.zgc.ScrollMinY2 = 0
        Me.zgc.Size = New System.Drawing.Size(656, 333)
        Me.zgc.TabIndex = 96
        '
        'Label_MapPointFileName
        '
        Me.Label_MapPointFileName.AutoSize = True
        Me.Label_MapPointFileName.Location = New System.Drawing.Point(6, 324)
        Me.Label_MapPointFileName.Name = "Label_MapPointFileName"
        Me.Label_MapPointFileName.Size = New System.Drawing.Size(51, 13)
        Me.Label_MapPointFileName.TabIndex = 99
        Me.Label_MapPointFileName.Text = "FileName"
        Me.ToolTip1.SetToolTip(Me.Label_MapPointFileName, "Current MapPoint File Name")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabelXY})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 553)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(664, 22)
        Me.StatusStrip1.TabIndex = 97
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabelXY
        '
        Me.ToolStripStatusLabelXY.Name = "ToolStripStatusLabelXY"
        Me.ToolStripStatusLabelXY.Size = New System.Drawing.Size(129, 17)
        Me.ToolStripStatusLabelXY.Text = "ToolStripStatusLabelXY"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'DomeMap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 575)
        Me.Controls.Add(Me.Label_MapPointFileName)
        Me.Controls.Add(Me.Button_Clear_Mesh)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.zgc)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox_Points)
        Me.Controls.Add(Me.Button_Close)
        Me.Controls.Add(Me.Button_Load)
        Me.Controls.Add(Me.Button_Save_As)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button_Save)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DomeMap"
        Me.Text = "DomeMapPoints"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox_Points.ResumeLayout(False)
        Me.GroupBox_Points.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents T_Alt As System.Windows.Forms.TextBox
    Friend WithEvents T_Az As System.Windows.Forms.TextBox
    Friend WithEvents D_Az As System.Windows.Forms.TextBox
    Friend WithEvents D_Alt As System.Windows.Forms.TextBox
    Friend WithEvents Calculate As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_Acuracy As System.Windows.Forms.Label
    Friend WithEvents Acuracy As System.Windows.Forms.TextBox
    Friend WithEvents Radius As System.Windows.Forms.TextBox
    Friend WithEvents Label_Radius As System.Windows.Forms.Label
    Friend WithEvents Button_Random As System.Windows.Forms.Button
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents Button_Load As System.Windows.Forms.Button
    Friend WithEvents Button_Save_As As System.Windows.Forms.Button
    Friend WithEvents Button_Close As System.Windows.Forms.Button
    Friend WithEvents Button_Point_Next As System.Windows.Forms.Button
    Friend WithEvents Button_Point_Prev As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Points As System.Windows.Forms.GroupBox
    Friend WithEvents Button_MapPoint As System.Windows.Forms.Button
    Friend WithEvents Button_Point_Delete As System.Windows.Forms.Button
    Friend WithEvents Button_Sleve_Dome_To_Point As System.Windows.Forms.Button
    Friend WithEvents MapPointIndexNumber As System.Windows.Forms.TextBox
    Friend WithEvents Button_Point_Add As System.Windows.Forms.Button
    Friend WithEvents T_Az_Degree As System.Windows.Forms.TextBox
    Friend WithEvents T_Az_Minutes As System.Windows.Forms.TextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents T_Az_Seconds As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents T_Alt_Seconds As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents T_Alt_Minutes As System.Windows.Forms.TextBox
    Friend WithEvents T_Alt_Degree As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents D_Alt_Degree As System.Windows.Forms.TextBox
    Friend WithEvents D_Az_Degree As System.Windows.Forms.TextBox
    Friend WithEvents D_Alt_Minutes As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents D_Az_Minutes As System.Windows.Forms.TextBox
    Friend WithEvents D_Alt_Seconds As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents D_Az_Seconds As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Button_Generate_Flat_Mesh As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Mesh_Alt_Grid As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Mesh_Az_Grid As System.Windows.Forms.TextBox
    Friend WithEvents Button_Generate_Dome_Mesh As System.Windows.Forms.Button
    Friend WithEvents Button_SlaveScope_To_Point As System.Windows.Forms.Button
    Friend WithEvents zgc As ZedGraph.ZedGraphControl
    Friend WithEvents CheckBox_Auto_Slave_Scope As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Auto_Slave_Dome As System.Windows.Forms.CheckBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabelXY As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button_Get_Current_Scope_Position As System.Windows.Forms.Button
    Friend WithEvents RadioButton_Scope As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Dome As System.Windows.Forms.RadioButton
    Friend WithEvents Button_Clear_Mesh As System.Windows.Forms.Button
    Friend WithEvents Label_MapPointFileName As System.Windows.Forms.Label
    Friend WithEvents T_ScopePierFlip As System.Windows.Forms.CheckBox
    Friend WithEvents Current_ScopePierFlip As System.Windows.Forms.CheckBox
End Class
