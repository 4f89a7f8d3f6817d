Imports ASCOM.SolraVex

''' <summary>The dome's jobs as an ASCOM client drives them, with the Simulator card.</summary>
Public Class DomeTests

    <Fact>
    Public Sub ConnectOpensTheMainWindowAndDisconnectClosesIt()
        Connect()
        UI(Sub()
               Assert.True(Dome.Connected)
               Assert.Equal(CardIo.TCardTypes.stMiveViaUSBCard_Simulator, myDome.card.CardType)
           End Sub)
        Disconnect()
        UI(Sub()
               Assert.False(Dome.Connected)
               Assert.Null(myDome.MiveViaMainForm)
           End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub SlewToAzimuthTurnsTheDomeThere()
        Connect()
        UI(Sub()
               Dome.SlewToAzimuth(120)
               Assert.InRange(Dome.Azimuth, 119.0, 121.0)
               Assert.False(Dome.Slewing)
           End Sub)
        Assert.Empty(Messages)
    End Sub

End Class
