Imports ASCOM.SolraVex

''' <summary>Scripts written, saved, loaded and run on the main window's Scripts tab.</summary>
Public Class ScriptTests

    <Fact>
    Public Sub ScriptSavedLoadedAndRunMovesTheDomeAndSwitchesTheRelay()
        ConnectAtHome()
        UI(Sub()
               Dim m As MiveViaMain = myDome.MiveViaMainForm
               ' Saving and loading need the script folder to exist, and creating a folder that
               ' already exists does nothing.
               Directory.CreateDirectory(Settings.Def_Script_Directory)
               Try
                   m.TabControl1.SelectedTab = m.TabPage_Script
                   m.ScriptName.Text = "My Script 1"
                   m.ScriptListBox.Text = "GoTo 200" & vbCrLf & "Relay Light On" & vbCrLf
                   ' Save writes the box to a file named after ScriptName with .txt added, in the
                   ' script folder.
                   m.ButtonScript_Save.PerformClick()
                   Assert.True(File.Exists(Path.Combine(Settings.Def_Script_Directory, "My Script 1.txt")))

                   ' Picking another name reloads the box; the sample shows empty here, so the
                   ' next pick proves the text comes back from the saved file.
                   m.ScriptName.SelectedItem = "Script Sample"
                   Assert.Equal("", m.ScriptListBox.Text)
                   m.ScriptName.SelectedItem = "My Script 1"
                   ' Blank lines are dropped and each line trimmed, so only the two commands are
                   ' compared.
                   Assert.Equal({"GoTo 200", "Relay Light On"}, m.ScriptListBox.Lines.Where(Function(l) l <> "").Select(Function(l) l.Trim))

                   ' The run finishes inside the click, so the dome is already at 200 and the
                   ' Light relay on when it returns.
                   m.Button_Script_Run.PerformClick()
                   Assert.InRange(Dome.Azimuth, 199.0, 201.0)
                   Assert.Equal(CheckState.Checked, myDome.RelayState("Light"))
               Finally
                   ' Light goes back off so later tests start with it off.
                   myDome.RelayOnOff("Light", CheckState.Unchecked)
               End Try
           End Sub)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>
    ''' The line rules: a line of one word is a command alone, words are split at single spaces,
    ''' commands and On/Off match in any case, and an unknown command or a GoTo or Wait with no
    ''' number is passed over.
    ''' </summary>
    <Fact>
    Public Sub ScriptLinesParseAndUnknownCommandsArePassedOver()
        ConnectAtHome()
        UI(Sub()
               Directory.CreateDirectory(Settings.Def_Script_Directory)
               Try
                   ' Going line by line, Jump is unknown and GoTo has no number, so both are
                   ' passed over; goto 250 turns the dome, Stop stands alone, bare Wait is
                   ' skipped, relay Fan on switches Fan, and Wait 1 pauses a second.
                   File.WriteAllLines(Path.Combine(Settings.Def_Script_Directory, "My Script 2.txt"),
                                      {"Jump 90", "GoTo", "goto 250", "Stop", "Wait", "relay Fan on", "Wait 1"})
                   Dim t As Date = Now
                   ' The script is run by name, without .txt, straight through the command layer
                   ' rather than the Scripts tab.
                   Dome_TopLevel_Command.ExecuteScript("My Script 2")
                   Assert.True(Now.Subtract(t).TotalSeconds >= 1)
                   Assert.InRange(Dome.Azimuth, 249.0, 251.0)
                   Assert.Equal(CheckState.Checked, myDome.RelayState("Fan"))
                   ' The current script name is cleared once the run ends.
                   Assert.Equal("", myDome.MiveViaMainForm.CurrentScriptName.Text)
               Finally
                   myDome.RelayOnOff("Fan", CheckState.Unchecked)
               End Try
           End Sub)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>A script named after an event runs when the event happens.</summary>
    <Fact>
    Public Sub EventScriptsRunWhenTheirRelayIsSwitched()
        Connect()
        UI(Sub()
               Dim m As MiveViaMain = myDome.MiveViaMainForm
               Directory.CreateDirectory(Settings.Def_Script_Directory)
               Dim onScript As String = Path.Combine(Settings.Def_Script_Directory, "Light On.txt")
               Dim offScript As String = Path.Combine(Settings.Def_Script_Directory, "Light Off.txt")
               Try
                   ' Light On.txt and Light Off.txt run when the Light relay, Relay7, is switched,
                   ' and each switches Rel1 the same way.
                   File.WriteAllLines(onScript, {"Relay Rel1 On"})
                   File.WriteAllLines(offScript, {"Relay Rel1 Off"})
                   m.Relay7.Checked = True
                   Assert.Equal(CheckState.Checked, myDome.RelayState("Rel1"))
                   m.Relay7.Checked = False
                   Assert.Equal(CheckState.Unchecked, myDome.RelayState("Rel1"))
               Finally
                   ' Removing the event scripts keeps later Light switches in other tests from
                   ' moving Rel1.
                   File.Delete(onScript)
                   File.Delete(offScript)
                   myDome.RelayOnOff("Light", CheckState.Unchecked)
                   myDome.RelayOnOff("Rel1", CheckState.Unchecked)
               End Try
           End Sub)
        Assert.Empty(Messages)
    End Sub

End Class
