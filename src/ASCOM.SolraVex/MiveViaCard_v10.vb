Imports ASCOM.SolraVex.CardIo
Imports System
Imports DCMlib_10
Imports System.BitConverter
Imports System.Collections
Imports System.Math

''' <summary>
''' Wraps a DCMClass_10 card. It keeps role-indexed mirrors of inputs and outputs, decoded from the
''' card's digital word, and adds shutter, azimuth and power bookkeeping.
''' </summary>
Public Class MiveViaCard_v10


    Public DefInputName() As String = {"", "AzCounter", "RotateCCW", "AtHome", "Shutter 1 Open", "Shutter 1 Close", "PowerFailure", _
                                 "Observatory Safe", "Cloud Sensor", "Rain Sensor", "Scope At Home", "Free Input", "Shutter 2 Open", "Shutter 2 Close"}
    Public DefOutputName() As String = {"", "Rotate CCW", "Rotate CW", "Shutter Open", "Shutter Close", "Telescope", "CCD", "Light", "FAN", _
                                    "Relase 1", "Relase 2", "Relase 3", "Relase 4", "Shutter 2 Open", "Shutter 2 Close", "", "", "", ""}

    ''' <summary>
    ''' Index 0 is unused; roles start at 1. That is why the name tables begin with an empty entry.
    ''' </summary>
    Private mInp(13) As CheckState
    Private mOut(18) As CheckState
    ''' <summary>
    ''' Arrays are reference types, so this shares DefInputName. Writing through InputName changes
    ''' DefInputName too.
    ''' </summary>
    Private mInputName() As String = DefInputName
    ''' <summary>
    ''' This shares DefOutputName in the same way.
    ''' </summary>
    Private mOutputName() As String = DefOutputName
    Private mInpRole(13) As TInpRole
    Private mOutRole(18) As TOutRole
    Private Card As New DCMClass_10

    ''' <summary>
    ''' A handle of 0 means no device is open. CardClose checks for a value above 0.
    ''' </summary>
    Private CardHandler = 0
    Private CardCounts = 0
    Private CardList = Nothing
    Private CardState As ULong = 0
    Private CardStateCurrent As ULong = 0
    Private CardStateOld As ULong = 0
    Private CardActionCurrent As TAction
    Private CardActionOld As TAction
    Dim Dome_State As TDomeState = TDomeState.DomeStop
    Dim Dome_Command As TDomeState = TDomeState.DomeStop
    Dim Dome_Command_Old As TDomeState = TDomeState.DomeStop
    Dim Shutter_State As TShutterState = TShutterState.ShutterStop
    Dim Shutter_Command As TShutterState = TShutterState.ShutterStop
    Dim Shutter_Command_Old As TShutterState = TShutterState.ShutterStop

    Private mOnOfAllState As CheckState = CheckState.Unchecked

    Private MyError As New MyError
    Dim m_Shutter_Move_Counter_2 = 0
    Dim m_REL1_OnOff As CheckState = CheckState.Unchecked
    Dim m_REL2_OnOff As CheckState = CheckState.Unchecked
    Dim m_REL3_OnOff As CheckState = CheckState.Unchecked
    Dim m_REL4_OnOff As CheckState = CheckState.Unchecked
    Dim m_Shift As CheckState = CheckState.Unchecked
    Dim m_ScopeSync As CheckState = CheckState.Unchecked
    Dim m_WindSync As CheckState = CheckState.Unchecked
    Dim m_CounterAz As Long = 0
    Dim m_Shutter_Power_OnlyAtHomePosition As Boolean
    Dim mSavePosition As Boolean = True
    Dim m_CardRotateCounter As Long = 0
    ''' <summary>
    ''' PowerOnOff State =true-> task enable; = false -> task disable
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_PowerState = True
    Dim m_AutoClose_Events As Long
    'status that report a False state when some problem is detected
    Dim m_PowerFailure = CheckState.Unchecked
    Dim s_WeatherProtect As CheckState = CheckState.Unchecked

    Dim m_Power_Status As PowerStatus = PowerStatus.PowerOk
    Dim m_Pover_Status_Counter As Integer = 0
    Dim m_Power_Status_Counter_Max As Integer = My.Settings.Def_GoToPowerFail_Counter_Max

    Dim m_shutter_1_counter As Long = My.Settings.Def_Shutter_1_Counter
    Dim m_shutter_2_counter As Long = My.Settings.Def_Shutter_2_Counter
    ''' <summary>
    ''' Max number of count of shutter1 
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_shutter_1_Counter_MaxValue As Long = My.Settings.Def_Shutter_1_Counter_MaxValue
    ''' <summary>
    ''' Max number of count of shutter2
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_shutter_2_Counter_MaxValue As Long = My.Settings.Def_Shutter_2_Counter_MaxValue

    ''' <summary>
    ''' Shutter Opening in degree 
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_shutter_1_MaxOpening_Degree As Double = My.Settings.Def_Shutter_1_MaxOpening_Degree
    Dim m_shutter_2_MaxOpening_Degree As Double = My.Settings.Def_Shutter_2_MaxOpening_Degree

    Private Sub GetOutputNamesFromDefSettings()
        'set the output names
        OutputName(TOutRole.RotateCCW) = My.Settings.Def_Relays_Name_01
        OutputName(TOutRole.RotateCW) = My.Settings.Def_Relays_Name_02
        OutputName(TOutRole.Shutter_1_Open) = My.Settings.Def_Relays_Name_03
        OutputName(TOutRole.Shutter_1_Close) = My.Settings.Def_Relays_Name_04
        OutputName(TOutRole.TelescopeOnOff) = My.Settings.Def_Relays_Name_05
        OutputName(TOutRole.CCDOnOff) = My.Settings.Def_Relays_Name_06
        OutputName(TOutRole.LightOnOff) = My.Settings.Def_Relays_Name_07
        OutputName(TOutRole.FanOnOff) = My.Settings.Def_Relays_Name_08
        'the relays 1 to 4 are not connected to any role
        OutputName(TOutRole.Rel1) = My.Settings.Def_Relays_Name_09
        OutputName(TOutRole.Rel2) = My.Settings.Def_Relays_Name_10
        OutputName(TOutRole.Rel3) = My.Settings.Def_Relays_Name_11
        OutputName(TOutRole.Rel4) = My.Settings.Def_Relays_Name_12
        OutputName(TOutRole.Shutter_2_Open) = My.Settings.Def_Relays_Name_13
        OutputName(TOutRole.Shutter_2_Close) = My.Settings.Def_Relays_Name_14
    End Sub
    Private Sub GetInputNamesFromDefSettings()
        InputName(TInpRole.AzCounter) = My.Settings.Def_Sensor_Name_01
        InputName(TInpRole.RotateCCW) = My.Settings.Def_Sensor_Name_02
        InputName(TInpRole.AtHome) = My.Settings.Def_Sensor_Name_03
        InputName(TInpRole.Shutter_1_Open) = My.Settings.Def_Sensor_Name_04
        InputName(TInpRole.Shutter_1_Close) = My.Settings.Def_Sensor_Name_05
        InputName(TInpRole.Shutter_2_Open) = My.Settings.Def_Sensor_Name_06
        InputName(TInpRole.Shutter_2_Close) = My.Settings.Def_Sensor_Name_07
    End Sub

    Private Sub GetOutRoleFromDefSettings()
        OutRole(TOutRole.RotateCCW) = My.Settings.Def_Relays_Role_Number_01_Rotation_CCW
        OutRole(TOutRole.RotateCW) = My.Settings.Def_Relays_Role_Number_02_Rotation_CW
        OutRole(TOutRole.Shutter_1_Open) = My.Settings.Def_Relays_Role_Number_03_Shutter_1_Open
        OutRole(TOutRole.Shutter_1_Close) = My.Settings.Def_Relays_Role_Number_04_Shutter_1_Close
        OutRole(TOutRole.TelescopeOnOff) = My.Settings.Def_Relays_Role_Number_05_Scope_On_Off
        OutRole(TOutRole.CCDOnOff) = My.Settings.Def_Relays_Role_Number_06_CCD_On_Off
        OutRole(TOutRole.LightOnOff) = My.Settings.Def_Relays_Role_Number_07_Light_On_Off
        OutRole(TOutRole.FanOnOff) = My.Settings.Def_Relays_Role_Number_08_Fan_On_Off
        'the relays 1 to 4 are not connected to any role
        OutRole(TOutRole.Rel1) = CInt(My.Settings.Def_Relays_Role_Number_09_REL1)
        OutRole(TOutRole.Rel2) = My.Settings.Def_Relays_Role_Number_10_REL2
        OutRole(TOutRole.Rel3) = My.Settings.Def_Relays_Role_Number_11_REL3
        OutRole(TOutRole.Rel4) = My.Settings.Def_Relays_Role_Number_12_REL4
        OutRole(TOutRole.Shutter_2_Open) = My.Settings.Def_Relays_Role_Number_13_Shutter2_Open
        OutRole(TOutRole.Shutter_2_Close) = My.Settings.Def_Relays_Role_Number_14_Shutter2_Close
    End Sub
    Private Sub GetInputRoleFromDefSettings()
        InpRole(TInpRole.AzCounter) = My.Settings.Def_Sensor_Role_Number_01_Az_Counter
        InpRole(TInpRole.RotateCCW) = My.Settings.Def_Sensor_Role_Number_02_Rotate_CCW
        InpRole(TInpRole.AtHome) = My.Settings.Def_Sensor_Role_Number_03_Home
        InpRole(TInpRole.Shutter_1_Open) = My.Settings.Def_Sensor_Role_Number_04_Shutter_1_Open
        InpRole(TInpRole.Shutter_1_Close) = My.Settings.Def_Sensor_Role_Number_05_Shutter_1_Close
        InpRole(TInpRole.Shutter_2_Open) = My.Settings.Def_Sensor_Role_Number_06_Shutter_2_Open
        InpRole(TInpRole.Shutter_2_Close) = My.Settings.Def_Sensor_Role_Number_07_Shutter_2_Close
        InpRole(TInpRole.ScopeAthome) = My.Settings.Def_Sensor_Role_Number_08_Scope_At_Home
        InpRole(TInpRole.RainSensor) = My.Settings.Def_Sensor_Role_Number_09_Rain_Sensor
        InpRole(TInpRole.CloudSensor) = My.Settings.Def_Sensor_Role_Number_10_Cloud_Sensor
        InpRole(TInpRole.ObservatorySafe) = My.Settings.Def_Sensor_Role_Number_11_Observatory_Safe
        InpRole(TInpRole.PowerFailure) = My.Settings.Def_Sensor_Role_Number_12_Power_Failure
        InpRole(TInpRole.FreeInput) = My.Settings.Def_Sensor_Role_Number_13_Free_Input
    End Sub
    ''' <summary>
    ''' Clears the mirrors, loads roles, names and saved counters, and then searches for devices
    ''' only if none were found before. It always returns CardCounts.
    ''' </summary>
    Private Function CardInit()

        For i As Integer = 1 To 13
            Inp(i) = CheckState.Unchecked
        Next
        For i As Integer = 1 To 18
            Out(i) = CheckState.Unchecked
        Next

        GetInputRoleFromDefSettings()
        GetOutRoleFromDefSettings()
        GetOutputNamesFromDefSettings()
        GetInputNamesFromDefSettings()

        ' The counters are restored from settings so the dome position survives a restart.
        m_CounterAz = My.Settings.Def_Dome_Counter_Az
        'initial value of the counter
        m_CardRotateCounter = My.Settings.Def_Dome_Counter_Rotate

        If CardCounts = 0 Then
            ' Any error in FindDevices jumps to the label and returns the count unchanged, which
            ' is 0 on first use.
            On Error GoTo RetrivedCardNormal
            CardCounts = Card.FindDevices(CardList, MyError.ErrorNum)
            If CardCounts = 0 Then GoTo RetrivedCardNormal
        End If
        Return CardCounts
RetrivedCardNormal:
        On Error GoTo RetrivedCardError
        Return CardCounts
RetrivedCardError:
        Return CardCounts
    End Function

    ''' <summary>
    ''' The role is first mapped through the InpRole table and then to a fixed card input. A role
    ''' not listed returns the CheckState default, Unchecked.
    ''' </summary>
    Private ReadOnly Property GetInput(ByVal i As TInpRole) As CheckState
        Get
            Select Case InpRole(i)
                'Card io inputs
                Case TInpRole.AzCounter : Return Inp1
                Case TInpRole.RotateCCW : Return Inp2 'not connected to dc meter
                Case TInpRole.AtHome : Return Inp3
                Case TInpRole.Shutter_1_Open : Return Inp4
                Case TInpRole.Shutter_1_Close : Return Inp5
                    'future expantion
                Case TInpRole.Shutter_2_Open : Return Inp6
                Case TInpRole.Shutter_2_Close : Return Inp7
                Case TInpRole.ScopeAthome : Return Inp8
                Case TInpRole.RainSensor : Return Inp9
                Case TInpRole.CloudSensor : Return Inp10
                Case TInpRole.ObservatorySafe : Return Inp11
                Case TInpRole.PowerFailure : Return Inp12
                Case TInpRole.FreeInput : Return Inp13
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Like GetInput, the role is read from the output that OutRole gives it, the one that
    ''' CardSetDigitalChannel writes.
    ''' </summary>
    Private ReadOnly Property GetOutput(ByVal i As TOutRole) As CheckState
        Get
            Select Case OutRole(i)
                Case TOutRole.RotateCCW : Return Out1
                Case TOutRole.RotateCW : Return Out2
                Case TOutRole.Shutter_1_Open : Return Out3
                Case TOutRole.Shutter_1_Close : Return Out4
                Case TOutRole.TelescopeOnOff : Return Out5
                Case TOutRole.CCDOnOff : Return Out6
                Case TOutRole.LightOnOff : Return Out7
                Case TOutRole.FanOnOff : Return Out8
                Case TOutRole.Rel1 : Return Out9
                Case TOutRole.Rel2 : Return Out10
                Case TOutRole.Rel3 : Return Out11
                Case TOutRole.Rel4 : Return Out12
                Case TOutRole.Shutter_2_Open : Return Out13
                Case TOutRole.Shutter_2_Close : Return Out14
                Case TOutRole.Shift : Return Out15
                Case TOutRole.ScopeSync : Return Out16
                Case TOutRole.WindSync : Return Out17
                Case TOutRole.WeatherProtect : Return Out18
            End Select
        End Get
    End Property

    Private Function OutRoleToOutput(ByVal i As TOutRole) As TOutRole
        Return OutRole(i)
    End Function

    ''' <summary>
    ''' The InpN and OutN properties decode fixed bit positions of the last word read from the card.
    ''' Inp2, Inp12 and Out9 to Out14 always read Unchecked.
    ''' </summary>
    Private ReadOnly Property Inp1 As CheckState
        Get
            Inp1 = getBit(CardState, 12)
        End Get
    End Property
    Private ReadOnly Property Inp2 As CheckState
        Get
            Inp2 = CheckState.Unchecked
        End Get
    End Property
    Private ReadOnly Property Inp3 As CheckState
        Get
            Inp3 = getBit(CardState, 13)
        End Get
    End Property
    Private ReadOnly Property Inp4 As CheckState
        Get
            Inp4 = getBit(CardState, 14)
        End Get
    End Property
    Private ReadOnly Property Inp5 As CheckState
        Get
            Inp5 = getBit(CardState, 15)
        End Get
    End Property
    Private ReadOnly Property Inp6 As CheckState
        Get
            Inp6 = getBit(CardState, 26)
        End Get
    End Property
    Private ReadOnly Property Inp7 As CheckState
        Get
            Inp7 = getBit(CardState, 27)
        End Get
    End Property
    Private ReadOnly Property Inp8 As CheckState
        Get
            Inp8 = getBit(CardState, 17)
        End Get
    End Property
    Private ReadOnly Property Inp9 As CheckState
        Get
            Inp9 = getBit(CardState, 32)
        End Get
    End Property
    Private ReadOnly Property Inp10 As CheckState
        Get
            Inp10 = getBit(CardState, 19)
        End Get
    End Property
    Private ReadOnly Property Inp11 As CheckState
        Get
            Inp11 = getBit(CardState, 18)
        End Get
    End Property
    Private ReadOnly Property Inp12 As CheckState
        Get
            Inp12 = CheckState.Unchecked
        End Get
    End Property
    Private ReadOnly Property Inp13 As CheckState
        Get
            Inp13 = getBit(CardState, 16)
        End Get
    End Property

    Private ReadOnly Property Out1 As CheckState
        Get
            Out1 = getBit(CardState, 16)
        End Get
    End Property
    Private ReadOnly Property Out2 As CheckState
        Get
            Out2 = getBit(CardState, 18)
        End Get
    End Property
    Private ReadOnly Property Out3 As CheckState
        Get
            Out3 = getBit(CardState, 17)
        End Get
    End Property
    Private ReadOnly Property Out4 As CheckState
        Get
            Out4 = getBit(CardState, 19)
        End Get
    End Property
    Private ReadOnly Property Out5 As CheckState
        Get
            Out5 = getBit(CardState, 20)
        End Get
    End Property
    Private ReadOnly Property Out6 As CheckState
        Get
            Out6 = getBit(CardState, 21)
        End Get
    End Property
    Private ReadOnly Property Out7 As CheckState
        Get
            Out7 = getBit(CardState, 22)
        End Get
    End Property
    Private ReadOnly Property Out8 As CheckState
        Get
            Out8 = getBit(CardState, 23)
        End Get
    End Property
    Private ReadOnly Property Out9 As CheckState
        Get
            Out9 = CheckState.Unchecked
        End Get
    End Property
    Private ReadOnly Property Out10 As CheckState
        Get
            Out10 = CheckState.Unchecked
        End Get
    End Property
    Private ReadOnly Property Out11 As CheckState
        Get
            Out11 = CheckState.Unchecked
        End Get
    End Property
    Private ReadOnly Property Out12 As CheckState
        Get
            Out12 = CheckState.Unchecked
        End Get
    End Property
    Private ReadOnly Property Out13 As CheckState
        Get
            Out13 = CheckState.Unchecked
        End Get
    End Property
    Private ReadOnly Property Out14 As CheckState
        Get
            Out14 = CheckState.Unchecked
        End Get
    End Property
    Private ReadOnly Property Out15 As CheckState
        Get
            Out15 = getBit(CardState, 28)
        End Get
    End Property
    Private ReadOnly Property Out16 As CheckState
        Get
            Out16 = getBit(CardState, 29)
        End Get
    End Property
    Private ReadOnly Property Out17 As CheckState
        Get
            Out17 = getBit(CardState, 30)
        End Get
    End Property
    Private ReadOnly Property Out18 As CheckState
        Get
            Out18 = getBit(CardState, 31)
        End Get
    End Property

    ''' <summary>
    ''' Builds the name from the first 8 entries of the listed device selected by
    ''' Def_Card_USBdress, the same device index that CardOpen opens.
    ''' </summary>
    Public ReadOnly Property FTDIDeviceName() As String
        Get
            If CardCounts > 0 Then
                Dim a As String = ""
                For i As Integer = 0 To 7
                    a += Chr(CardList(My.Settings.Def_Card_USBdress)(i))
                Next
                Return a
            End If
            Return "No FTDI Found"
        End Get
    End Property
    Public Property Inp(ByVal i As TInpRole) As CheckState
        Get
            Return mInp(i)
        End Get
        Set(ByVal value As CheckState)
            mInp(i) = value
        End Set
    End Property
    Public Property Out(ByVal i As TOutRole) As CheckState
        Get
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
    Public ReadOnly Property CardName
        Get
            Return "MiveViaUSBCard v1.0"
        End Get
    End Property

    Public Sub SetInpOutRolesAndNamesFromDefSettings()
        GetInputRoleFromDefSettings()
        GetOutRoleFromDefSettings()
        GetOutputNamesFromDefSettings()
        GetInputNamesFromDefSettings()
    End Sub
    ''' <summary>
    ''' apre la scheda indicata
    ''' apre la prima non occupata
    ''' </summary>
    ''' <returns>
    ''' la variabile CardHandler se 0 = nessuna scheda trovata se valori negativi sono errori generici
    ''' </returns>
    ''' <remarks></remarks>
    Public Function CardOpen()
        ' The error is cleared first, so a 0 after the open call means the open itself succeeded.
        MyError.ErrorNum = 0
        If CardCounts = 0 Then CardInit()

        If CardCounts > 0 Then
            ' Def_Card_USBdress selects which found device to open. The counter limits and
            ' debounce are programmed only if the open succeeded.
            CardHandler = Card.OpenDevices(CardList(My.Settings.Def_Card_USBdress), MyError.ErrorNum)
            If MyError.ErrorNum = 0 Then
                Card.SetCounterMax(CardHandler, My.Settings.Def_DomeAzCounter_Max, MyError.ErrorNum)
                Card.SetCounterMin(CardHandler, My.Settings.Def_DomeAzCounter_Min, MyError.ErrorNum)
                CardSetDebounceTime_Counter(My.Settings.Def_DebounceTime_Counter)
            End If
        Else
            CardHandler = 0
        End If

        ' Error 1 makes CardExists report False when no card was found.
        If CardCounts = 0 Then ErrorNumber = 1
        Return CardHandler
    End Function
    ''' <summary>
    ''' Close the card
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CardClose()
        If CardHandler > 0 Then
            Card.CloseDevice(CardHandler, MyError.ErrorNum)
        End If
        CardHandler = 0
    End Sub

    Public ReadOnly Property CardStateTxt As String
        Get
            Select Case CardCounts
                Case 0
                    CardStateTxt = "MiveViaUSB Card not found"
                Case Else
                    CardStateTxt = "MiveViaUSB connected"
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Any positive error code, including the 1 set by CardOpen, marks the card as absent for
    ''' CardState_Current.
    ''' </summary>
    Public ReadOnly Property CardExists As Boolean
        Get
            If CardCounts > 0 Then
                CardExists = True
                If MyError.ErrorNum > 0 Then CardExists = False
            Else : CardExists = False
            End If
        End Get
    End Property

    Public Property GetInputName(ByVal i As Byte) As String
        Get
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
    ''' Reads one bit of the 8-byte little-endian image of value, with bit 0 as the least
    ''' significant. For example, value 5 (binary 101) gives Checked for bits 0 and 2. When the
    ''' guard fails, nothing is assigned and the default Unchecked is returned.
    ''' </summary>
    Public Shared Function getBit(ByVal value As Long, ByVal BitNumber As Integer) As CheckState
        Dim bits As New BitArray(BitConverter.GetBytes(value))
        If bits.Length >= BitNumber Then
            If bits(BitNumber) Then
                getBit = CheckState.Checked
            Else
                getBit = CheckState.Unchecked
            End If
        End If
    End Function

    Public Property CardState_Old() As ULong
        Get
            Return CardStateOld
        End Get
        Set(ByVal Value As ULong)
            CardStateOld = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns 0 without touching the card when CardExists is False. The role mirrors Inp and Out
    ''' are refreshed only when the read word differs from CardStateOld. CardStateOld is not updated
    ''' here.
    ''' </summary>
    Public ReadOnly Property CardState_Current() As ULong
        Get
            CardState = 0
            'verify if card is attached to the computer
            If CardExists = True Then

                CardState = Card.ReadAllDigital(CardHandler, MyError.ErrorNum)
                ' A failed read is treated like no card: 0 is returned and the caches keep their
                ' last values.
                If MyError.ErrorNum <> 0 Then Return 0
                If CardStateOld <> CardState Then
                    ' Only output roles 1 to 14 are refreshed from the card. Roles 15 to 18 keep
                    ' whatever was last written through Out.
                    For i As Integer = 1 To 14
                        Out(i) = GetOutput(i)
                    Next
                    Dim m As Long
                    For j As Integer = 1 To 13
                        Inp(j) = GetInput(j)
                    Next

                    m = CardRotateCounter_Read
                End If
                CardStateCurrent = CardState
            End If
            Return CardState
        End Get
    End Property

#Region "dome state"

#Region "dome state base function"
    ''' <summary>
    ''' get or set the dome state
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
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
    ''' <summary>
    ''' Get the dome state
    ''' </summary>
    ''' <value></value>
    ''' <returns>TDomeState</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DomeState() As TDomeState
        Get
            ' The tests below run in order and a later match overrides an earlier one, so Stop has
            ' the last word. DomeUnknown remains only when no relay combination matches and the
            ' command is not RotateTo.
            Dome_State = TDomeState.DomeUnknown
            'shold not occur
            If DomeCommand = TDomeState.DomeRotateTo Then
                Dome_State = TDomeState.DomeRotateTo
            End If
            'find the correct dome status
            If DomeRotateCCW = CheckState.Checked Then Dome_State = TDomeState.DomeRotateCCW
            If DomeRotateCW = CheckState.Checked Then Dome_State = TDomeState.DomeRotateCW
            If DomeStop = CheckState.Checked Then Dome_State = TDomeState.DomeStop

            Return Dome_State
        End Get
    End Property

    Public ReadOnly Property DomeStateTxt() As String
        Get
            DomeStateTxt = ""
            ' This reads the cached Dome_State, so the text reflects the last DomeState read or
            ' FindHome call.
            Select Case Dome_State
                Case TDomeState.DomeStop : DomeStateTxt = "Stop"
                Case TDomeState.DomeRotateCW : DomeStateTxt = "Rotate CW"
                Case TDomeState.DomeRotateCCW : DomeStateTxt = "Rotate CCW"
                Case TDomeState.DomeRotateTo : DomeStateTxt = "Rotate To"
                Case TDomeState.DomeOnStanBy : DomeStateTxt = "StandBy"
                Case TDomeState.DomeFindHome : DomeStateTxt = "FindHome"
                Case TDomeState.DomeUnknown : DomeStateTxt = "Card Error"
            End Select
        End Get
    End Property


#End Region

    Public Sub FindHome()
        If Card Is Nothing Then Exit Sub
        ' This only records the state; no card command is sent here.
        Dome_State = TDomeState.DomeFindHome
    End Sub
    ''' <summary>
    ''' Read or write the state of relay associated to the function
    ''' </summary>
    ''' <value>
    ''' the state to setup
    ''' </value>
    ''' <returns> the current state of the relay</returns>
    ''' <remarks>use this funtion if you manage the state of the relay
    ''' via software (CardIo.SofwareManaged = true)
    ''' </remarks>
    Public Property DomeRotateCCW() As CheckState
        Get
            DomeRotateCCW = CheckState.Unchecked
            ' The state is defined by the relay pair: both relays on means CCW, only RotateCCW on
            ' means CW, and both off means stop.
            If Out(TOutRole.RotateCCW) = CheckState.Checked And _
            Out(TOutRole.RotateCW) = CheckState.Checked Then
                DomeRotateCCW = CheckState.Checked
            End If
        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(TOutRole.RotateCW, value)
        End Set
    End Property
    ''' <summary>
    ''' Read or write the state of relay associated to the function
    ''' </summary>
    ''' <value>
    ''' the state to setup
    ''' </value>
    ''' <returns> the current state of the relay</returns>
    ''' <remarks>use this funtion if you manage the state of the relay
    ''' via software (CardIo.SofwareManaged = true)
    ''' </remarks>
    Public Property DomeRotateCW() As CheckState
        Get
            DomeRotateCW = CheckState.Unchecked
            If Out(TOutRole.RotateCW) = CheckState.Unchecked And _
            Out(TOutRole.RotateCCW) = CheckState.Checked Then
                DomeRotateCW = CheckState.Checked
            End If
        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(TOutRole.RotateCCW, value)
        End Set
    End Property
    Public Property DomeStop() As CheckState
        Get
            DomeStop = CheckState.Unchecked
            If Out(TOutRole.RotateCCW) = CheckState.Unchecked And _
            Out(TOutRole.RotateCW) = CheckState.Unchecked Then
                DomeStop = CheckState.Checked
            End If
        End Get
        Set(ByVal value As CheckState)
            ' The value is ignored. The relay to clear is chosen from the current relay
            ' combination, and a CheckState used in If counts as True for any nonzero value.
            If DomeRotateCW Then CardClearDigitalChannel(TOutRole.RotateCCW)
            If DomeRotateCCW Then CardClearDigitalChannel(TOutRole.RotateCCW) : CardClearDigitalChannel(TOutRole.RotateCW)
        End Set
    End Property
    ''' <summary>
    ''' Sends a relative move of DeltaAzCounter counts to the card, shortened by the dome inertia.
    ''' Any direction other than RotateCW or RotateCCW sends nothing.
    ''' </summary>
    Public Sub DomeRotate(ByVal direction As TDomeState, ByVal DeltaAzCounter As Long)

        'input check
        If DeltaAzCounter > 65535 Then DeltaAzCounter = 65535
        If DeltaAzCounter < 0 Then DeltaAzCounter = 0
        DeltaAzCounter = Convert.ToUInt16(DeltaAzCounter)


        Dim DomeInertia As Int32 = My.Settings.Def_DomeInertia

        'given the doeInertia is in degree immediately count to azimuth counter
        'the conversion must be done in the query dome page
        Select Case DeltaAzCounter
            ' Short moves get no inertia correction, medium moves get half of it, and long moves
            ' get all of it. With Def_DomeInertia = 10: a delta of 20 stays 20, 40 becomes 35, and
            ' 100 becomes 90. Math.Round rounds halves to even, so an inertia of 5 takes off
            ' Round(2.5) = 2, not 3.
            Case 0 To 25
                DeltaAzCounter = DeltaAzCounter
            Case 26 To 65
                DeltaAzCounter = Math.Max(1, DeltaAzCounter - Round(DomeInertia / 2))
            Case Else
                DeltaAzCounter = Math.Max(1, DeltaAzCounter - DomeInertia)
        End Select

        Select Case direction
            Case TDomeState.DomeRotateCW
                Card.CWRotation(CardHandler, DeltaAzCounter, MyError.ErrorNum)
            Case TDomeState.DomeRotateCCW
                Card.CCWRotation(CardHandler, DeltaAzCounter, MyError.ErrorNum)
        End Select
    End Sub
#End Region

#Region "shutter state"
#Region "shutter state base function"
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
#End Region

#Region "shutter1 state"
    ''' <summary>
    ''' get the shutter state
    ''' </summary>
    ''' <returns>TSuutterState</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Shutter_1_State() As TShutterState
        Get
            ' Later tests override earlier ones. Relay motion beats the limit switches, and the
            ' limit switches beat the stopped state.
            Shutter_1_State = TShutterState.ShutterUnknown
            If Shutter_1_Stop Then Shutter_1_State = TShutterState.ShutterStop
            If Inp(TInpRole.Shutter_1_Open) Then Shutter_1_State = TShutterState.ShutterIsOpen
            If Inp(TInpRole.Shutter_1_Close) Then Shutter_1_State = TShutterState.ShutterIsClose
            If Shutter_1_Close Then Shutter_1_State = TShutterState.ShutterIsClosing
            If Shutter_1_Open Then Shutter_1_State = TShutterState.ShutterIsOpening
            Return Shutter_1_State
        End Get
    End Property

    Public ReadOnly Property Shutter_1_StateTxt() As String
        Get
            Shutter_1_StateTxt = "Shutter Error"
            Select Case Shutter_1_State
                Case TShutterState.ShutterIsOpen : Shutter_1_StateTxt = "Open"
                Case TShutterState.ShutterIsClose : Shutter_1_StateTxt = "Close"
                Case TShutterState.ShutterStop : Shutter_1_StateTxt = "Stopped"
                Case TShutterState.ShutterIsClosing : Shutter_1_StateTxt = "Closing Now"
                Case TShutterState.ShutterIsOpening : Shutter_1_StateTxt = "Opening Now"
                Case TShutterState.ShutterUnknown : Shutter_1_StateTxt = "Shutter Error"
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Read or write the state of relay associated to the function
    ''' </summary>
    ''' <value>
    ''' the state to setup
    ''' </value>
    ''' <returns> the current state of the relay</returns>
    ''' <remarks>use this funtion if you manage the state of the relay
    ''' via software (CardIo.SofwareManaged = true)
    ''' </remarks>
    Public Property Shutter_1_Open() As CheckState
        Get
            Shutter_1_Open = CheckState.Unchecked
            If Out(TOutRole.Shutter_1_Open) = CheckState.Checked And Out(TOutRole.Shutter_1_Close) = CheckState.Checked Then
                Shutter_1_Open = CheckState.Checked
            End If
        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(TOutRole.Shutter_1_Close, CheckState.Checked)
        End Set
    End Property
    ''' <summary>
    ''' Read or write the state of relay associated to the function
    ''' </summary>
    ''' <value>
    ''' the state to setup
    ''' </value>
    ''' <returns> the current state of the relay</returns>
    ''' <remarks>use this funtion if you manage the state of the relay
    ''' via software (CardIo.SofwareManaged = true)
    ''' </remarks>
    Public Property Shutter_1_Close() As CheckState
        Get
            Shutter_1_Close = CheckState.Unchecked
            If Out(TOutRole.Shutter_1_Open) = CheckState.Checked And Out(TOutRole.Shutter_1_Close) = CheckState.Unchecked Then
                Shutter_1_Close = CheckState.Checked
            End If
        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(TOutRole.Shutter_1_Open, CheckState.Checked)
        End Set
    End Property

    ''' <summary>
    ''' Read or write the state of relay associated to the function
    ''' </summary>
    ''' <value>
    ''' the state to setup
    ''' </value>
    ''' <returns> the current state of the relay</returns>
    ''' <remarks>use this funtion if you manage the state of the relay
    ''' via software (CardIo.SofwareManaged = true)
    ''' </remarks>
    Public Property Shutter_1_Stop() As CheckState
        Get
            Shutter_1_Stop = CheckState.Unchecked
            If Out(TOutRole.Shutter_1_Open) = CheckState.Unchecked And Out(TOutRole.Shutter_1_Close) = CheckState.Unchecked Then
                Shutter_1_Stop = CheckState.Checked
            End If
        End Get
        Set(ByVal value As CheckState)

            setStateOutDigitalChannel(TOutRole.Shutter_1_Open, CheckState.Unchecked)
            setStateOutDigitalChannel(TOutRole.Shutter_1_Close, CheckState.Unchecked)
        End Set
    End Property

#End Region

#Region "shutter2 state"
    
#End Region

#End Region

#Region "used"

#Region "shutter 2"
    ''' <summary>
    ''' Not used on this card
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Shutter_2_Open As CheckState
        Get
            ' -1 is none of Unchecked, Checked or Indeterminate. Tested with If it counts as True,
            ' and compared with Checked it is False.
            Return -1
        End Get
        Set(ByVal value As CheckState)
            'do not exist on this card.
        End Set
    End Property
    Public Property Shutter_2_Close As CheckState
        Get
            Return -1
        End Get
        Set(ByVal value As CheckState)
            'do not exist on this card.
        End Set
    End Property
    Public Property Shutter_2_Stop As CheckState
        Get
            Return -1
        End Get
        Set(ByVal value As CheckState)
            'do not exist on this card.
        End Set
    End Property
    ''' <summary>
    ''' get the shutter state
    ''' </summary>
    ''' <returns>TSuutterState</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Shutter_2_State() As TShutterState
        Get
            Shutter_2_State = TShutterState.ShutterUnknown
            If Shutter_2_Stop = CheckState.Checked Then Shutter_2_State = TShutterState.ShutterStop
            If Inp(TInpRole.Shutter_2_Open) Then Shutter_2_State = TShutterState.ShutterIsOpen
            If Inp(TInpRole.Shutter_2_Close) Then Shutter_2_State = TShutterState.ShutterIsClose
            If Shutter_2_Close = CheckState.Checked Then Shutter_2_State = TShutterState.ShutterIsClosing
            If Shutter_2_Open = CheckState.Checked Then Shutter_2_State = TShutterState.ShutterIsOpening

            If Shutter_2_Open = CheckState.Checked Or Shutter_2_Close = CheckState.Checked Then
                'find halted shutter movement
                m_Shutter_Move_Counter_2 += 1
                Inp(TInpRole.Shutter_2_Open) = CheckState.Unchecked
                Inp(TInpRole.Shutter_2_Close) = CheckState.Unchecked

                If m_Shutter_Move_Counter_2 > 1000 Then
                    If Shutter_2_Close = CheckState.Checked Then Inp(TInpRole.Shutter_2_Close) = CheckState.Checked
                    If Shutter_2_Open = CheckState.Checked Then Inp(TInpRole.Shutter_2_Open) = CheckState.Checked
                    Shutter_2_Stop = CheckState.Checked 'dispatch the stop state
                End If
            End If

            Return Shutter_2_State
        End Get
    End Property
#End Region

#Region "scope on off"
    ''' <summary>
    ''' Read or write the state of relay associated to the function
    ''' </summary>
    ''' <value>
    ''' the state to setup
    ''' </value>
    ''' <returns> the current state of the relay</returns>
    ''' <remarks>use this funtion if you manage the state of the relay
    ''' via software (CardIo.SofwareManaged = true)
    ''' </remarks>
    Public Property TelescopeOnOff() As CheckState
        Get
            TelescopeOnOff = CheckState.Unchecked
            If Out(TOutRole.TelescopeOnOff) = CheckState.Checked Then TelescopeOnOff = CheckState.Checked
        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(TOutRole.TelescopeOnOff, value)
        End Set
    End Property
#End Region

#Region "ccd on off"
    ''' <summary>
    ''' Read or write the state of relay associated to the function
    ''' </summary>
    ''' <value>
    ''' the state to setup
    ''' </value>
    ''' <returns> the current state of the relay</returns>
    ''' <remarks>use this funtion if you manage the state of the relay
    ''' via software (CardIo.SofwareManaged = true)
    ''' </remarks>
    Public Property CCDOnOff() As CheckState
        Get
            CCDOnOff = CheckState.Unchecked
            If Out(TOutRole.CCDOnOff) = CheckState.Checked Then CCDOnOff = CheckState.Checked
        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(TOutRole.CCDOnOff, value)
        End Set
    End Property
#End Region

#Region "Light ON\OFF"
    ''' <summary>
    ''' Read or write the state of relay associated to the function
    ''' </summary>
    ''' <value>
    ''' the state to setup
    ''' </value>
    ''' <returns> the current state of the relay</returns>
    ''' <remarks>use this funtion if you manage the state of the relay
    ''' via software (CardIo.SofwareManaged = true)
    ''' </remarks>
    Public Property LightOnOff() As CheckState
        Get
            LightOnOff = CheckState.Unchecked
            If Out(TOutRole.LightOnOff) = CheckState.Checked Then LightOnOff = CheckState.Checked
        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(TOutRole.LightOnOff, value)
        End Set
    End Property
#End Region

#Region "Fan ON\off"
    ''' <summary>
    ''' Read or write the state of relay associated to the function
    ''' </summary>
    ''' <value>
    ''' the state to setup
    ''' </value>
    ''' <returns> the current state of the relay</returns>
    ''' <remarks>use this funtion if you manage the state of the relay
    ''' via software (CardIo.SofwareManaged = true)
    ''' </remarks>
    Public Property FanOnOff() As CheckState
        Get
            FanOnOff = CheckState.Unchecked
            If Out(TOutRole.FanOnOff) = CheckState.Checked Then FanOnOff = CheckState.Checked
        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(TOutRole.FanOnOff, value)
        End Set
    End Property
#End Region

#Region "not connected"
    ''' <summary>
    ''' Read or write the state of relay associated to the function
    ''' </summary>
    ''' <value>
    ''' the state to setup
    ''' </value>
    ''' <returns> the current state of the relay</returns>
    ''' <remarks>use this funtion if you manage the state of the relay
    ''' via software (CardIo.SofwareManaged = true)
    ''' </remarks>
    Public Property REL1_OnOff() As CheckState
        Get
            REL1_OnOff = m_REL1_OnOff
        End Get
        Set(ByVal value As CheckState)
            m_REL1_OnOff = value
            ' These relays exist only in software. Setting CardStateOld to 1 makes the next
            ' CardState_Current read differ from it and so refresh the mirrors, unless the card
            ' word is exactly 1.
            CardStateOld = 1
        End Set
    End Property
    ''' <summary>
    ''' Read or write the state of relay associated to the function
    ''' </summary>
    ''' <value>
    ''' the state to setup
    ''' </value>
    ''' <returns> the current state of the relay</returns>
    ''' <remarks>use this funtion if you manage the state of the relay
    ''' via software (CardIo.SofwareManaged = true)
    ''' </remarks>
    Public Property REL2_OnOff() As CheckState
        Get
            REL2_OnOff = m_REL2_OnOff
        End Get
        Set(ByVal value As CheckState)
            m_REL2_OnOff = value
            CardStateOld = 1
        End Set
    End Property
    ''' <summary>
    ''' Read or write the state of relay associated to the function
    ''' </summary>
    ''' <value>
    ''' the state to setup
    ''' </value>
    ''' <returns> the current state of the relay</returns>
    ''' <remarks>use this funtion if you manage the state of the relay
    ''' via software (CardIo.SofwareManaged = true)
    ''' </remarks>
    Public Property REL3_OnOff() As CheckState
        Get
            REL3_OnOff = m_REL3_OnOff
        End Get
        Set(ByVal value As CheckState)
            m_REL3_OnOff = value
            CardStateOld = 1
        End Set
    End Property
    ''' <summary>
    ''' Read or write the state of relay associated to the function
    ''' </summary>
    ''' <value>
    ''' the state to setup
    ''' </value>
    ''' <returns> the current state of the relay</returns>
    ''' <remarks>use this funtion if you manage the state of the relay
    ''' via software (CardIo.SofwareManaged = true)
    ''' </remarks>
    Public Property REL4_OnOff() As CheckState
        Get
            REL4_OnOff = m_REL4_OnOff
        End Get
        Set(ByVal value As CheckState)
            m_REL4_OnOff = value
            CardStateOld = 1
        End Set
    End Property
    Public Property Shift() As CheckState
        Get
            Shift = m_Shift
        End Get
        Set(ByVal value As CheckState)
            m_Shift = value
            CardStateOld = 1
        End Set
    End Property
    Public Property ScopeSync() As CheckState
        Get
            ScopeSync = m_ScopeSync
        End Get
        Set(ByVal value As CheckState)
            m_ScopeSync = value
            CardStateOld = 1
        End Set
    End Property
    Public Property WindSync() As CheckState
        Get
            WindSync = m_WindSync
        End Get
        Set(ByVal value As CheckState)
            m_WindSync = value
            CardStateOld = 1
        End Set
    End Property
#End Region

#End Region

#Region "shutter state"

    ''' <summary>
    ''' Set a new debounce time for one counter
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CardSetDebounceTime_Counter(ByVal DebounceTime As Integer)
        ' CUShort throws for values outside 0..65535.
        Card.SetCounterDebounceTime(CardHandler, CUShort(DebounceTime), MyError.ErrorNum)
    End Sub
    ''' <summary>
    ''' Set a new debounce time for one single sensor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CardSetDebounceTime_Sensors(ByVal DebounceTime As Integer)

    End Sub
    ''' <summary>
    ''' Clear all digital channel
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CardClearAllDigital()
        Card.ClearAllDigital(CardHandler, MyError.ErrorNum)
    End Sub
    ''' <summary>
    ''' Set a single digital channel
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CardSetDigitalChannel(ByVal Channel As TOutRole)
        ' The role is translated through the OutRole table to a card channel. CByte throws if the
        ' mapped value is negative or above 255.
        Card.SetDigitalChannel(CardHandler, CByte(OutRoleToOutput(Channel)), MyError.ErrorNum)
    End Sub
    ''' <summary>
    ''' Clear a single digital channel
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CardClearDigitalChannel(ByVal Channel As TOutRole)
        Card.ClearDigitalChannel(CardHandler, CByte(OutRoleToOutput(Channel)), MyError.ErrorNum)
    End Sub
    ''' <summary>
    ''' Set or Clear a single output channel via software
    ''' </summary>
    ''' <param name="Channel"></param>
    ''' <param name="state"></param>
    ''' <remarks>
    ''' the channel must map a software managed role (channel<8)
    ''' </remarks>
    Public Sub setStateOutDigitalChannel(ByVal Channel As TOutRole, ByVal state As CheckState)
        ' The test is on the role value, before the OutRole mapping. Roles above 8 are dropped
        ' without error, and a state other than Checked or Unchecked sends nothing.
        If Channel > 8 Then Exit Sub
        Select Case state
            Case CheckState.Checked
                CardSetDigitalChannel(Channel)
            Case CheckState.Unchecked
                CardClearDigitalChannel(Channel)
        End Select
    End Sub
    ''' <summary>
    ''' Reset the specified card counter
    ''' </summary>
    ''' <param name="CounterNr"></param>
    ''' <remarks></remarks>
    Public Sub CardResetCounter(ByVal CounterNr As Integer)
        ' The card call takes no counter number, so CounterNr does not select anything.
        Card.ResetCounter(CardHandler, MyError.ErrorNum)
    End Sub

    ''' <summary>
    ''' Last reaed azimuth counter
    ''' </summary>
    ''' <value></value>
    ''' <returns>
    ''' if positive the actual AzCounter
    ''' if negative the incremental counter
    ''' </returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CounterAz As Long
        Get
            Return m_CounterAz
        End Get
    End Property
    ''' <summary>
    ''' Read the specified card counter and the direction of motion
    ''' </summary>
    ''' <param name="CounterNr"></param>
    ''' <param name="direction"></param>
    ''' <returns>
    ''' in the case of negative value (incremental counter)
    ''' the sum with the azCounter max value must be performed 
    ''' </returns>
    ''' <remarks></remarks>
    Public Function CardReadCounter(ByVal CounterNr As Integer, ByVal direction As TDomeState) As Integer
        ' m_CounterAz keeps the raw value, negative included. The returned value folds a negative
        ' reading into one turn. For example, with Def_DomeAzCounterFor360 = 1000 a raw -30
        ' returns 970. A raw value below minus one full turn stays negative.
        Dim a As Integer
        a = Card.ReadCounter(CardHandler, MyError.ErrorNum)
        m_CounterAz = a
        If a < 0 Then
            a = My.Settings.Def_DomeAzCounterFor360 + a
        End If
        Return a
    End Function
    ''' <summary>
    ''' exec the on off all state setting
    ''' this function is used only when simulate the card
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property OnOffAllState() As CheckState
        Get
            Return mOnOfAllState
        End Get
        Set(ByVal value As CheckState)
            mOnOfAllState = value
        End Set
    End Property
    ''' <summary>
    ''' Get firmware version
    ''' </summary>
    ''' <value></value>
    ''' <returns>
    ''' </returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CardVersionFirmware As String
        Get
            ' This needs a handle from CardOpen.
            CardVersionFirmware = Card.ReadVersionFirmware(CardHandler, MyError.ErrorNum)
        End Get
    End Property
    ''' <summary>
    ''' Get the version of the dll
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CardVersionDll() As String
        Get
            CardVersionDll = Card.ReadVersionDll()
        End Get
    End Property
    ''' <summary>
    ''' Restart the usb port
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RestartUSBPort()
    End Sub

    ''' <summary>
    ''' The property is untyped; the value is converted to Boolean when stored.
    ''' </summary>
    Public Property Shutter_Power_OnlyAtHomePosition()
        Get
            Return m_Shutter_Power_OnlyAtHomePosition
        End Get
        Set(ByVal Value)
            m_Shutter_Power_OnlyAtHomePosition = Value
        End Set
    End Property
    ''' <summary>
    ''' Select if save position into the App.Confing File
    ''' </summary>
    ''' <value>TrueFalse</value>
    ''' <returns>TrueFalse</returns>
    ''' <remarks></remarks>
    Public Property SavePosition() As Boolean
        Get
            Return mSavePosition
        End Get
        Set(ByVal Value As Boolean)
            mSavePosition = Value
        End Set
    End Property
    ''' <summary>
    ''' Read the azCounter
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CardRotateCounter_Read As Long
        Get
            Return m_CardRotateCounter
        End Get
    End Property
    ''' <summary>
    ''' Return the value of card rotate counter 
    ''' It is the automic increment 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CardRotateCounter_Get As Long
        Get
            ' Every read adds the current delta to the running total again, so read this once per
            ' position update. CardRotateCounter_Read returns the total without changing it.
            Dim DAz = myDome.DAz(myDome.DomeAzCounterOld, myDome.DomeAzCounter)
            m_CardRotateCounter += DAz
            Return m_CardRotateCounter
        End Get
    End Property
    ''' <summary>
    ''' Reset the azCounter card
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CardRotateCounter_Reset()
        ' The persisted counter is reset together with the in-memory total, so a restart does not
        ' restore the old value.
        My.Settings.Def_Dome_Counter_Rotate = CType(0, Long)
        m_CardRotateCounter = 0
    End Sub

    Public ReadOnly Property ErrorNumStr As String
        Get
            Return MyError.ErrorNum
        End Get
    End Property
    Public ReadOnly Property ErrorInfo()
        Get
            Return MyError.ErrorNum
        End Get
    End Property
    Public Property ErrorNumber()
        Get
            Return MyError.ErrorNum
        End Get
        Set(ByVal value)
            MyError.ErrorNum = value
        End Set
    End Property
    ''' <summary>
    ''' The power is availibe for enable tasks into the dome
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property PowerOnOff() As Boolean
        Get
            Return m_PowerState
        End Get
        Set(ByVal value As Boolean)
            m_PowerState = value
        End Set
    End Property
    ''' <summary>
    ''' If true enable the power failure sensor to close the dome
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Shutter_AutoClose_Events As Integer
        Get
            'create a safe copy of the underling value to allow the verifica into the settings
            Dim hold_var As Long = m_AutoClose_Events
            If getBit(hold_var, 0) = CheckState.Checked Then
                My.Settings.Def_Use_Card_Rain_Sensor = True
            End If
            If getBit(hold_var, 1) = CheckState.Checked Then
                My.Settings.Def_Use_Card_Cloud_Sensor = True
            End If
            If getBit(hold_var, 2) = CheckState.Checked Then
                My.Settings.Def_Use_Card_NoPower_Sensor = True
            End If
            If getBit(hold_var, 3) = CheckState.Checked Then
                My.Settings.Def_Use_Low_Shutter_Battery_Treshold = True
            End If
            If getBit(hold_var, 4) = CheckState.Checked Then
                My.Settings.Def_Use_Card_PCLink_Sensor = True
            End If
            If getBit(hold_var, 5) = CheckState.Checked Then
                My.Settings.Def_Use_Card_FreeInput_Sensor = True
            End If
            If getBit(hold_var, 6) = CheckState.Checked Then
                My.Settings.Def_Use_Low_Dome_Battery_Treshold = True
            End If
            Return CInt(m_AutoClose_Events)
        End Get
        Set(ByVal value As Integer)
            'bit 0 Rain Sensor
            'bit 1 Cloud Sensor
            'bit 2 Power Status Sensor
            'bit 3 Low Shutter Battery Treshold
            'bit 4 PC Link Sensor
            'bit 5 Free Input Sensor
            'bit 6 Low Dome Battery Treshold
            Dim hold_var As Integer = 0
            'vendor sensor
            If My.Settings.Def_Use_Card_Rain_Sensor = True Then
                hold_var = hold_var + 1
            End If
            If My.Settings.Def_Use_Card_Cloud_Sensor = True Then
                hold_var = hold_var + 2
            End If
            If My.Settings.Def_Use_Card_NoPower_Sensor = True Then
                hold_var = hold_var + 4
            End If
            If My.Settings.Def_Use_Low_Shutter_Battery_Treshold = True Then
                hold_var = hold_var + 8
            End If
            If My.Settings.Def_Use_Card_PCLink_Sensor = True Then
                hold_var = hold_var + 16
            End If
            If My.Settings.Def_Use_Card_FreeInput_Sensor = True Then
                hold_var = hold_var + 32
            End If
            If My.Settings.Def_Use_Low_Dome_Battery_Treshold = True Then
                hold_var = hold_var + 64
            End If

            m_AutoClose_Events = hold_var
        End Set
    End Property
#Region "multimeter"
    Public ReadOnly Property Multimeter_LinkStrength()
        Get
            Return 100
        End Get
    End Property

    Public ReadOnly Property Multimeter_Temperature_In()
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property Multimeter_Temperature_Out()
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property Multimeter_Temperature_HumiditySensor()
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property Multimeter_Humidity()
        Get
            Return 0
        End Get
    End Property
    Public ReadOnly Property Multimeter_Preassure()
        Get
            Return 0
        End Get
    End Property
    Public ReadOnly Property Multimeter_PowerSource12V_Internal_Main()
        Get
            Return 0
        End Get
    End Property
    Public ReadOnly Property Multimeter_PowerSource12V_Internal_Shutter()
        Get
            Return 0
        End Get
    End Property
    Public ReadOnly Property Multimeter_PowerSource12V_Battery_Main()
        Get
            Return 0
        End Get
    End Property
    Public ReadOnly Property Multimeter_PowerSource12V_Battery_Shutter()
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property Input_PowerFailure() As CheckState
        Get
            Return m_PowerFailure
        End Get
    End Property

    Public ReadOnly Property Input_ObservatorySafe() As CheckState
        Get
            Return CheckState.Checked   'card not implements it
        End Get
    End Property

    Public ReadOnly Property Input_RainSensor() As CheckState
        Get
            Return CheckState.Unchecked   'card not implements it
        End Get
    End Property

    Public ReadOnly Property Input_CloudSensor() As CheckState
        Get
            Return CheckState.Unchecked   'card not implements it
        End Get
    End Property

    Public ReadOnly Property Input_ScopeAtHomeSensor() As CheckState
        Get
            Return CheckState.Unchecked   'card not implements it
        End Get
    End Property

    Public ReadOnly Property Input_FreeInputSensor() As CheckState
        Get
            Return CheckState.Unchecked   'card not implements it
        End Get
    End Property
#End Region
    ''' <summary>
    ''' Protect the dome and close it 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property WeatherProtect() As CheckState
        Get
            Return s_WeatherProtect
        End Get
        Set(ByVal value As CheckState)
            s_WeatherProtect = value
        End Set
    End Property
#End Region

#Region "power supply relative"
#Region "read the power failure (PowerStatus)"
    ''' <summary>
    ''' Read the Actual status of power state always updated
    ''' </summary>
    ''' <value></value>
    ''' <returns>
    ''' PowerOk: All power source are ok
    ''' PowerFail: At least one power source are failed
    ''' </returns>
    ''' <remarks>
    ''' PowerStatus depending on the flages set in advanced option
    ''' </remarks>
    Public ReadOnly Property ReadPowerSoursceStatus() As PowerStatus
        Get
            'The Power status depending on the Abbe settings 
            m_Power_Status = PowerStatus.PowerOk 'i assume that all is good 

            ' Each source is checked only if enabled in settings. Any enabled source that fails
            ' gives PowerFail, and with none enabled the result is PowerOk.
            If My.Settings.Def_Use_Card_NoPower_Sensor = True Then
                If Me.Input_PowerFailure = CheckState.Checked Then
                    m_Power_Status = PowerStatus.PowerFail
                End If
            End If

            If My.Settings.Def_Use_Low_Shutter_Battery_Treshold = True Then
                ' The multimeter properties of this card return 0, so with a threshold above 0 an
                ' enabled battery check always reports PowerFail.
                If Multimeter_PowerSource12V_Battery_Shutter < My.Settings.Def_Low_Battery_Treshold_Shutter Then 'Low Shutter Battery Treshold Mv
                    m_Power_Status = PowerStatus.PowerFail
                End If
            End If

            If My.Settings.Def_Use_Low_Dome_Battery_Treshold = True Then
                If Multimeter_PowerSource12V_Battery_Main < My.Settings.Def_Low_Battery_Treshold_Dome Then 'Low Dome Battery Treshold Mv
                    m_Power_Status = PowerStatus.PowerFail
                End If
            End If


            Return m_Power_Status
        End Get
    End Property
#End Region

#Region "power failure(read the control flag for )"
    ''' <summary> This is a dangerous event 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>
    ''' Power go off by settings ==> goto false
    ''' Power go off but if the settings ==>  dome associated to a Secondary power batteries ,  Delete False 
    ''' </remarks>
    Public ReadOnly Property GetPowerStatus() As PowerStatus
        Get
            'normal safe condition
            If m_Pover_Status_Counter < m_Power_Status_Counter_Max Or m_Power_Status <> PowerStatus.PowerFail Then
                'increment power failure counter
                If m_Power_Status = PowerStatus.PowerFail Then
                    m_Pover_Status_Counter = m_Pover_Status_Counter + 1
                Else    'otherwise back to good status
                    m_Pover_Status_Counter = 0
                End If
            End If

            'put the flags
            '1) dome at home exit with PowerFail but this occur before all action
            If m_Pover_Status_Counter >= m_Power_Status_Counter_Max And m_Power_Status = PowerStatus.PowerFail Then
                m_Power_Status = PowerStatus.PowerFail
            End If
            '2) go to false only if not reach the max number of try
            If m_Pover_Status_Counter < m_Power_Status_Counter_Max And m_Power_Status = PowerStatus.PowerFail Then
                ' The stored status is overwritten with PowerGoToFail. A later call without a
                ' fresh ReadPowerSoursceStatus sees a status other than PowerFail and resets the
                ' counter to 0.
                m_Power_Status = PowerStatus.PowerGoToFail
            End If

            Return m_Power_Status
        End Get
    End Property
#End Region
#End Region


    ''' <summary>
    ''' Shutter 1 encoder
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Shutter_1_Counter() As Long
        Get
            ' Without an encoder, each read of this property is one tick: +1 while opening and -1
            ' while closing. The count therefore depends on how often the property is polled.
            If My.Settings.Def_Shutter_1_Have_Encoder = True Then
                'nothing to do encoder read directly the distance value

            Else
                If Shutter_1_State = TShutterState.ShutterIsOpening Then
                    m_shutter_1_counter += 1
                End If
                If Shutter_1_State = TShutterState.ShutterIsClosing Then
                    m_shutter_1_counter -= 1
                End If
            End If
            'verify that the higher read is recorded
            If m_shutter_1_counter > m_shutter_1_Counter_MaxValue Then
                m_shutter_1_Counter_MaxValue = m_shutter_1_counter
                My.Settings.Def_Shutter_1_Counter_MaxValue = m_shutter_1_Counter_MaxValue
            End If

            ' The limit switches resynchronise the tick count: fully closed is 0 and fully open is
            ' the learned max.
            If Shutter_1_State = TShutterState.ShutterIsClose Then
                m_shutter_1_counter = 0
            End If
            If Shutter_1_State = TShutterState.ShutterIsOpen Then
                m_shutter_1_counter = m_shutter_1_Counter_MaxValue
            End If

            Return m_shutter_1_counter
        End Get
        Set(ByVal value As Long)
            m_shutter_1_counter = value
        End Set
    End Property
    Public Property Shutter_2_Counter() As Long
        Get
            If My.Settings.Def_Shutter_2_Have_Encoder = True Then
                'nothing to do encoder read directly the distance value

            Else
                If Shutter_2_State = TShutterState.ShutterIsOpening Then
                    m_shutter_2_counter += 1
                End If
                If Shutter_2_State = TShutterState.ShutterIsClosing Then
                    m_shutter_2_counter -= 1
                End If
            End If
            'verify that the higher read is recorded
            If m_shutter_2_counter > m_shutter_2_Counter_MaxValue Then
                m_shutter_2_Counter_MaxValue = m_shutter_2_counter
                My.Settings.Def_Shutter_2_Counter_MaxValue = m_shutter_2_Counter_MaxValue
            End If

            If Shutter_2_State = TShutterState.ShutterIsClose Then
                m_shutter_2_counter = 0
            End If
            If Shutter_2_State = TShutterState.ShutterIsOpen Then
                m_shutter_2_counter = m_shutter_1_Counter_MaxValue
            End If

            Return m_shutter_2_counter
        End Get
        Set(ByVal value As Long)
            m_shutter_2_counter = value
        End Set
    End Property
    ''' <summary>
    ''' Read The number of count 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Shutter_1_Counter_Get As Long
        Get
            Return m_shutter_1_counter
        End Get
    End Property
    ''' <summary>
    ''' Read The number of count 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Shutter_2_Counter_Get As Long
        Get
            Return m_shutter_2_counter
        End Get
    End Property
    ''' <summary>
    ''' Max number of count into a motion of the shutter 1 (ShutterClose->ShutterOpen)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Shutter_1_Counter_MaxValue() As Long
        Get
            Return m_shutter_1_Counter_MaxValue
        End Get
        Set(ByVal value As Long)
            ' A 0 is stored as 1, so the degree ratio never divides by zero through this setter. A
            ' 0 loaded from settings at construction is still caught by the check in
            ' Shutter_1_Degrees_Position.
            If value = 0 Then
                value = 1
            End If
            m_shutter_1_Counter_MaxValue = value
        End Set
    End Property
    ''' <summary>
    ''' Max number of count into a motion of the shutter 2 (ShutterClose->ShutterOpen)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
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
    ''' <summary>
    ''' Calculate the opening of the shutter in degree 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Shutter_1_Degrees_Position() As Double
        Get
            If m_shutter_1_Counter_MaxValue = 0 Then
                Return 0
            End If
            ' The count is scaled linearly to the configured opening. For example, 90 degrees of
            ' opening with a count of 50 out of a max of 200 gives 22.5 degrees.
            Shutter_1_Degrees_Position = m_shutter_1_MaxOpening_Degree * (m_shutter_1_counter / m_shutter_1_Counter_MaxValue)
        End Get
    End Property
    ''' <summary>
    ''' Calculate the opening of the shutter in degree 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Shutter_2_Degrees_Position() As Double
        Get
            If m_shutter_2_Counter_MaxValue = 0 Then
                Return 0
            End If
            ' Same linear scaling as shutter 1, using the shutter 2 opening and max.
            Shutter_2_Degrees_Position = m_shutter_2_MaxOpening_Degree * (m_shutter_2_counter / m_shutter_2_Counter_MaxValue)
        End Get
    End Property
End Class
