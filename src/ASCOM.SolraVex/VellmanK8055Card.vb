''' <summary>
''' Drives a USB relay and input card through k8055d.dll, turning dome rotation, shutter and four
''' accessory requests into pairs or single relay switches. CardOpen runs CardInit, which loads
''' names and role mappings from My.Settings and opens the card, and then sets debounce, drops all
''' relays and resets both counters. Output setters switch the hardware channel chosen through
''' OutRole and mirror each request in the Out flags. Every On/Off getter, DomeState and
''' ShutterState read those flags back rather than the card. CardState_Current packs ReadAllDigital
''' bits and Out flags into one word and refreshes the Inp flags that ShutterState uses when that
''' word differs from the caller-held CardState_Old.
''' </summary>
Public Class VellmanK8055Card

    '----------------------------------------------------------------------------
    ' OpenDevice
    ' Purpose     : Open the connection for VELLMAN Relay Card
    ' Parameters  : IN card number [0..3]
    ' Response    : >0 card address OK
    '               0 card not in USB bus
    '              -1 code not found
    '----------------------------------------------------------------------------
    Private Declare Function OpenDevice Lib "k8055d.dll" (ByVal CardAddress As Integer) As Integer

    '----------------------------------------------------------------------------
    ' CloseDevice
    ' Purpose     : Close the connection for VELLMAN Relay Card
    '----------------------------------------------------------------------------
    Private Declare Sub CloseDevice Lib "k8055d.dll" ()

    ''' <summary>
    ''' ReadAllAnalog is the only import here with ByRef arguments; the native routine writes both
    ''' channel readings into the two Integer variables the caller passes.
    ''' </summary>
    Private Declare Function ReadAnalogChannel Lib "k8055d.dll" (ByVal Channel As Integer) As Integer
    Private Declare Sub ReadAllAnalog Lib "k8055d.dll" (ByRef Data1 As Integer, ByRef Data2 As Integer)
    Private Declare Sub OutputAnalogChannel Lib "k8055d.dll" (ByVal Channel As Integer, ByVal Data As Integer)
    Private Declare Sub OutputAllAnalog Lib "k8055d.dll" (ByVal Data1 As Integer, ByVal Data2 As Integer)
    Private Declare Sub ClearAnalogChannel Lib "k8055d.dll" (ByVal Channel As Integer)
    Private Declare Sub SetAllAnalog Lib "k8055d.dll" ()
    Private Declare Sub ClearAllAnalog Lib "k8055d.dll" ()
    Private Declare Sub SetAnalogChannel Lib "k8055d.dll" (ByVal Channel As Integer)

    Private Declare Sub WriteAllDigital Lib "k8055d.dll" (ByVal Data As Integer)
    ''' <summary>
    ''' The single-channel calls receive numbers from OutRoleToOutput, so they get the configured
    ''' hardware channel, not the TOutRole value.
    ''' </summary>
    Private Declare Sub ClearDigitalChannel Lib "k8055d.dll" (ByVal Channel As Integer)
    Private Declare Sub ClearAllDigital Lib "k8055d.dll" ()
    Private Declare Sub SetDigitalChannel Lib "k8055d.dll" (ByVal Channel As Integer)
    Private Declare Sub SetAllDigital Lib "k8055d.dll" ()
    ''' <summary>
    ''' A Declare returning Boolean is marshalled as a 4-byte Win32 BOOL, so any nonzero native
    ''' result reads as True.
    ''' </summary>
    Private Declare Function ReadDigitalChannel Lib "k8055d.dll" (ByVal Channel As Integer) As Boolean

    ''' <summary>
    ''' CardState_Current takes this result as the low part of its packed word; Inp1 to Inp5 read
    ''' bits 0 to 4 of it.
    ''' </summary>
    Private Declare Function ReadAllDigital Lib "k8055d.dll" () As Integer
    ''' <summary>
    ''' CardOpen configures and resets counters 1 and 2; CardReadCounter and CardResetCounter pass
    ''' any number straight through.
    ''' </summary>
    Private Declare Function ReadCounter Lib "k8055d.dll" (ByVal CounterNr As Integer) As Integer
    Private Declare Sub ResetCounter Lib "k8055d.dll" (ByVal CounterNr As Integer)

    ''' <summary>
    ''' CardOpen sets both counters from Def_CounterDebounceTime each time it runs, and
    ''' CardSetCounterDebounceTime sets them on demand.
    ''' </summary>
    Private Declare Sub SetCounterDebounceTime Lib "k8055d.dll" (ByVal CounterNr As Integer, ByVal DebounceTime As Integer)

    'base on USBcard definition
    Public DefInputName() As String = {"", "AzCounter", "RotateCCW", "AtHome", "Open", "Close"}
    ''' <summary>
    ''' Index 0 is blank so that entries 1 to 8 line up with TOutRole values, just as entries 1 to 5
    ''' of DefInputName line up with TInpRole.
    ''' </summary>
    Public DefOutputName() As String = {"", "Rotate On/Off", "Rotate CW/CCW", "Shutter On/Off", "Shutter Open/Close", "Telescope", "CCD", "Light", "FAN"}

    ''' <summary>
    ''' Upper bounds 5 and 8 give six and nine slots; the loops in CardInit, CardClearAllDigital and
    ''' CardState_Current start at 1, leaving slot 0 aside.
    ''' </summary>
    Private mInp(5) As CheckState
    Private mOut(8) As CheckState

    ''' <summary>
    ''' This assigns the same array object, not a copy, so renaming an input through InputName also
    ''' changes DefInputName; the same holds for the output names below.
    ''' </summary>
    Private mInputName() As String = DefInputName
    Private mOutputName() As String = DefOutputName

    ''' <summary>
    ''' mInpRole is indexed by input role and holds a role number: GetInput(n) returns bit
    ''' InpRole(n)-1 of CardState. mOutRole is indexed by output role and holds the hardware channel
    ''' that OutRoleToOutput hands to the DLL.
    ''' </summary>
    Private mInpRole(5) As TInpRole
    Private mOutRole(8) As TOutRole

    ''
    '' CardState variables
    ''
    Private CardHandler = -1
    ''' <summary>
    ''' -1 means not yet opened; CardOpen runs CardInit only while this is 0 or less.
    ''' </summary>
    Private CardCounts = - 1
    Private CardList = Nothing
    ''' <summary>
    ''' Holds the packed input/output word from the last CardState_Current read, or -1 when no card
    ''' was found; Inp1 to Inp5 decode their bits from it.
    ''' </summary>
    Private CardState As Integer = - 1
    ''' <summary>
    ''' CardState_Current writes this after each successful read, while CardStateOld changes only
    ''' through the CardState_Old setter.
    ''' </summary>
    Private CardStateCurrent As Long = - 1
    Private CardStateOld As Long = - 1
    ''' <summary>
    ''' Dome_State and Shutter_State cache the last value computed by DomeState and ShutterState;
    ''' the Txt properties read these caches without recomputing.
    ''' </summary>
    Private Dome_State As TDomeState = TDomeState.DomeStop
    ''' <summary>
    ''' The command fields are plain storage for the caller; of them, only Shutter_Command is read
    ''' back, by ShutterState.
    ''' </summary>
    Private Dome_Command As TDomeState = TDomeState.DomeStop
    Private Dome_Command_Old As TDomeState = TDomeState.DomeStop
    Private Shutter_State As TShutterState = TShutterState.ShutterStop
    Private Shutter_Command As TShutterState = TShutterState.ShutterStop
    Private Shutter_Command_Old As TShutterState = TShutterState.ShutterStop
    ''' <summary>
    ''' Dome actions take values 1 to 10 and shutter actions 11 to 14, so one Byte field can hold
    ''' either kind.
    ''' </summary>
    Enum TAction As Byte
        DoNothing = 0

        DomeDoNothing = 1
        DomeStop = 2
        DomeRotateCW = 3
        DomeRotateCCW = 4
        DomeGoToAzPosition = 5
        DomeGoToHomePosition = 6
        DomeGoToParkPosition = 7
        DomeSyncWithScope = 8
        DomeTrackSky = 9
        DomeCalibrate = 10

        ShutterDoNothing = 11
        ShutterOpen = 12
        ShutterClose = 13
        ShutterStop = 14
    End Enum

    Private CardActionCurrent As TAction
    Private CardActionOld As TAction

    ''
    '' Dome Input Output variables
    ''
    Enum TInpRole As Byte
        ''' <summary>
        ''' Values 1 to 5 index mInp, mInputName and mInpRole, and GetInput maps role k to bit k-1
        ''' of CardState.
        ''' </summary>
        AzCounter = 1
        RotateCCW = 2
        AtHome = 3
        Open = 4
        Close = 5
    End Enum
    ''
    '' Shutter Input Output variables
    ''
    Enum TOutRole
        ''' <summary>
        ''' Values 1 to 8 index mOut, mOutputName and mOutRole; the relay actually switched for each
        ''' comes from OutRole, not from these numbers.
        ''' </summary>
        RotateOnOff = 1
        RotateCwCcw = 2
        ShutterOnOff = 3
        ShutterOpenClose = 4
        TelescopeOnOff = 5
        CCDOnOff = 6
        LightOnOff = 7
        FanOnOff = 8
    End Enum
    ''
    '' Dome 3 states
    ''
    Enum TDomeState
        ''' <summary>
        ''' DomeState never yields DomeUnknown: it starts from DomeStop and only assigns the other
        ''' three values.
        ''' </summary>
        DomeUnknown = - 1
        DomeStop = 0
        DomeRotateCCW = 1
        DomeRotateCw = 2
    End Enum
    ''
    '' Shutter 5 states
    ''
    Enum TShutterState
        ''' <summary>
        ''' ShutterState yields Unknown when the caller's command is ShutterStop and neither limit
        ''' input is set; IsOpen and IsClose come only from the Open and Close inputs.
        ''' </summary>
        ShutterUnknown = - 1
        ShutterStop = 0
        ShutterIsOpening = 1
        ShutterIsClosing = 2
        ShutterIsOpen = 3
        ShutterIsClose = 4
    End Enum

    '
    ' do card initialization
    '
    Private Function CardInit
        Dim i As Integer

        ''
        '' initialize input/output dictionary
        '' reset all Input output values
        ''
        For i = 1 To 5
            ' Only the cached flags are reset here; the hardware relays are cleared further down,
            ' and only after a successful open.
            Inp(i) = CheckState.Unchecked
        Next
        For i = 1 To 8
            Out(i) = CheckState.Unchecked
        Next

        ' Roles must be loaded before any output call, because CardSetDigitalChannel looks up the
        ' hardware channel through OutRole; an entry never loaded is 0 and would send channel 0.
        GetInputRoleFromDefSettings()
        GetOutRoleFromDefSettings()
        GetOutputNamesFromDefSettings()
        GetInputNamesFromDefSettings()

        ''
        '' open USBcard port
        '' ports are numbered 0..3 than add +1
        ''
        CardCounts = OpenDevice (My.Settings.Def_USBCardAdress) + 1

        '' Negative values if USB COMM error
        '' 0 if USB card not found
        '' > 0 all ok

        If CardCounts > 0 Then
            ' Worked case: OpenDevice returning 0 gives CardCounts 1, so the relays are cleared;
            ' -1 gives 0 and the card is left untouched.
            ClearAllDigital ()
        End If
        ''
        '' return USBcard open status
        ''
        Return CardCounts
    End Function

    ''
    '' Dome GetInput function
    ''
    Private ReadOnly Property [GetInput] (ByVal i As TInpRole) As CheckState
        Get
            ' The role stored for slot i picks the bit, not i itself: with InpRole(1)=3,
            ' GetInput(1) returns Inp3, bit 2 of CardState. A role outside 1 to 5 matches no case,
            ' and the getter returns the default, Unchecked.
            Select Case InpRole (i)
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
    ''
    '' Shutter GetOutput function
    ''
    Private ReadOnly Property [GetOutput] (ByVal i As TOutRole) As CheckState
        Get
            ' Unlike GetInput, this selects on i directly, and each OutN returns Out(N), so
            ' GetOutput(n) equals Out(n) and no hardware read happens.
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
    ''
    '' translate Out function
    ''
    Private Function OutRoleToOutput (ByVal i As TOutRole) As TOutRole
        ' Returns the hardware channel configured for role i; for example, it gives 8 for
        ' LightOnOff when Def_Relays_Role_Number_7_Free_1 is 8.
        OutRoleToOutput = OutRole (i)
    End Function

    ''
    '' Input/Output Dictionary
    ''
    Private ReadOnly Property Inp1 As CheckState
        Get
            ' Bit 0 of the packed word: with CardState 325 (binary 101000101), Inp1 is Checked,
            ' Inp2 Unchecked and Inp3 Checked.
            Return getBit (CardState, 0)
        End Get
    End Property
    ''' <summary>
    ''' Before a successful read CardState is -1, whose bits are all set, so every InpN then reads
    ''' Checked.
    ''' </summary>
    Private ReadOnly Property Inp2 As CheckState
        Get
            Return getBit (CardState, 1)
        End Get
    End Property
    Private ReadOnly Property Inp3 As CheckState
        Get
            Return getBit (CardState, 2)
        End Get
    End Property
    Private ReadOnly Property Inp4 As CheckState
        Get
            Return getBit (CardState, 3)
        End Get
    End Property
    Private ReadOnly Property Inp5 As CheckState
        Get
            Return getBit (CardState, 4)
        End Get
    End Property
    ''
    '' OutputByRole
    ''
    Private ReadOnly Property Out1 As CheckState
        Get
            ' OutN are fixed aliases of the cached Out flags and never query the card.
            Return Out (TOutRole.RotateOnOff)
        End Get
    End Property
    Private ReadOnly Property Out2 As CheckState
        Get
            Return Out (TOutRole.RotateCwCcw)
        End Get
    End Property
    Private ReadOnly Property Out3 As CheckState
        Get
            Return Out (TOutRole.ShutterOnOff)
        End Get
    End Property
    Private ReadOnly Property Out4 As CheckState
        Get
            Return Out (TOutRole.ShutterOpenClose)
        End Get
    End Property
    Private ReadOnly Property Out5 As CheckState
        Get
            Return Out (TOutRole.TelescopeOnOff)
        End Get
    End Property
    Private ReadOnly Property Out6 As CheckState
        Get
            Return Out (TOutRole.CCDOnOff)
        End Get
    End Property
    Private ReadOnly Property Out7 As CheckState
        Get
            Return Out (TOutRole.LightOnOff)
        End Get
    End Property
    Private ReadOnly Property Out8 As CheckState
        Get
            Return Out (TOutRole.FanOnOff)
        End Get
    End Property

    ''------------------------------------------
    '' ImplementInterface
    ''------------------------------------------

    Public Property Inp (ByVal i As TInpRole) As CheckState
        Get
            ' CByte turns the role into a Byte index; a negative value overflows in CByte, and a
            ' value above 5 falls outside mInp.
            Return mInp (CByte (i))
        End Get
        Set (ByVal value As CheckState)
            mInp (CByte (i)) = value
        End Set
    End Property

    Public Property Out (ByVal i As TOutRole) As CheckState
        Get
            ' TOutRole is Integer-based, so i indexes directly; valid slots are 0 to 8.
            Return mOut (i)
        End Get
        Set (ByVal value As CheckState)
            mOut (i) = value
        End Set
    End Property

    Public Property InputName (ByVal i As TInpRole) As String
        Get
            Return mInputName (CByte (i))
        End Get
        Set (ByVal value As String)
            mInputName (CByte (i)) = value
        End Set
    End Property

    Public Property OutputName (ByVal i As TOutRole) As String
        Get
            Return mOutputName (i)
        End Get
        Set (ByVal value As String)
            mOutputName (i) = value
        End Set
    End Property

    ''' <summary>
    ''' GetInputRoleFromDefSettings loads this from My.Settings, and GetInput reads it each time
    ''' CardState_Current refreshes the inputs.
    ''' </summary>
    Public Property InpRole (ByVal i As TInpRole) As TInpRole
        Get
            Return mInpRole (CByte (i))
        End Get
        Set (ByVal value As TInpRole)
            mInpRole (CByte (i)) = value
        End Set
    End Property

    ''' <summary>
    ''' A changed OutRole takes effect on the next CardSetDigitalChannel or CardClearDigitalChannel
    ''' call; a relay already switched stays on its old channel.
    ''' </summary>
    Public Property OutRole (ByVal i As TOutRole) As TOutRole
        Get
            Return mOutRole (i)
        End Get
        Set (ByVal value As TOutRole)
            mOutRole (i) = value
        End Set
    End Property
    Public ReadOnly Property CardName
        Get
            Return "Vellman K8055 Card"
        End Get
    End Property

    ''' <summary>
    ''' Reloads roles and names without touching the card; CardInit runs the same four loaders in
    ''' the same order.
    ''' </summary>
    Public Sub SetInpOutRolesAndNamesFromDefSettings
        GetInputRoleFromDefSettings()
        GetOutRoleFromDefSettings()
        GetOutputNamesFromDefSettings()
        GetInputNamesFromDefSettings()
    End Sub

    Private Sub GetOutputNamesFromDefSettings ()
        OutputName (TOutRole.RotateOnOff) = My.Settings.Def_Relays_Name_1
        OutputName (TOutRole.RotateCwCcw) = My.Settings.Def_Relays_Name_2
        OutputName (TOutRole.ShutterOnOff) = My.Settings.Def_Relays_Name_3
        OutputName (TOutRole.ShutterOpenClose) = My.Settings.Def_Relays_Name_4
        OutputName (TOutRole.TelescopeOnOff) = My.Settings.Def_Relays_Name_5
        OutputName (TOutRole.CCDOnOff) = My.Settings.Def_Relays_Name_6
        OutputName (TOutRole.LightOnOff) = My.Settings.Def_Relays_Name_7
        OutputName (TOutRole.FanOnOff) = My.Settings.Def_Relays_Name_8
    End Sub
    Private Sub GetInputNamesFromDefSettings ()
        InputName (TInpRole.AzCounter) = My.Settings.Def_Sensor_Name_1
        InputName (TInpRole.RotateCCW) = My.Settings.Def_Sensor_Name_2
        InputName (TInpRole.AtHome) = My.Settings.Def_Sensor_Name_3
        InputName (TInpRole.Open) = My.Settings.Def_Sensor_Name_4
        InputName (TInpRole.Close) = My.Settings.Def_Sensor_Name_5
    End Sub
    Private Sub GetOutRoleFromDefSettings ()
        ' Each role's hardware channel comes from its own setting, so two roles given the same
        ' number drive the same relay.
        OutRole (TOutRole.RotateOnOff) = My.Settings.Def_Relays_Role_Number_1_Rotation_On_Off
        OutRole (TOutRole.RotateCwCcw) = My.Settings.Def_Relays_Role_Number_2_Cw_CCw
        OutRole (TOutRole.ShutterOnOff) = My.Settings.Def_Relays_Role_Number_3_Shutter_On_Off
        OutRole (TOutRole.ShutterOpenClose) = My.Settings.Def_Relays_Role_Number_4_Shutter_Up_Down
        OutRole (TOutRole.TelescopeOnOff) = My.Settings.Def_Relays_Role_Number_5_Scope_On_Off
        OutRole (TOutRole.CCDOnOff) = My.Settings.Def_Relays_Role_Number_6_CCD_On_Off
        OutRole (TOutRole.LightOnOff) = My.Settings.Def_Relays_Role_Number_7_Free_1
        OutRole (TOutRole.FanOnOff) = My.Settings.Def_Relays_Role_Number_8_Free_2
    End Sub

    Private Sub GetInputRoleFromDefSettings ()
        ' Each input slot's role comes from settings, and GetInput then reads bit (setting - 1);
        ' setting Def_Sensor_Role_Number_3_Home to 1 makes the AtHome slot follow bit 0.
        InpRole (TInpRole.AzCounter) = My.Settings.Def_Sensor_Role_Number_1_Az_Counter
        InpRole (TInpRole.RotateCCW) = My.Settings.Def_Sensor_Role_Number_2_Rotate_CCW
        InpRole (TInpRole.AtHome) = My.Settings.Def_Sensor_Role_Number_3_Home
        InpRole (TInpRole.Open) = My.Settings.Def_Sensor_Role_Number_4_Shutter_On
        InpRole (TInpRole.Close) = My.Settings.Def_Sensor_Role_Number_5_Shutter_Off
    End Sub

    ''
    '' CardOpen
    ''
    Public Function CardOpen
        ''
        '' get Card status from last execution
        '' if previously closed (+ ) ok
        '' if never used or previously error (-1) new execution
        ''
        CardHandler = CardCounts

        ''
        '' initialize USB card only if previous state open error
        ''
        If CardCounts <= 0 Then
            ' The card is opened again until a call succeeds. CardCounts starts at -1, and CardInit
            ' leaves it at OpenDevice + 1, which is 0 or more while OpenDevice returns -1 or more,
            ' so later calls reuse a stored result above 0.
            CardHandler = CardInit ()
        End If

        ''
        '' set card parameters for USB AUX CARD used with dome
        ''
        SetCounterDebounceTime (1, My.Settings.Def_CounterDebounceTime)
        SetCounterDebounceTime (2, My.Settings.Def_CounterDebounceTime)

        ' This drops all eight relays and clears the Out flags with them.
        ' setStateOutDigitalChannel compares against those flags before writing.
        CardClearAllDigital ()
        ' Counters restart from zero on every CardOpen, so CardReadCounter reports only counts
        ' since the last open.
        ResetCounter (1)
        ResetCounter (2)

        ' Returns the stored CardCounts when a previous open succeeded, or else CardInit's fresh
        ' result; CardStateTxt reports from this value.
        Return CardHandler
    End Function

    Public Sub CardClose ()
        ' CardHandler keeps its value after closing, so CardStateTxt still reports the last open
        ' result; CardCounts returns to -1 so a later CardOpen runs CardInit.
        If CardHandler > 0 Then
            CloseDevice ()
            CardCounts = - 1
        End If
    End Sub

    ''
    '' Card status checks
    ''
    Public ReadOnly Property CardStateTxt As String
        Get
            ' Assigning the property name sets a fallback return value: any CardHandler outside -1
            ' to 4, such as 5, falls through the Select and yields this Error text.
            CardStateTxt = "Vellman K8055 Card Error"
            Select Case CardHandler
                Case 1, 2, 3, 4
                    Return "Vellman K8055 Card is connected"
                Case 0
                    Return "Vellman K8055 Card not found"
                Case -1
                    Return "Vellman K8055 Card EXE not found"
            End Select
        End Get
    End Property
    Public ReadOnly Property CardExists As Boolean
        Get
            ''
            '' special case CheckState is not yet initialized
            ''
            If CardCounts > 0 Then
                ' True only after an open stored a positive CardCounts; CardClose resets it to -1,
                ' so reads after closing return False.
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' The Byte index is widened to TInpRole, so the same 1 to 5 range applies as for InputName.
    ''' </summary>
    Public Property GetInputName (ByVal i As Byte) As String
        Get
            Return InputName (i)
        End Get
        Set (ByVal Value As String)
            InputName (i) = Value
        End Set
    End Property

    Public Property GetOutputName (ByVal i As Byte) As String
        Get
            Return OutputName (i)
        End Get
        Set (ByVal Value As String)
            OutputName (i) = Value
        End Set
    End Property

    ''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
    '' get bit function
    ''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''
    Public Shared Function getBit (ByVal value As Integer, ByVal BitNumber As Integer) As CheckState
        ' BitConverter.GetBytes gives the four bytes of value, and BitArray numbers bits from bit
        ' 0 of the first byte, so on little-endian platforms index N is bit N of value;
        ' getBit(325, 6) is Checked.
        Dim bitArray As New BitArray (BitConverter.GetBytes (value))
        ' Length is 32 here; when BitNumber is above 32 no branch runs, and the function returns
        ' the default, Unchecked.
        If bitArray.Length >= BitNumber Then
            If bitArray.Item (BitNumber) Then
                ' is true
                getBit = CheckState.Checked
            Else
                ' is false
                getBit = CheckState.Unchecked
            End If
        End If
    End Function
    ''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
    '' Card State
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''
    Public Property CardState_Old As Long
        Get
            Return CardStateOld
        End Get

        Set (ByVal value As Long)
            ' dummy ( usded for OnPropetyCHanged )
            CardStateOld = value

        End Set
    End Property
    Public ReadOnly Property CardState_Current As Long
        Get
            ' The result is -1 whenever CardExists is False; otherwise the packed word below
            ' replaces it.
            CardState = - 1
            If CardExists Then
                Dim iDOVal As Integer, bVal As Integer
                iDOVal = ReadAllDigital ()
                For bVal = 1 To 8
                    ' Output flags are packed above the inputs, flag n at bit n+5, so Out(1) adds
                    ' 64 and Out(8) adds 8192. With inputs reading 5 and Out(1) and Out(3)
                    ' Checked, the word is 5+64+256=325.
                    If Out (bVal) = CheckState.Checked Then iDOVal = iDOVal + 2 ^ (bVal + 5)
                Next bVal
                CardState = iDOVal
                ' This getter updates CardStateCurrent, not CardStateOld, so the refresh runs on
                ' every read until the caller stores the returned value through CardState_Old.
                If (CardStateOld <> CardState) Then
                    ''
                    '' read output after relay wait time
                    ''
                    For bVal = 1 To 8
                        ' Each flag is reassigned from GetOutput of the same number, which reads
                        ' Out back, so the output flags keep the values the setters last wrote.
                        Out (bVal) = GetOutput (bVal)
                    Next bVal
                    ''
                    '' read input after relay wait time
                    ''
                    For bVal = 1 To 5
                        ' Each input flag is rebuilt from the word just read, through the role
                        ' remapping in GetInput.
                        Inp (bVal) = [GetInput] (bVal)
                    Next bVal
                End If
                ''
                '' update old state
                ''
                CardStateCurrent = CardState
            End If
            Return CardState
        End Get
    End Property

    ''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
    '' Dome section
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''
    '' Dome state
    ''
    Public Property DomeCommand () As TDomeState
        Get
            Return Dome_Command
        End Get
        Set (ByVal value As TDomeState)
            Dome_Command = value
        End Set
    End Property

    Public Property DomeCommandOld () As TDomeState
        Get
            Return Dome_Command_Old
        End Get
        Set (ByVal value As TDomeState)
            Dome_Command_Old = value
        End Set
    End Property

    Public ReadOnly Property DomeState As TDomeState
        Get
            ' The three tests exclude each other, so order does not decide between them. With
            ' RotateOnOff off and RotateCwCcw on, none matches and Dome_State keeps its previous
            ' value.
            If DomeRotateCCW = CheckState.Checked Then Dome_State = TDomeState.DomeRotateCCW
            If DomeRotateCW = CheckState.Checked Then Dome_State = TDomeState.DomeRotateCw
            If DomeStop = CheckState.Checked Then Dome_State = TDomeState.DomeStop
            Return Dome_State
        End Get
    End Property
    Public ReadOnly Property DomeStateTxt As String
        Get
            ' initial state
            DomeStateTxt = ""
            ' Reads the cached Dome_State, so it reflects the last DomeState read; DomeUnknown
            ' matches no case and gives an empty string.
            Select Case Dome_State
                Case TDomeState.DomeStop
                    DomeStateTxt = "Stop"
                Case TDomeState.DomeRotateCw
                    DomeStateTxt = "Rotate CW"
                Case TDomeState.DomeRotateCCW
                    DomeStateTxt = "Rotate CCW"
            End Select
        End Get
    End Property
    Public Property DomeRotateCCW As CheckState
        Get
            DomeRotateCCW = CheckState.Unchecked
            ' CCW is encoded as both rotation relays on, CW as power on with direction off, and
            ' stop as both off.
            If Out (TOutRole.RotateOnOff) = CheckState.Checked And Out (TOutRole.RotateCwCcw) = CheckState.Checked Then DomeRotateCCW = CheckState.Checked
        End Get
        Set (ByVal value As CheckState)
            ' Only Checked and Unchecked act here and in the other setters below, except DomeStop
            ' and ShutterStop; Indeterminate leaves relays and flags unchanged.
            If value = CheckState.Checked Then
                ''
                '' enable rotate
                ''
                CardSetDigitalChannel (TOutRole.RotateOnOff)
                CardSetDigitalChannel (TOutRole.RotateCwCcw)
            End If

            If value = CheckState.Unchecked Then
                ''
                '' disable rotate
                ''
                CardClearDigitalChannel (TOutRole.RotateOnOff)
                ' Unchecked clears both relays, so unchecking CCW stops rotation in either
                ' direction.
                CardClearDigitalChannel (TOutRole.RotateCwCcw)
            End If

        End Set

    End Property

    Public Property DomeRotateCW As CheckState
        Get
            DomeRotateCW = CheckState.Unchecked
            If Out (TOutRole.RotateOnOff) = CheckState.Checked And Out (TOutRole.RotateCwCcw) = CheckState.Unchecked Then DomeRotateCW = CheckState.Checked
        End Get
        Set (ByVal value As CheckState)
            If value = CheckState.Checked Then
                ''
                '' enable rotate
                ''
                CardSetDigitalChannel (TOutRole.RotateOnOff)
                ' The direction relay is cleared while power is set again, so switching from CCW
                ' to CW keeps rotation powered and only flips direction.
                CardClearDigitalChannel (TOutRole.RotateCwCcw)
            End If

            If value = CheckState.Unchecked Then
                ''
                '' disable rotate
                ''
                CardClearDigitalChannel (TOutRole.RotateOnOff)
                CardClearDigitalChannel (TOutRole.RotateCwCcw)
            End If

        End Set
    End Property

    Public Property DomeStop As CheckState
        Get
            DomeStop = CheckState.Unchecked
            If Out (TOutRole.RotateOnOff) = CheckState.Unchecked And Out (TOutRole.RotateCwCcw) = CheckState.Unchecked Then DomeStop = CheckState.Checked
        End Get
        Set (ByVal value As CheckState)
            ''
            '' disable rotate
            ''
            CardClearDigitalChannel (TOutRole.RotateOnOff)
            ' Stop clears both relays for any value, so writing DomeStop = Unchecked also stops
            ' the dome.
            CardClearDigitalChannel (TOutRole.RotateCwCcw)

        End Set
    End Property

    Public Sub DomeRotate (ByVal direction As TDomeState, ByVal DeltaAzCounter As Integer)
        Select Case direction
            Case TDomeState.DomeRotateCCW
            Case TDomeState.DomeRotateCw
        End Select
    End Sub

    ''
    '' Shutter open section
    ''
    '' Shutter state
    ''
    Public Property ShutterCommand () As TShutterState
        Get
            Return Shutter_Command
        End Get
        Set (ByVal value As TShutterState)
            Shutter_Command = value
        End Set
    End Property

    Public Property ShutterCommandOld () As TShutterState
        Get
            Return Shutter_Command_Old
        End Get
        Set (ByVal value As TShutterState)
            Shutter_Command_Old = value
        End Set
    End Property

    Public ReadOnly Property ShutterState As TShutterState
        Get
            ' Order sets precedence: output-derived states come first, and the Open and Close
            ' limit inputs override them. For example, with both shutter relays off and the Open
            ' input Checked, ShutterStop is set and then IsOpen, so the result is IsOpen.
            If ShutterClose <> 0 Then Shutter_State = TShutterState.ShutterIsClosing
            If ShutterOpen <> 0 Then Shutter_State = TShutterState.ShutterIsOpening
            If ShutterStop <> 0 Then Shutter_State = TShutterState.ShutterStop
            If Inp (TInpRole.Open) <> 0 Then Shutter_State = TShutterState.ShutterIsOpen
            If Inp (TInpRole.Close) <> 0 Then Shutter_State = TShutterState.ShutterIsClose
            ' Unknown needs the caller's ShutterCommand to be ShutterStop and both limit inputs
            ' Unchecked; a motion command such as ShutterIsOpening keeps the output-derived state.
            If (Shutter_Command = TShutterState.ShutterStop And Inp (TInpRole.Open) = CheckState.Unchecked And Inp (TInpRole.Close) = CheckState.Unchecked) Then Shutter_State = TShutterState.ShutterUnknown

            Return Shutter_State
        End Get
    End Property
    Public ReadOnly Property ShutterStateTxt As String
        Get
            ShutterStateTxt = "Shutter Error"
            ' Reads the cached Shutter_State, so ShutterState has to be read first for the text to
            ' be current.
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
    End Property
    Public Property ShutterOpen As CheckState
        Get
            ShutterOpen = CheckState.Unchecked
            ' Open is encoded as shutter power on with the direction relay on, close as power on
            ' with it off, and stop as both off.
            If Out (TOutRole.ShutterOnOff) = CheckState.Checked And Out (TOutRole.ShutterOpenClose) = CheckState.Checked _
            Then ShutterOpen = CheckState.Checked
        End Get
        Set (ByVal value As CheckState)
            If value = CheckState.Checked Then
                ''
                '' enable open
                ''
                CardSetDigitalChannel (TOutRole.ShutterOnOff)
                CardSetDigitalChannel (TOutRole.ShutterOpenClose)
            End If

            If value = CheckState.Unchecked Then
                ''
                '' disable shutter
                ''
                CardClearDigitalChannel (TOutRole.ShutterOnOff)
                CardClearDigitalChannel (TOutRole.ShutterOpenClose)
            End If

        End Set
    End Property
    Public Property ShutterClose As CheckState
        Get
            ShutterClose = CheckState.Unchecked
            If Out (TOutRole.ShutterOnOff) = CheckState.Checked And Out (TOutRole.ShutterOpenClose) = CheckState.Unchecked _
            Then ShutterClose = CheckState.Checked
        End Get
        Set (ByVal value As CheckState)
            If value = CheckState.Checked Then
                ''
                '' enable close
                ''
                CardSetDigitalChannel (TOutRole.ShutterOnOff)
                ' Direction is cleared while power is set again, so switching from open to close
                ' reverses without dropping power.
                CardClearDigitalChannel (TOutRole.ShutterOpenClose)
            End If

            If value = CheckState.Unchecked Then
                ''
                '' disable shutter
                ''
                CardClearDigitalChannel (TOutRole.ShutterOnOff)
                CardClearDigitalChannel (TOutRole.ShutterOpenClose)
            End If

        End Set
    End Property
    Public Property ShutterStop As CheckState
        Get
            ShutterStop = CheckState.Unchecked
            If Out (TOutRole.ShutterOnOff) = CheckState.Unchecked And Out (TOutRole.ShutterOpenClose) = CheckState.Unchecked _
            Then ShutterStop = CheckState.Checked
        End Get
        Set (ByVal value As CheckState)
            ''
            '' disable shutter
            ''
            CardClearDigitalChannel (TOutRole.ShutterOnOff)
            ' Like DomeStop, this clears both relays for any value written.
            CardClearDigitalChannel (TOutRole.ShutterOpenClose)

        End Set

    End Property

    ''
    '' Telescope section
    ''
    Public Property TelescopeOnOff As CheckState
        Get
            TelescopeOnOff = CheckState.Unchecked
            ' The single-relay accessories reflect only their cached Out flag, never a card read.
            If Out (TOutRole.TelescopeOnOff) = CheckState.Checked Then TelescopeOnOff = CheckState.Checked
        End Get
        Set (ByVal value As CheckState)
            If value = CheckState.Unchecked Then CardClearDigitalChannel (TOutRole.TelescopeOnOff)
            If value = CheckState.Checked Then CardSetDigitalChannel (TOutRole.TelescopeOnOff)
        End Set
    End Property
    ''
    '' CCD section
    ''
    Public Property CCDOnOff As CheckState
        Get
            CCDOnOff = CheckState.Unchecked
            If Out (TOutRole.CCDOnOff) = CheckState.Checked Then CCDOnOff = CheckState.Checked
        End Get
        Set (ByVal value As CheckState)
            If value = CheckState.Unchecked Then CardClearDigitalChannel (TOutRole.CCDOnOff)
            If value = CheckState.Checked Then CardSetDigitalChannel (TOutRole.CCDOnOff)
        End Set
    End Property
    ''
    '' Light section
    ''
    Public Property LightOnOff As CheckState
        Get
            LightOnOff = CheckState.Unchecked
            If Out (TOutRole.LightOnOff) = CheckState.Checked Then LightOnOff = CheckState.Checked
        End Get
        Set (ByVal value As CheckState)
            If value = CheckState.Unchecked Then CardClearDigitalChannel (TOutRole.LightOnOff)
            If value = CheckState.Checked Then CardSetDigitalChannel (TOutRole.LightOnOff)
        End Set
    End Property
    ''
    '' FAN section
    ''
    Public Property FanOnOff As CheckState
        Get
            FanOnOff = CheckState.Unchecked
            If Out (TOutRole.FanOnOff) = CheckState.Checked Then FanOnOff = CheckState.Checked
        End Get
        Set (ByVal value As CheckState)
            If value = CheckState.Unchecked Then CardClearDigitalChannel (TOutRole.FanOnOff)
            If value = CheckState.Checked Then CardSetDigitalChannel (TOutRole.FanOnOff)
        End Set
    End Property

    Public Sub CardSetCounterDebounceTime (ByVal CounterNr As Byte, ByVal DebounceTime As Integer)
        SetCounterDebounceTime (CounterNr, DebounceTime)
    End Sub
    Public Sub CardClearAllDigital ()
        ' Clears the hardware first and then the cached flags, keeping Out in step with the
        ' relays; CardOpen calls this so every flag starts Unchecked.
        ClearAllDigital ()
        For i As Integer = 1 To 8
            Out (i) = CheckState.Unchecked
        Next
    End Sub
    Public Sub CardSetDigitalChannel (ByVal Channel As TOutRole)
        ' The relay switched is OutRole(Channel), while the flag written is Out(Channel); with
        ' OutRole(LightOnOff)=8, turning LightOnOff on sets hardware channel 8 and Out(7).
        SetDigitalChannel (OutRoleToOutput (Channel))
        Out (Channel) = CheckState.Checked
    End Sub
    Public Sub CardClearDigitalChannel (ByVal Channel As TOutRole)
        ClearDigitalChannel (OutRoleToOutput (Channel))
        Out (Channel) = CheckState.Unchecked
    End Sub
    Public Sub setStateOutDigitalChannel (ByVal Channel As TOutRole, ByVal state As CheckState)
        ' The flag is compared and written by role, and the hardware is touched only on a change;
        ' Indeterminate updates the flag without any relay call.
        If Out (Channel) <> state Then
            Out (Channel) = state
            Select Case state
                Case CheckState.Checked
                    CardSetDigitalChannel (Channel)
                Case CheckState.Unchecked
                    CardClearDigitalChannel (Channel)
            End Select
        End If
    End Sub
    '
    ''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''
    ''
    '' Dome e Shutter Counters
    ''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''
    '
    Public Sub CardResetCounter (ByVal CounterNr As Integer)
        ResetCounter (CounterNr)
    End Sub
    Public Function CardReadCounter (ByVal CounterNr As Integer) As Integer
        ' No scaling or conversion is applied; callers get the DLL's count for that counter number
        ' as an Integer.
        CardReadCounter = ReadCounter (CounterNr)
        Return CardReadCounter
    End Function
    '
    End Class
