Imports ASCOM.SolraVex

''' <summary>
''' The Config window opened from the main window: Save and a new start, Restore Default; the INI
''' export and import opened by a client's SetupDialog; ASCOM Reg/UnReg; and Help -> Check Updates.
''' </summary>
Public Class ConfigTests

    ''' <summary>Does the work on the Config window once the main window's Config button (or the given opener) has opened it.</summary>
    Private Shared Sub InConfig(ByVal work As Action(Of Config), Optional ByVal open As Action = Nothing)
        ' The Config window's opener does not return while the window is shown, so the work has to
        ' run from the ticks of a UI-thread timer started beforehand. Any exception is kept here
        ' and raised only once the opener has returned.
        Dim failure As Exception = Nothing
        Dim t As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' Each tick looks for an open, visible Config window; until one
                               ' appears the tick does nothing and the timer keeps polling every
                               ' 100 ms.
                               Dim f As Config = Application.OpenForms.OfType(Of Config).FirstOrDefault
                               If f Is Nothing OrElse Not f.Visible Then Return
                               ' The timer is stopped before the work runs, so the work runs once
                               ' even if it pumps messages or takes longer than a tick.
                               t.Stop()
                               Try
                                   ' Earlier turns may have passed the derotate limit, which closing the
                                   ' window reports; the counter is reset as that message asks.
                                   f.Button_ResetDerotateCounter.PerformClick()
                                   work(f)
                               Catch ex As Exception
                                   ' On failure the window is closed here, so the opener returns
                                   ' and the failure can be raised; when the work succeeds, it
                                   ' must close the window itself.
                                   failure = ex
                                   f.Close()
                               End Try
                           End Sub
        t.Start()
        If open Is Nothing Then myDome.MiveViaMainForm.button_Config.PerformClick() Else open()
        ' If the window never became visible, the work never ran and no failure is raised.
        t.Dispose()
        ' The wrapper keeps the failure's message and carries the original exception as the inner
        ' one, with its stack.
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>The texts of the message boxes shown, without their titles.</summary>
    Private Shared Function MessageTexts() As String()
        ' Only the first ": " splits the text, so a title such as "ASCOM.SolraVex: MiveViaUSBCard
        ' v1.1 is not Connected" leaves "MiveViaUSBCard v1.1 is not Connected", even if the text
        ' itself holds ": ".
        Return Messages.Select(Function(m) m.Split({": "}, 2, StringSplitOptions.None).Last).ToArray
    End Function

    ''' <summary>
    ''' A snapshot of every setting, by property name, for PutBack to restore.
    ''' </summary>
    Private Shared Function SettingsNow() As Dictionary(Of String, Object)
        Dim d As New Dictionary(Of String, Object)
        For Each p As System.Configuration.SettingsProperty In Settings.Properties
            d(p.Name) = Settings(p.Name)
        Next
        Return d
    End Function

    ''' <summary>
    ''' Every value is written back before the one save, so the profile ends up matching the
    ''' snapshot and a later load cannot bring a test's values back.
    ''' </summary>
    Private Shared Sub PutBack(ByVal saved As Dictionary(Of String, Object))
        For Each kv In saved
            Settings(kv.Key) = kv.Value
        Next
        myDome.Config_Read_Write_to_Registry(myDome.TReadWriteSelector.selSave)
    End Sub

    <Fact>
    Public Sub SavedValuesComeBackOnANewStart()
        Connect()
        UI(Sub()
               Dim saved = SettingsNow()
               Try
                   InConfig(Sub(f)
                                f.Def_DomeParkPosition.Text = "77"
                                ' The flag is flipped from whatever it holds, so the test works
                                ' from either starting value.
                                f.Def_SideOfPier_From_Diagram.Checked = Not Settings.Def_SideOfPier_From_Diagram
                                f.ButtonSaveSettings.PerformClick()
                            End Sub)
                   Dim diagram As Boolean = Settings.Def_SideOfPier_From_Diagram
                   Assert.Equal(77.0, Settings.Def_DomeParkPosition)
                   Assert.NotEqual(saved("Def_SideOfPier_From_Diagram"), diagram)
                   Dome.Connected = False
                   ' What the new start holds before it reads the profile.
                   Settings.Def_DomeParkPosition = 5
                   Settings.Def_SideOfPier_From_Diagram = Not diagram
                   Dome.Connected = True
                   ' Connecting finishes in the background; the checks wait until the card exists
                   ' and the main window is shown.
                   WaitFor(Function() myDome.card IsNot Nothing AndAlso myDome.MiveViaMainForm.Visible)
                   Assert.Equal(77.0, Settings.Def_DomeParkPosition)
                   Assert.Equal(diagram, Settings.Def_SideOfPier_From_Diagram)
               Finally
                   PutBack(saved)
               End Try
           End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub RestoreDefaultPutsTheDefaultsBack()
        Connect()
        Dim saved As Dictionary(Of String, Object) = Nothing
        Try
            UI(Sub()
                   saved = SettingsNow()
                   Settings.Def_DomeParkPosition = 77
                   ' 9 is a value away from the default that Restore Default must replace.
                   Settings.Def_Log_Max_File_Size = 9
                   ' Saved to the profile first, so the window opens showing 77.
                   myDome.Config_Read_Write_to_Registry(myDome.TReadWriteSelector.selSave)
                   InConfig(Sub(f)
                                Assert.Equal("77", f.Def_DomeParkPosition.Text)
                                ' The counts per turn cleared and typed again give the scale.
                                f.Def_DomeAzCounterFor360.Text = ""
                                f.Def_DomeAzCounterFor360.Text = "1440"
                                ' 360 / 1440 = 0.25. CStr formats it with the current culture's
                                ' decimal separator, as the window's text is expected to be.
                                Assert.Equal(CStr(0.25), f.Def_CounterScale.Text)
                                f.Button_RestoreDefault.PerformClick()
                                Assert.Equal("0", f.Def_DomeParkPosition.Text)
                                f.ButtonSaveSettings.PerformClick()
                            End Sub)
                   Assert.Equal(0.0, Settings.Def_DomeParkPosition)
                   Assert.Equal(1024, Settings.Def_Log_Max_File_Size)
                   ' The profile is read directly, to show that Save wrote the default to the
                   ' store as well as into Settings.
                   Assert.Equal("1024", myDome.DomeProfile.GetValue(myDome.csDriverID, "Def_Log_Max_File_Size", ""))
               End Sub)
        Finally
            ' The card was opened again with the defaults: put the settings back and start afresh.
            Disconnect()
            ' PutBack also saves the profile, so the Connect that follows starts from the values
            ' in use before the test.
            UI(Sub() PutBack(saved))
            Connect()
        End Try
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub ExportedIniFileImportsBack()
        ' Opened by a client's SetupDialog, with no main window.
        Disconnect()
        UI(Sub()
               ' The file sits in the test's folder, so nothing outside it is touched.
               Dim ini As String = Path.Combine(Dir, "MiveVia_Config.ini")
               InConfig(Sub(f)
                            f.TabControl1.SelectedTab = f.Program
                            f.Def_Load_Save_Config_ToFile.Text = ini
                            f.Def_DomeParkPosition.Text = "77"
                            f.Def_SideOfPier_From_Diagram.Checked = True
                            f.Button_Save_Config_To_File.PerformClick()
                            ' Both fields are changed away from the exported values, so only the
                            ' load can bring 77 and the checked box back.
                            f.Def_DomeParkPosition.Text = "5"
                            f.Def_SideOfPier_From_Diagram.Checked = False
                            f.Button_Load_Config_From_File.PerformClick()
                            Assert.Equal("77", f.Def_DomeParkPosition.Text)
                            Assert.True(f.Def_SideOfPier_From_Diagram.Checked)
                            Assert.Equal(ini, f.Def_Load_Save_Config_ToFile.Text)
                            ' With no card, the rotate range buttons still take the dome's azimuth.
                            f.TabControl1.SelectedTab = f.Dome
                            ' The range texts are kept so they can be restored after the buttons
                            ' overwrite them.
                            Dim Range() As String = {f.Def_Rotate_Range_From.Text, f.Def_Rotate_Range_To.Text}
                            f.Button_Def_Rotate_Range_From.PerformClick()
                            f.Button_Def_Rotate_Range_To.PerformClick()
                            ' setposition returns the whole-degree azimuth that each range button
                            ' should have written; the name passed in is used only in the log
                            ' entry.
                            Dim Here As String = myDome.setposition("")
                            Assert.Equal({Here, Here}, {f.Def_Rotate_Range_From.Text, f.Def_Rotate_Range_To.Text})
                            f.Def_Rotate_Range_From.Text = Range(0)
                            f.Def_Rotate_Range_To.Text = Range(1)
                            f.Button_Exit.PerformClick()
                        End Sub, AddressOf Dome.SetupDialog)
               ' Exit asks whether to save the changes; the test answers Cancel.
               Assert.Equal({"Save Settings?"}, MessageTexts())
               Messages.Clear()
               ' Because Cancel was chosen, nothing from the window reached Settings.
               Assert.NotEqual(77.0, Settings.Def_DomeParkPosition)
           End Sub)
    End Sub

    <Fact>
    Public Sub AscomUnRegAndRegChangeTheRegistration()
        Connect()
        UI(Sub()
               Try
                   InConfig(Sub(f)
                                f.TabControl1.SelectedTab = f.Program
                                f.Button_UnReg_ASCOM.PerformClick()
                                Assert.False(myDome.AscomProfileIsRegistered)
                                f.Button_Reg_ASCOM.PerformClick()
                                Assert.True(myDome.AscomProfileIsRegistered)
                                ' The test ends unregistered, so the check after the window closes
                                ' shows the change is still in effect.
                                f.Button_UnReg_ASCOM.PerformClick()
                                f.Button_Exit.PerformClick()
                            End Sub)
                   Assert.False(myDome.AscomProfileIsRegistered)
               Finally
                   ' The Finally block re-runs the registration and saves the profile whether or
                   ' not the checks passed.
                   myDome.MyRegUnregASCOM(True)
                   myDome.Config_Read_Write_to_Registry(myDome.TReadWriteSelector.selSave)
               End Try
           End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub CheckUpdatesTellsWhetherTheVersionFileIsNewer()
        Connect()
        UI(Sub()
               WriteFile("version.txt", "99.1.0.0", "Faster slewing")
               myDome.MiveViaMainForm.CheckForNewVersionToolStripMenuItem.PerformClick()
               Assert.Single(Messages)
               Assert.Contains("New version available!", Messages(0))
               Assert.Contains("New version: 99.1.0.0", Messages(0))
               Assert.Contains("Faster slewing", Messages(0))
               Messages.Clear()
               ' Cancel leaves the driver running.
               Assert.True(myDome.MiveViaMainForm.Visible)

               ' 0.9 is expected to be below the running version, so the "no updates" message
               ' appears.
               WriteFile("version.txt", "0.9")
               myDome.MiveViaMainForm.CheckForNewVersionToolStripMenuItem.PerformClick()
               Assert.Equal({"No new updates available"}, MessageTexts())
               Messages.Clear()
           End Sub)
    End Sub

    ''' <summary>
    ''' Loading the profile leaves a setting whose stored value is empty as it is.
    ''' </summary>
    <Fact>
    Public Sub ProfileLoadSkipsEmptyValues()
        UI(Sub()
               Dim saved = SettingsNow()
               Try
                   ' Saving first puts every value in the profile; only the park position is then
                   ' blanked.
                   myDome.Config_Read_Write_to_Registry(myDome.TReadWriteSelector.selSave)
                   myDome.DomeProfile.WriteValue(myDome.csDriverID, "Def_DomeParkPosition", "")
                   ' 33 in memory must survive the load, because the stored empty value is skipped
                   ' rather than parsed.
                   Settings.Def_DomeParkPosition = 33
                   myDome.Config_Read_Write_to_Registry(myDome.TReadWriteSelector.selLoad)
                   Assert.Equal(33.0, Settings.Def_DomeParkPosition)
               Finally
                   PutBack(saved)
               End Try
           End Sub)
    End Sub

    ''' <summary>
    ''' No version file is no new version; the check at start speaks only of a newer one.
    ''' </summary>
    <Fact>
    Public Sub UpdateCheckNamesOnlyANewerVersion()
        Connect()
        UI(Sub()
               ' With no version file, the menu check reports no updates.
               File.Delete(Path.Combine(Dir, "version.txt"))
               myDome.MiveViaMainForm.CheckForNewVersionToolStripMenuItem.PerformClick()
               Assert.Equal({"No new updates available"}, MessageTexts())
               Messages.Clear()
           End Sub)
        Try
            ' Turning on the check at start makes each Connect read the version file.
            UI(Sub() Settings.Def_Check_ForUpdates = True)
            WriteFile("version.txt", "0.9")
            Disconnect()
            Connect()
            ' An older version file makes the start-up check show nothing at all.
            Assert.Empty(Messages)
            WriteFile("version.txt", "99.0")
            Disconnect()
            Connect()
            ' Single fails unless exactly one message was shown, so the start-up check reports a
            ' newer version exactly once.
            Assert.Contains("New version available!", Messages.Single)
            Messages.Clear()
        Finally
            UI(Sub()
                   ' The start-up check is turned off again and saved, so later connects in other
                   ' tests show no update message.
                   Settings.Def_Check_ForUpdates = False
                   myDome.Config_Read_Write_to_Registry(myDome.TReadWriteSelector.selSave)
               End Sub)
        End Try
    End Sub

End Class
