''' <summary>
''' The host's part: an ASCOM client program that loads the dome driver, as a planetarium or an
''' observatory program would. "register" / "unregister" do what the installer does, "profile
''' Name=Value ..." writes the driver's ASCOM profile as the platform's tools do; otherwise each
''' argument names an IDome member ("Azimuth", "Park", "Connected=True", "SlewToAzimuth=120"), called
''' in order with its result printed, and then the driver's main window runs until it is closed.
''' </summary>
Module Program

    Function Main(ByVal args() As String) As Integer
        Select Case If(args.Length > 0, args(0).ToLower, "")
            Case "register"
                ASCOM.SolraVex.Dome.RegisterASCOM(GetType(ASCOM.SolraVex.Dome))
                Console.WriteLine("registered")
                Return 0
            Case "unregister"
                ASCOM.SolraVex.Dome.UnregisterASCOM(GetType(ASCOM.SolraVex.Dome))
                Console.WriteLine("unregistered")
                Return 0
            Case "profile"
                ' Writes Name=Value pairs into the driver's ASCOM profile, as the platform's profile
                ' tools do; the driver loads them at its next start.
                Dim p As New ASCOM.Helper.Profile With {.DeviceTypeV = "Dome"}
                For Each arg As String In args.Skip(1)
                    p.WriteValue("ASCOM.SolraVex.Dome", arg.Split("="c)(0), arg.Substring(arg.IndexOf("="c) + 1))
                Next
                Return 0
        End Select

        Dim dome As Object = CreateObject("ASCOM.SolraVex.Dome")
        For Each arg As String In args
            Dim name As String = arg.Split("="c)(0)
            Try
                If arg.Contains("=") Then
                    Dim value As String = arg.Substring(name.Length + 1)
                    If dome.GetType().GetProperty(name) Is Nothing Then
                        Console.WriteLine(name & "(" & value & ") = " & Convert.ToString(CallByName(dome, name, CallType.Method, value)))
                    Else
                        CallByName(dome, name, CallType.Let, value)
                        Console.WriteLine(name & " := " & value)
                    End If
                ElseIf dome.GetType().GetProperty(name) Is Nothing Then
                    CallByName(dome, name, CallType.Method)
                    Console.WriteLine(name & ": done")
                Else
                    Console.WriteLine(name & " = " & Convert.ToString(CallByName(dome, name, CallType.Get)))
                End If
            Catch ex As Exception
                Console.WriteLine(name & ": " & If(ex.InnerException, ex).Message)
            End Try
        Next

        Dim window As Form = Application.OpenForms("MiveViaMain")
        If window IsNot Nothing Then Application.Run(New ApplicationContext(window))
        Return 0
    End Function

End Module
