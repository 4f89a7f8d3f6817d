' Wraps a DCMlib.DCMClass USB I/O card that drives a dome: rotation relays, shutter relays, power
' relays and an azimuth counter. CardOpen, through CardInit, loads channel roles and names from
' My.Settings, finds the cards and opens the one at Def_Card_USBdress. CardState_Current then
' polls all digital lines into CardState and, when that word differs from CardStateOld, refreshes
' the Inp and Out caches through GetInput, GetOutput and the InpN and OutN bit readers. The dome
' and shutter properties read those caches rather than the card, and writes go through
' setStateOutDigitalChannel, which maps a role to a card channel with OutRole. Card errors collect
' in MyError.ErrorNum, which CardExists checks, and the power status is debounced across paired
' ReadPowerSoursceStatus and GetPowerStatus calls.
Imports ASCOM.SolraVex.CardIo

Public Class MiveViaCard_v12

    ''' <summary>
    ''' Index 0 is a blank placeholder, so the names line up with the 1-based input numbers 1 to 13
    ''' that CardInit and CardState_Current loop over.
    ''' </summary>
    Public DefInputName() As String = New String(13) {"", "AzCounter", "RotateCCW", "AtHome", "Shutter 1 Open", "Shutter 1 Close", "PowerFailure", "Observatory Safe", _
                                                      "Cloud Sensor", "Rain Sensor", "Scope At Home", "Free Input", "Shutter 2 Open", "Shutter 2 Close"}
    ''' <summary>
    ''' Nineteen entries, 0 to 18, to match mOut; entries 15 to 18 are blank and
    ''' GetOutputNamesFromDefSettings leaves them blank.
    ''' </summary>
    Public DefOutputName() As String = New String(18) {"", "Rotate CCW", "Rotate CW", "Shutter Open", "Shutter Close", "Telescope", "CCD", "Light", "FAN", "Relase 1", _
                                                       "Relase 2", "Relase 3", "Relase 4", "Shutter 2 Open", "Shutter 2 Close", "", "", "", ""}

    ''' <summary>
    ''' Cached CheckState of each input slot, filled by CardState_Current and reset by CardInit;
    ''' slot 0 is never written by those loops.
    ''' </summary>
    Private mInp(13) As CheckState
    ''' <summary>
    ''' Cached CheckState of each output slot; CardState_Current refreshes only slots 1 to 14, so
    ''' slots 15 to 18 keep whatever was last assigned through Out.
    ''' </summary>
    Private mOut(18) As CheckState

    ''' <summary>
    ''' Arrays are reference types, so this shares the DefInputName array rather than copying it,
    ''' and a write through InputName also changes DefInputName; the same holds for the output names
    ''' below.
    ''' </summary>
    Private mInputName() As String = DefInputName
    Private mOutputName() As String = DefOutputName

    ''' <summary>
    ''' For cache slot i, mInpRole(i) picks which InpN bit reader GetInput uses, so moving a sensor
    ''' to another card line means changing this entry, not the bit readers.
    ''' </summary>
    Private mInpRole(13) As CardIo.TInpRole
    ''' <summary>
    ''' Besides choosing the OutN reader in GetOutput, each entry is also the channel number
    ''' OutRoleToOutput sends to the card when an output is written.
    ''' </summary>
    Private mOutRole(18) As CardIo.TOutRole

    ''' <summary>
    ''' Created with the class; every hardware call below passes CardHandler to this object and
    ''' reports through MyError.ErrorNum.
    ''' </summary>
    Private Card As New DCMlib.DCMClass
    Private CardHandler = 0 'handle del dispositivo com (puo essere un indice o un numero )
    ''' <summary>
    ''' Also acts as the already-searched flag: CardInit and CardOpen call FindDevices only while
    ''' this is 0.
    ''' </summary>
    Private CardCounts = 0 'numero delle schede com presenti
    Private CardList = Nothing 'Array contenente l'elenco delle schede connesse al PC
    ''' <summary>
    ''' Last raw word from ReadAllDigital; the InpN and OutN readers take their bits from it, so
    ''' they reflect the last poll, not the live lines.
    ''' </summary>
    Private CardState As ULong = 0 'Stato del port passato per parametro
    'Contatori Encoder

    Private CardStateCurrent As ULong = 0 'Stato port al momentanemete della lettura / scrittura di un canale
    ''' <summary>
    ''' Starts at 1 so the first poll normally differs and fills the caches; the relay and sync
    ''' setters put it back to 1 for the same reason, and it changes otherwise only through
    ''' CardState_Old.
    ''' </summary>
    Private CardStateOld As ULong = 1

    Private CardActionCurrent As CardIo.TAction 'Stato di Idle rispetto al comando corrente
    Private CardActionOld As CardIo.TAction 'Stato di Idle rispetto al comando precedente dato
    ''' <summary>
    ''' Written by DomeState and FindHome and read by DomeStateTxt, so the text shows whichever of
    ''' those ran last.
    ''' </summary>
    Private Dome_State As CardIo.TDomeState = TDomeState.DomeStop 'Variabile ad uso Interno
    Private Dome_Command_Old As TDomeState = TDomeState.DomeStop
    Private Dome_Command As TDomeState = TDomeState.DomeStop
    Private Shutter_State As CardIo.TShutterState = TShutterState.ShutterStop
    Private Shutter_Command As TShutterState = TShutterState.ShutterStop
    Private Shutter_Command_Old As TShutterState = TShutterState.ShutterStop
    Private mOnOfAllState As CheckState = CheckState.Unchecked 'variable torrelates Uncheked=Off // Checked=ON // Indeterminate = OnOff
    Private MyError As New MyError

    Dim m_Shutter_Move_Counter_2 = 0
    Private m_REL1_OnOff As CheckState = CheckState.Unchecked
    Private m_REL2_OnOff As CheckState = CheckState.Unchecked
    Private m_REL3_OnOff As CheckState = CheckState.Unchecked
    Private m_REL4_OnOff As CheckState = CheckState.Unchecked
    Private m_Shift As CheckState = CheckState.Unchecked
    Private m_ScopeSync As CheckState = CheckState.Unchecked
    Private m_WindSync As CheckState = CheckState.Unchecked
    Private m_CounterAz As Long = 0
    Dim m_Shutter_Power_OnlyAtHomePosition As Boolean
    Private mSavePosition As Boolean = True
    Private m_PowerState = True
    Private m_CardRotateCounter As Long = 0
    Private m_AutoClose_Events As Long
    Private m_PowerFailure = CheckState.Unchecked
    Private s_WeatherProtect As CheckState = CheckState.Unchecked
    ''' <summary>
    ''' Shared by ReadPowerSoursceStatus, which sets it, and GetPowerStatus, which counts
    ''' consecutive failures in m_Pover_Status_Counter against m_Power_Status_Counter_Max.
    ''' </summary>
    Dim m_Power_Status As CardIo.PowerStatus = CardIo.PowerStatus.PowerOk
    Dim m_Pover_Status_Counter As Integer = 0
    Dim m_Power_Status_Counter_Max As Integer = My.Settings.Def_GoToPowerFail_Counter_Max
    ''' <summary>
    ''' Shutter counters and their maxima start from My.Settings when the object is built; the
    ''' maxima are written back to settings when a counter grows past them.
    ''' </summary>
    Dim m_shutter_1_counter As Long = My.Settings.Def_Shutter_1_Counter
    Dim m_shutter_2_counter As Long = My.Settings.Def_Shutter_2_Counter
    Dim m_shutter_1_Counter_MaxValue As Long = My.Settings.Def_Shutter_1_Counter_MaxValue
    Dim m_shutter_2_Counter_MaxValue As Long = My.Settings.Def_Shutter_2_Counter_MaxValue

    ''' <summary>
    ''' Opening angles used by the degree properties to scale the counter-to-maximum ratio.
    ''' </summary>
    Dim m_shutter_1_MaxOpening_Degree As Double = My.Settings.Def_Shutter_1_MaxOpening_Degree
    Dim m_shutter_2_MaxOpening_Degree As Double = My.Settings.Def_Shutter_2_MaxOpening_Degree

    ''' <summary>
    ''' Copies the saved relay names for outputs 1 to 14 into mOutputName; outputs 15 to 18 keep
    ''' their blank defaults.
    ''' </summary>
    Private Sub GetOutputNamesFromDefSettings()
        OutputName(TOutRole.RotateCCW) = My.Settings.Def_Relays_Name_01
        OutputName(TOutRole.RotateCW) = My.Settings.Def_Relays_Name_02

        OutputName(TOutRole.Shutter_1_Open) = My.Settings.Def_Relays_Name_03
        OutputName(TOutRole.Shutter_1_Close) = My.Settings.Def_Relays_Name_04

        OutputName(TOutRole.TelescopeOnOff) = My.Settings.Def_Relays_Name_05
        OutputName(TOutRole.CCDOnOff) = My.Settings.Def_Relays_Name_06
        OutputName(TOutRole.LightOnOff) = My.Settings.Def_Relays_Name_07
        OutputName(TOutRole.FanOnOff) = My.Settings.Def_Relays_Name_08

        OutputName(TOutRole.Rel1) = My.Settings.Def_Relays_Name_09
        OutputName(TOutRole.Rel2) = My.Settings.Def_Relays_Name_10
        OutputName(TOutRole.Rel3) = My.Settings.Def_Relays_Name_11
        OutputName(TOutRole.Rel4) = My.Settings.Def_Relays_Name_12

        OutputName(TOutRole.Shutter_2_Open) = My.Settings.Def_Relays_Name_13
        OutputName(TOutRole.Shutter_2_Close) = My.Settings.Def_Relays_Name_14

    End Sub
    ''' <summary>
    ''' Only the seven motion and shutter inputs get names from settings; the remaining inputs keep
    ''' the DefInputName text.
    ''' </summary>
    Private Sub GetInputNamesFromDefSettings()
        InputName(TInpRole.AzCounter) = My.Settings.Def_Sensor_Name_01
        InputName(TInpRole.RotateCCW) = My.Settings.Def_Sensor_Name_02
        InputName(TInpRole.AtHome) = My.Settings.Def_Sensor_Name_03
        InputName(TInpRole.Shutter_1_Open) = My.Settings.Def_Sensor_Name_04
        InputName(TInpRole.Shutter_1_Close) = My.Settings.Def_Sensor_Name_05
        InputName(TInpRole.Shutter_2_Open) = My.Settings.Def_Sensor_Name_06
        InputName(TInpRole.Shutter_2_Close) = My.Settings.Def_Sensor_Name_07

    End Sub
    ''' <summary>
    ''' Loads the role of outputs 1 to 14 from settings; the entries for 15 to 18 stay at zero.
    ''' </summary>
    Private Sub GetOutRoleFromDefSettings()

        OutRole(TOutRole.RotateCCW) = My.Settings.Def_Relays_Role_Number_01_Rotation_CCW
        OutRole(TOutRole.RotateCW) = My.Settings.Def_Relays_Role_Number_02_Rotation_CW
        OutRole(TOutRole.Shutter_1_Open) = My.Settings.Def_Relays_Role_Number_03_Shutter_1_Open
        OutRole(TOutRole.Shutter_1_Close) = My.Settings.Def_Relays_Role_Number_04_Shutter_1_Close
        OutRole(TOutRole.TelescopeOnOff) = My.Settings.Def_Relays_Role_Number_05_Scope_On_Off
        OutRole(TOutRole.CCDOnOff) = My.Settings.Def_Relays_Role_Number_06_CCD_On_Off
        OutRole(TOutRole.LightOnOff) = My.Settings.Def_Relays_Role_Number_07_Light_On_Off
        OutRole(TOutRole.FanOnOff) = My.Settings.Def_Relays_Role_Number_08_Fan_On_Off
        OutRole(TOutRole.Rel1) = My.Settings.Def_Relays_Role_Number_09_REL1 'Allarme
        OutRole(TOutRole.Rel2) = My.Settings.Def_Relays_Role_Number_10_REL2 'Vuoto
        OutRole(TOutRole.Rel3) = My.Settings.Def_Relays_Role_Number_11_REL3 'Vuota
        OutRole(TOutRole.Rel4) = My.Settings.Def_Relays_Role_Number_12_REL4 'Scope ON / Off

        OutRole(TOutRole.Shutter_2_Open) = My.Settings.Def_Relays_Role_Number_13_Shutter2_Open
        OutRole(TOutRole.Shutter_2_Close) = My.Settings.Def_Relays_Role_Number_14_Shutter2_Close

    End Sub
    ''' <summary>
    ''' Loads all 13 input roles; these must be in place before the first poll because GetInput
    ''' selects on them.
    ''' </summary>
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
    ''' Clears both caches, reloads roles and names, and searches for cards only when none were
    ''' found yet. An exception from FindDevices is caught by On Error, so a failed search leaves
    ''' CardCounts at 0 and returns it instead of throwing. CardHandler is not touched here.
    ''' </summary>
    Private Function CardInit()

        Dim Cont As Integer
        ' Slot 0 is skipped, matching the 1-based role numbering.
        For Cont = 1 To 13
            Inp(Cont) = CheckState.Unchecked
        Next
        For Cont = 1 To 18
            Out(Cont) = CheckState.Unchecked
        Next

        GetInputRoleFromDefSettings()
        GetOutRoleFromDefSettings()
        GetOutputNamesFromDefSettings()
        GetInputNamesFromDefSettings()
        ' A repeat call after a successful search skips FindDevices and keeps the existing
        ' CardList.
        If CardCounts = 0 Then
            On Error GoTo SettingNotOk
            CardCounts = Card.FindDevices(CardList, MyError.ErrorNum)

            If CardCounts = 0 Then GoTo SettingNotOk

        End If
        ' Normal exit; the labels below are reached only through the On Error or no-device jumps
        ' and return the same count.
        Return CardCounts 'Ritorna il nemro totale delle schede connesse al PC
SettingNotOk:
        On Error GoTo End_Function
        Return CardCounts
End_Function:
        Return CardCounts

    End Function

    ''' <summary>
    ''' Selects on the role configured for slot i, not on i itself: with InpRole(3) = AtHome the
    ''' slot reads Inp3, bit 13 of CardState. A role outside the listed cases leaves the result at
    ''' its default, Unchecked.
    ''' </summary>
    Private ReadOnly Property GetInput(ByVal i As CardIo.TInpRole) As CheckState
        Get
            Select Case InpRole(i)
                Case TInpRole.AzCounter : GetInput = Inp1
                Case TInpRole.RotateCCW : GetInput = Inp2
                Case TInpRole.AtHome : GetInput = Inp3
                Case TInpRole.Shutter_1_Open : GetInput = Inp4
                Case TInpRole.Shutter_1_Close : GetInput = Inp5
                Case TInpRole.Shutter_2_Open : GetInput = Inp6
                Case TInpRole.Shutter_2_Close : GetInput = Inp7
                Case TInpRole.ScopeAthome : GetInput = Inp8
                Case TInpRole.RainSensor : GetInput = Inp9
                Case TInpRole.CloudSensor : GetInput = Inp10
                Case TInpRole.ObservatorySafe : GetInput = Inp11
                Case TInpRole.PowerFailure : GetInput = Inp12
                Case TInpRole.FreeInput : GetInput = Inp13
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Like GetInput, this selects on the output that OutRole gives the role, the one that
    ''' OutRoleToOutput writes.
    ''' </summary>
    Private ReadOnly Property GetOutput(ByVal i As CardIo.TOutRole) As CheckState
        Get
            ' A role value outside the cases leaves the result Unchecked, the default CheckState.
            Select Case OutRole(i)
                Case TOutRole.RotateCCW : GetOutput = Out1
                Case TOutRole.RotateCW : GetOutput = Out2
                Case TOutRole.Shutter_1_Open : GetOutput = Out3
                Case TOutRole.Shutter_1_Close : GetOutput = Out4
                Case TOutRole.TelescopeOnOff : GetOutput = Out5
                Case TOutRole.CCDOnOff : GetOutput = Out6
                Case TOutRole.LightOnOff : GetOutput = Out7
                Case TOutRole.FanOnOff : GetOutput = Out8
                Case TOutRole.Rel1 : GetOutput = Out9
                Case TOutRole.Rel2 : GetOutput = Out10
                Case TOutRole.Rel3 : GetOutput = Out11
                Case TOutRole.Rel4 : GetOutput = Out12
                Case TOutRole.Shutter_2_Open : GetOutput = Out13
                Case TOutRole.Shutter_2_Close : GetOutput = Out14
                Case TOutRole.Shift : GetOutput = Out15
                Case TOutRole.ScopeSync : GetOutput = Out16
                Case TOutRole.WindSync : GetOutput = Out17
                Case TOutRole.WeatherProtect : GetOutput = Out18
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Each InpN and OutN reader extracts one fixed bit of the last polled CardState through
    ''' getBit; for example CardState = 4096, with only bit 12 set, makes Inp1 Checked and every
    ''' other reader Unchecked.
    ''' </summary>
    Private ReadOnly Property Inp1() As CheckState
        Get
            Inp1 = getBit(CardState, 12)
        End Get
    End Property

    ''' <summary>
    ''' Inp2 and Inp12 return a constant Unchecked, so the RotateCCW and PowerFailure input roles
    ''' never read a card line.
    ''' </summary>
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
            ' Bit 32 lies in the upper half of the 64 bits that getBit builds from the value.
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
            Inp12 = CheckState.Unchecked
        End Get
    End Property

    Private ReadOnly Property Inp13() As CheckState
        Get
            Inp13 = getBit(CardState, 16)
        End Get
    End Property

    Private ReadOnly Property Out1() As CheckState
        Get
            Out1 = getBit(CardState, 18)
        End Get
    End Property

    Private ReadOnly Property Out2() As CheckState
        Get
            Out2 = getBit(CardState, 16)
        End Get
    End Property

    Private ReadOnly Property Out3() As CheckState
        Get
            Out3 = getBit(CardState, 19)
        End Get
    End Property

    Private ReadOnly Property Out4() As CheckState
        Get
            Out4 = getBit(CardState, 17)
        End Get
    End Property

    Private ReadOnly Property Out5() As CheckState
        Get
            Out5 = getBit(CardState, 20)
        End Get
    End Property

    Private ReadOnly Property Out6() As CheckState
        Get
            Out6 = getBit(CardState, 21)
        End Get
    End Property

    Private ReadOnly Property Out7() As CheckState
        Get
            Out7 = getBit(CardState, 22)
        End Get
    End Property

    Private ReadOnly Property Out8() As CheckState
        Get
            Out8 = getBit(CardState, 23)
        End Get
    End Property

    ''' <summary>
    ''' Out9 to Out14 return a constant Unchecked, so the relay and shutter 2 output roles always
    ''' read as off in the cache.
    ''' </summary>
    Private ReadOnly Property Out9() As CheckState
        Get
            Out9 = CheckState.Unchecked
        End Get
    End Property

    Private ReadOnly Property Out10() As CheckState
        Get
            Out10 = CheckState.Unchecked
        End Get
    End Property

    Private ReadOnly Property Out11() As CheckState
        Get
            Out11 = CheckState.Unchecked
        End Get
    End Property

    Private ReadOnly Property Out12() As CheckState
        Get
            Out12 = CheckState.Unchecked
        End Get
    End Property

    Private ReadOnly Property Out13() As CheckState
        Get
            Out13 = CheckState.Unchecked
        End Get
    End Property

    Private ReadOnly Property Out14() As CheckState
        Get
            Out14 = CheckState.Unchecked
        End Get
    End Property

    ''' <summary>
    ''' Out15 to Out18 read bits 28 to 31, but CardState_Current refreshes only slots 1 to 14, so
    ''' these are reached only when one of those slots has its role set to Shift, ScopeSync,
    ''' WindSync or WeatherProtect.
    ''' </summary>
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
    ''' Built from the first 8 values of the CardList entry at Def_Card_USBdress, the one that
    ''' CardOpen opens, each converted with Chr. That entry must hold at least 8 values.
    ''' </summary>
    Public ReadOnly Property FTDIDeviceName() As String
        Get
            ' Without a found card the fixed text is returned and CardList is not read.
            If CardCounts > 0 Then
                Dim DeviceName As String = ""
                Dim i As Integer
                For i = 0 To 7
                    DeviceName = DeviceName & Chr(CardList(My.Settings.Def_Card_USBdress)(i))
                Next
                Return DeviceName
            End If
            Return "No FTDI Found"
        End Get
    End Property

#Region "Input/Output Properties"

    ''' <summary>
    ''' Plain cache access with no card call; valid indexes are 0 to 13 here and 0 to 18 for Out,
    ''' and any other index throws IndexOutOfRangeException.
    ''' </summary>
    Public Property Inp(ByVal i As CardIo.TInpRole) As CheckState
        Get
            Return mInp(i)
        End Get
        Set(ByVal Value As CheckState)
            mInp(i) = Value


        End Set

    End Property

    Public Property Out(ByVal i As CardIo.TOutRole) As CheckState
        Get
            Out = mOut(i)
        End Get
        Set(ByVal Value As CheckState)
            mOut(i) = Value


        End Set

    End Property

    ''' <summary>
    ''' Stored per index; since mInputName shares its array with DefInputName, a set here is visible
    ''' through both.
    ''' </summary>
    Public Property InputName(ByVal i As CardIo.TInpRole) As String
        Get
            InputName = mInputName(i)
        End Get
        Set(ByVal Value As String)
            mInputName(i) = Value


        End Set

    End Property

    Public Property OutputName(ByVal i As CardIo.TOutRole) As String
        Get
            OutputName = mOutputName(i)
        End Get
        Set(ByVal Value As String)
            mOutputName(i) = Value


        End Set

    End Property
    ''' <summary>
    ''' A changed mapping takes effect at the next cache rebuild, which happens only on a poll whose
    ''' word differs from CardStateOld.
    ''' </summary>
    Public Property InpRole(ByVal i As CardIo.TInpRole) As CardIo.TInpRole
        Get
            InpRole = mInpRole(i)
        End Get
        Set(ByVal Value As CardIo.TInpRole)
            mInpRole(i) = Value


        End Set

    End Property
    ''' <summary>
    ''' The stored value is used both to pick the bit reader in GetOutput and as the channel number
    ''' written to the card.
    ''' </summary>
    Public Property OutRole(ByVal i As CardIo.TOutRole) As CardIo.TOutRole
        Get
            OutRole = mOutRole(i)
        End Get
        Set(ByVal Value As CardIo.TOutRole)
            mOutRole(i) = Value


        End Set

    End Property
#End Region


    Public ReadOnly Property CardName()


        Get
            Return "MiveViaUSBCard v1.2"
        End Get
    End Property
    ''' <summary>
    ''' Reloads the same four tables that CardInit loads, without clearing the caches or touching
    ''' the card.
    ''' </summary>
    Public Sub SetInpOutRolesAndNamesFromDefSettings()
        GetInputRoleFromDefSettings()
        GetOutRoleFromDefSettings()
        GetOutputNamesFromDefSettings()
        GetInputNamesFromDefSettings()

    End Sub
    ''' <summary>
    ''' Clears the error, searches for cards if needed, opens the one at index Def_Card_USBdress of
    ''' CardList and sets the azimuth counter range and debounce time. Returns the handle, or 0 when
    ''' no card was found. Each configuration call overwrites MyError.ErrorNum, so on return it
    ''' holds the result of the last one, the debounce setting.
    ''' </summary>
    Public Function CardOpen()

        ' Clearing the error first lets CardExists become True again after an earlier failure.
        MyError.ErrorNum = 0

        If CardCounts = 0 Then
            CardInit()
        End If
        If CardCounts > 0 Then  'numero delle schede com connesse e funzionanti  


            ' The settings index chooses among several connected cards; FTDIDeviceName reads the
            ' same CardList entry.
            CardHandler = Card.OpenDevices(CardList(My.Settings.Def_Card_USBdress), MyError.ErrorNum)

            If MyError.ErrorNum = 0 Then
                Card.SetCounterMax(CardHandler, My.Settings.Def_DomeAzCounter_Max, MyError.ErrorNum)
                Card.SetCounterMin(CardHandler, My.Settings.Def_DomeAzCounter_Min, MyError.ErrorNum)
                CardSetDebounceTime_Counter(My.Settings.Def_DebounceTime_Counter)

            End If
        Else
            CardHandler = 0 'Ritorna il default se non trova la scheda
        End If
        ' Error 1 marks the no-card case for callers reading ErrorNumber.
        If CardCounts = 0 Then
            ErrorNumber = 1
        End If
        Return CardHandler

    End Function

    ''' <summary>
    ''' Only a positive handle is closed; the handle is zeroed either way, so a second call makes no
    ''' card call.
    ''' </summary>
    Public Sub CardClose()
        If CardHandler > 0 Then Card.CloseDevice(CardHandler, MyError.ErrorNum)
        CardHandler = 0

    End Sub


    ''' <summary>
    ''' Depends only on the search result, so it reports connected even when the device was never
    ''' opened or a later call failed.
    ''' </summary>
    Public ReadOnly Property CardStateTxt() As String

        Get
            Select Case CardCounts
                Case 0
                    CardStateTxt = "MiveViaUSB Card ver. 1.2 not found"
                Case Else
                    CardStateTxt = "MiveViaUSB Card ver. 1.2 connected"
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Any positive error left by the last card call makes this False, which also stops
    ''' CardState_Current from polling until CardOpen or the ErrorNumber setter clears the error.
    ''' </summary>
    Public ReadOnly Property CardExists() As Boolean

        Get
            If CardCounts > 0 Then  'numero delle schede com connesse e funzionanti  
                CardExists = True
                If MyError.ErrorNum > 0 Then CardExists = False

            Else
                CardExists = False
            End If

        End Get
    End Property

    ''' <summary>
    ''' Byte-indexed wrapper over InputName; GetOutputName below does the same for OutputName.
    ''' </summary>
    Public Property GetInputName(ByVal i As Byte) As String
        Get
            GetInputName = InputName(i)
        End Get
        Set(ByVal Value As String)
            InputName(i) = Value
        End Set
    End Property

    Public Property GetOutputName(ByVal i As Byte) As String
        Get
            GetOutputName = OutputName(i)
        End Get
        Set(ByVal Value As String)
            OutputName(i) = Value
        End Set
    End Property


    ''' <summary>
    ''' Turns the Long into 8 bytes, so the BitArray holds 64 bits, with index 0 the lowest bit of
    ''' the value on little-endian platforms. Example: value 5 gives Checked for bit 2 and Unchecked
    ''' for bit 1. A BitNumber above 64 skips the test and the function returns its default,
    ''' Unchecked.
    ''' </summary>
    Public Shared Function getBit(ByVal value As Long, ByVal BitNumber As Integer) As CheckState

        Dim Booleanarray As New BitArray(System.BitConverter.GetBytes(value))
        If Booleanarray.Length >= BitNumber Then
            If Booleanarray(BitNumber) Then
                getBit = CheckState.Checked
            Else
                getBit = CheckState.Unchecked
            End If
        End If

    End Function

    ''' <summary>
    ''' Reading it gives the word CardState_Current compares the new poll against to decide whether
    ''' to rebuild the caches.
    ''' </summary>
    Public Property CardState_Old() As UInt64

        Get
            CardState_Old = CardStateOld
        End Get

        Set(ByVal Value As ULong)

            CardStateOld = Value 'settare a "1" per forzare a rinfrescare i dati

        End Set

    End Property

    ''' <summary>
    ''' Polls the card and returns the raw word. When it differs from CardStateOld, output slots 1
    ''' to 14 and input slots 1 to 13 are rebuilt through GetOutput and GetInput. With no usable
    ''' card it returns 0, sets CardState to 0 and leaves the caches as they were.
    ''' </summary>
    Public ReadOnly Property CardState_Current() As UInt64

        Get
            CardState = 0
            If CardExists Then
                CardState = Card.ReadAllDigital(CardHandler, MyError.ErrorNum)
                ' A failed read is treated like no card: 0 is returned and the caches keep their
                ' last values.
                If MyError.ErrorNum <> 0 Then Return 0
                ' The rebuild runs on every poll whose word differs from CardStateOld; the
                ' compared value is set only through CardState_Old and the relay and sync setters.
                If CardStateOld <> CardState Then
                    Dim i As Integer
                    For i = 1 To 14
                        Out(i) = GetOutput(i)
                    Next
                    For i = 1 To 13
                        Inp(i) = GetInput(i)
                    Next
                    ' The value is discarded; the read is made so that m_CardRotateCounter,
                    ' returned by CardRotateCounter_Get, is refreshed.
                    Dim itemp As Long = CardRotateCounter_Read
                End If
                CardStateCurrent = CardState
            End If

            CardState_Current = CardState

        End Get

    End Property


    ''' <summary>
    ''' Stored command only; nothing is sent to the card here, and DomeState reads it to report
    ''' RotateTo.
    ''' </summary>
    Public Property DomeCommand() As CardIo.TDomeState

        Get
            DomeCommand = Dome_Command
        End Get

        Set(ByVal Value As CardIo.TDomeState)

            Dome_Command = Value

        End Set


    End Property

    Public Property DomeCommandOld() As CardIo.TDomeState

        Get
            DomeCommandOld = Dome_Command_Old
        End Get

        Set(ByVal Value As CardIo.TDomeState)

            Dome_Command_Old = Value

        End Set

    End Property


    ''' <summary>
    ''' Evaluated from the cached outputs in rising priority: the RotateTo command, then CCW, CW and
    ''' Stop from the relays, and finally error number 33, which wins over all. Both rotation relays
    ''' on matches none of the relay tests and gives Unknown unless the command is RotateTo. The
    ''' result is also stored in Dome_State for DomeStateTxt.
    ''' </summary>
    Public ReadOnly Property DomeState() As CardIo.TDomeState

        Get
            Dome_State = TDomeState.DomeUnknown
            If Me.DomeCommand = TDomeState.DomeRotateTo Then Dome_State = TDomeState.DomeRotateTo
            If Me.DomeRotateCCW = CheckState.Checked Then Dome_State = TDomeState.DomeRotateCCW
            If Me.DomeRotateCW = CheckState.Checked Then Dome_State = TDomeState.DomeRotateCW
            If Me.DomeStop = CheckState.Checked Then Dome_State = TDomeState.DomeStop

            If MyError.ErrorNum = 33 Then Dome_State = TDomeState.DomeOnStanBy
            DomeState = Dome_State

        End Get

    End Property

    ''' <summary>
    ''' Reads Dome_State as last set by DomeState or FindHome and does not recompute it.
    ''' </summary>
    Public ReadOnly Property DomeStateTxt() As String

        Get
            DomeStateTxt = ""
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

    ''' <summary>
    ''' Only marks the state; nothing is sent to the card, and the next DomeState call overwrites
    ''' the mark.
    ''' </summary>
    Public Sub FindHome()

        If Not Card Is Nothing Then
            Dome_State = TDomeState.DomeFindHome

        End If

    End Sub

    ''' <summary>
    ''' The getter reports Checked only when the CCW relay is on and the CW relay off, so both
    ''' relays on counts as neither direction; DomeRotateCW mirrors this.
    ''' </summary>
    Public Property DomeRotateCCW() As CheckState

        Get
            DomeRotateCCW = CheckState.Unchecked

            If Me.Out(TOutRole.RotateCCW) = CheckState.Checked And _
                Me.Out(TOutRole.RotateCW) = CheckState.Unchecked Then DomeRotateCCW = CheckState.Checked

        End Get
        Set(ByVal Value As CheckState)
            Call setStateOutDigitalChannel(TOutRole.RotateCW, Value)
        End Set

    End Property


    Public Property DomeRotateCW() As CheckState

        Get
            DomeRotateCW = CheckState.Unchecked

            If Me.Out(TOutRole.RotateCW) = CheckState.Checked And _
                Me.Out(TOutRole.RotateCCW) = CheckState.Unchecked Then DomeRotateCW = CheckState.Checked

        End Get
        Set(ByVal Value As CheckState)
            Call setStateOutDigitalChannel(TOutRole.RotateCCW, Value)
        End Set

    End Property


    ''' <summary>
    ''' The setter ignores Value: any assignment clears both rotation channels on the card, so
    ''' assigning Unchecked still stops the dome.
    ''' </summary>
    Public Property DomeStop() As CheckState

        Get
            DomeStop = CheckState.Unchecked

            If Me.Out(TOutRole.RotateCCW) = CheckState.Unchecked And _
                Me.Out(TOutRole.RotateCW) = CheckState.Unchecked Then DomeStop = CheckState.Checked

        End Get
        Set(ByVal Value As CheckState)
            Call CardClearDigitalChannel(TOutRole.RotateCCW)
            Call CardClearDigitalChannel(TOutRole.RotateCW)
        End Set


    End Property


    ''' <summary>
    ''' Sends a counted move, first clamped to 0 to 65535 for the card's UInt16 argument and then
    ''' shortened by Def_DomeInertia. Example with inertia 20: a delta of 10 is sent unchanged, 50
    ''' loses half the inertia and becomes 40, 100 becomes 80. Directions other than CW and CCW send
    ''' nothing.
    ''' </summary>
    Public Sub DomeRotate(ByVal direction As CardIo.TDomeState, ByVal DeltaAzCounter As Long)


        If DeltaAzCounter > 65535 Then DeltaAzCounter = 65535
        If DeltaAzCounter < 0 Then DeltaAzCounter = 0

        ' The clamp above keeps this conversion inside UInt16 range; the converted value is stored
        ' back in the Long.
        DeltaAzCounter = Convert.ToUInt16(DeltaAzCounter)
        Dim i As Integer = My.Settings.Def_DomeInertia
        'Decremento in base a un offset, diversa serie 1000 - inerzia= numero minor i decrementi piu sono veloci 
        Select Case DeltaAzCounter
            Case 0 To 25
                DeltaAzCounter = DeltaAzCounter '
            Case 26 To 65
                ' Math.Round uses banker's rounding, so inertia 5 removes 2 counts and inertia 7
                ' removes 4.
                DeltaAzCounter = CLng(Math.Max(1, DeltaAzCounter - Math.Round(i / 2)))

            Case Else
                DeltaAzCounter = Math.Max(1, DeltaAzCounter - i)
        End Select

        ' An inertia as large as the move leaves one count, so the dome still starts and the
        ' UInt16 conversion below never gets a negative delta.
        Select Case direction
            Case TDomeState.DomeRotateCW
                Card.CWRotation(CardHandler, CType(DeltaAzCounter, UInt16), MyError.ErrorNum)
            Case TDomeState.DomeRotateCCW
                Card.CCWRotation(CardHandler, CType(DeltaAzCounter, UInt16), MyError.ErrorNum)

        End Select

    End Sub
    ''' <summary>
    ''' Stored command only; the shutter relays are driven through the Shutter_1 properties, not
    ''' here.
    ''' </summary>
    Public Property ShutterCommand() As CardIo.TShutterState

        Get
            ShutterCommand = Shutter_Command
        End Get

        Set(ByVal Value As CardIo.TShutterState)

            Shutter_Command = Value

        End Set


    End Property

    Public Property ShutterCommandOld() As CardIo.TShutterState

        Get
            ShutterCommandOld = Shutter_Command_Old
        End Get

        Set(ByVal Value As CardIo.TShutterState)


            Shutter_Command_Old = Value

        End Set


    End Property

    ''' <summary>
    ''' Later tests override earlier ones: stop relays, open limit, close limit, closing relay,
    ''' opening relay. A running motor therefore wins over a limit switch, and with no relay on and
    ''' both limit inputs active the result is IsClose. All tests use the caches from the last poll.
    ''' </summary>
    Public ReadOnly Property Shutter_1_State() As CardIo.TShutterState

        Get

            Shutter_1_State = CardIo.TShutterState.ShutterUnknown
            If Me.Shutter_1_Stop <> CheckState.Unchecked Then Shutter_1_State = TShutterState.ShutterStop
            If Me.Inp(TInpRole.Shutter_1_Open) <> CheckState.Unchecked Then Shutter_1_State = TShutterState.ShutterIsOpen
            If Me.Inp(TInpRole.Shutter_1_Close) <> CheckState.Unchecked Then Shutter_1_State = TShutterState.ShutterIsClose
            If Me.Shutter_1_Close <> CheckState.Unchecked Then Shutter_1_State = TShutterState.ShutterIsClosing
            If Me.Shutter_1_Open <> CheckState.Unchecked Then Shutter_1_State = TShutterState.ShutterIsOpening

        End Get

    End Property

    ''' <summary>
    ''' Any state not listed falls back to the Shutter Error text.
    ''' </summary>
    Public ReadOnly Property Shutter_1_StateTxt() As String

        Get

            Shutter_1_StateTxt = "Shutter Error"
            Select Case Shutter_1_State
                Case CardIo.TShutterState.ShutterIsOpen : Shutter_1_StateTxt = "Open"
                Case CardIo.TShutterState.ShutterIsClose : Shutter_1_StateTxt = "Close"
                Case CardIo.TShutterState.ShutterStop : Shutter_1_StateTxt = "Stopped"
                Case CardIo.TShutterState.ShutterIsClosing : Shutter_1_StateTxt = "Closing Now"
                Case CardIo.TShutterState.ShutterIsOpening : Shutter_1_StateTxt = "Opening Now"
                Case CardIo.TShutterState.ShutterUnknown : Shutter_1_StateTxt = "Shutter Error"

            End Select

        End Get

    End Property


    ''' <summary>
    ''' The getter uses the same interlock as the dome: Checked only when the open relay is on and
    ''' the close relay off.
    ''' </summary>
    Public Property Shutter_1_Open() As CheckState
        Get
            Shutter_1_Open = CheckState.Unchecked
            If Me.Out(TOutRole.Shutter_1_Open) = CheckState.Checked And _
                Me.Out(TOutRole.Shutter_1_Close) = CheckState.Unchecked Then Shutter_1_Open = CheckState.Checked

        End Get
        Set(ByVal Value As CheckState)
            setStateOutDigitalChannel(TOutRole.Shutter_1_Close, Value)

        End Set


    End Property

    Public Property Shutter_1_Close() As CheckState

        Get
            Shutter_1_Close = CheckState.Unchecked
            If Me.Out(TOutRole.Shutter_1_Open) = CheckState.Unchecked And _
           Me.Out(TOutRole.Shutter_1_Close) = CheckState.Checked Then Shutter_1_Close = CheckState.Checked

        End Get
        Set(ByVal Value As CheckState)

            setStateOutDigitalChannel(TOutRole.Shutter_1_Open, Value)

        End Set

    End Property


    ''' <summary>
    ''' The setter ignores Value and clears both shutter 1 channels on the card.
    ''' </summary>
    Public Property Shutter_1_Stop() As CheckState

        Get
            Shutter_1_Stop = CheckState.Unchecked
            If Me.Out(TOutRole.Shutter_1_Open) = CheckState.Unchecked And _
           Me.Out(TOutRole.Shutter_1_Close) = CheckState.Unchecked Then Shutter_1_Stop = CheckState.Checked

        End Get
        Set(ByVal Value As CheckState)
            CardClearDigitalChannel(TOutRole.Shutter_1_Open)
            CardClearDigitalChannel(TOutRole.Shutter_1_Close)

        End Set


    End Property

    Public Property Shutter_2_Open() As CheckState
        Get


            Shutter_2_Open = -1

        End Get
        Set(ByVal Value As CheckState)

        End Set


    End Property

    Public Property Shutter_2_Close() As CheckState

        Get


            Shutter_2_Close = -1

        End Get
        Set(ByVal Value As CheckState)

        End Set

    End Property


    Public Property Shutter_2_Stop() As CheckState

        Get


            Shutter_2_Stop = -1


        End Get
        Set(ByVal Value As CheckState)

        End Set


    End Property

    ''' <summary>
    ''' The Shutter_2 getters return -1, which is not Checked, so only the limit inputs set the
    ''' state.
    ''' </summary>
    Public ReadOnly Property Shutter_2_State() As CardIo.TShutterState

        Get
            Shutter_2_State = CardIo.TShutterState.ShutterUnknown

            If Me.Shutter_2_Stop = CheckState.Checked Then Shutter_2_State = TShutterState.ShutterStop
            If Me.Inp(TInpRole.Shutter_2_Open) <> CheckState.Unchecked Then Shutter_2_State = TShutterState.ShutterIsOpen
            If Me.Inp(TInpRole.Shutter_2_Close) <> CheckState.Unchecked Then Shutter_2_State = TShutterState.ShutterIsClose
            If Me.Shutter_2_Close = CheckState.Checked Then Shutter_2_State = TShutterState.ShutterIsClosing
            If Me.Shutter_2_Open = CheckState.Checked Then Shutter_2_State = TShutterState.ShutterIsOpening

            If Me.Shutter_2_Open = CheckState.Checked Or Me.Shutter_2_Close = CheckState.Checked Then
                m_Shutter_Move_Counter_2 += 1
                Me.Inp(TInpRole.Shutter_2_Open) = CheckState.Unchecked
                Me.Inp(TInpRole.Shutter_2_Close) = CheckState.Unchecked
                If m_Shutter_Move_Counter_2 > 1000 Then
                    If Me.Shutter_2_Close = CheckState.Checked Then Me.Inp(TInpRole.Shutter_2_Close) = CheckState.Checked
                    If Me.Shutter_2_Open = CheckState.Checked Then Me.Inp(TInpRole.Shutter_2_Open) = CheckState.Checked
                    Me.Shutter_2_Stop = CheckState.Checked
                End If
            End If

        End Get

    End Property

    ''' <summary>
    ''' The getter reads the cache, and the setter writes only when the cache differs, so the getter
    ''' shows a change only after the next poll refreshes the cache; the CCD, light and fan
    ''' properties work the same way.
    ''' </summary>
    Public Property TelescopeOnOff() As CheckState
        Get
            TelescopeOnOff = CheckState.Unchecked
            If Me.Out(TOutRole.TelescopeOnOff) = CheckState.Checked Then TelescopeOnOff = CheckState.Checked

        End Get
        Set(ByVal Value As CheckState)
            setStateOutDigitalChannel(TOutRole.TelescopeOnOff, Value)


        End Set

    End Property


    Public Property CCDOnOff() As CheckState
        Get
            CCDOnOff = CheckState.Unchecked
            If Me.Out(TOutRole.CCDOnOff) = CheckState.Checked Then CCDOnOff = CheckState.Checked

        End Get
        Set(ByVal Value As CheckState)
            setStateOutDigitalChannel(TOutRole.CCDOnOff, Value)


        End Set

    End Property

    Public Property LightOnOff() As CheckState
        Get
            LightOnOff = CheckState.Unchecked
            If Me.Out(TOutRole.LightOnOff) = CheckState.Checked Then LightOnOff = CheckState.Checked

        End Get
        Set(ByVal Value As CheckState)
            setStateOutDigitalChannel(TOutRole.LightOnOff, Value)


        End Set

    End Property

    Public Property FanOnOff() As CheckState
        Get
            FanOnOff = CheckState.Unchecked
            If Me.Out(TOutRole.FanOnOff) = CheckState.Checked Then FanOnOff = CheckState.Checked

        End Get
        Set(ByVal Value As CheckState)
            setStateOutDigitalChannel(TOutRole.FanOnOff, Value)


        End Set

    End Property
    ''' <summary>
    ''' Stores the flag without driving any card channel, and sets CardStateOld to 1 so the next
    ''' CardState_Current rebuilds the caches; REL2 to REL4 follow the same pattern.
    ''' </summary>
    Public Property REL1_OnOff() As CheckState
        Get
            REL1_OnOff = m_REL1_OnOff

        End Get
        Set(ByVal Value As CheckState)
            m_REL1_OnOff = Value
            Me.CardStateOld = 1


        End Set

    End Property


    Public Property REL2_OnOff() As CheckState
        Get
            REL2_OnOff = m_REL2_OnOff

        End Get
        Set(ByVal Value As CheckState)
            m_REL2_OnOff = Value
            Me.CardStateOld = 1

        End Set

    End Property
    Public Property REL3_OnOff() As CheckState
        Get
            REL3_OnOff = m_REL3_OnOff

        End Get
        Set(ByVal Value As CheckState)
            m_REL3_OnOff = Value
            Me.CardStateOld = 1

        End Set

    End Property
    Public Property REL4_OnOff() As CheckState
        Get
            REL4_OnOff = m_REL4_OnOff

        End Get
        Set(ByVal Value As CheckState)
            m_REL4_OnOff = Value
            Me.CardStateOld = 1

        End Set

    End Property

    ''' <summary>
    ''' Shift, ScopeSync and WindSync follow the relay pattern: a stored flag plus a forced cache
    ''' rebuild, with no card call.
    ''' </summary>
    Public Property Shift() As CheckState
        Get
            Shift = m_Shift


        End Get
        Set(ByVal Value As CheckState)
            m_Shift = Value
            Me.CardStateOld = 1

        End Set

    End Property


    Public Property ScopeSync() As CheckState
        Get
            ScopeSync = m_ScopeSync


        End Get
        Set(ByVal Value As CheckState)
            m_ScopeSync = Value
            Me.CardStateOld = 1

        End Set

    End Property


    Public Property WindSync() As CheckState
        Get
            WindSync = m_WindSync


        End Get
        Set(ByVal Value As CheckState)
            m_WindSync = Value
            Me.CardStateOld = 1

        End Set

    End Property

    ''' <summary>
    ''' CType to UInt16 is checked, so a negative time or one above 65535 raises OverflowException
    ''' before the card is called.
    ''' </summary>
    Public Sub CardSetDebounceTime_Counter(ByVal DebounceTime As Integer)
        Call Card.SetCounterDebounceTime(CardHandler, CType(DebounceTime, UInt16), MyError.ErrorNum)

    End Sub

    Public Sub CardSetDebounceTime_Sensors(ByVal DebounceTime As Integer)


    End Sub


    ''' <summary>
    ''' Clears every output on the card; the caches change only at the next poll that sees a new
    ''' word.
    ''' </summary>
    Public Sub CardClearAllDigital()
        Call Card.ClearAllDigital(CardHandler, MyError.ErrorNum)

    End Sub
    ''' <summary>
    ''' Maps the role to its card channel through OutRole and sends it as a Byte; unlike
    ''' setStateOutDigitalChannel it does not compare with the cache first.
    ''' </summary>
    Public Sub CardSetDigitalChannel(ByVal Channel As CardIo.TOutRole)


        Call Card.SetDigitalChannel(CardHandler, CType(OutRoleToOutput(Channel), Byte), MyError.ErrorNum)
    End Sub

    ''' <summary>
    ''' The role table entry itself is the channel number; no further translation is done.
    ''' </summary>
    Private Function OutRoleToOutput(ByVal i As CardIo.TOutRole) As TOutRole

        OutRoleToOutput = OutRole(i)


    End Function

    Public Sub CardClearDigitalChannel(ByVal Channel As CardIo.TOutRole)

        Call Card.ClearDigitalChannel(CardHandler, CType(OutRoleToOutput(Channel), Byte), MyError.ErrorNum)
    End Sub
    ''' <summary>
    ''' Writes only when the cached state differs from the requested one, which avoids repeated card
    ''' calls; Indeterminate matches neither case and sends nothing. The cache is not updated here,
    ''' so a repeat call before the next poll sends the command again.
    ''' </summary>
    Public Sub setStateOutDigitalChannel(ByVal Channel As CardIo.TOutRole, ByVal state As CheckState)   '1=Output Set , 0 = Output Clear 

        If Out(Channel) <> state Then
            Select Case state
                Case CheckState.Checked : Call CardSetDigitalChannel(Channel)
                Case CheckState.Unchecked : Call CardClearDigitalChannel(Channel)

            End Select

        End If

    End Sub



    Public Sub CardResetCounter(ByVal CounterNr As Integer)

        Call Card.ResetCounter(CardHandler, MyError.ErrorNum)


    End Sub

    ''' <summary>
    ''' Raw value from the last CardReadCounter call, taken before the negative wrap, so it can be
    ''' negative.
    ''' </summary>
    Public ReadOnly Property CounterAz() As Long

        Get
            CounterAz = m_CounterAz
        End Get

    End Property

    ''' <summary>
    ''' Reads the azimuth counter and wraps a negative reading by adding Def_DomeAzCounterFor360:
    ''' with that setting at 64000, a reading of -1000 returns 63000. The unwrapped reading is kept
    ''' in m_CounterAz.
    ''' </summary>
    Public Function CardReadCounter(ByVal CounterNr As Integer, ByVal direction As CardIo.TDomeState) As Integer
        'CardReadCounter(1, 22) =Ritorna il conteggio tra lo 0 e i 360 gradi, 64000 imp/360 gradi
        CardReadCounter = Card.ReadCounter(CardHandler, MyError.ErrorNum) 'in futuro servira il contatoer 2

        m_CounterAz = CardReadCounter
        If CardReadCounter < 0 Then CardReadCounter = My.Settings.Def_DomeAzCounterFor360 + CardReadCounter


    End Function

    Public Property OnOffAllState() As CheckState
        Get
            OnOffAllState = mOnOfAllState
        End Get
        Set(ByVal Value As CheckState)


            mOnOfAllState = Value

        End Set

    End Property

    ''' <summary>
    ''' Queried from the card on every access, including each firmware check in the properties
    ''' below.
    ''' </summary>
    Public ReadOnly Property CardVersionFirmware() As String
        Get
            CardVersionFirmware = Card.ReadVersionFirmware(CardHandler, MyError.ErrorNum)
        End Get
    End Property

    Public ReadOnly Property CardVersionDll() As String
        Get
            CardVersionDll = Card.ReadVersionDll
        End Get
    End Property


    ''' <summary>
    ''' Resets the USB device behind the handle; CardHandler itself keeps its value.
    ''' </summary>
    Public Sub RestartUSBPort()
        Card.FtReset(CardHandler, MyError.ErrorNum)
    End Sub



    Public Property Shutter_Power_OnlyAtHomePosition()
        Get
            Shutter_Power_OnlyAtHomePosition = m_Shutter_Power_OnlyAtHomePosition
        End Get
        Set(ByVal value)
            m_Shutter_Power_OnlyAtHomePosition = value
        End Set
    End Property

    ''' <summary>
    ''' The setter acts only when the firmware compares greater than myDome.mNewFirmvareVersion;
    ''' then it calls EPOSSAVE or DPOSSAVE and records the flag. Otherwise the assignment is dropped
    ''' and the getter keeps returning the previous flag.
    ''' </summary>
    Public Property SavePosition() As Boolean
        Get
            SavePosition = mSavePosition
        End Get
        Set(ByVal Value As Boolean)

            Select Case Me.CardVersionFirmware > myDome.mNewFirmvareVersion

                Case True
                    If Value Then
                        Card.EPOSSAVE(CardHandler, MyError.ErrorNum) 'Questo comando e da verificare in quanto mi reimposta il contatore rotazione a zero
                        mSavePosition = True
                    Else
                        Card.DPOSSAVE(CardHandler, MyError.ErrorNum) 'Questo comando e da verificare in quanto mi reimposta il contatore rotazione a zero
                        mSavePosition = False
                    End If


            End Select

        End Set

    End Property

    ''' <summary>
    ''' Newer firmware reads the extended counter from the card; older firmware returns the count
    ''' held in My.Settings.Def_Dome_Counter_Rotate, which this class only sets to zero.
    ''' </summary>
    Public ReadOnly Property CardRotateCounter() As Long


        Get
            Select Case Me.CardVersionFirmware > myDome.mNewFirmvareVersion

                Case True

                    CardRotateCounter = Card.ReadCounterExt(CardHandler, MyError.ErrorNum)

                Case Else

                    CardRotateCounter = My.Settings.Def_Dome_Counter_Rotate
            End Select

        End Get

    End Property

    ''' <summary>
    ''' Same firmware split: newer cards reset the counter on the card, older ones zero the setting.
    ''' </summary>
    Public Sub ResetCardRotateCounter()


        Select Case Me.CardVersionFirmware > myDome.mNewFirmvareVersion

            Case True
                Card.ResetCounterExt(CardHandler, MyError.ErrorNum)
            Case Else

                My.Settings.Def_Dome_Counter_Rotate = 0
        End Select

    End Sub


    Public ReadOnly Property ErrorNumStr() As String
        Get
            ErrorNumStr = CStr(Me.MyError.ErrorNum)
        End Get

    End Property

    Public ReadOnly Property ErrorInfo()
        Get
            ErrorInfo = Me.MyError.ErrorNum

        End Get

    End Property

    ''' <summary>
    ''' Direct access to the shared error number; setting it to 0 lets CardExists and polling work
    ''' again.
    ''' </summary>
    Public Property ErrorNumber()

        Get
            ErrorNumber = Me.MyError.ErrorNum
        End Get
        Set(ByVal Value)
            Me.MyError.ErrorNum = Value


        End Set

    End Property
    ''' <summary>
    ''' Stored flag only; nothing here switches power on the card.
    ''' </summary>
    Public Property PowerOnOff() As Boolean


        Get

            PowerOnOff = m_PowerState


        End Get
        Set(ByVal Value As Boolean)
            m_PowerState = Value


        End Set

    End Property

    ''' <summary>
    ''' Always reads the card's extended counter, without the firmware check used by
    ''' CardRotateCounter, and caches it for CardRotateCounter_Get.
    ''' </summary>
    Public ReadOnly Property CardRotateCounter_Read() As Long
        Get

            m_CardRotateCounter = Card.ReadCounterExt(CardHandler, MyError.ErrorNum)
            CardRotateCounter_Read = m_CardRotateCounter

        End Get

    End Property

    ''' <summary>
    ''' Returns the cached value from the last CardRotateCounter_Read, which CardState_Current
    ''' refreshes on each changed poll; no card access.
    ''' </summary>
    Public ReadOnly Property CardRotateCounter_Get() As Long
        Get

            CardRotateCounter_Get = m_CardRotateCounter

        End Get

    End Property

    ''' <summary>
    ''' Resets the extended counter on the card regardless of firmware; m_CardRotateCounter keeps
    ''' its old value until the next read.
    ''' </summary>
    Public Sub CardRotateCounter_Reset()

        Card.ResetCounterExt(CardHandler, MyError.ErrorNum)

    End Sub
    ''' <summary>
    ''' The getter returns m_AutoClose_Events. It also turns on the settings whose bits are set in
    ''' it, and a clear bit leaves its setting unchanged.
    ''' </summary>
    Public Property Shutter_AutoClose_Events() As Integer
        Get
            If getBit(m_AutoClose_Events, 0) = CheckState.Checked Then My.Settings.Def_Use_Card_Rain_Sensor = True
            If getBit(m_AutoClose_Events, 1) = CheckState.Checked Then My.Settings.Def_Use_Card_Cloud_Sensor = True
            If getBit(m_AutoClose_Events, 2) = CheckState.Checked Then My.Settings.Def_Use_Card_NoPower_Sensor = True
            If getBit(m_AutoClose_Events, 3) = CheckState.Checked Then My.Settings.Def_Use_Low_Shutter_Battery_Treshold = True
            If getBit(m_AutoClose_Events, 4) = CheckState.Checked Then My.Settings.Def_Use_Card_PCLink_Sensor = True
            If getBit(m_AutoClose_Events, 5) = CheckState.Checked Then My.Settings.Def_Use_Card_FreeInput_Sensor = True
            If getBit(m_AutoClose_Events, 6) = CheckState.Checked Then My.Settings.Def_Use_Low_Dome_Battery_Treshold = True

            Return CInt(m_AutoClose_Events)
        End Get
        Set(ByVal value As Integer)


            ' The assigned value is ignored: the mask is rebuilt from seven settings, one bit
            ' each, with rain 1, cloud 2, no power 4, shutter battery 8, PC link 16, free input 32
            ' and dome battery 64. Rain and no-power enabled give 5.
            Dim i As Integer = 0

            If My.Settings.Def_Use_Card_Rain_Sensor = True Then i += 1
            If My.Settings.Def_Use_Card_Cloud_Sensor = True Then i += 2
            If My.Settings.Def_Use_Card_NoPower_Sensor = True Then i += 4
            If My.Settings.Def_Use_Low_Shutter_Battery_Treshold = True Then i += 8
            If My.Settings.Def_Use_Card_PCLink_Sensor = True Then i += 16
            If My.Settings.Def_Use_Card_FreeInput_Sensor = True Then i += 32
            If My.Settings.Def_Use_Low_Dome_Battery_Treshold = True Then i += 64

            m_AutoClose_Events = i

        End Set
    End Property

    ''' <summary>
    ''' Fixed readings: link strength 100 and the other multimeter values 0; none of them queries
    ''' the card.
    ''' </summary>
    Public ReadOnly Property Multimeter_LinkStrength()
        Get
            Multimeter_LinkStrength = 100

        End Get
    End Property

    Public ReadOnly Property Multimeter_Temperature_In()
        Get
            Multimeter_Temperature_In = 0

        End Get
    End Property

    Public ReadOnly Property Multimeter_Temperature_Out()
        Get
            Multimeter_Temperature_Out = 0

        End Get
    End Property

    Public ReadOnly Property Multimeter_Temperature_HumiditySensor()
        Get
            Multimeter_Temperature_HumiditySensor = 0

        End Get
    End Property
    Public ReadOnly Property Multimeter_Humidity()
        Get
            Multimeter_Humidity = 0

        End Get
    End Property

    Public ReadOnly Property Multimeter_Preassure()
        Get
            Multimeter_Preassure = 0

        End Get
    End Property


    Public ReadOnly Property Multimeter_PowerSource12V_Internal_Main()
        Get
            Multimeter_PowerSource12V_Internal_Main = 0

        End Get
    End Property
    Public ReadOnly Property Multimeter_PowerSource12V_Internal_Shutter()
        Get
            Multimeter_PowerSource12V_Internal_Shutter = 0

        End Get
    End Property
    Public ReadOnly Property Multimeter_PowerSource12V_Battery_Main()
        Get
            Multimeter_PowerSource12V_Battery_Main = 0

        End Get
    End Property
    Public ReadOnly Property Multimeter_PowerSource12V_Battery_Shutter()
        Get
            Multimeter_PowerSource12V_Battery_Shutter = 0

        End Get
    End Property

    ''' <summary>
    ''' Returns the stored m_PowerFailure rather than the PowerFailure input cache.
    ''' </summary>
    Public ReadOnly Property Input_PowerFailure() As CheckState
        Get
            Input_PowerFailure = m_PowerFailure
        End Get

    End Property

    ''' <summary>
    ''' Fixed values: observatory safe is always Checked, and the rain, cloud, scope-at-home and
    ''' free-input readers below are always Unchecked; none reads CardState.
    ''' </summary>
    Public ReadOnly Property Input_ObservatorySafe() As CheckState
        Get
            Input_ObservatorySafe = CheckState.Checked

        End Get
    End Property

    Public ReadOnly Property Input_RainSensor() As CheckState
        Get
            Input_RainSensor = CheckState.Unchecked


        End Get
    End Property

    Public ReadOnly Property Input_CloudSensor() As CheckState
        Get
            Input_CloudSensor = CheckState.Unchecked


        End Get
    End Property
    Public ReadOnly Property Input_ScopeAtHomeSensor() As CheckState
        Get
            Input_ScopeAtHomeSensor = CheckState.Unchecked


        End Get
    End Property
    Public ReadOnly Property Input_FreeInputSensor() As CheckState
        Get
            Input_FreeInputSensor = CheckState.Unchecked


        End Get
    End Property
    ''' <summary>
    ''' Stored only; unlike the relay flags it does not force a cache rebuild.
    ''' </summary>
    Public Property WeatherProtect() As CheckState
        Get
            WeatherProtect = s_WeatherProtect


        End Get
        Set(ByVal Value As CheckState)
            s_WeatherProtect = Value

        End Set

    End Property

    ''' <summary>
    ''' Starts at PowerOk and turns to PowerFail if any enabled check fails: the power-failure
    ''' input, the shutter battery below Def_Low_Battery_Treshold_Shutter, or the dome battery below
    ''' Def_Low_Battery_Treshold_Dome. The result is stored in m_Power_Status for GetPowerStatus.
    ''' </summary>
    Public ReadOnly Property ReadPowerSoursceStatus() As CardIo.PowerStatus
        Get
            m_Power_Status = CardIo.PowerStatus.PowerOk
            If My.Settings.Def_Use_Card_NoPower_Sensor = True AndAlso Input_PowerFailure = CheckState.Checked Then
                m_Power_Status = CardIo.PowerStatus.PowerFail
            End If

            If My.Settings.Def_Use_Low_Shutter_Battery_Treshold = True AndAlso Multimeter_PowerSource12V_Battery_Shutter < My.Settings.Def_Low_Battery_Treshold_Shutter Then
                m_Power_Status = CardIo.PowerStatus.PowerFail
            End If

            If My.Settings.Def_Use_Low_Dome_Battery_Treshold = True AndAlso Multimeter_PowerSource12V_Battery_Main < My.Settings.Def_Low_Battery_Treshold_Dome Then
                m_Power_Status = CardIo.PowerStatus.PowerFail
            End If

            ReadPowerSoursceStatus = m_Power_Status

        End Get

    End Property

    ''' <summary>
    ''' Debounces a failure set by ReadPowerSoursceStatus, which must run before each call because
    ''' this getter replaces PowerFail with PowerGoToFail. With a maximum of 3 and a failure read
    ''' each time, calls return GoToFail, GoToFail, then PowerFail, and stay PowerFail while
    ''' failures continue; one PowerOk read resets the count to 0. A maximum of 0 gives PowerFail on
    ''' the first failure.
    ''' </summary>
    Public ReadOnly Property GetPowerStatus() As CardIo.PowerStatus

        Get

            ' The count grows only while below the maximum, so it never passes it.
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


            GetPowerStatus = m_Power_Status
        End Get
    End Property

    ''' <summary>
    ''' Without an encoder the position is the number of getter calls made while opening minus those
    ''' made while closing, so it depends on the polling rate. When the count passes the stored
    ''' maximum, the maximum grows and is saved to settings; the close limit resets the count to 0
    ''' and the open limit sets it to the maximum. Example: with a maximum of 100, a 101st opening
    ''' poll raises the maximum to 101.
    ''' </summary>
    Public Property Shutter_1_Counter() As Long

        Get

            If My.Settings.Def_Shutter_1_Have_Encoder = True Then

            Else
                If Shutter_1_State = TShutterState.ShutterIsOpening Then m_shutter_1_counter += 1
                If Shutter_1_State = TShutterState.ShutterIsClosing Then m_shutter_1_counter -= 1

            End If
            If m_shutter_1_counter > m_shutter_1_Counter_MaxValue Then
                m_shutter_1_Counter_MaxValue = m_shutter_1_counter
                My.Settings.Def_Shutter_1_Counter_MaxValue = m_shutter_1_Counter_MaxValue

            End If

            If Shutter_1_State = TShutterState.ShutterIsClose Then
                m_shutter_1_counter = 0

            End If
            If Shutter_1_State = TShutterState.ShutterIsOpen Then
                m_shutter_1_counter = m_shutter_1_Counter_MaxValue

            End If


            Shutter_1_Counter = m_shutter_1_counter


        End Get
        Set(ByVal Value As Long)


            m_shutter_1_counter = Value

        End Set
    End Property

    ''' <summary>
    ''' Same poll counting as Shutter_1_Counter, driven by Shutter_2_State and the shutter 2 encoder
    ''' setting.
    ''' </summary>
    Public Property Shutter_2_Counter() As Long

        Get

            If My.Settings.Def_Shutter_2_Have_Encoder = True Then

            Else

                If Shutter_2_State = TShutterState.ShutterIsOpening Then m_shutter_2_counter += 1
                If Shutter_2_State = TShutterState.ShutterIsClosing Then m_shutter_2_counter -= 1

            End If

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


            Shutter_2_Counter = m_shutter_2_counter


        End Get
        Set(ByVal Value As Long)


            m_shutter_2_counter = Value

        End Set
    End Property

    ''' <summary>
    ''' Return the stored positions without the counting side effects of Shutter_1_Counter and
    ''' Shutter_2_Counter.
    ''' </summary>
    Public ReadOnly Property Shutter_1_Counter_Get() As Long

        Get

            Shutter_1_Counter_Get = m_shutter_1_counter

        End Get

    End Property
    Public ReadOnly Property Shutter_2_Counter_Get() As Long

        Get

            Shutter_2_Counter_Get = m_shutter_2_counter

        End Get

    End Property


    ''' <summary>
    ''' Zero is stored as 1 so the degree conversion never divides by zero; the value is not saved
    ''' to settings here.
    ''' </summary>
    Public Property Shutter_1_Counter_MaxValue() As Long

        Get

            Shutter_1_Counter_MaxValue = m_shutter_1_Counter_MaxValue

        End Get
        Set(ByVal Value As Long)
            If Value = 0 Then Value = 1
            m_shutter_1_Counter_MaxValue = Value

        End Set

    End Property
    Public Property Shutter_2_Counter_MaxValue() As Long

        Get

            Shutter_2_Counter_MaxValue = m_shutter_2_Counter_MaxValue

        End Get
        Set(ByVal Value As Long)
            If Value = 0 Then Value = 1
            m_shutter_2_Counter_MaxValue = Value

        End Set

    End Property

    ''' <summary>
    ''' Scales the count to an angle: a maximum opening of 90 degrees with a count of 50 out of 200
    ''' gives 22.5. A zero maximum, possible from the initial setting, returns 0.
    ''' </summary>
    Public ReadOnly Property Shutter_1_Degrees_Position() As Double

        Get

            If m_shutter_1_Counter_MaxValue = 0 Then Shutter_1_Degrees_Position = 0 : Exit Property


            Shutter_1_Degrees_Position = m_shutter_1_MaxOpening_Degree * (m_shutter_1_counter / m_shutter_1_Counter_MaxValue)

        End Get

    End Property
    Public ReadOnly Property Shutter_2_Degrees_Position() As Double

        Get

            If m_shutter_2_Counter_MaxValue = 0 Then Shutter_2_Degrees_Position = 0 : Exit Property


            Shutter_2_Degrees_Position = m_shutter_2_MaxOpening_Degree * (m_shutter_2_counter / m_shutter_2_Counter_MaxValue)

        End Get

    End Property


End Class
