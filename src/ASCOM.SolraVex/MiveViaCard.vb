''' <summary>
''' Wraps one DCM dome card. It caches five sensor and eight relay states as CheckState and maps
''' slots to card channels through roles from settings. Dome and shutter state are derived from the
''' relay pattern: relay 1 switches rotation and relay 2 picks its direction; relay 3 switches the
''' shutter motor and relay 4 picks its direction.
''' </summary>
Public Class MiveViaCard

#Region "Definition List"

    Public Enum TInpRole As Byte
        AzCounter = 1
        RotateCCW = 2
        AtHome = 3
        Open = 4
        Close = 5
    End Enum

    Public Enum TOutRole
        RotateOnOff = 1
        RotateCwCcw = 2
        ShutterOnOff = 3
        ShutterOpenClose = 4
        TelescopeOnOff = 5
        CCDOnOff = 6
        LightOnOff = 7
        FanOnOff = 8
    End Enum

    Public Enum TDomeState
        DomeUnknown = -1
        DomeStop = 0
        DomeRotateCCW = 1
        DomeRotateCw = 2
        DomeRotateTo = 3
    End Enum

    Public Enum TShutterState
        ShutterUnknown = -1
        ShutterStop = 0
        ShutterIsOpening = 1
        ShutterIsClosing = 2
        ShutterIsOpen = 3
        ShutterIsClose = 4
    End Enum

    Public Enum TAction As Byte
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

#End Region

#Region "State variables"

    Public DefInputName() As String = {"", "AzCounter", "RotateCCW", "AtHome", "Open", "Close"}
    Public DefOutputName() As String = {"", "Rotate On/Off", "Rotate CW/CCW", "Shutter On/Off", "Shutter Open/Close", "Telescope", "CCD", "Light", "FAN"}

    Dim mInp(5) As CheckState
    Dim mOut(8) As CheckState
    ''' <summary>
    ''' Arrays are reference types, so this field and DefInputName are one and the same array.
    ''' Writing InputName therefore also changes DefInputName. DefInputName must stay declared above
    ''' this line, because field initialisers run in textual order.
    ''' </summary>
    Dim mInputName() As String = DefInputName
    ''' <summary>
    ''' This is shared in the same way: OutputName writes also land in DefOutputName.
    ''' </summary>
    Dim mOutputName() As String = DefOutputName
    Dim mInpRole(5) As TInpRole
    Dim mOutRole(8) As TOutRole

    Dim Card As New DCMlib.DCMClass
    Dim CardHandler = 0
    Dim CardCounts = 0
    Dim CardList As Object = Nothing

    Dim CardState As Integer = -1
    Dim CardStateCurrent As Long = -1
    Dim CardStateOld As Long = -1

    Dim CardActionCurrent As TAction
    Dim CardActionOld As TAction

    Dim Dome_State As TDomeState = TDomeState.DomeStop
    Dim Dome_Command As TDomeState = TDomeState.DomeStop
    Dim Dome_Command_Old As TDomeState = TDomeState.DomeStop

    Dim Shutter_State As TShutterState = TShutterState.ShutterStop
    Dim Shutter_Command As TShutterState = TShutterState.ShutterStop
    Dim Shutter_Command_Old As TShutterState = TShutterState.ShutterStop

    Dim ErrorNum

#End Region

#Region "Init Relays Role from Setup.exe"
    Private Sub GetOutputNamesFromDefSettings()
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
        OutRole(TOutRole.RotateOnOff) = CType(My.Settings.Def_Relays_Role_Number_1_Rotation_On_Off, TOutRole)
        OutRole(TOutRole.RotateCwCcw) = CType(My.Settings.Def_Relays_Role_Number_2_Cw_CCw, TOutRole)
        OutRole(TOutRole.ShutterOnOff) = CType(My.Settings.Def_Relays_Role_Number_3_Shutter_On_Off, TOutRole)
        OutRole(TOutRole.ShutterOpenClose) = CType(My.Settings.Def_Relays_Role_Number_4_Shutter_Up_Down, TOutRole)
        OutRole(TOutRole.TelescopeOnOff) = CType(My.Settings.Def_Relays_Role_Number_5_Scope_On_Off, TOutRole)
        OutRole(TOutRole.CCDOnOff) = CType(My.Settings.Def_Relays_Role_Number_6_CCD_On_Off, TOutRole)
        OutRole(TOutRole.LightOnOff) = CType(My.Settings.Def_Relays_Role_Number_7_Free_1, TOutRole)
        OutRole(TOutRole.FanOnOff) = CType(My.Settings.Def_Relays_Role_Number_8_Free_2, TOutRole)
    End Sub

    Private Sub GetInputRoleFromDefSettings()
        InpRole(TInpRole.AzCounter) = CType(My.Settings.Def_Sensor_Role_Number_1_Az_Counter, TInpRole)
        InpRole(TInpRole.RotateCCW) = CType(My.Settings.Def_Sensor_Role_Number_2_Rotate_CCW, TInpRole)
        InpRole(TInpRole.AtHome) = CType(My.Settings.Def_Sensor_Role_Number_3_Home, TInpRole)
        InpRole(TInpRole.Open) = CType(My.Settings.Def_Sensor_Role_Number_4_Shutter_On, TInpRole)
        InpRole(TInpRole.Close) = CType(My.Settings.Def_Sensor_Role_Number_5_Shutter_Off, TInpRole)

    End Sub

    ''' <summary>
    ''' Loads roles and names without clearing cached states or searching for the card, unlike
    ''' CardInit.
    ''' </summary>
    Public Sub SetInpOutRolesAndNamesFromDefSettings()
        GetInputRoleFromDefSettings()
        GetOutRoleFromDefSettings()
        GetOutputNamesFromDefSettings()
        GetInputNamesFromDefSettings()
    End Sub

    ''' <summary>
    ''' Clears the cached states and reloads roles and names from settings before searching.
    ''' FindDevices runs only while the count is zero. Returns the device count.
    ''' </summary>
    Private Function CardInit()
        'Initialize all inputs
        For i = 1 To 5
            Inp(CType(i, TInpRole)) = CheckState.Unchecked
        Next
        'Initialize all relays
        For i = 1 To 8
            Out(CType(i, TOutRole)) = CheckState.Unchecked
        Next
        GetInputRoleFromDefSettings()
        GetOutRoleFromDefSettings()
        GetOutputNamesFromDefSettings()
        GetInputNamesFromDefSettings()

        If CardCounts = 0 Then
            '- FindDevices Function -------------------------------------------------------- 
            ' This function attempts to identify all Dome Controllers on the system. 
            ' These controllers may be USB or Net connected and require the DCM Driver to be 
            ' installed. The DCM driver version 2.24 or higher is required. 
            ' 
            ' Syntax: 
            ' Intcount = FindDevices(DeviceList, ErrorNum) 
            ' 
            ' Where: 
            ' DeviceList = 2D Byte Array receives array of found devices 
            ' each access with one dimension must be 8 bytes long and contain the device 
            ' serial number in ASCII values, For example 
            ' DeviceList(1) = {&H41,&H42,&H43,&H44,&H31,&H32,&H33,&H34} ' Serial is "ABCD1234" 
            ' if double null terminated serial number is used, then a shorter array may also be used. 
            ' ErrorNum receives one of the following values 
            '   0 = NO ERROR 
            '   1 = DEVICE NOT OPEN 
            '   4 = READ AND WRITE CONTROL TRANSFER ERROR 
            ' 
            ' Int is the assigned unique integer value for this device, This integer value is used 
            ' for all other calls to this device. This is the index of the item into the DeviceList 
            ' array. 
            ' 
            CardCounts = Card.FindDevices(CardList, ErrorNum)
        End If
        Return CardCounts
    End Function

#End Region

#Region "Input"
    ''' <summary>
    ''' Slots are numbered from 1 by the enum values, so element 0 of each array belongs to no role.
    ''' </summary>
    Public Property Inp(ByVal i As TInpRole) As CheckState
        Get
            Return mInp(CType(i, Byte))
        End Get
        Set(ByVal value As CheckState)
            mInp(CType(i, Byte)) = value
        End Set
    End Property

    Private ReadOnly Property GetInput(ByVal i As TInpRole) As CheckState
        Get
            ' Slot i is read from the physical input chosen by its configured role, so the role
            ' settings remap sensors. A role outside 1 to 5 matches no case and the default
            ' CheckState, Unchecked, is returned.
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

    Private ReadOnly Property Inp1 As CheckState
        Get
            ' Inputs 1, 3, 4 and 5 sit in bits 12, 13, 14 and 15 of the ReadAllDigital value.
            Return getBit(CardState, 12)
        End Get
    End Property

    Private ReadOnly Property Inp2 As CheckState
        Get
            ' Input 2 is not read from the card and is always reported Unchecked.
            Return CheckState.Unchecked
        End Get
    End Property

    Private ReadOnly Property Inp3 As CheckState
        Get
            Return getBit(CardState, 13)
        End Get
    End Property

    Private ReadOnly Property Inp4 As CheckState
        Get
            Return getBit(CardState, 14)
        End Get
    End Property

    Private ReadOnly Property Inp5 As CheckState
        Get
            Return getBit(CardState, 15)
        End Get
    End Property

    Public Property InputName(ByVal i As TInpRole) As String
        Get
            Return mInputName(CType(i, Byte))
        End Get
        Set(ByVal value As String)
            mInputName(CType(i, Byte)) = value
        End Set
    End Property
    Public Property GetInputName(ByVal i As Byte) As String
        Get
            Return InputName(CType(i, TInpRole))
        End Get
        Set(ByVal value As String)
            InputName(CType(i, TInpRole)) = value
        End Set
    End Property


#End Region

#Region "Output"


    Public Property Out(ByVal i As TOutRole) As CheckState
        Get
            Return mOut(i)
        End Get
        Set(ByVal value As CheckState)
            mOut(i) = value
        End Set

    End Property

    Private ReadOnly Property GetOutput(ByVal i As TOutRole) As CheckState
        Get
            ' Unlike GetInput, this selects by slot number, not by OutRole. The role mapping is
            ' applied only when writing, in OutRoleToOutput.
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

    Private ReadOnly Property Out1 As CheckState
        Get
            Return getBit(CardState, 16)
        End Get
    End Property

    Private ReadOnly Property Out2 As CheckState
        Get
            ' Relay 2 (Rotate CW/CCW) is read from bit 18 and relay 3 (Shutter On/Off) from bit
            ' 17. The other relays map in slot order: relay 1 to bit 16, and relays 4 to 8 to bits
            ' 19 to 23.
            Return getBit(CardState, 18)
        End Get
    End Property

    Private ReadOnly Property Out3 As CheckState
        Get
            Return getBit(CardState, 17)
        End Get
    End Property

    Private ReadOnly Property Out4 As CheckState
        Get
            Return getBit(CardState, 19)
        End Get
    End Property

    Private ReadOnly Property Out5 As CheckState
        Get
            Return getBit(CardState, 20)
        End Get
    End Property

    Private ReadOnly Property Out6 As CheckState
        Get
            Return getBit(CardState, 21)
        End Get
    End Property

    Private ReadOnly Property Out7 As CheckState
        Get
            Return getBit(CardState, 22)
        End Get
    End Property

    Private ReadOnly Property Out8 As CheckState
        Get
            Return getBit(CardState, 23)
        End Get
    End Property


    ''' <summary>
    ''' The configured role value is passed to the card as its channel number, so each OutRole
    ''' setting must hold a valid card channel.
    ''' </summary>
    Private Function OutRoleToOutput(ByVal i As TOutRole) As TOutRole
        Return OutRole(i)
    End Function

    Public Property OutputName(ByVal i As TOutRole) As String
        Get
            Return mOutputName(i)

        End Get
        Set(ByVal value As String)
            mOutputName(i) = value
        End Set

    End Property

    Public Property GetOutputName(ByVal i As Byte) As String
        Get
            Return OutputName(CType(i, TOutRole))
        End Get
        Set(ByVal value As String)
            OutputName(CType(i, TOutRole)) = value
        End Set
    End Property


#End Region

#Region "Inp/Out Role"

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

#End Region

#Region "Card Access Layer"

    Public ReadOnly Property CardName As Object
        Get
            Return "MiveViaUSBCard"
        End Get

    End Property

    Public Function CardOpen() As Object

        ' CardInit runs only while no card has been found. A found card is not searched for again;
        ' a failed search is retried on every call.
        If (CardCounts = 0) Then
            Call CardInit()
        End If

        ' Only the first device found is opened, from CardList(0).
        If CardCounts > 0 Then
            ' - OpenDevices Function ------------------------------------------------------- 
            ' This function opens the controller 
            ' 
            ' CardHandler = Card.OpenDevices(devicelistbyte(), errornum) 
            ' 
            ' Where: 
            ' CardHandler = Integer identifier 
            ' CardList = 2D Byte array same array used in FindDevices call 
            ' Errornum = Uint integer for error status  
            ' 
            CardHandler = Card.OpenDevices(CardList(0), ErrorNum)
            ' Counter limits are set only if opening succeeded; the handle is returned either way.
            ' With limits 10000 and -10000, the azimuth count wraps from 10000 to -10000 going up,
            ' and back the other way going down.
            If ErrorNum = 0 Then
                ' - SetCounterMax Function ------------------------------------------------------- 
                ' This function sets the maximum allowed counter value. 
                ' When the counter counts past the maximum value, the count rolls over to the 
                ' minimum count value 
                ' 
                ' Call SetCounterMax(i, 32767, ErrorNum) 
                ' 
                ' Where: 
                ' i = Controller integer identifier 
                ' 32767 = Maximum count value 
                ' Errornum = Uint integer for error status  
                ' 
                'It is the maximal value the counter can reach. From Maximal value it switch on Minimal value
                Card.SetCounterMax(CardHandler, 10000, ErrorNum)

                ' - SetCounterMin Function ------------------------------------------------------- 
                ' This function sets the minimum  allowed counter value. 
                ' When the counter counts past the minimum allowed value, the count rolls over to the 
                ' maximum value 
                ' 
                ' Call SetCounterMin(i, -32767, ErrorNum) 
                ' 
                ' Where: 
                ' i = Controller integer identifier 
                ' -32767 = Minimum allowed count value  
                ' Errornum = Uint integer for error status  
                ' 
                Card.SetCounterMin(CardHandler, -10000, ErrorNum)
            End If
        Else
            ' Zero marks no handle, and CardClose skips the card call for it.
            CardHandler = 0
        End If
        Return CardHandler

    End Function

    Public Sub CardClose()
        '- CloseDevice Function ------------------------------------------------------- 
        ' This function closes the controller 
        ' 
        ' Call CloseDevice(i, ErrorNum) 
        ' 
        ' Where: 
        ' i = Controller integer identifier 
        ' Errornum = Uint integer for error status  
        ' 
        If CardHandler > 0 Then
            Card.CloseDevice(CardHandler, ErrorNum)
        End If
    End Sub

    Public ReadOnly Property CardStateTxt As String
        Get
            Select Case CardCounts
                Case 0
                    Return "MiveViaUSB Card not found"
                Case Else
                    Return "MiveViaUSB connected"
            End Select
        End Get
    End Property

    Public ReadOnly Property CardExists As Boolean
        Get
            ' This is based on the device count from FindDevices, not on whether OpenDevices
            ' succeeded.
            If CardCounts > 0 Then Return True
            Return False
        End Get
    End Property

    Shared Function getBit(value As Integer, BitNumber As Integer) As CheckState
        Dim TempMyBitArray As BitArray = _
         New BitArray(BitConverter.GetBytes(CInt(value)))
        ' A four-byte Integer yields 32 bits, numbered 0 to 31; this class reads bits 12 to 23. If
        ' the check fails, nothing is returned and the caller gets Unchecked, the default
        ' CheckState.
        If TempMyBitArray.Length >= BitNumber Then
            If TempMyBitArray.Item(BitNumber) = True Then
                Return CheckState.Checked
            Else
                Return CheckState.Unchecked
            End If
        End If
    End Function

    Public Property CardState_Old As Long
        Get
            Return CardStateOld
        End Get
        Set(value As Long)
            CardStateOld = value
        End Set
    End Property

    Public ReadOnly Property CardState_Current As Long
        Get
            ' Reset first so that, with no card found, the property returns -1 and the caches keep
            ' their last values.
            CardState = -1
            If CardExists Then
                '- ReadAllDigital Function -------------------------------------------------------- 
                ' This function reads the status of all digital bits and +5V. 
                '
                ' Syntax:
                ' i = Controller integer identifier
                ' Errornum = Uint integer for error status  
                ' IOstate contains: Digital Byte1 = in bit 0-7, Byte2 = F bits 0-3, 5v bit4, Out bits 5-7
                '                   Digital Byte2 = Out bits 8-15  
                '
                CardState = CInt(Card.ReadAllDigital(CardHandler, ErrorNum))
                ' A failed read is treated like no card: -1 is returned and the caches keep their
                ' last values.
                If ErrorNum <> 0 Then
                    CardState = -1
                    Return CardState
                End If
                ' The Out and Inp caches are refreshed only when the new reading differs from
                ' CardState_Old, and that value changes only through its setter. A caller that
                ' stores each reading there skips refreshes for unchanged states. A caller that
                ' never stores it gets a refresh on every read, since CardStateOld starts at -1.
                If CardStateOld <> CardState Then
                    For i = 1 To 8
                        Out(CType(i, TOutRole)) = GetOutput(CType(i, TOutRole))
                    Next
                    For i = 1 To 5
                        Inp(CType(i, TInpRole)) = GetInput(CType(i, TInpRole))
                    Next
                End If
                CardStateCurrent = CardState
            End If
            Return CardState
        End Get
    End Property

#End Region


#Region "Card Dome Command"

    Public Property DomeCommand As TDomeState
        Get
            Return Dome_Command
        End Get
        Set(value As TDomeState)
            Dome_Command = value
        End Set
    End Property

    Public Property DomeCommandOld As TDomeState
        Get
            Return Dome_Command_Old
        End Get
        Set(value As TDomeState)
            Dome_Command_Old = value
        End Set
    End Property

#End Region

#Region "DomeState"

    ''' <summary>
    ''' Checks run CCW, CW, then Stop. With relay 1 off and relay 2 on, none matches, and the
    ''' previous Dome_State is returned unchanged.
    ''' </summary>
    Public ReadOnly Property DomeState As TDomeState
        Get
            If Me.DomeRotateCCW = CheckState.Checked Then Dome_State = TDomeState.DomeRotateCCW
            If Me.DomeRotateCW = CheckState.Checked Then Dome_State = TDomeState.DomeRotateCw
            If Me.DomeStop = CheckState.Checked Then Dome_State = TDomeState.DomeStop
            Return Dome_State
        End Get
    End Property
    Public ReadOnly Property DomeStateTxt As String
        Get
            DomeStateTxt = ""
            ' This reads the field, so the text reflects the last DomeState read. Unknown and
            ' RotateTo match no case and return the initial value set above.
            Select Case Dome_State
                Case TDomeState.DomeStop
                    Return "Stop"
                Case TDomeState.DomeRotateCw
                    Return "Rotate CW"
                Case TDomeState.DomeRotateCCW
                    Return "Rotate CCW"
            End Select
        End Get
    End Property

    Public Property DomeRotateCCW As CheckState
        Get
            'The dome Rotation to CCW is Checked-On only if Output 2 is ON ( Cw/CCW) and Output 1 On - Rotate On/Off
            DomeRotateCCW = CheckState.Unchecked
            If Me.Out(TOutRole.RotateOnOff) = CheckState.Checked And Me.Out(TOutRole.RotateCwCcw) = CheckState.Checked Then
                DomeRotateCCW = CheckState.Checked
            End If
        End Get
        Set(value As CheckState)
            ' Writing drives only the Rotate On/Off relay; the direction relay keeps its state.
            Me.setStateOutDigitalChannel(TOutRole.RotateOnOff, value)
        End Set
    End Property

    Public Property DomeRotateCW As CheckState
        Get
            'The dome Rotation to CW is Checked-On only if Output 1 is ON ( Rotate On/Off) and Output 2 is OFF
            DomeRotateCW = CheckState.Unchecked
            If Me.Out(TOutRole.RotateOnOff) = CheckState.Checked And Me.Out(TOutRole.RotateCwCcw) = CheckState.Unchecked Then
                DomeRotateCW = CheckState.Checked
            End If
        End Get
        Set(value As CheckState)
            ' Writing drives only the Rotate CW/CCW relay; Rotate On/Off keeps its state.
            Me.setStateOutDigitalChannel(TOutRole.RotateCwCcw, value)
        End Set
    End Property

    Public Property DomeStop As CheckState
        Get
            'The dome Rotation to Stop (Not Moving) is Checked-On only if Output 1 & Output 2 is Unchecked-Off
            DomeStop = CheckState.Unchecked
            If Me.Out(TOutRole.RotateOnOff) = CheckState.Unchecked And Me.Out(TOutRole.RotateCwCcw) = CheckState.Unchecked Then
                DomeStop = CheckState.Checked
            End If
        End Get
        Set(value As CheckState)
            ' The written value is ignored; any write clears both rotation relays.
            Me.CardClearDigitalChannel(TOutRole.RotateOnOff)
            Me.CardClearDigitalChannel(TOutRole.RotateCwCcw)
        End Set
    End Property

    ''' <summary>
    ''' DeltaAzCounter is passed to the card as counter steps. Directions other than CW and CCW do
    ''' nothing.
    ''' </summary>
    Public Sub DomeRotate(direction As TDomeState, DeltaAzCounter As UShort)
        Select Case direction
            Case TDomeState.DomeRotateCw
                Card.CWRotation(CardHandler, DeltaAzCounter, ErrorNum)
            Case TDomeState.DomeRotateCCW
                Card.CCWRotation(CardHandler, DeltaAzCounter, ErrorNum)
        End Select
    End Sub

#End Region

#Region "Shutter"

    Public Property ShutterCommand As TShutterState
        Get
            Return Shutter_Command
        End Get
        Set(value As TShutterState)
            Shutter_Command = value
        End Set
    End Property

    Public Property ShutterCommandOld As TShutterState
        Get
            Return Shutter_Command_Old
        End Get
        Set(value As TShutterState)
            Shutter_Command_Old = value
        End Set
    End Property


    ''' <summary>
    ''' Later checks override earlier ones: a limit sensor beats the relay pattern, and Close beats
    ''' Open when both sensors are on. Example: shutter relay on, direction relay on and Open sensor
    ''' on gives ShutterIsOpen, not ShutterIsOpening. If the relays match none of the three
    ''' patterns, the previous Shutter_State stays.
    ''' </summary>
    Public ReadOnly Property ShutterState As TShutterState
        Get
            If Me.ShutterClose Then
                Shutter_State = TShutterState.ShutterIsClosing
            End If
            If Me.ShutterOpen Then
                Shutter_State = TShutterState.ShutterIsOpening
            End If
            If Me.ShutterStop Then
                Shutter_State = TShutterState.ShutterStop
            End If
            If Me.Inp(TInpRole.Open) Then
                Shutter_State = TShutterState.ShutterIsOpen
            End If
            If Me.Inp(TInpRole.Close) Then
                Shutter_State = TShutterState.ShutterIsClose
            End If

            ' A stop command with neither limit sensor on leaves the position unknown, so Unknown
            ' overrides Stop here.
            If Shutter_Command = TShutterState.ShutterStop And _
                Me.Inp(TInpRole.Open) = CheckState.Unchecked And _
                Me.Inp(TInpRole.Close) = CheckState.Unchecked _
                Then
                Shutter_State = TShutterState.ShutterUnknown
            End If

            Return Shutter_State
        End Get
    End Property

    Public ReadOnly Property ShutterStateTxt As String
        Get
            ShutterStateTxt = "Shutter Error"
            ' This reads the field, so read ShutterState first to get current text.
            Select Case Shutter_State
                Case TShutterState.ShutterIsOpen
                    Return "Open"
                Case TShutterState.ShutterIsClose
                    Return "Close"
                Case TShutterState.ShutterStop
                    Return "Stopped"
                Case TShutterState.ShutterIsClosing
                    Return "Closing Now"
                Case TShutterState.ShutterIsOpening
                    Return "Opening Now"
                Case TShutterState.ShutterUnknown
                    Return "Shutter Error"
            End Select
        End Get
    End Property


    Public Property ShutterOpen As CheckState
        Get
            ShutterOpen = CheckState.Unchecked
            If Me.Out(TOutRole.ShutterOnOff) = CheckState.Checked And Me.Out(TOutRole.ShutterOpenClose) = CheckState.Checked Then
                ShutterOpen = CheckState.Checked
            End If
        End Get
        Set(value As CheckState)
            ' Writing drives only the Shutter On/Off relay; Shutter Open/Close keeps its state.
            Me.setStateOutDigitalChannel(TOutRole.ShutterOnOff, value)
        End Set
    End Property

    Public Property ShutterClose As CheckState
        Get
            ShutterClose = CheckState.Unchecked
            If Me.Out(TOutRole.ShutterOnOff) = CheckState.Checked And Me.Out(TOutRole.ShutterOpenClose) = CheckState.Unchecked Then
                ShutterClose = CheckState.Checked
            End If
        End Get
        Set(value As CheckState)
            ' Writing drives only the Shutter Open/Close relay; Shutter On/Off keeps its state.
            Me.setStateOutDigitalChannel(TOutRole.ShutterOpenClose, value)
        End Set
    End Property


    Public Property ShutterStop As CheckState
        Get
            ShutterStop = CheckState.Unchecked
            If Me.Out(TOutRole.ShutterOnOff) = CheckState.Unchecked And Me.Out(TOutRole.ShutterOpenClose) = CheckState.Unchecked Then
                ShutterStop = CheckState.Checked
            End If
        End Get

        Set(value As CheckState)
            ' The written value is ignored; any write clears both shutter relays.
            Me.CardClearDigitalChannel(TOutRole.ShutterOnOff)
            Me.CardClearDigitalChannel(TOutRole.ShutterOpenClose)
        End Set
    End Property

#End Region

#Region "Other Output Channels"
    Public Property TelescopeOnOff As CheckState
        Get
            TelescopeOnOff = CheckState.Unchecked
            If Me.Out(TOutRole.TelescopeOnOff) = CheckState.Checked Then
                TelescopeOnOff = CheckState.Checked
            End If
        End Get
        Set(value As CheckState)
            Me.setStateOutDigitalChannel(TOutRole.TelescopeOnOff, value)
        End Set
    End Property

    Public Property CCDOnOff As CheckState
        Get
            CCDOnOff = CheckState.Unchecked
            If Me.Out(TOutRole.CCDOnOff) = CheckState.Checked Then
                CCDOnOff = CheckState.Checked
            End If
        End Get
        Set(value As CheckState)
            Me.setStateOutDigitalChannel(TOutRole.CCDOnOff, value)
        End Set
    End Property

    Public Property LightOnOff As CheckState
        Get
            LightOnOff = CheckState.Unchecked
            If Me.Out(TOutRole.LightOnOff) = CheckState.Checked Then
                LightOnOff = CheckState.Checked
            End If
        End Get
        Set(value As CheckState)
            Me.setStateOutDigitalChannel(TOutRole.LightOnOff, value)
        End Set
    End Property

    Public Property FanOnOff As CheckState
        Get
            FanOnOff = CheckState.Unchecked
            If Me.Out(TOutRole.FanOnOff) = CheckState.Checked Then
                FanOnOff = CheckState.Checked
            End If
        End Get
        Set(value As CheckState)
            Me.setStateOutDigitalChannel(TOutRole.FanOnOff, value)
        End Set
    End Property

#End Region

#Region "Card Physical Layer"

    Public Sub CardSetCounterDebounceTime(CounterNr As Byte, DebounceTime As Integer)
        '- SetCounterDebounceTime Function ------------------------------------------------------- 
        ' This function sets counter debounce in milliseconds. 
        ' Any pulses occuring inside of the debounce time window will be ignored By the 
        ' counter circuit 
        ' 
        ' Syntax: 
        ' call SetCounterDebounceTime(i, 2, ErrorNum) 
        ' 
        ' Where: 
        ' i = Controller integer identifier 
        ' 2 = debounce time, in milliseconds 
        ' 
        Card.SetCounterDebounceTime(CardHandler, CInt(DebounceTime), ErrorNum)
    End Sub

    Public Sub CardClearAllDigital()
        '- ClearAllDigital Function -------------------------------------------------------- 
        ' This function clears all digital outputs to the OFF state. 
        ' 
        ' Syntax: 
        ' Call ClearAllDigital(i, ErrorNum) 
        ' 
        ' Where: 
        ' i = Controller integer identifier 
        ' Errornum = Uint integer for error status  
        ' 
        Card.ClearAllDigital(CardHandler, ErrorNum)
    End Sub

    Public Sub CardSetDigitalChannel(Channel As TOutRole)
        '- SetDigitalChannel Function -------------------------------------------------------- 
        ' This function sets an individual digital channel to the ON state. 
        ' 
        ' Syntax: 
        ' Call SetDigitalChannel(i, 5, ErrorNum) 
        ' 
        ' Where: 
        ' i = Controller integer identifier 
        ' 5 = Digital channel number 
        ' Errornum = Uint integer for error status  
        ' 
        Card.SetDigitalChannel(CardHandler, OutRoleToOutput(Channel), ErrorNum)
    End Sub

    Public Sub CardClearDigitalChannel(Channel As TOutRole)
        '- ClearDigitalChannel Function -------------------------------------------------------- 
        ' This function clears an individual digital channel to the OFF state. 
        ' Cleared channel is input or output pin number 10-13 Channel is not output role number
        ' Syntax: 
        ' Call ClearDigitalChannel(i, 5, ErrorNum) 
        ' 
        ' Where: 
        ' i = Controller integer identifier 
        ' 5 = Digital channel number 
        ' Errornum = Uint integer for error status  
        ' 
        Card.ClearDigitalChannel(CardHandler, OutRoleToOutput(Channel), ErrorNum)
    End Sub

    Public Sub setStateOutDigitalChannel(Channel As TOutRole, state As CheckState)
        ' The card is called only when the cached Out value differs from the requested state, so
        ' the cache must be current (read CardState_Current first) or a needed switch can be
        ' skipped. Writing does not update the cache; it changes only after the next read.
        ' Indeterminate matches neither branch and does nothing.
        If Me.Out(Channel) <> state Then
            Select Case state
                Case CheckState.Checked
                    Me.CardSetDigitalChannel(Channel)
                Case CheckState.Unchecked
                    Me.CardClearDigitalChannel(Channel)
            End Select
        End If
    End Sub

    Public Sub CardResetCounter(CounterNr As Integer)
        '- ResetCounter Function ------------------------------------------------------- 
        ' This function resets the counter to zero. 
        ' 
        ' Syntax: 
        ' Call ResetCounter(i, ErrorNum) 
        ' 
        ' Where: 
        ' i = Controller integer identfier 
        ' Errornum = Uint integer for error status  
        ' 
        Card.ResetCounter(CardHandler, ErrorNum)
    End Sub

    Public Function CardReadCounter(CounterNr As Integer) As Integer
        '- ReadCounter Function -------------------------------------------------------- 
        ' This function reads the quadrature counter value. 
        ' Calling this function reads all values of the counter, each call includes 
        ' the current value of the counter. 
        ' 
        ' Syntax: 
        ' Intcount = ReadCounter(i, ErrorNum) 
        ' 
        ' Where: 
        ' Int is the counter value 
        ' i = Controller integer identifier 
        ' Errornum = Uint integer for error status  
        ' 
        CardReadCounter = Card.ReadCounter(CardHandler, ErrorNum)

    End Function

#End Region

End Class
