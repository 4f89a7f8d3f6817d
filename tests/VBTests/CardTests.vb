Imports ASCOM.SolraVex

''' <summary>The USB cards v1.1 and v2.0, found and driven through the FTDI stand-in (stubs/ftd2xx).</summary>
Public Class CardTests

    <Fact>
    Public Sub CardV11IsFoundAndDriven()
        Environment.SetEnvironmentVariable("FTD2XX_DESCRIPTION", "MiveViaUSB Card")
        UI(Sub() Settings.Def_Card_Name = "MiveViaUSB v1.1")
        Try
            NativeBesideLibraries()
            File.WriteAllText("DCM.log", "")
            Connect()
            Console.WriteLine(File.ReadAllText("DCM.log"))
            UI(Sub()
                   Console.WriteLine("type " & myDome.card.CardType.ToString & " connected " & myDome.DomeIsConnected & " exists " & myDome.card.CardExists & " err " & myDome.card.ErrorNumber)
                   Console.WriteLine(String.Join(" | ", Messages))
                   Dome.CommandString("LightOn")
                   WaitFor(Function() Dome.Light, 5)
                   Console.WriteLine("light " & Dome.Light)
                   Dome.SlewToAzimuth(120)
                   Console.WriteLine("az " & Dome.Azimuth & " slewing " & Dome.Slewing & " err " & myDome.card.ErrorNumber)
               End Sub)
        Finally
            Disconnect()
            UI(Sub() Settings.Def_Card_Name = "Simulator")
        End Try
    End Sub

    ''' <summary>The test runner shadow-copies the libraries, away from libftd2xx.so; Mono looks beside them.</summary>
    Private Shared Sub NativeBesideLibraries()
        For Each t As Type In {GetType(DCMlib.DCMClass), GetType(DCMlib_v2_0.DCMClass_v2_0)}
            Dim f As String = Path.Combine(Path.GetDirectoryName(t.Assembly.Location), "libftd2xx.so")
            If Not File.Exists(f) Then File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "libftd2xx.so"), f)
        Next
    End Sub

End Class
