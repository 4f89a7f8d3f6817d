Imports ASCOM.SolraVex

''' <summary>
''' The USB cards v1.1 (DCMlib) and v2.0 (DCMlib_v2_0), found and driven through the FTDI stand-in
''' (stubs/ftd2xx, which reads its FTD2XX_* environment on every call).
''' </summary>
Public Class CardTests

    <Fact>
    Public Sub CardsV11AndV12AreFoundAndSwitchAndSlew()
        WithCard("MiveViaUSB v1.1", "MiveViaUSB Card", 1,
                 Sub()
                     Assert.Equal(CardIo.TCardTypes.stMiveViaUSBCard_v11, myDome.card.CardType)
                     SwitchAndSlew("Light")
                 End Sub)
        ' v1.2, with a dome inertia above the move: the dome still turns, at least a count and at most
        ' to the target, as the stand-in's dome does not coast.
        Dim Inertia = Swap(New Dictionary(Of String, Object) From {{"Def_DomeInertia", 100}})
        Try
            WithCard("MiveViaUSB v1.2", "MiveViaUSB Card", 1,
                     Sub()
                         Assert.Equal(CardIo.TCardTypes.stMiveViaUSBCard_v12, myDome.card.CardType)
                         Dim Az As Double = Dome.Azimuth
                         Dome.SlewToAzimuth((Az + 30) Mod 360)
                         Assert.InRange((Dome.Azimuth - Az + 360) Mod 360, 0.5, 31.0)
                     End Sub)
        Finally
            Swap(Inertia)
        End Try
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub CardV20IsFoundAndSwitchesAndSlews()
        ' The fan and light relays swapped between their outputs: each role reads back its own.
        Dim Roles = Swap(New Dictionary(Of String, Object) From {{"Def_Relays_Role_Number_07_Light_On_Off", 8}, {"Def_Relays_Role_Number_08_Fan_On_Off", 7}})
        Try
            WithCard("MiveViaUSB v2.0", "MiveViaUSB Card v2", 1,
                     Sub()
                         Assert.Equal(CardIo.TCardTypes.stMiveViaUSBCard_v20, myDome.card.CardType)
                         SwitchAndSlew("Fan")
                         ' The main window's CCW button, held, turns the dome; released, stops it.
                         Dim Main As MiveViaMain = myDome.MiveViaMainForm, Az As Double = Dome.Azimuth
                         Mouse(Main.ButtonCCW, True)
                         WaitFor(Function() (Az - Dome.Azimuth + 360) Mod 360 >= 5, 10)
                         Mouse(Main.ButtonCCW, False)
                         Az = Dome.Azimuth
                         myDome.Pause(1000)
                         Assert.Equal(Az, Dome.Azimuth)
                         Assert.Equal(0, myDome.errorNumber)
                     End Sub)
        Finally
            Swap(Roles)
        End Try
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub NoCardOfTheTypeLeavesTheDomeNotConnected()
        ' no device; only a v2.0 card for the v1.1 type; no device for the v2.0 type
        For Each c In {({"MiveViaUSB v1.1", "MiveViaUSB Card", "0", "v1.1"}),
                       ({"MiveViaUSB v1.1", "MiveViaUSB Card v2", "1", "v1.1"}),
                       ({"MiveViaUSB v2.0", "MiveViaUSB Card v2", "0", "v2.0"})}
            WithCard(c(0), c(1), CInt(c(2)), Sub() Assert.False(Dome.Connected))
            Assert.Equal("ASCOM.SolraVex: MiveViaUSBCard " & c(3) & " is not Connected", Assert.Single(Messages))
            Messages.Clear()
        Next
    End Sub

    <Fact>
    Public Sub StandbyRefusesMovesUntilPowerIsBackOn()
        WithCard("MiveViaUSB v2.0", "MiveViaUSB Card v2", 1,
                 Sub()
                     Dim Az As Double = Dome.Azimuth
                     Dim Main As MiveViaMain = myDome.MiveViaMainForm
                     Main.Button_PowerOnOff.PerformClick()
                     WaitFor(Function() Main.LabelCurrentDomePosition.Text = "StandBy", 10)
                     Dome.SlewToAzimuth((Az + 10) Mod 360)
                     myDome.Pause(500)
                     Assert.Equal(Az, Dome.Azimuth)
                     Main.Button_PowerOnOff.PerformClick()
                     Dome.SlewToAzimuth((Az + 10) Mod 360)
                     Assert.InRange((Dome.Azimuth - Az + 360) Mod 360, 9.0, 11.0)
                 End Sub)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>
    ''' A relay on and off, read back from the card, then a slew, home, and the shutter opened and
    ''' closed, as an ASCOM client does it.
    ''' </summary>
    Private Shared Sub SwitchAndSlew(ByVal Relay As String)
        Assert.True(Dome.Connected)
        Dome.CommandString(Relay & "On")
        WaitFor(Function() CBool(CallByName(Dome, Relay, CallType.Get)), 10)
        Dome.CommandString(Relay & "Off")
        WaitFor(Function() Not CBool(CallByName(Dome, Relay, CallType.Get)), 10)
        Dim Az As Double = (Dome.Azimuth + 30) Mod 360
        Dome.SlewToAzimuth(Az)
        Assert.InRange(Dome.Azimuth, Az - 1, Az + 1)
        Assert.False(Dome.Slewing)
        Dome.FindHome()
        Assert.True(Dome.AtHome)
        Dome.OpenShutter()
        Assert.Equal(ASCOM.Interface.ShutterState.shutterOpen, Dome.ShutterStatus)
        Dome.CloseShutter()
        Assert.Equal(ASCOM.Interface.ShutterState.shutterClosed, Dome.ShutterStatus)
    End Sub

    ''' <summary>
    ''' Connects with the card type and the given FTDI devices, runs the action on the UI thread,
    ''' then disconnects and puts the settings and the connection back.
    ''' </summary>
    Private Shared Sub WithCard(ByVal CardName As String, ByVal Description As String, ByVal Devices As Integer, ByVal Action As Action)
        Dim Saved() As Object = Nothing, WasConnected As Boolean
        UI(Sub() WasConnected = Dome.Connected)
        Disconnect()
        Environment.SetEnvironmentVariable("FTD2XX_DESCRIPTION", Description)
        Environment.SetEnvironmentVariable("FTD2XX_DEVICES", CStr(Devices))
        UI(Sub()
               Saved = {Settings.Def_DomeAzCounterFor360, Settings.Def_Dome_Counter_Az, Settings.Def_Dome_Counter_Rotate, Settings.Def_DomeAzCounter_DomeWay}
               Settings.Def_Card_Name = CardName
           End Sub)
        Try
            ConnectAtHome()
            UI(Action)
        Finally
            Disconnect()
            Environment.SetEnvironmentVariable("FTD2XX_DESCRIPTION", Nothing)
            Environment.SetEnvironmentVariable("FTD2XX_DEVICES", Nothing)
            UI(Sub()
                   Settings.Def_Card_Name = "Simulator"
                   Settings.Def_DomeAzCounterFor360 = Saved(0)
                   Settings.Def_Dome_Counter_Az = Saved(1)
                   Settings.Def_Dome_Counter_Rotate = Saved(2)
                   Settings.Def_DomeAzCounter_DomeWay = Saved(3)
               End Sub)
            If WasConnected Then Connect()
        End Try
    End Sub

End Class
