''' <summary>
''' Dialog that shows the dome's version number when it loads and closes when OK is clicked.
''' </summary>
Public NotInheritable Class MiveViaAboutBox

    Private Sub MiveViaAboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The version is read only on load, so the label stays fixed while the box is open.
        LabelVersion.Text = "Version " & myDome.getVersionNumber
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
End Class
