' Holds the per-instance state of the main form: saved window settings, timing stamps, a loop
' counter, empty ZedGraph point lists for the sensor and dome series, and a script processor. Each
' field is set by its initializer when the form is constructed, before the constructor body builds
' the designer controls. Dispose then releases the designer's component container.
Imports ZedGraph
Imports System.IO.Ports
Imports ASCOM.Helper
Imports System.Threading
Imports System.Windows.Forms

Partial Public Class MiveViaMain
    Inherits System.Windows.Forms.Form

#Region "Required by the Windows Form Designer"

#End Region

#Region " Form Saved Size and state "

''' <summary>
''' Both values are read from the settings defaults once, when the form is created.
''' </summary>
Dim FormSizeState As Integer = My.Settings.Def_FormSizeState    'Save the form's state on exit
Dim FormTopMostState As Boolean = My.Settings.Def_FormTopMostState

#End Region

#Region " Finite state machine "

    Dim LoopCounterDirection As Boolean = False

#End Region

#Region " ZedGraph and main timer varibles "

    ''' <summary>
    ''' Field variables
    ''' </summary>
    ''' <remarks></remarks>
    Dim timeCounter As DateTime = Now
    Public Driver_Start_Time As DateTime = Now
    ''' <summary>
    ''' This is computed once at construction as the time elapsed since the shutter-move start
    ''' stamp, and it stays fixed until something reassigns it.
    ''' </summary>
    Dim DeltaTShutterStartDelay As System.TimeSpan = Now.Subtract(Dome_TopLevel_Command.timeCounterShutterMoveStart)
    Dim Timer_InternetConnection As DateTime = Now
    Dim loopcounter As Int64 = 0

#End Region

#Region " Media players varibles "

    Public DomeStateCurrent As Int64 = 0

#End Region

#Region " ZedGraph PointPairList variables "

    ''' <summary>
    ''' Each list starts empty and holds the X/Y point pairs for one plotted series.
    ''' </summary>
    Dim List_PowerFailure As New PointPairList
    Dim List_ShutterLinkStrength As New PointPairList

    Dim List_CardBatteryPower As New PointPairList
    Dim List_CardInternalPower As New PointPairList

    Dim List_ShutterBatteryPower As New PointPairList
    Dim List_ShutterInternalPower As New PointPairList

    Dim List_TemperatureInDome As New PointPairList
    Dim List_TemperatureOutSideDome As New PointPairList
    Dim List_TemperatureHumSensor As New PointPairList
    Dim List_Preassure As New PointPairList

    Dim List_Humidity As New PointPairList
    Dim List_DeltaT As New PointPairList

    Dim List_ShutterState As New PointPairList
    Dim List_DomeAzimuth As New PointPairList

    Dim List_Cloud_Sensor_Day_Night As New PointPairList
    Dim List_Cloud_Sensor_Clouds As New PointPairList
    Dim List_Cloud_Sensor_Rain As New PointPairList
    Dim List_Cloud_Sensor_Wind As New PointPairList
    Dim List_Cloud_Sensor_Temperature As New PointPairList

    Dim List_Weather_Station_Wind_Speed As New PointPairList
    Dim List_Weather_Station_Wind_Direction As New PointPairList
    Dim List_Weather_Station_Temp_In As New PointPairList
    Dim List_Weather_Station_Temp_Out As New PointPairList

    Dim T3_TimeCounter As DateTime = Now
    Dim T4_TimeCounter As DateTime = Now

#End Region

    Dim Script As New DomeScriptProcesor

#Region " Initialize "

    ''' <summary>
    ''' The field initializers above have already run when this body starts. InitializeComponent
    ''' must come first so the designer controls exist before other code uses them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

#End Region

#Region " Dispose "

    ''' <summary>
    '''Clean up any resources being used.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, not during
        ' finalization. The base call runs in both cases.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
