' Exposes a dome controller as an ASCOM IDome COM driver, and registers itself in the ASCOM
' profile under the Dome device type when the assembly is COM-registered. Nearly every member
' forwards to the shared myDome module, which holds the connection state, the card's readings, the
' telescope link and the main form. Motion and shutter commands go through Dome_TopLevel_Command,
' then block in wait helpers until the hardware settles. Connected must be set True first, because
' that creates the main form, and most movement members quietly return while that form is Nothing.
' Extra switch, derotation and telescope queries are reached by name through the three Command
' methods, which share one dispatcher whose names match the SupportedActions list.
Imports System.Runtime.InteropServices


''' <summary>
''' COM-visible with a fixed class GUID and no generated class interface, so clients reach it
''' through IDome.
''' </summary>
<Guid("28B01E9C-6504-4e8e-A193-C9929E1BEC2E")> _
    <ClassInterface(ClassInterfaceType.None)> _
Public Class Dome

    Implements ASCOM.Interface.IDome

    '
    ' Driver ID and descriptive string that shows in the Chooser
    '
    Private Shared s_csDriverID As String = myDome.csDriverID
    Private Shared s_csDriverDescription As String = myDome.csDriverDescription

    ''' <summary>
    ''' Boxed Object starting at 0. Altitude overwrites it with the shutter's degree reading on each
    ''' read and returns it converted to Double, and SlewToAltitude writes the requested value here.
    ''' </summary>
    Private m_Dome_Altitude As Object = 0
    ''' <summary>
    ''' Filled by the constructor for each instance; the names must match the Case labels in
    ''' ASCOM_Command_Procesor, or a listed action falls through to an empty-string result.
    ''' </summary>
    Private m_SupportedAction As New ArrayList

    Public Sub New()
        SupportedActions_Set()
    End Sub
    '
    ' Register or unregister driver for ASCOM
    '
    Private Shared Sub RegUnregASCOM(ByVal bRegister As Boolean)
        Log.AddToASCOMLog("SUB", "RegUnregASCOM", bRegister.ToString)
        Dim P As New ASCOM.Helper.Profile()
        ' Setting DeviceTypeV before Register or Unregister files the driver ID under the Dome
        ' device type in the ASCOM profile.
        P.DeviceTypeV = "Dome"
        If (bRegister) Then
            P.Register(s_csDriverID, s_csDriverDescription)
        Else
            P.Unregister(s_csDriverID)
        End If

        Try
            ' ReleaseComObject throws if P is not a COM wrapper, so that failure is swallowed;
            ' registration or unregistration has already happened by this point.
            Marshal.ReleaseComObject(P)
        Catch ex As Exception
        End Try

        P = Nothing

    End Sub

    ''' <summary>
    ''' Run by the COM registration tooling when the assembly is registered; the Type argument is
    ''' not used.
    ''' </summary>
    <ComRegisterFunction()> _
    Public Shared Sub RegisterASCOM(ByVal T As Type)

        RegUnregASCOM(True)

    End Sub

    ''' <summary>
    ''' Counterpart of RegisterASCOM, run when the assembly is unregistered; it removes the driver
    ''' ID from the Dome profile.
    ''' </summary>
    <ComUnregisterFunction()> _
    Public Shared Sub UnregisterASCOM(ByVal T As Type)

        RegUnregASCOM(False)

    End Sub

#Region "Other Subs"

    Public Sub AbortSlew() Implements ASCOM.Interface.IDome.AbortSlew
        ' Does nothing when not connected, because the main form exists only between Connected =
        ' True and Connected = False; unlike the other commands it writes no log line.
        If (myDome.MiveViaMainForm Is Nothing) Then Exit Sub
        Dome_TopLevel_Command.MyDomeStop_Top()
    End Sub

#End Region

#Region "Other Gets"

    Public ReadOnly Property Altitude() As Double Implements ASCOM.Interface.IDome.Altitude
        Get
            Log.AddToASCOMLog("GET", "Altitude", "None")
            m_Dome_Altitude = myDome.card.Shutter_1_Degrees_Position
            Return m_Dome_Altitude
        End Get
    End Property

    Public ReadOnly Property AtHome() As Boolean Implements ASCOM.Interface.IDome.AtHome
        Get
            Log.AddToASCOMLog("GET", "AtHome", myDome.GetDomeAtHome.ToString)
            Return myDome.GetDomeAtHome
        End Get
    End Property

    Public ReadOnly Property AtPark() As Boolean Implements ASCOM.Interface.IDome.AtPark
        Get
            Log.AddToASCOMLog("GET", "GetDomeAtpark", myDome.GetDomeAtpark.ToString)
            Return myDome.GetDomeAtpark
        End Get
    End Property

    Public ReadOnly Property Azimuth() As Double Implements ASCOM.Interface.IDome.Azimuth
        Get
            ' The position is computed twice, once for the log and once for the return, so the two
            ' values come from separate reads of DomeAzCounter.
            Log.AddToASCOMLog("GET", "Azimuth", myDome.GetDomeAzPosition(myDome.DomeAzCounter).ToString)
            Return myDome.GetDomeAzPosition(myDome.DomeAzCounter)
        End Get
    End Property

    Public ReadOnly Property CanFindHome() As Boolean Implements ASCOM.Interface.IDome.CanFindHome
        Get
            Log.AddToASCOMLog("GET", "CanFindHome", True.ToString)
            Return True
        End Get
    End Property

    Public ReadOnly Property CanPark() As Boolean Implements ASCOM.Interface.IDome.CanPark
        Get
            Log.AddToASCOMLog("GET", "CanPark", True.ToString)
            Return True
        End Get
    End Property

    Public ReadOnly Property CanSetAltitude() As Boolean Implements ASCOM.Interface.IDome.CanSetAltitude
        Get
            ' False, which matches SlewToAltitude: it only records the value and drives no
            ' hardware.
            Log.AddToASCOMLog("GET", "CanSetAltitude", False.ToString)
            Return False
        End Get
    End Property

    Public ReadOnly Property CanSetAzimuth() As Boolean Implements ASCOM.Interface.IDome.CanSetAzimuth
        Get
            Log.AddToASCOMLog("GET", "CanSetAzimuth", True.ToString)
            Return True
        End Get
    End Property

    Public ReadOnly Property CanSetPark() As Boolean Implements ASCOM.Interface.IDome.CanSetPark
        Get
            Log.AddToASCOMLog("GET", "CanSetPark", True.ToString)
            Return True
        End Get
    End Property

    Public ReadOnly Property CanSetShutter() As Boolean Implements ASCOM.Interface.IDome.CanSetShutter
        Get
            Log.AddToASCOMLog("GET", "CanSetShutter", True.ToString)
            Return True
        End Get
    End Property

    Public ReadOnly Property CanSlave() As Boolean Implements ASCOM.Interface.IDome.CanSlave
        Get
            Log.AddToASCOMLog("GET", "CanSlave", True.ToString)
            Return True
        End Get
    End Property

    Public ReadOnly Property CanSyncAzimuth() As Boolean Implements ASCOM.Interface.IDome.CanSyncAzimuth
        Get
            Log.AddToASCOMLog("GET", "CanSyncAzimuth", True.ToString)
            Return True
        End Get
    End Property

#End Region

#Region "Commands"

    Public Sub CommandBlind(ByVal Command As String) Implements ASCOM.Interface.IDome.CommandBlind
        Try
            ' Any failure in the dispatcher reaches the client as ArgumentOutOfRangeException
            ' naming the command, and the original exception is discarded.
            Log.AddToASCOMLog("Sub", "CommandBlind", Command)
            ASCOM_Command_Procesor(Command)
        Catch ex As Exception
            Throw New ArgumentOutOfRangeException("CommandBlind", Command, "")
        End Try
    End Sub

    Public Function CommandBool(ByVal Command As String) As Boolean Implements ASCOM.Interface.IDome.CommandBool
        Try
            Log.AddToASCOMLog("Func", "CommandBool", Command)
            ' The dispatcher returns a String, so the result is converted to Boolean: "True" from
            ' Dome_ScopeIsConnected gives True, while a result that is not Boolean text fails the
            ' conversion and ends in the Catch.
            Return ASCOM_Command_Procesor(Command)
        Catch ex As Exception
            Throw New ArgumentOutOfRangeException("CommandBool", Command, "")
        End Try
    End Function

    Public Function CommandString(ByVal Command As String) As String Implements ASCOM.Interface.IDome.CommandString
        Dim MyResults As String = ""
        Try
            Log.AddToASCOMLog("Func", "CommandString", Command)
            ' Numeric results arrive as text; for example, Dome_Error with error 103 yields "103".
            ' Unknown commands yield an empty string instead of an error.
            MyResults = ASCOM_Command_Procesor(Command)
        Catch ex As Exception
            Throw New ArgumentOutOfRangeException("CommandString", Command, "")
        End Try
        Return MyResults
    End Function

#End Region

#Region "Connected"

    Public Property Connected() As Boolean Implements ASCOM.Interface.IDome.Connected
        Get
            Log.AddToASCOMLog("Get", "Connected", myDome.DomeIsConnected.ToString)
            Return myDome.DomeIsConnected
        End Get
        Set(ByVal value As Boolean)
            ' Connecting needs a registered profile. Otherwise the user is prompted to run setup,
            ' and the property exits without connecting and without writing the Set log line, even
            ' if setup completes.
            If value = True Then
                If myDome.AscomProfileIsRegistered = False Then
                    If (MsgBox("Run Setup first", MsgBoxStyle.OkCancel, "ASCOM Dome - Connect") = MsgBoxResult.Ok) Then
                        SetupDialog()
                    End If
                    Exit Property
                Else
                    myDome.DomeIsConnected = True
                    ' The main form is created and shown only once; a second Connected = True
                    ' while it exists leaves it as it is.
                    If myDome.MiveViaMainForm Is Nothing Then
                        myDome.MiveViaMainForm = New MiveViaMain
                        myDome.MiveViaMainForm.Show()
                    End If
                End If
            Else
                ' Disconnecting without a form changes nothing, so DomeIsConnected goes False here
                ' only together with closing the form.
                If (Not myDome.MiveViaMainForm Is Nothing) Then
                    myDome.MiveViaMainForm.Close()
                    myDome.MiveViaMainForm = Nothing
                    myDome.DomeIsConnected = False
                End If
            End If
            Log.AddToASCOMLog("Set", "Connected", value.ToString)
        End Set
    End Property

#End Region

#Region "Description Gets"

    Public ReadOnly Property Description() As String Implements ASCOM.Interface.IDome.Description
        Get
            Log.AddToASCOMLog("Get", "Description", "MiveVia Dome Driver")
            Return "MiveVia Dome Driver"
        End Get
    End Property
    Public ReadOnly Property DriverInfo() As String Implements ASCOM.Interface.IDome.DriverInfo
        Get
            Log.AddToASCOMLog("Get", "DriverInfo", "MiveVia USB Card Driver ver:" + myDome.getVersionNumber)
            Return "MiveVia USB Card Driver ver:" + myDome.getVersionNumber
        End Get
    End Property
    Public ReadOnly Property DriverVersion() As String Implements ASCOM.Interface.IDome.DriverVersion
        Get
            Return myDome.getVersionNumber
        End Get
    End Property
    Public Sub FindHome() Implements ASCOM.Interface.IDome.FindHome
        If (myDome.MiveViaMainForm Is Nothing) Then Exit Sub
        Log.AddToASCOMLog("Sub", "FindHome", "None")
        ' Starts a GoTo to the configured home azimuth and returns at once; unlike Park, it
        ' neither waits for arrival nor checks AtHome.
        myDome.MiveViaMainForm.MyDomeGoTo(My.Settings.Def_DomeHomePosition)
    End Sub

    Public ReadOnly Property InterfaceVersion() As Short Implements ASCOM.Interface.IDome.InterfaceVersion
        Get
            Log.AddToASCOMLog("Get", "InterfaceVersion", "1")
            Return 1
        End Get
    End Property

    Public ReadOnly Property Name() As String Implements ASCOM.Interface.IDome.Name
        Get
            Log.AddToASCOMLog("Get", "Name", "SolraVex")
            Return "SolraVex"
        End Get
    End Property

#End Region

#Region "Opens, Closes, Park ..."

    Public Sub CloseShutter() Implements ASCOM.Interface.IDome.CloseShutter
        If (myDome.MiveViaMainForm Is Nothing) Then Exit Sub
        Log.AddToASCOMLog("Sub", "CloseShutter", "None")
        Dome_TopLevel_Command.myDomeShutterClose_Top()
        ' Blocks until the card reports the shutter closed, so the ASCOM call returns only after
        ' the motion ends.
        Wait_For_Shutter_State(CardIo.TShutterState.ShutterIsClose)
    End Sub

    Public Sub OpenShutter() Implements ASCOM.Interface.IDome.OpenShutter
        If (myDome.MiveViaMainForm Is Nothing) Then Exit Sub
        Log.AddToASCOMLog("Sub", "OpenShutter", "None")
        Dome_TopLevel_Command.myDomeShutterOpen_Top()
        ' An open refused on bad weather (error 103) leaves the shutter closed: nothing to wait for.
        If myDome.errorNumber <> 103 Then Wait_For_Shutter_State(CardIo.TShutterState.ShutterIsOpen)
    End Sub

    Public Sub Park() Implements ASCOM.Interface.IDome.Park
        If (myDome.MiveViaMainForm Is Nothing) Then Exit Sub
        Log.AddToASCOMLog("Sub", "Park", "None")
        myDome.MiveViaMainForm.MyDomeGoTo(My.Settings.Def_DomeParkPosition)
        ' Blocks the caller until the dome reports it is at the park position, or the GoTo
        ' was refused or stopped with an error.
        While (myDome.GetDomeAtpark = False) And myDome.errorNumber = 0
            ' ScreenRefresh has an empty body, so this loop polls the two conditions back to back
            ' without yielding.
            ScreenRefresh()
        End While
        ' Runs after the loop in both exit cases, including an error, so Park returns only once
        ' the stop wait completes.
        Wait_For_Dome_Stop()
    End Sub

    Public Sub SetPark() Implements ASCOM.Interface.IDome.SetPark
        Log.AddToASCOMLog("Sub", "SetPark", "None")
        ' Unlike the motion commands, this runs without a connection check.
        myDome.setPark()
    End Sub

    Public Sub SetupDialog() Implements ASCOM.Interface.IDome.SetupDialog
        Log.AddToASCOMLog("Sub", "SetupDialog", "None")
        ' Modal, so the caller blocks until the Config dialog closes; Connected calls this when
        ' the profile is not yet registered.
        Dim MyConfig As New Config : MyConfig.ShowDialog()
    End Sub

    Public ReadOnly Property ShutterStatus() As ASCOM.Interface.ShutterState Implements ASCOM.Interface.IDome.ShutterStatus
        Get
            Log.AddToASCOMLog("Get", "ShutterStatus", myDome.GetShutterStatus.ToString)
            Return myDome.GetShutterStatus
        End Get
    End Property

#End Region

#Region "Slaving, Slewing, Syncing ..."

    Public Property Slaved() As Boolean Implements ASCOM.Interface.IDome.Slaved
        Get
            Log.AddToASCOMLog("Get", "Slaved", myDome.Slaved.ToString)
            Return (myDome.Slaved)
        End Get
        Set(ByVal value As Boolean)
            Log.AddToASCOMLog("Set", "Slaved", value.ToString)
            ' Turning slaving on connects a telescope of the configured type if none exists yet,
            ' then performs one sync to the scope and blocks until the dome stops; turning it off
            ' stops the dome and waits the same way. The getter reports myDome.Slaved, which this
            ' setter does not assign.
            If value = True Then
                If myDome.m_scope Is Nothing Then
                    myDome.TelescopeInit()
                    myDome.m_scope.Connect(My.Settings.Def_Telescope_Type) = True
                End If
                myDome.MyDomeSyncScope()
                Wait_For_Dome_Stop()
            Else
                Dome_TopLevel_Command.MyDomeStop_Top()
                Wait_For_Dome_Stop()
            End If
        End Set
    End Property

    Public Sub SlewToAltitude(ByVal Altitude As Double) Implements ASCOM.Interface.IDome.SlewToAltitude
        Log.AddToASCOMLog("Sub", "SlewToAltitude", "DoNothing")
        ' The range is inclusive: 0 and 90 pass, while 90.5 or -1 throw.
        If (Altitude < 0 Or Altitude > 90) Then Throw New ArgumentOutOfRangeException("SlewToAltitude", CStr(Altitude), "Range is 0-90")
        m_Dome_Altitude = Altitude
        ' no action, no hardware 
    End Sub

    Public Sub SlewToAzimuth(ByVal Azimuth As Double) Implements ASCOM.Interface.IDome.SlewToAzimuth
        ' Validation comes before the connection check, so a bad azimuth throws even when
        ' disconnected, while a valid one is silently ignored then; 360 is accepted and 360.1 is
        ' not.
        If (Azimuth < 0 Or Azimuth > 360) Then Throw New ArgumentOutOfRangeException("SlewToAzimuth", CStr(Azimuth), "Range is 0-360")
        If (myDome.MiveViaMainForm Is Nothing) Then Exit Sub
        Log.AddToASCOMLog("Sub", "SlewToAzimuth", Azimuth.ToString)
        myDome.MiveViaMainForm.MyDomeGoTo(Azimuth)
        Wait_For_Dome_Stop()
    End Sub

    Public ReadOnly Property Slewing() As Boolean Implements ASCOM.Interface.IDome.Slewing
        Get
            Log.AddToASCOMLog("Get", "Slewing", myDome.Slewing.ToString)
            Return (myDome.Slewing)
        End Get
    End Property

    Public Sub SyncToAzimuth(ByVal Azimuth As Double) Implements ASCOM.Interface.IDome.SyncToAzimuth
        Log.AddToASCOMLog("Sub", "SyncToAzimuth", Azimuth.ToString)
        If (Azimuth < 0 Or Azimuth > 360) Then Throw New ArgumentOutOfRangeException("SyncToAzimuth", CStr(Azimuth), "Range is 0-360")
        If (myDome.MiveViaMainForm Is Nothing) Then Exit Sub
        ' Handled as a GoTo plus a stop wait, just like SlewToAzimuth; the only difference is that
        ' the log line is written before validation.
        myDome.MiveViaMainForm.MyDomeGoTo(Azimuth)
        Wait_For_Dome_Stop()
    End Sub

#End Region

#Region "Helper Subs"
    Private Sub Wait_For_Dome_Stop()
        ' Thin wrappers keep each kind of blocking wait in one place: dome motion here, shutter
        ' motion below.
        Dome_TopLevel_Command.WaitForDomeStop_Top()
    End Sub

    Private Sub Wait_For_Shutter_State(ByVal ShutterState As CardIo.TShutterState)
        ' The single target state is passed for all three parameters of WaitForShutterState_Top.
        Dome_TopLevel_Command.WaitForShutterState_Top(ShutterState, _
                                                      ShutterState, _
                                                      ShutterState)
    End Sub
    Private Sub ScreenRefresh()

    End Sub

#End Region

#Region "Added Functions"

    ''' <summary>
    ''' The Boolean is translated to a CheckState for the card, and the getter returns the card's
    ''' value converted to Boolean; CCD, Light and Fan below follow the same pattern.
    ''' </summary>
    Public Property Scope() As Boolean
        Get
            Return myDome.card.TelescopeOnOff
        End Get
        Set(ByVal On_Off As Boolean)
            ' Sets On/Off Scope
            Select Case On_Off
                Case False
                    myDome.card.TelescopeOnOff = CheckState.Unchecked
                Case True
                    myDome.card.TelescopeOnOff = CheckState.Checked
            End Select
        End Set
    End Property

    Public Property CCD() As Boolean
        Get
            Return myDome.card.CCDOnOff
        End Get
        Set(ByVal On_Off As Boolean)
            Select Case On_Off
                Case False
                    myDome.card.CCDOnOff = CheckState.Unchecked
                Case True
                    myDome.card.CCDOnOff = CheckState.Checked
            End Select
        End Set
    End Property

    Public Property Light() As Boolean
        Get
            Return myDome.card.LightOnOff
        End Get
        Set(ByVal On_Off As Boolean)
            Select Case On_Off
                Case False
                    myDome.card.LightOnOff = CheckState.Unchecked
                Case True
                    myDome.card.LightOnOff = CheckState.Checked
            End Select
        End Set
    End Property

    Public Property Fan() As Boolean
        Get
            Return myDome.card.FanOnOff
        End Get
        Set(ByVal On_Off As Boolean)
            Select Case On_Off
                Case False
                    myDome.card.FanOnOff = CheckState.Unchecked
                Case True
                    myDome.card.FanOnOff = CheckState.Checked
            End Select
        End Set
    End Property

    Public Property Switch_All() As Boolean
        Get
            ' Only Checked and Unchecked are mapped; any other state falls out of the Select, and
            ' the getter returns False, the Boolean default.
            Select Case myDome.card.OnOffAllState
                Case CheckState.Checked
                    Return True ' ON
                Case CheckState.Unchecked
                    Return False  ' OFF
            End Select
        End Get
        Set(ByVal On_Off As Boolean)
            Select Case On_Off
                Case False
                    myDome.card.OnOffAllState = CheckState.Unchecked
                Case True
                    myDome.card.OnOffAllState = CheckState.Checked
            End Select
            ' OnOffAllState is a CheckState assigned to a Boolean property, so Checked becomes
            ' True and Unchecked False. The four outputs are then switched one at a time, 50 ms
            ' apart, so the setter takes at least about 200 ms.
            Light = myDome.card.OnOffAllState
            myDome.Pause(50)
            Fan = myDome.card.OnOffAllState
            myDome.Pause(50)
            CCD = myDome.card.OnOffAllState
            myDome.Pause(50)
            Scope = myDome.card.OnOffAllState
            myDome.Pause(50)
        End Set
    End Property

    ''' <summary>
    ''' Returns True as Object; the dispatcher ignores that value and answers with an empty string.
    ''' </summary>
    Private Function Switch_All_On()
        Switch_All = True
        Return (True)
    End Function

    Private Function Switch_All_Off()
        Switch_All = False
        Return (True)
    End Function

    Function Dome_Derotate()
        ' Records the derotate action on myDome before starting the derotation.
        myDome.DomeAction = CardIo.TAction.DomeDerotate
        myDome.DomeDerotate()
        Return (True)
    End Function

    Sub Dome_Wait()
        ' A fixed one-second pause, reached through the Dome_Wait_1000ms action name.
        myDome.Pause(1000)
    End Sub

    Function Dome_Error() As Integer
        ' Read directly from the card, not from myDome.errorNumber, which OpenShutter and Park
        ' test.
        Return CInt(myDome.card.ErrorNumber)
    End Function

    Sub SyncWithScope()
        myDome.MyDomeSyncScope()
    End Sub

    Function Dome_ConnectScope() As Boolean
        ' Any error jumps to the label, and the function returns False, its default. It creates
        ' the telescope link if it is absent and reports ScopeConnected, but unlike Slaved it does
        ' not call Connect.
        On Error GoTo VBSTelescopeConnectError
        If myDome.m_scope Is Nothing Then
            myDome.TelescopeInit()
        End If
        If myDome.m_scope Is Nothing = False Then
            Dome_ConnectScope = myDome.m_scope.ScopeConnected
        End If
        Exit Function
VBSTelescopeConnectError:
    End Function

    Function Dome_ScopeIsConnected() As Boolean
        ' Without a telescope object, the function falls through and returns False.
        If myDome.m_scope Is Nothing = False Then
            Return (myDome.m_scope.ScopeConnected)
        End If
    End Function

    Function Dome_ScopeRa() As Double
        ' Presets 0.0 so that a missing telescope yields zero rather than an error; Dec, Alt and
        ' Az below use the same pattern.
        Dome_ScopeRa = 0.0
        If myDome.m_scope Is Nothing = False Then
            Return (myDome.m_scope.Ra)
        End If
    End Function

    Function Dome_ScopeDec() As Double
        Dome_ScopeDec = 0.0
        If myDome.m_scope Is Nothing = False Then
            Return (myDome.m_scope.Dec)
        End If
    End Function

    Function Dome_ScopeAlt() As Double
        Dome_ScopeAlt = 0.0
        If myDome.m_scope Is Nothing = False Then
            Return (myDome.m_scope.Alt)
        End If
    End Function

    Function Dome_ScopeAz() As Double
        Dome_ScopeAz = 0.0
        If myDome.m_scope Is Nothing = False Then
            Return (myDome.m_scope.Az)
        End If
    End Function

#End Region

#Region "Implements IDome    - SupportedActions"

    Private Sub SupportedActions_Set()
        ' Each name here has a matching Case in ASCOM_Command_Procesor, which is what makes the
        ' advertised actions work through the Command methods.
        m_SupportedAction.Add("ScopeOn")
        m_SupportedAction.Add("ScopeOff")
        m_SupportedAction.Add("CCDOn")
        m_SupportedAction.Add("CCDOff")
        m_SupportedAction.Add("LightOn")
        m_SupportedAction.Add("LightOff")
        m_SupportedAction.Add("FanOn")
        m_SupportedAction.Add("FanOff")
        m_SupportedAction.Add("Switch_All_On")
        m_SupportedAction.Add("Switch_All_Off")
        m_SupportedAction.Add("Dome_Derotate")
        m_SupportedAction.Add("Dome_Error")
        m_SupportedAction.Add("Dome_Wait_1000ms")
        m_SupportedAction.Add("Dome_ConnectScope")
        m_SupportedAction.Add("Dome_ScopeIsConnected")
        m_SupportedAction.Add("Dome_ScopeRa")
        m_SupportedAction.Add("Dome_ScopeDec")
        m_SupportedAction.Add("Dome_ScopeAz")
        m_SupportedAction.Add("Dome_ScopeAlt")


    End Sub

    Public ReadOnly Property SupportedActions() As System.Collections.ArrayList Implements ASCOM.Interface.IDome.SupportedActions
        Get
            ' Returns the instance's list itself, so a caller that changes it changes what later
            ' callers see.
            Return m_SupportedAction
        End Get
    End Property

#End Region

#Region "Implements IDome - Commands"
    Private Function ASCOM_Command_Procesor(ByVal Command As String) As String

        ' Setter commands fall through to the empty-string return. Query commands return their
        ' value converted to String; for example, Dome_ScopeRa with no telescope gives "0".
        Select Case Command
            Case "ScopeOn"
                Scope = True
            Case "ScopeOff"
                Scope = False
            Case "CCDOn"
                CCD = True
            Case "CCDOff"
                CCD = False
            Case "LightOn"
                Light = True
            Case "LightOff"
                Light = False
            Case "FanOn"
                Fan = True
            Case "FanOff"
                Fan = False
            Case "Switch_All_On"
                Switch_All_On()
            Case "Switch_All_Off"
                Switch_All_Off()
            Case "Dome_Derotate"
                Dome_Derotate()
            Case "Dome_Error"
                Return (Dome_Error())
            Case "Dome_Wait_1000ms"
                Dome_Wait()
            Case "Dome_ConnectScope"               ' keep this here for telescope connect
                Return (Dome_ConnectScope())
            Case "Dome_ScopeIsConnected"
                Return (Dome_ScopeIsConnected())
            Case "Dome_ScopeRa"
                Return (Dome_ScopeRa())
            Case "Dome_ScopeDec"
                Return (Dome_ScopeDec())
            Case "Dome_ScopeAz"
                Return (Dome_ScopeAz())
            Case "Dome_ScopeAlt"
                Return (Dome_ScopeAlt())
        End Select

        ' Reached by the switch commands and by any unrecognized name, so an unknown command is
        ' not reported as an error.
        Return ""

    End Function

#End Region

End Class
