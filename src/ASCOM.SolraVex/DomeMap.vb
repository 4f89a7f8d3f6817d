' Windows form that draws the dome map points on a ZedGraph chart and lets the user select,
' generate, map, add, delete, save and load them, and slew the telescope or dome to a chosen
' point. The point data live in myDome.Points. setGraph rebuilds the form's ZedGraph lists from
' those points, and the timer moves the live dome and telescope markers. A point can be selected
' by clicking it, by the Prev/Next buttons or by typing its index. Each path ends by writing the
' index into MapPointIndexNumber, whose TextChanged handler stores it in
' myDome.Points.MapPointIndex and redraws the selection marker. Generating, mapping, adding and
' deleting points are each followed by releasing, rebuilding and transferring the mesh through
' myDome.Points.
Option Explicit On
Imports ZedGraph

Public Class DomeMap

    Dim myCurve_Mesh As LineItem
    Dim myCurve_TelescopePosition As LineItem
    Dim myCurve_CurrentPoint As LineItem
    Dim myCurve_CalculatedPoints As LineItem
    Dim myCurve_CurrentDomePosition As LineItem

    ''' <summary>
    ''' Holds one entry per map point in MapPoints order, so an index found on the chart is also an
    ''' index into MapPoints.
    ''' </summary>
    Dim List_Mesh As New ZedGraph.PointPairList()
    Dim List_TelescopePosition As New ZedGraph.PointPairList
    Dim List_CurrentPoint As New ZedGraph.PointPairList
    Dim List_CalculatedPoints As New ZedGraph.PointPairList
    Dim List_CurrentDomePosition As New ZedGraph.PointPairList
    ''' <summary>
    ''' Index of the mesh point nearest the last click, written by FindNearestPoint; -1 means
    ''' nothing is selected.
    ''' </summary>
    Dim SelectedPointIndex As Integer = -1

    Private Sub DomeMapPoints_Close(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.FormClosed
        Dim sFilePath As String = My.Settings.Def_MapPoint_FileName
        myDome.Points.Save(sFilePath)

        ' CDbl parses with the current culture, which matches the default "15,5". A box that does
        ' not hold a number leaves its setting as it was.
        If IsNumeric(Me.Acuracy.Text) Then My.Settings.Def_MapPoint_Accuracy = CDbl(Me.Acuracy.Text)
        If IsNumeric(Me.Radius.Text) Then My.Settings.Def_MapPoint_Radius = CDbl(Me.Radius.Text)

        ' Drops myDome's reference to this form once the points and settings are stored.
        myDome.F_DomeMap = Nothing
    End Sub

    Private Sub DomeMapPoints_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Me.Acuracy.Text = My.Settings.Def_MapPoint_Accuracy
        Me.Radius.Text = My.Settings.Def_MapPoint_Radius

        ' Reads the file only when no points are in memory, so points already held by myDome are
        ' kept.
        If myDome.Points.NumberOfPoints = 0 Then
            myDome.Map_Point_LoadPoints()

        End If

        Call DisplayMapPointCoordinate(myDome.Points.MapPointIndex)

        Me.Label_MapPointFileName.Text = My.Settings.Def_MapPoint_FileName

        Call setGraph()
    End Sub

    Private Sub setGraph()
        With zgc.GraphPane
            .Title.Text = "Map Points"
            .XAxis.Title.Text = "Az"
            .YAxis.Title.Text = "Alt"

            zgc.GraphPane.CurveList.Clear()
            .CurveList.Clear()
            List_Mesh.Clear()

            ' X and Y come from telescope or dome coordinates depending on RadioButton_Scope. Z
            ' carries the point status, which picks the symbol colour below, and the text becomes
            ' the tooltip shown through IsShowPointValues.
            For i As Integer = 0 To myDome.Points.NumberOfPoints - 1
                If Me.RadioButton_Scope.Checked Then
                    List_Mesh.Add(myDome.Points.MapPoints.Item(i).T_az, myDome.Points.MapPoints.Item(i).T_alt, myDome.Points.MapPoints.Item(i).status, "Az=" & Format(myDome.Points.MapPoints.Item(i).T_az, "###.0") & " | Alt=" & Format(myDome.Points.MapPoints.Item(i).T_alt, "###.0 | " & IIf(myDome.Points.MapPoints.Item(i).PierFlip, "PierFlip", "Normal")) & " | Dome Az=" & Format(myDome.Points.MapPoints.Item(i).D_az, "###.0"))
                Else
                    List_Mesh.Add(myDome.Points.MapPoints.Item(i).D_az, myDome.Points.MapPoints.Item(i).D_alt, myDome.Points.MapPoints.Item(i).status, "Az=" & Format(myDome.Points.MapPoints.Item(i).T_az, "###.0") & " | Alt=" & Format(myDome.Points.MapPoints.Item(i).T_alt, "###.0") & " | Dome Az=" & Format(myDome.Points.MapPoints.Item(i).D_az, "###.0"))
                End If
            Next
            myCurve_CurrentDomePosition = .AddCurve("Dome Pos.", List_CurrentDomePosition, Color.IndianRed, ZedGraph.SymbolType.Square)
            myCurve_TelescopePosition = .AddCurve("Telescope Pos.", List_TelescopePosition, Color.Blue, ZedGraph.SymbolType.Plus)
            myCurve_CurrentPoint = .AddCurve("Selected Point", List_CurrentPoint, Color.Maroon, ZedGraph.SymbolType.Circle)
            myCurve_Mesh = .AddCurve("Mesh", List_Mesh, Color.Maroon, ZedGraph.SymbolType.Circle)
            myCurve_CalculatedPoints = .AddCurve("Calc", List_CalculatedPoints, Color.LightGreen, ZedGraph.SymbolType.Circle)

            myCurve_Mesh.Symbol.Size = 6
            myCurve_TelescopePosition.Symbol.Size = 12
            myCurve_CurrentDomePosition.Symbol.Size = 10
            myCurve_CurrentDomePosition.Line.IsVisible = False
            myCurve_Mesh.Line.IsVisible = False
            myCurve_CurrentPoint.Line.IsVisible = False
            myCurve_TelescopePosition.Line.IsVisible = False
            myCurve_CalculatedPoints.Line.IsVisible = True


            Me.zgc.IsShowPointValues = True
            myCurve_Mesh.Symbol.Border.IsVisible = False   'dont show symbols border
            ' GradientByZ spreads these five colours over status values 1 to 5: status 1 gets
            ' DarkGoldenrod, 3 gets Black and 5 gets Red.
            Dim clr() As System.Drawing.Color = New System.Drawing.Color() {Drawing.Color.DarkGoldenrod, Drawing.Color.LightGray, Drawing.Color.Black, Drawing.Color.Chocolate, Drawing.Color.Red}
            Dim fl As New ZedGraph.Fill(clr)
            fl.Type = ZedGraph.FillType.GradientByZ
            fl.RangeMin = 1
            fl.RangeMax = 5
            fl.RangeDefault = 1
            fl.SecondaryValueGradientColor = System.Drawing.Color.DarkGray
            myCurve_Mesh.Symbol.Fill = fl


            ' Fixed ranges keep the layout steady between redraws: azimuth runs 0 to 370 and
            ' altitude runs 0 to 100, a little past 360 and 90.
            .YAxis.Scale.Min = 0
            .YAxis.Scale.Max = 100
            .XAxis.Scale.Min = 0
            .XAxis.Scale.Max = 370
            .XAxis.Cross = -10
            .YAxis.Cross = -10

            'add point value lable
            myCurve_Mesh.Label.IsVisible = True
            Dim col As Drawing.Color = Drawing.Color.LightGray

            'change color
            .XAxis.MajorTic.Color = col
            .XAxis.MinorTic.Color = col
            .YAxis.MajorTic.Color = col
            .YAxis.MinorTic.Color = col
            .Border.Color = col
            .Chart.Border.Color = col
        End With

        zgc.AxisChange()
        Me.Refresh()
    End Sub
    Private Function ZedGraph_MouseDownEvent(ByVal zgControl As ZedGraph.ZedGraphControl, _
                                             ByVal e As MouseEventArgs) As Boolean Handles zgc.MouseDownEvent
        ' Any error jumps to the end. The function then returns its default False, so ZedGraph
        ' still runs its own mouse handling.
        On Error GoTo Err_Handler

        SelectedPointIndex = -1 'mark as not selected

        With zgc.GraphPane
            Dim downPt As New PointF(CSng(e.X), CSng(e.Y))
            ' Searches only the mesh curve and writes the hit's index into SelectedPointIndex.
            Dim selected As Boolean = .FindNearestPoint(downPt, myCurve_Mesh, Me.SelectedPointIndex)

            ' A click away from any point clears the selection. MapPointIndex_Change(0) keeps -1
            ' and blanks the coordinate boxes.
            If Not selected Then
                myDome.Points.MapPointIndex = -1
                Call MapPointIndex_Change(0)
            End If

            Call DisplaySelectedPointOnGraph(zgControl, selected, SelectedPointIndex)
            ' Writing the index into MapPointIndexNumber raises its TextChanged handler, which
            ' copies the index into myDome.Points.MapPointIndex.
            Call DisplayMapPointCoordinate(SelectedPointIndex)
        End With
Err_Handler:
        On Error GoTo 0
    End Function

    Private Sub DisplaySelectedPointOnGraph(ByVal zgControl As ZedGraph.ZedGraphControl, ByVal selected As Boolean, ByVal SelectedPointIndex As Integer)
        ' With no valid selection the previous marker stays where it was and only the chart is
        ' repainted.
        If selected And SelectedPointIndex >= 0 Then
            List_CurrentPoint.Clear()

            List_CurrentPoint.Add(List_Mesh(SelectedPointIndex))
        End If

        zgControl.Refresh()
    End Sub
    Private Function ZedGraphControl1_MouseMoveEvent(ByVal sender As ZedGraph.ZedGraphControl, ByVal e As System.Windows.Forms.MouseEventArgs) As Boolean Handles zgc.MouseMoveEvent
        Dim mousePt As New PointF(e.X, e.Y)
        Dim pane As GraphPane = sender.MasterPane.FindChartRect(mousePt)

        ' If the mouse is over a pane then pane is not Nothing
        If Not pane Is Nothing Then
            ' Convert the mouse location to ACTUAL values
            Dim x, y As Double
            ' Converts pixel coordinates to axis values, Az on X and Alt on Y.
            pane.ReverseTransform(mousePt, x, y)
            ToolStripStatusLabelXY.Text = "Cursor position: Az: " & x.ToString("f1") & " | Alt: " & y.ToString("f1")
        Else
            ToolStripStatusLabelXY.Text = "Cursor position: ???"
        End If
        Return False ' End of event handler

    End Function

    Private Sub DisplayAngle(ByVal i As Long, ByVal angle As String, ByVal TextBox_Degree As TextBox, ByVal TextBox_Minutes As TextBox, ByVal TextBox_Seconds As TextBox)
        If i > -1 Then
            Dim s As String
            ' Splits the sexagesimal text at fixed positions: characters 0 to 3 for degrees, 5 and
            ' 6 for minutes, 8 and 9 for seconds. The FmtSexa output must keep that layout.
            s = FmtSexa(CDbl(angle), True)
            TextBox_Degree.Text = s.Substring(0, 4)
            TextBox_Minutes.Text = s.Substring(5, 2)
            TextBox_Seconds.Text = s.Substring(8, 2)
        Else
            TextBox_Degree.Text = ""
            TextBox_Minutes.Text = ""
            TextBox_Seconds.Text = ""
        End If

    End Sub

    Private Sub DisplayMapPointCoordinate(ByVal i As Integer)

        ' Setting this text raises MapPointIndexNumber_TextChanged, so this method can re-enter
        ' itself through MapPointIndex_Change.
        MapPointIndexNumber.Text = CStr(i)

        GroupBox_Points.Text = "Points | " & CStr(myDome.Points.MapPointIndex) & " of " & CStr(myDome.Points.NumberOfPoints)
        ' Tests the stored index, not the parameter. After a click, the TextChanged handler has
        ' already updated the stored index by this point.
        If myDome.Points.MapPointIndex = -1 Then
            GroupBox_Points.Text = "Points | ??? "
            MapPointIndexNumber.Text = "-1"

            Call DisplayAngle(i, 0, T_Alt_Degree, T_Alt_Minutes, T_Alt_Seconds)
            Call DisplayAngle(i, 0, T_Az_Degree, T_Az_Minutes, T_Az_Seconds)
            Call DisplayAngle(i, 0, D_Alt_Degree, D_Alt_Minutes, D_Alt_Seconds)
            Call DisplayAngle(i, 0, D_Az_Degree, D_Az_Minutes, D_Az_Seconds)
            T_ScopePierFlip.CheckState = Windows.Forms.CheckState.Indeterminate
            Exit Sub
        End If

        ' If the index is out of range, each failing line is skipped and the boxes keep their
        ' previous contents.
        On Error Resume Next

        Call DisplayAngle(i, myDome.Points.MapPoints.Item(i).T_alt, T_Alt_Degree, T_Alt_Minutes, T_Alt_Seconds)
        Call DisplayAngle(i, myDome.Points.MapPoints.Item(i).T_az, T_Az_Degree, T_Az_Minutes, T_Az_Seconds)

        Call DisplayAngle(i, myDome.Points.MapPoints.Item(i).D_alt, D_Alt_Degree, D_Alt_Minutes, D_Alt_Seconds)
        Call DisplayAngle(i, myDome.Points.MapPoints.Item(i).D_az, D_Az_Degree, D_Az_Minutes, D_Az_Seconds)

        Me.T_ScopePierFlip.Checked = myDome.Points.MapPoints.Item(i).PierFlip

        On Error GoTo 0

    End Sub

    Public Sub Calculate_Dome_Position()
        Dim Radius As Double
        Dim Acuracy As Double
        Dim TAz As Double
        Dim TAlt As Double
        Dim DAz As Double
        Dim DAlt As Double
        Dim ScopePierFlip As Boolean

        Dim MapPoint As DomeMapPoint_Org.Point

        ' All six boxes must hold numbers; CDbl raises an error out of this method on any other
        ' text.
        Radius = CDbl(Me.Radius.Text)
        Acuracy = CDbl(Me.Acuracy.Text)
        TAz = CDbl(Me.T_Az.Text)
        TAlt = CDbl(Me.T_Alt.Text)
        DAz = CDbl(Me.D_Az.Text)
        DAlt = CDbl(Me.D_Alt.Text)

        ' Indeterminate counts as flipped here, while Button_MapPoint treats only Checked as
        ' flipped.
        ScopePierFlip = Me.Current_ScopePierFlip.CheckState <> CheckState.Unchecked

        MapPoint = myDome.Points.CalculatePosition(ScopePierFlip, TAz, TAlt, Acuracy, Radius, DAz, DAlt)
        Me.D_Az.Text = CStr(DAz)
        Me.D_Alt.Text = CStr(DAlt)

        Me.Refresh()

        List_CalculatedPoints.Clear()
        ' A DAz of -1 means no position was found, and no outline is drawn. Otherwise T1, T2, T3
        ' and T1 again draw a closed triangle in telescope coordinates.
        If Not DAz = -1 Then
            Dim mypoint As New ZedGraph.PointPair

            mypoint.X = myDome.Points.T1.T_az
            mypoint.Y = myDome.Points.T1.T_alt
            List_CalculatedPoints.Add(mypoint)

            mypoint.X = myDome.Points.T2.T_az
            mypoint.Y = myDome.Points.T2.T_alt
            List_CalculatedPoints.Add(mypoint)

            mypoint.X = myDome.Points.T3.T_az
            mypoint.Y = myDome.Points.T3.T_alt
            List_CalculatedPoints.Add(mypoint)

            mypoint.X = myDome.Points.T1.T_az
            mypoint.Y = myDome.Points.T1.T_alt
            List_CalculatedPoints.Add(mypoint)

        End If

        zgc.Refresh()
    End Sub
    Private Sub Calculate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Calculate.Click
        Call Calculate_Dome_Position()
    End Sub

    ''' <summary>
    ''' The index wraps in both directions and may rest at -1, meaning no point is selected. For
    ''' example, with 5 points, 4 + 1 gives 0, 0 - 1 gives -1, and -1 - 1 gives 4. With no points
    ''' it stays at -1.
    ''' </summary>
    Private Sub MapPointIndex_Change(ByVal delta As Integer)

        myDome.Points.MapPointIndex += delta

        If myDome.Points.MapPointIndex > myDome.Points.NumberOfPoints - 1 Then
            myDome.Points.MapPointIndex = Math.Min(0, myDome.Points.NumberOfPoints - 1)
        End If

        If myDome.Points.MapPointIndex < -1 Then
            myDome.Points.MapPointIndex = myDome.Points.NumberOfPoints - 1
        End If

        Call DisplayMapPointCoordinate(myDome.Points.MapPointIndex)

        ' Auto-slaving runs only for a real selection, never for -1.
        If Me.CheckBox_Auto_Slave_Scope.Checked And myDome.Points.MapPointIndex > -1 Then
            Call SleveScope()
        End If

        If Me.CheckBox_Auto_Slave_Dome.Checked And myDome.Points.MapPointIndex > -1 Then
            Call SlaveDome()
        End If

    End Sub

    Private Sub Button_Point_Next_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Point_Next.Click
        Call MapPointIndex_Change(1)
    End Sub

    Private Sub Button_Point_Prev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Point_Prev.Click
        Call MapPointIndex_Change(-1)
        ' With index -1, DisplaySelectedPointOnGraph only repaints and leaves the old marker in
        ' place.
        Call DisplaySelectedPointOnGraph(Me.zgc, True, myDome.Points.MapPointIndex)
    End Sub

    Private Sub MapPointIndexNumber_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MapPointIndexNumber.TextChanged
        On Error Resume Next

        ' Text that CInt cannot convert is skipped by Resume Next, and MapPointIndex_Change(0)
        ' then reworks the old index. A number that is too large, such as 9 with 5 points, wraps
        ' to 0.
        myDome.Points.MapPointIndex = CInt(MapPointIndexNumber.Text)
        Call MapPointIndex_Change(0)
        Call DisplaySelectedPointOnGraph(Me.zgc, True, myDome.Points.MapPointIndex)

        On Error GoTo 0
    End Sub

    Private Enum TMeshType
        stRand = 0  'random
        stFlat = 1  'flat mash
        stDome = 2
    End Enum

    Private Sub GenerateMesh(ByVal meshType As TMeshType)
        Select Case meshType
            Case TMeshType.stRand
                myDome.Points.GenerateDomeMapPoints_Random()
            Case TMeshType.stFlat
                ' The flat mesh takes whole-number grid steps; the dome mesh takes fractional
                ' ones.
                myDome.Points.GenerateDomeMapPoints_Flat(CInt(Mesh_Az_Grid.Text), CInt(Mesh_Alt_Grid.Text))
            Case TMeshType.stDome
                myDome.Points.GenerateDomeMapPoints_Dome(CDbl(Mesh_Az_Grid.Text), CDbl(Mesh_Alt_Grid.Text))
        End Select

        ' Release, rebuild from the normal and opposite point counts, then transfer. The mapping,
        ' adding and deleting handlers repeat this same order.
        myDome.Points.MapPointsRelaseMemory()
        myDome.Points.MapPointInitMesh(myDome.Points.NumberOfPoints_Normal, _
                                       myDome.Points.NumberOfPoints_Oposite)
        myDome.Points.TransferToDll()

        Call MapPointIndex_Change(0)
        ' Generation replaces the point set, so the old selection marker is dropped before the
        ' redraw.
        SelectedPointIndex = -1 'mark as not selected
        List_CurrentPoint.Clear()
        Call setGraph()
    End Sub

    Private Sub Button_Random_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Random.Click
        Call GenerateMesh(TMeshType.stRand)
    End Sub

    Private Sub Button_Generate_Flat_Mesh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Generate_Flat_Mesh.Click
        Call GenerateMesh(TMeshType.stFlat)
    End Sub

    Private Sub Button_Generate_Dome_Mesh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Generate_Dome_Mesh.Click
        Call GenerateMesh(TMeshType.stDome)
    End Sub

    Private Sub SleveScope()

        If myDome.Points.MapPointIndex = -1 Then Exit Sub
        If Not myDome.m_scope Is Nothing Then
            If myDome.m_scope.ScopeConnected Then
                ' SlewToAltAz takes altitude first, then azimuth.
                myDome.m_scope.SlewToAltAz(myDome.Points.MapPoints.Item(myDome.Points.MapPointIndex).T_alt, _
                                           myDome.Points.MapPoints.Item(myDome.Points.MapPointIndex).T_az, True)
            End If
        End If

    End Sub

    Private Sub Button_SlaveScope_To_Point_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_SlaveScope_To_Point.Click
        Call SleveScope()
    End Sub

    Private Sub SlaveDome()
        If myDome.card Is Nothing Then Exit Sub
        If myDome.Points.MapPointIndex = -1 Then Exit Sub

        myDome.DomeGoToAz = myDome.Points.MapPoints.Item(myDome.Points.MapPointIndex).D_az
        ' The old target is set one unit away from the new one, so the two differ when the action
        ' is queued.
        myDome.DomeGoToAzOld = myDome.DomeGoToAz + 1

        myDome.DomeAction = CardIo.TAction.DomeGoToAzPosition
        myDome.SaveStartMovePosition()
    End Sub

    Private Sub Button_Sleve_Dome_To_Point_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Sleve_Dome_To_Point.Click
        Call SlaveDome()
    End Sub

    Private Sub Button_Save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Save.Click
        Dim sFilePath As String = My.Settings.Def_MapPoint_FileName
        myDome.Points.Save(sFilePath)
    End Sub
    Private Sub Button_Save_As_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Save_As.Click
        Dim sFilePath As String = My.Settings.Def_MapPoint_FileName

        ' The dialog opens in the folder of the current points file.
        SaveFileDialog1.InitialDirectory = Microsoft.VisualBasic.FileIO.FileSystem.GetParentPath(sFilePath)
        SaveFileDialog1.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            sFilePath = SaveFileDialog1.FileName
            myDome.Points.Save(sFilePath)
            ' The chosen path becomes the default used by Save, by the form's close handler and by
            ' the file name label.
            My.Settings.Def_MapPoint_FileName = sFilePath
            My.Settings.Save()
        End If
    End Sub
    Private Sub Button_Load_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Load.Click
        myDome.Map_Point_LoadPoints()
        Call DisplayMapPointCoordinate(myDome.Points.MapPointIndex)

        Me.Label_MapPointFileName.Text = My.Settings.Def_MapPoint_FileName
        Call setGraph()
    End Sub
    Private Sub Button_Close_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

    Private Sub Button_MapPoint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_MapPoint.Click
        If myDome.Points.MapPointIndex > -1 Then
            ' The point is edited as a local variable and written back at the same index below.
            Dim mp As DomeMapPoint_Org.Point = myDome.Points.MapPoints.Item(myDome.Points.MapPointIndex)
            mp.status = DomeMapPoint_Org.TPointStatus.st_ManualMapped
            mp.D_az = myDome.DomeAz
            ' Only Checked counts as flipped here, so Indeterminate stores Normal.
            mp.PierFlip = (Me.Current_ScopePierFlip.CheckState = CheckState.Checked)
            myDome.Points.MapPoints.Item(myDome.Points.MapPointIndex) = mp
            Call MapPointIndex_Change(0)
            ' The redraw shows the new manual-mapped status as a different symbol colour.
            Call setGraph()
            myDome.Points.MapPointsRelaseMemory()
            myDome.Points.MapPointInitMesh(myDome.Points.NumberOfPoints_Normal, _
                                           myDome.Points.NumberOfPoints_Oposite)
            myDome.Points.TransferToDll()

            myDome.Points.MapPointsChanged = True
        End If
    End Sub

    Private Sub Button_Point_Delete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Point_Delete.Click
        If myDome.Points.MapPointIndex > -1 Then
            myDome.Points.delete(myDome.Points.MapPointIndex)

            List_Mesh.Remove(List_Mesh(myDome.Points.MapPointIndex))

            Call setGraph()

            ' After the deletion the last remaining point is selected, or -1 when the list is
            ' empty.
            myDome.Points.MapPointIndex = myDome.Points.NumberOfPoints - 1
            Call DisplayMapPointCoordinate(myDome.Points.MapPointIndex)

            myDome.Points.MapPointsRelaseMemory()
            myDome.Points.MapPointInitMesh(myDome.Points.NumberOfPoints_Normal, _
                                           myDome.Points.NumberOfPoints_Oposite)
            myDome.Points.TransferToDll()

        End If
    End Sub

    Private Sub Button_Point_Add_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Point_Add.Click
        If Not myDome.m_scope Is Nothing Then
            If myDome.m_scope.ScopeConnected Then
                ' The telescope altitude is passed twice, serving as both the telescope and the
                ' dome altitude of the new point.
                myDome.Points.add(myDome.m_scope.SideOfPier, _
                                      myDome.m_scope.Az, _
                                      myDome.m_scope.Alt, _
                                      myDome.DomeAz, _
                                      myDome.m_scope.Alt, _
                                      DomeMapPoint_Org.TPointStatus.st_ManualMapped)

                myDome.Points.MapPointIndex = myDome.Points.NumberOfPoints - 1
                Call DisplayMapPointCoordinate(myDome.Points.MapPointIndex)

                Call setGraph()

                myDome.Points.MapPointsRelaseMemory()
                myDome.Points.MapPointInitMesh(myDome.Points.NumberOfPoints_Normal, _
                                           myDome.Points.NumberOfPoints_Oposite)
                myDome.Points.TransferToDll()

            End If
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Dim DomeMapPoint As New ZedGraph.PointPair
        Dim TelMapPoint As New ZedGraph.PointPair

        List_CurrentDomePosition.Clear()
        List_TelescopePosition.Clear()

        ' Without a connected telescope the dome marker sits at altitude 45; below, it moves to
        ' the telescope altitude.
        DomeMapPoint.Y = 45  'this point is only to show indication of dome head point
        DomeMapPoint.X = myDome.DomeAz

        If Not myDome.m_scope Is Nothing Then
            If myDome.m_scope.ScopeConnected Then
                TelMapPoint.X = myDome.m_scope.Az
                TelMapPoint.Y = myDome.m_scope.Alt
                TelMapPoint.Tag = "Telescope | Az=" & FmtSexa(myDome.m_scope.Az, False) & " Alt=" & FmtSexa(myDome.m_scope.Alt, False)
                List_TelescopePosition.Add(TelMapPoint)

                DomeMapPoint.Y = myDome.m_scope.Alt

                ' Each tick overwrites T_Alt, T_Az and Current_ScopePierFlip while connected, so
                ' Calculate uses the live telescope position.
                Call Get_Current_Scope_Position()


            End If
        End If

        DomeMapPoint.Tag = "Dome | Az=" & FmtSexa(myDome.DomeAz, False)
        List_CurrentDomePosition.Add(DomeMapPoint)

        zgc.Refresh()
    End Sub
    Public Sub Get_Current_Scope_Position()
        If Not myDome.m_scope Is Nothing Then
            If myDome.m_scope.ScopeConnected Then
                Me.T_Alt.Text = myDome.m_scope.Alt
                Me.T_Az.Text = myDome.m_scope.Az
                ' Any side of pier other than west, east or unknown alike, leaves the box
                ' unchecked.
                If myDome.m_scope.SideOfPier = ASCOM.Interface.PierSide.pierWest Then
                    Me.Current_ScopePierFlip.CheckState = CheckState.Checked
                Else
                    Me.Current_ScopePierFlip.CheckState = CheckState.Unchecked
                End If

            End If
        End If


    End Sub
    Private Sub Button_Get_Current_Scope_Position_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Get_Current_Scope_Position.Click
        Call Get_Current_Scope_Position()

    End Sub

    Private Sub RadioButton_Scope_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton_Scope.CheckedChanged
        Call setGraph()
    End Sub


    Private Sub Button_Clear_Mesh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Clear_Mesh.Click
        List_Mesh.Clear()
        myDome.Points.MapPoints.Clear()
        SelectedPointIndex = -1 'mark as not selected
        myDome.Points.MapPointsChanged = True
        ' The mesh is emptied too, and the selection goes with the points.
        myDome.Points.MapPointsRelaseMemory()
        ' With no points left, MapPointIndex_Change(0) moves any index to -1. Math.Min(0, -1)
        ' gives -1.
        Call MapPointIndex_Change(0)
    End Sub

    Private Sub zgc_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles zgc.MouseDoubleClick
        If Not myDome.m_scope Is Nothing Then
            If myDome.m_scope.ScopeConnected Then
                Dim p As New PointF(CSng(e.X), CSng(e.Y))
                Dim pane As GraphPane = sender.MasterPane.FindChartRect(p)

                If Not pane Is Nothing Then
                    ' Convert the mouse location to ACTUAL values
                    Dim x, y As Double
                    pane.ReverseTransform(p, x, y)

                    ' The axis values are sent as telescope azimuth and altitude in both chart
                    ' modes, including when the chart shows dome coordinates.
                    myDome.m_scope.SlewToAltAz(y, x, True)
                End If
            End If
        End If
    End Sub
End Class
