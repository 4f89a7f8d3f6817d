''' <summary>
''' Keeps a list of dome map points, each pairing a telescope azimuth/altitude with a dome
''' azimuth/altitude, a status and a pier side, and mirrors that list into a DomeMapPoint_Dll object
''' that CalculatePosition queries. Points come from a semicolon-separated text file through Load,
''' from one of three generators, or from add and delete. Counts of normal and flipped points are
''' kept alongside the list. The DLL only sees the list after MapPointsRelaseMemory, then
''' MapPointInitMesh with the two counts, then TransferToDll have run in that order; Load does this
''' itself, while the generators and add/delete do not. Save writes the list back only while
''' MapPointsChanged is set.
''' </summary>
Public Class Class_DomeMapPoints

    ''' <summary>
    ''' The object fed by TransferToDll and queried by CalculatePosition; MapPointsRelaseMemory and
    ''' MapPointInitMesh reset and size it before points are sent.
    ''' </summary>
    Dim DomeMapPointsDLL As New DomeMapPoint_Org.DomeMapPoint_Dll

    Private m_MapPointsChanged As Boolean = False 'have any mapppoint settings changed

    Public MapPoints As New List(Of DomeMapPoint_Org.Point)
    Public T1 As DomeMapPoint_Org.Point
    Public T2 As DomeMapPoint_Org.Point
    Public T3 As DomeMapPoint_Org.Point

    Public Property MapPointsChanged() As Boolean
        Get
            Return m_MapPointsChanged
        End Get
        Set(ByVal Value As Boolean)
            m_MapPointsChanged = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds one point from the arguments and counts it on its pier side, so the two side counters
    ''' add up to MapPoints.Count once they have been reset to 0; the DLL is not updated here.
    ''' </summary>
    Public Sub add(ByVal ScopePierFlip As Boolean, ByVal TAz As Double, ByVal TAlt As Double, ByVal DAz As Double, ByVal DAlt As Double, ByVal PointStatus As DomeMapPoint_Org.TPointStatus)
        Dim MP As New DomeMapPoint_Org.Point

        MP.T_az = TAz
        MP.T_alt = TAlt
        MP.PierFlip = ScopePierFlip
        MP.D_az = DAz
        MP.D_alt = DAlt
        MP.status = PointStatus

        If MP.PierFlip Then
            m_NumberOfPoints_Oposite += 1
        Else
            m_NumberOfPoints_Normal += 1
        End If

        MapPoints.Add(MP)

        MP = Nothing
        MapPointsChanged = True
    End Sub

    ''' <summary>
    ''' Looks up the point at the given position, decrements the counter of its pier side and
    ''' removes it from the list; an index outside the list raises from List.Item before any counter
    ''' changes.
    ''' </summary>
    Public Sub delete(ByVal index As Object)

        Dim mp As DomeMapPoint_Org.Point = MapPoints.Item(index)

        If mp.PierFlip Then
            m_NumberOfPoints_Oposite -= 1
        Else
            m_NumberOfPoints_Normal -= 1
        End If

        MapPoints.Remove(mp)
        MapPointsChanged = True

    End Sub

    Public Sub MapPointsRelaseMemory()
        ' Load calls this before MapPointInitMesh so the mesh is rebuilt from the new counts.
        DomeMapPointsDLL.exit()
    End Sub

    ''' <summary>
    ''' Both counts stay -1 until Load or a generator resets them to 0.
    ''' </summary>
    Dim m_NumberOfPoints_Normal As Long = -1
    Dim m_NumberOfPoints_Oposite As Long = -1
    Public ReadOnly Property NumberOfPoints() As Long
        Get
            ' Counts the list directly, so unlike the per-side counters it is never -1.
            Return MapPoints.Count
        End Get
    End Property
    Public ReadOnly Property NumberOfPoints_Normal() As Long
        Get
            Return m_NumberOfPoints_Normal
        End Get
    End Property
    Public ReadOnly Property NumberOfPoints_Oposite() As Long
        Get
            Return m_NumberOfPoints_Oposite
        End Get
    End Property

    Dim m_MapPointIndex As Long = -1
    Public Property MapPointIndex() As Long
        Get
            Return m_MapPointIndex
        End Get
        Set(ByVal Value As Long)
            m_MapPointIndex = Value
        End Set
    End Property

    Public Sub MapPointInitMesh(ByVal NumberOfPoints_Normal As Long, ByVal NumberOfPoints_Oposite As Long)

        ' Skips the init while either count is still the -1 sentinel, leaving the DLL unsized.
        If NumberOfPoints_Normal < 0 Or NumberOfPoints_Oposite < 0 Then Exit Sub

        DomeMapPointsDLL.init(NumberOfPoints_Normal, NumberOfPoints_Oposite)

    End Sub

    'convert number values -180.57576;
    Private Function ConvertNumber(ByVal s As String) As Double
        ' Expects fields in the fixed layout FN writes. The culture separator is turned into '.',
        ' then the text is rebuilt around the culture separator from five integer digits (six with
        ' a leading sign) and the first four decimals, so CDbl parses it in the current culture.
        ' '00123.45678' gives 123.4567 and '-00180.57576' gives -180.5757; the fifth decimal is
        ' dropped. An empty field gives 0.
        If s = "" Then Return 0.0
        Dim DecimalSeparator As String = My.Application.Culture.NumberFormat.CurrencyDecimalSeparator

        Dim value As Double
        s = s.Replace(DecimalSeparator, ".")

        If IsNumeric(s.Chars(0)) Then
            s = s.Substring(0, 5) & DecimalSeparator & s.Substring(6, 4)
        Else
            s = s.Substring(0, 6) & DecimalSeparator & s.Substring(7, 4)
        End If

        value = CDbl(s)

        Return value

    End Function

    'remove next number from the string number1(double);number2 ....
    Public Function ReadNextNumber(ByRef s As String) As String

        ' Returns the text before the first ';' and drops that ';' plus the next character,
        ' matching the '; ' delimiter Save writes. A last field with no ';' is returned whole and
        ' s becomes empty, so any further call returns ''.
        Dim pos As Integer = s.IndexOf(";")

        If pos <> -1 Then
            ReadNextNumber = s.Substring(0, pos)
            s = s.Substring(pos + 2, Len(s) - pos - 2)
        Else
            ReadNextNumber = s
            s = ""
        End If



    End Function


    Public Function Load(ByRef MapPointsFileName) As Integer


        Dim point_status As Double
        Dim point_index As Integer = 0
        Dim T_az As Double
        Dim T_alt As Double
        Dim D_az As Double
        Dim D_alt As Double
        Dim PierFlip As Double


        ' A missing path falls back to the one Log.GetLogFileName builds for MapPoints.txt;
        ' because the parameter is ByRef, the caller's variable receives that path.
        If Not My.Computer.FileSystem.FileExists(MapPointsFileName) Then
            MapPointsFileName = Log.GetLogFileName(MapPointsFileName, "MapPoints.txt")
        End If


        'Open mappoints file for reading
        If Not My.Computer.FileSystem.FileExists(MapPointsFileName) Then
            ' With no file, the current list, counters and DLL are left as they were.
            Exit Function
        End If

        Dim sr As IO.StreamReader

        ' Clearing and zeroing here replaces the -1 sentinels, so the counters match the loaded
        ' points from now on.
        MapPoints.Clear()
        m_NumberOfPoints_Normal = 0
        m_NumberOfPoints_Oposite = 0

        sr = My.Computer.FileSystem.OpenTextFileReader(MapPointsFileName)
        Try
            Dim s As String, p As DomeMapPoint_Org.Point
            While Not sr.EndOfStream
                s = sr.ReadLine

                ' Each line holds seven fields in the order Save writes them; the leading sequence
                ' number goes only into point_index, and the point keeps the other six.
                point_index = ConvertNumber(ReadNextNumber(s))
                T_az = ConvertNumber(ReadNextNumber(s))
                T_alt = ConvertNumber(ReadNextNumber(s))
                D_az = ConvertNumber(ReadNextNumber(s))
                D_alt = ConvertNumber(ReadNextNumber(s))
                point_status = ConvertNumber(ReadNextNumber(s))
                PierFlip = ConvertNumber(ReadNextNumber(s))


                p = New DomeMapPoint_Org.Point


                p.T_az = T_az
                p.T_alt = T_alt
                ' Any nonzero pier field counts as flipped, so a saved 1.0 comes back as True.
                If PierFlip = 0.0 Then
                    p.PierFlip = False
                    m_NumberOfPoints_Normal += 1
                Else
                    p.PierFlip = True
                    m_NumberOfPoints_Oposite += 1
                End If
                p.D_az = D_az
                p.D_alt = D_alt
                p.status = point_status
                MapPoints.Add(p)
                p = Nothing

            End While
        Finally
            ' The reader is closed even if a line fails to parse; the exception then propagates
            ' and the DLL steps below do not run.
            sr.Dispose()
        End Try

        ' The mesh is sized with the per-side counts gathered above, so it can only be initialised
        ' after the whole file has been read, and only then filled.
        MapPointsRelaseMemory()
        'init the map mesh before we start adding data to the dll
        MapPointInitMesh(NumberOfPoints_Normal, NumberOfPoints_Oposite)
        TransferToDll()

        ' The list now matches the file, so Save skips writing until something changes it.
        MapPointsChanged = False

    End Function

    Private Function FN(ByVal n As Double) As String
        ' Pads to five integer and five decimal digits with the culture separator; 12.5 gives
        ' '00012.50000'. ConvertNumber relies on this layout.
        FN = Format(n, "00000.00000")
    End Function

    Public Sub Save(ByRef MapPointsFileName As String)

        ' Writes nothing unless the list changed since the last Load or Save. Cancelling the
        ' prompt also writes nothing and leaves MapPointsChanged set.
        If Not MapPointsChanged Then Exit Sub

        ' Unlike Load, the path is always resolved through Log.GetLogFileName, and the caller's
        ' variable receives the result.
        MapPointsFileName = Log.GetLogFileName(MapPointsFileName, "MapPoints.txt")

        If MsgBox("Save mappoints list to file: " & MapPointsFileName & "?", MsgBoxStyle.OkCancel, "Save MapPoints") <> MsgBoxResult.Ok Then Exit Sub

        Dim index As Double = 0
        Dim s As String = ""
        Dim DelimeterChar As String = "; "
        Dim p As DomeMapPoint_Org.Point

        If My.Computer.FileSystem.FileExists(MapPointsFileName) Then
            ' The old file is deleted because each line below is appended with WriteAllText(...,
            ' True), which would otherwise extend it.
            My.Computer.FileSystem.DeleteFile(MapPointsFileName)
        End If

        'save all mappoints

        For Each p In MapPoints
            'add all the values to the string
            s = FN(index) & DelimeterChar & FN(p.T_az) & DelimeterChar & FN(p.T_alt) & DelimeterChar & FN(p.D_az) & DelimeterChar & FN(p.D_alt) & DelimeterChar & FN(p.status) & DelimeterChar
            ' Each line holds the sequence number, telescope az/alt, dome az/alt, status and then
            ' the pier side as 1 or 0, each passed through FN and separated by '; ', which is what
            ' Load and ReadNextNumber expect.
            If p.PierFlip Then
                s = s & FN(1.0)
            Else
                s = s & FN(0.0)
            End If
            s = s & vbNewLine
            My.Computer.FileSystem.WriteAllText(MapPointsFileName, s, True, System.Text.Encoding.UTF8)
            index += 1.0
        Next

        MapPointsChanged = False

    End Sub

    Public Sub TransferToDll()
        For Each p In MapPoints
            ' Points go over in list order; the status is not passed to the DLL.
            DomeMapPointsDLL.addPoint(p.PierFlip, p.T_az, p.T_alt, p.D_az, p.D_alt)
        Next
    End Sub

    Public Function GenerateDomeMapPoints_Random() As Integer

        ' Adds 73 × 18 = 1314 points. The loops over 0..360 and 0..85 in steps of 5 only set how
        ' many points there are; each point gets a random azimuth in [0,360) and altitude in
        ' [0,90), the same values for telescope and dome, and the normal pier side. Returns the
        ' number added.
        GenerateDomeMapPoints_Random = 0
        Dim PierFlip As Boolean = False
        MapPoints.Clear()
        m_NumberOfPoints_Normal = 0
        m_NumberOfPoints_Oposite = 0
        Dim dome_az As Double
        Dim dome_alt As Double

        ' Reseeds from the system timer, so each run gives a different set.
        Randomize()

        Dim _az As Integer = 0

        Do While (_az <= 360)
            Dim _alt As Integer = 0
            Do While (_alt <= 85)
                dome_az = 360 * (Rnd())
                dome_alt = 90 * (Rnd())
                add(PierFlip, dome_az, dome_alt, dome_az, dome_alt, DomeMapPoint_Org.TPointStatus.st_Genrated)
                GenerateDomeMapPoints_Random += 1
                _alt += 5
            Loop
            _az += 5

        Loop
        MapPointsChanged = True

    End Function

    Public Function GenerateDomeMapPoints_Flat(ByVal GridAz As Integer, ByVal GridAlt As Integer) As Integer

        ' Builds a grid where the dome position equals the telescope position, and both loop ends
        ' are included. GridAz 90 with GridAlt 30 gives azimuths 0, 90, 180, 270, 360 and
        ' altitudes 0, 30, 60, 90, which is 20 points; the 8 with an azimuth above 180 are counted
        ' as flipped. Returns the point count.
        GenerateDomeMapPoints_Flat = 0
        MapPoints.Clear()
        m_NumberOfPoints_Normal = 0
        m_NumberOfPoints_Oposite = 0

        Dim _az As Integer
        For _az = 0 To 360 Step GridAz

            Dim _alt As Integer
            Dim dome_az As Double = _az
            Dim dome_alt As Double
            For _alt = 0 To 90 Step GridAlt
                dome_alt = _alt


                Dim PierFlipCorrection As Boolean
                PierFlipCorrection = dome_az > 180.0 ' if azimut > 180 then we must include that the telescope is flip

                add(PierFlipCorrection, dome_az, dome_alt, dome_az, dome_alt, DomeMapPoint_Org.TPointStatus.st_Genrated)

                GenerateDomeMapPoints_Flat += 1
            Next
        Next

        MapPointsChanged = True
    End Function

    Public Function GenerateDomeMapPoints_Dome(ByVal GridAz As Double, ByVal GridAlt As Double) As Integer

        ' Uses the same inclusive grid as the flat generator but with Double steps. Each dome
        ' azimuth is myDome.TelescopeToDomePosition converted from radians to degrees, and the
        ' dome altitude is the telescope altitude. Returns the point count.
        GenerateDomeMapPoints_Dome = 0
        MapPoints.Clear()
        m_NumberOfPoints_Normal = 0
        m_NumberOfPoints_Oposite = 0

        Dim curr_tele_az As Double
        Dim curr_tele_alt As Double
        Dim curr_dome_az As Double
        Dim OldMapSetting As Boolean = My.Settings.Def_MapPoint_UseMapPoint

        ' The setting is switched off for the loop and restored after it, and the points are
        ' stored as st_StandardProcMaping points.
        My.Settings.Def_MapPoint_UseMapPoint = False 'must forced to show that the point is calibration point

        Dim _az As Double
        For _az = 0.0 To 360.0 Step GridAz

            Dim _alt As Double
            curr_tele_az = _az

            'calculate the azimut for the dome desired point
            For _alt = 0.0 To 90.0 Step GridAlt
                curr_tele_alt = _alt

                curr_dome_az = Astro32.raddeg(myDome.TelescopeToDomePosition(curr_tele_alt, curr_tele_az)) 'preset new coordinates initial value used for mapping
                ' Wraps once, so -30 becomes 330.
                If curr_dome_az < 0.0 Then curr_dome_az += 360.0

                Dim PierFlipCorrection As Boolean
                PierFlipCorrection = curr_tele_az > 180.0 ' if azimut > 180 then we must include that the telescope is flip

                add(PierFlipCorrection, curr_tele_az, curr_tele_alt, curr_dome_az, curr_tele_alt, DomeMapPoint_Org.TPointStatus.st_StandardProcMaping)
                GenerateDomeMapPoints_Dome += 1
            Next

        Next

        My.Settings.Def_MapPoint_UseMapPoint = OldMapSetting
        MapPointsChanged = True
    End Function

    Public Function CalculatePosition(ByVal ScopePierFlip As Boolean, ByVal T_az As Double, ByVal T_alt As Double, ByVal accuracy As Double, ByVal radius As Double, ByRef D_az As Double, ByRef D_Alt As Double) As DomeMapPoint_Org.Point
        ' Asks the DLL for the dome position at a telescope position. A D_az of -1 on the flipped
        ' side is treated as no result and retried on the normal side. D_az and D_Alt receive the
        ' answer, and T1–T3 the three points the DLL reports afterwards. Any error jumps to L0,
        ' which sets D_az to -1 and returns p as it stood, so callers test D_az = -1 for failure.
        On Error GoTo L0
        Dim p As DomeMapPoint_Org.Point
        p = DomeMapPointsDLL.calculate(ScopePierFlip, T_az, T_alt, accuracy, radius)
        If p.D_az = -1 And ScopePierFlip = True Then
            p = DomeMapPointsDLL.calculate(False, T_az, T_alt, accuracy, radius)
        End If
        D_Alt = p.D_alt
        D_az = p.D_az
        T1 = DomeMapPointsDLL.get_T1()
        T2 = DomeMapPointsDLL.get_T2()
        T3 = DomeMapPointsDLL.get_T3()

        Return p
L0:
        D_az = -1
        Return p
    End Function

End Class
