' Drives a USB dome controller card through the Card library object. CardOpen finds and opens the
' device, then pushes the counter, sensor, shutter and power settings from My.Settings to it, and
' the other members read or switch its channels afterwards. Each poll of CardState_Current reads
' every digital line into one 64-bit word. When that word differs from CardState_Old, the poll
' refreshes the mInp and mOut caches through GetInput, GetOutput and the bit properties Inp1 to
' Inp13 and Out1 to Out18. The dome, shutter and relay properties read only those caches, and
' writes go through setStateOutDigitalChannel, which maps a role to a card channel with OutRole;
' every card call shares CardHandler and MyError.ErrorNum.
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Collections
Imports System.Collections.BitArray
Imports System.BitConverter

Public Class MiveViaCard_v20

    ''' <summary>
    ''' Index 0 of both default name tables is an empty entry, so indices 1 to 13 and 1 to 18, the
    ''' ones CardInit and CardState_Current loop over, hold the names.
    ''' </summary>
    Public DefInputName() As String = New String() {"", "AzCounter", "RotateCCW", "AtHome", "Shutter 1 Open", "Shutter 1 Close", "PowerFailure", "Observatory Safe", "Cloud Sensor", "Rain Sensor", "Scope At Home", "Free Input", "Shutter 2 Open", "Shutter 2 Close"}
    Public DefOutputName() As String = New String() {"", "Rotate CCW", "Rotate CW", "Shutter Open", "Shutter Close", "Telescope", "CCD", "Light", "FAN", "Relase 1", "Relase 2", "Relase 3", "Relase 4", "Shutter 2 Open", "Shutter 2 Close", "Shift", "Scope Sync", "Wind Sync", "Weather Protect"}

    ''' <summary>
    ''' mInp and mOut are the caches filled by CardState_Current. Index 0 is never touched by the
    ''' loops in CardInit or CardState_Current, which run 1 to 13 and 1 to 18.
    ''' </summary>
    Private mInp(13) As CheckState
    Private mOut(18) As CheckState
    ''' <summary>
    ''' Assigning an array shares it rather than copying it, so writes through InputName and
    ''' OutputName also change DefInputName and DefOutputName of the same instance.
    ''' </summary>
    Private mInputName() As String = DefInputName
    Private mOutputName() As String = DefOutputName
    ''' <summary>
    ''' For each input role, mInpRole holds the role whose physical bit GetInput reads. For each
    ''' output role, mOutRole holds the card channel number that CardSetDigitalChannel writes and
    ''' the case that GetOutput selects.
    ''' </summary>
    Private mInpRole(13) As CardIo.TInpRole
    Private mOutRole(18) As CardIo.TOutRole

    ''' <summary>
    ''' Every hardware call below passes CardHandler from CardOpen and MyError.ErrorNum, which
    ''' CardState_Current, CardExists and DomeState then check.
    ''' </summary>
    Private Card As New DCMlib_v2_0.DCMClass_v2_0
    ''' <summary>
    ''' CardHandler stays 0 until CardOpen opens a device, and CardClose sets it back to 0.
    ''' CardCounts is the number of devices found, and CardList is the list that FindDevices fills
    ''' and that CardOpen indexes with Def_Card_USBdress.
    ''' </summary>
    Private CardHandler = 0
    Private CardCounts = 0
    Private CardList = Nothing
    ''' <summary>
    ''' CardState is the last raw word read by CardState_Current and the source for every Inp and
    ''' Out bit property. It is set to 0 at the start of each read, so without a card every bit
    ''' reads Unchecked.
    ''' </summary>
    Private CardState As UInt64 = 0
    Private CardStateCurrent As UInt64 = 0
    ''' <summary>
    ''' CardStateOld is changed only through CardState_Old, so CardState_Current keeps refreshing
    ''' the caches on every poll until a caller stores the new word there.
    ''' </summary>
    Private CardStateOld As UInt64 = 0
    Private CardActionCurrent As CardIo.TAction
    Private CardActionOld As CardIo.TAction

    ''' <summary>
    ''' Dome_State holds whatever DomeState last computed or FindHome set, and DomeStateTxt reports
    ''' that stored value rather than reading the card.
    ''' </summary>
    Private Dome_State As CardIo.TDomeState = CardIo.TDomeState.DomeStop
    Private Dome_Command As CardIo.TDomeState = CardIo.TDomeState.DomeStop
    Private Dome_Command_Old As CardIo.TDomeState = CardIo.TDomeState.DomeStop
    Private Shutter_State As CardIo.TShutterState = CardIo.TShutterState.ShutterStop
    Private Shutter_Command As CardIo.TShutterState = CardIo.TShutterState.ShutterStop
    Private Shutter_Command_Old As CardIo.TShutterState = CardIo.TShutterState.ShutterStop

    Private mOnOfAllState As CheckState = CheckState.Unchecked

    ''' <summary>
    ''' MyError.ErrorNum is shared by every card call in the class. A nonzero value left by one call
    ''' stays visible to CardExists and DomeState until CardOpen or the ErrorNumber setter sets it
    ''' again.
    ''' </summary>
    Private MyError As New MyError
    ''' <summary>
    ''' m_CounterAz keeps the raw counter from CardReadCounter, including negative readings that the
    ''' function wraps only in its return value.
    ''' </summary>
    Private m_CounterAz As Long = 0
    Private mSavePosition As Boolean = True
    Private m_CardRotateCounter As Long = 0
    ''' <summary>
    ''' Only Input_PowerFailure sets m_PowerFailure, and Inp12 returns it, so the PowerFailure input
    ''' role keeps its last read value between those reads.
    ''' </summary>
    Private m_PowerFailure = CheckState.Unchecked
    Private m_Power_Status As CardIo.PowerStatus = CardIo.PowerStatus.PowerOk
    ''' <summary>
    ''' m_Pover_Status_Counter counts consecutive PowerFail readings for GetPowerStatus and stops
    ''' growing at m_Power_Status_Counter_Max, which comes from settings.
    ''' </summary>
    Private m_Pover_Status_Counter As Integer = 0
    Private m_Shutter_Power_OnlyAtHome As Integer = 0
    Private m_Power_Status_Counter_Max As Integer = My.Settings.Def_GoToPowerFail_Counter_Max
    ''' <summary>
    ''' The shutter counters start from stored settings, and the MaxValue fields are the learned
    ''' full-open counts. Shutter_1_Degrees_Position and Shutter_2_Degrees_Position scale the
    ''' counters against these maxima and the MaxOpening_Degree values.
    ''' </summary>
    Private m_shutter_1_counter As Long = My.Settings.Def_Shutter_1_Counter
    Private m_shutter_2_counter As Long = My.Settings.Def_Shutter_2_Counter
    Private m_shutter_1_Counter_MaxValue As Long = My.Settings.Def_Shutter_1_Counter_MaxValue
    Private m_shutter_2_Counter_MaxValue As Long = My.Settings.Def_Shutter_2_Counter_MaxValue
    Private m_shutter_1_MaxOpening_Degree As Double = My.Settings.Def_Shutter_1_MaxOpening_Degree
    Private m_shutter_2_MaxOpening_Degree As Double = My.Settings.Def_Shutter_2_MaxOpening_Degree

    ''' <summary>
    ''' Loads display names for output roles 1 to 14 from settings, while the four extra roles get
    ''' fixed names in this sub.
    ''' </summary>
    Private Sub GetOutputNamesFromDefSettings()
        OutputName(CardIo.TOutRole.RotateCCW) = My.Settings.Def_Relays_Name_01
        OutputName(CardIo.TOutRole.RotateCW) = My.Settings.Def_Relays_Name_02
        OutputName(CardIo.TOutRole.Shutter_1_Open) = My.Settings.Def_Relays_Name_03
        OutputName(CardIo.TOutRole.Shutter_1_Close) = My.Settings.Def_Relays_Name_04
        OutputName(CardIo.TOutRole.TelescopeOnOff) = My.Settings.Def_Relays_Name_05
        OutputName(CardIo.TOutRole.CCDOnOff) = My.Settings.Def_Relays_Name_06
        OutputName(CardIo.TOutRole.LightOnOff) = My.Settings.Def_Relays_Name_07
        OutputName(CardIo.TOutRole.FanOnOff) = My.Settings.Def_Relays_Name_08
        OutputName(CardIo.TOutRole.Rel1) = My.Settings.Def_Relays_Name_09
        OutputName(CardIo.TOutRole.Rel2) = My.Settings.Def_Relays_Name_10
        OutputName(CardIo.TOutRole.Rel3) = My.Settings.Def_Relays_Name_11
        OutputName(CardIo.TOutRole.Rel4) = My.Settings.Def_Relays_Name_12
        OutputName(CardIo.TOutRole.Shutter_2_Open) = My.Settings.Def_Relays_Name_13
        OutputName(CardIo.TOutRole.Shutter_2_Close) = My.Settings.Def_Relays_Name_14
        OutputName(CardIo.TOutRole.Shift) = "Shift"
        OutputName(CardIo.TOutRole.ScopeSync) = "Scope Sync"
        OutputName(CardIo.TOutRole.WindSync) = "Wind Sync"
        OutputName(CardIo.TOutRole.WeatherProtect) = "Weather Protect"
    End Sub

    ''' <summary>
    ''' Only seven input names are loaded from settings, so names for the other input roles keep
    ''' whatever the shared DefInputName array holds.
    ''' </summary>
    Private Sub GetInputNamesFromDefSettings()
        InputName(CardIo.TInpRole.AzCounter) = My.Settings.Def_Sensor_Name_01
        InputName(CardIo.TInpRole.RotateCCW) = My.Settings.Def_Sensor_Name_02
        InputName(CardIo.TInpRole.AtHome) = My.Settings.Def_Sensor_Name_03
        InputName(CardIo.TInpRole.Shutter_1_Open) = My.Settings.Def_Sensor_Name_04
        InputName(CardIo.TInpRole.Shutter_1_Close) = My.Settings.Def_Sensor_Name_05
        InputName(CardIo.TInpRole.Shutter_2_Open) = My.Settings.Def_Sensor_Name_06
        InputName(CardIo.TInpRole.Shutter_2_Close) = My.Settings.Def_Sensor_Name_07
    End Sub

    ''' <summary>
    ''' Each setting is the card channel number that a role drives. CardSetDigitalChannel and
    ''' CardClearDigitalChannel send OutRole(role) as a Byte, so these numbers must fit 0 to 255.
    ''' </summary>
    Private Sub GetOutRoleFromDefSettings()
        OutRole(CardIo.TOutRole.RotateCCW) = My.Settings.Def_Relays_Role_Number_01_Rotation_CCW
        OutRole(CardIo.TOutRole.RotateCW) = My.Settings.Def_Relays_Role_Number_02_Rotation_CW
        OutRole(CardIo.TOutRole.Shutter_1_Open) = My.Settings.Def_Relays_Role_Number_03_Shutter_1_Open
        OutRole(CardIo.TOutRole.Shutter_1_Close) = My.Settings.Def_Relays_Role_Number_04_Shutter_1_Close
        OutRole(CardIo.TOutRole.TelescopeOnOff) = My.Settings.Def_Relays_Role_Number_05_Scope_On_Off
        OutRole(CardIo.TOutRole.CCDOnOff) = My.Settings.Def_Relays_Role_Number_06_CCD_On_Off
        OutRole(CardIo.TOutRole.LightOnOff) = My.Settings.Def_Relays_Role_Number_07_Light_On_Off
        OutRole(CardIo.TOutRole.FanOnOff) = My.Settings.Def_Relays_Role_Number_08_Fan_On_Off
        OutRole(CardIo.TOutRole.Rel1) = My.Settings.Def_Relays_Role_Number_09_REL1
        OutRole(CardIo.TOutRole.Rel2) = My.Settings.Def_Relays_Role_Number_10_REL2
        OutRole(CardIo.TOutRole.Rel3) = My.Settings.Def_Relays_Role_Number_11_REL3
        OutRole(CardIo.TOutRole.Rel4) = My.Settings.Def_Relays_Role_Number_12_REL4
        OutRole(CardIo.TOutRole.Shutter_2_Open) = My.Settings.Def_Relays_Role_Number_13_Shutter2_Open
        OutRole(CardIo.TOutRole.Shutter_2_Close) = My.Settings.Def_Relays_Role_Number_14_Shutter2_Close
        OutRole(CardIo.TOutRole.Shift) = 29
        OutRole(CardIo.TOutRole.ScopeSync) = 30
        OutRole(CardIo.TOutRole.WindSync) = 31
        OutRole(CardIo.TOutRole.WeatherProtect) = 32
    End Sub

    ''' <summary>
    ''' Each setting picks which physical input a role reads, because GetInput switches on
    ''' InpRole(i) and not on i. CType to Byte throws an overflow error for a setting outside 0 to
    ''' 255.
    ''' </summary>
    Private Sub GetInputRoleFromDefSettings()
        InpRole(CardIo.TInpRole.AzCounter) = CType(My.Settings.Def_Sensor_Role_Number_01_Az_Counter, Byte)
        InpRole(CardIo.TInpRole.RotateCCW) = CType(My.Settings.Def_Sensor_Role_Number_02_Rotate_CCW, Byte)
        InpRole(CardIo.TInpRole.AtHome) = CType(My.Settings.Def_Sensor_Role_Number_03_Home, Byte)
        InpRole(CardIo.TInpRole.Shutter_1_Open) = CType(My.Settings.Def_Sensor_Role_Number_04_Shutter_1_Open, Byte)
        InpRole(CardIo.TInpRole.Shutter_1_Close) = CType(My.Settings.Def_Sensor_Role_Number_05_Shutter_1_Close, Byte)
        InpRole(CardIo.TInpRole.Shutter_2_Open) = CType(My.Settings.Def_Sensor_Role_Number_06_Shutter_2_Open, Byte)
        InpRole(CardIo.TInpRole.Shutter_2_Close) = CType(My.Settings.Def_Sensor_Role_Number_07_Shutter_2_Close, Byte)
        InpRole(CardIo.TInpRole.ScopeAthome) = CType(My.Settings.Def_Sensor_Role_Number_08_Scope_At_Home, Byte)
        InpRole(CardIo.TInpRole.RainSensor) = CType(My.Settings.Def_Sensor_Role_Number_09_Rain_Sensor, Byte)
        InpRole(CardIo.TInpRole.CloudSensor) = CType(My.Settings.Def_Sensor_Role_Number_10_Cloud_Sensor, Byte)
        InpRole(CardIo.TInpRole.ObservatorySafe) = CType(My.Settings.Def_Sensor_Role_Number_11_Observatory_Safe, Byte)
        InpRole(CardIo.TInpRole.PowerFailure) = CType(My.Settings.Def_Sensor_Role_Number_12_Power_Failure, Byte)
        InpRole(CardIo.TInpRole.FreeInput) = CType(My.Settings.Def_Sensor_Role_Number_13_Free_Input, Byte)
    End Sub

    ''' <summary>
    ''' Clears both caches and reloads roles and names from settings. It asks the card library for
    ''' devices only while none have been found, and the count is returned on every path.
    ''' </summary>
    Private Function CardInit()
        Dim i As Integer

        For i = 1 To 13
            Inp(CType(i, CardIo.TInpRole)) = CheckState.Unchecked
        Next
        For i = 1 To 18
            Out(CType(i, CardIo.TOutRole)) = CheckState.Unchecked
        Next

        GetInputRoleFromDefSettings()
        GetOutRoleFromDefSettings()
        GetOutputNamesFromDefSettings()
        GetInputNamesFromDefSettings()

        ' Once CardCounts is nonzero, no later call searches for devices again.
        If CardCounts = 0 Then
            ' If FindDevices raises an error, control jumps to l1 and the function returns
            ' CardCounts as it stood, instead of passing the error to the caller.
            On Error GoTo l1
            CardCounts = Card.FindDevices(CardList, MyError.ErrorNum)
            If CardCounts = 0 Then GoTo l1
        End If
        Return CardCounts
l1:
        On Error GoTo l2
        Return CardCounts
l2:
        Return CardCounts
    End Function

    ''' <summary>
    ''' InpRole(i) selects the case. If InpRole(AtHome) holds AtHome, the AtHome cache gets Inp3,
    ''' bit 13; if it holds Shutter_1_Open, the AtHome cache gets bit 14 instead. A role value that
    ''' matches no case leaves the default, Unchecked.
    ''' </summary>
    Private ReadOnly Property [GetInput](ByVal i As CardIo.TInpRole) As CheckState
        Get
            Select Case InpRole(i)
                Case CardIo.TInpRole.AzCounter
                    Return Inp1
                Case CardIo.TInpRole.RotateCCW
                    Return Inp2
                Case CardIo.TInpRole.AtHome
                    Return Inp3
                Case CardIo.TInpRole.Shutter_1_Open
                    Return Inp4
                Case CardIo.TInpRole.Shutter_1_Close
                    Return Inp5
                Case CardIo.TInpRole.Shutter_2_Open
                    Return Inp6
                Case CardIo.TInpRole.Shutter_2_Close
                    Return Inp7
                Case CardIo.TInpRole.ScopeAthome
                    Return Inp8
                Case CardIo.TInpRole.RainSensor
                    Return Inp9
                Case CardIo.TInpRole.CloudSensor
                    Return Inp10
                Case CardIo.TInpRole.ObservatorySafe
                    Return Inp11
                Case CardIo.TInpRole.PowerFailure
                    Return Inp12
                Case CardIo.TInpRole.FreeInput
                    Return Inp13
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Like GetInput, roles 1 to 14 are read from the output that OutRole gives them, the one
    ''' CardSetDigitalChannel and CardClearDigitalChannel write. The four extra roles have the
    ''' fixed channels 29 to 32, which Out15 to Out18 hold.
    ''' </summary>
    Private ReadOnly Property [GetOutput](ByVal i As CardIo.TOutRole) As CheckState
        Get
            ' Example: with OutRole(LightOnOff) set to the FanOnOff value, the LightOnOff cache
            ' reads Out8, which is bit 4 of CardState, while Shift always reads Out15.
            Select Case If(i > CardIo.TOutRole.Shutter_2_Close, i, OutRole(i))
                Case CardIo.TOutRole.RotateCCW
                    Return Out1
                Case CardIo.TOutRole.RotateCW
                    Return Out2
                Case CardIo.TOutRole.Shutter_1_Open
                    Return Out3
                Case CardIo.TOutRole.Shutter_1_Close
                    Return Out4
                Case CardIo.TOutRole.TelescopeOnOff
                    Return Out5
                Case CardIo.TOutRole.CCDOnOff
                    Return Out6
                Case CardIo.TOutRole.LightOnOff
                    Return Out7
                Case CardIo.TOutRole.FanOnOff
                    Return Out8
                Case CardIo.TOutRole.Rel1
                    Return Out9
                Case CardIo.TOutRole.Rel2
                    Return Out10
                Case CardIo.TOutRole.Rel3
                    Return Out11
                Case CardIo.TOutRole.Rel4
                    Return Out12
                Case CardIo.TOutRole.Shutter_2_Open
                    Return Out13
                Case CardIo.TOutRole.Shutter_2_Close
                    Return Out14
                Case CardIo.TOutRole.Shift
                    Return Out15
                Case CardIo.TOutRole.ScopeSync
                    Return Out16
                Case CardIo.TOutRole.WindSync
                    Return Out17
                Case CardIo.TOutRole.WeatherProtect
                    Return Out18
            End Select
        End Get
    End Property

    ''' <summary>
    ''' The channel sent to the card for a role is that role's OutRole entry, which the callers
    ''' convert to Byte.
    ''' </summary>
    Private Function OutRoleToOutput(ByVal i As CardIo.TOutRole) As CardIo.TOutRole
        OutRoleToOutput = OutRole(i)
    End Function

    ''' <summary>
    ''' Inputs sit on bits 12 to 19, 26, 27 and 32 of CardState. Inp2 has no bit and is always
    ''' Unchecked, and Inp12 comes from the separate power-failure read instead of the word.
    ''' </summary>
    Private ReadOnly Property Inp1() As CheckState
        Get
            Inp1 = getBit(CardState, 12)
        End Get
    End Property

    Private ReadOnly Property Inp2() As CheckState
        Get
            Inp2 = CheckState.Unchecked
        End Get
    End Property

    Private ReadOnly Property Inp3() As CheckState
        Get
            Inp3 = getBit(CardState, 13)
        End Get
    End Property

    Private ReadOnly Property Inp4() As CheckState
        Get
            Inp4 = getBit(CardState, 14)
        End Get
    End Property

    Private ReadOnly Property Inp5() As CheckState
        Get
            Inp5 = getBit(CardState, 15)
        End Get
    End Property

    Private ReadOnly Property Inp6() As CheckState
        Get
            Inp6 = getBit(CardState, 26)
        End Get
    End Property
    Private ReadOnly Property Inp7() As CheckState
        Get
            Inp7 = getBit(CardState, 27)
        End Get
    End Property
    Private ReadOnly Property Inp8() As CheckState
        Get
            Inp8 = getBit(CardState, 17)
        End Get
    End Property
    Private ReadOnly Property Inp9() As CheckState
        Get
            Inp9 = getBit(CardState, 32)
        End Get
    End Property
    Private ReadOnly Property Inp10() As CheckState
        Get
            Inp10 = getBit(CardState, 19)
        End Get
    End Property
    Private ReadOnly Property Inp11() As CheckState
        Get
            Inp11 = getBit(CardState, 18)
        End Get
    End Property
    Private ReadOnly Property Inp12() As CheckState
        Get
            Inp12 = m_PowerFailure
        End Get
    End Property

    Private ReadOnly Property Inp13() As CheckState
        Get
            Inp13 = getBit(CardState, 16)
        End Get
    End Property

    ''' <summary>
    ''' Outputs sit on bits 0 to 7, 20 to 25 and 28 to 31, with Out5 to Out8 taking bits 7 down to 4
    ''' in reverse order.
    ''' </summary>
    Private ReadOnly Property Out1() As CheckState
        Get
            Out1 = getBit(CardState, 0)
        End Get
    End Property

    Private ReadOnly Property Out2() As CheckState
        Get
            Out2 = getBit(CardState, 1)
        End Get
    End Property

    Private ReadOnly Property Out3() As CheckState
        Get
            Out3 = getBit(CardState, 2)
        End Get
    End Property

    Private ReadOnly Property Out4() As CheckState
        Get
            Out4 = getBit(CardState, 3)
        End Get
    End Property

    Private ReadOnly Property Out5() As CheckState
        Get
            Out5 = getBit(CardState, 7)
        End Get
    End Property

    Private ReadOnly Property Out6() As CheckState
        Get
            Out6 = getBit(CardState, 6)
        End Get
    End Property

    Private ReadOnly Property Out7() As CheckState
        Get
            Out7 = getBit(CardState, 5)
        End Get
    End Property

    Private ReadOnly Property Out8() As CheckState
        Get
            Out8 = getBit(CardState, 4)
        End Get
    End Property

    Private ReadOnly Property Out9() As CheckState
        Get
            Out9 = getBit(CardState, 20)
        End Get
    End Property
    Private ReadOnly Property Out10() As CheckState
        Get
            Out10 = getBit(CardState, 21)
        End Get
    End Property
    Private ReadOnly Property Out11() As CheckState
        Get
            Out11 = getBit(CardState, 22)
        End Get
    End Property
    Private ReadOnly Property Out12() As CheckState
        Get
            Out12 = getBit(CardState, 23)
        End Get
    End Property
    Private ReadOnly Property Out13() As CheckState
        Get
            Out13 = getBit(CardState, 24)
        End Get
    End Property
    Private ReadOnly Property Out14() As CheckState
        Get
            Out14 = getBit(CardState, 25)
        End Get
    End Property

    Private ReadOnly Property Out15() As CheckState
        Get
            Out15 = getBit(CardState, 28)
        End Get
    End Property
    Private ReadOnly Property Out16() As CheckState
        Get
            Out16 = getBit(CardState, 29)
        End Get
    End Property
    Private ReadOnly Property Out17() As CheckState
        Get
            Out17 = getBit(CardState, 30)
        End Get
    End Property
    Private ReadOnly Property Out18() As CheckState
        Get
            Out18 = getBit(CardState, 31)
        End Get
    End Property

    ''' <summary>
    ''' Built from the first 8 elements of the device entry at Def_Card_USBdress, the one
    ''' CardOpen opened, so that entry needs at least 8 elements.
    ''' </summary>
    Public ReadOnly Property FTDIDeviceName() As String
        Get
            If CardCounts > 0 Then
                Dim X As String = ""
                Dim i As Integer
                For i = 0 To 7
                    ' Chr turns each list element into one character, so a found card gives an
                    ' eight-character name.
                    X &= Chr(CardList(My.Settings.Def_Card_USBdress)(i))
                Next
                Return X
            Else
                Return "No FTDI Found"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Inp and Out are plain cache accessors indexed by the role's numeric value. An index outside
    ''' 0 to 13 or 0 to 18 makes the array access throw.
    ''' </summary>
    Public Property Inp(ByVal i As CardIo.TInpRole) As CheckState
        Set(ByVal value As CheckState)
            mInp(i) = value
        End Set
        Get
            Return mInp(i)
        End Get
    End Property

    Public Property Out(ByVal i As CardIo.TOutRole) As CheckState
        Set(ByVal value As CheckState)
            mOut(i) = value
        End Set
        Get
            Return mOut(i)
        End Get
    End Property

    Public Property InputName(ByVal i As CardIo.TInpRole) As String
        Set(ByVal value As String)
            mInputName(i) = value
        End Set
        Get
            Return mInputName(i)
        End Get
    End Property

    Public Property OutputName(ByVal i As CardIo.TOutRole) As String
        Set(ByVal value As String)
            mOutputName(i) = value
        End Set
        Get
            Return mOutputName(i)
        End Get
    End Property

    ''' <summary>
    ''' A new role mapping takes effect in GetInput and GetOutput on the next cache refresh, and in
    ''' CardSetDigitalChannel on the next write.
    ''' </summary>
    Public Property InpRole(ByVal i As CardIo.TInpRole) As CardIo.TInpRole
        Set(ByVal value As CardIo.TInpRole)
            mInpRole(i) = value
        End Set
        Get
            Return mInpRole(i)
        End Get
    End Property

    Public Property OutRole(ByVal i As CardIo.TOutRole) As CardIo.TOutRole
        Set(ByVal value As CardIo.TOutRole)
            mOutRole(i) = value
        End Set
        Get
            Return mOutRole(i)
        End Get
    End Property

    Public ReadOnly Property CardName()
        Get
            Return "MiveViaUSBCard v2.0"
        End Get
    End Property

    ''' <summary>
    ''' Reloads roles and names from settings without clearing the caches or searching for a card,
    ''' unlike CardInit.
    ''' </summary>
    Public Sub SetInpOutRolesAndNamesFromDefSettings()
        GetInputRoleFromDefSettings()
        GetOutRoleFromDefSettings()
        GetOutputNamesFromDefSettings()
        GetInputNamesFromDefSettings()
    End Sub

    ''' <summary>
    ''' Opens the card, pushes its configuration and returns CardHandler. The handle is 0 when no
    ''' card was found; otherwise it is whatever OpenDevices returned, even if a later setup call
    ''' sets MyError.ErrorNum.
    ''' </summary>
    Public Function CardOpen()
        Dim i As Integer, a As Integer, d As Integer, e As Integer
        ' ErrorNum is cleared first so that the check after OpenDevices reflects only the open.
        MyError.ErrorNum = 0

        If CardCounts = 0 Then CardInit()
        If CardCounts > 0 Then
            CardHandler = Card.OpenDevices(CardList(My.Settings.Def_Card_USBdress), MyError.ErrorNum)

            ' The setup calls all need the handle from OpenDevices, so they run only when the open
            ' reported no error. Each later call writes into the same ErrorNum, and a failure in
            ' one does not skip the ones after it.
            If MyError.ErrorNum = 0 Then
                Card.SetCounterMaxExt(CardHandler, My.Settings.Def_DomeAzCounter_Max, MyError.ErrorNum)
                Card.SetCounterMinExt(CardHandler, My.Settings.Def_DomeAzCounter_Min, MyError.ErrorNum)
                Card.SetImpPerTurn(CardHandler, My.Settings.Def_DomeAzCounterFor360, MyError.ErrorNum)

                ' The home sensor position is a full turn minus the home position converted to
                ' counts. For example, For360 = 1000, home 90 and CounterScale 0.36 give 1000 -
                ' 250 = 750, and CShort needs the result inside the Short range.
                d = CInt(My.Settings.Def_DomeAzCounterFor360 - My.Settings.Def_DomeHomePosition / My.Settings.Def_CounterScale)
                Card.SetHomeSensorPosition(CardHandler, CShort(d), MyError.ErrorNum)
                ' IIf turns the Boolean settings into 1 or 0 for the card. The power-at-home flag
                ' goes through Shutter_Power_OnlyAtHomePosition, so its cached value matches what
                ' the card was sent.
                e = CInt(IIf(My.Settings.Def_Use_Two_Shutters, 1, 0))
                Card.SetShutterConfig(CardHandler, CUInt(e), MyError.ErrorNum)
                a = CInt(IIf(My.Settings.Def_Shutter_HavePower_Only_AtHomeSensor, 1, 0))
                Shutter_Power_OnlyAtHomePosition = a

                CardSetDebounceTime_Counter(My.Settings.Def_DebounceTime_Counter)
                CardSetDebounceTime_Sensors(My.Settings.Def_DebounceTime_Sensors)

                ' The auto-close time is the sensor loop time multiplied by the power-fail counter
                ' maximum; for example, 500 and 6 give 3000 in the unit of the loop time setting.
                i = My.Settings.Def_SensorsLoopTime * My.Settings.Def_GoToPowerFail_Counter_Max

                Card.SetAutoCloseTime(CardHandler, CUInt(i), MyError.ErrorNum)
                ' Setting the two thresholds writes them to the card. Reading
                ' Shutter_AutoClose_Events afterwards pulls the card's event bits back, which can
                ' only turn the matching My.Settings flags on.
                Low_Battery_Treshold_Dome = My.Settings.Def_Low_Battery_Treshold_Dome
                Low_Battery_Treshold_Shutter = My.Settings.Def_Low_Battery_Treshold_Shutter
                a = Shutter_AutoClose_Events

                If My.Settings.Def_Card_NegHomeSensor Then
                    Card.NegHomeSensorActiveState(CardHandler, CByte(1), MyError.ErrorNum)
                Else
                    Card.NegHomeSensorActiveState(CardHandler, CByte(0), MyError.ErrorNum)
                End If

                Card.Stop(CardHandler, MyError.ErrorNum)
            End If
        Else
            CardHandler = 0
        End If
        ' With no card, ErrorNumber is set to 1, so callers reading ErrorNumber see a failure even
        ' though no card call was made.
        If CardCounts = 0 Then
            ErrorNumber = 1
        End If
        CardOpen = CardHandler
    End Function

    ''' <summary>
    ''' Closes only a handle that was opened. CardHandler is cleared either way, so later card calls
    ''' pass 0.
    ''' </summary>
    Public Sub CardClose()
        If CardHandler > 0 Then
            Card.CloseDevice(CardHandler, MyError.ErrorNum)
        End If
        CardHandler = 0
    End Sub

    Public ReadOnly Property CardStateTxt() As String
        Get
            Select Case CardCounts
                Case 0
                    CardStateTxt = "MiveViaUSB Card ver. 2.0 not found"
                Case Else
                    CardStateTxt = "MiveViaUSB Card ver. 2.0 connected"
            End Select
        End Get
    End Property

    ''' <summary>
    ''' True only when devices were found and the shared ErrorNum is not positive. Any earlier card
    ''' error therefore makes CardState_Current skip its reads until ErrorNum is reset.
    ''' </summary>
    Public ReadOnly Property CardExists() As Boolean
        Get
            If CardCounts > 0 Then
                CardExists = True
                If MyError.ErrorNum > 0 Then CardExists = False
            Else
                CardExists = False
            End If
        End Get
    End Property

    ''' <summary>
    ''' GetInputName and GetOutputName take a Byte index and forward to InputName and OutputName, so
    ''' the same 0 to 13 and 0 to 18 limits apply.
    ''' </summary>
    Public Property [GetInputName](ByVal i As Byte) As String
        Set(ByVal value As String)
            InputName(CType(i, CardIo.TInpRole)) = value
        End Set
        Get
            Return InputName(CType(i, CardIo.TInpRole))
        End Get
    End Property

    Public Property [GetOutputName](ByVal i As Byte) As String
        Set(ByVal value As String)
            OutputName(CType(i, CardIo.TOutRole)) = value
        End Set
        Get
            Return OutputName(CType(i, CardIo.TOutRole))
        End Get
    End Property

    ''' <summary>
    ''' Converts the value to its 8 bytes and tests one bit; on little-endian systems bit n has
    ''' value 2^n, so getBit(5, 2) is Checked and getBit(5, 1) is Unchecked. A Byte argument widens
    ''' to Long, and a BitNumber above 64 takes the empty branch and returns the default, Unchecked.
    ''' </summary>
    Public Shared Function getBit(ByVal value As Long, ByVal BitNumber As Integer) As CheckState
        Dim b As System.Collections.BitArray
        b = New Collections.BitArray(BitConverter.GetBytes(value))
        If b.Length < BitNumber Then
        Else
            If b.Item(BitNumber) Then
                getBit = CheckState.Checked
            Else
                getBit = CheckState.Unchecked
            End If
        End If
    End Function

    Public Property CardState_Old() As UInt64
        Set(ByVal value As UInt64)
            CardStateOld = value
        End Set
        Get
            Return CardStateOld
        End Get
    End Property

    Public ReadOnly Property CardState_Current() As UInt64
        Get
            ' CardState is zeroed first so that, with no card, the bit properties and the returned
            ' word are 0.
            CardState = 0
            If CardExists Then
                CardState = Card.ReadAllDigitalExt(CType(CardHandler, Integer), MyError.ErrorNum)
                ' A failed read is treated like no card: 0 is returned and the caches keep their
                ' last values.
                If MyError.ErrorNum <> 0 Then Return 0

                ' The caches are refreshed only when the word differs from CardState_Old, outputs
                ' first and then inputs. The rotation counter is read in the same pass, so
                ' CardRotateCounter_Get moves together with the I/O caches.
                If CardStateOld <> CardState Then
                    Dim i As Integer

                    For i = 1 To 18             'Read all outputs
                        Out(CType(i, CardIo.TOutRole)) = GetOutput(CType(i, CardIo.TOutRole))
                    Next
                    For i = 1 To 13
                        Inp(CType(i, CardIo.TInpRole)) = [GetInput](CType(i, CardIo.TInpRole))
                    Next
                    ' The value is discarded, because reading the property is what updates
                    ' m_CardRotateCounter.
                    Dim AA = CardRotateCounter_Read
                End If

                CardStateCurrent = CardState
            End If
            Return CardState
        End Get
    End Property

    ''' <summary>
    ''' DomeCommand only stores the value and drives nothing on the card; DomeState reads it to
    ''' report DomeRotateTo.
    ''' </summary>
    Public Property DomeCommand() As CardIo.TDomeState
        Set(ByVal value As CardIo.TDomeState)
            'Сигнал посылается
            Dome_Command = value
        End Set
        Get
            'Читаем текущую команду
            Return Dome_Command
        End Get
    End Property

    Public Property DomeCommandOld() As CardIo.TDomeState
        Set(ByVal value As CardIo.TDomeState)
            Dome_Command_Old = value
        End Set
        Get
            Return Dome_Command_Old
        End Get
    End Property

    ''' <summary>
    ''' Checks run in order and each match overwrites the last, so priority is error 33, then stop,
    ''' CW, CCW, and finally a stored DomeRotateTo command. With command DomeRotateTo and both
    ''' rotation outputs off, the result is DomeStop; with both outputs on, it stays DomeRotateTo,
    ''' or DomeUnknown without that command.
    ''' </summary>
    Public ReadOnly Property DomeState() As CardIo.TDomeState
        Get
            Dome_State = CardIo.TDomeState.DomeUnknown
            If DomeCommand = CardIo.TDomeState.DomeRotateTo Then
                Dome_State = CardIo.TDomeState.DomeRotateTo
            End If
            If DomeRotateCCW = CheckState.Checked Then
                Dome_State = CardIo.TDomeState.DomeRotateCCW
            End If
            If DomeRotateCW = CheckState.Checked Then
                Dome_State = CardIo.TDomeState.DomeRotateCW
            End If
            If DomeStop = CheckState.Checked Then
                Dome_State = CardIo.TDomeState.DomeStop
            End If
            ' Error number 33 from the shared ErrorNum overrides every other reading and is
            ' compared exactly as it is stored.
            If MyError.ErrorNum = 33 Then
                Dome_State = CardIo.TDomeState.DomeOnStanBy
            End If

            Return Dome_State
        End Get
    End Property

    ''' <summary>
    ''' Reads Dome_State as last set by DomeState or FindHome, so read DomeState first to get
    ''' current text.
    ''' </summary>
    Public ReadOnly Property DomeStateTxt() As String
        Get
            Dim a As String = ""

            Select Case Dome_State
                Case CardIo.TDomeState.DomeStop
                    a = "Stop"
                Case CardIo.TDomeState.DomeRotateCW
                    a = "Rotate CW"
                Case CardIo.TDomeState.DomeRotateCCW
                    a = "Rotate CCW"
                Case CardIo.TDomeState.DomeRotateTo
                    a = "Rotate To"
                Case CardIo.TDomeState.DomeOnStanBy
                    a = "StandBy"
                Case CardIo.TDomeState.DomeFindHome
                    a = "FindHome"
                Case CardIo.TDomeState.DomeUnknown
                    a = "Card Error"
            End Select
            Return a
        End Get
    End Property

    ''' <summary>
    ''' Sets the state to FindHome before asking the card to search. DomeStateTxt then shows
    ''' FindHome until the next DomeState read overwrites it.
    ''' </summary>
    Public Sub FindHome()
        If Card IsNot Nothing Then
            Dome_State = CardIo.TDomeState.DomeFindHome
            Card.FindHome(CType(CardHandler, Integer), MyError.ErrorNum)
        End If
    End Sub

    ''' <summary>
    ''' The setter drives the CCW relay through its mapped channel. The getter reports Checked only
    ''' when CCW is on and CW is off in the cache, so both on reads as neither direction.
    ''' </summary>
    Public Property DomeRotateCCW() As CheckState
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.RotateCCW, value)
        End Set
        Get
            DomeRotateCCW = CheckState.Unchecked
            If Out(CardIo.TOutRole.RotateCCW) = CheckState.Checked And Out(CardIo.TOutRole.RotateCW) = CheckState.Unchecked Then
                DomeRotateCCW = CheckState.Checked
            End If
        End Get
    End Property

    Public Property DomeRotateCW() As CheckState
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.RotateCW, value)
        End Set
        Get
            DomeRotateCW = CheckState.Unchecked
            If Out(CardIo.TOutRole.RotateCW) = CheckState.Checked And Out(CardIo.TOutRole.RotateCCW) = CheckState.Unchecked Then
                DomeRotateCW = CheckState.Checked
            End If
        End Get
    End Property

    ''' <summary>
    ''' Any assigned value, Checked or not, calls Card.Stop. The getter is Checked when both
    ''' rotation outputs are off in the cache.
    ''' </summary>
    Public Property DomeStop() As CheckState
        Set(ByVal value As CheckState)
            Card.Stop(CType(CardHandler, Integer), MyError.ErrorNum)
        End Set
        Get
            DomeStop = CheckState.Unchecked
            If Out(CardIo.TOutRole.RotateCCW) = CheckState.Unchecked And Out(CardIo.TOutRole.RotateCW) = CheckState.Unchecked Then
                DomeStop = CheckState.Checked
            End If
        End Get
    End Property

    ''' <summary>
    ''' Clamps the requested count move to 0 to 65535 and subtracts the configured dome inertia
    ''' before sending. The count the card receives is therefore shorter than the request except for
    ''' small moves.
    ''' </summary>
    Public Sub DomeRotate(ByVal direction As CardIo.TDomeState, ByVal DeltaAzCounter As Long)
        Dim w As Integer

        If DeltaAzCounter > 65535 Then DeltaAzCounter = 65535
        If DeltaAzCounter < 0 Then DeltaAzCounter = 0
        DeltaAzCounter = Convert.ToUInt16(DeltaAzCounter)
        w = My.Settings.Def_DomeInertia

        ' An inertia as large as the move leaves one count, so the dome still starts and the
        ' UInt16 conversion below never gets a negative delta.
        Select Case DeltaAzCounter
            ' Worked example with w = 10: a delta of 20 is sent as 20, 40 becomes 40 - 5 = 35, and
            ' 100 becomes 90. Math.Round rounds halves to even, so w = 5 subtracts only 2 in the
            ' middle band.
            Case 0 To 25
                'Move on less even 25 СounterCounterDelta = 0
                DeltaAzCounter = DeltaAzCounter
            Case 26 To 65
                'Move on delta now decrease to half movement
                DeltaAzCounter = CLng(Math.Max(1, DeltaAzCounter - Math.Round(w / 2)))
            Case Else
                DeltaAzCounter = Math.Max(1, DeltaAzCounter - w)
        End Select

        ' A direction other than DomeRotateCW or DomeRotateCCW sends nothing to the card.
        Select Case direction
            Case CardIo.TDomeState.DomeRotateCW
                Card.CWRotation(CType(CardHandler, Integer), CType(DeltaAzCounter, UInt16), MyError.ErrorNum)
            Case CardIo.TDomeState.DomeRotateCCW
                Card.CCWRotation(CType(CardHandler, Integer), CType(DeltaAzCounter, UInt16), MyError.ErrorNum)
        End Select
    End Sub

    Public Property ShutterCommand() As CardIo.TShutterState
        Set(ByVal value As CardIo.TShutterState)
            'Сигнал посылается
            Shutter_Command = value
        End Set
        Get
            'Читаем текущую команду
            Return Shutter_Command
        End Get
    End Property

    Public Property ShutterCommandOld() As CardIo.TShutterState
        Set(ByVal value As CardIo.TShutterState)
            Shutter_Command_Old = value
        End Set
        Get
            Return Shutter_Command_Old
        End Get
    End Property

    ''' <summary>
    ''' Later checks override earlier ones, so priority runs opening, closing, closed sensor, open
    ''' sensor, stopped, then unknown. For example, the open sensor on while the close relay is
    ''' driven reads ShutterIsClosing. CheckState values act as Booleans here, with Unchecked false
    ''' and Checked true.
    ''' </summary>
    Public ReadOnly Property Shutter_1_State() As CardIo.TShutterState
        Get
            Shutter_1_State = CardIo.TShutterState.ShutterUnknown
            If Shutter_1_Stop Then
                Shutter_1_State = CardIo.TShutterState.ShutterStop
            End If
            If Inp(CardIo.TInpRole.Shutter_1_Open) Then
                Shutter_1_State = CardIo.TShutterState.ShutterIsOpen
            End If
            If Inp(CardIo.TInpRole.Shutter_1_Close) Then
                Shutter_1_State = CardIo.TShutterState.ShutterIsClose
            End If
            If Shutter_1_Close Then
                Shutter_1_State = CardIo.TShutterState.ShutterIsClosing
            End If
            If Shutter_1_Open Then
                Shutter_1_State = CardIo.TShutterState.ShutterIsOpening
            End If

        End Get
    End Property

    ''' <summary>
    ''' Shutter_1_State is evaluated once and mapped to text; any value not listed keeps "Shutter
    ''' Error".
    ''' </summary>
    Public ReadOnly Property Shutter_1_StateTxt() As String
        Get
            Dim a As String = "Shutter Error"
            Select Case Shutter_1_State
                Case CardIo.TShutterState.ShutterIsOpen
                    a = "Open"
                Case CardIo.TShutterState.ShutterIsClose
                    a = "Close"
                Case CardIo.TShutterState.ShutterStop
                    a = "Stopped"
                Case CardIo.TShutterState.ShutterIsClosing
                    a = "Closing Now"
                Case CardIo.TShutterState.ShutterIsOpening
                    a = "Opening Now"
                Case CardIo.TShutterState.ShutterUnknown
                    a = "Shutter Error"
            End Select
            Return a
        End Get
    End Property

    ''' <summary>
    ''' The Open and Close getters require the opposite relay to be off. Both relays on reads as
    ''' neither, and Shutter_1_State then falls back to its sensors or to unknown.
    ''' </summary>
    Public Property Shutter_1_Open() As CheckState
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.Shutter_1_Open, value)
        End Set
        Get

            Shutter_1_Open = CheckState.Unchecked
            If Out(CardIo.TOutRole.Shutter_1_Open) = CheckState.Checked And Out(CardIo.TOutRole.Shutter_1_Close) = CheckState.Unchecked Then
                Shutter_1_Open = CheckState.Checked
            End If
        End Get
    End Property

    Public Property Shutter_1_Close() As CheckState
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.Shutter_1_Close, value)
        End Set
        Get
            Shutter_1_Close = CheckState.Unchecked
            If Out(CardIo.TOutRole.Shutter_1_Open) = CheckState.Unchecked And Out(CardIo.TOutRole.Shutter_1_Close) = CheckState.Checked Then
                Shutter_1_Close = CheckState.Checked
            End If
        End Get
    End Property

    ''' <summary>
    ''' Clears both relays through the cache check and then calls Card.Stop, ignoring the assigned
    ''' value. Shutter_2_Stop instead clears its relays with direct channel writes and makes no
    ''' Card.Stop call.
    ''' </summary>
    Public Property Shutter_1_Stop() As CheckState
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.Shutter_1_Close, CheckState.Unchecked)
            setStateOutDigitalChannel(CardIo.TOutRole.Shutter_1_Open, CheckState.Unchecked)
            Card.Stop(CType(CardHandler, Integer), MyError.ErrorNum)
        End Set
        Get
            Shutter_1_Stop = CheckState.Unchecked
            If Out(CardIo.TOutRole.Shutter_1_Open) = CheckState.Unchecked And Out(CardIo.TOutRole.Shutter_1_Close) = CheckState.Unchecked Then
                Shutter_1_Stop = CheckState.Checked
            End If
        End Get
    End Property

    Public Property Shutter_2_Open() As CheckState
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.Shutter_2_Open, value)
        End Set
        Get
            Shutter_2_Open = CheckState.Unchecked
            If Out(CardIo.TOutRole.Shutter_2_Open) = CheckState.Checked And Out(CardIo.TOutRole.Shutter_2_Close) = CheckState.Unchecked Then
                Shutter_2_Open = CheckState.Checked
            End If
        End Get
    End Property

    Public Property Shutter_2_Close() As CheckState
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.Shutter_2_Close, value)
        End Set
        Get
            Shutter_2_Close = CheckState.Unchecked
            If Out(CardIo.TOutRole.Shutter_2_Open) = CheckState.Unchecked And Out(CardIo.TOutRole.Shutter_2_Close) = CheckState.Checked Then
                Shutter_2_Close = CheckState.Checked
            End If
        End Get
    End Property

    Public Property Shutter_2_Stop() As CheckState
        Set(ByVal value As CheckState)
            ' These writes skip the cache comparison, so they reach the card even when the cache
            ' already shows the relay off.
            CardClearDigitalChannel(CardIo.TOutRole.Shutter_2_Open)
            CardClearDigitalChannel(CardIo.TOutRole.Shutter_2_Close)
        End Set
        Get
            Shutter_2_Stop = CheckState.Unchecked
            If Out(CardIo.TOutRole.Shutter_2_Open) = CheckState.Unchecked And Out(CardIo.TOutRole.Shutter_2_Close) = CheckState.Unchecked Then
                Shutter_2_Stop = CheckState.Checked
            End If
        End Get
    End Property

    ''' <summary>
    ''' Uses the same priority as Shutter_1_State, applied to the second shutter's relays and
    ''' sensors.
    ''' </summary>
    Public ReadOnly Property Shutter_2_State() As CardIo.TShutterState
        Get
            Shutter_2_State = CardIo.TShutterState.ShutterUnknown
            If Shutter_2_Stop Then
                Shutter_2_State = CardIo.TShutterState.ShutterStop
            End If
            If Inp(CardIo.TInpRole.Shutter_2_Open) Then
                Shutter_2_State = CardIo.TShutterState.ShutterIsOpen
            End If
            If Inp(CardIo.TInpRole.Shutter_2_Close) Then
                Shutter_2_State = CardIo.TShutterState.ShutterIsClose
            End If
            If Shutter_2_Close Then
                Shutter_2_State = CardIo.TShutterState.ShutterIsClosing
            End If
            If Shutter_2_Open Then
                Shutter_2_State = CardIo.TShutterState.ShutterIsOpening
            End If
        End Get
    End Property

    ''' <summary>
    ''' The on/off relay properties share one pattern: the setter writes through
    ''' setStateOutDigitalChannel and the getter reports the cached output. A set value therefore
    ''' shows in the getter only after the next CardState_Current refresh.
    ''' </summary>
    Public Property TelescopeOnOff() As CheckState
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.TelescopeOnOff, value)
        End Set
        Get
            TelescopeOnOff = CheckState.Unchecked
            If Out(CardIo.TOutRole.TelescopeOnOff) = CheckState.Checked Then
                TelescopeOnOff = CheckState.Checked
            End If
        End Get
    End Property

    Public Property CCDOnOff() As CheckState
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.CCDOnOff, value)
        End Set
        Get
            CCDOnOff = CheckState.Unchecked
            If Out(CardIo.TOutRole.CCDOnOff) = CheckState.Checked Then
                CCDOnOff = CheckState.Checked
            End If
        End Get
    End Property

    Public Property LightOnOff() As CheckState
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.LightOnOff, value)

        End Set
        Get
            LightOnOff = CheckState.Unchecked
            If Out(CardIo.TOutRole.LightOnOff) = CheckState.Checked Then
                LightOnOff = CheckState.Checked
            End If
        End Get
    End Property

    Public Property FanOnOff() As CheckState
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.FanOnOff, value)
        End Set
        Get
            FanOnOff = CheckState.Unchecked
            If Out(CardIo.TOutRole.FanOnOff) = CheckState.Checked Then
                FanOnOff = CheckState.Checked
            End If
        End Get
    End Property

    Public Property REL1_OnOff() As CheckState
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.Rel1, value)
        End Set
        Get
            REL1_OnOff = CheckState.Unchecked
            If Out(CardIo.TOutRole.Rel1) = CheckState.Checked Then
                REL1_OnOff = CheckState.Checked
            End If
        End Get
    End Property

    Public Property REL2_OnOff() As CheckState
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.Rel2, value)
        End Set
        Get
            REL2_OnOff = CheckState.Unchecked
            If Out(CardIo.TOutRole.Rel2) = CheckState.Checked Then
                REL2_OnOff = CheckState.Checked
            End If
        End Get
    End Property

    Public Property REL3_OnOff() As CheckState
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.Rel3, value)
        End Set
        Get
            REL3_OnOff = CheckState.Unchecked
            If Out(CardIo.TOutRole.Rel3) = CheckState.Checked Then
                REL3_OnOff = CheckState.Checked
            End If
        End Get
    End Property

    Public Property REL4_OnOff() As CheckState
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.Rel4, value)
        End Set
        Get
            REL4_OnOff = CheckState.Unchecked
            If Out(CardIo.TOutRole.Rel4) = CheckState.Checked Then
                REL4_OnOff = CheckState.Checked
            End If
        End Get
    End Property

    Public Property Shift() As CheckState
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.Shift, value)
        End Set
        Get
            Shift = CheckState.Unchecked
            If Out(CardIo.TOutRole.Shift) = CheckState.Checked Then
                Shift = CheckState.Checked
            End If
        End Get
    End Property

    Public Property ScopeSync() As CheckState
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.ScopeSync, value)
        End Set
        Get
            ScopeSync = CheckState.Unchecked
            If Out(CardIo.TOutRole.ScopeSync) = CheckState.Checked Then
                ScopeSync = CheckState.Checked
            End If
        End Get
    End Property

    Public Property WindSync() As CheckState
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.WindSync, value)

        End Set
        Get
            WindSync = CheckState.Unchecked
            If Out(CardIo.TOutRole.WindSync) = CheckState.Checked Then
                WindSync = CheckState.Checked
            End If
        End Get
    End Property

    Public Property WeatherProtect() As CheckState
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.WeatherProtect, value)
        End Set
        Get
            WeatherProtect = CheckState.Unchecked
            If Out(CardIo.TOutRole.WeatherProtect) = CheckState.Checked Then
                WeatherProtect = CheckState.Checked
            End If
        End Get
    End Property

    'Set debounce time for Azimut counter
    Public Sub CardSetDebounceTime_Counter(ByVal DebounceTime As Integer)
        ' The debounce time is converted to UInt16, so a value outside 0 to 65535 throws before
        ' the card is called.
        Card.SetCounterDebounceTimeExt(CType(CardHandler, Integer), CType(DebounceTime, UInt16), MyError.ErrorNum)
    End Sub

    'Set debounce time for all rotary sensors (Home, shutter_1_open, shutter_1_open)
    Public Sub CardSetDebounceTime_Sensors(ByVal DebounceTime As Integer)
        Card.SetDebounceTimeInputs(CType(CardHandler, Integer), CType(DebounceTime, UInt16), MyError.ErrorNum)
    End Sub

    Public Sub CardClearAllDigital()
        Card.ClearAllDigital(CType(CardHandler, Integer), MyError.ErrorNum)
    End Sub

    ''' <summary>
    ''' Sends the role's OutRole entry as the channel byte; for example, Shift goes out as channel
    ''' 29. The mOut cache is not updated here.
    ''' </summary>
    Public Sub CardSetDigitalChannel(ByVal Channel As CardIo.TOutRole)
        Card.SetDigitalChannel(CType(CardHandler, Integer), CType(OutRoleToOutput(Channel), Byte), MyError.ErrorNum)

    End Sub

    Public Sub CardClearDigitalChannel(ByVal Channel As CardIo.TOutRole)
        Card.ClearDigitalChannel(CType(CardHandler, Integer), CType(OutRoleToOutput(Channel), Byte), MyError.ErrorNum)
    End Sub

    ''' <summary>
    ''' The cached state from the last refresh decides whether a write is needed: an equal state
    ''' sends nothing, and so does Indeterminate. Until the next CardState_Current refresh, repeated
    ''' calls with the same new state reach the card each time.
    ''' </summary>
    Public Sub setStateOutDigitalChannel(ByVal Channel As CardIo.TOutRole, ByVal state As CheckState)
        If Out(Channel) = state Then Exit Sub
        Select Case state
            Case CheckState.Checked
                CardSetDigitalChannel(Channel)
            Case CheckState.Unchecked
                CardClearDigitalChannel(Channel)
            Case Else
        End Select
    End Sub

    Public Sub CardResetCounter(ByVal CounterNr As Integer)
        Card.ResetCounter(CType(CardHandler, Integer), MyError.ErrorNum)
    End Sub

    Public ReadOnly Property CounterAz As Long
        Get
            Return m_CounterAz
        End Get
    End Property

    ''' <summary>
    ''' The raw reading goes to m_CounterAz, and a negative reading is wrapped by one full turn for
    ''' the return value. For example, with 1000 counts per turn, -50 returns 950.
    ''' </summary>
    Public Function CardReadCounter(ByVal CounterNr As Integer, ByVal direction As CardIo.TDomeState) As Integer
        CardReadCounter = Card.ReadCounter(CType(CardHandler, Integer), MyError.ErrorNum)
        m_CounterAz = CType(CardReadCounter, Long)
        If CardReadCounter < 0 Then
            CardReadCounter = My.Settings.Def_DomeAzCounterFor360 + CardReadCounter
        End If

    End Function

    Public Property OnOffAllState() As CheckState
        Set(ByVal value As CheckState)
            mOnOfAllState = value
        End Set
        Get
            Return mOnOfAllState
        End Get
    End Property

    ''' <summary>
    ''' Each version read is a live card call that also writes the shared MyError.ErrorNum.
    ''' </summary>
    Public ReadOnly Property CardVersionFirmware() As String
        Get
            Return Card.ReadVersionFirmware(CType(CardHandler, Integer), MyError.ErrorNum)
        End Get
    End Property

    'V1.11
    Public ReadOnly Property CardVersionFirmwareRotary() As String
        Get
            Return Card.ReadVersionFirmwareRotary(CType(CardHandler, Integer), MyError.ErrorNum)
        End Get
    End Property

    Public ReadOnly Property CardVersionDll() As String
        Get
            Return Card.ReadVersionDll()
        End Get
    End Property

    Public Sub RestartUSBPort()
        Card.FtReset(CType(CardHandler, Integer), MyError.ErrorNum)
    End Sub

    ''' <summary>
    ''' The getter reads the card's event mask and turns on the matching My.Settings flag for each
    ''' set bit. Clear bits leave flags unchanged, and the returned value is always 0. The setter
    ''' ignores its argument and builds the mask from those same flags.
    ''' </summary>
    Public Property Shutter_AutoClose_Events() As Integer
        Get
            Dim g As Byte, z As Integer
            g = Card.GetAutoCloseEvents(CType(CardHandler, Integer), MyError.ErrorNum)

            If getBit(g, 0) = CheckState.Checked Then
                My.Settings.Def_Use_Card_Rain_Sensor = True
            End If

            If getBit(g, 1) = CheckState.Checked Then
                My.Settings.Def_Use_Card_Cloud_Sensor = True
            End If

            'define  " Low Voltage Battery"
            If getBit(g, 2) = CheckState.Checked Then
                My.Settings.Def_Use_Card_NoPower_Sensor = True
            End If

            'define  " Low Shutter Battery"
            If getBit(g, 3) = CheckState.Checked Then
                My.Settings.Def_Use_Low_Shutter_Battery_Treshold = True
            End If

            'define  " Low PC Link "
            If getBit(g, 4) = CheckState.Checked Then
                My.Settings.Def_Use_Card_PCLink_Sensor = True
            End If

            If getBit(g, 5) = CheckState.Checked Then
                My.Settings.Def_Use_Card_FreeInput_Sensor = True
            End If

            'define  " Low Dome Battery"
            If getBit(g, 6) = CheckState.Checked Then
                My.Settings.Def_Use_Low_Dome_Battery_Treshold = True
            End If

            Return z
        End Get
        Set(ByVal value As Integer)
            ' The bit weights match the getter's bit numbers: rain 1, cloud 2, no-power 4, shutter
            ' battery 8, PC link 16, free input 32, dome battery 64. For example, rain plus
            ' no-power gives 5.
            Dim g As Integer = 0

            If My.Settings.Def_Use_Card_Rain_Sensor Then
                g += 1
            End If

            If My.Settings.Def_Use_Card_Cloud_Sensor Then
                g += 2
            End If

            If My.Settings.Def_Use_Card_NoPower_Sensor Then
                g += 4
            End If

            If My.Settings.Def_Use_Low_Shutter_Battery_Treshold Then
                g = g + 8
            End If

            If My.Settings.Def_Use_Card_PCLink_Sensor Then
                g = g + 16
            End If

            If My.Settings.Def_Use_Card_FreeInput_Sensor Then
                g = g + 32
            End If

            If My.Settings.Def_Use_Low_Dome_Battery_Treshold Then
                g = g + 64
            End If

            Card.SetAutoCloseEvents(CType(CardHandler, Integer), CType(g, UInt32), MyError.ErrorNum)
        End Set
    End Property

    ''' <summary>
    ''' The card gets 1 or 0 from CBool(value) and the cache keeps the same number. The getter
    ''' returns only that cache, without asking the card.
    ''' </summary>
    Public Property Shutter_Power_OnlyAtHomePosition()
        Get
            Shutter_Power_OnlyAtHomePosition = m_Shutter_Power_OnlyAtHome
        End Get
        Set(ByVal value)
            Dim p As Integer = CInt(IIf(CBool(value), 1, 0))
            Card.PowerOnlyAtHome(CType(CardHandler, Integer), CByte(p), MyError.ErrorNum)
            m_Shutter_Power_OnlyAtHome = p
        End Set
    End Property

    Public Property SavePosition() As Boolean
        Get
            Return mSavePosition
        End Get
        Set(ByVal value As Boolean)
            ' Writes reach the card only when the firmware version read from it compares greater
            ' than myDome.mNewFirmvareVersion. Otherwise both the card and mSavePosition are left
            ' as they were.
            If CardVersionFirmware > myDome.mNewFirmvareVersion Then
                If value Then
                    Card.EPOSSAVE(CType(CardHandler, Integer), MyError.ErrorNum)
                    mSavePosition = True
                Else
                    Card.DPOSSAVE(CType(CardHandler, Integer), MyError.ErrorNum)
                    mSavePosition = False
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' CardRotateCounter_Read makes a card call and caches the result. CardRotateCounter_Get
    ''' returns that cache, which CardState_Current also refreshes whenever the I/O word changes.
    ''' </summary>
    Public ReadOnly Property CardRotateCounter_Read() As Long
        Get
            m_CardRotateCounter = Card.ReadCounterExt(CType(CardHandler, Integer), MyError.ErrorNum)
            Return m_CardRotateCounter
        End Get
    End Property

    Public ReadOnly Property CardRotateCounter_Get() As Long
        Get
            Return m_CardRotateCounter
        End Get
    End Property

    Public Sub CardRotateCounter_Reset()
        Card.ResetCounterExt(CType(CardHandler, Integer), MyError.ErrorNum)
    End Sub

    Public ReadOnly Property ErrorNumStr() As String
        Get
            ErrorNumStr = Card.ErrorNum
        End Get
    End Property

    Public ReadOnly Property ErrorInfo()
        Get
            ErrorInfo = Card.ErrorInfo
        End Get
    End Property

    ''' <summary>
    ''' Exposes the shared ErrorNum. Setting it to 0 makes CardExists true again while devices are
    ''' found, and converting a negative value to UInt32 throws.
    ''' </summary>
    Public Property ErrorNumber()
        Get
            Return (MyError.ErrorNum)
        End Get
        Set(ByVal value)
            MyError.ErrorNum = CType(value, UInt32)
        End Set
    End Property

    ''' <summary>
    ''' The card's power byte is inverted: 0 reads as on, while 1 or any other byte reads as off.
    ''' Setting False enters standby and setting True leaves it.
    ''' </summary>
    Public Property PowerOnOff() As Boolean
        Get
            Dim a As Boolean, b As Byte
            b = Card.GetPowerState(CInt(CardHandler), MyError.ErrorNum)

            Select Case b
                Case 1
                    a = False
                Case 0
                    a = True
            End Select
            Return a
        End Get

        Set(ByVal value As Boolean)
            Dim a As Boolean
            a = True
            If value = False Then
                Card.StandByOn(CType(CardHandler, Integer), MyError.ErrorNum)
            Else
                If value = a Then
                    Card.StandByOff(CInt(CardHandler), MyError.ErrorNum)
                End If
            End If
        End Set
    End Property

    Public ReadOnly Property Multimeter_LinkStrength()
        Get
            Return Card.ReadLinkStrength(CType(CardHandler, Integer), MyError.ErrorNum)
        End Get
    End Property

    ''' <summary>
    ''' The three temperature readings add the calibration offsets from settings to the card value,
    ''' while humidity and pressure are returned as read.
    ''' </summary>
    Public ReadOnly Property Multimeter_Temperature_In()
        Get
            Dim temp_in As Single
            temp_in = Card.ReadTempIn(CType(CardHandler, Integer), MyError.ErrorNum)
            Return temp_in + My.Settings.Def_Temp_Offset_In
        End Get
    End Property

    Public ReadOnly Property Multimeter_Temperature_Out()
        Get
            Dim temp_out As Single
            temp_out = Card.ReadTempOut(CType(CardHandler, Integer), MyError.ErrorNum)
            Return temp_out + My.Settings.Def_Temp_Offset_Out
        End Get
    End Property

    Public ReadOnly Property Multimeter_Temperature_HumiditySensor()
        Get
            Return Card.READTEMPHUM(CType(CardHandler, Integer), MyError.ErrorNum) + CType(My.Settings.Def_Temp_Offset_Humidity, Double)
        End Get
    End Property

    Public ReadOnly Property Multimeter_Humidity()
        Get
            Return Card.READHUM(CType(CardHandler, Integer), MyError.ErrorNum)
        End Get
    End Property

    Public ReadOnly Property Multimeter_Preassure()
        Get
            Return Card.ReadPressure(CType(CardHandler, Integer), MyError.ErrorNum)
        End Get
    End Property

    Public ReadOnly Property Multimeter_PowerSource12V_Internal_Main()
        Get
            Return Card.ReadMainAnalog2(CType(CardHandler, Integer), MyError.ErrorNum)
        End Get
    End Property

    Public ReadOnly Property Multimeter_PowerSource12V_Internal_Shutter()
        Get
            Return Card.READANALOG2(CType(CardHandler, Integer), MyError.ErrorNum)
        End Get
    End Property

    Public ReadOnly Property Multimeter_PowerSource12V_Battery_Main()
        Get
            Return Card.ReadMainAnalog1(CType(CardHandler, Integer), MyError.ErrorNum)
        End Get
    End Property

    Public ReadOnly Property Multimeter_PowerSource12V_Battery_Shutter()
        Get
            Return Card.READANALOG1(CType(CardHandler, Integer), MyError.ErrorNum)
        End Get
    End Property

    ''' <summary>
    ''' CInt of True is -1 in Visual Basic, so any True reading gives Checked. The result is also
    ''' stored for Inp12, which is where the PowerFailure role cache gets it.
    ''' </summary>
    Public ReadOnly Property Input_PowerFailure() As CheckState
        Get
            Dim s As Boolean
            s = Card.READ230(CType(CardHandler, Integer), MyError.ErrorNum)
            If CInt(s) = 0 Then
                m_PowerFailure = CheckState.Unchecked
            Else
                m_PowerFailure = CheckState.Checked
            End If

            Return CType(m_PowerFailure, CheckState)
        End Get
    End Property

    ''' <summary>
    ''' These read the input cache from the last CardState_Current refresh rather than the card.
    ''' </summary>
    Public ReadOnly Property Input_ObservatorySafe() As CheckState
        Get
            Input_ObservatorySafe = Inp(CardIo.TInpRole.ObservatorySafe)
        End Get
    End Property

    Public ReadOnly Property Input_RainSensor() As CheckState
        Get
            Input_RainSensor = Inp(CardIo.TInpRole.RainSensor)
        End Get
    End Property

    Public ReadOnly Property Input_CloudSensor() As CheckState
        Get
            Input_CloudSensor = Inp(CardIo.TInpRole.CloudSensor)
        End Get
    End Property

    Public ReadOnly Property Input_ScopeAtHomeSensor() As CheckState
        Get
            Input_ScopeAtHomeSensor = Inp(CardIo.TInpRole.ScopeAthome)
        End Get
    End Property

    Public ReadOnly Property Input_FreeInputSensor() As CheckState
        Get
            Input_FreeInputSensor = Inp(CardIo.TInpRole.FreeInput)
        End Get
    End Property

    ''' <summary>
    ''' Both threshold properties are live card calls. CardOpen writes them from settings, while
    ''' ReadPowerSoursceStatus compares against the settings directly.
    ''' </summary>
    Public Property Low_Battery_Treshold_Shutter() As Single
        Get
            Return Card.GetLowVoltageRotary(CType(CardHandler, Integer), MyError.ErrorNum)
        End Get
        Set(ByVal value As Single)
            Card.SetLowVoltageRotary(CType(CardHandler, Integer), value, MyError.ErrorNum)
        End Set
    End Property

    Public Property Low_Battery_Treshold_Dome() As Single
        Get
            Return Card.GetLowVoltageMain(CType(CardHandler, Integer), MyError.ErrorNum)
        End Get
        Set(ByVal value As Single)
            Card.SetLowVoltageMain(CType(CardHandler, Integer), value, MyError.ErrorNum)
        End Set
    End Property

    ''' <summary>
    ''' Starts at PowerOk and lets each enabled check set PowerFail. Each check makes its own card
    ''' read, and the no-power check also refreshes m_PowerFailure; the stored result is what
    ''' GetPowerStatus works on.
    ''' </summary>
    Public ReadOnly Property ReadPowerSoursceStatus() As CardIo.PowerStatus
        Get
            m_Power_Status = CardIo.PowerStatus.PowerOk
            If (My.Settings.Def_Use_Card_NoPower_Sensor) Then
                If (Input_PowerFailure = CheckState.Checked) Then
                    m_Power_Status = CardIo.PowerStatus.PowerFail
                End If
            End If

            'define "Low Shutter Dome"
            If (My.Settings.Def_Use_Low_Shutter_Battery_Treshold) Then
                ' The shutter and main battery voltages are compared with the threshold settings;
                ' for example, a shutter battery at 11.2 with a threshold of 11.5 gives PowerFail.
                If Multimeter_PowerSource12V_Battery_Shutter < My.Settings.Def_Low_Battery_Treshold_Shutter Then
                    m_Power_Status = CardIo.PowerStatus.PowerFail
                End If
            End If

            'define "Low Shutter Dome"
            If (My.Settings.Def_Use_Low_Dome_Battery_Treshold) Then
                If Multimeter_PowerSource12V_Battery_Main < My.Settings.Def_Low_Battery_Treshold_Dome Then
                    m_Power_Status = CardIo.PowerStatus.PowerFail
                End If
            End If

            Return m_Power_Status
        End Get
    End Property

    ''' <summary>
    ''' Works on the status that ReadPowerSoursceStatus stored, so that property must be read before
    ''' each call. This getter rewrites a young failure to PowerGoToFail, and a second call without
    ''' a new read sees no PowerFail and resets the count. With a maximum of 3 and three failing
    ''' reads, the results are PowerGoToFail, PowerGoToFail, then PowerFail, which holds while
    ''' failures continue.
    ''' </summary>
    Public ReadOnly Property GetPowerStatus() As CardIo.PowerStatus
        Get
            ' Counts consecutive PowerFail readings up to the maximum. Any other reading resets
            ' the count, so each new failure is counted again from the start.
            If m_Pover_Status_Counter < m_Power_Status_Counter_Max Or m_Power_Status <> CardIo.PowerStatus.PowerFail Then
                If m_Power_Status = CardIo.PowerStatus.PowerFail Then
                    m_Pover_Status_Counter += 1
                Else
                    m_Pover_Status_Counter = 0
                End If
            End If

            If m_Pover_Status_Counter >= m_Power_Status_Counter_Max And m_Power_Status = CardIo.PowerStatus.PowerFail Then
                m_Power_Status = CardIo.PowerStatus.PowerFail
            End If

            If m_Pover_Status_Counter < m_Power_Status_Counter_Max And m_Power_Status = CardIo.PowerStatus.PowerFail Then
                m_Power_Status = CardIo.PowerStatus.PowerGoToFail
            End If

            Return m_Power_Status
        End Get
    End Property

    ''' <summary>
    ''' Without an encoder, the counter moves one step per read while opening or closing, so its
    ''' scale depends on the polling rate. A count past the learned maximum raises that maximum and
    ''' saves it; the closed state resets the counter to 0 and the open state snaps it to the
    ''' maximum. For example, max 100 and 120 opening reads end with max 120.
    ''' </summary>
    Public Property Shutter_1_Counter() As Long
        Get
            If My.Settings.Def_Shutter_1_Have_Encoder Then
                m_shutter_1_counter = Card.ReadRotaryCounter1(CType(CardHandler, Integer), MyError.ErrorNum)
            Else
                If Shutter_1_State = CardIo.TShutterState.ShutterIsOpening Then m_shutter_1_counter += 1
                If Shutter_1_State = CardIo.TShutterState.ShutterIsClosing Then m_shutter_1_counter -= 1
            End If
            If m_shutter_1_counter > m_shutter_1_Counter_MaxValue Then
                m_shutter_1_Counter_MaxValue = m_shutter_1_counter
                My.Settings.Def_Shutter_1_Counter_MaxValue = m_shutter_1_Counter_MaxValue
            End If
            If Shutter_1_State = CardIo.TShutterState.ShutterIsClose Then
                m_shutter_1_counter = 0
                Card.ResetRotaryCounter1(CType(CardHandler, Integer), MyError.ErrorNum)
            End If
            If Shutter_1_State = CardIo.TShutterState.ShutterIsOpen Then
                m_shutter_1_counter = m_shutter_1_Counter_MaxValue
            End If
            Return m_shutter_1_counter
        End Get

        Set(ByVal value As Long)
            ' Setting 0 also resets the card's counter, so the encoder and the cached value agree
            ' afterwards.
            m_shutter_1_counter = value
            If value = 0 Then
                Card.ResetRotaryCounter1(CType(CardHandler, Integer), MyError.ErrorNum)
            End If
        End Set
    End Property

    Public Property Shutter_2_Counter() As Long
        Get
            If My.Settings.Def_Shutter_2_Have_Encoder Then
                m_shutter_2_counter = Card.ReadRotaryCounter2(CType(CardHandler, Integer), MyError.ErrorNum)
            Else
                If Shutter_2_State = CardIo.TShutterState.ShutterIsOpening Then m_shutter_2_counter += 1
                If Shutter_2_State = CardIo.TShutterState.ShutterIsClosing Then m_shutter_2_counter -= 1
            End If
            If m_shutter_2_counter > m_shutter_2_Counter_MaxValue Then
                m_shutter_2_Counter_MaxValue = m_shutter_2_counter
                My.Settings.Def_Shutter_2_Counter_MaxValue = m_shutter_2_Counter_MaxValue
            End If
            If Shutter_2_State = CardIo.TShutterState.ShutterIsClose Then
                m_shutter_2_counter = 0
                Card.ResetRotaryCounter2(CType(CardHandler, Integer), MyError.ErrorNum)
            End If
            If Shutter_2_State = CardIo.TShutterState.ShutterIsOpen Then
                m_shutter_2_counter = m_shutter_2_Counter_MaxValue
            End If
            Return m_shutter_2_counter
        End Get

        Set(ByVal value As Long)
            m_shutter_2_counter = value
            If value = 0 Then
                Card.ResetRotaryCounter2(CType(CardHandler, Integer), MyError.ErrorNum)
            End If
        End Set
    End Property

    Public ReadOnly Property Shutter_1_Counter_Get() As Long
        Get
            Return m_shutter_1_counter
        End Get
    End Property

    Public ReadOnly Property Shutter_2_Counter_Get() As Long
        Get
            Return m_shutter_2_counter
        End Get
    End Property

    ''' <summary>
    ''' A zero maximum is stored as 1. Shutter_1_Counter can raise this learned maximum again but
    ''' never lowers it.
    ''' </summary>
    Public Property Shutter_1_Counter_MaxValue() As Long
        Get
            Return m_shutter_1_Counter_MaxValue
        End Get
        Set(ByVal value As Long)
            If value = 0 Then
                value = 1
            End If
            m_shutter_1_Counter_MaxValue = value
        End Set
    End Property

    Public Property Shutter_2_Counter_MaxValue() As Long
        Get
            Return m_shutter_2_Counter_MaxValue
        End Get
        Set(ByVal value As Long)
            If value = 0 Then
                value = 1
            End If
            m_shutter_2_Counter_MaxValue = value
        End Set
    End Property

    'returns the Shutter 1 position in degrees fro 0 dto m_shutter_1_MaxOpening_Degree
    Public ReadOnly Property Shutter_1_Degrees_Position() As Double
        Get
            ' Scales the cached counter rather than a fresh read, so Shutter_1_Counter must be
            ' polled first. For example, 90 degrees with counter 50 of 100 gives 45.
            If m_shutter_1_Counter_MaxValue = 0 Then Return 0 Else Return m_shutter_1_MaxOpening_Degree * (CType(m_shutter_1_counter, Double) / CType(m_shutter_1_Counter_MaxValue, Double))
        End Get
    End Property

    'returns the Shutter 2 position in degrees fro 0 dto m_shutter_2_MaxOpening_Degree
    Public ReadOnly Property Shutter_2_Degrees_Position() As Double
        Get
            If m_shutter_2_Counter_MaxValue = 0 Then Return 0 Else Return m_shutter_2_MaxOpening_Degree * (CType(m_shutter_2_counter, Double) / CType(m_shutter_2_Counter_MaxValue, Double))
        End Get
    End Property


End Class
