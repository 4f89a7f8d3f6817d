Imports ASCOM.SolraVex
Imports System.Threading

Public Class RegistrationTests

    <Fact>
    Public Sub RegisterSendsTheMailAndWritesTheRegistrationFile()
        UI(Sub() Assert.Empty(Messages))
        ' The pause gives the registration mail time to land in the captured Mails text before it
        ' is checked.
        Thread.Sleep(500)
        Assert.Contains("Registration from Observer", Mails.ToString)
        Assert.True(File.Exists(Path.Combine(Dir, "MiveVia_Register.txt")))
    End Sub

End Class
