' Simulates a relay card in memory, holding five input and eight output slots as CheckState values
' indexed from 1 by the role enums, with slot 0 left unused. CardOpen runs CardInit on first use,
' which clears every register, loads roles and names from My.Settings and records one card as
' present; CardState_Current then refreshes the registers from those roles. The dome and shutter
' properties turn motion requests into pairs of output lines (an on/off line plus a direction
' line) and read state back from the same lines and from the two shutter limit inputs. Setting a
' channel only writes the output array held by this class.
Option Explicit On

Public Class Class_NoCard
    ''' <summary>
    ''' Slot 0 of each default array is an empty placeholder so that index 1 lines up with the first
    ''' value of TInpRole or TOutRole.
    ''' </summary>
    Public DefInputName() As String = {"", "AzCounter", "RotateCCW", "AtHome", "Open", "Close"}
    Public DefOutputName() As String = {"", "Rotate On/Off", "Rotate CW/CCW", "Shutter On/Off", "Shutter Open/Close", "Telescope", "CCD", "Light", "FAN"}


    Private mInp(5) As CheckState ' Input register
    Private mOut(8) As CheckState ' Most recent output register value
    ''' <summary>
    ''' Arrays are reference types, so these fields start as the very same array objects as
    ''' DefInputName and DefOutputName, and renaming a slot through InputName or OutputName also
    ''' changes the public default arrays.
    ''' </summary>
    Private mInputName() As String = DefInputName ' Names of the inputs
    Private mOutputName() As String = DefOutputName ' Names of the outputs
    ''' <summary>
    ''' Every role is 0 until CardInit or SetInpOutRolesAndNamesFromDefSettings runs, and a role of
    ''' 0 makes GetInput match no case.
    ''' </summary>
    Private mInpRole(5) As TInpRole
    Private mOutRole(8) As TOutRole

    ''' <summary>
    ''' Values start at 1 so that each member doubles as its slot index in mInp, mInpRole and
    ''' mInputName.
    ''' </summary>
    Enum TInpRole As Byte
        AzCounter = 1
        RotateCCW
        AtHome
        Open
        Close
    End Enum
    Enum TOutRole
        RotateOnOff = 1
        RotateCwCcw
        ShutterOnOff
        ShutterOpenClose
        TelescopeOnOff
        CCDOnOff
        LightOnOff
        FanOnOff
    End Enum
    ''' <summary>
    ''' DomeUnknown is -1 and DomeStop is 0, so the remaining members follow as 1, 2 and 3; the
    ''' DomeState getter only ever produces DomeStop, DomeRotateCCW or DomeRotateCw.
    ''' </summary>
    Enum TDomeState
        DomeUnknown = -1
        DomeStop
        DomeRotateCCW
        DomeRotateCw
        DomeRotateTo
    End Enum
    ''' <summary>
    ''' ShutterUnknown is -1 and ShutterStop is 0, and the rest follow as 1 to 4.
    ''' </summary>
    Enum TShutterState
        ShutterUnknown = -1
        ShutterStop
        ShutterIsOpening
        ShutterIsClosing
        ShutterIsOpen
        ShutterIsClose
    End Enum
    Enum TAction As Byte
        DoNothing
        DomeDoNothing
        DomeStop
        DomeRotateCW
        DomeRotateCCW
        DomeGoToAzPosition
        DomeGoToHomePosition
        DomeGoToParkPosition
        DomeSyncWithScope
        DomeTrackSky
        DomeCalibrate
        ShutterDoNothing
        ShutterOpen
        ShutterClose
        ShutterStop
    End Enum

    Private Card As New Object
    ''' <summary>
    ''' CardHandler and CardCounts are Object, so comparisons such as CardCounts = 0 are resolved at
    ''' run time.
    ''' </summary>
    Private CardHandler As Object = 0
    Private CardCounts As Object = 0
    Private CardList As Object = Nothing
    ''' <summary>
    ''' CardState is -1 while no card is counted and 0 once CardExists is true.
    ''' </summary>
    Private CardState As Integer = -1
    Dim CardStateCurrent As Long = -1 ' most recent card state count
    ''' <summary>
    ''' CardStateOld starts at -1, which differs from the 0 that CardState_Current computes, so the
    ''' first read of that property refreshes the registers; only the CardState_Old setter changes
    ''' it.
    ''' </summary>
    Dim CardStateOld As Long = -1 ' cached copy of state count
    Private CardActionCurrent As TAction
    Private CardActionOld As TAction
    Private Dome_State As TDomeState = TDomeState.DomeStop
    ''' <summary>
    ''' Field initializers run in declaration order, so both command fields start equal to DomeStop.
    ''' </summary>
    Private Dome_Command As TDomeState = Dome_State
    Private Dome_Command_Old As TDomeState = Dome_State
    Private Shutter_State As TShutterState = TShutterState.ShutterStop
    ''' <summary>
    ''' Shutter_Command starts at ShutterStop, so ShutterState reports ShutterUnknown until a
    ''' different command is stored or a limit input is on.
    ''' </summary>
    Private Shutter_Command As TShutterState = Shutter_State
    Private Shutter_Command_Old As TShutterState = Shutter_State
    Private ErrorNum As Object

    ' --------------------------------------------------------------------
    ' Parameters loaded during startup
    ' --------------------------------------------------------------------

    Private Sub GetOutputNamesFromDefSettings()
        ' Output slot n takes its display name from relay name setting n, which overwrites the
        ' shared default array described above.
        OutputName(TOutRole.RotateOnOff) = My.Settings.Def_Relays_Name_1
        OutputName(TOutRole.RotateCwCcw) = My.Settings.Def_Relays_Name_2
        OutputName(TOutRole.ShutterOnOff) = My.Settings.Def_Relays_Name_3
        OutputName(TOutRole.ShutterOpenClose) = My.Settings.Def_Relays_Name_4
        OutputName(TOutRole.TelescopeOnOff) = My.Settings.Def_Relays_Name_5
        OutputName(TOutRole.CCDOnOff) = My.Settings.Def_Relays_Name_6
        OutputName(TOutRole.LightOnOff) = My.Settings.Def_Relays_Name_7
        OutputName(TOutRole.FanOnOff) = My.Settings.Def_Relays_Name_8
    End Sub
    Private Sub GetInputNamesFromDefSettings()
        InputName(TInpRole.AzCounter) = My.Settings.Def_Sensor_Name_1
        InputName(TInpRole.RotateCCW) = My.Settings.Def_Sensor_Name_2
        InputName(TInpRole.AtHome) = My.Settings.Def_Sensor_Name_3
        InputName(TInpRole.Open) = My.Settings.Def_Sensor_Name_4
        InputName(TInpRole.Close) = My.Settings.Def_Sensor_Name_5
    End Sub
    Private Sub GetOutRoleFromDefSettings()
        ' Each output slot gets a role from the settings; inside this class the roles are read
        ' only by OutRoleToOutput.
        OutRole(TOutRole.RotateOnOff) = My.Settings.Def_Relays_Role_Number_1_Rotation_On_Off
        OutRole(TOutRole.RotateCwCcw) = My.Settings.Def_Relays_Role_Number_2_Cw_CCw
        OutRole(TOutRole.ShutterOnOff) = My.Settings.Def_Relays_Role_Number_3_Shutter_On_Off
        OutRole(TOutRole.ShutterOpenClose) = My.Settings.Def_Relays_Role_Number_4_Shutter_Up_Down
        OutRole(TOutRole.TelescopeOnOff) = My.Settings.Def_Relays_Role_Number_5_Scope_On_Off
        OutRole(TOutRole.CCDOnOff) = My.Settings.Def_Relays_Role_Number_6_CCD_On_Off
        OutRole(TOutRole.LightOnOff) = My.Settings.Def_Relays_Role_Number_7_Free_1
        OutRole(TOutRole.FanOnOff) = My.Settings.Def_Relays_Role_Number_8_Free_2
    End Sub
    Private Sub GetInputRoleFromDefSettings()
        ' These roles decide which input slot each slot is refreshed from in CardState_Current,
        ' through GetInput.
        InpRole(TInpRole.AzCounter) = My.Settings.Def_Sensor_Role_Number_1_Az_Counter
        InpRole(TInpRole.RotateCCW) = My.Settings.Def_Sensor_Role_Number_2_Rotate_CCW
        InpRole(TInpRole.AtHome) = My.Settings.Def_Sensor_Role_Number_3_Home
        InpRole(TInpRole.Open) = My.Settings.Def_Sensor_Role_Number_4_Shutter_On
        InpRole(TInpRole.Close) = My.Settings.Def_Sensor_Role_Number_5_Shutter_Off
    End Sub

    ' --------------------------------------------------------------------
    ' Private initialization handler
    ' --------------------------------------------------------------------
    Private Function CardInit() As Object
        Dim i As Integer
        ' The loops cover slots 1 to 5 and 1 to 8, so slot 0 of each register is never cleared.
        For i = TInpRole.AzCounter To TInpRole.Close
            Inp(i) = CheckState.Unchecked
        Next
        For i = TOutRole.RotateOnOff To TOutRole.FanOnOff
            Out(i) = CheckState.Unchecked
        Next
        ' Roles and names are loaded after the registers are cleared, so a settings value never
        ' depends on the old register contents.
        GetInputRoleFromDefSettings()
        GetOutRoleFromDefSettings()
        GetOutputNamesFromDefSettings()
        GetInputNamesFromDefSettings()
        ' A zero count becomes 1 and a nonzero count is kept, so CardExists is true after the
        ' first CardInit.
        If CardCounts = 0 Then
            CardCounts = 1
        End If
        Return (CardCounts)
    End Function

    ' --------------------------------------------------------------------
    ' Property handlers for Relay Board characteristics
    ' --------------------------------------------------------------------

    Private ReadOnly Property GetInput(ByVal i As TInpRole) As CheckState
        Get
            ' The case is chosen on the role assigned to slot i, not on i itself: with InpRole(2)
            ' = AtHome, GetInput(2) returns Inp(3); a role of 0 or any value outside 1 to 5
            ' matches no case and the getter returns the default, Unchecked.
            Select Case InpRole(i)
                Case TInpRole.AzCounter
                    Return Inp1
                Case TInpRole.RotateCCW
                    Return Inp2
                Case TInpRole.AtHome
                    Return Inp3
                Case TInpRole.Open
                    Return Inp4
                Case TInpRole.Close
                    Return Inp5
            End Select
        End Get
    End Property
    Private ReadOnly Property GetOutput(ByVal i As TOutRole) As CheckState
        Get
            ' Unlike GetInput, this selects on i directly, so GetOutput(i) is always Out(i) and
            ' the output roles play no part.
            Select Case i
                Case TOutRole.RotateOnOff
                    Return Out1
                Case TOutRole.RotateCwCcw
                    Return Out2
                Case TOutRole.ShutterOnOff
                    Return Out3
                Case TOutRole.ShutterOpenClose
                    Return Out4
                Case TOutRole.TelescopeOnOff
                    Return Out5
                Case TOutRole.CCDOnOff
                    Return Out6
                Case TOutRole.LightOnOff
                    Return Out7
                Case TOutRole.FanOnOff
                    Return Out8
            End Select
        End Get
    End Property
    Private Function OutRoleToOutput(ByVal i As TOutRole) As TOutRole
        ' Returns the role stored for output slot i.
        OutRoleToOutput = OutRole(i)
    End Function
    Private ReadOnly Property Inp1() As CheckState
        Get
            Return Inp(TInpRole.AzCounter)
        End Get
    End Property
    Private ReadOnly Property Inp2() As CheckState
        Get
            Return Inp(TInpRole.RotateCCW)
        End Get
    End Property
    Private ReadOnly Property Inp3() As CheckState
        Get
            Return Inp(TInpRole.AtHome)
        End Get
    End Property
    Private ReadOnly Property Inp4() As CheckState
        Get
            Return Inp(TInpRole.Open)
        End Get
    End Property
    Private ReadOnly Property Inp5() As CheckState
        Get
            Return Inp(TInpRole.Close)
        End Get
    End Property
    Private ReadOnly Property Out1() As CheckState
        Get
            Return Out(TOutRole.RotateOnOff)
        End Get
    End Property
    Private ReadOnly Property Out2() As CheckState
        Get
            Return Out(TOutRole.RotateCwCcw)
        End Get
    End Property
    Private ReadOnly Property Out3() As CheckState
        Get
            Return Out(TOutRole.ShutterOnOff)
        End Get
    End Property
    Private ReadOnly Property Out4() As CheckState
        Get
            Return Out(TOutRole.ShutterOpenClose)
        End Get
    End Property
    Private ReadOnly Property Out5() As CheckState
        Get
            Return Out(TOutRole.TelescopeOnOff)
        End Get
    End Property
    Private ReadOnly Property Out6() As CheckState
        Get
            Return Out(TOutRole.CCDOnOff)
        End Get
    End Property
    Private ReadOnly Property Out7() As CheckState
        Get
            Return Out(TOutRole.LightOnOff)
        End Get
    End Property
    Private ReadOnly Property Out8() As CheckState
        Get
            Return Out(TOutRole.FanOnOff)
        End Get
    End Property

    ''' <summary>
    ''' Input register
    ''' </summary>
    ''' <value>TInpRole</value>
    ''' <returns>CheckState</returns>
    ''' <remarks>TInpRole: 
    ''' <br/>AzCounter =1, RotateCCW, AtHome, Open, Close</remarks>
    Public Property Inp(ByVal i As TInpRole) As CheckState
        Get
            ' Valid indices are 0 to 5; any larger value raises IndexOutOfRangeException from the
            ' array.
            Return mInp(i)
        End Get
        Set(ByVal value As CheckState)
            mInp(i) = value
        End Set
    End Property
    ''' <summary>
    ''' Output register
    ''' </summary>
    ''' <value>TOutRole</value>
    ''' <returns>CheckState</returns>
    ''' <remarks></remarks>
    Public Property Out(ByVal i As TOutRole) As CheckState
        Get
            ' Valid indices are 0 to 8, slot 0 being unused by the role-based code.
            Return mOut(i)
        End Get
        Set(ByVal value As CheckState)
            mOut(i) = value
        End Set
    End Property
    Public Property InputName(ByVal i As TInpRole) As String
        Get
            Return mInputName(i)
        End Get
        Set(ByVal value As String)
            mInputName(i) = value
        End Set
    End Property
    Public Property OutputName(ByVal i As TOutRole) As String
        Get
            Return mOutputName(i)
        End Get
        Set(ByVal value As String)
            mOutputName(i) = value
        End Set
    End Property
    ''' <summary>
    ''' Input register Role
    ''' </summary>
    ''' <value>TInpRole</value>
    ''' <returns>TInpRole</returns>
    ''' <remarks></remarks>
    Public Property InpRole(ByVal i As TInpRole) As TInpRole
        Get
            Return mInpRole(i)
        End Get
        Set(ByVal value As TInpRole)
            mInpRole(i) = value
        End Set
    End Property
    Public Property OutRole(ByVal i As TOutRole) As TOutRole
        Get
            Return mOutRole(i)
        End Get
        Set(ByVal value As TOutRole)
            mOutRole(i) = value
        End Set
    End Property

    ' --------------------------------------------------------------------
    ' Other Relay Properties, Functions and Methods
    ' --------------------------------------------------------------------

    Public ReadOnly Property CardName() As Object
        Get
            CardName = "MiveViaUSBCard"
        End Get
    End Property

    'Reset Inp&Out Name&Role
    Public Sub SetInpOutRolesAndNamesFromDefSettings()
        ' Loads the same settings as CardInit but leaves the registers and CardCounts untouched,
        ' so it can be called on an open card.
        GetInputRoleFromDefSettings()
        GetOutRoleFromDefSettings()
        GetOutputNamesFromDefSettings()
        GetInputNamesFromDefSettings()
    End Sub
    Public Function CardOpen() As Object
        ' On the first call CardCounts is 0, so CardInit sets it to 1 and the handler becomes 1;
        ' later calls skip the initialization and return 1 again.
        If CardCounts = 0 Then
            CardInit()
        End If
        If CardCounts > 0 Then
            CardHandler = 1
        Else
            CardHandler = 0
        End If
        Return (CardHandler)
    End Function
    Public Sub CardClose()
        If CardHandler > 0 Then
            Return
        End If
    End Sub

    Public ReadOnly Property CardStateTxt() As String
        Get
            ' Any nonzero count reports a connected card.
            Select Case CardCounts
                Case 0
                    Return "NoCard Card not found"
                Case Else
                    Return "NoCard is connected"
            End Select
        End Get
    End Property
    Public ReadOnly Property CardExists() As Boolean
        Get
            If CardCounts > 0 Then
                CardExists = True
            Else
                CardExists = False
            End If
        End Get
    End Property

    Public Property GetInputName(ByVal i As Byte) As String
        Get
            ' The Byte is widened to TInpRole, so 0 to 5 are the valid indices; GetOutputName
            ' accepts 0 to 8 in the same way.
            Return InputName(i)
        End Get
        Set(ByVal value As String)
            InputName(i) = value
        End Set
    End Property
    Public Property GetOutputName(ByVal i As Byte) As String
        Get
            Return OutputName(i)
        End Get
        Set(ByVal value As String)
            OutputName(i) = value
        End Set
    End Property
    ''' <summary>
    ''' BitConverter.GetBytes on an Integer yields four bytes, giving a 32-bit BitArray whose index
    ''' 0 is the least significant bit on a little-endian platform; for value 5, bit 0 and bit 2
    ''' return Checked and bit 1 returns Unchecked.
    ''' </summary>
    Public Shared Function getBit(ByVal value As Integer, ByVal BitNumber As Integer) As CheckState
        getBit = CheckState.Unchecked
        Dim bits As New System.Collections.BitArray(BitConverter.GetBytes(value))
        If bits.Length >= BitNumber Then
            If bits(BitNumber) Then
                getBit = CheckState.Checked
            Else
                getBit = CheckState.Unchecked
            End If
        End If
    End Function

    Public Property CardState_Old() As Long
        Set(ByVal value As Long)
            CardStateOld = value
        End Set
        Get
            ' The getter returns -1 whatever was stored; the stored value is read only inside
            ' CardState_Current.
            Return (-1)
        End Get
    End Property
    Public ReadOnly Property CardState_Current() As Long
        Get
            ' The state is recomputed on every read: -1 when no card is counted, otherwise 0.
            CardState = -1
            If CardExists Then
                CardState = 0
                'If the card state has changed, update the association layer
                If CardStateOld <> CardState Then
                    ' Update outputs
                    Dim i As Integer
                    ' GetOutput(i) reads Out(i), so this loop writes each output back to itself.
                    For i = 1 To 8
                        Out(i) = GetOutput(i)
                    Next
                    ' Update inputs
                    For i = 1 To 5
                        ' Input slot i takes the value of the slot named by InpRole(i), and the
                        ' loop writes in place in ascending order, so a slot rewritten earlier in
                        ' the loop feeds any later slot that points to it; with roles 1 to 5 in
                        ' order, nothing changes.
                        Inp(i) = GetInput(i)
                    Next
                End If
                ' Records the computed state; CardStateCurrent is not read anywhere else in this
                ' class.
                CardStateCurrent = CardState
            End If
            Return (CardState)
        End Get
    End Property
    Public Property DomeCommand() As TDomeState
        Get
            Return Dome_Command
        End Get
        Set(ByVal value As TDomeState)
            Dome_Command = value
        End Set
    End Property
    Public Property DomeCommandOld() As TDomeState
        Get
            Return Dome_Command_Old
        End Get
        Set(ByVal value As TDomeState)
            Dome_Command_Old = value
        End Set
    End Property
    Public ReadOnly Property DomeState() As TDomeState
        Get
            ' The direction and on/off lines are decoded in order and the last match wins: Out1 on
            ' with Out2 on gives CCW, Out1 on with Out2 off gives CW, and both off gives Stop.
            ' Out1 off with Out2 on matches nothing, so the previous Dome_State is returned.
            If DomeRotateCCW = CheckState.Checked Then Dome_State = TDomeState.DomeRotateCCW
            If DomeRotateCW = CheckState.Checked Then Dome_State = TDomeState.DomeRotateCw
            If DomeStop = CheckState.Checked Then Dome_State = TDomeState.DomeStop
            Return Dome_State
        End Get
    End Property
    Public ReadOnly Property DomeStateTxt() As String
        Get
            DomeStateTxt = ""
            ' This reads the cached Dome_State, so the DomeState getter has to run first for the
            ' text to be current; DomeUnknown and DomeRotateTo leave the empty string.
            Select Case Dome_State
                Case TDomeState.DomeStop
                    DomeStateTxt = "Stop"
                Case TDomeState.DomeRotateCw
                    DomeStateTxt = "Rotate CW"
                Case TDomeState.DomeRotateCCW
                    DomeStateTxt = "Rotate CCW"
            End Select
        End Get
    End Property 'DomeState

    Public Property DomeRotateCCW() As CheckState
        Get
            DomeRotateCCW = CheckState.Unchecked
            ' CCW is reported only when both the on/off line and the direction line are on.
            If Out1 = CheckState.Checked And Out2 = CheckState.Checked Then DomeRotateCCW = CheckState.Checked
        End Get
        Set(ByVal value As CheckState)
            ' The setter drives only the on/off line (Out1) with the value as given, so direction
            ' comes from whatever Out2 already holds.
            setStateOutDigitalChannel(TOutRole.RotateOnOff, value)
        End Set
    End Property
    Public Property DomeRotateCW() As CheckState
        Get
            DomeRotateCW = CheckState.Unchecked
            If Out1 = CheckState.Checked And Out2 = CheckState.Unchecked Then DomeRotateCW = CheckState.Checked
        End Get
        Set(ByVal value As CheckState)
            ' The setter drives only the direction line (Out2), inverted: Checked clears it for
            ' CW, Unchecked sets it for CCW, and Indeterminate passes through unchanged. Setting
            ' DomeRotateCW = Checked and then DomeRotateCCW = Checked leaves Out1 on and Out2 off,
            ' which DomeState reads as DomeRotateCw.
            setStateOutDigitalChannel(TOutRole.RotateCwCcw, If(value = CheckState.Checked, CheckState.Unchecked, If(value = CheckState.Unchecked, CheckState.Checked, value)))
        End Set
    End Property
    Public Property DomeStop() As CheckState
        Get
            DomeStop = CheckState.Unchecked
            If Out1 = CheckState.Unchecked And Out2 = CheckState.Unchecked Then DomeStop = CheckState.Checked
        End Get
        Set(ByVal value As CheckState)
            ' Both rotation lines are cleared whatever value is assigned.
            CardClearDigitalChannel(TOutRole.RotateOnOff)
            CardClearDigitalChannel(TOutRole.RotateCwCcw)

        End Set
    End Property 'DomeRotate
    Public Sub DomeRotate(ByVal direction As TDomeState, ByVal DeltaAzCounter As UInt16)
        Select Case direction
            Case TDomeState.DomeRotateCCW
            Case TDomeState.DomeRotateCw
        End Select
    End Sub
    Public Property ShutterCommand() As TShutterState
        Get
            Return Shutter_Command
        End Get
        Set(ByVal value As TShutterState)
            Shutter_Command = value
        End Set
    End Property
    Public Property ShutterCommandOld() As TShutterState
        Get
            Return Shutter_Command_Old
        End Get
        Set(ByVal value As TShutterState)
            Shutter_Command_Old = value
        End Set
    End Property
    Public ReadOnly Property ShutterState() As TShutterState
        Get
            ' Under implicit conversion, Unchecked counts as False while Checked and Indeterminate
            ' count as True. The checks run in order and each later match overwrites the earlier
            ' ones, so the limit inputs override anything decoded from the motor lines.
            If ShutterClose Then Shutter_State = TShutterState.ShutterIsClosing
            If ShutterOpen Then Shutter_State = TShutterState.ShutterIsOpening
            If ShutterStop Then Shutter_State = TShutterState.ShutterStop
            If Inp(TInpRole.Open) Then Shutter_State = TShutterState.ShutterIsOpen
            ' If both limit inputs are on, this line runs last and the result is ShutterIsClose.
            If Inp(TInpRole.Close) Then Shutter_State = TShutterState.ShutterIsClose

            ' A stop command with neither limit input on means the position cannot be known, so
            ' the result becomes ShutterUnknown whatever the motor lines showed.
            If Shutter_Command = TShutterState.ShutterStop And Inp(TInpRole.Open) = CheckState.Unchecked And Inp(TInpRole.Close) = CheckState.Unchecked Then Shutter_State = TShutterState.ShutterUnknown

            Return Shutter_State
        End Get
    End Property
    Public ReadOnly Property ShutterStateTxt() As String
        Get
            ShutterStateTxt = "Shutter Error"
            ' This reads the cached Shutter_State, so the ShutterState getter has to run first;
            ' any unmatched value stays "Shutter Error".
            Select Case Shutter_State
                Case TShutterState.ShutterIsOpen
                    ShutterStateTxt = "Open"
                Case TShutterState.ShutterIsClose
                    ShutterStateTxt = "Close"
                Case TShutterState.ShutterStop
                    ShutterStateTxt = "Stopped"
                Case TShutterState.ShutterIsClosing
                    ShutterStateTxt = "Closing Now"
                Case TShutterState.ShutterIsOpening
                    ShutterStateTxt = "Opening Now"
                Case TShutterState.ShutterUnknown
                    ShutterStateTxt = "Shutter Error"
            End Select
        End Get
    End Property 'ShutterState
    Public Property ShutterOpen() As CheckState
        Get
            ShutterOpen = CheckState.Unchecked
            ' Open is reported only when both the shutter on/off line and the open/close line are
            ' on.
            If Out3 = CheckState.Checked And Out4 = CheckState.Checked Then ShutterOpen = CheckState.Checked
        End Get
        Set(value As CheckState)
            ' The setter drives only the on/off line (Out3); the direction comes from the
            ' ShutterClose setter.
            setStateOutDigitalChannel(TOutRole.ShutterOnOff, value)
        End Set
    End Property 'ShutterOpen
    Public Property ShutterClose() As CheckState
        Get
            ShutterClose = CheckState.Unchecked
            ' Close means the shutter on/off line is on while the open/close line is off.
            If Out3 = CheckState.Checked And Out4 = CheckState.Unchecked Then ShutterClose = CheckState.Checked
        End Get
        Set(value As CheckState)
            ' The setter drives only the open/close line (Out4). Checked here clears the line,
            ' which the getters read as close.
            setStateOutDigitalChannel(TOutRole.ShutterOpenClose, If(value = CheckState.Checked, CheckState.Unchecked, If(value = CheckState.Unchecked, CheckState.Checked, value)))
        End Set
    End Property 'ShutterClose
    Public Property ShutterStop() As CheckState
        Get
            ShutterStop = CheckState.Unchecked
            If Out3 = CheckState.Unchecked And Out4 = CheckState.Unchecked Then ShutterStop = CheckState.Checked
        End Get
        Set(value As CheckState)
            ' Both shutter lines are cleared whatever value is assigned.
            CardClearDigitalChannel(TOutRole.ShutterOnOff)
            CardClearDigitalChannel(TOutRole.ShutterOpenClose)
        End Set
    End Property 'ShutterStop

    Public Property TelescopeOnOff() As CheckState
        Get
            TelescopeOnOff = CheckState.Unchecked
            If Out5 = CheckState.Checked Then TelescopeOnOff = CheckState.Checked
        End Get
        Set(value As CheckState)
            ' The net effect is Out5 = value; an Indeterminate value is stored as is but the
            ' getter reads it as Unchecked.
            setStateOutDigitalChannel(TOutRole.TelescopeOnOff, value)
            If value = CheckState.Unchecked Then CardClearDigitalChannel(TOutRole.TelescopeOnOff)
            If value = CheckState.Checked Then CardSetDigitalChannel(TOutRole.TelescopeOnOff)
        End Set
    End Property
    Public Property CCDOnOff() As CheckState
        Get
            CCDOnOff = CheckState.Unchecked
            If Out6 = CheckState.Checked Then CCDOnOff = CheckState.Checked
        End Get
        Set(value As CheckState)
            ' As with the light and fan setters, only Out6 is written, and only a Checked register
            ' reads back as on.
            setStateOutDigitalChannel(TOutRole.CCDOnOff, value)
        End Set
    End Property
    Public Property LightOnOff() As CheckState
        Get
            LightOnOff = CheckState.Unchecked
            If Out7 = CheckState.Checked Then LightOnOff = CheckState.Checked
        End Get
        Set(value As CheckState)
            setStateOutDigitalChannel(TOutRole.LightOnOff, value)
        End Set
    End Property
    Public Property FanOnOff() As CheckState
        Get
            FanOnOff = CheckState.Unchecked
            If Out8 = CheckState.Checked Then FanOnOff = CheckState.Checked
        End Get
        Set(value As CheckState)
            setStateOutDigitalChannel(TOutRole.FanOnOff, value)
        End Set
    End Property
    Public Sub CardSetCounterDebounceTime(ByVal CounterNr As Byte, ByVal DebounceTime As Integer)

    End Sub

    Public Sub CardClearAllDigital()

    End Sub
    Public Sub CardSetDigitalChannel(ByVal Channel As TOutRole)
        ' Setting and clearing a channel only write the output register here; no other state
        ' changes.
        Out(Channel) = CheckState.Checked
    End Sub
    Public Sub CardClearDigitalChannel(ByVal Channel As TOutRole)
        Out(Channel) = CheckState.Unchecked
    End Sub
    Public Sub setStateOutDigitalChannel(ByVal Channel As TOutRole, ByVal state As CheckState)
        ' Writing the value a channel already holds does nothing. Otherwise the value is stored
        ' and the matching set or clear call writes it again, while Indeterminate is stored with
        ' no further call.
        If Out(Channel) <> state Then
            Out(Channel) = state
            Select Case state
                Case CheckState.Checked
                    CardSetDigitalChannel(Channel)
                Case CheckState.Unchecked
                    CardClearDigitalChannel(Channel)
            End Select
        End If
    End Sub
    Public Sub CardResetCounter(ByVal CounterNr As Integer)
    End Sub
    Public Function CardReadCounter(ByVal CounterNr As Integer) As Integer
        CardReadCounter = 0
    End Function
End Class
