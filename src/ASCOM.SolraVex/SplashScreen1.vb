''' <summary>
''' Shows the version number from myDome on the splash screen when it loads.
''' </summary>
Public NotInheritable Class SplashScreen1

    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Version.Text = "ver. " & myDome.getVersionNumber
    End Sub
End Class
