''' <summary>
''' Wraps one late-bound hardware card object and adds dome-azimuth limit logic on top of it.
''' Card_Select creates the simulator or a card revision once. Nearly every property and method then
''' forwards to that object, and most setters and many getters use On Error Resume Next, so failures
''' become silent defaults. CardOpen then loads rotation limits from My.Settings, converting angles
''' to counter counts by dividing by CounterScale. The azimuth functions combine those settings with
''' myDome helpers to choose a rotation direction and counter distance. GoToAz_Cross_From_To_Limits
''' must run before GoToAz_In_Range, because the second only reads the flag the first leaves behind.
''' </summary>
Public Class CardIo

    ''' <summary>
    ''' Declared As Object, so every member access is bound at run time. A member the concrete card
    ''' lacks raises only when it is called; in wrappers with On Error Resume Next, the getter then
    ''' returns its type's default.
    ''' </summary>
    Dim Card As Object
    '================================
    ' INTERFACE card type
    '================================
    'name property for MiveViaCard Interface'
    'Define ScopeUSBCard types constants'
    Enum TCardTypes
        stMiveViaUSBCard_Simulator        'Simulator'
        stMiveViaUSBCard_v10              'Interface v1.0'
        stMiveViaUSBCard_v11              'Interface v1.1'
        stMiveViaUSBCard_v12              'Interface v1.2'
        stMiveViaUSBCard_v20              'Interface v2.0'
    End Enum

    'define properties
    Private mCardType As TCardTypes = TCardTypes.stMiveViaUSBCard_Simulator

    ''' <summary>
    ''' Index 0 is blank, so names start at index 1.
    ''' </summary>
    Public DefInputName() As String = New String() {"", "AzCounter", "RotateCCW", "AtHome", "Shutter 1 Open", "Shutter 1 Close", "PowerFailure", "Observatory Safe", "Cloud Sensor", "Rain Sensor", "Scope At Home", "Free Input", "Shutter 2 Open", "Shutter 2 Close"}
    ''' <summary>
    ''' Index 0 is blank, and each later index matches the TOutRole value of the same name, from 1
    ''' Rotate CCW to 18 Weather Protect.
    ''' </summary>
    Public DefOutputName() As String = New String() {"", "Rotate CCW", "Rotate CW", "Shutter Open", "Shutter Close", "Telescope", "CCD", "Light", "FAN", "Relase 1", "Relase 2", "Relase 3", "Relase 4", "Shutter 2 Open", "Shutter 2 Close", "Shift", "Scope Sync", "Wind Sync", "Weather Protect"}
    ''' <summary>
    ''' Both limits hold counter counts, not angles, and stay 0 until CardOpen fills them from
    ''' settings.
    ''' </summary>
    Private s_RotateLimitFrom As Long = 0
    Private s_RotateLimitTo As Long = 0

    Enum TInpRole As Byte
        'declaration is const'
        AzCounter = 1
        RotateCCW = 2
        AtHome = 3
        Shutter_1_Open = 4
        Shutter_1_Close = 5
        Shutter_2_Open = 6
        Shutter_2_Close = 7
        ScopeAthome = 8
        RainSensor = 9
        CloudSensor = 10
        ObservatorySafe = 11
        PowerFailure = 12
        FreeInput = 13
    End Enum

    Enum TOutRole
        RotateCCW = 1
        RotateCW = 2
        Shutter_1_Open = 3
        Shutter_1_Close = 4
        TelescopeOnOff = 5
        CCDOnOff = 6
        LightOnOff = 7
        FanOnOff = 8
        Rel1 = 9
        Rel2 = 10
        Rel3 = 11
        Rel4 = 12
        Shutter_2_Open = 13
        Shutter_2_Close = 14
        Shift = 15
        ScopeSync = 16
        WindSync = 17
        WeatherProtect = 18
    End Enum

    ''' <summary>
    ''' DomeUnknown is what the DomeCommand and DomeCommandOld getters return when no card has been
    ''' created.
    ''' </summary>
    Enum TDomeState
        DomeUnknown = -1
        DomeStop = 0
        DomeRotateCCW = 1
        DomeRotateCW = 2
        DomeRotateTo = 3
        DomeFindHome = 4
        DomeOnStanBy = 5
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
        DomeDerotate
        DomePause
        DomeSyncWithWind
        DomeOnStandBy
    End Enum

    ''' <summary>
    ''' ShutterUnknown is returned by ShutterState and ShutterCommand when no card exists.
    ''' </summary>
    Enum TShutterState
        ShutterUnknown = -1
        ShutterStop = 0
        ShutterIsOpening = 1
        ShutterIsClosing = 2
        ShutterIsOpen = 3
        ShutterIsClose = 4
    End Enum

    ''' <summary>
    ''' The range bounds are angles compared with azimuths in 0..360. Equal bounds switch range
    ''' checking off: both at 0 skips it in DomeAz_OutOff_Limits, and any equal pair takes the
    ''' shortest way in GoToAz_Cross_From_To_Limits.
    ''' </summary>
    Public Rotate_Range_From As Double = My.Settings.Def_Rotate_Range_From
    Public Rotate_Range_To As Double = My.Settings.Def_Rotate_Range_To
    ''' <summary>
    ''' Dividing an angle by CounterScale gives a counter count; with CounterScale 0.5, a 20 degree
    ''' move is 40 counts.
    ''' </summary>
    Public CounterScale = My.Settings.Def_CounterScale
    Public Max_Derotate_Angle = Math.Abs(My.Settings.Def_Max_Derotate_Angle)
    ''' <summary>
    ''' Computed once at construction from the settings value, so a later assignment to
    ''' Max_Derotate_Angle does not change it. With a setting of 720 and CounterScale 2, it is 360
    ''' counts.
    ''' </summary>
    Public Max_Derotate_Counter = Math.Abs(My.Settings.Def_Max_Derotate_Angle) / CounterScale

    Private DomeAzCounterFor360 = My.Settings.Def_DomeAzCounterFor360
    Private DomeAzCounter_Max = My.Settings.Def_DomeAzCounter_Max
    Private DomeAzCounter_Min = My.Settings.Def_DomeAzCounter_Min
    'Global-Variable'
    Dim m_GoToAz_In_Range As Boolean = True

    ReadOnly Property FTDIDeviceName() As String
        Get
            Return Card.ftdiDeviceName
        End Get
    End Property

    Function GetCardTypeFromSettings() As TCardTypes
        ' An unknown settings name falls back to the Simulator.
        Dim wCardType As TCardTypes = TCardTypes.stMiveViaUSBCard_Simulator
        Select Case My.Settings.Def_Card_Name
            Case "MiveViaUSB v1.0"
                wCardType = TCardTypes.stMiveViaUSBCard_v10
            Case "MiveViaUSB v1.1"
                wCardType = TCardTypes.stMiveViaUSBCard_v11
            Case "MiveViaUSB v1.2"
                wCardType = TCardTypes.stMiveViaUSBCard_v12
            Case "MiveViaUSB v2.0"
                wCardType = TCardTypes.stMiveViaUSBCard_v20
            Case "Simulator"
                wCardType = TCardTypes.stMiveViaUSBCard_Simulator
        End Select
        Return wCardType
    End Function
    '================
    ' Select Card kind
    '================
    Sub Card_Select(ByVal CardType As TCardTypes)
        ' The type is always recorded, but an instance is created only while Card is Nothing. A
        ' later call with another type keeps the existing instance, so CardType can then name a
        ' different card than the one in use.
        mCardType = CardType
        If Card Is Nothing Then
            Select Case mCardType
                Case TCardTypes.stMiveViaUSBCard_Simulator : Card = New MiveViaCard_Simulator
                Case TCardTypes.stMiveViaUSBCard_v10 : Card = New MiveViaCard_v10
                Case TCardTypes.stMiveViaUSBCard_v11 : Card = New MiveViaCard_v11
                Case TCardTypes.stMiveViaUSBCard_v12 : Card = New MiveViaCard_v12
                Case TCardTypes.stMiveViaUSBCard_v20 : Card = New MiveViaCard_v20
            End Select
        End If
    End Sub

    Property CardType() As TCardTypes
        Get
            Return mCardType
        End Get
        Set(ByVal value As TCardTypes)
            ' Only records the type; it neither creates nor replaces the card instance.
            mCardType = value
        End Set
    End Property
    '========================
    ' Input Role
    '========================
    Default Property Inp(ByVal i As TInpRole) As CheckState
        Get
            ' Without a card the getter reports Unchecked, but the setter has no such guard and
            ' fails on Nothing.
            If Card IsNot Nothing Then Return Card.inp(i)
            Return CheckState.Unchecked
        End Get
        Set(ByVal value As CheckState)
            Card.Inp(i) = value
        End Set
    End Property
    Property Out(ByVal i As TOutRole) As CheckState
        Get
            Return Card.out(i)

        End Get
        Set(ByVal value As CheckState)
            Card.Out(i) = value
        End Set
    End Property

    Property InputName(ByVal i As TInpRole) As String
        Get
            Return Card.InputName(i)
        End Get
        Set(ByVal value As String)
            Card.InputName(i) = value
        End Set
    End Property
    Property OutputName(ByVal i As TOutRole) As String
        Get
            Return Card.OutputName(i)
        End Get
        Set(ByVal value As String)
            Card.OutputName(i) = value
        End Set
    End Property
    Property InpRole(ByVal i As TInpRole) As TInpRole
        Get
            Return Card.InpRole(i)
        End Get
        Set(ByVal value As TInpRole)
            Card.InpRole(i) = value

        End Set
    End Property

    Property OutRole(ByVal i As TOutRole) As TOutRole
        Get
            Return Card.OutRole(i)
        End Get
        Set(ByVal value As TOutRole)
            Card.OutRole(i) = value
        End Set
    End Property
    ReadOnly Property CardName()
        Get
            Return Card.CardName
        End Get
    End Property
    '============================
    Function CardOpen()
        Dim retvalue
        ' The card's open result is returned unchanged, and the limits below are loaded whether or
        ' not opening succeeded.
        retvalue = Card.CardOpen

        ' Range 350..10 with CounterScale 0.5 gives RotateLimitFrom 700 and RotateLimitTo 20.
        RotateLimitFrom = (My.Settings.Def_Rotate_Range_From / My.Settings.Def_CounterScale)
        RotateLimitTo = (My.Settings.Def_Rotate_Range_To / My.Settings.Def_CounterScale)
        ' Max_Derotate_Counter is not recalculated here and keeps the value from construction.
        Max_Derotate_Angle = My.Settings.Def_Max_Derotate_Angle

        Return retvalue
    End Function
    '============================
    Sub CardClose()
        If Card IsNot Nothing Then Card.CardClose()
    End Sub
    '============================
    ReadOnly Property CardStateTxt() As String
        Get
            Return Card.CardStateTxt
        End Get
    End Property
    '============================
    ReadOnly Property CardExists() As Boolean
        Get
            Dim retvalue As Boolean = False
            ' Any exception from the late-bound CardExists call, such as a card type lacking it,
            ' is reported as False.
            Try
                If Card Is Nothing Then
                    retvalue = False
                Else
                    retvalue = Card.CardExists

                End If
            Catch ex As Exception
                retvalue = False
            End Try

            Return retvalue
        End Get
    End Property
    '============================
    'name Display'
    Property GetInputName(ByVal i As Byte) As String
        Get
            Return Card.GetInputName(i)
        End Get
        Set(ByVal value As String)
            Card.GetInputName(i) = value
        End Set
    End Property
    '============================
    'name Display'
    Property GetOutputName(ByVal i As Byte) As String
        Get
            Return Card.GetOutputName(i)
        End Get
        Set(ByVal value As String)
            Card.GetOutputName(i) = value
        End Set
    End Property
    '============================
    Sub SetInpOutRolesAndNamesFromDefSettings()
        Card.SetInpOutRolesAndNamesFromDefSettings()
    End Sub

    Property CardState_Old() As Long
        Get
            Return Card.CardState_Old
        End Get
        Set(ByVal value As Long)
            Card.CardState_Old = value
        End Set
    End Property

    ReadOnly Property CardState_Current() As Long
        Get
            Dim retvalue As Long = 0
            ' Returns 0 without reading the card when MiveViaUSB_cardExists_Top reports False for
            ' it.
            If MiveViaUSB_cardExists_Top(Card) = False Then Return retvalue
            retvalue = Card.CardState_Current
            Return retvalue
        End Get
    End Property

    Property DomeCommand() As TDomeState
        Get
            ' Reads from a missing card fall back to DomeUnknown, and writes are dropped.
            If Card IsNot Nothing Then Return Card.DomeCommand
            Return TDomeState.DomeUnknown
        End Get
        Set(ByVal value As TDomeState)
            If Card IsNot Nothing Then Card.DomeCommand = value
        End Set
    End Property

    Property DomeCommandOld() As TDomeState
        Get
            If Card IsNot Nothing Then Return Card.DomeCommandOld
            Return TDomeState.DomeUnknown
        End Get
        Set(ByVal value As TDomeState)
            Card.DomeCommandOld = value
        End Set
    End Property
    ReadOnly Property DomeState() As TDomeState
        Get
            Return Card.DomeState
        End Get
    End Property

    ReadOnly Property DomeStateTxt() As String
        Get
            Return Card.DomeStateTxt
        End Get
    End Property

    Property DomeRotateCCW() As CheckState
        Get
            ' With no card, the getter falls off its end and returns Unchecked, the CheckState
            ' default.
            If Card IsNot Nothing Then Return Card.DomeRotateCCW
        End Get
        Set(ByVal value As CheckState)
            ' Errors are swallowed, including the one raised when Card is Nothing, so the write
            ' simply has no effect.
            On Error Resume Next
            Card.DomeRotateCCW = value
        End Set
    End Property
    Property DomeRotateCW() As CheckState
        Get
            If Card IsNot Nothing Then Return Card.DomeRotateCW
        End Get
        Set(ByVal value As CheckState)
            On Error Resume Next
            Card.DomeRotateCW = value
        End Set
    End Property
    Property DomeStop() As CheckState
        Get
            If Card IsNot Nothing Then Return Card.DomeStop
        End Get
        Set(ByVal value As CheckState)
            On Error Resume Next
            Card.DomeStop = value
        End Set
    End Property

    Sub DomeRotate(ByVal direction As TDomeState, ByVal DeltaAzCounter As Long)
        ' Any failure inside the card call, or a missing card, is ignored, and the caller gets no
        ' indication.
        On Error Resume Next
        Card.DomeRotate(direction, DeltaAzCounter)
    End Sub

    Property ShutterCommand() As TShutterState
        Get
            If Card IsNot Nothing Then Return Card.ShutterCommand
            Return TShutterState.ShutterUnknown
        End Get
        Set(ByVal value As TShutterState)
            Card.ShutterCommand = value
        End Set
    End Property
    Property ShutterCommandOld() As TShutterState
        Get
            If Card IsNot Nothing Then Return Card.ShutterCommandOld
        End Get
        Set(ByVal value As TShutterState)
            Card.ShutterCommandOld = value
        End Set
    End Property

    ReadOnly Property ShutterState() As TShutterState
        Get
            If Card IsNot Nothing Then
                Dim wShutterState As TShutterState
                ' When the card reports a stopped shutter, the counter decides the state. Counter
                ' 0 means closed; a counter equal to Shutter_1_Counter_MaxValue (say 1200) means
                ' open; any value in between stays ShutterStop. Only shutter 1 is considered.
                wShutterState = Card.Shutter_1_State
                If wShutterState = TShutterState.ShutterStop Then
                    If Card.shutter_1_Counter = 0 Then wShutterState = TShutterState.ShutterIsClose
                    If Card.shutter_1_Counter = Card.Shutter_1_Counter_MaxValue Then wShutterState = TShutterState.ShutterIsOpen
                End If
                Return wShutterState
            End If
            Return TShutterState.ShutterUnknown
        End Get
    End Property
    ReadOnly Property ShutterStateTxt() As String
        Get
            Dim wShutterState As String = ""
            ' Without a card the text is an empty string.
            If Card IsNot Nothing Then Return Card.Shutter_1_StateTxt
            Return wShutterState
        End Get
    End Property


    Property Shutter_1_Open() As CheckState
        Get
            ' Falls off the getter and returns Unchecked when Card is Nothing.
            If Card IsNot Nothing Then Return Card.Shutter_1_Open
        End Get
        Set(ByVal value As CheckState)
            On Error Resume Next
            Card.Shutter_1_Open = value
        End Set
    End Property
    Property Shutter_1_Close() As CheckState
        Get
            If Card IsNot Nothing Then Return Card.Shutter_1_Close
        End Get
        Set(ByVal value As CheckState)
            On Error Resume Next
            Card.Shutter_1_Close = value
        End Set
    End Property

    Property Shutter_1_Stop() As CheckState
        Get
            ' No Nothing check here, so reading without a card raises.
            Return Card.Shutter_1_Stop
        End Get
        Set(ByVal value As CheckState)
            On Error Resume Next
            Card.Shutter_1_Stop = value
        End Set
    End Property
    Property Shutter_2_Open() As CheckState
        Get
            If Card IsNot Nothing Then Return Card.Shutter_2_Open
        End Get
        Set(ByVal value As CheckState)
            On Error Resume Next
            Card.Shutter_2_Open = value
        End Set
    End Property
    Property Shutter_2_Close() As CheckState
        Get
            If Card IsNot Nothing Then Return Card.Shutter_2_Close
        End Get
        Set(ByVal value As CheckState)
            On Error Resume Next
            Card.Shutter_2_Close = value
        End Set
    End Property

    Property Shutter_2_Stop() As CheckState
        Get
            Return Card.Shutter_2_Stop
        End Get
        Set(ByVal value As CheckState)
            On Error Resume Next
            Card.Shutter_2_Stop = value
        End Set
    End Property

    Property TelescopeOnOff() As CheckState
        Get
            Return Card.TelescopeOnOff
        End Get
        Set(ByVal value As CheckState)
            On Error Resume Next
            Card.TelescopeOnOff = value
        End Set
    End Property
    Property CCDOnOff() As CheckState
        Get
            Return Card.CCDOnOff
        End Get
        Set(ByVal value As CheckState)
            On Error Resume Next
            Card.CCDOnOff = value
        End Set
    End Property
    Property LightOnOff() As CheckState
        Get
            Return Card.LightOnOff
        End Get
        Set(ByVal value As CheckState)
            On Error Resume Next
            Card.LightOnOff = value
        End Set
    End Property
    Property FanOnOff() As CheckState
        Get
            Return Card.FanOnOff
        End Get
        Set(ByVal value As CheckState)
            On Error Resume Next
            Card.FanOnOff = value
        End Set
    End Property
    Property REL1_OnOff() As CheckState
        Get
            On Error Resume Next
            ' If the card lacks the relay or the call fails, the getter returns Unchecked.
            Return Card.REL1_OnOff
        End Get
        Set(ByVal value As CheckState)
            On Error Resume Next
            Card.REL1_OnOff = value
        End Set
    End Property
    Property REL2_OnOff() As CheckState
        Get
            On Error Resume Next
            Return Card.REL2_OnOff
        End Get
        Set(ByVal value As CheckState)
            On Error Resume Next
            Card.REL2_OnOff = value
        End Set
    End Property
    Property REL3_OnOff() As CheckState
        Get
            On Error Resume Next
            Return Card.REL3_OnOff
        End Get
        Set(ByVal value As CheckState)
            On Error Resume Next
            Card.REL3_OnOff = value
        End Set
    End Property
    Property REL4_OnOff() As CheckState
        Get
            On Error Resume Next
            Return Card.REL4_OnOff
        End Get
        Set(ByVal value As CheckState)
            On Error Resume Next
            Card.REL4_OnOff = value
        End Set
    End Property
    '----
    Property Shift() As CheckState
        Get
            On Error Resume Next
            Return Card.Shift
        End Get
        Set(ByVal value As CheckState)
            On Error Resume Next
            Card.Shift = value
        End Set
    End Property
    Property ScopeSync() As CheckState
        Get
            On Error Resume Next
            Return Card.ScopeSync
        End Get
        Set(ByVal value As CheckState)
            On Error Resume Next
            Card.ScopeSync = value
        End Set
    End Property
    Property WindSync() As CheckState
        Get
            On Error Resume Next
            Return Card.WindSync
        End Get
        Set(ByVal value As CheckState)
            On Error Resume Next
            Card.WindSync = value
        End Set
    End Property
    Property WeatherProtect() As CheckState
        Get
            On Error Resume Next
            Return Card.WeatherProtect
        End Get
        Set(ByVal value As CheckState)
            On Error Resume Next
            Card.WeatherProtect = value
        End Set
    End Property

    Sub CardSetCounterDebounceTime_Sensors(ByVal DebounceTime As Integer)
        On Error Resume Next
        ' A card type without debounce support is ignored silently.
        Card.CardSetDebounceTime_Sensors(DebounceTime)
    End Sub

    Sub CardSetCounterDebounceTime_Counter(ByVal DebounceTime As Integer)
        On Error Resume Next
        Card.CardSetDebounceTime_Counter(DebounceTime)
    End Sub
    Sub CardClearAllDigital()
        On Error Resume Next
        Card.CardClearAllDigital()
    End Sub
    Sub CardSetDigitalChannel(ByVal Channel As TOutRole)
        On Error Resume Next
        ' Channel is passed as the TOutRole value, so for example Rotate CW is channel 2.
        Card.CardSetDigitalChannel(Channel)
    End Sub
    Sub CardClearDigitalChannel(ByVal Channel As TOutRole)
        On Error Resume Next
        Card.CardClearDigitalChannel(Channel)
    End Sub

    Sub setStateOutDigitalChannel(ByVal Channel As TOutRole, ByVal state As CheckState)
        On Error Resume Next
        Card.setStateOutDigitalChannel(Channel, state)
    End Sub

    Sub CardResetCounter(ByVal CounterNr As Integer)
        On Error Resume Next
        Card.CardResetCounter(CounterNr)
    End Sub

    Function CardReadCounter(ByVal CounterNr As Integer, Optional ByVal direction As TDomeState = TDomeState.DomeStop) As Integer
        On Error Resume Next
        ' On any error the function returns 0, which a caller cannot tell apart from a real zero
        ' count.
        Return Card.CardReadCounter(CounterNr, direction)
    End Function

    Property OnOffAllState() As CheckState
        Get
            Return Card.OnOffAllState
        End Get
        Set(ByVal value As CheckState)
            On Error Resume Next
            Card.OnOffAllState = value
        End Set
    End Property

    Property ErrorNumber()
        Get
            Return Card.ErrorNumber
        End Get
        Set(ByVal value)
            Card.ErrorNumber = value
        End Set
    End Property

    ReadOnly Property CardVersionFirmware() As String
        Get
            Return Card.CardVersionFirmware
        End Get
    End Property
    ReadOnly Property CardVersionFirmwareRotary() As String
        Get
            On Error Resume Next
            Return Card.CardVersionFirmwareRotary
        End Get
    End Property

    ReadOnly Property CardVersionDll() As String
        Get
            Return Card.CardVersionDll
        End Get
    End Property

    Sub RestartUSBPort()
        Card.RestartUSBPort()
    End Sub

    Sub FindHome()
        Card.FindHome()
    End Sub

    Property Shutter_AutoClose_Events() As Integer
        Get
            On Error Resume Next
            Return Card.Shutter_AutoClose_Events
        End Get
        Set(ByVal value As Integer)
            On Error Resume Next
            Card.Shutter_AutoClose_Events = 0
        End Set
    End Property

    Property SavePosition() As Boolean
        Get
            ' No error handling here: a missing card raises to the caller.
            Return Card.SavePosition
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                Card.SavePosition = True
            Else
                Card.SavePosition = False
            End If
        End Set
    End Property

    ReadOnly Property CounterAz() As Long
        Get
            On Error Resume Next
            Return Card.CounterAz
        End Get
    End Property

    'Multiturn Defs'
    ReadOnly Property CardRotateCounter_Get() As Long
        Get
            Dim retvalue As Long = 0
            ' Returns 0 when no card exists, instead of raising.
            If Card IsNot Nothing Then retvalue = Card.CardRotateCounter_Get
            Return retvalue
        End Get
    End Property

    Sub CardRotateCounter_Reset()
        Card.CardRotateCounter_Reset()
    End Sub


    ReadOnly Property CardRotateCounter_Read()
        Get
            Return Card.CardRotateCounter_Read
        End Get
    End Property
    '-----'
    Property PowerOnOff() As Boolean
        Get
            On Error Resume Next
            Return Card.PowerOnOff
        End Get
        Set(ByVal value As Boolean)
            On Error Resume Next
            Card.PowerOnOff = value
        End Set
    End Property
    Property Shutter_Power_OnlyAtHomePosition()
        Get
            On Error Resume Next
            Return Card.Shutter_Power_OnlyAtHomePosition
        End Get
        Set(ByVal value)
            On Error Resume Next
            Card.Shutter_Power_OnlyAtHomePosition = value
        End Set
    End Property

    Property RotateLimitFrom() As Long
        Get
            Return s_RotateLimitFrom
        End Get
        Set(ByVal value As Long)
            s_RotateLimitFrom = value
        End Set
    End Property

    Property RotateLimitTo() As Long
        Get
            Return s_RotateLimitTo
        End Get
        Set(ByVal value As Long)
            s_RotateLimitTo = value
        End Set
    End Property

    Function DomeAz_OutOff_Limits(ByVal Az As Double, ByVal RotateCounter As Long) As Boolean
        Dim OutOff As Boolean = False
        ' The derotation check runs first. When the absolute rotate counter exceeds
        ' Max_Derotate_Counter the azimuth is out of limits whatever its value, and a
        ' Max_Derotate_Counter of 0 disables this check.
        If (Math.Abs(RotateCounter) > Max_Derotate_Counter) And (Max_Derotate_Counter > 0) Then Return True
        ' The range test runs only when at least one bound is nonzero.
        If RotateRange_Value_Sets() = True Then
            If Rotate_Range_From < Rotate_Range_To Then
                ' Normal range. With 90..270, Az 300 is out and Az 180 is in.
                OutOff = Not myDome.InRange(Rotate_Range_From, Rotate_Range_To, Az)
            End If
            If Rotate_Range_From > Rotate_Range_To Then
                ' Range wrapping through 0, tested as two pieces. With 350..10, Az 5 is in via
                ' 0..10, and Az 180 is out. Equal nonzero bounds match neither branch and give
                ' False.
                OutOff = Not (myDome.InRange(Rotate_Range_From, 360, Az) Or myDome.InRange(0, Rotate_Range_To, Az))
            End If
        End If
        Return OutOff
    End Function

    Function Opisite_Direction(ByVal direction As TDomeState)
        ' Any state other than the two rotations is returned unchanged.
        Dim opposite As TDomeState = direction
        Select Case direction
            Case TDomeState.DomeRotateCCW : opposite = TDomeState.DomeRotateCW
            Case TDomeState.DomeRotateCW : opposite = TDomeState.DomeRotateCCW
        End Select
        Return opposite
    End Function

    Function Delta_Az_Counter_Precise(ByVal Az As Double, ByVal GoToAz As Double, ByVal direction As TDomeState) As Long
        ' Measuring from Az itself makes DeltaGoToAz the clockwise angle from Az to GoToAz, folded
        ' into 0..360.
        Dim zeroAz As Double = Az
        Dim DeltaAz As Double = Az - zeroAz
        Dim DeltaGoToAz As Double = GoToAz - zeroAz
        ' Az 350 to GoToAz 10 gives 10 - 350 = -340, which becomes 20.
        If DeltaGoToAz < 0 Then DeltaGoToAz += 360
        Dim d_way_rad As Double = 0
        ' CW travels that angle and CCW travels its complement, so the example gives 20 for CW and
        ' 340 for CCW. Any other direction leaves 0.
        If direction = TDomeState.DomeRotateCW Then d_way_rad = DeltaGoToAz
        If direction = TDomeState.DomeRotateCCW Then d_way_rad = 360 - DeltaGoToAz
        ' The Double is converted to Long by rounding. With CounterScale 0.5, 20 degrees gives 40
        ' counts and 340 gives 680.
        Dim CounterDistanze As Long = Math.Abs(d_way_rad / CounterScale)
        ' A count that myDome.InRange places between 0 and 1 is raised to 1, so a requested move
        ' produces at least one count.
        If myDome.InRange(0, 1, CounterDistanze) = True Then CounterDistanze = 1
        Return CounterDistanze
    End Function

    Function Delta_Az_Counter(ByVal Az As Double, ByVal GoToAz As Double, ByVal direction As TDomeState) As Long
        ' Azimuths that myDome.AngleIsEqual treats as the same need no move, so this returns 0
        ' before the minimum-of-one rule can apply.
        If myDome.AngleIsEqual(Az, GoToAz) = True Then Return 0
        Return Delta_Az_Counter_Precise(Az, GoToAz, direction)
    End Function

    Function Derotate_Angle_In_Range(ByVal Az As Double, ByVal GoToAz As Double, ByVal direction As TDomeState) As Boolean
        Dim Drotate_InRange As Boolean
        ' A zero maximum angle disables the check, and a stop command or stop direction always
        ' passes.
        If Max_Derotate_Angle = 0 Then Return True
        If DomeCommand = TDomeState.DomeStop Or direction = TDomeState.DomeStop Then Return True
        Dim delta As Long = Delta_Az_Counter(Az, GoToAz, direction)
        Dim RotateCounter As Integer = 0
        ' CCW adds the planned counts to myDome.DomeRotateCounter and CW subtracts them. Counter
        ' 300 plus 100 CCW gives 400, which is outside a Max_Derotate_Counter of 360. Any other
        ' direction leaves 0, which is in range.
        Select Case direction
            Case TDomeState.DomeRotateCCW
                RotateCounter = myDome.DomeRotateCounter + delta
            Case TDomeState.DomeRotateCW
                RotateCounter = myDome.DomeRotateCounter - delta
        End Select
        Drotate_InRange = (myDome.InRange(-Max_Derotate_Counter, Max_Derotate_Counter, RotateCounter) Or (Max_Derotate_Angle = 0))
        Return Drotate_InRange
    End Function

    Function GoToAz_Cross_From_To_Limits(ByVal Az As Double, ByVal GoToAz As Double, ByRef direction As TDomeState, ByRef Dome_Way_Angle As Double, ByRef Dome_Way_Counter As Long) As Boolean
        ' A stopped dome returns False at once, leaving the ByRef outputs and m_GoToAz_In_Range as
        ' they were.
        If DomeCommand = TDomeState.DomeStop Then Return False
        Dim Az_Crossing_From_To_Limits As Boolean = True
        Dim d_way_rad As Double
        Dim d_way_minimal As Double
        Dim d_way_way1 As Boolean
        Dim d_way_way2 As Boolean

        ' Past the stop check, the outputs are reset and the in-range flag is cleared before any
        ' other exit.
        direction = TDomeState.DomeStop
        Dome_Way_Angle = 0
        Dome_Way_Counter = 0
        m_GoToAz_In_Range = False 'Target_Az_Tobe Not in range'

        'Original Axis ist zeroAz'
        Dim zeroAz As Double = -Rotate_Range_From
        ' Angles are shifted so the range start becomes 0 and DeltaLimitTo is the range width.
        ' With range 0..300 and Az 10, DeltaAz is 10 and the width is 300.
        Dim DeltaAz As Double = Az - Rotate_Range_From
        Dim DeltaGoToAz As Double = GoToAz - Rotate_Range_From
        Dim DeltaLimitTo As Double = Rotate_Range_To - Rotate_Range_From 'Azimut_to'
        If DeltaAz < 0 Then DeltaAz += 360
        If DeltaGoToAz < 0 Then DeltaGoToAz += 360
        If DeltaLimitTo < 0 Then DeltaLimitTo += 360

        ' The shortest way is chosen: a positive difference is CW, and a difference of 180 or more
        ' is replaced by its complement in the opposite direction. Az 10 to GoToAz 290 gives 280,
        ' then 80 CCW, and d_way_minimal 280.
        d_way_rad = GoToAz - Az
        If d_way_rad > 0 Then           'new way greater than old way
            direction = TDomeState.DomeRotateCW
        Else
            direction = TDomeState.DomeRotateCCW
        End If
        If Math.Abs(d_way_rad) >= 180 Then      'new way greater than 180
            d_way_rad = 360 - Math.Abs(d_way_rad)
            direction = Opisite_Direction(direction)
        End If
        d_way_rad = Math.Abs(d_way_rad)
        d_way_minimal = 360 - d_way_rad

        ' Equal bounds mean no excluded zone, so the shortest way is used and the flag is set.
        If (Rotate_Range_To = Rotate_Range_From) Then
            Dome_Way_Angle = d_way_rad
            Dome_Way_Counter = Dome_Way_Angle / CounterScale
            m_GoToAz_In_Range = True
            Return False
        End If

        'GoToaz In Range?
        If (DeltaGoToAz > DeltaLimitTo) Then Return True

        'GoToAz crossing via Range?'
        d_way_way2 = True
        ' Reaching here, the shifted target lies within 0..DeltaLimitTo, because a target past the
        ' width has already returned True with the flag false. way1 detects a CW move past the
        ' range end and way2 a CCW move below the range start. Values are rounded to 4 places so a
        ' move that ends exactly on a bound does not count as crossing.
        d_way_way1 = ((Math.Round(DeltaAz, 4) + Math.Round(d_way_rad, 4)) > (Math.Round(DeltaLimitTo, 4)) And direction = TDomeState.DomeRotateCW)
        ' With range 0..300, Az 10 and 80 CCW: 10 - 80 = -70 < 0, so the short way crosses the
        ' excluded zone.
        d_way_way2 = ((Math.Round(DeltaAz, 4) - Math.Round(d_way_rad, 4)) < (Math.Round(0, 4)) And direction = TDomeState.DomeRotateCCW)
        If (d_way_way1 Or d_way_way2) Then d_way_way2 = True Else d_way_way2 = False
        ' No crossing, so the shortest way is taken.
        If (d_way_way2 = False) Then
            Dome_Way_Angle = d_way_rad
            Dome_Way_Counter = Dome_Way_Angle / CounterScale
            m_GoToAz_In_Range = True
            Return False
        End If

        If (d_way_way2 = True) Then
            ' Crossing, so the long way is taken in the reverse direction. In the example that is
            ' 280 degrees CW, or 560 counts at CounterScale 0.5.
            Dome_Way_Angle = d_way_minimal
            Dome_Way_Counter = Dome_Way_Angle / CounterScale
            direction = Opisite_Direction(direction)
            m_GoToAz_In_Range = True
            Return False
        End If
        Return True
    End Function

    Function GoToAz_In_Range(ByVal Az As Double, ByVal GoToAz As Double, ByRef direction As TDomeState) As Boolean
        ' The arguments are not used: the result is the flag left by the last
        ' GoToAz_Cross_From_To_Limits call. When that flag is false, the card's ErrorNumber is set
        ' to 107.
        If m_GoToAz_In_Range = False Then
            Card.ErrorNumber = 107
        End If
        Return m_GoToAz_In_Range
    End Function

    Function RotateRange_Value_Sets() As Boolean
        ' True unless both bounds are exactly 0. Range 0..0 gives False; 0..300 gives True.
        Dim Rotate_Range_Value_Sets As Boolean = (Not (Rotate_Range_From = 0.0) Or Not (Rotate_Range_To = 0.0))
        Return Rotate_Range_Value_Sets
    End Function

    ReadOnly Property ErrorNumStr() As String
        Get
            Return Card.ErrorNumStr
        End Get
    End Property

    ReadOnly Property ErrorInfo()
        Get
            Return Card.ErrorInfo
        End Get
    End Property

    ReadOnly Property Multimeter_LinkStrength()
        Get
            On Error Resume Next
            ' Multimeter readers return Nothing when the card lacks the reading or the call fails.
            Return Card.Multimeter_LinkStrength
        End Get
    End Property

    ReadOnly Property Multimeter_Temperature_In()
        Get
            On Error Resume Next
            Return Card.Multimeter_Temperature_In
        End Get
    End Property
    ReadOnly Property Multimeter_Temperature_Out()
        Get
            On Error Resume Next
            Return Card.Multimeter_Temperature_Out
        End Get
    End Property

    ReadOnly Property Multimeter_Temperature_HumiditySensor()
        Get
            On Error Resume Next
            Return Card.Multimeter_Temperature_HumiditySensor
        End Get
    End Property


    ReadOnly Property Multimeter_Humidity()
        Get
            On Error Resume Next
            Return Card.Multimeter_Humidity
        End Get
    End Property

    ReadOnly Property Multimeter_Preassure()
        Get
            On Error Resume Next
            Return Card.Multimeter_Preassure
        End Get
    End Property

    ReadOnly Property Multimeter_PowerSource12V_Internal_Main()
        Get
            On Error Resume Next
            Return Card.Multimeter_PowerSource12V_Internal_Main
        End Get
    End Property
    ReadOnly Property Multimeter_PowerSource12V_Internal_Shutter()
        Get
            On Error Resume Next
            Return Card.Multimeter_PowerSource12V_Internal_Shutter
        End Get
    End Property
    ReadOnly Property Multimeter_PowerSource12V_Battery_Main()
        Get
            On Error Resume Next
            Return Card.Multimeter_PowerSource12V_Battery_Main
        End Get
    End Property
    ReadOnly Property Multimeter_PowerSource12V_Battery_Shutter()
        Get
            On Error Resume Next
            Return Card.Multimeter_PowerSource12V_Battery_Shutter
        End Get
    End Property

    ReadOnly Property Input_PowerFailure() As CheckState
        Get
            On Error Resume Next
            Return Card.Input_PowerFailure
        End Get
    End Property
    ReadOnly Property Input_RainSensor() As CheckState
        Get
            On Error Resume Next
            Return Card.Input_RainSensor
        End Get
    End Property
    ReadOnly Property Input_ObservatorySafe() As CheckState
        Get
            On Error Resume Next
            Return Card.Input_ObservatorySafe
        End Get
    End Property
    ReadOnly Property Input_ScopeAtHomeSensor() As CheckState
        Get
            On Error Resume Next
            Return Card.Input_ScopeAtHomeSensor
        End Get
    End Property
    ReadOnly Property Input_FreeInputSensor() As CheckState
        Get
            On Error Resume Next
            Return Card.Input_FreeInputSensor
        End Get
    End Property
    ReadOnly Property Input_CloudSensor() As CheckState
        Get
            On Error Resume Next
            Return Card.Input_CloudSensor
        End Get
    End Property

    ''' <summary>
    ''' Return type of both power readers. GetPowerStatus substitutes PowerOk when the call fails.
    ''' </summary>
    Enum PowerStatus As Byte
        PowerFail = 0
        PowerOk = 1
        PowerGoToFail = 2
    End Enum

    ReadOnly Property ReadPowerSoursceStatus() As PowerStatus
        Get
            On Error Resume Next
            Return Card.ReadPowerSoursceStatus()
        End Get
    End Property

    ReadOnly Property GetPowerStatus() As PowerStatus
        Get
            Dim retvalue As PowerStatus
            Try
                ' Any exception, including a card type without power reporting, is reported as
                ' PowerOk.
                retvalue = Card.GetPowerStatus()
            Catch ex As Exception
                retvalue = PowerStatus.PowerOk
            End Try
            Return retvalue
        End Get
    End Property

    Property Shutter_1_Counter() As Long
        Get
            On Error Resume Next
            ' On failure the getter returns 0, which ShutterState-style checks would treat as
            ' closed.
            Return Card.Shutter_1_Counter
        End Get
        Set(ByVal value As Long)
            On Error Resume Next
            Card.Shutter_1_Counter = value
        End Set
    End Property
    Property Shutter_2_Counter() As Long
        Get
            On Error Resume Next
            Return Card.Shutter_2_Counter
        End Get
        Set(ByVal value As Long)
            On Error Resume Next
            Card.Shutter_2_Counter = value
        End Set
    End Property
    ReadOnly Property Shutter_1_Counter_Get() As Long
        Get
            On Error Resume Next
            Return Card.Shutter_1_Counter_Get
        End Get
    End Property
    ReadOnly Property Shutter_2_Counter_Get() As Long
        Get
            On Error Resume Next
            Return Card.Shutter_2_Counter_Get
        End Get
    End Property

    Property Shutter_1_Counter_MaxValue() As Long
        Get
            ' ShutterState compares shutter 1's counter with this value to decide that the shutter
            ' is fully open.
            Return Card.Shutter_1_Counter_MaxValue
        End Get
        Set(ByVal value As Long)
            Card.Shutter_1_Counter_MaxValue = value
        End Set
    End Property
    Property Shutter_2_Counter_MaxValue() As Long
        Get
            Return Card.Shutter_2_Counter_MaxValue
        End Get
        Set(ByVal value As Long)
            Card.Shutter_2_Counter_MaxValue = value
        End Set
    End Property

    ReadOnly Property Shutter_1_Degrees_Position() As Double
        Get
            Return Card.Shutter_1_Degrees_Position
        End Get
    End Property
    ReadOnly Property Shutter_2_Degrees_Position() As Double
        Get
            Return Card.Shutter_2_Degrees_Position
        End Get
    End Property

End Class

''' <summary>
''' The state Config asks of the card's auto-close events when it saves.
''' </summary>
Public Enum CardDllEvent
    dllEventEnable = 1
End Enum
