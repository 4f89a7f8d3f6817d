' Simulates a digital I/O card for a dome controller entirely in memory: two CheckState arrays
' stand for the input sensors and the output relays, and nearly everything else reads or writes
' them. A caller opens the card with CardOpen, which on first use runs CardInit to load roles,
' names and counters from My.Settings. Direction and shutter properties switch relays through
' setStateOutDigitalChannel. Repeated polling of CardReadCounter and the Shutter_n_State getters
' then moves the simulated hardware one tick per call, changing the azimuth counter, the AtHome
' input and, at the end of travel, the shutter end sensors. Weather, power and multimeter readings
' come from Rnd, and GetPowerStatus debounces the result of ReadPowerSoursceStatus.
Imports ASCOM.SolraVex.CardIo

Public Class MiveViaCard_Simulator


    ''' <summary>
    ''' Index 0 holds an empty placeholder, so the real names sit at indexes 1 to 13, the same range
    ''' that the input loops in CardInit and CardState_Current walk.
    ''' </summary>
    Public DefInputName() As String = {"", "AzCounter", "RotateCCW", "AtHome", "Shutter 1 Open", "Shutter 1 Close", "PowerFailure", "Observatory Safe", "Cloud Sensor", "Rain Sensor", "Scope At Home", "Free Input", "Shutter 2 Open", "Shutter 2 Close"}
    ''' <summary>
    ''' Same layout as DefInputName: index 0 is empty and indexes 1 to 18 match the range of the
    ''' output loops.
    ''' </summary>
    Public DefOutputName() As String = {"", "Rotate CCW", "Rotate CW", "Shutter Open", "Shutter Close", "Telescope", "CCD", "Light", "FAN", "Relase 1", "Relase 2", "Relase 3", "Relase 4", "Shutter 2 Open", "Shutter 2 Close", "Shift", "Scope Sync", "Wind Sync", "Weather Protect"}

    ''' <summary>
    ''' Declared with upper bound 13, so it has 14 slots, 0 to 13. Inp indexes it with CByte of the
    ''' role, and every loop in this class touches slots 1 to 13 only.
    ''' </summary>
    Private mInp(13) As CheckState
    ''' <summary>
    ''' Upper bound 18 gives slots 0 to 18. Out indexes it with the role value, and the loops use
    ''' slots 1 to 18.
    ''' </summary>
    Private mOut(18) As CheckState

    ''' <summary>
    ''' Arrays are reference types, so this field and DefInputName point at the same array. A rename
    ''' through InputName or GetInputName also shows up in DefInputName.
    ''' </summary>
    Private mInputName() As String = DefInputName
    ''' <summary>
    ''' Shares the DefOutputName array in the same way, so renames through OutputName also change
    ''' DefOutputName.
    ''' </summary>
    Private mOutputName() As String = DefOutputName

    ''' <summary>
    ''' Slot-to-role tables. GetInput reads mInpRole to decide which slot feeds a given input. Both
    ''' tables start as all zeros until the GetxxxRoleFromDefSettings methods fill them.
    ''' </summary>
    Private mInpRole(13) As TInpRole
    Private mOutRole(18) As TOutRole

    ' class variables

    Private Card As Object = New Object
    ''' <summary>
    ''' Set to 1 by CardOpen once CardCounts is positive, otherwise 0. CardClose tests it.
    ''' </summary>
    Private CardHandler As Object = 0
    ''' <summary>
    ''' Stays 0 until CardInit sets it to 1. The device-name text, CardStateTxt and CardExists all
    ''' branch on it. Being an Object, the comparisons with it are late-bound.
    ''' </summary>
    Private CardCounts As Object = 0
    Private CardList As Object = Nothing
    ''' <summary>
    ''' In this file CardState_Current resets it to -1 and sets it to 0 when a card exists, then
    ''' returns it.
    ''' </summary>
    Private CardState As Integer = -1 ' 0=read, 1=write, 2=continuous, 3=PWM
    ''' <summary>
    ''' CardState_Current copies CardState here. CardStateOld, set only through the CardState_Old
    ''' setter, is the value that getter compares against.
    ''' </summary>
    Private CardStateCurrent As Int64 = -1
    Private CardStateOld As Int64 = -1
    Private CardActionCurrent As TAction
    Private CardActionOld As TAction


    ''' <summary>
    ''' Cache filled by the DomeState getter. DomeStateTxt reads this cache, not the relays, so its
    ''' text is only as fresh as the last DomeState read.
    ''' </summary>
    Private Dome_State As TDomeState = TDomeState.DomeStop
    ''' <summary>
    ''' Drives the tick simulation in CardReadCounter. DomeRotate sets it, and CardReadCounter puts
    ''' it back to DomeStop when the tick budget or a counter limit is reached.
    ''' </summary>
    Private Dome_Command As TDomeState = TDomeState.DomeStop
    Private Dome_Command_Old As TDomeState = TDomeState.DomeStop

    Private Shutter_State As TShutterState = TShutterState.ShutterStop
    Private Shutter_Command As TShutterState = TShutterState.ShutterStop
    Private Shutter_Command_Old As TShutterState = TShutterState.ShutterStop


    ''' <summary>
    ''' Overwrites the display names of fourteen relay roles from saved settings. Any output not
    ''' assigned here keeps the name it already had, from DefOutputName or from an earlier rename.
    ''' </summary>
    Private Sub GetOutputNamesFromDefSettings()
        OutputName(TOutRole.RotateCCW) = My.Settings.Def_Relays_Name_01
        OutputName(TOutRole.RotateCW) = My.Settings.Def_Relays_Name_02
        OutputName(TOutRole.Shutter_1_Open) = My.Settings.Def_Relays_Name_03 '"Shutter Open"
        OutputName(TOutRole.Shutter_1_Close) = My.Settings.Def_Relays_Name_04 '"Shutter Close"
        OutputName(TOutRole.TelescopeOnOff) = My.Settings.Def_Relays_Name_05
        OutputName(TOutRole.CCDOnOff) = My.Settings.Def_Relays_Name_06
        OutputName(TOutRole.LightOnOff) = My.Settings.Def_Relays_Name_07
        OutputName(TOutRole.FanOnOff) = My.Settings.Def_Relays_Name_08
        OutputName(TOutRole.Rel1) = My.Settings.Def_Relays_Name_09
        OutputName(TOutRole.Rel2) = My.Settings.Def_Relays_Name_10
        OutputName(TOutRole.Rel3) = My.Settings.Def_Relays_Name_11
        OutputName(TOutRole.Rel4) = My.Settings.Def_Relays_Name_12
        OutputName(TOutRole.Shutter_2_Open) = My.Settings.Def_Relays_Name_13     '"Shutter 2 Open"
        OutputName(TOutRole.Shutter_2_Close) = My.Settings.Def_Relays_Name_14     '"Shutter 2 Close"
    End Sub

    ''' <summary>
    ''' Only seven inputs get names from settings. The other six keep their current entry in the
    ''' shared name array.
    ''' </summary>
    Private Sub GetInputNamesFromDefSettings()
        InputName(TInpRole.AzCounter) = My.Settings.Def_Sensor_Name_01
        InputName(TInpRole.RotateCCW) = My.Settings.Def_Sensor_Name_02
        InputName(TInpRole.AtHome) = My.Settings.Def_Sensor_Name_03 '"AtHome"
        InputName(TInpRole.Shutter_1_Open) = My.Settings.Def_Sensor_Name_04 '"Shutter 1 Open"
        InputName(TInpRole.Shutter_1_Close) = My.Settings.Def_Sensor_Name_05 '"Shutter 1 Close"
        InputName(TInpRole.Shutter_2_Open) = My.Settings.Def_Sensor_Name_06 '"Shutter 2 Open"
        InputName(TInpRole.Shutter_2_Close) = My.Settings.Def_Sensor_Name_07 '"Shutter 2 Close"
    End Sub

    ''' <summary>
    ''' Fills the slot-to-role table for fourteen outputs. CType from a number to an enumeration
    ''' does no range check, so a setting outside TOutRole is stored as is. Slots not listed here
    ''' keep their earlier value.
    ''' </summary>
    Private Sub GetOutRoleFromDefSettings()
        OutRole(TOutRole.RotateCCW) = CType(My.Settings.Def_Relays_Role_Number_01_Rotation_CCW, TOutRole)
        OutRole(TOutRole.RotateCW) = CType(My.Settings.Def_Relays_Role_Number_02_Rotation_CW, TOutRole)
        OutRole(TOutRole.Shutter_1_Open) = CType(My.Settings.Def_Relays_Role_Number_03_Shutter_1_Open, TOutRole)
        OutRole(TOutRole.Shutter_1_Close) = CType(My.Settings.Def_Relays_Role_Number_04_Shutter_1_Close, TOutRole)
        OutRole(TOutRole.TelescopeOnOff) = CType(My.Settings.Def_Relays_Role_Number_05_Scope_On_Off, TOutRole)
        OutRole(TOutRole.CCDOnOff) = CType(My.Settings.Def_Relays_Role_Number_06_CCD_On_Off, TOutRole)
        OutRole(TOutRole.LightOnOff) = CType(My.Settings.Def_Relays_Role_Number_07_Light_On_Off, TOutRole)
        OutRole(TOutRole.FanOnOff) = CType(My.Settings.Def_Relays_Role_Number_08_Fan_On_Off, TOutRole)
        OutRole(TOutRole.Rel1) = CInt(My.Settings.Def_Relays_Role_Number_09_REL1)
        OutRole(TOutRole.Rel2) = CType(My.Settings.Def_Relays_Role_Number_10_REL2, TOutRole)
        OutRole(TOutRole.Rel3) = CType(My.Settings.Def_Relays_Role_Number_11_REL3, TOutRole)
        OutRole(TOutRole.Rel4) = CType(My.Settings.Def_Relays_Role_Number_12_REL4, TOutRole)
        OutRole(TOutRole.Shutter_2_Open) = CType(My.Settings.Def_Relays_Role_Number_13_Shutter2_Open, TOutRole)
        OutRole(TOutRole.Shutter_2_Close) = CType(My.Settings.Def_Relays_Role_Number_14_Shutter2_Close, TOutRole)
    End Sub
    ''' <summary>
    ''' Loads a role for each of the thirteen inputs, casting the setting numbers straight to
    ''' TInpRole without validation.
    ''' </summary>
    Private Sub GetInputRoleFromDefSettings()
        InpRole(TInpRole.AzCounter) = CType(My.Settings.Def_Sensor_Role_Number_01_Az_Counter, TInpRole)
        InpRole(TInpRole.RotateCCW) = CType(My.Settings.Def_Sensor_Role_Number_02_Rotate_CCW, TInpRole)
        InpRole(TInpRole.AtHome) = CType(My.Settings.Def_Sensor_Role_Number_03_Home, TInpRole)
        InpRole(TInpRole.Shutter_1_Open) = CType(My.Settings.Def_Sensor_Role_Number_04_Shutter_1_Open, TInpRole)
        InpRole(TInpRole.Shutter_1_Close) = CType(My.Settings.Def_Sensor_Role_Number_05_Shutter_1_Close, TInpRole)
        InpRole(TInpRole.Shutter_2_Open) = CType(My.Settings.Def_Sensor_Role_Number_06_Shutter_2_Open, TInpRole)
        InpRole(TInpRole.Shutter_2_Close) = CType(My.Settings.Def_Sensor_Role_Number_07_Shutter_2_Close, TInpRole)
        InpRole(TInpRole.ScopeAthome) = CType(My.Settings.Def_Sensor_Role_Number_08_Scope_At_Home, TInpRole)
        InpRole(TInpRole.RainSensor) = CType(My.Settings.Def_Sensor_Role_Number_09_Rain_Sensor, TInpRole)
        InpRole(TInpRole.CloudSensor) = CType(My.Settings.Def_Sensor_Role_Number_10_Cloud_Sensor, TInpRole)
        InpRole(TInpRole.ObservatorySafe) = CType(My.Settings.Def_Sensor_Role_Number_11_Observatory_Safe, TInpRole)
        InpRole(TInpRole.PowerFailure) = CType(My.Settings.Def_Sensor_Role_Number_12_Power_Failure, TInpRole)
        InpRole(TInpRole.FreeInput) = CType(My.Settings.Def_Sensor_Role_Number_13_Free_Input, TInpRole)
    End Sub

    ''' <summary>
    ''' Resets the simulated card to a known start: all inputs off except the shutter 1 closed
    ''' sensor, all relays off, then roles, names and both dome counters loaded from settings.
    ''' Returns the card count, which is 1 afterwards, so CardOpen can tell that a card is present.
    ''' </summary>
    Private Function CardInit() As Object

        Dim i As Integer
        ' Slot 0 is never touched, matching the empty placeholder at index 0 of the name arrays.
        For i = 1 To 13
            Inp(CType(i, TInpRole)) = CheckState.Unchecked
        Next

        ' With both relays off and this sensor set, the first Shutter_1_State read gives
        ' ShutterIsClose. Shutter 2 has no sensor set, so its first read gives ShutterStop.
        Inp(TInpRole.Shutter_1_Close) = CheckState.Checked


        For i = 1 To 18
            Out(CType(i, TOutRole)) = CheckState.Unchecked
        Next

        GetInputRoleFromDefSettings()
        GetOutRoleFromDefSettings()

        GetOutputNamesFromDefSettings()
        GetInputNamesFromDefSettings()

        ' Restores the azimuth tick count and the net rotation count saved in settings. CInt
        ' throws OverflowException if the saved azimuth does not fit in an Integer.
        m_CounterAz = My.Settings.Def_Dome_Counter_Az
        m_CardRotateCounter = My.Settings.Def_Dome_Counter_Rotate
        Counter = CInt(m_CounterAz)


        ' After this line later CardOpen calls skip initialisation, because CardCounts is no
        ' longer 0.
        If CardCounts = 0 Then CardCounts = 1
        Return CardCounts
    End Function

    ' input read sensors
    Private ReadOnly Property GetInput(i As TInpRole) As CheckState
        Get
            ' Looks up the role assigned to slot i and returns the stored value of the slot that
            ' carries that role. Example: if the role table gives slot Shutter_1_Open the role
            ' Shutter_1_Close, GetInput(Shutter_1_Open) returns Inp5, the Shutter_1_Close slot. A
            ' role not listed falls through the Select, and the property yields the default
            ' CheckState, Unchecked.
            Select Case InpRole(i)
                Case TInpRole.AzCounter : Return Inp1
                Case TInpRole.RotateCCW : Return Inp2
                Case TInpRole.AtHome : Return Inp3
                Case TInpRole.Shutter_1_Open : Return Inp4
                Case TInpRole.Shutter_1_Close : Return Inp5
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

    ' read output relay state
    Private ReadOnly Property GetOutput(i As TOutRole) As CheckState
        Get
            ' Unlike GetInput, this selects on i itself rather than on OutRole(i), so each case
            ' returns the slot of the same role and the output role table is not used. An unlisted
            ' value yields Unchecked.
            Select Case i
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

    ' output relay state
    Private Function OutRoleToOutput(i As TOutRole) As TOutRole
        ' Returns the role configured for output slot i in the table loaded from settings.
        Return OutRole(i)
    End Function

    ' input form
    ' read sensors

    ' MiveVia Input 1 - AzCounter
    Private ReadOnly Property Inp1() As CheckState
        Get
            ' read sensor
            Dim b As CheckState = Inp(TInpRole.AzCounter)
            ' Inp1 to Inp13 each read one slot by fixed role, with no role lookup. GetInput adds
            ' the remapping on top of them.
            Return b
        End Get
    End Property

    ' MiveVia Input 2 - RotateCCW
    Private ReadOnly Property Inp2() As CheckState
        Get
            ' read sensor
            Dim b As CheckState = Inp(TInpRole.RotateCCW)
            Return b
        End Get
    End Property

    ' MiveVia Input 3 - Home
    Private ReadOnly Property Inp3() As CheckState
        Get
            ' read sensor
            Dim b As CheckState = Inp(TInpRole.AtHome)
            Return b
        End Get
    End Property

    ' MiveVia Input 4 - Shutter_1_Open
    Private ReadOnly Property Inp4() As CheckState
        Get
            ' read sensor
            Dim b As CheckState = Inp(TInpRole.Shutter_1_Open)
            Return b
        End Get
    End Property

    ' MiveVia Input 5 - Shutter_1_Close
    Private ReadOnly Property Inp5() As CheckState
        Get
            ' read sensor
            Dim b As CheckState = Inp(TInpRole.Shutter_1_Close)
            Return b
        End Get
    End Property

    ' MiveVia Input 6 - Shutter_2_Open
    Private ReadOnly Property Inp6() As CheckState
        Get
            ' read sensor
            Dim b As CheckState = Inp(TInpRole.Shutter_2_Open)
            Return b
        End Get
    End Property

    ' MiveVia Input 7 - Shutter_2_Close
    Private ReadOnly Property Inp7() As CheckState
        Get
            ' read sensor
            Dim b As CheckState = Inp(TInpRole.Shutter_2_Close)
            Return b
        End Get
    End Property

    ' MiveVia Input 8 - ScopeAthome
    Private ReadOnly Property Inp8() As CheckState
        Get
            ' read sensor
            Dim b As CheckState = Inp(TInpRole.ScopeAthome)
            Return b
        End Get
    End Property


    ' MiveVia Input 9 - RainSensor
    Private ReadOnly Property Inp9() As CheckState
        Get
            ' read sensor
            Dim b As CheckState = Inp(TInpRole.RainSensor)
            Return b
        End Get
    End Property

    ' MiveVia Input 10 - CloudSensor
    Private ReadOnly Property Inp10() As CheckState
        Get
            ' read sensor
            Dim b As CheckState = Inp(TInpRole.CloudSensor)
            Return b
        End Get
    End Property

    ' MiveVia Input 11 - ObservatorySafe
    Private ReadOnly Property Inp11() As CheckState
        Get
            ' read sensor
            Dim b As CheckState = Inp(TInpRole.ObservatorySafe)
            Return b
        End Get
    End Property

    ' MiveVia Input 12 - PowerFailure
    Private ReadOnly Property Inp12() As CheckState
        Get
            ' read sensor
            Dim b As CheckState
            b = Inp(TInpRole.PowerFailure)
            Return b
        End Get
    End Property

    Private ReadOnly Property Inp13() As CheckState
        Get
            ' read sensor
            Dim b As CheckState = Inp(TInpRole.FreeInput)
            Return b
        End Get
    End Property

    ' MiveVia Input Output Relais
    Private ReadOnly Property Out1() As CheckState
        Get
            ' Out1 to Out18 each return one relay slot by fixed role. GetOutput dispatches to
            ' them.
            Return [Out](TOutRole.RotateCCW)
        End Get
    End Property
    Private ReadOnly Property Out2() As CheckState
        Get
            Return [Out](TOutRole.RotateCW)
        End Get
    End Property
    Private ReadOnly Property Out3() As CheckState
        Get
            Return [Out](TOutRole.Shutter_1_Open)
        End Get
    End Property
    Private ReadOnly Property Out4() As CheckState
        Get
            Return [Out](TOutRole.Shutter_1_Close)
        End Get
    End Property
    Private ReadOnly Property Out5() As CheckState
        Get
            Return [Out](TOutRole.TelescopeOnOff)
        End Get
    End Property
    Private ReadOnly Property Out6() As CheckState
        Get
            Return [Out](TOutRole.CCDOnOff)
        End Get
    End Property
    Private ReadOnly Property Out7() As CheckState
        Get
            Return [Out](TOutRole.LightOnOff)
        End Get
    End Property
    Private ReadOnly Property Out8() As CheckState
        Get
            Return [Out](TOutRole.FanOnOff)
        End Get
    End Property
    Private ReadOnly Property Out9() As CheckState
        Get
            Return [Out](TOutRole.Rel1)
        End Get
    End Property
    Private ReadOnly Property Out10() As CheckState
        Get
            Return [Out](TOutRole.Rel2)
        End Get
    End Property
    Private ReadOnly Property Out11() As CheckState
        Get
            Return [Out](TOutRole.Rel3)
        End Get
    End Property
    Private ReadOnly Property Out12() As CheckState
        Get
            Return [Out](TOutRole.Rel4)
        End Get
    End Property
    Private ReadOnly Property Out13() As CheckState
        Get
            Return [Out](TOutRole.Shutter_2_Open)
        End Get
    End Property
    Private ReadOnly Property Out14() As CheckState
        Get
            Return [Out](TOutRole.Shutter_2_Close)
        End Get
    End Property
    Private ReadOnly Property Out15() As CheckState
        Get
            Return [Out](TOutRole.Shift)
        End Get
    End Property
    Private ReadOnly Property Out16() As CheckState
        Get
            Return [Out](TOutRole.ScopeSync)
        End Get
    End Property
    Private ReadOnly Property Out17() As CheckState
        Get
            Return [Out](TOutRole.WindSync)
        End Get
    End Property

    Private ReadOnly Property Out18() As CheckState
        Get
            Return [Out](TOutRole.WeatherProtect)
        End Get
    End Property

    'USB Input Output Card
    Public ReadOnly Property FTDIDeviceName As String
        Get
            ' Reports the simulator's name once CardInit has set a card count, and the not-found
            ' text before that.
            If CardCounts > 0 Then
                Return "Simulator"
            Else
                Return "No FTDI Found"
            End If
        End Get
    End Property

    ' get input
    Public Property Inp(i As TInpRole) As CheckState
        Get
            ' CByte throws OverflowException for a role value above 255. Values 14 to 255 pass
            ' CByte but fall outside the 0 to 13 array.
            Return mInp(CByte(i))
        End Get
        Set(value As CheckState)
            mInp(CByte(i)) = value
        End Set
    End Property

    'get output
    Public Property Out(i As TOutRole) As CheckState
        Get
            ' The enumeration is used directly as the array index. Values outside 0 to 18 raise
            ' IndexOutOfRangeException.
            Return mOut(i)
        End Get
        Set(value As CheckState)
            mOut(i) = value
        End Set
    End Property

    ' get input name
    Public Property InputName(i As TInpRole) As String
        Get
            ' Writes land in the array shared with DefInputName, because of the field initialiser
            ' above.
            Return mInputName(CByte(i))
        End Get
        Set(value As String)
            mInputName(CByte(i)) = value
        End Set
    End Property

    ' get output name
    Public Property OutputName(i As TOutRole) As String
        Get
            ' Writes land in the array shared with DefOutputName.
            Return mOutputName(i)
        End Get
        Set(value As String)
            mOutputName(i) = value
        End Set
    End Property

    ' get input role
    Public Property InpRole(i As TInpRole) As TInpRole
        Get
            ' Index is the slot; the stored value is the role that slot plays.
            Return mInpRole(CInt(i))
        End Get
        Set(value As TInpRole)
            mInpRole(CInt(i)) = value
        End Set
    End Property

    ' get output role
    Public Property OutRole(i As TOutRole) As TOutRole
        Get
            Return mOutRole(i)
        End Get
        Set(value As TOutRole)
            mOutRole(i) = value
        End Set
    End Property

    Public ReadOnly Property CardName()
        Get
            ' Untyped ReadOnly property, so it returns Object holding a constant string.
            CardName = "NoCard"
        End Get
    End Property

    ''' <summary>
    ''' Reloads roles and names only. Unlike CardInit it leaves inputs, outputs and counters
    ''' untouched, so it can run while the simulation is active.
    ''' </summary>
    Public Sub SetInpOutRolesAndNamesFromDefSettings()
        GetInputRoleFromDefSettings()
        GetOutRoleFromDefSettings()
        GetOutputNamesFromDefSettings()
        GetInputNamesFromDefSettings()
    End Sub

    ' function to open card
    Public Function CardOpen()

        ' Initialisation happens once. Later calls only recompute the handler.
        If CardCounts = 0 Then CardInit()

        If CardCounts > 0 Then
            CardHandler = 1
        Else : CardHandler = 0
        End If

        ' Returns 1 when a card is counted, else 0, as an Object.
        Return CardHandler

    End Function

    ' close card
    Public Sub CardClose()

        ' check if card open
        If CardHandler > 0 Then

        End If ' CardHandler>0

    End Sub

    ' get card status
    Public ReadOnly Property CardStateTxt As String
        Get
            ' Two texts only: one while CardCounts is 0, the other for any other count.
            Select Case CardCounts
                Case 0 : Return "NoCard Card not found"
                Case Else : Return "NoCard is connected"
            End Select
        End Get
    End Property

    ' get ftdi ok
    Public ReadOnly Property CardExists As Boolean
        Get
            ' True once CardInit has run, through CardOpen or otherwise.
            If CardCounts > 0 Then Return True Else Return False
        End Get
    End Property

    ' get input name
    Public Property GetInputName(i As Byte) As String
        Get
            ' Byte index is cast to the role enumeration, so byte 5 addresses the same slot as
            ' role value 5.
            Return InputName(CType(i, TInpRole))
        End Get
        Set(value As String)
            InputName(CType(i, TInpRole)) = value
        End Set
    End Property

    ' get output name
    Public Property GetOutputName(i As Byte) As String
        Get
            Return OutputName(CType(i, TOutRole))
        End Get
        Set(value As String)
            OutputName(CType(i, TOutRole)) = value
        End Set
    End Property

    ''' <summary>
    ''' GetBytes of an Integer yields four bytes, so the BitArray holds 32 bits, bit 0 being the
    ''' lowest bit of the first byte. On a little-endian machine bit n is value bit n. Example:
    ''' value 5 gives Checked for bits 0 and 2 and Unchecked for bit 1. When BitNumber exceeds
    ''' Length no Return runs, and the function yields the default CheckState, Unchecked.
    ''' </summary>
    Public Shared Function getBit(value As Integer, BitNumber As Integer) As CheckState
        With New System.Collections.BitArray(System.BitConverter.GetBytes(value))
            If .Length >= BitNumber Then
                If .Item(BitNumber) = True Then
                    Return CheckState.Checked
                Else
                    Return CheckState.Unchecked
                End If
            End If
        End With
    End Function

    ' ftdi old status
    Public Property CardState_Old() As Int64
        Get
            ' The getter returns the constant -1. The setter stores into CardStateOld, which
            ' CardState_Current compares against.
            Return -1
        End Get
        Set(value As Int64)
            CardStateOld = value
        End Set
    End Property

    ' ftdi current status
    Public ReadOnly Property CardState_Current() As Int64
        Get
            ' Returns -1 without a card and 0 with one. The refresh block runs whenever
            ' CardStateOld differs from 0. CardStateOld starts at -1 and changes only through the
            ' CardState_Old setter, so until a caller writes 0 there, every read refreshes.
            CardState = -1

            If CardExists Then
                ' Leggo tutti gli stati gli input e Digital, Analog, Counter e PWM
                CardState = 0

                ' se lo stato attuale risulta diverso dallo stato precedente
                If (CardStateOld <> CardState) Then
                    Dim i As Integer
                    For i = 1 To 18
                        ' GetOutput maps each role to its own slot, so this loop writes each relay
                        ' back with its current value.
                        Out(CType(i, TOutRole)) = GetOutput(CType(i, TOutRole))
                    Next
                    For i = 1 To 13
                        ' Inputs pass through the role table. With every slot carrying its own
                        ' role the values stay unchanged. With remapped roles a slot copies
                        ' another slot's value. Slots are processed in ascending order, so a slot
                        ' rewritten earlier in the loop feeds later reads.
                        [Inp](CType(i, TInpRole)) = GetInput(CType(i, TInpRole))
                    Next
                End If

                ' aggiorno il valore dello stato precedente
                CardStateCurrent = CardState
            End If
            ' Also stored in CardState, which the next read resets to -1 before recomputing.
            Return CardState
        End Get
    End Property

#Region "Dome"

    ' DomeCommand 
    Public Property DomeCommand() As TDomeState
        Get
            ' Writing only stores the command. The next CardReadCounter call acts on it, driving
            ' the matching relay each tick or releasing both for DomeStop.
            Return Dome_Command
        End Get
        Set(value As TDomeState)
            Dome_Command = value
        End Set
    End Property

    ' DomeCommandOld 
    Public Property DomeCommandOld() As TDomeState
        Get
            ' Plain storage for callers to compare commands between polls. No code here reads it.
            Return Dome_Command_Old
        End Get
        Set(value As TDomeState)
            Dome_Command_Old = value
        End Set
    End Property

    ' DomeState
    Public ReadOnly Property DomeState() As TDomeState
        Get
            ' The three relay getters are mutually exclusive, and Stop is tested last. If both
            ' rotation relays are on, none of them matches, and the previously cached Dome_State
            ' is returned unchanged.
            If DomeRotateCCW = CheckState.Checked Then Dome_State = TDomeState.DomeRotateCCW
            If DomeRotateCW = CheckState.Checked Then Dome_State = TDomeState.DomeRotateCW
            If DomeStop = CheckState.Checked Then Dome_State = TDomeState.DomeStop
            ' ma qui non esegue lo stop ma lo legge semplicemente
            Return Dome_State
        End Get
    End Property

    ' DomeStateTxt
    Public ReadOnly Property DomeStateTxt() As String
        Get
            Dim state As String = ""
            ' Reads the cache, not the relays. A state not listed returns an empty string.
            Select Case Dome_State
                Case TDomeState.DomeStop : state = "Stop"
                Case TDomeState.DomeRotateCW : state = "Rotate CW"
                Case TDomeState.DomeRotateCCW : state = "Rotate CCW"
                Case TDomeState.DomeRotateTo : state = "Rotate To"
                Case TDomeState.DomeUnknown : state = "Card Error"
            End Select
            Return state
        End Get
    End Property

    ' DomeRotateCCW
    Public Property DomeRotateCCW() As CheckState
        Get
            ' dome state
            Dim state As CheckState = CheckState.Unchecked

            ' set state
            If Out(TOutRole.RotateCCW) = CheckState.Checked And Out(TOutRole.RotateCW) = CheckState.Unchecked Then state = CheckState.Checked
            ' return state
            Return state
        End Get
        ' set state
        Set(value As CheckState)
            ' set state
            setStateOutDigitalChannel(TOutRole.RotateCCW, value)
        End Set
    End Property

    ' DomeRotateCW
    Public Property DomeRotateCW() As CheckState
        Get
            ' dome state
            Dim state As CheckState = CheckState.Unchecked

            ' set state
            If Out(TOutRole.RotateCW) = CheckState.Checked And Out(TOutRole.RotateCCW) = CheckState.Unchecked Then state = CheckState.Checked
            ' return state
            Return state
        End Get
        Set(value As CheckState)
            ' set state
            setStateOutDigitalChannel((TOutRole.RotateCW), value)
        End Set
    End Property

    ''' <summary>
    ''' Reads Checked only while both rotation relays are off. The setter ignores the value it is
    ''' given: assigning Checked or Unchecked releases both relays alike.
    ''' </summary>
    Public Property DomeStop() As CheckState
        Get
            ' dome state
            Dim state As CheckState = CheckState.Unchecked

            ' set state
            If Out(TOutRole.RotateCCW) = CheckState.Unchecked And Out(TOutRole.RotateCW) = CheckState.Unchecked Then state = CheckState.Checked
            ' return state
            Return state
        End Get
        ' set state 
        Set(value As CheckState)
            ' set state
            setStateOutDigitalChannel(TOutRole.RotateCCW, CheckState.Unchecked)
            setStateOutDigitalChannel(TOutRole.RotateCW, CheckState.Unchecked)
        End Set
    End Property

    ' dome rotate
    Private RotateTo As Integer = 0
    ''' <summary>
    ''' Records the tick budget and the command, then switches relays. CInt throws OverflowException
    ''' for a DeltaAzCounter outside the Integer range. Any direction other than CCW or CW only
    ''' stores the command and leaves both relays as they are.
    ''' </summary>
    Public Sub DomeRotate(direction As TDomeState, DeltaAzCounter As Int64)
        ' set rotate to AzCounter
        RotateTo = CInt(DeltaAzCounter)
        ' dome command direction
        DomeCommand = direction
        ' rotate
        Select Case direction
            ' The opposite relay is released before the relay for the chosen direction is set.
            ' The direction getters report Checked only when the opposite relay is off.
            Case TDomeState.DomeRotateCCW : DomeRotateCW = CheckState.Unchecked : DomeRotateCCW = CheckState.Checked
            Case TDomeState.DomeRotateCW : DomeRotateCCW = CheckState.Unchecked : DomeRotateCW = CheckState.Checked
        End Select
    End Sub

#End Region
#Region "Shutter 1"
    ' dome command
    ' ShutterCommand
    Public Property ShutterCommand() As TShutterState
        Get
            ' Plain storage. Shutter relays are switched only through the Shutter_n_Open, Close
            ' and Stop properties.
            Return Shutter_Command
        End Get
        Set(value As TShutterState)
            Shutter_Command = value
        End Set
    End Property

    ' ShutterCommandOld
    Public Property ShutterCommandOld() As TShutterState
        Get
            Return Shutter_Command_Old
        End Get
        Set(value As TShutterState)
            Shutter_Command_Old = value
        End Set
    End Property

    ' ShutterState

    Dim m_Shutter_Move_Counter_1 = 0
    ''' <summary>
    ''' Reading this getter advances the simulated shutter. Every read while a shutter 1 relay is
    ''' driven counts one move tick. After more than 10000 such reads, the matching end sensor is
    ''' raised and both relays are released. Later tests override earlier ones, so a driven relay
    ''' outranks an end sensor, and an end sensor outranks the stop state. With both relays on and
    ''' no sensor set, no test matches and ShutterUnknown is returned.
    ''' </summary>
    Public ReadOnly Property Shutter_1_State() As TShutterState
        Get
            Dim state As TShutterState = TShutterState.ShutterUnknown

            ' Io valuto prima della lettura reale 
            ' l'ordine utilizzato in questa parte è il modo meno pericoloso
            ' in quanto in caso di più sensori contemporaneamente attivi 
            'Ha la Priotità Assoluta il sensore di stato stop
            If Shutter_1_Stop() <> CheckState.Unchecked Then state = TShutterState.ShutterStop
            If Inp(TInpRole.Shutter_1_Open) <> CheckState.Unchecked Then state = TShutterState.ShutterIsOpen
            ' When both end sensors are set, this later test wins and the state is ShutterIsClose.
            If Inp(TInpRole.Shutter_1_Close) <> CheckState.Unchecked Then state = TShutterState.ShutterIsClose

            ' i sensori qui simulati non ci sono quindi assumo che 
            ' se in fase di Closing oppure Opening voglio deviare
            ' la lettura sull'essere effettivamente aperto oppure chiuso 

            If Shutter_1_Close() <> CheckState.Unchecked Then state = TShutterState.ShutterIsClosing
            ' Only one of the two relay getters can be Checked at a time, so at most one of these
            ' two tests applies.
            If Shutter_1_Open() <> CheckState.Unchecked Then state = TShutterState.ShutterIsOpening

            ' Travel is simulated by counting reads: each read while moving adds one tick and
            ' clears both end sensors, so the old end position stops showing as soon as movement
            ' starts.
            If Shutter_1_Open() = CheckState.Checked Or Shutter_1_Close() = CheckState.Checked Then
                m_Shutter_Move_Counter_1 = m_Shutter_Move_Counter_1 + 1

                Inp(TInpRole.Shutter_1_Open) = CheckState.Unchecked
                Inp(TInpRole.Shutter_1_Close) = CheckState.Unchecked

                ' returned "Shutter Stop"
                If m_Shutter_Move_Counter_1 > 10000 Then
                    ' qui simulo che sono apertoo chiuso a singhiozzo!!
                    If Shutter_1_Close() = CheckState.Checked Then Inp(TInpRole.Shutter_1_Close) = CheckState.Checked
                    ' Example: the 10001st read after Shutter_1_Open = Checked raises the open
                    ' sensor and releases both relays. That read still returns ShutterIsOpening,
                    ' because state was fixed above; the next read sees the stop and the sensor
                    ' and returns ShutterIsOpen. The move counter is not reset by the stop, so it
                    ' stays above the limit until the next Open or Close assignment zeroes it.
                    If Shutter_1_Open() = CheckState.Checked Then Inp(TInpRole.Shutter_1_Open) = CheckState.Checked
                    Shutter_1_Stop = CheckState.Checked

                End If

            End If


            ' The returned value reflects relays and sensors as they were before the side effects
            ' of this same read.
            Return state
        End Get
    End Property


    ' ShutterStateTxt qui leggo e passo lo stato
    Public ReadOnly Property Shutter_1_StateTxt() As String
        Get
            ' Calls Shutter_1_State, so reading this text also counts as a move tick while the
            ' shutter is driven.
            Dim state As String = "Shutter Error"
            Select Case Shutter_1_State
                Case TShutterState.ShutterIsOpen : state = "Open"
                Case TShutterState.ShutterIsClose : state = "Close"
                Case TShutterState.ShutterStop : state = "Stopped"
                Case TShutterState.ShutterIsClosing : state = "Closing Now"
                Case TShutterState.ShutterIsOpening : state = "Opening Now"
                Case TShutterState.ShutterUnknown : state = "Shutter Error"
            End Select
            Return state
        End Get
    End Property

    ''' <summary>
    ''' The getter reads Checked only when the open relay is on and the close relay off. The setter
    ''' writes value to the open relay, then always releases the close relay and zeroes the move
    ''' counter. Assigning Unchecked therefore leaves both relays off and restarts the tick count.
    ''' </summary>
    Public Property Shutter_1_Open() As CheckState
        Get
            ' dome state
            Dim state As CheckState = CheckState.Unchecked

            ' set state
            If Out(TOutRole.Shutter_1_Open) = CheckState.Checked And Out(TOutRole.Shutter_1_Close) = CheckState.Unchecked Then state = CheckState.Checked
            ' return state
            Return state
        End Get
        Set(value As CheckState)
            ' set 
            setStateOutDigitalChannel(TOutRole.Shutter_1_Open, value)
            setStateOutDigitalChannel(TOutRole.Shutter_1_Close, CheckState.Unchecked)
            ' Zeroing here restarts the full 10000-read travel for every new command, including a
            ' reversal partway through.
            m_Shutter_Move_Counter_1 = 0

        End Set
    End Property

    ' Property Dome Shutter Close
    Public Property Shutter_1_Close() As CheckState
        Get
            ' dome state
            Dim state As CheckState = CheckState.Unchecked
            ' set state
            If Out(TOutRole.Shutter_1_Close) = CheckState.Checked And Out(TOutRole.Shutter_1_Open) = CheckState.Unchecked Then state = CheckState.Checked
            ' return state
            Return state
        End Get
        Set(value As CheckState)
            ' set state
            setStateOutDigitalChannel(TOutRole.Shutter_1_Close, value)
            ' Mirror of the open setter: the opposite relay is released after the close relay is
            ' written.
            setStateOutDigitalChannel(TOutRole.Shutter_1_Open, CheckState.Unchecked)

            ' Restarts the simulated travel, just as the open setter does.
            m_Shutter_Move_Counter_1 = 0

        End Set
    End Property

    ' Property Dome Shutter Stop
    Public Property Shutter_1_Stop() As CheckState
        Get
            ' dome state
            Dim state As CheckState = CheckState.Unchecked

            ' set state
            If Out(TOutRole.Shutter_1_Open) = CheckState.Unchecked And Out(TOutRole.Shutter_1_Close) = CheckState.Unchecked Then state = CheckState.Checked
            ' return state
            Return state
        End Get
        Set(value As CheckState)
            ' set state
            setStateOutDigitalChannel(TOutRole.Shutter_1_Close, CheckState.Unchecked)
            ' Ignores the assigned value and releases both relays. The move counter is left as it
            ' is.
            setStateOutDigitalChannel(TOutRole.Shutter_1_Open, CheckState.Unchecked)

        End Set
    End Property
#End Region

#Region "Shutter 2"
    ' Dome Shutter Shutter 2 Open
    Public Property Shutter_2_Open() As CheckState
        Get
            ' dome state
            Dim state As CheckState = CheckState.Unchecked

            ' set state
            If (Out(TOutRole.Shutter_2_Open) = CheckState.Checked) And (Out(TOutRole.Shutter_2_Close) = CheckState.Unchecked) Then
                ' Same exclusivity rule as shutter 1: with both shutter 2 relays on this reads
                ' Unchecked.
                state = CheckState.Checked
            End If
            ' return state
            Return state
        End Get
        Set(value As CheckState)
            setStateOutDigitalChannel(TOutRole.Shutter_2_Open, value)
            setStateOutDigitalChannel(TOutRole.Shutter_2_Close, CheckState.Unchecked)


            ' The field is declared further down; field order inside a class does not matter to
            ' VB.
            m_Shutter_Move_Counter_2 = 0

        End Set
    End Property

    ' Property Dome Shutter 2 Close
    Public Property Shutter_2_Close() As CheckState
        Get
            ' dome state
            Dim state As CheckState = CheckState.Unchecked
            ' set state
            If Out(TOutRole.Shutter_2_Close) = CheckState.Checked And Out(TOutRole.Shutter_2_Open) = CheckState.Unchecked Then state = CheckState.Checked
            ' return state
            Return state
        End Get
        Set(value As CheckState)
            ' set state
            setStateOutDigitalChannel(TOutRole.Shutter_2_Close, value)
            setStateOutDigitalChannel(TOutRole.Shutter_2_Open, CheckState.Unchecked)
            ' Restarts the shorter shutter 2 travel count on each close command.
            m_Shutter_Move_Counter_2 = 0

        End Set
    End Property

    ' Property Dome Shutter Stop
    Public Property Shutter_2_Stop() As CheckState
        Get
            ' dome state
            Dim state As CheckState = CheckState.Unchecked

            ' set state
            If Out(TOutRole.Shutter_2_Open) = CheckState.Unchecked And Out(TOutRole.Shutter_2_Close) = CheckState.Unchecked Then state = CheckState.Checked
            ' return state
            Return state
        End Get
        Set(value As CheckState)
            ' set state
            setStateOutDigitalChannel(TOutRole.Shutter_2_Close, CheckState.Unchecked)
            setStateOutDigitalChannel(TOutRole.Shutter_2_Open, CheckState.Unchecked)

        End Set
    End Property

    ' ShutterState
    Dim m_Shutter_Move_Counter_2 = 0
    ''' <summary>
    ''' Same logic as Shutter_1_State applied to the shutter 2 relays and sensors, except that
    ''' travel ends after more than 1000 reads instead of 10000, so shutter 2 finishes ten times
    ''' sooner in polls.
    ''' </summary>
    Public ReadOnly Property Shutter_2_State() As TShutterState
        Get
            Dim state As TShutterState = TShutterState.ShutterUnknown

            ' Io valuto prima della lettura reale 
            ' l'ordine utilizzato in questa parte è il modo meno pericoloso
            ' in quanto in caso di più sensori contemporaneamente attivi 
            'Ha la Priotità Assoluta il sensore di stato stop
            If Shutter_2_Stop() <> CheckState.Unchecked Then state = TShutterState.ShutterStop
            If Inp(TInpRole.Shutter_2_Open) <> CheckState.Unchecked Then state = TShutterState.ShutterIsOpen
            If Inp(TInpRole.Shutter_2_Close) <> CheckState.Unchecked Then state = TShutterState.ShutterIsClose

            ' i sensori qui simulati non ci sono quindi assumo che 
            ' se in fase di Closing oppure Opening voglio deviare
            ' la lettura sull'essere effettivamente aperto oppure chiuso 

            If Shutter_2_Close() <> CheckState.Unchecked Then state = TShutterState.ShutterIsClosing
            If Shutter_2_Open() <> CheckState.Unchecked Then state = TShutterState.ShutterIsOpening

            If Shutter_2_Open() = CheckState.Checked Or Shutter_2_Close() = CheckState.Checked Then

                m_Shutter_Move_Counter_2 = m_Shutter_Move_Counter_2 + 1

                Inp(TInpRole.Shutter_2_Open) = CheckState.Unchecked
                Inp(TInpRole.Shutter_2_Close) = CheckState.Unchecked

                ' returned "Shutter Stop"
                If m_Shutter_Move_Counter_2 > 1000 Then
                    ' qui simulo che sono apertoo chiuso a singhiozzo!!
                    If Shutter_2_Close() = CheckState.Checked Then Inp(TInpRole.Shutter_2_Close) = CheckState.Checked
                    If Shutter_2_Open() = CheckState.Checked Then Inp(TInpRole.Shutter_2_Open) = CheckState.Checked
                    ' Releases both shutter 2 relays. The counter stays above 1000 until the next
                    ' open or close assignment resets it.
                    Shutter_2_Stop = CheckState.Checked

                End If

            End If


            Return state
        End Get
    End Property

#End Region
#Region "Telescope Led CCD Fan"
    ' Property Telescope On Of
    Public Property TelescopeOnOff() As CheckState
        Get
            ' dome state
            Dim state As CheckState = CheckState.Unchecked

            ' set state
            If Out(TOutRole.TelescopeOnOff) = CheckState.Checked Then state = CheckState.Checked
            ' return state
            Return state
        End Get
        Set(value As CheckState)
            ' set state
            setStateOutDigitalChannel(TOutRole.TelescopeOnOff, value)

        End Set
    End Property

    ' Property Ccd On Of
    Public Property CCDOnOff() As CheckState
        Get
            ' dome state
            Dim state As CheckState = CheckState.Unchecked

            ' set state
            If Out(TOutRole.CCDOnOff) = CheckState.Checked Then state = CheckState.Checked
            ' return state
            Return state
        End Get
        Set(value As CheckState)
            ' The on/off properties in this and the following regions share one pattern. The
            ' getter reports Checked only when the slot is Checked, so Indeterminate reads as
            ' Unchecked. The setter passes the value to setStateOutDigitalChannel, which writes
            ' only when the slot changes.
            setStateOutDigitalChannel(TOutRole.CCDOnOff, value)

        End Set
    End Property

    ' Property Telescope Led On Of
    Public Property LightOnOff() As CheckState
        Get
            ' dome state
            Dim state As CheckState = CheckState.Unchecked

            ' set state
            If Out(TOutRole.LightOnOff) = CheckState.Checked Then state = CheckState.Checked
            ' return state
            Return state
        End Get
        Set(value As CheckState)
            ' Switches its own slot only. No rotation or shutter logic depends on it.
            setStateOutDigitalChannel(TOutRole.LightOnOff, value)

        End Set
    End Property

    ' Dome Fan On Off
    Public Property FanOnOff() As CheckState
        Get
            ' dome state
            Dim state As CheckState = CheckState.Unchecked

            ' set state
            If Out(TOutRole.FanOnOff) = CheckState.Checked Then state = CheckState.Checked
            ' return state
            Return state
        End Get
        Set(value As CheckState)
            ' set state
            setStateOutDigitalChannel(TOutRole.FanOnOff, value)

        End Set
    End Property
#End Region

#Region "Relais"
    ' Dome Relais 
    Public Property REL1_OnOff() As CheckState
        Get
            ' dome state
            Dim state As CheckState = CheckState.Unchecked

            ' set state
            If Out(TOutRole.Rel1) = CheckState.Checked Then state = CheckState.Checked
            ' return state
            Return state
        End Get
        Set(value As CheckState)
            ' set state
            setStateOutDigitalChannel(TOutRole.Rel1, value)

        End Set
    End Property

    ''' <summary>
    ''' Each REL property addresses the slot named by its fixed role. The OutRole table loaded from
    ''' settings is not consulted.
    ''' </summary>
    Public Property REL2_OnOff() As CheckState
        Get
            ' dome state
            Dim state As CheckState = CheckState.Unchecked

            ' set state
            If Out(TOutRole.Rel2) = CheckState.Checked Then state = CheckState.Checked
            ' return state
            Return state
        End Get
        Set(value As CheckState)
            ' set state
            setStateOutDigitalChannel(TOutRole.Rel2, value)

        End Set
    End Property

    ''' <summary>
    ''' Independent of the other relays; switching it leaves every other slot untouched.
    ''' </summary>
    Public Property REL3_OnOff() As CheckState
        Get
            ' dome state
            Dim state As CheckState = CheckState.Unchecked

            ' set state
            If Out(TOutRole.Rel3) = CheckState.Checked Then state = CheckState.Checked
            ' return state
            Return state
        End Get
        Set(value As CheckState)
            ' set state
            setStateOutDigitalChannel(TOutRole.Rel3, value)

        End Set
    End Property

    ''' <summary>
    ''' Getter and setter follow the same pattern as REL1 to REL3.
    ''' </summary>
    Public Property REL4_OnOff() As CheckState
        Get
            ' dome state
            Dim state As CheckState = CheckState.Unchecked

            ' set state
            If Out(TOutRole.Rel4) = CheckState.Checked Then state = CheckState.Checked
            ' return state
            Return state
        End Get
        Set(value As CheckState)
            ' set state
            setStateOutDigitalChannel(TOutRole.Rel4, value)

        End Set
    End Property
#End Region

#Region "Shift - Scope Sync"

    ' Dome Relais 
    Public Property Shift() As CheckState
        Get
            ' dome state
            Dim state As CheckState = CheckState.Unchecked

            ' set state
            If Out(TOutRole.Shift) = CheckState.Checked Then state = CheckState.Checked
            ' return state
            Return state
        End Get
        Set(value As CheckState)
            ' set state
            setStateOutDigitalChannel(TOutRole.Shift, value)

        End Set
    End Property


    ' Dome Relais 
    Public Property ScopeSync() As CheckState
        Get
            ' dome state
            Dim state As CheckState = CheckState.Unchecked

            ' set state
            If Out(TOutRole.ScopeSync) = CheckState.Checked Then state = CheckState.Checked
            ' return state
            Return state
        End Get
        Set(value As CheckState)
            ' set state
            setStateOutDigitalChannel(TOutRole.ScopeSync, value)

        End Set
    End Property

    ''' <summary>
    ''' Sets its output slot like Shift and ScopeSync.
    ''' </summary>
    Public Property WindSync() As CheckState
        Get
            ' dome state
            Dim state As CheckState = CheckState.Unchecked

            ' set state
            If Out(TOutRole.WindSync) = CheckState.Checked Then state = CheckState.Checked
            ' return state
            Return state
        End Get
        Set(value As CheckState)
            ' set state
            setStateOutDigitalChannel(TOutRole.WindSync, value)

        End Set
    End Property

#End Region

    ' ftdi set debounce time
#Region "protected methods to set debounce time counter"
    Public Sub CardSetDebounceTime_Counter(ByVal DebounceTime As Integer)

    End Sub
#End Region

#Region "protected methods to set debounce time sensor"
    Public Sub CardSetDebounceTime_Sensors(ByVal DebounceTime As Integer)

    End Sub
#End Region

#Region "protected methods for clear all digital channel"
    Public Sub CardClearAllDigital()

    End Sub
#End Region

#Region "Protected methods for digital out channel"
    Public Sub CardSetDigitalChannel(ByVal Channel As TOutRole)
        ' Writes the slot directly, without the change test that setStateOutDigitalChannel
        ' applies.
        Out(Channel) = CheckState.Checked
    End Sub
    ' ftdi clear digital channell
    Public Sub CardClearDigitalChannel(ByVal Channel As TOutRole)
        ' Clears the slot directly, whatever its previous value.
        Out(Channel) = CheckState.Unchecked
    End Sub
#End Region


#Region "set out digit channel state"
    ' set state out digit chanell state
    Public Sub setStateOutDigitalChannel(ByVal Channel As TOutRole, state As CheckState)

        ' se lo stato attuale risulta diverso dallo stato precedente setto il pin
        If Out(Channel) <> state Then
            ' aggiorno il Relais
            Out(Channel) = state

            ' Reached only when the slot changed. Checked and Unchecked then go through the set
            ' and clear helpers, which write the same value again. Indeterminate has already been
            ' stored above and falls into Case Else.
            Select Case state
                ' set bit adjuster high
                Case CheckState.Checked
                    ' SetDigitalChannel
                    CardSetDigitalChannel(Channel)
                    ' set bit adjuster low
                Case CheckState.Unchecked
                    ' Clear digital channel
                    CardClearDigitalChannel(Channel)
                Case Else
            End Select

        End If

    End Sub
#End Region

    ' az counter
    Dim Counter As Integer = 0
    ''' <summary>
    ''' CounterNr is not used. Only the azimuth counters are zeroed; m_CardRotateCounter and
    ''' RotateTo keep their values, and AtHome updates only on the next CardReadCounter call with an
    ''' active command.
    ''' </summary>
    Public Sub CardResetCounter(ByVal CounterNr As Int32)

        Counter = 0
        m_CounterAz = 0
    End Sub

    Dim m_CounterAz As Int64 = 0
    ''' <summary>
    ''' Mirrors Counter as of the last CardReadCounter or CardResetCounter call. Reading it does not
    ''' advance the simulation.
    ''' </summary>
    Public ReadOnly Property CounterAz() As Int64
        Get
            Return m_CounterAz
        End Get
    End Property
    ' AzCounter
    Public Function CardReadCounter(ByVal CounterNr As Int32, ByVal direction As TDomeState) As Int32

        ' One call is one encoder tick. AzCounter captures the absolute count before this tick;
        ' the home check further down uses that earlier value. With no active dome command the
        ' function only returns Counter and copies it to m_CounterAz, leaving relays and AtHome
        ' untouched.
        Dim AzCounter As Integer = Math.Abs(Counter)

        CardReadCounter = Counter


        m_CounterAz = Counter

        If Dome_Command <> TDomeState.DomeStop Then
            ' Only these actions spend the RotateTo budget. For any other action, such as a plain
            ' rotation, the dome keeps turning until the command is changed or a rotation counter
            ' limit is reached.
            If (myDome.DomeAction = TAction.DomeGoToAzPosition Or myDome.DomeAction = TAction.DomeDerotate Or myDome.DomeAction = TAction.DomeSyncWithScope Or myDome.DomeAction = TAction.DomeTrackSky Or myDome.DomeAction = TAction.DomeSyncWithWind) And Not (myDome.DomeAction = TAction.DomeCalibrate) Then
                ' Example: DomeRotate(DomeRotateCW, 3) sets RotateTo to 3. Calls one to three
                ' bring it to 2, 1 and 0 and each moves the counter one tick. Call four brings it
                ' to -1, which stops the dome before any step, so the dome moves three ticks in
                ' all.
                RotateTo = RotateTo - 1
                If RotateTo < 0 Then
                    Dome_Command = TDomeState.DomeStop
                    DomeRotateCCW = CheckState.Unchecked
                    DomeRotateCW = CheckState.Unchecked
                    RotateTo = -1
                End If
            End If

            If Dome_Command = TDomeState.DomeRotateCCW Then
                ' Bounded by the net rotation count rather than the azimuth, so the number of
                ' turns in one direction is limited even though the azimuth wraps.
                If (m_CardRotateCounter < My.Settings.Def_DomeAzCounter_Max) Then
                    Counter = Counter + 1
                    m_CardRotateCounter = m_CardRotateCounter + 1

                    ' Wraps the azimuth at one full turn. Example: with 400 ticks per turn,
                    ' Counter 399 becomes 400 and is reset to 400 - 400 = 0.
                    If Counter >= My.Settings.Def_DomeAzCounterFor360 Then
                        Counter = My.Settings.Def_DomeAzCounterFor360 - Counter
                    End If

                    ' In fase di rotazione Il Relain Rotate CCW è Attivo
                    DomeRotateCCW = CheckState.Checked
                Else
                    ' At the CCW limit the command is cleared and both relays are released, so
                    ' later calls skip the whole block.
                    Dome_Command = TDomeState.DomeStop
                    DomeRotateCCW = CheckState.Unchecked
                    DomeRotateCW = CheckState.Unchecked

                End If

            End If

            If Dome_Command = TDomeState.DomeRotateCW Then

                ' The CW branch has no wrap, so Counter can go below zero. The absolute value
                ' taken below turns that into a positive position.
                If (m_CardRotateCounter > My.Settings.Def_DomeAzCounter_Min) Then
                    Counter = Counter - 1
                    m_CardRotateCounter = m_CardRotateCounter - 1

                    ' In fase di rotazione Il Relain Rotate CW è Attivo
                    DomeRotateCW = CheckState.Checked
                Else
                    Dome_Command = TDomeState.DomeStop
                    DomeRotateCCW = CheckState.Unchecked
                    DomeRotateCW = CheckState.Unchecked

                End If

            End If

            ' se non settato legge lo stato attuale
            If Dome_Command = TDomeState.DomeStop Then
                ' Releases the relays whenever any branch above switched the command to DomeStop
                ' during this call.
                DomeRotateCW = CheckState.Unchecked
                DomeRotateCCW = CheckState.Unchecked
            End If
            ' Calibration adds one extra tick per call while a command is active: with CCW the
            ' counter moves two per call, and with CW the decrement and this increment cancel out.
            If (myDome.DomeAction = TAction.DomeCalibrate) Then
                Counter = Counter + 1
            End If


            ' Uses AzCounter from the start of the call, the position before this tick. The
            ' command and relays are not changed here; only the counter and the dome action are
            ' reset.
            If (myDome.DomeAction = TAction.DomeGoToHomePosition And AzCounter = 0) Then
                Counter = 0
                myDome.DomeAction = TAction.DomeStop
            End If

            ' Calcola la Posizione Azimut 
            ' basata sullìUltimo giro di dome Iniziato
            AzCounter = Math.Abs(Counter)

            ' Ottiene Il Numero Di Giri eseguiti
            ' Dall'Ultimo Stato di From Dome Calibration Batch Command

            Dim CirclesCount As Integer = System.Math.Abs(System.Math.Round(AzCounter / My.Settings.Def_DomeAzCounterFor360, 0))

            ' Se Il Numero di azcounter eccede Il Tick Number Corrispondente A un Giro Completo 
            ' Lo Sottrae in modo da avere la Posizione compresa tra 0 - 359
            If AzCounter >= My.Settings.Def_DomeAzCounterFor360 Then
                ' Example: 400 ticks per turn and Counter -900 give AzCounter 900. 900 / 400 =
                ' 2.25, which rounds to 2, so the position is 900 - 800 = 100. Math.Round rounds
                ' halves to even: 1000 / 400 = 2.5 rounds to 2, giving 200.
                AzCounter = AzCounter - (CirclesCount * My.Settings.Def_DomeAzCounterFor360)

            End If

            ' Attiva Flag di Home Position della Dome

            If AzCounter = 0 Then
                ' Example: Counter 800 with 400 ticks per turn reduces to 0 and raises AtHome. Any
                ' other position clears it.
                Inp(TInpRole.AtHome) = CheckState.Checked
            Else
                Inp(TInpRole.AtHome) = CheckState.Unchecked
            End If

            ' Returns the updated count, unlike the early assignment above, which still holds the
            ' count from before this tick.
            CardReadCounter = Counter
            m_CounterAz = Counter

        End If ' If Dome_Command <> TDomeState.DomeStop Then

    End Function

    ' onoff card
    Private mOnOfAllState As CheckState = CheckState.Unchecked
    Public Property OnOffAllState As CheckState
        Get
            ' Plain storage; it does not switch any relay.
            Return mOnOfAllState
        End Get
        Set(value As CheckState)
            mOnOfAllState = value
        End Set
    End Property

    ''' <summary>
    ''' Held as Object so callers may store a number or another value. ErrorNumStr and ErrorInfo
    ''' both read it.
    ''' </summary>
    Dim ErrorNum As Object = 0
    ' on off communication devices
    Public Property ErrorNumber As Object
        Get
            Return ErrorNum
        End Get
        Set(value As Object)
            ErrorNum = value
        End Set
    End Property

    Public ReadOnly Property ErrorNumStr As String
        Get
            ' CStr converts the stored value; a value that cannot convert to text raises
            ' InvalidCastException.
            Return CStr(ErrorNum)
        End Get
    End Property


    ' on off communication device
    Public ReadOnly Property ErrorInfo As Object
        Get
            ' Passes the stored error value to MyError.Error2Txt and returns its result unchanged.
            Return MyError.Error2Txt(ErrorNum)
        End Get
    End Property

    Public ReadOnly Property CardVersionFirmware As String
        Get
            ' The Double 1.0 converts to the String "1" on return.
            Return 1.0
        End Get
    End Property

    Public ReadOnly Property CardVersionDll As String
        Get
            ' Concatenates fixed text with myDome.getVersionNumber.
            Return "NoCard - MiveVia Simulator Card Dll: " + myDome.getVersionNumber
        End Get
    End Property


    Public Sub RestartUSBPort()

    End Sub

    ' ShutterPowerOnlyAtHome
    Dim m_Shutter_Power_OnlyAtHomePosition As Boolean

    ''' <summary>
    ''' Exposed as Object but stored as Boolean. CType accepts Boolean values and strings such as
    ''' "True", and throws InvalidCastException for values that cannot convert.
    ''' </summary>
    Public Property Shutter_Power_OnlyAtHomePosition As Object
        Get
            Return m_Shutter_Power_OnlyAtHomePosition
        End Get
        Set(value As Object)
            m_Shutter_Power_OnlyAtHomePosition = CType(value, System.Boolean)

        End Set
    End Property

    Dim mSavePosition As Boolean = True

    ''' <summary>
    ''' The setter maps any True to True and anything else to False. Nothing here acts on the flag.
    ''' </summary>
    Public Property SavePosition As Boolean
        Get
            Return mSavePosition
        End Get
        Set(value As Boolean)
            ' Protocol qued, getting and setting the save position option value 
            If value = True Then
                mSavePosition = True
            Else : mSavePosition = False
            End If
        End Set

    End Property

    ' I need to know how many turn was donne in CW and CCW 

    ' M_CardRotateCounter add for one in ccw and deleted in CW
    Dim m_CardRotateCounter As Int64 = 0

    ''' <summary>
    ''' Same value as CardRotateCounter_Get: the net count of rotation ticks, plus one per CCW tick
    ''' and minus one per CW tick, bounded by the min and max settings.
    ''' </summary>
    Public ReadOnly Property CardRotateCounter_Read As Int64
        Get
            Return m_CardRotateCounter
        End Get
    End Property

    Public ReadOnly Property CardRotateCounter_Get As Int64
        Get
            Return m_CardRotateCounter
        End Get
    End Property

    ''' <summary>
    ''' Unlike CardResetCounter, this clears the net rotation count and writes it back into the
    ''' setting that CardInit loads.
    ''' </summary>
    Public Sub CardRotateCounter_Reset()
        m_CardRotateCounter = 0
        My.Settings.Def_Dome_Counter_Rotate = m_CardRotateCounter  ' Save the reset
    End Sub

    ' Power ON/OFF
    Dim m_PowerState = True
    ''' <summary>
    ''' Plain storage that starts as True; relays are not touched when it changes.
    ''' </summary>
    Public Property PowerOnOff() As Boolean
        Get
            Return m_PowerState

        End Get
        Set(value As Boolean)
            m_PowerState = value
        End Set
    End Property

    ' Find Home
    Public Sub FindHome()

    End Sub

    ''' <summary>
    ''' Starts at 0 and is filled only by the setter, so the getter returns 0 until the setter has
    ''' run.
    ''' </summary>
    Dim m_AutoClose_Events As Int64

    ' Automatic Close Events
    Public Property Shutter_AutoClose_Events As Integer
        Get
            ' Each bit only switches its setting on; a clear bit leaves the setting unchanged. The
            ' getter returns the stored mask.
            Dim Number As Int64
            ' Number is Int64 but getBit takes Integer, so it is narrowed on the call. The mask
            ' uses bits 0 to 6, well inside that range.
            Number = m_AutoClose_Events

            If getBit(Number, 0) = CheckState.Checked Then
                My.Settings.Def_Use_Card_Rain_Sensor = True
            End If

            If getBit(Number, 1) = CheckState.Checked Then
                My.Settings.Def_Use_Card_Cloud_Sensor = True
            End If

            If getBit(Number, 2) = CheckState.Checked Then
                My.Settings.Def_Use_Card_NoPower_Sensor = True
            End If

            If getBit(Number, 3) = CheckState.Checked Then
                My.Settings.Def_Use_Low_Shutter_Battery_Treshold = True
            End If

            If getBit(Number, 4) = CheckState.Checked Then
                My.Settings.Def_Use_Card_PCLink_Sensor = True
            End If


            If getBit(Number, 5) = CheckState.Checked Then
                My.Settings.Def_Use_Card_FreeInput_Sensor = True
            End If

            If getBit(Number, 6) = CheckState.Checked Then
                My.Settings.Def_Use_Low_Dome_Battery_Treshold = True
            End If

            ' CInt narrows the stored Int64; values from the setter are at most 127.
            Return CInt(m_AutoClose_Events)
        End Get
        Set(value As Integer)
            ' The assigned value is ignored; the mask is rebuilt from the seven settings. Example:
            ' rain sensor, no-power sensor and low dome battery enabled give 1 + 4 + 64 = 69.
            Dim Number As Integer = 0

            If My.Settings.Def_Use_Card_Rain_Sensor = True Then
                Number = Number + 1
            End If

            If My.Settings.Def_Use_Card_Cloud_Sensor = True Then
                Number = Number + 2
            End If

            If My.Settings.Def_Use_Card_NoPower_Sensor = True Then
                Number = Number + 4
            End If

            If My.Settings.Def_Use_Low_Shutter_Battery_Treshold = True Then
                Number = Number + 8
            End If

            If My.Settings.Def_Use_Card_PCLink_Sensor = True Then
                Number = Number + 16
            End If

            If My.Settings.Def_Use_Card_FreeInput_Sensor = True Then
                Number = Number + 32
            End If

            If My.Settings.Def_Use_Low_Dome_Battery_Treshold = True Then
                Number = Number + 64
            End If

            ' Stored for the getter, which sets the settings for each bit and returns this mask.
            m_AutoClose_Events = Number
        End Set
    End Property

    Public ReadOnly Property Multimeter_LinkStrength As Object
        Get
            ' Randomize reseeds from the system timer on every read. CInt rounds Rnd() * 100 to a
            ' whole number from 0 to 100.
            Randomize()
            Dim number As Integer
            number = CInt(Rnd() * 100)
            Return number
        End Get
    End Property

    Public ReadOnly Property Multimeter_Temperature_In As Object
        Get
            Randomize()
            Dim number As Integer
            number = CInt(Rnd() * 100)
            Return number
        End Get
    End Property

    Public ReadOnly Property Multimeter_Temperature_Out As Object
        Get
            Randomize()
            Dim number As Integer
            number = CInt(Rnd() * 100)
            Return number
        End Get
    End Property

    Public ReadOnly Property Multimeter_Temperature_HumiditySensor As Object
        Get
            Randomize()
            Dim number As Integer
            number = CInt(Rnd() * 100)
            Return number
        End Get
    End Property

    Public ReadOnly Property Multimeter_Humidity As Object
        Get ' read 
            Randomize()
            Dim number As Integer
            number = CInt(Rnd() * 100)
            Return number
        End Get ' set
    End Property

    Public ReadOnly Property Multimeter_Preassure As Object
        Get
            Randomize()
            Dim number As Integer
            ' Scaled by 1000, so the reading is a whole number from 0 to 1000.
            number = CInt(Rnd() * 1000)
            Return number
        End Get
    End Property

    Public ReadOnly Property Multimeter_PowerSource12V_Internal_Main As Object
        Get
            Randomize()
            Dim Value As Double
            ' Rnd is below 1, so the voltage is a Double from 0 up to but not reaching 15, not
            ' rounded.
            Value = Rnd() * 15
            Return Value
        End Get
    End Property


    Public ReadOnly Property Multimeter_PowerSource12V_Internal_Shutter As Object
        Get
            Randomize()
            Dim Value As Double
            Value = Rnd() * 15
            Return Value
        End Get
    End Property

    Public ReadOnly Property Multimeter_PowerSource12V_Battery_Main As Object
        Get
            Randomize()
            Dim Value As Double
            Value = Rnd() * 15.0
            Return Value
        End Get
    End Property

    Public ReadOnly Property Multimeter_PowerSource12V_Battery_Shutter As Object
        Get
            Randomize()
            Dim Value As Double
            Value = Rnd() * 15.0
            Return Value
        End Get
    End Property

    Dim m_PowerFailure = CheckState.Unchecked

    Public ReadOnly Property Input_PowerFailure As CheckState
        Get
            Randomize()
            Dim number As Integer
            number = CInt(Rnd() * 100)
            ' CInt rounds halves to even, so values from 89.5 upward become 90 or more. About one
            ' read in ten reports a power failure, and the last result is kept in m_PowerFailure.
            If number < 90 Then
                m_PowerFailure = CheckState.Unchecked
            Else : m_PowerFailure = CheckState.Checked
            End If
            Return m_PowerFailure
        End Get
    End Property

    Public ReadOnly Property Input_ObservatorySafe As CheckState
        Get
            Randomize()
            Dim number As Integer
            number = CInt(Rnd() * 100)
            If number < 90 Then
                ' Same draw as Input_PowerFailure: about one read in ten returns Checked. The
                ' result is assigned to the property name, which is how the getter returns it.
                Input_ObservatorySafe = CheckState.Unchecked
            Else : Input_ObservatorySafe = CheckState.Checked
            End If
        End Get
    End Property

    Public ReadOnly Property Input_RainSensor As CheckState
        Get
            Randomize()
            Dim number As Integer
            number = CInt(Rnd() * 100)

            ' Same about-one-in-ten Checked draw, with nothing stored between reads.
            If number < 90 Then
                Input_RainSensor = CheckState.Unchecked
            Else : Input_RainSensor = CheckState.Checked
            End If

        End Get
    End Property

    Public ReadOnly Property Input_CloudSensor As CheckState
        Get
            Randomize()
            Dim number As Integer
            number = CInt(Rnd() * 100)

            ' Independent draw per read; consecutive reads can disagree.
            If number < 90 Then
                Input_CloudSensor = CheckState.Unchecked
            Else : Input_CloudSensor = CheckState.Checked
            End If

        End Get
    End Property

    Public ReadOnly Property Input_ScopeAtHomeSensor As CheckState
        Get
            Randomize()
            Dim number As Integer
            number = CInt(Rnd() * 100)
            ' Random like the other simulated sensors. The dome position does not affect it.
            If number < 90 Then
                Input_ScopeAtHomeSensor = CheckState.Unchecked
            Else : Input_ScopeAtHomeSensor = CheckState.Checked
            End If

        End Get
    End Property

    Public ReadOnly Property Input_FreeInputSensor As CheckState
        Get
            Randomize()
            Dim number As Integer
            number = CInt(Rnd() * 100)

            ' Same random pattern as the other simulated inputs.
            If number < 90 Then
                Input_FreeInputSensor = CheckState.Unchecked
            Else : Input_FreeInputSensor = CheckState.Checked
            End If

        End Get
    End Property


    Dim s_WeatherProtect As CheckState = CheckState.Unchecked

    ''' <summary>
    ''' Kept in its own field; it does not write the WeatherProtect output slot that Out18 reads.
    ''' </summary>
    Public Property WeatherProtect() As CheckState
        Get
            Return s_WeatherProtect
        End Get
        Set(value As CheckState)
            s_WeatherProtect = value

        End Set
    End Property

    Dim m_Power_Status As PowerStatus = PowerStatus.PowerOk
    ''' <summary>
    ''' Starts from PowerOk on each read; any enabled check that fails sets PowerFail. Its only
    ''' lasting effect is the m_Power_Status field, which GetPowerStatus then debounces.
    ''' </summary>
    Public ReadOnly Property ReadPowerSoursceStatus As PowerStatus
        Get
            ' Intended to be called by this driver
            ' Reset Power Status
            m_Power_Status = PowerStatus.PowerOk

            ' Check and Notify for power fail via dig in
            If My.Settings.Def_Use_Card_NoPower_Sensor = True Then
                If Me.Input_PowerFailure = CheckState.Checked Then
                    Me.m_Power_Status = PowerStatus.PowerFail
                End If
            End If

            ' Check and Notify for Shutter Battery
            If My.Settings.Def_Use_Low_Shutter_Battery_Treshold = True Then
                ' The Object reading is compared late-bound with the setting. With a threshold of
                ' 11, the uniform 0 to 15 draw fails about 11 / 15 of the time.
                If Me.Multimeter_PowerSource12V_Battery_Shutter < My.Settings.Def_Low_Battery_Treshold_Shutter Then
                    m_Power_Status = PowerStatus.PowerFail
                End If
            End If

            ' Check and Notify for Dome Battery
            If My.Settings.Def_Use_Low_Dome_Battery_Treshold = True Then
                ' Same comparison for the main battery, against its own threshold setting.
                If Me.Multimeter_PowerSource12V_Battery_Main < My.Settings.Def_Low_Battery_Treshold_Dome Then
                    m_Power_Status = PowerStatus.PowerFail
                End If
            End If

            Return m_Power_Status

        End Get
    End Property

    Dim m_Pover_Status_Counter As Integer = 0
    ''' <summary>
    ''' Field initialisers run when the object is built, so later changes to the setting are not
    ''' seen by this instance.
    ''' </summary>
    Dim m_Power_Status_Counter_Max As Integer = My.Settings.Def_GoToPowerFail_Counter_Max

    ' Intended to be called by the Device Driver
    Public ReadOnly Property GetPowerStatus As PowerStatus
        Get
            ' We get the power status detection from the detection reserved for the dome driver

            ' Increment Power Fail Counter, if required
            If (m_Pover_Status_Counter < m_Power_Status_Counter_Max) Or (m_Power_Status <> PowerStatus.PowerFail) Then
                ' If the power status is fail then increate until the counter is reached. should means is stable
                If m_Power_Status = PowerStatus.PowerFail Then
                    ' Counts consecutive Fail results and resets on any other status. This getter
                    ' writes PowerGoToFail back into the field, so ReadPowerSoursceStatus must run
                    ' before each call; otherwise the next call sees PowerGoToFail and resets the
                    ' count.
                    m_Pover_Status_Counter = m_Pover_Status_Counter + 1
                Else
                    m_Pover_Status_Counter = 0

                End If
            Else ' m_Pover_Status_Counter < m_Power_Status_Counter_Max

            End If

            ' Change the Power From Go To Power Fail To Power Fail if the Counter Max Has been reached
            If (m_Pover_Status_Counter >= m_Power_Status_Counter_Max) And (m_Power_Status = PowerStatus.PowerFail) Then
                ' Once the count reaches the maximum under a Fail status, the first test is false,
                ' the count stops growing, and PowerFail is kept.
                m_Power_Status = PowerStatus.PowerFail
            End If

            ' Set the Power Status To Go To Power Fail if the Counter Max has been not reached
            If (m_Pover_Status_Counter < m_Power_Status_Counter_Max) And (m_Power_Status = PowerStatus.PowerFail) Then
                ' Example with a maximum of 3: three read-then-get pairs that each detect Fail
                ' return PowerGoToFail, PowerGoToFail, then PowerFail.
                m_Power_Status = PowerStatus.PowerGoToFail
            End If

            Return m_Power_Status
        End Get
    End Property

    ' When no encoder the Shtter counter is simulated by following code
    ' When a shutte count opening is continually incremeted thinking that is locked or mechanical lock
    ' When the counter reach the Maxvalue was founded when calibrated in Open and Close Sensor 
    ' The counter will be seted to 0 et the Totam times laps to open or close max counter time
    ' this estimation is stored in MaxCounter Property (in the definitive remplace the simulation code), just the placeholders

    Dim m_shutter_1_counter As Int64 = My.Settings.Def_Shutter_1_Counter
    ''' <summary>
    ''' Loaded from settings when the object is built. These are the shutter positions in simulated
    ''' ticks.
    ''' </summary>
    Dim m_shutter_2_counter As Int64 = My.Settings.Def_Shutter_2_Counter

    ''' <summary>
    ''' Learned travel length per shutter. It grows when a counter passes it, and the new value is
    ''' saved to its setting.
    ''' </summary>
    Dim m_shutter_1_Counter_MaxValue As Int64 = My.Settings.Def_Shutter_1_Counter_MaxValue
    Dim m_shutter_2_Counter_MaxValue As Int64 = My.Settings.Def_Shutter_2_Counter_MaxValue


    ' In this was no encoder, the sensor are computed in an counter 
    Public Property Shutter_1_Counter As Int64
        Get
            ' Each Shutter_1_State read is a move tick. Without an encoder this getter reads the
            ' state four times, and with one twice, so one call advances the simulated travel by
            ' up to four ticks.
            If My.Settings.Def_Shutter_1_Have_Encoder = True Then
                ' Do nothing
            Else
                ' This is a test No Shutter Encoder
                ' Increase and Decreas Shutter Counter
                If Shutter_1_State = TShutterState.ShutterIsOpening Then m_shutter_1_counter = m_shutter_1_counter + 1
                If Shutter_1_State = TShutterState.ShutterIsClosing Then m_shutter_1_counter = m_shutter_1_counter - 1
            End If

            ' Learns the full travel. Example: if opening reaches 120 with a stored maximum of
            ' 100, the maximum becomes 120 and is written to the setting.
            If m_shutter_1_counter > m_shutter_1_Counter_MaxValue Then
                m_shutter_1_Counter_MaxValue = m_shutter_1_counter
                My.Settings.Def_Shutter_1_Counter_MaxValue = m_shutter_1_Counter_MaxValue
            End If

            ' Snaps to the ends: 0 when the closed sensor shows, the learned maximum when the open
            ' sensor shows.
            If Shutter_1_State = TShutterState.ShutterIsClose Then m_shutter_1_counter = 0
            If Shutter_1_State = TShutterState.ShutterIsOpen Then m_shutter_1_counter = m_shutter_1_Counter_MaxValue
            Return m_shutter_1_counter
        End Get
        Set(value As Int64)
            ' Stores the value as given, with no clamping to 0 or to the maximum.
            m_shutter_1_counter = value
        End Set
    End Property

    ' In this was no encoder, the sensor are computed in an counter 
    Public Property Shutter_2_Counter As Int64
        Get
            ' Same tick counting as Shutter_1_Counter, with the shorter shutter 2 travel.
            If My.Settings.Def_Shutter_2_Have_Encoder = True Then
                ' Do nothing
            Else
                ' This is a test No Shutter Encoder
                ' Increase and Decreas Shutter Counter
                If Shutter_2_State = TShutterState.ShutterIsOpening Then m_shutter_2_counter = m_shutter_2_counter + 1
                If Shutter_2_State = TShutterState.ShutterIsClosing Then m_shutter_2_counter = m_shutter_2_counter - 1
            End If

            If m_shutter_2_counter > m_shutter_2_Counter_MaxValue Then
                m_shutter_2_Counter_MaxValue = m_shutter_2_counter
                My.Settings.Def_Shutter_2_Counter_MaxValue = m_shutter_2_Counter_MaxValue
            End If

            If Shutter_2_State = TShutterState.ShutterIsClose Then m_shutter_2_counter = 0
            If Shutter_2_State = TShutterState.ShutterIsOpen Then m_shutter_2_counter = m_shutter_2_Counter_MaxValue

            Return m_shutter_2_counter
        End Get
        Set(value As Int64)
            m_shutter_2_counter = value
        End Set
    End Property

    ' For Internal Use Only
    Public ReadOnly Property Shutter_1_Counter_Get As Int64
        Get
            ' Returns the raw field without reading the shutter state, so it does not advance the
            ' simulation.
            Return m_shutter_1_counter
        End Get
    End Property

    ' For Internal Use Only
    Public ReadOnly Property Shutter_2_Counter_Get As Int64
        Get
            Return m_shutter_2_counter
        End Get
    End Property

    Public Property Shutter_1_Counter_MaxValue As Int64
        Get
            Return m_shutter_1_Counter_MaxValue
        End Get
        Set(value As Int64)
            ' Zero is replaced by 1 so later ratios never divide by zero. Negative values are
            ' stored as given.
            If value = 0 Then value = 1
            m_shutter_1_Counter_MaxValue = value
        End Set
    End Property

    Public Property Shutter_2_Counter_MaxValue As Int64
        Get
            Return m_shutter_2_Counter_MaxValue
        End Get
        Set(value As Int64)
            If value = 0 Then value = 1
            m_shutter_2_Counter_MaxValue = value
        End Set
    End Property

    ' m_shutter_1_MaxOpening_Degree is used to compute the shutter 
    ' open Position in degree of Opened                            
    Dim m_shutter_1_MaxOpening_Degree As Double = My.Settings.Def_Shutter_1_MaxOpening_Degree
    Dim m_shutter_2_MaxOpening_Degree As Double = My.Settings.Def_Shutter_2_MaxOpening_Degree

    ' m_shutter_1_MaxOpening_Degree is used to compute the shutter 
    ' open Position in degree of Opened                            
    Public ReadOnly Property Shutter_1_Degrees_Position As Double
        Get
            ' Reads the counter field directly, so this does not advance the simulation either.
            If m_shutter_1_Counter_MaxValue = 0 Then
                Return 0
            Else
                ' In VB, / between two Int64 values yields a Double, so the ratio keeps its
                ' fraction. Example: a 90-degree maximum, counter 50 and maximum 200 give 90 *
                ' 0.25 = 22.5 degrees.
                Return m_shutter_1_MaxOpening_Degree * (m_shutter_1_counter / m_shutter_1_Counter_MaxValue)
            End If
        End Get
    End Property

    ' m_shutter_2_MaxOpening_Degree is used to compute the shutter 
    ' open Position in degree of Opened                            
    Public ReadOnly Property Shutter_2_Degrees_Position As Double
        Get
            If m_shutter_2_Counter_MaxValue = 0 Then
                Return 0
            Else
                ' Same ratio for shutter 2, using its own maximum degree setting.
                Return m_shutter_2_MaxOpening_Degree * (m_shutter_2_counter / m_shutter_2_Counter_MaxValue)
            End If
        End Get
    End Property


End Class
