' Wraps one telescope backend behind a single late-bound Scope object: an ASCOM driver created
' from the "Hub.Telescope" ProgID, TheSky6 or TheSkyX scripting objects, or a
' Telescope_File_System status reader. Every property and command branches on the ScopeType
' string, because each backend names its members differently. The constructor or NewScope picks
' the backend, and Connect must then be set so that ScopeIsConnected becomes True, since the
' position getters read that cached flag and return 0 while it is False. Pier side and sky part
' are worked out from position and user settings, and park state and status text also read shared
' state on myDome.
Option Explicit On

Imports Microsoft
Imports System.Linq
Imports TheSky6Library
Imports THESKYXADAPTORLib

Public Class Class_Telescope
    '
    ' Instance of an external Object
    '
    Dim Scope As Object = Nothing

    '
    ' Instance of an external Object
    '
    Dim TheSky6ObjectInfo As Object = Nothing

    ''' <summary>
    ''' Backend selector; the same string is tested by every Select Case below, so a value that
    ''' matches no case makes getters fall through to their defaults and commands do nothing.
    ''' </summary>
    Dim ScopeType As String = ""
    ''' <summary>
    ''' Cached park result; AtPark and Park update it, and several AtPark branches return it
    ''' unchanged, so it can hold the outcome of an earlier call.
    ''' </summary>
    Dim ScopeAtPark As Boolean
    ''' <summary>
    ''' Cached connection flag, refreshed only by the Connect getter or setter (and cleared by
    ''' Dispose or a TheSky6 park); Ra, Dec, Alt, Az and Focus trust it instead of asking the
    ''' backend each time.
    ''' </summary>
    Dim ScopeIsConnected As Boolean = False
    Private Scope_StatusTxt As String
    Private Scope_StatusOldTxt As String
    '
    ' ascom Can_Get_SideOfPier
    '
    Private m_can_Get_PierSide As Boolean = False

    '
    ' ascom ScopeHourAngle
    '
    Protected m_Ha As Double = 0.0

    '
    ' ascom ScopeDeclination
    '
    Protected m_Dec As Double = 0.0

    ''' <summary>
    ''' Sky quadrants; PartOfTheSky fills them from azimuth and PartOfTheSky_ASCOM from hour angle,
    ''' and m_SideOfPier maps them to a pier side.
    ''' </summary>
    Public Enum PartsOfTheSky As Byte
        PartUnknown = 0
        PartA = 1
        PartB = 2
        PartC = 3
        PartD = 4
    End Enum

    ''' <summary>
    ''' Focuser moves; only the TheSky6 and TheSkyX branches of Focus act on them.
    ''' </summary>
    Enum FocusControl As Integer
        SlowIn = 1
        SlowOut = 2
        FastIn = 3
        FastOut = 4
    End Enum

    ''' <summary>
    ''' Creates the backend chosen by ScType; the error handler means a failed creation leaves Scope
    ''' and TheSky6ObjectInfo as Nothing instead of throwing, and Connect can later rebuild them.
    ''' </summary>
    Public Sub New(ByVal ScType As String)
        ScopeType = ScType
        On Error GoTo L0
        ' Only the TheSky backends also get an object-information instance; the getTheSky...
        ' properties return their default text whenever it is Nothing.
        Select Case ScType
            Case "ASCOM"
                Scope = GetObject("", "Hub.Telescope")
                TheSky6ObjectInfo = Nothing
            Case "TheSky6"
                Scope = New TheSky6Library.TheSkyRASCOMTeleClass
                TheSky6ObjectInfo = New TheSky6Library.ObjectInformationClass
            Case "TheSkyX"
                Scope = New THESKYXADAPTORLib.RASCOMTeleClass
                TheSky6ObjectInfo = New THESKYXADAPTORLib.ObjectInformation6Class
            Case "no Scope"
                Scope = Nothing
                TheSky6ObjectInfo = Nothing
            Case "FileSystem"
                Scope = New Telescope_File_System(My.Settings.Def_TelescopeStatusFileName)
                TheSky6ObjectInfo = Nothing
        End Select
        Exit Sub

' Reached on any creation error; ScopeType keeps the requested value even though no backend
' exists.
L0:         Scope = Nothing
        TheSky6ObjectInfo = Nothing
    End Sub

    ''' <summary>
    ''' Same choice as the constructor but without an error handler, so a failing creation throws to
    ''' the caller; the Connect setter catches that.
    ''' </summary>
    Public Sub NewScope(ByVal ScType As String)
        ScopeType = ScType
        Select Case ScType
            Case "ASCOM"
                Scope = GetObject("", "Hub.Telescope")
                TheSky6ObjectInfo = Nothing
            Case "TheSky6"
                Scope = New TheSky6Library.TheSkyRASCOMTeleClass
                TheSky6ObjectInfo = New TheSky6Library.ObjectInformationClass
            Case "TheSkyX"
                Scope = New THESKYXADAPTORLib.RASCOMTeleClass
                TheSky6ObjectInfo = New THESKYXADAPTORLib.ObjectInformation6Class
            Case "no Scope"
                Scope = Nothing
                TheSky6ObjectInfo = Nothing
            Case "FileSystem"
                Scope = New Telescope_File_System(My.Settings.Def_TelescopeStatusFileName)
                TheSky6ObjectInfo = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Drops both COM references and clears the cached connected and parked flags; ScopeType is
    ''' kept, and the Connect setter recreates Scope through NewScope when it finds it Nothing.
    ''' </summary>
    Public Sub Dispose()
        ScopeIsConnected = False
        ScopeAtPark = False
        TheSky6ObjectInfo = Nothing
        Scope = Nothing
    End Sub

    ''' <summary>
    ''' Only the ASCOM driver has a setup dialog; the other backends ignore the call.
    ''' </summary>
    Sub SetupDialog()
        Select Case ScopeType
            Case "ASCOM"
                Scope.SetupDialog()
            Case "TheSky6"
            Case "TheSkyX"
            Case "FileSystem"
        End Select
    End Sub
    '
    ' Link to the Scope
    '
    Default Property Connect(ByVal ScType As String)
        Get
            ' Any backend error leaves ScopeIsConnected at the False set on the next line, so the
            ' getter reports a disconnected scope instead of throwing.
            On Error Resume Next
            'Scope is Open
            ScopeIsConnected = False
            ' The ScType argument is ignored here; the stored ScopeType decides which member is
            ' read.
            Select Case ScopeType
                Case "ASCOM"
                    ScopeIsConnected = Scope.Connected
                Case "TheSky6"
                    ScopeIsConnected = Scope.IsConnected
                Case "TheSkyX"
                    ScopeIsConnected = Scope.IsConnected
                Case "no scope"
                    ScopeIsConnected = False
                Case "FileSystem"
                    ScopeIsConnected = Scope.Connected
            End Select

            ' The result is also cached in ScopeIsConnected, which is what ScopeConnected and the
            ' position getters read afterwards.
            Return (ScopeIsConnected)
        End Get
        Set(ByVal value)
            ' Any exception while creating or connecting is swallowed, and ScopeIsConnected keeps
            ' whatever value it had before the failing step.
            Try
                ' Connection is attempted only while myDome.card exists; otherwise the setter
                ' changes nothing except the pier-side probe below.
                If myDome.card Is Nothing = False Then
                    ' Rebuilds a backend released by Dispose or a failed construction; ScType then
                    ' also replaces ScopeType.
                    If Scope Is Nothing Then NewScope(ScType)

                    ' Each branch reads the state back after the command, so ScopeIsConnected
                    ' reflects what the backend reports, not the value requested.
                    Select Case ScopeType
                        Case "ASCOM"
                            Scope.Connected = value ' <== Connect to the Telescope 
                            ScopeIsConnected = Scope.Connected
                        Case "TheSky6"
                            If value = True Then
                                Scope.Connect() ' <== Connect to the Telescope 
                            Else
                                Scope.Disconnect()
                            End If
                            ScopeIsConnected = Scope.IsConnected
                        Case "TheSkyX"
                            If value = True Then
                                Scope.Connect() ' <== Connect to the Telescope 
                            Else
                                Scope.Disconnect()
                            End If
                            ScopeIsConnected = Scope.IsConnected
                        Case "FileSystem"
                            Scope.Connected = value ' <== Connect to the Telescope 
                            ScopeIsConnected = Scope.Connected
                    End Select
                End If
            Catch ex As Exception

            End Try
            ' After a successful connection, reading SideOfPier once decides whether it can be
            ' queried later: a throwing read clears m_can_Get_PierSide, and SideOfPier then skips
            ' the backend call and uses the computed side.
            If ScopeIsConnected = True Then
                Try
                    m_can_Get_PierSide = True
                    ' SideOfPier only calls the backend when My.Settings.Def_SideOfPier_Use is
                    ' True, so with that setting off the probe cannot fail and the flag stays
                    ' True.
                    Dim testside As ASCOM.Interface.PierSide = SideOfPier ' <== test it, when I Can Get it
                Catch ex As Exception
                    m_can_Get_PierSide = False
                End Try
            End If
        End Set
    End Property
    ''' <summary>
    ''' Returns the cached flag without contacting the backend; it is current only as of the last
    ''' Connect get or set.
    ''' </summary>
    ReadOnly Property ScopeConnected() As Boolean
        Get
            Return ScopeIsConnected
        End Get
    End Property

    ''' <summary>
    ''' TheSky backends always report True and the file reader False; the ASCOM answer comes from
    ''' the driver.
    ''' </summary>
    ReadOnly Property CanPark() As Boolean
        Get
            Dim HelpVar As Boolean
            Select Case ScopeType
                Case "ASCOM"
                    Return (Scope.CanPark)
                Case "TheSky6"
                    Return (True)
                Case "TheSkyX"
                    Return (True)
                Case "FileSystem"
                    Return (False)
            End Select
            ' Reached for "no Scope" or an unknown ScopeType, returning the Boolean default False.
            Return HelpVar
        End Get
    End Property
    ''' <summary>
    ''' For TheSky backends "can slew" is taken to mean "is connected"; Park checks this before
    ''' slewing to the park position.
    ''' </summary>
    ReadOnly Property CanSlave() As Boolean 'CanSlaveAsync
        Get
            Dim HelpVar As Boolean
            Select Case ScopeType
                Case "ASCOM"
                    Return (Scope.CanSlew)
                Case "TheSky6"
                    Return (Scope.IsConnected)
                Case "TheSkyX"
                    Return (Scope.IsConnected)
                Case "FileSystem"
                    Return (True)
            End Select
            Return HelpVar
        End Get
    End Property
    ''' <summary>
    ''' Only the ASCOM driver supplies its own name; an unknown ScopeType returns an empty string.
    ''' </summary>
    ReadOnly Property name() As String
        Get
            Dim ScopeName As String = ""
            Select Case ScopeType
                Case "ASCOM"
                    ScopeName = Scope.Name
                Case "TheSky6"
                    ScopeName = "TheSky6"
                Case "TheSkyX"
                    ScopeName = "TheSkyX"
                Case "FileSystem"
                    ScopeName = "FileSystem"
            End Select
            Return (ScopeName)
        End Get
    End Property
    '
    ' Looking at the tracking status
    '
    Property Tracking()
        Get
            ' The file-system backend is always reported as tracking; an unknown type reports
            ' False.
            Dim ScopeIsTracking As Boolean = False
            Select Case ScopeType
                Case "ASCOM"
                    ScopeIsTracking = Scope.tracking
                Case "TheSky6"
                    ScopeIsTracking = Scope.IsTracking
                Case "TheSkyX"
                    ScopeIsTracking = Scope.IsTracking
                Case "FileSystem"
                    ScopeIsTracking = True
            End Select
            Return (ScopeIsTracking)
        End Get
        Set(ByVal value)
            ' The file-system backend ignores tracking changes, so setting False there has no
            ' effect on the getter.
            Select Case ScopeType
                Case "ASCOM"
                    Scope.Tracking = value
                Case "TheSky6"
                    Dim iLastSlewSucceeded As Long
                    ' TheSky's SetTracking takes a numeric on/off flag, so the Boolean is turned
                    ' into 1 or 0 first.
                    If value = True Then iLastSlewSucceeded = 1 Else iLastSlewSucceeded = 0
                    Scope.SetTracking(iLastSlewSucceeded, 1, 0, 0)
                Case "TheSkyX"
                    Dim iLastSlewSucceeded As Long
                    If value = True Then iLastSlewSucceeded = 1 Else iLastSlewSucceeded = 0
                    Scope.SetTracking(iLastSlewSucceeded, 1, 0, 0)
                Case "FileSystem"
                    '' Not Implemented
            End Select
        End Set
    End Property
    '
    ' Identify the Scope Type
    '
    Property TelescopeType(ByVal MyType As String) As String
        Get
            ' The getter ignores MyType and returns the stored type.
            Return ScopeType
        End Get
        Set(ByVal value As String)
            ' The setter stores the index argument MyType; the assigned value is not read, and no
            ' backend is recreated, so NewScope or Connect must follow for a change to take
            ' effect.
            ScopeType = MyType
        End Set
    End Property
    '
    ' Looking at the Ra status
    '
    ReadOnly Property Ra() As Double
        Get
            ' Returns 0 when disconnected, on any backend error, or for an unknown type, so 0
            ' cannot be told apart from a real reading of 0 hours.
            On Error GoTo L0
            If ScopeConnected = False Then Return (0)
            Select Case ScopeType
                Case "ASCOM"
                    Return (Scope.RightAscension)
                Case "TheSky6"
                    ' TheSky objects expose position through a refresh call that fills dRa and
                    ' dDec; reading dRa without it would return an older value.
                    Scope.GetRaDec() ' <== Get the Scope Ra and Dec
                    Return (Scope.dRa)
                Case "TheSkyX"
                    Scope.GetRaDec() ' <== Get the Scope Ra and Dec
                    Return (Scope.dRa)
                Case "FileSystem"
                    Return (Scope.Ra)
            End Select
' Also the fall-through target when no Case matches, so every path ends with a number.
L0:             Return (0)
        End Get
    End Property
    '
    ' Looking at the Dec status
    '
    ReadOnly Property Dec() As Double
        Get
            ' Same rules as Ra: 0 when disconnected, on error or for an unknown type, with TheSky
            ' refreshed through GetRaDec before dDec is read.
            On Error GoTo L0
            If ScopeConnected = False Then Return (0)
            Select Case ScopeType
                Case "ASCOM"
                    Return (Scope.Declination)
                Case "TheSky6"
                    Scope.GetRaDec() ' <== Get the Scope Ra and Dec
                    Return (Scope.dDec)
                Case "TheSkyX"
                    Scope.GetRaDec() ' <== Get the Scope Ra and Dec
                    Return (Scope.dDec)
                Case "FileSystem"
                    Return (Scope.Dec)
            End Select
L0:             Return (0)
        End Get
    End Property
    '
    ' Looking at the Alt status
    '
    ReadOnly Property Alt() As Double
        Get
            ' Same pattern for altitude; TheSky's GetAzAlt refreshes dAlt and dAz together, which
            ' Az below also relies on.
            On Error GoTo L0
            If ScopeConnected = False Then Return (0)
            Select Case ScopeType
                Case "ASCOM"
                    Return (Scope.Altitude)
                Case "TheSky6"
                    Scope.GetAzAlt() ' <== Get the Scope Az and Alt
                    Return (Scope.dAlt)
                Case "TheSkyX"
                    Scope.GetAzAlt() ' <== Get the Scope Az and Alt
                    Return (Scope.dAlt)
                Case "FileSystem"
                    Return (Scope.Alt)
            End Select
L0:             Return (0)
        End Get
    End Property
    '
    ' Looking at the Az status
    '
    ReadOnly Property Az() As Double
        Get
            On Error GoTo L0
            If ScopeConnected = False Then Return (0)
            Select Case ScopeType
                Case "ASCOM"
                    Return (Scope.Azimuth)
                Case "TheSky6"
                    Scope.GetAzAlt() ' <== Get the Scope Az and Alt
                    Return (Scope.dAz)
                Case "TheSkyX"
                    Scope.GetAzAlt() ' <== Get the Scope Az and Alt
                    Return (Scope.dAz)
                Case "FileSystem"
                    Return (Scope.Az)
            End Select
L0:             Return (0)
        End Get
    End Property

    '
    ' Looking at the  ascom ScopeHourAngle
    '
    ReadOnly Property HourAngle() As Double
        Get
            ' Works from the dome's stored latitude, scope altitude and azimuth (degrees, turned
            ' into radians by degrad), not from the backend's RA; m_Ha and m_Dec are the output
            ' arguments, and the radian hour angle is returned in hours through radhr.
            aa_hadec(degrad(myDome.SiteLatitude), degrad(myDome.ScopeAlt), degrad(myDome.ScopeAz), m_Ha, m_Dec)
            Return radhr(m_Ha)
        End Get
    End Property

    '
    ' Looking at the  ascom ScopeDeclination
    '
    ReadOnly Property Declination() As Double
        Get
            ' Repeats the same alt-az conversion as HourAngle so each getter stands alone, then
            ' returns the declination part in degrees; it does not read the backend's Dec.
            aa_hadec(degrad(myDome.SiteLatitude), degrad(myDome.ScopeAlt), degrad(myDome.ScopeAz), m_Ha, m_Dec)
            Return raddeg(m_Dec)
        End Get
    End Property
    '
    ' Looking at which part of the sky I can see
    '
    ReadOnly Property PartOfTheSky_ASCOM() As PartsOfTheSky
        Get
            ' Quadrants by hour angle in hours: 0 to under 6 is D, 6 to under 12 is B, -6
            ' exclusive to under 0 is A, -12 exclusive to -6 inclusive is C. For example Ha = 7
            ' gives PartB and Ha = -6 gives PartC.
            Dim Part As PartsOfTheSky = PartsOfTheSky.PartUnknown
            Dim Ha As Double = myDome.m_scope.HourAngle
            If Ha >= 0 And Ha < 6 Then Part = PartsOfTheSky.PartD
            If Ha >= 6 And Ha < 12 Then Part = PartsOfTheSky.PartB
            If Ha < 0 And Ha > -6 Then Part = PartsOfTheSky.PartA
            If Ha <= -6 And Ha > -12 Then Part = PartsOfTheSky.PartC
            ' An hour angle of 12 or more, or -12 or less, matches no test and stays PartUnknown.
            Return Part
        End Get
    End Property
    '
    ' Looking at which part of the sky I can see
    '
    ReadOnly Property PartOfTheSky() As PartsOfTheSky
        Get
            ' Quadrants by azimuth in degrees: 0 to under 90 is C, 90 to under 180 is A, 180 to
            ' under 270 is D, 270 to under 360 is B. For example Az = 120 gives PartA, which
            ' m_SideOfPier maps to the east side by default.
            Dim Part As PartsOfTheSky = PartsOfTheSky.PartUnknown
            Dim Az As Double = myDome.m_scope.Az
            Dim Alt As Double = myDome.m_scope.Alt
            If Az >= 0 And Az < 90 Then Part = PartsOfTheSky.PartC
            If Az >= 90 And Az < 180 Then Part = PartsOfTheSky.PartA
            If Az >= 180 And Az < 270 Then Part = PartsOfTheSky.PartD
            If Az >= 270 And Az < 360 Then Part = PartsOfTheSky.PartB
            ' Azimuths below 0 or at 360 and above match no test and leave PartUnknown, which
            ' m_SideOfPier turns into pierUnknown.
            Return Part
        End Get
    End Property

    ''' <summary>
    ''' No return type is declared, so the label is returned as Object; any value outside A to D
    ''' gives "?".
    ''' </summary>
    ReadOnly Property PartOfTheSky_ToString(ByVal Part As PartsOfTheSky)
        Get
            Select Case Part
                Case Class_Telescope.PartsOfTheSky.PartA
                    Return ("Part A")
                Case Class_Telescope.PartsOfTheSky.PartB
                    Return ("Part B")
                Case Class_Telescope.PartsOfTheSky.PartC
                    Return ("Part C")
                Case Class_Telescope.PartsOfTheSky.PartD
                    Return ("Part D")
                Case Else
                    Return ("?")
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Turns a stored diagram setting into a pier side; only the exact strings "E" and "W" are
    ''' recognised, and anything else yields pierUnknown.
    ''' </summary>
    Public Function m_SideOfPier_Convert(ByVal s As String) As ASCOM.Interface.PierSide
        Select Case s
            Case "E"
                Return ASCOM.Interface.PierSide.pierEast
            Case "W"
                Return ASCOM.Interface.PierSide.pierWest
            Case Else
                Return ASCOM.Interface.PierSide.pierUnknown
        End Select
    End Function
    ' ascom SideOfPier  
    ReadOnly Property m_SideOfPier() As ASCOM.Interface.PierSide
        Get
            '
            ' calculated by diagram
            '
            Dim PartScope As PartsOfTheSky = PartsOfTheSky.PartUnknown
            ' Computed side: quadrants B and D are taken as west of the pier and A and C as east,
            ' so Az = 200 (PartD) gives pierWest.
            PartScope = PartOfTheSky
            m_SideOfPier = ASCOM.Interface.PierSide.pierUnknown
            If PartScope = PartsOfTheSky.PartB Or PartScope = PartsOfTheSky.PartD Then
                m_SideOfPier = ASCOM.Interface.PierSide.pierWest
            End If

            If PartScope = PartsOfTheSky.PartA Or PartScope = PartsOfTheSky.PartC Then
                m_SideOfPier = ASCOM.Interface.PierSide.pierEast
            End If

            ' With the diagram option on, the per-quadrant settings replace the built-in mapping;
            ' PartUnknown matches no case and keeps pierUnknown.
            If My.Settings.Def_SideOfPier_From_Diagram = True Then
                Select Case PartScope
                    Case PartsOfTheSky.PartA
                        m_SideOfPier = m_SideOfPier_Convert(My.Settings.Def_SideOfPier_Diagram_Part_A)
                    Case PartsOfTheSky.PartB
                        m_SideOfPier = m_SideOfPier_Convert(My.Settings.Def_SideOfPier_Diagram_Part_B)
                    Case PartsOfTheSky.PartC
                        m_SideOfPier = m_SideOfPier_Convert(My.Settings.Def_SideOfPier_Diagram_Part_C)
                    Case PartsOfTheSky.PartD
                        m_SideOfPier = m_SideOfPier_Convert(My.Settings.Def_SideOfPier_Diagram_Part_D)
                End Select
            End If
        End Get
    End Property

    '
    ' Checked SideOfPier Status of the Scope
    '
    Function SideOfPier_Invers(ByVal ScopePierSide As ASCOM.Interface.PierSide) As ASCOM.Interface.PierSide
        ' Swaps east and west and keeps unknown unchanged; SideOfPier applies it when the invert
        ' setting is on.
        Select Case ScopePierSide
            Case ASCOM.Interface.PierSide.pierEast
                Return (ASCOM.Interface.PierSide.pierWest)
            Case ASCOM.Interface.PierSide.pierWest
                Return (ASCOM.Interface.PierSide.pierEast)
            Case ASCOM.Interface.PierSide.pierUnknown
                Return (ASCOM.Interface.PierSide.pierUnknown)
        End Select
    End Function

    ' ascom SideOfPier  
    ReadOnly Property SideOfPier() As ASCOM.Interface.PierSide
        Get
            ' The settings are applied in order and each later one overwrites the result: backend
            ' query, then computed side, then diagram, then inversion, and finally the checkbox
            ' fallback.
            SideOfPier = ASCOM.Interface.PierSide.pierUnknown
            '
            ' Get from Scope
            '
            If My.Settings.Def_SideOfPier_Use = True Then
                SideOfPier = ASCOM.Interface.PierSide.pierUnknown
                ' m_can_Get_PierSide is set by the probe in the Connect setter; once a query has
                ' thrown, later reads go straight to the computed side.
                If m_can_Get_PierSide = True Then ' If only one try if already OK
                    Select Case ScopeType
                        Case "ASCOM"
                            SideOfPier = Scope.SideOfPier() ' <== Get the ASCOM  SideOfPier 
                        Case "TheSky6"
                            SideOfPier = Scope.SideOfPier() ' <== Get the ASCOM  SideOfPier
                        Case "TheSkyX"
                            ' TheSkyX is asked through DoCommand with a fixed command number
                            ' instead of a SideOfPier member, and the result is used as a
                            ' PierSide.
                            SideOfPier = Scope.DoCommand(11, "") ' <== Get the ASCOM  Command
                        Case "FileSystem"
                            SideOfPier = Scope.SideOfPier() ' <== Get the ASCOM  SideOfPier 
                    End Select
                    ' A backend that answers unknown is backed up by the computed side, so this
                    ' path gives east or west whenever the sky quadrant is known.
                    If SideOfPier = ASCOM.Interface.PierSide.pierUnknown Then ' <== Get the ASCOM  SideOfPier 
                        SideOfPier = m_SideOfPier ' <== not found by ascom
                    End If
                Else
                    ' try every time, maybe I can get SideOfPier
                    SideOfPier = m_SideOfPier ' <== not found by ascom, get every time -> do this
                End If
            End If

            '
            ' Calculated by diagram
            '
            If My.Settings.Def_SideOfPier_Calculate = True Then
                ' Calculate and From_Diagram both end in m_SideOfPier; the diagram choice itself
                ' is made inside m_SideOfPier.
                SideOfPier = m_SideOfPier
            End If

            If My.Settings.Def_SideOfPier_From_Diagram = True Then
                SideOfPier = m_SideOfPier
            End If
            '
            ' Used inverse pier side
            '
            If My.Settings.Def_SideOfPier_Invers = True Then
                ' Inversion acts on whatever the earlier steps produced, including a value read
                ' from the backend.
                SideOfPier = SideOfPier_Invers(SideOfPier)
            End If
            '
            ' old schema
            '
            If My.Settings.Def_SideOfPier_Use = False And My.Settings.Def_SideOfPier_Calculate = False And My.Settings.Def_SideOfPier_From_Diagram = False Then
                ' Used only when the three source settings are all off, and it runs after the
                ' inversion, so the invert setting has no effect on this path. The main form's
                ' three-state checkbox gives Checked = west, Unchecked = east and Indeterminate =
                ' unknown.
                Select Case myDome.MiveViaMainForm.Scope_Pier_Side.CheckState
                    Case CheckState.Indeterminate
                        SideOfPier = ASCOM.Interface.PierSide.pierUnknown
                    Case CheckState.Checked
                        SideOfPier = ASCOM.Interface.PierSide.pierWest
                    Case CheckState.Unchecked
                        SideOfPier = ASCOM.Interface.PierSide.pierEast
                End Select
            End If
        End Get
    End Property

    ''' <summary>
    ''' The argument only picks the side label; the part of the sky comes from the current azimuth,
    ''' so pierWest with Az = 200 gives "Side W-Part D".
    ''' </summary>
    ReadOnly Property SideOfPier_ToString(ByVal SideOfPier As ASCOM.Interface.PierSide) As String
        Get
            Dim Part As String = ""
            Select Case SideOfPier
                Case ASCOM.Interface.PierSide.pierEast
                    Part = "Side E"
                Case ASCOM.Interface.PierSide.pierWest
                    Part = "Side W"
                Case Else
                    Part = "Side I"
            End Select
            ' PartOfTheSky_ToString returns Object, so the concatenation is late-bound but yields
            ' a string.
            Part = Part + "-" + PartOfTheSky_ToString(PartOfTheSky)
            Return (Part)
        End Get
    End Property
    '
    ' Move Focus Motor
    '
    Sub Focus(ByVal FocusMoveType As FocusControl)
        'Scope is Open
        On Error GoTo L1
        ' Uses the cached connection flag; ASCOM and file-system scopes have no focus control here
        ' and the call does nothing.
        If ScopeConnected = False Then Exit Sub
        Select Case ScopeType
            Case "ASCOM"
            Case "TheSky6"
                Select Case FocusMoveType
                    Case FocusControl.FastIn
                        Scope.FocusInFast() ' <== Adjust Focus
                    Case FocusControl.FastOut
                        Scope.FocusOutFast() ' <== Adjust Focus
                    Case FocusControl.SlowIn
                        Scope.FocusInSlow() ' <== Adjust Focus
                    Case FocusControl.SlowOut
                        Scope.FocusOutSlow() ' <== Adjust Focus
                End Select
            Case "TheSkyX"
                Select Case FocusMoveType
                    Case FocusControl.FastIn
                        Scope.FocusInFast() ' <== Adjust Focus
                    Case FocusControl.FastOut
                        Scope.FocusOutFast() ' <== Adjust Focus
                    Case FocusControl.SlowIn
                        Scope.FocusInSlow() ' <== Adjust Focus
                    Case FocusControl.SlowOut
                        Scope.FocusOutSlow() ' <== Adjust Focus
                End Select
            Case "FileSystem"

        End Select
        Exit Sub

' Any backend error jumps here and the focus request is dropped without a message.
L1:

    End Sub


    ''' <summary>
    ''' With Resume Next a failing step is skipped and the next runs, so for example tracking is
    ''' still switched back on after a failed ASCOM slew.
    ''' </summary>
    Sub SlewToAltAz(ByVal Alt As Double, ByVal Az As Double, ByVal Sync As Boolean)
        'Scope is Open
        On Error Resume Next
        ' Reads the Connect getter, which refreshes ScopeIsConnected from the backend before any
        ' move.
        If Me.Connect(ScopeType) = False Then Exit Sub
        ' Sync = True waits for the slew to finish; False starts it and returns. The file-system
        ' backend cannot slew in either mode.
        If Sync = True Then
            Select Case ScopeType
                Case "ASCOM"
                    ' A parked ASCOM mount is left alone instead of being unparked.
                    If Scope.AtPark = True Then Exit Sub
                    ' Tracking is stopped for the alt-az slew and restarted afterwards.
                    Tracking = False
                    ' ASCOM's SlewToAltAz takes azimuth first, which is why Az is passed before
                    ' Alt.
                    Scope.SlewToAltAz(Az, Alt) ' <== Slew to a Alt and Az ( Alt, Az)
                    Tracking = True
                Case "TheSky6"
                    ' The TheSky objects keep a synchronous/asynchronous mode that stays set, so
                    ' each slew sets it again before moving.
                    Scope.Asynchronous(1) ' <== Synchronous ( Asynchronous = 0, Value = 1)
                    ' Daes not move the Telescope and Dome
                    Scope.SlewToAzAlt(Az, Alt, "") ' <== Syncrhonous Slew to a Alt and Az ( Az, Alt, TelescopeName, With the Sky excepts AZ and Alt)
                Case "TheSkyX"
                    Scope.Asynchronous(1) ' <== Synchronous ( Asynchronous = 0, Value = 1)
                    ' Daes not move the Telescope and Dome
                    Scope.SlewToAzAlt(Az, Alt, "") ' <== Syncrhonous Slew to a Alt and Az ( Az, Alt, TelescopeName, With the Sky excepts AZ and Alt)
                Case "FileSystem"
            End Select
        Else
            Select Case ScopeType
                Case "ASCOM"
                    ' The async ASCOM path returns without moving when CanSlewAsync is False.
                    If Scope.CanSlewAsync = False Then Exit Sub
                    ' Checked after CanSlewAsync, so a parked mount also returns without moving.
                    If Scope.AtPark = True Then Exit Sub
                    Tracking = False
                    Scope.SlewToAltAzAsync(Az, Alt) ' <== Slew Asynchronous to a Alt and Az ( Alt, Az)
                    ' Sets tracking on the driver directly instead of through the Tracking
                    ' property; for ASCOM both end in the same Scope.Tracking assignment.
                    Scope.Tracking = True
                Case "TheSky6"
                    Scope.Asynchronous(0) ' <== Synchronous ( Asynchronous = 0, Value = 1)
                    ' Daes not move the Telescope and Dome
                    Scope.SlewToAzAlt(Az, Alt, "") ' <== Slew Asynchronous to a Alt and Az ( Az, Alt, TelescopeName, With the Sky excepts AZ and Alt)
                Case "TheSkyX"
                    Scope.Asynchronous(0) ' <== Synchronous ( Asynchronous = 0, Value = 1)
                    ' Daes not move the Telescope and Dome
                    Scope.SlewToAzAlt(Az, Alt, "") ' <== Slew Asynchronous to a Alt and Az ( Az, Alt, TelescopeName, With the Sky excepts AZ and Alt)
                Case "FileSystem"
            End Select
        End If
    End Sub

    ''' <summary>
    ''' No error handler here, so a backend failure during a slew is thrown to the caller; the
    ''' connection is refreshed first through the Connect getter.
    ''' </summary>
    Sub SlewToRaDec(ByVal Ra As Double, ByVal Dec As Double, ByVal Sync As Boolean)
        'Scope is Open
        If Me.Connect(ScopeType) = False Then Exit Sub
        If Sync = True Then
            Select Case ScopeType
                Case "ASCOM"
                    ' As in SlewToAltAz, a parked ASCOM mount is not moved, and tracking is
                    ' switched off for the slew and back on afterwards.
                    If Scope.AtPark = True Then Exit Sub
                    Tracking = False
                    Scope.SlewToCoordinates(Ra, Dec) ' <== Slew to a Ra And Dec ( Ra, Dec)
                    Tracking = True
                Case "TheSky6"
                    Scope.Asynchronous(1) ' <== Synchronous ( Asynchronous = 0, Value = 1)
                    Scope.SlewToRaDec(Ra, Dec, "") ' <== Syncrhonous Slew to a Ra and Dec ( Ra, Dec, TelescopeName, With the Sky excepts AZ and Alt)
                Case "TheSkyX"
                    Scope.Asynchronous(1) ' <== Synchronous ( Asynchronous = 0, Value = 1)
                    Scope.SlewToRaDec(Ra, Dec, "") ' <== Syncrhonous Slew to a Ra and Dec ( Ra, Dec, TelescopeName, With the Sky excepts AZ and Alt)
            End Select
        Else
            Select Case ScopeType
                Case "ASCOM"
                    ' Without async support the ASCOM driver is not used at all here; callers
                    ' wanting a move must pass Sync = True.
                    If Scope.CanSlewAsync = False Then Exit Sub
                    If Scope.AtPark = True Then Exit Sub
                    Tracking = False
                    Scope.SlewToCoordinatesAsync(Ra, Dec) ' <== Slew to a Ra and Dec (Ra, Dec)
                    Tracking = True
                Case "TheSky6"
                    Scope.Asynchronous(0) ' <== Synchronous ( Asynchronous = 0, Value = 1)
                    Scope.SlewToRaDec(Ra, Dec, "") ' <== Slew Asynchronous to a Ra and Dec ( Ra, Dec, TelescopeName, With the Sky excepts AZ and Alt)
                Case "TheSkyX"
                    Scope.Asynchronous(0) ' <== Synchronous ( Asynchronous = 0, Value = 1)
                    Scope.SlewToRaDec(Ra, Dec, "") ' <== Slew Asynchronous to a Ra and Dec ( Ra, Dec, TelescopeName, With the Sky excepts AZ and Alt)
                ' The file-system backend only reports state, so no slew is issued for it in
                ' either mode.
                Case "FileSystem"

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Clears the cached park flag before homing, so AtPark branches that return the cached value
    ''' report not parked afterwards.
    ''' </summary>
    Sub FindHome()
        'Scope is Open
        If Me.Connect(ScopeType) = False Then Exit Sub
        ScopeAtPark = False
        Select Case ScopeType
            Case "ASCOM"
                ' Unparking first lets FindHome run on an ASCOM mount that was left parked.
                Scope.UnPark()
                Scope.FindHome()
                Tracking = True
            Case "TheSky6"
                Scope.FindHome()
                Tracking = True
            Case "TheSkyX"
                Scope.FindHome()
                Tracking = True
            Case "FileSystem"
                ' Only the tracking flag is set for the file-system backend, and its Tracking
                ' setter ignores it.
                Tracking = True
        End Select
    End Sub

    '
    ' which Sensor
    '
    ReadOnly Property AtPark(ByVal AtParkSensorType As String, ByVal ScopeAlt As Double, ByVal ScopeAz As Double, ByVal Def_TelescopeAtPark_Alt As Double, ByVal Def_TelescopeAtPark_Az As Double) As Boolean
        Get
            'Scope is Open
            On Error GoTo L0

            ' The sensor type decides how parking is judged; branches that set nothing return the
            ' earlier cached ScopeAtPark.
            Select Case AtParkSensorType
                Case "Do not Use AtPark"
                    ' With no park sensor the scope always counts as parked, which lets status and
                    ' park logic go on without one.
                    ScopeAtPark = True
                Case "ASCOM AtPark"
                    ' Nothing changes when disconnected or when the driver cannot park, so the
                    ' earlier value is returned.
                    If ScopeConnected = True Then
                        If Scope.CanPark = True Then
                            If Scope.AtPark = True Then
                                ScopeAtPark = True
                            Else
                                ScopeAtPark = False
                            End If
                        End If
                    End If
                Case "Telescop Alt Az"
                    If ScopeConnected = True Then
                        ' Park is detected by position: current and park alt/az are each rounded
                        ' with myDome.RoundPosition and compared as text, so small deviations
                        ' inside the rounding still count as parked.
                        Dim TempStrParkAlt, TempStrParkAz, TempStrAlt, TempStrAz As String
                        TempStrAlt = myDome.RoundPosition(ScopeAlt)
                        TempStrAz = myDome.RoundPosition(ScopeAz)
                        TempStrParkAlt = myDome.RoundPosition(Def_TelescopeAtPark_Alt)
                        TempStrParkAz = myDome.RoundPosition(Def_TelescopeAtPark_Az)
                        ScopeAtPark = (TempStrAlt = TempStrParkAlt And TempStrAz = TempStrParkAz) ' if the telescope is in that position .. at park
                    End If
                Case "Hardware AtPark Sensor"
                    Dim SensorState As CheckState = CheckState.Unchecked
                    ScopeAtPark = (SensorState = CheckState.Checked)
                Case "Program AtPark Solution"
                Case "TheSky6"
                    ' A connected TheSky backend is never reported parked; when disconnected the
                    ' cached value is returned.
                    If ScopeConnected = True Then Return (False)

                Case "TheSkyX"
                    If ScopeConnected = True Then Return (False)

                Case "FileSystem"
                    ' The file-system backend reports its own park state; Scope being Nothing
                    ' raises an error and goes to the handler.
                    Return (Scope.AtPark)

            End Select

            Return (ScopeAtPark)

L0:
            ' On any error the user is warned, both backend objects are released through Dispose
            ' and False is returned, so the next Connect set must rebuild the backend.
            ScopeAtPark = False
            MsgBox("Scope AtPark function error" & vbCrLf & "Try to change the Scope Type and At Park Sensor Type", MsgBoxStyle.Critical, "AtPark Error")
            Dispose()
            Return (ScopeAtPark)
        End Get
    End Property
    ''' <summary>
    ''' Acts according to My.Settings.Def_TelescopeParkSensorType, the same setting AtPark reads, so
    ''' parking and park detection use the same method; setting values without a case do nothing.
    ''' </summary>
    Sub Park(ByVal Def_TelescopeAtPark_Alt As Double, ByVal Def_TelescopeAtPark_Az As Double, ByVal SyncSlave As Boolean)
        'Scope is Open
        ScopeAtPark = False

        '
        Select Case My.Settings.Def_TelescopeParkSensorType
            Case "Do not Use AtPark"
                ' Without a sensor the scope is only marked parked; it is not moved.
                ScopeAtPark = True
            Case "ASCOM AtPark"
                ' Each moving branch first reads the Connect getter so that a stale connection
                ' flag does not stop the park.
                If Me.Connect(ScopeType) = True Then                                  ' <== Connect to the Telescope 
                    If CanPark = True Then
                        Scope.Park()
                        Tracking = False
                    End If
                End If
            Case "Telescop Alt Az"
                If Me.Connect(ScopeType) = True Then
                    If CanSlave = True Then
                        ' Parks by slewing to the configured park alt/az, so AtPark's position
                        ' comparison later finds it parked; SyncSlave chooses a waiting or a
                        ' background slew.
                        Me.SlewToAltAz(Def_TelescopeAtPark_Alt, Def_TelescopeAtPark_Az, SyncSlave)
                    End If
                    ' Tracking is stopped even when the slew was skipped, so the scope does not
                    ' drift away from the park position.
                    Tracking = False
                End If
            Case "Hardware AtPark Sensor"
                If Me.Connect(ScopeType) = True Then
                    If CanSlave = True Then
                        Me.SlewToAltAz(Def_TelescopeAtPark_Alt, Def_TelescopeAtPark_Az, SyncSlave)
                    End If
                    Tracking = False
                End If
            Case "Program AtPark Solution"
                ' Marked parked before and regardless of whether the driver parks; here tracking
                ' is stopped before Park, in the other order from the ASCOM branch.
                ScopeAtPark = True
                If Me.Connect(ScopeType) = True Then                                  ' <== Connect to the Telescope 
                    If CanPark = True Then
                        Tracking = False
                        Scope.Park()
                    End If
                End If
            Case "TheSky6"
                If Me.Connect(ScopeType) = True Then                                  ' <== Connect to the Telescope 
                    Tracking = False
                    Scope.Park()
                    ScopeAtPark = True
                    ' The connection flag is cleared after a TheSky park, so position getters
                    ' return 0 until Connect is read or set again.
                    ScopeIsConnected = False
                End If
        End Select

    End Sub

    '
    ' Telescope Info
    '
    Property TelescopeStatusOldTxt() As String ' 
        Get
            ' Holds the last status text shown, for a caller to compare with TelescopeStatusTxt;
            ' this class never updates it.
            Return (Scope_StatusOldTxt)
        End Get
        Set(ByVal value As String)
            Scope_StatusOldTxt = value
        End Set
    End Property
    '
    ' Telescope Info
    '
    ReadOnly Property TelescopeStatusTxt() As String ' 
        Get
            ' Builds one status word with rising priority: power state, then AtPark, then OnLine,
            ' then Slewing. For example power on, not parked, connected and slewing gives
            ' "Slewing"; the same without slewing gives "OnLine".
            Dim TempScopeIsSlewing As Boolean
            Dim BackStr As String = "Power Off"
            ' Without a backend object the status is "Power Off" whatever the power switch says.
            If Scope Is Nothing = True Then Return (BackStr)
            Dim TempPowerOn As Boolean = (myDome.card.TelescopeOnOff = CheckState.Checked)
            ' Evaluated before the error handler is set; AtPark handles its own errors, and its
            ' error path disposes the backend.
            Dim TempAtPark As Boolean = AtPark(My.Settings.Def_TelescopeParkSensorType, Alt, Az, My.Settings.Def_TelescopeAtPark_Alt, My.Settings.Def_TelescopeAtPark_Az)
            If TempPowerOn = True Then
                BackStr = "Power On"
            Else
                BackStr = "Power Off"
                If TempAtPark = True Then
                    BackStr = "Power Off AtPark"
                End If
            End If


            TempScopeIsSlewing = False
            ' Slewing is read only while the cached flag says connected; a backend error then
            ' returns "No Link".
            If ScopeConnected = True Then
                On Error GoTo L0
                Select Case ScopeType
                    Case "ASCOM"
                        TempScopeIsSlewing = Scope.Slewing ' <== Get the Scope is Sleeing status  
                    Case "TheSky6"
                        TempScopeIsSlewing = (Scope.IsSlewComplete = 0) ' <== Get the Scope is Sleeing status  
                    Case "TheSkyX"
                        TempScopeIsSlewing = (Scope.IsSlewComplete = 0) ' <== Get the Scope is Sleeing status  
                    Case "FileSystem"
                        ' The file-system backend is told to re-read its status file first, so
                        ' Slewing reflects the current file content.
                        Scope.Read_Telescope_Status()
                        TempScopeIsSlewing = Scope.Slewing
                End Select
            End If

            If TempPowerOn = True And TempAtPark = True Then
                BackStr = "AtPark"
            End If
            ' Uses the cached flag, which the ScopeConnected check above reads as well.
            If TempPowerOn = True And TempAtPark = False And ScopeIsConnected = True Then
                BackStr = "OnLine"
            End If
            If TempScopeIsSlewing = True Then
                BackStr = "Slewing"
            End If
            Return (BackStr)
L0:
            Return ("No Link")

        End Get
    End Property

    ''' <summary>
    ''' Shortcut that feeds AtPark with the stored sensor type, the live Alt and Az, and the
    ''' configured park position.
    ''' </summary>
    Function getTelescopeAtPark() As Boolean
        Return (AtPark(My.Settings.Def_TelescopeParkSensorType, Alt, Az, My.Settings.Def_TelescopeAtPark_Alt, My.Settings.Def_TelescopeAtPark_Az))
    End Function

    ''' <summary>
    ''' Parks at the configured park position from settings; SyncSlave chooses waiting or background
    ''' slews.
    ''' </summary>
    Sub ParkScope(ByVal SyncSlave As Boolean)
        Park(My.Settings.Def_TelescopeAtPark_Alt, My.Settings.Def_TelescopeAtPark_Az, SyncSlave)
    End Sub

    'Computed properties
    ReadOnly Property getTheSkyObjectname() As String
        Get
            'Scope is Open
            On Error GoTo L0
            ' The default text is assigned first, so it is what the property returns when object
            ' info is missing or the read fails.
            getTheSkyObjectname = "not set"
            If TheSky6ObjectInfo Is Nothing Then Exit Property
            ' Joins the first two object-information properties on two lines;
            ' getTheSkyShortObjectname returns only the first.
            getTheSkyObjectname = TheSky6ObjectInfo.Property(0).ToString & vbCrLf & TheSky6ObjectInfo.Property(1).ToString
            Exit Property
L0:
            ' A failed read releases both backend objects through Dispose, so the next Connect set
            ' must rebuild them.
            Dispose()
        End Get
    End Property
    ReadOnly Property getTheSkyShortObjectname() As String
        Get
            'Scope is Open
            On Error GoTo L0
            getTheSkyShortObjectname = "no object selected"
            If TheSky6ObjectInfo Is Nothing Then Exit Property
            getTheSkyShortObjectname = TheSky6ObjectInfo.Property(0).ToString
            Exit Property
L0:
            Dispose()
        End Get
    End Property
    'Computed properties
    ReadOnly Property getTheSkyObjectRa() As String
        Get
            'Scope is Open
            On Error GoTo L0
            getTheSkyObjectRa = "not set"
            If TheSky6ObjectInfo Is Nothing Then Exit Property
            ' The value at a fixed property index is formatted as sexagesimal hours; the Dec, Alt
            ' and Az getters below use FmtSexa with their own indexes.
            getTheSkyObjectRa = FmtSexaHour(TheSky6ObjectInfo.Property(54), True)
            Exit Property
L0:
            Dispose()
        End Get
    End Property
    ReadOnly Property getTheSkyObjectDec() As String
        Get
            'Scope is Open
            On Error GoTo L0
            getTheSkyObjectDec = "not set"
            If TheSky6ObjectInfo Is Nothing Then Exit Property
            getTheSkyObjectDec = FmtSexa(TheSky6ObjectInfo.Property(55), True)
            Exit Property
L0:
            Dispose()
        End Get
    End Property
    ReadOnly Property getTheSkyObjectAlt() As String
        Get
            'Scope is Open
            On Error GoTo L0
            getTheSkyObjectAlt = "not set"
            If TheSky6ObjectInfo Is Nothing Then Exit Property
            getTheSkyObjectAlt = FmtSexa(TheSky6ObjectInfo.Property(59), True)
            Exit Property
L0:
            Dispose()
        End Get
    End Property
    ReadOnly Property getTheSkyObjectAz() As String
        Get
            'Scope is Open
            On Error GoTo L0
            getTheSkyObjectAz = "not set"
            If TheSky6ObjectInfo Is Nothing Then Exit Property
            getTheSkyObjectAz = FmtSexa(TheSky6ObjectInfo.Property(58), True)
            Exit Property
L0:
            Dispose()
        End Get
    End Property
    'UTCDate        Returns and sets Current GMT/UTC date and time.
    Property ScopeTime()
        Get
            ' Read straight from the backend with no connection check; a missing Scope or a
            ' backend without UTCDate throws to the caller.
            Return (Scope.UTCDate)
        End Get
        Set(ByVal value)
            Try
                ' A rejected time is reported in a message box instead of thrown, so callers
                ' cannot tell from the call that it failed.
                Scope.UTCDate = value
            Catch ex As Exception
                MsgBox("Set Telescope Time Error-UTC: " & value)
            End Try
        End Set
    End Property
    ''' <summary>
    ''' With Resume Next a failing read leaves the False set first; unlike TelescopeStatusTxt it
    ''' does not check the connection or refresh the file-system status first.
    ''' </summary>
    ReadOnly Property ScopeIsSleving() As Object
        Get
            ScopeIsSleving = False
            On Error Resume Next

            Select Case ScopeType
                Case "ASCOM"
                    ScopeIsSleving = Scope.Slewing ' <== Get the Scope is Sleeing status  
                Case "TheSky6"
                    ' TheSky reports completion, so a result of 0 (not complete) is taken as
                    ' slewing.
                    ScopeIsSleving = (Scope.IsSlewComplete = 0) ' <== Get the Scope is Sleeing status  
                Case "TheSkyX"
                    ScopeIsSleving = (Scope.IsSlewComplete = 0) ' <== Get the Scope is Sleeing status  
                Case "FileSystem"
                    ScopeIsSleving = Scope.Slewing ' <== Get the Scope is Sleeing status  
                Case Else
                    ScopeIsSleving = False
            End Select

        End Get
    End Property
End Class
