' Caches a telescope's position and state, read from an INI-style status file through
' myDome.m_Weather.ReadINI. The constructor sets the file path and then reads once, and each
' assignment to Connected rereads the file. The read-only properties return the values cached by
' the most recent read. If any key fails to read or convert, every cached value is reset and
' Connected reports False.
Imports ASCOM.Interface

Public Class Telescope_File_System

    Private m_TelescopeStatusFileName As String = "c:\MiveVia\CurrentTelescopeStatus.txt"
    Private m_Alt As Double = 0.0
    Private m_Az As Double = 0.0
    Private m_Ra As Double = 0.0
    Private m_Dec As Double = 0.0
    Private m_SideOfPier As PierSide
    Private m_Slewing As Boolean = False
    Private m_AtPark As Boolean = False
    Private m_ScopeIsConnected = False

    Public Sub Read_Telescope_Status()
        Dim tmpstring$
        tmpstring$ = ""
        Try
            ' Each key is read separately, so values from one call can mix file contents written
            ' at different moments.
            m_Alt = My_CDbl(myDome.m_Weather.ReadINI("Telescope", "Alt", m_TelescopeStatusFileName))
            m_Az = My_CDbl(myDome.m_Weather.ReadINI("Telescope", "Az", m_TelescopeStatusFileName))
            m_Ra = My_CDbl(myDome.m_Weather.ReadINI("Telescope", "Ra", m_TelescopeStatusFileName))
            m_Dec = My_CDbl(myDome.m_Weather.ReadINI("Telescope", "Dec", m_TelescopeStatusFileName))
            ' The text is converted implicitly to PierSide, and below to Boolean, so text that
            ' cannot be converted throws and lands in the Catch.
            m_SideOfPier = myDome.m_Weather.ReadINI("Telescope", "SideOfPier", m_TelescopeStatusFileName)
            m_Slewing = myDome.m_Weather.ReadINI("Telescope", "Slewing", m_TelescopeStatusFileName)
            m_AtPark = myDome.m_Weather.ReadINI("Telescope", "AtPark", m_TelescopeStatusFileName)
            ' Reached only when all seven keys were read and converted.
            m_ScopeIsConnected = True
        Catch ex As Exception
            ' Fields assigned before the failure are overwritten too, so no partial state survives
            ' a failed read.
            m_Alt = 0.0
            m_Az = 0.0
            m_Dec = 0.0
            m_Ra = 0.0
            m_SideOfPier = PierSide.pierUnknown
            m_Slewing = False
            m_AtPark = False
            m_ScopeIsConnected = False
        End Try
    End Sub

    Public Property Connected() As Boolean
        Set(ByVal Value As Boolean)
            ' The assigned value is ignored, so setting False still rereads and may leave
            ' Connected True.
            Call Read_Telescope_Status()
        End Set
        Get
            Connected = m_ScopeIsConnected
        End Get
    End Property

    Public Sub New(ByVal FileName As String)
        ' The path is set before the first read, so the default path is never read when this
        ' constructor is used.
        TelescopeStatusFileName = FileName
        Call Read_Telescope_Status()
    End Sub

    Public ReadOnly Property Alt() As Double
        Get
            Alt = m_Alt
        End Get
    End Property

    Public ReadOnly Property Az() As Double
        Get
            Az = m_Az
        End Get
    End Property

    Public ReadOnly Property Ra() As Double
        Get
            Ra = m_Ra
        End Get
    End Property

    Public ReadOnly Property Dec() As Double
        Get
            Dec = m_Dec
        End Get
    End Property

    Public Property TelescopeStatusFileName() As String
        Get
            TelescopeStatusFileName = m_TelescopeStatusFileName
        End Get
        Set(ByVal Value As String)
            m_TelescopeStatusFileName = Value
        End Set
    End Property
    Public ReadOnly Property SideOfPier() As PierSide
        Get
            SideOfPier = m_SideOfPier
        End Get
    End Property

    Public ReadOnly Property Slewing() As Boolean
        Get
            Slewing = m_Slewing
        End Get
    End Property

    Public ReadOnly Property AtPark() As Boolean
        Get
            AtPark = m_AtPark
        End Get
    End Property

End Class
