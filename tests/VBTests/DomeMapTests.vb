Imports ASCOM.SolraVex

''' <summary>The map point editor: a map file loaded, a point added and the dome position worked out from the map.</summary>
Public Class DomeMapTests

    <Fact>
    Public Sub MapFileLoadedPointAddedAndDomePositionFromTheMap()
        Disconnect()
        ' Four points, number; scope az; scope alt; dome az; dome alt; status; pier flip, where the dome
        ' stands 20 degrees beside the scope.
        Dim MapFile As String = WriteFile("MapPoints.txt",
            "00000.00000; 00000.00000; 00000.00000; 00020.00000; 00000.00000; 00002.00000; 00000.00000",
            "00001.00000; 00180.00000; 00000.00000; 00200.00000; 00000.00000; 00002.00000; 00000.00000",
            "00002.00000; 00000.00000; 00090.00000; 00020.00000; 00090.00000; 00002.00000; 00000.00000",
            "00003.00000; 00180.00000; 00090.00000; 00200.00000; 00090.00000; 00002.00000; 00000.00000")
        Dim Mount As New Hub.Telescope
        Mount.SlewToAltAz(60, 30)
        Dim Kept As New Dictionary(Of String, Object)
        UI(Sub()
               For Each k As String In {"Def_Telescope_Type", "Def_MapPoint_FileName", "Def_MapPoint_UseMapPoint", "Def_Max_Derotate_Angle"}
                   Kept(k) = Settings(k)
               Next
               ' No derotate limit, so the turns earlier tests left counted stop no move.
               Settings.Def_Max_Derotate_Angle = 0
               Settings.Def_Telescope_Type = "ASCOM"
               Settings.Def_MapPoint_FileName = MapFile
           End Sub)
        Connect()
        Try
            UI(Sub()
                   Dim Main As MiveViaMain = myDome.MiveViaMainForm
                   Main.ButtonTelescopeConnect.PerformClick()
                   Main.Button_DomeMap.PerformClick()
                   Dim Map As DomeMap = myDome.F_DomeMap
                   Assert.Equal(4, myDome.Points.NumberOfPoints)
                   ' The scope at az 60, alt 30 lies between the points.
                   Map.Button_Get_Current_Scope_Position.PerformClick()
                   Map.Calculate.PerformClick()
                   Assert.Equal(80.0, CDbl(Map.D_Az.Text), 3)

                   Dome.SlewToAzimuth(100)
                   Map.Button_Point_Add.PerformClick()
                   Assert.Equal(5, myDome.Points.NumberOfPoints)
                   Map.Calculate.PerformClick()
                   Assert.InRange(CDbl(Map.D_Az.Text), 99.0, 101.0)

                   ' Slaved with the map in use, the dome goes where the map says, not to the scope's az.
                   Settings.Def_MapPoint_UseMapPoint = True
                   ' The main window shows the map mode; switching it parks the dome.
                   Main.CheckBox_Map_Standard.Checked = True
                   WaitFor(Function() Main.ButtonSyncScope.Enabled)
                   Main.ButtonSyncScope.PerformClick()
                   WaitFor(Function() Not Dome.Slewing AndAlso Math.Abs(Dome.Azimuth - CDbl(Map.D_Az.Text)) <= 1)
                   Assert.Equal("Map", myDome.MapPointsIndicator)

                   ' Cleared with a point selected: nothing is left to work out from, select, delete or slave to.
                   Map.MapPointIndexNumber.Text = "1"
                   Map.Button_Clear_Mesh.PerformClick()
                   Map.Calculate.PerformClick()
                   Assert.Equal(-1.0, CDbl(Map.D_Az.Text))
                   Map.Button_Point_Delete.PerformClick()
                   Map.Button_Point_Next.PerformClick()
                   Map.Button_Sleve_Dome_To_Point.PerformClick()
                   Assert.Equal(-1, myDome.Points.MapPointIndex)
                   ' An empty box keeps its setting, and the editor still closes.
                   Dim Accuracy As Double = Settings.Def_MapPoint_Accuracy
                   Map.Acuracy.Text = ""
                   Map.Close()
                   Assert.Null(myDome.F_DomeMap)
                   Assert.Equal(Accuracy, Settings.Def_MapPoint_Accuracy)
               End Sub)
            ' Closing the editor offers to save the changed points.
            Assert.Equal(1, Messages.RemoveAll(Function(m) m.StartsWith("Save MapPoints")))
            Assert.Empty(Messages)
        Finally
            Disconnect()
            UI(Sub()
                   If myDome.F_DomeMap IsNot Nothing Then myDome.F_DomeMap.Close()
                   For Each k As KeyValuePair(Of String, Object) In Kept
                       Settings(k.Key) = k.Value
                   Next
               End Sub)
        End Try
    End Sub

End Class
