' Drives a USB relay card for an observatory dome through DCMlib.DCMClass. CardOpen finds the card
' (through CardInit, which also loads the role and name tables from My.Settings), opens it and
' then sets the azimuth counter limits. After that the caller polls CardState_Current: it reads
' every line as one word and rebuilds the role-indexed Inp/Out caches when that word differs from
' CardState_Old. Relay setters switch lines through setStateOutDigitalChannel, which maps a role
' to a card line through OutRole, while all state getters read only the caches, so they lag by one
' poll. Shutter ticks, the power-fail delay and shutter degrees live in fields that move each time
' their getters are read, so results depend on the polling rate.
Imports ASCOM.SolraVex.CardIo
Imports System.Collections.Concurrent
Imports System.Runtime.InteropServices
Imports System.Text


''' <summary>
''' Driver for the MiveVia USB relay card, built on DCMlib.DCMClass. Card lines are read into
''' role-indexed Inp/Out caches, and every card call writes its result into MyError.ErrorNum, which
''' CardExists checks.
''' </summary>
Public Class MiveViaCard_v11

#Region "Variables & Arrays"

    '---------------------------------------------------------------------------------------------------------------------------------

    Public DefInputName() As String = {
        "",
        "AzCounter",
        "RotateCCW",
        "AtHome",
        "Shutter 1 Open",           'D4
        "Shutter 1 Close",          'D5
        "PowerFailure",          'D6
        "Observatory Safe",          'D7
        "Cloud Sensor",          'D8
        "Rain Sensor",          'D9
        "Scope At Home",          'D17
        "Free Input",      'D16
        "Shutter 2 Open",           '21
        "Shutter 2 Close"           '22
    }
    ''' <summary>
    ''' Default output labels, indexed by output role value. Its 19 entries (0 to 18) match the size
    ''' of mOut, so every role slot has a label. GetOutputNamesFromDefSettings later replaces 14 of
    ''' them with names from My.Settings.
    ''' </summary>
    Public DefOutputName() As String = {
        "",
        "Rotate CCW",
        "Rotate CW",
        "Shutter Open",             'D24
        "Shutter Close",              'D25
        "Telescope",
        "CCD",
        "Light",
        "FAN",
        "Relase 1",
        "Relase 2",
        "Relase 3",
        "Relase 4",
        "Shutter 2 Open",          'D26
        "Shutter 2 Close",           'D27
        "",
        "",
        "",
        ""
    }

    ''' <summary>
    ''' Input cache indexed by TInpRole value, with 14 slots. CardInit clears slots 1 to 13 and
    ''' CardState_Current refreshes them from the card; neither loop touches slot 0.
    ''' </summary>
    Private mInp(13) As CheckState
    ''' <summary>
    ''' Output cache indexed by TOutRole value, with 19 slots. CardInit clears slots 1 to 18, but
    ''' CardState_Current refreshes only slots 1 to 14 from the card, so slots 15 to 18 keep
    ''' whatever was last written through Out.
    ''' </summary>
    Private mOut(18) As CheckState


    ' PRIVATE VARIABLES OR PROPERTIES UTILIZATE FOR MAKE CARD WORKS 'JUST DO NOT TOUCH THIS AREA

    Private mInputName() As String = DefInputName
    ''' <summary>
    ''' Assigning an array copies the reference and not the elements, so mInputName is the
    ''' DefInputName array and mOutputName is the DefOutputName array. Renaming a role through
    ''' InputName or OutputName therefore also changes the public Def arrays.
    ''' </summary>
    Private mOutputName() As String = DefOutputName
    ''' <summary>
    ''' Input role map: entry r holds the role whose InpN property GetInput reads for role r.
    ''' GetInputRoleFromDefSettings fills it from My.Settings.
    ''' </summary>
    Private mInpRole(13) As TInpRole
    ''' <summary>
    ''' Output role map: entry r is the line number that CardSetDigitalChannel and
    ''' CardClearDigitalChannel send to the card, and the OutN property that GetOutput reads. Only
    ''' 14 entries are loaded from settings; the rest keep the enum's zero value.
    ''' </summary>
    Private mOutRole(18) As TOutRole
    ''' <summary>
    ''' A single DCMClass instance serves the whole driver; every card call passes CardHandler and
    ''' leaves its status in MyError.ErrorNum.
    ''' </summary>
    Private Card As New DCMlib.DCMClass
    ''' <summary>
    ''' Handle returned by OpenDevices. A value of 0 means not open, and CardClose only calls
    ''' CloseDevice when the handle is above 0.
    ''' </summary>
    Private CardHandler = 0
    ''' <summary>
    ''' Device count from FindDevices. While it is 0, CardOpen runs CardInit again, and CardExists
    ''' and CardStateTxt report no card.
    ''' </summary>
    Private CardCounts = 0
    ''' <summary>
    ''' Passed to FindDevices and later indexed by My.Settings.Def_Card_USBdress in CardOpen and
    ''' FTDIDeviceName.
    ''' </summary>
    Private CardList As Object = Nothing
    ''' <summary>
    ''' Last raw word read by CardState_Current. Every InpN and OutN property decodes its bit from
    ''' this field, so they show the card as it was at the last poll.
    ''' </summary>
    Private CardState As ULong = 0
    Private CardStateCurrent As ULong = 0
    ''' <summary>
    ''' CardState_Current compares each new read against this value, and any difference rebuilds the
    ''' caches. It changes only through CardState_Old and through the relay flag setters, which
    ''' write 1 to force a rebuild.
    ''' </summary>
    Private CardStateOld As ULong = 0
    Private CardActionCurrent As CardIo.TAction
    Private CardActionOld As CardIo.TAction

    ''' <summary>
    ''' Written by DomeState and by FindHome, and read by DomeStateTxt, so the text shows whichever
    ''' of those two ran last.
    ''' </summary>
    Private Dome_State As CardIo.TDomeState = CardIo.TDomeState.DomeStop
    Private Dome_Command As CardIo.TDomeState = CardIo.TDomeState.DomeStop
    Private Dome_Command_Old As CardIo.TDomeState = CardIo.TDomeState.DomeStop
    Private Shutter_State As CardIo.TShutterState = CardIo.TShutterState.ShutterStop
    Private Shutter_Command As CardIo.TShutterState = CardIo.TShutterState.ShutterStop
    Private Shutter_Command_Old As CardIo.TShutterState = CardIo.TShutterState.ShutterStop
    Private mOnOfAllState As CheckState = CheckState.Unchecked
    ''' <summary>
    ''' Shared status slot. Each Card call receives MyError.ErrorNum and leaves its own result
    ''' there, so a later call replaces the status of an earlier one.
    ''' </summary>
    Private MyError As New MyError, m_Shutter_Move_Counter_2 = 0
    Private m_REL1_OnOff As CheckState = CheckState.Unchecked
    Private m_REL2_OnOff As CheckState = CheckState.Unchecked
    Private m_REL3_OnOff As CheckState = CheckState.Unchecked
    Private m_REL4_OnOff As CheckState = CheckState.Unchecked
    Private m_Shift As CheckState = CheckState.Unchecked
    Private m_ScopeSync As CheckState = CheckState.Unchecked
    Private m_WindSync As CheckState = CheckState.Unchecked

    REM in-format parameters

    Private m_CounterAz As Long = 0
    Private m_Shutter_Power_OnlyAtHomePosition As Boolean
    Private mSavePosition As Boolean = True
    ''' <summary>
    ''' Holds the last value read by CardRotateCounter_Read; CardRotateCounter_Get returns it
    ''' without calling the card.
    ''' </summary>
    Private m_CardRotateCounter As Long = 0
    Private m_PowerState = True
    ''' <summary>
    ''' Bit mask of auto-close sources: 1 rain, 2 cloud, 4 no power, 8 low shutter battery, 16 PC
    ''' link, 32 free input, 64 low dome battery. The Shutter_AutoClose_Events setter builds it.
    ''' </summary>
    Private m_AutoClose_Events As Long
    Private m_PowerFailure = CheckState.Unchecked
    Private s_WeatherProtect As CheckState = CheckState.Unchecked
    ''' <summary>
    ''' ReadPowerSoursceStatus sets this field and GetPowerStatus then rewrites it in place, so the
    ''' two must be called in that order on each cycle.
    ''' </summary>
    Private m_Power_Status As PowerStatus = PowerStatus.PowerOk
    ''' <summary>
    ''' Counts consecutive GetPowerStatus calls that found PowerFail; it is compared with
    ''' m_Power_Status_Counter_Max.
    ''' </summary>
    Private m_Pover_Status_Counter As Integer = 0
    ''' <summary>
    ''' Number of consecutive failing checks needed before GetPowerStatus turns PowerGoToFail into
    ''' PowerFail.
    ''' </summary>
    Private m_Power_Status_Counter_Max As Integer = My.Settings.Def_GoToPowerFail_Counter_Max

    ''' <summary>
    ''' Shutter travel in polling ticks, advanced by the Shutter_N_Counter getters when no encoder
    ''' is configured. MaxValue is the learned tick count for a full opening, and MaxOpening_Degree
    ''' is the angle that count stands for.
    ''' </summary>
    Private m_shutter_1_counter As Long = My.Settings.Def_Shutter_1_Counter
    Private m_shutter_2_counter As Long = My.Settings.Def_Shutter_2_Counter
    Private m_shutter_1_Counter_MaxValue As Long = My.Settings.Def_Shutter_1_Counter_MaxValue
    Private m_shutter_2_Counter_MaxValue As Long = My.Settings.Def_Shutter_2_Counter_MaxValue
    Private m_shutter_1_MaxOpening_Degree As Double = My.Settings.Def_Shutter_1_MaxOpening_Degree
    Private m_shutter_2_MaxOpening_Degree As Double = My.Settings.Def_Shutter_2_MaxOpening_Degree
#End Region

#Region "Private Functions"

    ''' <summary>
    ''' Copies 14 output labels from settings into the name table by role. Roles not listed here
    ''' keep their DefOutputName text.
    ''' </summary>
    Private Sub GetOutputNamesFromDefSettings()
        Me.OutputName(CardIo.TOutRole.RotateCCW) = My.Settings.Def_Relays_Name_01
        Me.OutputName(CardIo.TOutRole.RotateCW) = My.Settings.Def_Relays_Name_02
        Me.OutputName(CardIo.TOutRole.Shutter_1_Open) = My.Settings.Def_Relays_Name_03
        Me.OutputName(CardIo.TOutRole.Shutter_1_Close) = My.Settings.Def_Relays_Name_04
        Me.OutputName(CardIo.TOutRole.TelescopeOnOff) = My.Settings.Def_Relays_Name_05
        Me.OutputName(CardIo.TOutRole.CCDOnOff) = My.Settings.Def_Relays_Name_06
        Me.OutputName(CardIo.TOutRole.LightOnOff) = My.Settings.Def_Relays_Name_07
        Me.OutputName(CardIo.TOutRole.FanOnOff) = My.Settings.Def_Relays_Name_08
        Me.OutputName(CardIo.TOutRole.Rel1) = My.Settings.Def_Relays_Name_09
        Me.OutputName(CardIo.TOutRole.Rel2) = My.Settings.Def_Relays_Name_10
        Me.OutputName(CardIo.TOutRole.Rel3) = My.Settings.Def_Relays_Name_11
        Me.OutputName(CardIo.TOutRole.Rel4) = My.Settings.Def_Relays_Name_12
        Me.OutputName(CardIo.TOutRole.Shutter_2_Open) = My.Settings.Def_Relays_Name_13
        Me.OutputName(CardIo.TOutRole.Shutter_2_Close) = My.Settings.Def_Relays_Name_14
    End Sub
    ''' <summary>
    ''' Only seven input labels come from settings; the sensor roles keep their DefInputName text.
    ''' </summary>
    Private Sub GetInputNamesFromDefSettings()
        Me.InputName(CardIo.TInpRole.AzCounter) = My.Settings.Def_Sensor_Name_01
        Me.InputName(CardIo.TInpRole.RotateCCW) = My.Settings.Def_Sensor_Name_02
        Me.InputName(CardIo.TInpRole.AtHome) = My.Settings.Def_Sensor_Name_03
        Me.InputName(CardIo.TInpRole.Shutter_1_Open) = My.Settings.Def_Sensor_Name_04
        Me.InputName(CardIo.TInpRole.Shutter_1_Close) = My.Settings.Def_Sensor_Name_05
        Me.InputName(CardIo.TInpRole.Shutter_2_Open) = My.Settings.Def_Sensor_Name_06
        Me.InputName(CardIo.TInpRole.Shutter_2_Close) = My.Settings.Def_Sensor_Name_07
    End Sub

    ''' <summary>
    ''' Loads the role-to-line map that every relay switch goes through. CardInit runs it before
    ''' searching for the card, so switching after CardOpen uses the configured lines.
    ''' </summary>
    Private Sub GetOutRoleFromDefSettings()
        Me.OutRole(CardIo.TOutRole.RotateCCW) = My.Settings.Def_Relays_Role_Number_01_Rotation_CCW
        Me.OutRole(CardIo.TOutRole.RotateCW) = My.Settings.Def_Relays_Role_Number_02_Rotation_CW
        Me.OutRole(CardIo.TOutRole.Shutter_1_Open) = My.Settings.Def_Relays_Role_Number_03_Shutter_1_Open
        Me.OutRole(CardIo.TOutRole.Shutter_1_Close) = My.Settings.Def_Relays_Role_Number_04_Shutter_1_Close
        Me.OutRole(CardIo.TOutRole.TelescopeOnOff) = My.Settings.Def_Relays_Role_Number_05_Scope_On_Off
        Me.OutRole(CardIo.TOutRole.CCDOnOff) = My.Settings.Def_Relays_Role_Number_06_CCD_On_Off
        Me.OutRole(CardIo.TOutRole.LightOnOff) = My.Settings.Def_Relays_Role_Number_07_Light_On_Off
        Me.OutRole(CardIo.TOutRole.FanOnOff) = My.Settings.Def_Relays_Role_Number_08_Fan_On_Off
        Me.OutRole(CardIo.TOutRole.Rel1) = My.Settings.Def_Relays_Role_Number_09_REL1
        Me.OutRole(CardIo.TOutRole.Rel2) = My.Settings.Def_Relays_Role_Number_10_REL2
        Me.OutRole(CardIo.TOutRole.Rel3) = My.Settings.Def_Relays_Role_Number_11_REL3
        Me.OutRole(CardIo.TOutRole.Rel4) = My.Settings.Def_Relays_Role_Number_12_REL4
        Me.OutRole(CardIo.TOutRole.Shutter_2_Open) = My.Settings.Def_Relays_Role_Number_13_Shutter2_Open
        Me.OutRole(CardIo.TOutRole.Shutter_2_Close) = My.Settings.Def_Relays_Role_Number_14_Shutter2_Close
    End Sub
    ''' <summary>
    ''' Loads all 13 input role mappings, which GetInput uses to choose the InpN line for each role.
    ''' </summary>
    Private Sub GetInputRoleFromDefSettings()
        Me.InpRole(CardIo.TInpRole.AzCounter) = My.Settings.Def_Sensor_Role_Number_01_Az_Counter
        Me.InpRole(CardIo.TInpRole.RotateCCW) = My.Settings.Def_Sensor_Role_Number_02_Rotate_CCW
        Me.InpRole(CardIo.TInpRole.AtHome) = My.Settings.Def_Sensor_Role_Number_03_Home
        Me.InpRole(CardIo.TInpRole.Shutter_1_Open) = My.Settings.Def_Sensor_Role_Number_04_Shutter_1_Open
        Me.InpRole(CardIo.TInpRole.Shutter_1_Close) = My.Settings.Def_Sensor_Role_Number_05_Shutter_1_Close
        Me.InpRole(CardIo.TInpRole.Shutter_2_Open) = My.Settings.Def_Sensor_Role_Number_06_Shutter_2_Open
        Me.InpRole(CardIo.TInpRole.Shutter_2_Close) = My.Settings.Def_Sensor_Role_Number_07_Shutter_2_Close
        Me.InpRole(CardIo.TInpRole.ScopeAthome) = My.Settings.Def_Sensor_Role_Number_08_Scope_At_Home
        Me.InpRole(CardIo.TInpRole.RainSensor) = My.Settings.Def_Sensor_Role_Number_09_Rain_Sensor
        Me.InpRole(CardIo.TInpRole.CloudSensor) = My.Settings.Def_Sensor_Role_Number_10_Cloud_Sensor
        Me.InpRole(CardIo.TInpRole.ObservatorySafe) = My.Settings.Def_Sensor_Role_Number_11_Observatory_Safe
        Me.InpRole(CardIo.TInpRole.PowerFailure) = My.Settings.Def_Sensor_Role_Number_12_Power_Failure
        Me.InpRole(CardIo.TInpRole.FreeInput) = My.Settings.Def_Sensor_Role_Number_13_Free_Input
    End Sub

    ''' <summary>
    ''' Clears both caches and reloads roles and names, then searches for devices only while
    ''' CardCounts is 0. It always returns CardCounts. That value is 0 when nothing is found, and
    ''' also when FindDevices raises an error, because On Error jumps to L1 before CardCounts is
    ''' assigned.
    ''' </summary>
    Private Function CardInit()
        For i = 1 To 13
            Inp(i) = CheckState.Unchecked
        Next
        For i = 1 To 18
            Out(i) = CheckState.Unchecked
        Next
        GetInputRoleFromDefSettings()
        GetOutRoleFromDefSettings()
        GetOutputNamesFromDefSettings()
        GetInputNamesFromDefSettings()

        If CardCounts = 0 Then
            On Error GoTo L1
            ' The count returned here decides whether CardOpen opens a device at all.
            CardCounts = Card.FindDevices(CardList, MyError.ErrorNum)
            If CardCounts = 0 Then GoTo L1
        End If
        Return CardCounts
' Both labels return the same count; L1 only points the error handler at L2.
L1:
        On Error GoTo L2

        Return CardCounts
L2:
        Return CardCounts
    End Function
#End Region

#Region "Read Input & Setting Output Public Functions"
    ''' <summary>
    ''' InpRole(i) picks which raw line property answers for role i. For example, if the settings
    ''' map AtHome to the AzCounter role, GetInput(AtHome) returns Inp1, which is bit 12 of
    ''' CardState. A mapped value with no matching Case returns the default value, Unchecked.
    ''' </summary>
    Private ReadOnly Property GetInput(ByVal i As CardIo.TInpRole) As CheckState
        ' This function will simply shortcut the function of Input
        ' as follows:
        '   If you have defined RotateCCW as Input two this,
        '   you can call it with GetInput(RotateCCW)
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
    ''' Like GetInput, the role is read from the output that OutRole gives it, the one that
    ''' CardSetDigitalChannel writes. A value not listed returns Unchecked.
    ''' </summary>
    Private ReadOnly Property GetOutput(ByVal i As TOutRole) As CheckState
        ' This function will simply shortcut the function of Output
        ' as follows:
        '   If you have defined Rotate CW as Output two this,
        '   you can call it with GetOutput(RotateCW)
        Get
            Select Case OutRole(i)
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

    Private Function OutRoleToOutput(ByVal i As CardIo.TOutRole) As CardIo.TOutRole
        ' This function will transform the output role
        ' of different part of relay to a real output.
        ' For instance, if you have setup the shutter open part
        ' at output number 2, this will transform TShutterOpen
        ' to CardIo.TOutRole number 2, which is needed for card interface
        Return OutRole(i)
    End Function
    ''' <summary>
    ''' Each InpN decodes one bit of the cached CardState with getBit, counting from bit 0 at the
    ''' least significant end, and makes no card call. For example, Inp1 is Checked when CardState
    ''' And &amp;H1000 is non-zero.
    ''' </summary>
    Private ReadOnly Property Inp1() As CheckState
        Get
            Inp1 = getBit(Me.CardState, 12)
        End Get
    End Property
    ''' <summary>
    ''' Inp2 and Inp12 return Unchecked whatever the card reports.
    ''' </summary>
    Private ReadOnly Property Inp2() As CheckState
        Get
            Inp2 = CheckState.Unchecked
        End Get
    End Property
    Private ReadOnly Property Inp3() As CheckState
        Get
            Inp3 = getBit(Me.CardState, 13)
        End Get
    End Property
    Private ReadOnly Property Inp4() As CheckState
        Get
            Inp4 = getBit(Me.CardState, 14)
        End Get
    End Property
    Private ReadOnly Property Inp5() As CheckState
        Get
            Inp5 = getBit(Me.CardState, 15)
        End Get
    End Property
    Private ReadOnly Property Inp6() As CheckState
        Get
            Inp6 = getBit(Me.CardState, 26)
        End Get
    End Property
    Private ReadOnly Property Inp7() As CheckState
        Get
            Inp7 = getBit(Me.CardState, 27)
        End Get
    End Property
    Private ReadOnly Property Inp8() As CheckState
        Get
            Inp8 = getBit(Me.CardState, 17)
        End Get
    End Property
    Private ReadOnly Property Inp9() As CheckState
        Get
            Inp9 = getBit(Me.CardState, 32)
        End Get
    End Property
    Private ReadOnly Property Inp10() As CheckState
        Get
            Inp10 = getBit(Me.CardState, 19)
        End Get
    End Property
    Private ReadOnly Property Inp11() As CheckState
        Get
            Inp11 = getBit(Me.CardState, 18)
        End Get
    End Property
    Private ReadOnly Property Inp12() As CheckState
        Get
            Inp12 = CheckState.Unchecked
        End Get
    End Property
    Private ReadOnly Property Inp13() As CheckState
        Get
            Inp13 = getBit(Me.CardState, 16)
        End Get
    End Property

    ''' <summary>
    ''' The OutN properties decode relay lines from the same cached word. Out9 to Out14 report
    ''' Unchecked whatever the card reports, and Out15 to Out18 read bits 28 to 31.
    ''' </summary>
    Private ReadOnly Property Out1() As CheckState
        Get
            Out1 = getBit(Me.CardState, 16)
        End Get
    End Property
    Private ReadOnly Property Out2() As CheckState
        Get
            Out2 = getBit(Me.CardState, 18)
        End Get
    End Property
    Private ReadOnly Property Out3() As CheckState
        Get
            Out3 = getBit(Me.CardState, 17)
        End Get
    End Property
    Private ReadOnly Property Out4() As CheckState
        Get
            Out4 = getBit(Me.CardState, 19)
        End Get
    End Property
    Private ReadOnly Property Out5() As CheckState
        Get
            Out5 = getBit(Me.CardState, 20)
        End Get
    End Property
    Private ReadOnly Property Out6() As CheckState
        Get
            Out6 = getBit(Me.CardState, 21)
        End Get
    End Property
    Private ReadOnly Property Out7() As CheckState
        Get
            Out7 = getBit(Me.CardState, 22)
        End Get
    End Property
    Private ReadOnly Property Out8() As CheckState
        Get
            Out8 = getBit(Me.CardState, 23)
        End Get
    End Property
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
    Private ReadOnly Property Out15() As CheckState
        Get
            Out15 = getBit(Me.CardState, 28)
        End Get
    End Property
    Private ReadOnly Property Out16() As CheckState
        Get
            Out16 = getBit(Me.CardState, 29)
        End Get
    End Property
    Private ReadOnly Property Out17() As CheckState
        Get
            Out17 = getBit(Me.CardState, 30)
        End Get
    End Property
    Private ReadOnly Property Out18() As CheckState
        Get
            Out18 = getBit(Me.CardState, 31)
        End Get
    End Property

#End Region

#Region "Public Functions / PROPERTIES Only readable"

    ''' <summary>
    ''' Built from the first eight character codes of the listed device at Def_Card_USBdress, the one
    ''' that CardOpen opens.
    ''' </summary>
    Public ReadOnly Property FTDIDeviceName() As String
        Get
            If CardCounts > 0 Then
                Dim DevName As String = ""
                For i As Integer = 0 To 7
                    DevName = DevName & Chr(CardList(My.Settings.Def_Card_USBdress)(i))
                Next
                Return DevName
            Else
                ' With no device counted, CardList is not indexed at all.
                Return "No FTDI Found"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Plain read/write access to the input cache. A write does not reach the card, and the next
    ''' CardState_Current rebuild overwrites it.
    ''' </summary>
    Public Property Inp(ByVal i As CardIo.TInpRole) As CheckState
        Get
            Return Me.mInp(i)
        End Get
        Set(ByVal value As CheckState)
            Me.mInp(i) = value
        End Set
    End Property

    ''' <summary>
    ''' Plain access to the output cache. A write here does not switch a relay; only
    ''' setStateOutDigitalChannel and the Card calls do.
    ''' </summary>
    Public Property Out(ByVal i As TOutRole) As CheckState
        Get
            Return Me.mOut(i)
        End Get
        Set(ByVal value As CheckState)
            Me.mOut(i) = value
        End Set
    End Property

    Public Property InputName(ByVal i As CardIo.TInpRole) As String
        Get
            Return Me.mInputName(i)
        End Get
        Set(ByVal value As String)
            Me.mInputName(i) = value
        End Set
    End Property

    Public Property OutputName(ByVal i As TOutRole) As String
        Get
            Return Me.mOutputName(i)
        End Get
        Set(ByVal value As String)
            Me.mOutputName(i) = value
        End Set
    End Property

    ''' <summary>
    ''' InpRole and OutRole expose the role maps so that a settings screen can remap lines without
    ''' reloading from My.Settings.
    ''' </summary>
    Public Property InpRole(ByVal i As TInpRole) As TInpRole
        Get
            Return Me.mInpRole(i)
        End Get
        Set(ByVal value As TInpRole)
            Me.mInpRole(i) = value
        End Set
    End Property

    Public Property OutRole(ByVal i As TOutRole) As TOutRole
        Get
            Return Me.mOutRole(i)
        End Get
        Set(ByVal value As TOutRole)
            Me.mOutRole(i) = value
        End Set
    End Property
#End Region
#Region "Card name and open/close functions"
    ReadOnly Property CardName()
        Get
            CardName = "MiveViaUSBCard v1.1"
        End Get
    End Property
    ''' <summary>
    ''' Reloads the role maps and names without touching the caches or the card, so settings changes
    ''' take effect on the next switch or poll.
    ''' </summary>
    Public Sub SetInpOutRolesAndNamesFromDefSettings()
        GetInputRoleFromDefSettings()
        GetOutRoleFromDefSettings()
        GetOutputNamesFromDefSettings()
        GetInputNamesFromDefSettings()
    End Sub
    ''' <summary>
    ''' Clears the error slot first, so that an old failure does not keep CardExists false. It
    ''' searches only if no card was counted, then opens the entry at Def_Card_USBdress; if that
    ''' succeeds, it sets the counter range and the debounce time. It returns the handle, or 0 when
    ''' no card is found, in which case ErrorNumber is set to 1.
    ''' </summary>
    Public Function CardOpen()
        MyError.ErrorNum = 0
        If CardCounts = 0 Then CardInit()
        If CardCounts > 0 Then
            CardHandler = Card.OpenDevices(CardList(My.Settings.Def_Card_USBdress), MyError.ErrorNum)
            If MyError.ErrorNum = 0 Then
                ' Each of these three calls rewrites MyError.ErrorNum, so only the status of the
                ' last one remains for CardExists.
                Card.SetCounterMax(CardHandler, My.Settings.Def_DomeAzCounter_Max, MyError.ErrorNum)
                Card.SetCounterMin(CardHandler, My.Settings.Def_DomeAzCounter_Min, MyError.ErrorNum)
                CardSetDebounceTime_Counter(My.Settings.Def_DebounceTime_Counter)
            End If
        Else
            CardHandler = 0
        End If
        ' Leaves a non-zero error, so ErrorNumStr and ErrorInfo report the missing card.
        If CardCounts = 0 Then ErrorNumber = 1
        Return CardHandler
    End Function

    ''' <summary>
    ''' Zeroing the handle makes a second close do nothing. The count and caches are kept, so
    ''' CardOpen can reopen without searching again.
    ''' </summary>
    Public Sub CardClose()
        If CardHandler > 0 Then Card.CloseDevice(CardHandler, MyError.ErrorNum)
        CardHandler = 0
    End Sub
#End Region

#Region "ALL GET PROPERTIES"

    ''' <summary>
    ''' Reports only whether a device was counted, not whether it is open or whether the last call
    ''' failed.
    ''' </summary>
    Public ReadOnly Property CardStateTxt() As String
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
    ''' True only when a device was counted and ErrorNum is 0 or less. Every card call writes
    ''' ErrorNum, so one failed call makes this false until a later call writes a non-positive
    ''' status, CardOpen resets it, or ErrorNumber is set.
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

    '---------- ASSIGN RELAY TO DOME OR HOST (acction for property only) ------------------------------------------------------

    Public Property GetInputName(ByVal i As Byte) As String
        Get
            ' The Byte index passes straight to InputName, so the same role numbering applies;
            ' GetOutputName does the same for outputs.
            Return Me.InputName(i)
        End Get
        Set(ByVal value As String)
            Me.InputName(i) = value
        End Set
    End Property

    Public Property GetOutputName(ByVal i As Byte) As String
        Get
            Return Me.OutputName(i)
        End Get
        Set(ByVal value As String)
            Me.OutputName(i) = value
        End Set
    End Property
#End Region

#Region "CARD STATE -  read 32 line wide, the period of check command must be short , otherwise you drop the changes"

    ''' <summary>
    ''' Splits value into its 8 bytes and reads bit BitNumber of the resulting 64-bit array; on a
    ''' little-endian machine bit 0 is the least significant. Example: for value 4096 (&amp;H1000),
    ''' BitNumber 12 gives Checked and BitNumber 11 gives Unchecked.
    ''' </summary>
    Public Shared Function getBit(ByVal value As Long, ByVal BitNumber As Integer) As CheckState  'Read any of  Single BIT of any long variable 

        Dim bits As New BitArray(BitConverter.GetBytes(value))
        getBit = CheckState.Unchecked
        If bits.Length >= BitNumber Then
            If bits.Item(BitNumber) = True Then
                getBit = CheckState.Checked
            Else
                getBit = CheckState.Unchecked
            End If
        End If
    End Function

    ''' <summary>
    ''' The caller stores the last handled word here. CardState_Current compares against it but
    ''' never updates it.
    ''' </summary>
    Public Property CardState_Old() As ULong
        Get
            Return CardStateOld
        End Get
        Set(ByVal value As ULong)
            CardStateOld = value
        End Set
    End Property

    Public ReadOnly Property CardState_Current() As ULong 'READ ONLY 'Read 32 bit wide (all 32 lines has an CheckState to readout in one error number check)
        Get
            ' Starting from 0 means that without a card this returns 0, and the decode properties
            ' then see every line as clear.
            CardState = 0
            ' CardExists depends on ErrorNum. Once a call fails, this read is skipped and 0 is
            ' returned until another card call, CardOpen or ErrorNumber clears the error.
            If CardExists Then
                CardState = Card.ReadAllDigital(CardHandler, MyError.ErrorNum)   ' here most likely the changes of the status occoured 
                ' A failed read is treated like no card: 0 is returned and the caches keep their
                ' last values.
                If MyError.ErrorNum <> 0 Then Return 0
                ' CardStateOld does not move forward here, so the caches are rebuilt on every read
                ' that differs from the stored word. Callers write CardState_Old to mark a word as
                ' handled.
                If CardStateOld <> CardState Then
                    'PATCH for unstable relay card (not all relay can be fon on same time)
                    For i As Integer = 1 To 14
                        ' Slot i receives the line that OutRole(i) points to. Only slots 1 to 14
                        ' are refreshed here.
                        Out(i) = GetOutput(i)
                    Next
                    For i As Integer = 1 To 13
                        Inp(i) = GetInput(i)
                    Next
                    ' Reading CardRotateCounter_Read calls ReadCounterExt and stores the result in
                    ' m_CardRotateCounter, so CardRotateCounter_Get reflects the card as of this
                    ' change.
                    Dim Rotate47 As Long = CardRotateCounter_Read
                End If
                CardStateCurrent = CardState
            End If
            Return CardState
        End Get
    End Property
#End Region

#Region "DOME MOVEMENT"

    '---------- DOME (function can be read / set) --------------------------------------------------------------------------------
    Public Property DomeCommand() As CardIo.TDomeState
        Get
            ' Stores the requested move only and switches no relays. DomeState reports
            ' DomeRotateTo while this holds that value.
            Return Dome_Command     ' The active state of relays 
        End Get
        Set(ByVal value As CardIo.TDomeState)
            Dome_Command = value
        End Set
    End Property
    Public Property DomeCommandOld() As CardIo.TDomeState
        Get
            Return Dome_Command_Old     ' The active state of relays 
        End Get
        Set(ByVal value As CardIo.TDomeState)
            Dome_Command_Old = value
        End Set
    End Property
    Public ReadOnly Property DomeState() As CardIo.TDomeState
        '=========================================================================================================
        ' With this functional you can read the status of relay card.
        ' Different values can be obtains using this READ ONLY functions
        Get

            ' The checks run in order and each match overwrites the previous one: DomeRotateTo
            ' from the command first, then the cached relay pattern (CCW, CW or stop), and error
            ' 33 last, so standby wins over any relay state. The one pattern that matches none of
            ' the three is the RotateCW output alone; it leaves DomeRotateTo or DomeUnknown in
            ' place.
            Dome_State = TDomeState.DomeUnknown

            If Me.DomeCommand = CardIo.TDomeState.DomeRotateTo Then Dome_State = CardIo.TDomeState.DomeRotateTo

            If Me.DomeRotateCCW = CheckState.Checked Then Dome_State = CardIo.TDomeState.DomeRotateCCW
            If Me.DomeRotateCW = CheckState.Checked Then Dome_State = CardIo.TDomeState.DomeRotateCW
            If Me.DomeStop = CheckState.Checked Then Dome_State = CardIo.TDomeState.DomeStop
            If Me.MyError.ErrorNum = 33 Then Dome_State = CardIo.TDomeState.DomeOnStanBy
            Return Dome_State
        End Get
    End Property

    ''' <summary>
    ''' Formats Dome_State as DomeState or FindHome last wrote it, without reading again. A value
    ''' outside the listed cases gives an empty string.
    ''' </summary>
    Public ReadOnly Property DomeStateTxt() As String
        Get
            DomeStateTxt = ""

            Select Case Dome_State
                Case CardIo.TDomeState.DomeStop
                    DomeStateTxt = "Stop"
                Case CardIo.TDomeState.DomeRotateCW
                    DomeStateTxt = "Rotate CW"
                Case CardIo.TDomeState.DomeRotateCCW
                    DomeStateTxt = "Rotate CCW"
                Case CardIo.TDomeState.DomeRotateTo
                    DomeStateTxt = "Rotate To"
                Case CardIo.TDomeState.DomeOnStanBy
                    DomeStateTxt = "StandBy"
                Case CardIo.TDomeState.DomeFindHome
                    DomeStateTxt = "FindHome"
                Case CardIo.TDomeState.DomeUnknown
                    DomeStateTxt = "Card Error"
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Only sets Dome_State to DomeFindHome for DomeStateTxt. No relay or card call is made, and
    ''' the next DomeState read replaces the value.
    ''' </summary>
    Public Sub FindHome()
        ' Here we just set the command to findhome and that's all
        If Card IsNot Nothing Then Dome_State = CardIo.TDomeState.DomeFindHome
    End Sub

    ''' <summary>
    ''' Direction comes from a two-relay pattern in the Out cache: the RotateCCW and RotateCW
    ''' outputs both checked read as CCW, the RotateCCW output alone reads as CW, and neither reads
    ''' as stop. The setter drives the RotateCW output, which is the one that tells CCW from CW in
    ''' this pattern.
    ''' </summary>
    Public Property DomeRotateCCW() As CheckState
        Get
            DomeRotateCCW = CheckState.Unchecked    ' GET Value setting

            If Out(CardIo.TOutRole.RotateCCW) = CheckState.Checked And
               Out(CardIo.TOutRole.RotateCW) = CheckState.Checked Then
                ' GET Value setting
                DomeRotateCCW = CheckState.Checked
            End If

        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.RotateCW, value)  ' Out12 = 0 : Out11 = 0 
        End Set
    End Property
    ''' <summary>
    ''' The setter drives the RotateCCW output, which is on in both moving patterns.
    ''' </summary>
    Public Property DomeRotateCW() As CheckState
        Get
            DomeRotateCW = CheckState.Unchecked
            If Out(CardIo.TOutRole.RotateCW) = CheckState.Unchecked And
               Out(CardIo.TOutRole.RotateCCW) = CheckState.Checked Then

                DomeRotateCW = CheckState.Checked
            End If
        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.RotateCCW, value) ' Out12 = 0 : Out11 = 1 
        End Set
    End Property
    ''' <summary>
    ''' The setter ignores value and clears according to the current cached pattern: from CW it
    ''' clears the RotateCCW output, and from CCW it clears both. Both getters read the cache, so a
    ''' relay switched since the last CardState_Current poll is not seen here.
    ''' </summary>
    Public Property DomeStop() As CheckState
        Get
            DomeStop = CheckState.Unchecked
            If Out(TOutRole.RotateCCW) = CheckState.Unchecked And
               Out(TOutRole.RotateCW) = CheckState.Unchecked Then
                DomeStop = CheckState.Checked
            End If
        End Get
        Set(ByVal value As CheckState)
            If DomeRotateCW <> CheckState.Unchecked Then CardClearDigitalChannel(TOutRole.RotateCCW)
            If DomeRotateCCW <> CheckState.Unchecked Then
                CardClearDigitalChannel(TOutRole.RotateCW)
                CardClearDigitalChannel(TOutRole.RotateCCW)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Clamps the step to 0..65535 and shortens it by the dome's inertia before asking the card to
    ''' rotate that many counts. Example with Def_DomeInertia = 20: 10 stays 10, 50 becomes 50 - 10
    ''' = 40, and 100 becomes 80. The shortened branches never go below 1, while 0 stays 0.
    ''' </summary>
    Public Sub DomeRotate(ByVal direction As CardIo.TDomeState, ByVal DeltaAzCounter As Long)
        If DeltaAzCounter > 65535 Then DeltaAzCounter = 65535
        If DeltaAzCounter < 0 Then DeltaAzCounter = 0
        ' The clamp above keeps this conversion within the UInt16 range; the result is stored back
        ' as a Long.
        DeltaAzCounter = Convert.ToUInt16(DeltaAzCounter)
        Dim DomeInertia = My.Settings.Def_DomeInertia
        Select Case DeltaAzCounter
            Case 0 To 25
                DeltaAzCounter = DeltaAzCounter
            Case 26 To 65
                ' CLng rounds half to even, so an inertia of 5 subtracts 2 (2.5 rounds to 2) and
                ' an inertia of 7 subtracts 4 (3.5 rounds to 4).
                DeltaAzCounter = Math.Max(1, DeltaAzCounter - CLng(DomeInertia / 2))
            Case Else
                DeltaAzCounter = Math.Max(1, DeltaAzCounter - DomeInertia)
        End Select

        ' Only CW and CCW send a command. Any other direction returns without a card call and
        ' leaves ErrorNum unchanged.
        Select Case direction
            Case CardIo.TDomeState.DomeRotateCW
                Card.CWRotation(CardHandler, DeltaAzCounter, MyError.ErrorNum)

            Case CardIo.TDomeState.DomeRotateCCW
                Card.CCWRotation(CardHandler, DeltaAzCounter, MyError.ErrorNum)
        End Select
    End Sub

#End Region

#Region "SHUTTER MOVEMENT"

    '---------- SHUTTER (function can be read / set) --------------------------------------------------------------------------------
    Public Property ShutterCommand() As CardIo.TShutterState
        Get
            Return Shutter_Command     ' The active state (command) of relays 
        End Get
        Set(ByVal value As CardIo.TShutterState)
            Shutter_Command = value
        End Set
    End Property
    Public Property ShutterCommandOld() As CardIo.TShutterState
        Get
            Return Shutter_Command_Old     ' The active state of relays 
        End Get
        Set(ByVal value As CardIo.TShutterState)
            Shutter_Command_Old = value
        End Set
    End Property
#Region "SHUTTER_1"
    Public ReadOnly Property Shutter_1_State() As CardIo.TShutterState
        '=========================================================================================================
        ' With this functional you can read the status of relay card.
        ' Different values can be obtains using this READ ONLY functions
        Get
            ' Later checks win: the stop pattern first, then the open and close limit inputs, then
            ' the moving patterns. So a moving relay pattern is reported even while a limit input
            ' is still set, and with both limit inputs set, the close limit wins. Everything is
            ' read from the caches of the last poll.
            Shutter_1_State = TShutterState.ShutterUnknown
            If Me.Shutter_1_Stop <> CheckState.Unchecked Then Shutter_1_State = CardIo.TShutterState.ShutterStop
            If Me.Inp(CardIo.TInpRole.Shutter_1_Open) <> CheckState.Unchecked Then Shutter_1_State = CardIo.TShutterState.ShutterIsOpen
            If Me.Inp(CardIo.TInpRole.Shutter_1_Close) <> CheckState.Unchecked Then Shutter_1_State = CardIo.TShutterState.ShutterIsClose
            If Me.Shutter_1_Close <> CheckState.Unchecked Then Shutter_1_State = CardIo.TShutterState.ShutterIsClosing
            If Me.Shutter_1_Open <> CheckState.Unchecked Then Shutter_1_State = CardIo.TShutterState.ShutterIsOpening
            Return Shutter_1_State
        End Get
    End Property

    Public ReadOnly Property Shutter_1_StateTxt() As String
        Get
            Shutter_1_StateTxt = "Shutter Error"
            ' Evaluates Shutter_1_State again on each read, so the text follows the caches of the
            ' latest poll.
            Select Case Shutter_1_State
                Case CardIo.TShutterState.ShutterIsOpen
                    Shutter_1_StateTxt = "Open"
                Case CardIo.TShutterState.ShutterIsClose
                    Shutter_1_StateTxt = "Close"
                Case CardIo.TShutterState.ShutterStop
                    Shutter_1_StateTxt = "Stopped"
                Case CardIo.TShutterState.ShutterIsClosing
                    Shutter_1_StateTxt = "Closing Now"
                Case CardIo.TShutterState.ShutterIsOpening
                    Shutter_1_StateTxt = "Opening Now"
                Case CardIo.TShutterState.ShutterUnknown
                    Shutter_1_StateTxt = "Shutter Error"
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Uses the same two-relay pattern as the dome: both shutter outputs checked reads as opening,
    ''' the open output alone reads as closing, and neither reads as stopped. The setter drives the
    ''' close output, which is what tells opening from closing.
    ''' </summary>
    Public Property Shutter_1_Open() As CheckState
        Get
            Shutter_1_Open = CheckState.Unchecked    ' The open relay is checked if shutter open is LOW 
            If Me.Out(CardIo.TOutRole.Shutter_1_Open) = CheckState.Checked And
               Me.Out(CardIo.TOutRole.Shutter_1_Close) = CheckState.Checked Then
                ' This is an if function that will set Shutter_Open value to TCheckBox if the condition is TRUE
                Shutter_1_Open = CheckState.Checked
            Else
            End If
        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.Shutter_1_Close, value)
        End Set
    End Property

    ''' <summary>
    ''' The setter drives the open output, which is on in both moving patterns.
    ''' </summary>
    Public Property Shutter_1_Close() As CheckState
        Get
            Shutter_1_Close = CheckState.Unchecked
            If Me.Out(CardIo.TOutRole.Shutter_1_Open) = CheckState.Checked And
               Me.Out(CardIo.TOutRole.Shutter_1_Close) = CheckState.Unchecked Then

                Shutter_1_Close = CheckState.Checked
            End If
        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.Shutter_1_Open, value)
        End Set
    End Property
    ''' <summary>
    ''' Ignores value and clears both shutter outputs; the cache shows the change only after the
    ''' next poll.
    ''' </summary>
    Public Property Shutter_1_Stop() As CheckState
        Get
            Shutter_1_Stop = CheckState.Unchecked
            If Me.Out(CardIo.TOutRole.Shutter_1_Open) = CheckState.Unchecked And
               Me.Out(CardIo.TOutRole.Shutter_1_Close) = CheckState.Unchecked Then

                Shutter_1_Stop = CheckState.Checked
            End If
        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.Shutter_1_Open, CheckState.Unchecked)     'Out3 = 0 
            setStateOutDigitalChannel(CardIo.TOutRole.Shutter_1_Close, CheckState.Unchecked)    'Out4 = 0 
        End Set
    End Property
#End Region

#Region "SHUTTER_2"

    ''' <summary>
    ''' Returns -1, which is neither Checked nor Unchecked, and the setter does nothing.
    ''' Shutter_2_Close and Shutter_2_Stop behave the same way.
    ''' </summary>
    Public Property Shutter_2_Open() As CheckState
        Get
            Return CType(-1, CheckState)
        End Get
        Set(ByVal value As CheckState)
        End Set
    End Property
    Public Property Shutter_2_Close() As CheckState
        Get
            Return CType(-1, CheckState)
        End Get
        Set(ByVal value As CheckState)
        End Set
    End Property
    Public Property Shutter_2_Stop() As CheckState
        Get
            Return CType(-1, CheckState)
        End Get
        Set(ByVal value As CheckState)
        End Set
    End Property
    Public ReadOnly Property Shutter_2_State() As CardIo.TShutterState
        '=========================================================================================================
        ' With this functional you can read the status of relay card.
        ' Different values can be obtains using this READ ONLY functions
        Get
            ' Uses the same overwrite order as Shutter_1_State. Since the three Shutter_2
            ' properties above return -1, none of their Checked tests pass, and the result comes
            ' from the two limit inputs in the cache.
            Shutter_2_State = TShutterState.ShutterUnknown
            If Me.Shutter_2_Stop = CheckState.Checked Then Shutter_2_State = CardIo.TShutterState.ShutterStop
            If Me.Inp(CardIo.TInpRole.Shutter_2_Open) <> CheckState.Unchecked Then Shutter_2_State = CardIo.TShutterState.ShutterIsOpen
            If Me.Inp(CardIo.TInpRole.Shutter_2_Close) <> CheckState.Unchecked Then Shutter_2_State = CardIo.TShutterState.ShutterIsClose
            If Me.Shutter_2_Close = CheckState.Checked Then Shutter_2_State = CardIo.TShutterState.ShutterIsClosing
            If Me.Shutter_2_Open = CheckState.Checked Then Shutter_2_State = CardIo.TShutterState.ShutterIsOpening
            ' While a moving pattern is reported, each read adds one tick and clears both limit
            ' caches. After more than 1000 ticks, it sets the limit cache for the direction of
            ' travel and requests a stop.
            If Me.Shutter_2_Open = CheckState.Checked Or Me.Shutter_2_Close = CheckState.Checked Then

                m_Shutter_Move_Counter_2 = m_Shutter_Move_Counter_2 + 1

                Me.Inp(CardIo.TInpRole.Shutter_2_Open) = CheckState.Unchecked
                Me.Inp(CardIo.TInpRole.Shutter_2_Close) = CheckState.Unchecked
                If m_Shutter_Move_Counter_2 > 1000 Then
                    If Me.Shutter_2_Close = CheckState.Checked Then Me.Inp(CardIo.TInpRole.Shutter_2_Close) = CheckState.Checked
                    If Me.Shutter_2_Open = CheckState.Checked Then

                        Me.Inp(CardIo.TInpRole.Shutter_2_Open) = CheckState.Checked

                    End If
                    Me.Shutter_2_Stop = CheckState.Checked
                End If

            End If
            Return Shutter_2_State
        End Get
    End Property
#End Region
#End Region

#Region "ALL MULTIPLE RELAYS"

    '---------- FANS (function can be read / set) --------------------------------------------------------------------------------
    Public Property TelescopeOnOff() As CheckState
        Get
            ' The getter reads the Out cache, so right after the setter switches the relay, it
            ' still returns the old state until CardState_Current sees the change.
            TelescopeOnOff = CheckState.Unchecked    ' The open relay is checked if shutter open is LOW 
            If Me.Out(CardIo.TOutRole.TelescopeOnOff) = CheckState.Checked Then ' OR
                ' This is an if function that will set Shutter_Open value to TCheckBox if the condition is TRUE
                TelescopeOnOff = CheckState.Checked
            Else
            End If
        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.TelescopeOnOff, value)
        End Set
    End Property
    ''' <summary>
    ''' Uses the same cached read and direct switch as TelescopeOnOff; LightOnOff and FanOnOff
    ''' follow the same pattern.
    ''' </summary>
    Public Property CCDOnOff() As CheckState
        Get
            CCDOnOff = CheckState.Unchecked    ' The open relay is checked if shutter open is LOW 
            If Me.Out(CardIo.TOutRole.CCDOnOff) = CheckState.Checked Then ' OR
                ' This is an if function that will set Shutter_Open value to TCheckBox if the condition is TRUE
                CCDOnOff = CheckState.Checked
            Else
            End If
        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.CCDOnOff, value)
        End Set
    End Property
    Public Property LightOnOff() As CheckState
        Get
            LightOnOff = CheckState.Unchecked    ' The open relay is checked if shutter open is LOW 
            If Me.Out(CardIo.TOutRole.LightOnOff) = CheckState.Checked Then
                ' This is an if function that will set Shutter_Open value to TCheckBox if the condition is TRUE
                LightOnOff = CheckState.Checked
            Else
            End If
        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.LightOnOff, value)
        End Set
    End Property
    Public Property FanOnOff() As CheckState
        Get
            FanOnOff = CheckState.Unchecked    ' The open relay is checked if shutter open is LOW 
            If Me.Out(CardIo.TOutRole.FanOnOff) = CheckState.Checked Then
                ' This is an if function that will set Shutter_Open value to TCheckBox if the condition is TRUE
                FanOnOff = CheckState.Checked
            Else
            End If
        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(CardIo.TOutRole.FanOnOff, value)
        End Set
    End Property
#End Region

#Region "RELAYS USED AS GENERIC RELAYS (via GUI but not used any more) Rel1..Rel4"

    ''' <summary>
    ''' Stores the flag only, with no card call. Writing 1 to CardStateOld makes the next
    ''' CardState_Current read differ from it, unless the card word is exactly 1, and so rebuild the
    ''' caches.
    ''' </summary>
    Public Property REL1_OnOff() As CheckState
        Get
            Return m_REL1_OnOff
        End Get
        Set(ByVal value As CheckState)
            m_REL1_OnOff = value
            Me.CardStateOld = 1     ' Force at true  for refresh
        End Set
    End Property

    Public Property REL2_OnOff() As CheckState
        Get
            Return m_REL2_OnOff
        End Get
        Set(ByVal value As CheckState)
            m_REL2_OnOff = value
            Me.CardStateOld = 1     ' Force at true  for refresh
        End Set
    End Property
    Public Property REL3_OnOff() As CheckState
        Get
            Return m_REL3_OnOff
        End Get
        Set(ByVal value As CheckState)
            m_REL3_OnOff = value
            Me.CardStateOld = 1     ' Force at true  for refresh
        End Set
    End Property
    Public Property REL4_OnOff() As CheckState
        Get
            Return m_REL4_OnOff
        End Get
        Set(ByVal value As CheckState)
            m_REL4_OnOff = value
            Me.CardStateOld = 1     ' Force at true  for refresh
        End Set
    End Property
    ''' <summary>
    ''' Shift, ScopeSync and WindSync work like REL1_OnOff: they store a flag and force a cache
    ''' rebuild on the next poll.
    ''' </summary>
    Public Property Shift() As CheckState
        Get
            Return m_Shift
        End Get
        Set(ByVal value As CheckState)
            m_Shift = value
            CardStateOld = 1     ' Force at true  for refresh
        End Set
    End Property
    Public Property ScopeSync() As CheckState
        Get
            Return m_ScopeSync
        End Get
        Set(ByVal value As CheckState)
            m_ScopeSync = value
            CardStateOld = 1     ' Force at true  for refresh
        End Set
    End Property
    Public Property WindSync() As CheckState
        Get
            Return m_WindSync
        End Get
        Set(ByVal value As CheckState)
            m_WindSync = value
            CardStateOld = 1     ' Force at true  for refresh
        End Set
    End Property


#End Region

#Region "DEBOUNCE (read and settable with input value im milliseconds)"

    ''' <summary>
    ''' Passes the time straight to the card. CardOpen calls this with Def_DebounceTime_Counter
    ''' after it sets the counter range.
    ''' </summary>
    Public Sub CardSetDebounceTime_Counter(ByVal DebounceTime As Integer)
        Card.SetCounterDebounceTime(CardHandler, DebounceTime, MyError.ErrorNum)

    End Sub
    Public Sub CardSetDebounceTime_Sensors(ByVal DebounceTime As Integer)

    End Sub


#End Region

#Region "ALL ABSOLUTE FUNCTIONS CLEAR/SET - ALL OCCOURENCES - single relays - single sensors - counters - versions - etc...."

    ''' <summary>
    ''' Clears every relay on the card in one call; the caches show the change after the next poll.
    ''' </summary>
    Public Sub CardClearAllDigital() 'Clear all relays
        Card.ClearAllDigital(CardHandler, MyError.ErrorNum)
    End Sub

#Region "ALL DIGITAL RELAYS"

    ''' <summary>
    ''' Channel is a role. OutRoleToOutput replaces it with the number stored in OutRole, and that
    ''' number is the line the card receives; CardClearDigitalChannel maps it the same way.
    ''' </summary>
    Public Sub CardSetDigitalChannel(ByVal Channel As CardIo.TOutRole)
        Card.SetDigitalChannel(CardHandler, OutRoleToOutput(Channel), MyError.ErrorNum)
        ' here the relay is activated
    End Sub
    Public Sub CardClearDigitalChannel(ByVal Channel As CardIo.TOutRole)
        Card.ClearDigitalChannel(CardHandler, OutRoleToOutput(Channel), MyError.ErrorNum)
    End Sub

#End Region


    ''' <summary>
    ''' Checked sets the line and Unchecked clears it. Indeterminate or any other value makes no
    ''' card call.
    ''' </summary>
    Public Sub setStateOutDigitalChannel(ByVal Channel As TOutRole, ByVal state As CheckState)
        Select Case state
            Case CheckState.Checked
                CardSetDigitalChannel(Channel)
            Case CheckState.Unchecked
                CardClearDigitalChannel(Channel)
        End Select
    End Sub

#Region "Counters read and resets"

    Public Sub CardResetCounter(ByVal CounterNr As Integer)
        Card.ResetCounter(CardHandler, MyError.ErrorNum)
    End Sub
    Public ReadOnly Property CounterAz() As Long
        Get
            Return m_CounterAz
        End Get
    End Property
    ''' <summary>
    ''' Reads the azimuth counter, keeps the raw value in m_CounterAz and wraps negative values into
    ''' a full turn. Example with Def_DomeAzCounterFor360 = 1000: a raw -30 returns 970, while
    ''' CounterAz still reports -30. CounterNr and direction do not change the result.
    ''' </summary>
    Public Function CardReadCounter(ByVal CounterNr As Integer, ByVal direction As CardIo.TDomeState) As Integer
        CardReadCounter = Card.ReadCounter(CardHandler, MyError.ErrorNum)
        m_CounterAz = CardReadCounter
        If CardReadCounter < 0 Then
            CardReadCounter = My.Settings.Def_DomeAzCounterFor360 + CardReadCounter
        End If
    End Function

    Public Property OnOffAllState() As CheckState
        Get
            Return mOnOfAllState
        End Get
        Set(ByVal value As CheckState)
            mOnOfAllState = value
        End Set
    End Property


#End Region

#Region "Versions"

    Public ReadOnly Property CardVersionFirmware() As String
        Get
            ' Queries the card on every read, so each access also rewrites ErrorNum.
            CardVersionFirmware = Card.ReadVersionFirmware(CardHandler, MyError.ErrorNum)
        End Get
    End Property
    Public ReadOnly Property CardVersionDll() As String
        Get
            CardVersionDll = Card.ReadVersionDll()
        End Get
    End Property
#End Region

#Region "Resets"
    Public Sub RestartUSBPort()
        ' Use this sub to reset the USB Port so to have a fresh new connect
        Card.FtReset(CardHandler, MyError.ErrorNum)
    End Sub
#End Region


#End Region

#Region "MOVED FROM FRM SETUP ON 25-02-2015"
    Public Property Shutter_Power_OnlyAtHomePosition ' the relay shutter power is activated only if the dome is at HOME position (5V input)
        Get
            Shutter_Power_OnlyAtHomePosition = m_Shutter_Power_OnlyAtHomePosition
        End Get
        Set(ByVal value)
            m_Shutter_Power_OnlyAtHomePosition = value
        End Set
    End Property
    Public Property SavePosition() As Boolean
        Get
            SavePosition = mSavePosition
        End Get
        Set(ByVal value As Boolean)
            ' The save command reaches the card only when the firmware text read from the card
            ' compares greater than myDome.mNewFirmvareVersion. Otherwise the assignment has no
            ' effect and mSavePosition keeps its value.
            If CardVersionFirmware > myDome.mNewFirmvareVersion Then
                If value = True Then
                    Card.EPOSSAVE(CardHandler, MyError.ErrorNum)
                    mSavePosition = True
                Else
                    Card.DPOSSAVE(CardHandler, MyError.ErrorNum)
                    mSavePosition = False
                End If
            End If
        End Set
    End Property
    Public ReadOnly Property CardRotateCounter_Read() As Long
        Get
            ' Reads the extended counter from the card on every access, converts it with CInt and
            ' caches it for CardRotateCounter_Get.
            m_CardRotateCounter = CInt(Card.ReadCounterExt(CardHandler, MyError.ErrorNum))
            CardRotateCounter_Read = m_CardRotateCounter
        End Get
    End Property

    Public ReadOnly Property CardRotateCounter_Get() As Long
        Get
            CardRotateCounter_Get = m_CardRotateCounter
        End Get
    End Property

    Public Sub CardRotateCounter_Reset()
        ' Resets the card's extended counter. m_CardRotateCounter keeps its old value until the
        ' next CardRotateCounter_Read.
        Card.ResetCounterExt(CardHandler, MyError.ErrorNum)
    End Sub

    ''' <summary>
    ''' ErrorNumStr, ErrorInfo and ErrorNumber all expose the same MyError.ErrorNum: as a string, as
    ''' a plain value and as a settable object. CardOpen writes 1 through ErrorNumber when no card
    ''' is found.
    ''' </summary>
    ReadOnly Property ErrorNumStr() As String
        Get
            ErrorNumStr = MyError.ErrorNum
        End Get
    End Property
    ReadOnly Property ErrorInfo()
        Get
            ErrorInfo = MyError.ErrorNum
        End Get
    End Property
    Property ErrorNumber() As Object
        Get
            ErrorNumber = MyError.ErrorNum
        End Get
        Set(ByVal value As Object)
            MyError.ErrorNum = value
        End Set
    End Property

    Public Property PowerOnOff() As Boolean
        Get
            Return m_PowerState
        End Get
        Set(ByVal value As Boolean)
            m_PowerState = value
        End Set
    End Property
    Public Property Shutter_AutoClose_Events() As Integer
        Get
            ' Decodes the mask into the settings. Each set bit switches its setting on, but a
            ' clear bit leaves the setting as it is, so this getter can only enable options.
            Dim m_AutoCloseEvents As Long = m_AutoClose_Events
            If getBit(m_AutoCloseEvents, 0) = CheckState.Checked Then
                My.Settings.Def_Use_Card_Rain_Sensor = True
            End If
            If getBit(m_AutoCloseEvents, 1) = CheckState.Checked Then
                My.Settings.Def_Use_Card_Cloud_Sensor = True
            End If
            If getBit(m_AutoCloseEvents, 2) = CheckState.Checked Then
                My.Settings.Def_Use_Card_NoPower_Sensor = True
            End If
            If getBit(m_AutoCloseEvents, 3) = CheckState.Checked Then
                My.Settings.Def_Use_Low_Shutter_Battery_Treshold = True
            End If

            If getBit(m_AutoCloseEvents, 4) = CheckState.Checked Then
                My.Settings.Def_Use_Card_PCLink_Sensor = True
            End If

            If getBit(m_AutoCloseEvents, 5) = CheckState.Checked Then
                My.Settings.Def_Use_Card_FreeInput_Sensor = True
            End If
            If getBit(m_AutoCloseEvents, 6) = CheckState.Checked Then
                My.Settings.Def_Use_Low_Dome_Battery_Treshold = True
            End If
            Return CInt(m_AutoClose_Events)
        End Get
        Set(ByVal value As Integer)
            ' Builds the mask from the seven settings, each adding its bit weight; the assigned
            ' value is not read. Example: rain and no-power enabled give 1 + 4 = 5, which the
            ' getter decodes back into those two settings.
            Dim m_AutoCloseEvents As Integer = 0
            If My.Settings.Def_Use_Card_Rain_Sensor = True Then
                m_AutoCloseEvents = m_AutoCloseEvents + 1
            End If

            If My.Settings.Def_Use_Card_Cloud_Sensor = True Then
                m_AutoCloseEvents = m_AutoCloseEvents + 2
            End If
            If My.Settings.Def_Use_Card_NoPower_Sensor = True Then
                m_AutoCloseEvents = m_AutoCloseEvents + 4
            End If
            If My.Settings.Def_Use_Low_Shutter_Battery_Treshold = True Then
                m_AutoCloseEvents = m_AutoCloseEvents + 8
            End If
            If My.Settings.Def_Use_Card_PCLink_Sensor = True Then
                m_AutoCloseEvents = m_AutoCloseEvents + 16
            End If
            If My.Settings.Def_Use_Card_FreeInput_Sensor = True Then
                m_AutoCloseEvents = m_AutoCloseEvents + 32
            End If
            If My.Settings.Def_Use_Low_Dome_Battery_Treshold = True Then
                m_AutoCloseEvents = m_AutoCloseEvents + 64
            End If
            m_AutoClose_Events = m_AutoCloseEvents

        End Set
    End Property

#Region "Multimeter Access"
    ''' <summary>
    ''' These readings are fixed values with no card call: link strength is 100, and every
    ''' temperature, humidity, pressure and voltage is 0.
    ''' </summary>
    ReadOnly Property Multimeter_LinkStrength
        Get
            Return 100
        End Get
    End Property
    ReadOnly Property Multimeter_Temperature_In()
        Get
            Return 0
        End Get
    End Property
    ReadOnly Property Multimeter_Temperature_Out()
        Get
            Return 0
        End Get
    End Property
    ReadOnly Property Multimeter_Temperature_HumiditySensor()
        Get
            Return 0
        End Get
    End Property
    ReadOnly Property Multimeter_Humidity()
        Get
            Return 0
        End Get
    End Property

    ReadOnly Property Multimeter_Preassure()
        Get
            Return 0
        End Get
    End Property
    ReadOnly Property Multimeter_PowerSource12V_Internal_Main()
        Get
            Return 0
        End Get
    End Property
    ReadOnly Property Multimeter_PowerSource12V_Internal_Shutter()
        Get
            Return 0
        End Get
    End Property
    ReadOnly Property Multimeter_PowerSource12V_Battery_Main()
        Get
            Return 0
        End Get
    End Property
    ReadOnly Property Multimeter_PowerSource12V_Battery_Shutter()
        Get
            Return 0
        End Get
    End Property
#End Region
#End Region

#Region "ALL Obby Sensors"

    Public ReadOnly Property Input_PowerFailure() As CheckState
        Get

            ' Returns m_PowerFailure, which keeps its initial Unchecked value within this class.
            Return m_PowerFailure
        End Get
    End Property

    ''' <summary>
    ''' Fixed sensor values: observatory safe is always Checked and the other sensors are always
    ''' Unchecked. None of them reads the card caches.
    ''' </summary>
    Public ReadOnly Property Input_ObservatorySafe As CheckState
        Get
            Return CheckState.Checked
        End Get
    End Property

    Public ReadOnly Property Input_RainSensor As CheckState
        Get
            Return CheckState.Unchecked
        End Get
    End Property

    Public ReadOnly Property Input_CloudSensor As CheckState
        Get
            Return CheckState.Unchecked
        End Get
    End Property

    Public ReadOnly Property Input_ScopeAtHomeSensor As CheckState
        Get
            Return CheckState.Unchecked
        End Get
    End Property

    Public ReadOnly Property Input_FreeInputSensor As CheckState
        Get
            Return CheckState.Unchecked
        End Get
    End Property

#Region "WEATHER PROTECT"
    Public Property WeatherProtect As CheckState
        Get
            Return s_WeatherProtect
        End Get
        Set(ByVal value As CheckState)
            s_WeatherProtect = value
        End Set
    End Property
    Public ReadOnly Property ReadPowerSoursceStatus As PowerStatus
        Get
            ' Starts from PowerOk and lets any enabled check switch it to PowerFail. The battery
            ' checks compare against multimeter readings that are 0 here, so with either option
            ' on, any positive threshold gives PowerFail. The result is written to m_Power_Status
            ' for GetPowerStatus to refine.
            m_Power_Status = PowerStatus.PowerOk
            If My.Settings.Def_Use_Card_NoPower_Sensor AndAlso
                Input_PowerFailure = CheckState.Checked Then m_Power_Status = PowerStatus.PowerFail
            '
            'NoPower Treshold  (if no card is available - option compliant....)
            '
            If My.Settings.Def_Use_Low_Shutter_Battery_Treshold AndAlso
                (Multimeter_PowerSource12V_Battery_Shutter < My.Settings.Def_Low_Battery_Treshold_Shutter) Then
                m_Power_Status = PowerStatus.PowerFail  'check the shutter batteries only
            End If
            '
            'NoPower Treshold  (if no card is available - option compliant....)
            '
            If My.Settings.Def_Use_Low_Dome_Battery_Treshold AndAlso
                    (Multimeter_PowerSource12V_Battery_Main < My.Settings.Def_Low_Battery_Treshold_Dome) Then
                m_Power_Status = PowerStatus.PowerFail ' check the dome battery voltage
            End If
            Return m_Power_Status
        End Get
    End Property
    Public ReadOnly Property GetPowerStatus As PowerStatus
        Get

            '-------------------------------------------------------------------------------
            'under the settings..... there's a sensor on dome... this can generate an auto close
            If m_Pover_Status_Counter < m_Power_Status_Counter_Max Or m_Power_Status <> PowerStatus.PowerFail Then
                If m_Power_Status = PowerStatus.PowerFail Then
                    m_Pover_Status_Counter = m_Pover_Status_Counter + 1
                Else
                    m_Pover_Status_Counter = 0
                End If
            End If
            ' The count rises only while it is below the maximum and returns to 0 whenever power is
            ' not failing, so each new failure is counted again from the start.
            If m_Pover_Status_Counter >= m_Power_Status_Counter_Max And
                m_Power_Status = PowerStatus.PowerFail Then
                m_Power_Status = PowerStatus.PowerFail
            End If
            If m_Pover_Status_Counter < m_Power_Status_Counter_Max And
                m_Power_Status = PowerStatus.PowerFail Then
                m_Power_Status = PowerStatus.PowerGoToFail
            End If
            Return m_Power_Status
        End Get
    End Property
#End Region


#Region "Shutter Counter Based On Cloud Counter for timed closing"

    Public Property Shutter_1_Counter() As Long
        Get
            ' With an encoder configured, the count is not moved here, and only the limit snaps
            ' below change it.
            If My.Settings.Def_Shutter_1_Have_Encoder = True Then
            Else
                ' Each read adds one tick while opening and subtracts one while closing, so the
                ' count depends on the poll rate. The learned maximum grows when it is exceeded
                ' and is saved to settings; for example, with a maximum of 200, a 205th opening
                ' tick raises it to 205. At the close limit the count snaps to 0, and at the open
                ' limit it snaps to the maximum.
                If Me.Shutter_1_State = CardIo.TShutterState.ShutterIsOpening Then
                    m_shutter_1_counter = m_shutter_1_counter + 1
                End If

                If Me.Shutter_1_State = CardIo.TShutterState.ShutterIsClosing Then
                    m_shutter_1_counter = m_shutter_1_counter - 1
                End If
            End If

            If m_shutter_1_counter > m_shutter_1_Counter_MaxValue Then
                m_shutter_1_Counter_MaxValue = m_shutter_1_counter
                My.Settings.Def_Shutter_1_Counter_MaxValue = m_shutter_1_Counter_MaxValue
            End If

            If Me.Shutter_1_State = CardIo.TShutterState.ShutterIsClose Then
                m_shutter_1_counter = 0
            End If
            If Me.Shutter_1_State = CardIo.TShutterState.ShutterIsOpen Then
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
            ' Works the same as Shutter_1_Counter for the second shutter, driven by
            ' Shutter_2_State.
            If My.Settings.Def_Shutter_2_Have_Encoder = True Then
            Else
                If Me.Shutter_2_State = CardIo.TShutterState.ShutterIsOpening Then
                    m_shutter_2_counter = m_shutter_2_counter + 1
                End If

                If Me.Shutter_2_State = CardIo.TShutterState.ShutterIsClosing Then
                    m_shutter_2_counter = m_shutter_2_counter - 1
                End If
            End If
            If m_shutter_2_counter > m_shutter_2_Counter_MaxValue Then
                m_shutter_2_Counter_MaxValue = m_shutter_2_counter
                My.Settings.Def_Shutter_2_Counter_MaxValue = m_shutter_2_Counter_MaxValue
            End If
            If Me.Shutter_2_State = CardIo.TShutterState.ShutterIsClose Then
                m_shutter_2_counter = 0
            End If
            If Me.Shutter_2_State = CardIo.TShutterState.ShutterIsOpen Then
                m_shutter_2_counter = m_shutter_2_Counter_MaxValue
            End If

            Return m_shutter_2_counter
        End Get
        Set(ByVal value As Long)
            m_shutter_2_counter = value
        End Set
    End Property
    ''' <summary>
    ''' Shutter_1_Counter_Get and Shutter_2_Counter_Get return the counts without moving them,
    ''' unlike the counting getters above.
    ''' </summary>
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


    Public Property Shutter_1_Counter_MaxValue() As Long
        Get
            Return m_shutter_1_Counter_MaxValue
        End Get
        Set(ByVal value As Long)
            ' A maximum of 0 is stored as 1 so that the degree ratio stays defined. The field can
            ' still start at 0 from settings, which is why the degree properties check for it.
            If value = 0 Then value = 1
            m_shutter_1_Counter_MaxValue = value
        End Set
    End Property

    Public Property Shutter_2_Counter_MaxValue() As Long
        Get
            Return m_shutter_2_Counter_MaxValue
        End Get
        Set(ByVal value As Long)
            If value = 0 Then value = 1
            m_shutter_2_Counter_MaxValue = value
        End Set
    End Property
    Public ReadOnly Property Shutter_1_Degrees_Position() As Double
        Get
            If m_shutter_1_Counter_MaxValue = 0 Then Return 0
            ' Scales the tick count to an angle. With 90 degrees and a maximum of 200, a count of
            ' 50 gives 90 × 50 / 200 = 22.5. VB's / operator on Long values gives a Double, so
            ' nothing is truncated; Shutter_2_Degrees_Position works the same way.
            Return m_shutter_1_MaxOpening_Degree * (m_shutter_1_counter / m_shutter_1_Counter_MaxValue)
        End Get
    End Property
    Public ReadOnly Property Shutter_2_Degrees_Position() As Double
        Get
            If m_shutter_2_Counter_MaxValue = 0 Then Return 0
            Return m_shutter_2_MaxOpening_Degree * (m_shutter_2_counter / m_shutter_2_Counter_MaxValue)
        End Get
    End Property
#End Region

#End Region

End Class
