' Handles the weather tab, dome and script controls of the main form. Entering the weather tab
' refreshes the all-sky image first and then the weather condition. Most checkbox handlers copy
' their state into myDome, and into myDome.card only when MiveViaUSB_cardExists_Top reports a
' card. Script editing works on the text box contents: Script.m_Script is cleared before a load,
' and ScriptSave runs before a script is executed. Closing the form hands shutdown to
' MiveVia_Main_Closed.
Partial Public Class MiveViaMain
    Inherits System.Windows.Forms.Form


    Private Sub Weather_Display()
        Dim CurrentDirectory As String
        Dim normal As String

        Dim CurrentSkyImagePath As String
        ' An empty camera address turns the image refresh off entirely, leaving whatever image the
        ' picture box already shows.
        If My.Settings.Def_Weather_AllSky_Camera_Ip_Address = "" Then
            Return
        End If

        CurrentDirectory = My.Computer.FileSystem.CurrentDirectory
        ' The image file lives in the parent of the current working directory, so its location
        ' depends on where the process was started.
        normal = My.Computer.FileSystem.GetParentPath(CurrentDirectory)

        CurrentSkyImagePath = normal & "\CurrentSky.jpg"
        Try
            ' Image.FromFile keeps its source file locked, so the old image is disposed first;
            ' otherwise the delete and download over the same path would fail. The Try absorbs the
            ' error when no image has been set yet.
            PictureBox_CurrentSkyImage.Image.Dispose()
        Catch exc As Exception
        End Try

        Try
            ' This DownloadFile overload does not overwrite an existing file, so the previous
            ' image is removed first; a missing file on the first run is ignored.
            My.Computer.FileSystem.DeleteFile(CurrentSkyImagePath)
        Catch exc As Exception
        End Try

        Try
            My.Computer.Network.DownloadFile(My.Settings.Def_Weather_AllSky_Camera_Ip_Address, CurrentSkyImagePath)
            PictureBox_CurrentSkyImage.Image = System.Drawing.Image.FromFile(CurrentSkyImagePath)
        Catch exc As Exception
            ' A failure in either the download or the load falls back to the built-in
            ' partial_cloudy resource, so the box gets an image either way.
            PictureBox_CurrentSkyImage.Image = My.Resources.partial_cloudy
        End Try


    End Sub


    Private Sub TabPage_Weather_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage_Weather.Enter
        Weather_Display()
        Weather_GetCondition()

    End Sub

    ' user click on picture will force Weather_GetCondition() to recheck condition and will update screen
    Private Sub PictureBox_WeatherProtect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_WeatherProtect.Click
        Weather_GetCondition()
    End Sub

    Private Sub Button_Sync_Dome_With_Wind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Sync_Dome_With_Wind.Click
        myDome.MyDomeSyncWithWind()
    End Sub

    Private Sub CheckBox_Weather_Protect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Weather_Protect.CheckedChanged

        ' The software-side flag is updated even with no card connected; the card copy is written
        ' only when a card exists.
        myDome.m_Weather.UseWeatherProtect = CheckBox_Weather_Protect.CheckState
        If (MiveViaUSB_cardExists_Top(myDome.card)) Then
            myDome.card.WeatherProtect = CheckBox_Weather_Protect.CheckState
        End If

    End Sub

    Private Sub CheckBox_Wind_Sync_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Wind_Sync.CheckedChanged
        If (MiveViaUSB_cardExists_Top(myDome.card)) Then
            myDome.card.WindSync = CheckBox_Wind_Sync.CheckState
        End If
        ' Turning sync on aligns the dome with the wind immediately; turning it off only clears
        ' the card flag.
        If (CheckBox_Wind_Sync.CheckState = CheckState.Checked) Then
            myDome.MyDomeSyncWithWind()
        End If


    End Sub

    Private Sub Oposite_Position_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Oposite_Position.CheckedChanged
        If Oposite_Position.Checked = True Then
            myDome.DomeInOpisitPosition = True
        Else
            myDome.DomeInOpisitPosition = False
        End If
    End Sub

    Private Sub Button_DomeMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DomeMap.Click

        ' The map form is created on the first click and then reused, so later clicks just show
        ' the same instance.
        If (myDome.F_DomeMap Is Nothing) Then
            myDome.F_DomeMap = New DomeMap

        End If
        myDome.F_DomeMap.Show()


    End Sub


    Private Sub CheckBox_Map_Standard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Map_Standard.CheckedChanged

        My.Settings.Def_MapPoint_UseMapPoint = CheckBox_Map_Standard.CheckState

    End Sub

    Private Sub Button_PowerOnOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_PowerOnOff.Click


        Dim pu_status As Boolean
        Dim cond_const As Boolean
        cond_const = True

        ' Without a card, nothing happens. Otherwise the card's current power state is read and
        ' its opposite is written; switching on also resets myDome.errorNumber to 0.
        If (Not myDome.card Is Nothing) Then
            pu_status = myDome.card.PowerOnOff
            If (pu_status = False) Then
                myDome.card.PowerOnOff = cond_const
                myDome.errorNumber = 0
            ElseIf (pu_status = cond_const) Then
                myDome.card.PowerOnOff = False
            Else

            End If


        End If

    End Sub


    Private Sub Button_ScriptClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ScriptClear.Click
        ScriptListBox.Text = ""
        ' The displayed text and the in-memory command list are both cleared, so a later load or
        ' run starts empty.
        Script.m_Script.Clear()

    End Sub

    Private Sub Button_Script_Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Script_Run.Click
        ' The edited text is saved under the selected name first, so ExecuteScript runs what is
        ' currently shown.
        Script.ScriptSave(ScriptName.Text, ScriptListBox.Text)
        ExecuteScript(ScriptName.Text)

    End Sub

    Private Sub ScriptName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScriptName.SelectedIndexChanged
        Dim Line As DomeScriptProcesor.TScriptLine
        ScriptListBox.Text = ""
        ' Clearing before the load keeps lines from the previously selected script from piling up
        ' in m_Script.
        Script.m_Script.Clear()
        Script.ScriptLoad(Script.GetScriptFileName(ScriptName.Text))

        For Each Line In Script.m_Script

            ' Each loaded line is rebuilt in the same space-separated "command param1 param2"
            ' layout that Button_Add_Line_Click appends.
            ScriptListBox.Text = ScriptListBox.Text & Line.ScriptCommand & " " & Line.CommandParam1 & " " & Line.CommandParam2 & vbCrLf

        Next


    End Sub

    Private Sub ButtonScript_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonScript_Save.Click
        Script.ScriptSave(ScriptName.Text, ScriptListBox.Text)

    End Sub

    Private Sub Button_Add_Line_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Add_Line.Click
        Dim Lin As String
        ' Empty parameters still contribute their separators: command X with both parameters blank
        ' yields "X" followed by two spaces.
        Lin = ComboBox_Script_Command.Text & " " & ComboBoxScript_Parameter1.Text & " " & ComboBoxScript_Parameter2.Text

        ScriptListBox.Text = ScriptListBox.Text & Lin & vbCrLf

    End Sub

    Private Sub ComboBox_Script_Command_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Script_Command.SelectedIndexChanged
        ' The parameters are blanked whenever the command changes, so values chosen for an earlier
        ' command are not carried over.
        ComboBoxScript_Parameter1.Text = ""
        ComboBoxScript_Parameter2.Text = ""

    End Sub


    Private Sub Shutter_1_Counter_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Shutter_1_Counter_Reset.Click

        If (MiveViaUSB_cardExists_Top(myDome.card)) Then
            ' The reset writes 0 to the counter and 1, not 0, to its maximum. Nothing happens when
            ' no card is present.
            myDome.card.Shutter_1_Counter = 0
            myDome.card.Shutter_1_Counter_MaxValue = 1
        End If

    End Sub

    Private Sub Shutter_2_Counter_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Shutter_2_Counter_Reset.Click
        If (MiveViaUSB_cardExists_Top(myDome.card)) Then
            myDome.card.Shutter_2_Counter = 0
            myDome.card.Shutter_2_Counter_MaxValue = 1
        End If

    End Sub

    Private Sub MiveViaMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MiveVia_Main_Closed()

    End Sub


End Class
