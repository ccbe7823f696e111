''' <summary>
''' Drives FormLogin against a CesFile with a known password: ShowLogin builds an unsaved file in a
''' fresh folder and shows the form without making it modal, and TryLogin types into txt_Passwort
''' and clicks cmd_Login. The tests check that the password is case-sensitive, that a refused one
''' shows lbl_PwFalsch and keeps the form open, that the right one closes it with OK, and that the
''' sixth failure closes it with Cancel.
''' </summary>
Public Class LoginTests

    Private Shared Function ShowLogin(password As String) As FormLogin
        Dim file As New CesFile(Path.Combine(NewFolder, "atusces.txt")) With {.Password = password}
        Dim form As New FormLogin With {.CesFile = file}
        form.Show()
        Return form
    End Function

    Private Shared Sub TryLogin(form As FormLogin, password As String)
        Find(Of TextBox)(form, "txt_Passwort").Text = password
        Click(form, "cmd_Login")
    End Sub

    <Fact>
    Public Sub RightPasswordLogsIn_WrongOneIsRefused()
        Dim form = ShowLogin("Geheim")
        TryLogin(form, "geheim")
        Assert.True(Find(Of Label)(form, "lbl_PwFalsch").Visible)
        Assert.False(form.IsDisposed)
        TryLogin(form, "Geheim")
        Assert.Equal(DialogResult.OK, form.DialogResult)
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub SixthFailureCloses()
        Dim form = ShowLogin("Geheim")
        ' Five wrong passwords must each leave the form open, so the limit is counted from the
        ' sixth.
        For attempt = 1 To 5
            TryLogin(form, "falsch" & attempt)
            Assert.False(form.IsDisposed, $"closed after failure {attempt}")
        Next
        TryLogin(form, "falsch6")
        Assert.Equal(DialogResult.Cancel, form.DialogResult)
        Assert.True(form.IsDisposed)
    End Sub

End Class
