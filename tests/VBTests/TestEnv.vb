Imports ASCOM.SolraVex
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What every test stands on: a folder of its own for the driver's files, the driver's settings
''' pointed there, the driver registered with ASCOM and with its maker (through its own Register
''' form, against a local mail server), and one UI thread that runs the driver's windows, as the
''' host program's main thread would. A message box that a test did not expect is closed and
''' recorded in Messages, so a test fails on it instead of hanging.
''' </summary>
Module TestEnv

    Public Dir As String
    Public Messages As New List(Of String)
    Public Dome As Dome
    Public ReadOnly Settings As ASCOM.SolraVex.My.MySettings = ASCOM.SolraVex.My.MySettings.Default
    Private m_UI As Form
    Public Smtp As Process
    Public SmtpPort As Integer
    Public Mails As New Text.StringBuilder

    ''' <summary>Runs the action on the UI thread and waits for it (at most five minutes).</summary>
    Sub UI(ByVal action As Action)
        Start()
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        m_UI.BeginInvoke(New MethodInvoker(Sub()
                                               Try
                                                   action()
                                               Catch ex As Exception
                                                   failure = ex
                                               End Try
                                               done.Set()
                                           End Sub))
        If Not done.WaitOne(300000) Then Throw New TimeoutException("the UI thread did not finish")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Pumps the UI thread's messages until the condition holds, or fails after the time.</summary>
    Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 120)
        Dim t As Date = Now
        Do Until condition()
            If Now.Subtract(t).TotalSeconds > seconds Then Throw New TimeoutException("condition not met")
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Presses (True) or releases (False) a main window button, which acts on MouseDown and MouseUp.</summary>
    Sub Mouse(ByVal button As Control, ByVal down As Boolean)
        GetType(Control).GetMethod(If(down, "OnMouseDown", "OnMouseUp"), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(button, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
    End Sub

    ''' <summary>Connects the driver as a client does, with the settings saved in its profile.</summary>
    Sub Connect()
        UI(Sub()
               If Not Dome.Connected Then
                   myDome.Config_Read_Write_to_Registry(myDome.TReadWriteSelector.selSave)
                   Dome.Connected = True
                   WaitFor(Function() myDome.card IsNot Nothing AndAlso myDome.MiveViaMainForm.Visible)
               End If
           End Sub)
    End Sub

    Sub Disconnect()
        UI(Sub() Dome.Connected = False)
    End Sub

    ''' <summary>
    ''' Connects afresh with the dome standing at home with no turns counted, no error left and a new
    ''' Simulator card (its shutter closed). A test that moves the dome starts here, whatever ran before it.
    ''' </summary>
    Sub ConnectAtHome()
        Disconnect()
        Swap(New Dictionary(Of String, Object) From {{"Def_Dome_Counter_Az", 0L}, {"Def_Dome_Counter_Rotate", 0L}})
        UI(Sub() myDome.errorNumber = 0)
        Connect()
    End Sub

    ''' <summary>Connects at home with the settings given, runs the body, then puts the settings back and disconnects.</summary>
    Sub FromHome(ByVal values As Dictionary(Of String, Object), ByVal body As Action)
        Disconnect()
        Dim old = Swap(values)
        Try
            ConnectAtHome()
            UI(body)
        Finally
            ' Put back before disconnecting, which saves the settings.
            Swap(old)
            Disconnect()
        End Try
    End Sub

    ''' <summary>Sets the settings given and returns the values they had.</summary>
    Function Swap(ByVal values As Dictionary(Of String, Object)) As Dictionary(Of String, Object)
        Dim old As New Dictionary(Of String, Object)
        UI(Sub()
               For Each v In values
                   old(v.Key) = Settings(v.Key)
                   Settings(v.Key) = v.Value
               Next
           End Sub)
        Return old
    End Function

    ''' <summary>A file in the test folder with the given lines.</summary>
    Function WriteFile(ByVal name As String, ByVal ParamArray lines() As String) As String
        Dim path As String = IO.Path.Combine(Dir, name)
        File.WriteAllLines(path, lines)
        Return path
    End Function

    Private Sub Start()
        If m_UI IsNot Nothing Then Return
        Dir = Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "vbtests-" & Guid.NewGuid.ToString("N"))).FullName
        ' The driver keeps files it finds no folder for beside the current one.
        Directory.SetCurrentDirectory(Directory.CreateDirectory(IO.Path.Combine(Dir, "run")).FullName)
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                m_UI = New Form
                                m_UI.CreateControl()
                                Dim h = m_UI.Handle
                                Dim watch As New Windows.Forms.Timer With {.Interval = 200, .Enabled = True}
                                AddHandler watch.Tick, AddressOf CloseMessageBoxes
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()

        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        SmtpPort = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        ' The local mail server prints each mail it takes; it ends by itself.
        Smtp = Process.Start(New ProcessStartInfo("timeout", "900 /usr/bin/python3 -u -m aiosmtpd -n -l 127.0.0.1:" & SmtpPort) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler Smtp.OutputDataReceived, Sub(o, e) Mails.AppendLine(e.Data)
        Smtp.BeginOutputReadLine()
        Thread.Sleep(1500)

        UI(Sub()
               ' Under Mono a reset takes effect only once a setting has been read.
               Dim first As String = Settings.Def_Card_Name
               Settings.Reset()
               ' One count a degree, so that the Simulator's turns take seconds.
               Settings.Def_CounterScale = 1
               Settings.Def_DomeAzCounterFor360 = 360
               ' the same turn for the card stand-in, which a 1.x card does not tell
               Environment.SetEnvironmentVariable("FTD2XX_TURN", "360")
               Settings.Def_Log_FileName = IO.Path.Combine(Dir, "Log.txt")
               Settings.Def_Log_FileName_ASCOM = IO.Path.Combine(Dir, "Log_ASCOM.txt")
               Settings.Def_Script_Directory = IO.Path.Combine(Dir, "Scripts")
               Settings.Def_Check_ForUpdates = False
               Settings.Def_Check_ForUpdates_Site = IO.Path.Combine(Dir, "version.txt")
               Settings.Def_Telescope_Type = "no Scope"
               Settings.Def_Reg_SmtpHost = "127.0.0.1"
               Settings.Def_Reg_SmtpPort = SmtpPort
               Dome.RegisterASCOM(GetType(Dome))
               Dome = New Dome
               Dim f As New Driver_Register
               f.Show()
               f.Def_Reg_Email.Text = "observer@site.example"
               f.Def_Reg_FullName.Text = "Observer"
               f.Button_Save.PerformClick()
           End Sub)
    End Sub

    Private Sub CloseMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f.GetType.Name = "MessageBoxForm" Then
                Messages.Add(f.Text & ": " & CStr(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(f)))
                f.Close()
            End If
        Next
    End Sub

End Module
