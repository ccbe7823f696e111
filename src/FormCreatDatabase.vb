Imports Ixtelix.Ces.Api

''' <summary>
''' Creates the server database of a profile through an admin login. ShowDialog gives OK once the
''' database was created and Cancel when the user cancels.
''' </summary>
Public Class FormCreatDatabase
    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.Icon = My.Resources.Ces

    End Sub

    Public Property CesProfile As CesProfile

    Private Sub FormCreatDatabase_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbl_Database.Text = $"Datenbank ""{CesProfile.DBName}"" auf dem Server ""{CesProfile.DBServerName}"""
    End Sub

    Private Sub cmd_Create_Click(sender As Object, e As EventArgs) Handles cmd_Create.Click
        If CesHelper.CreateDb(CesProfile, txtLogin.Text, txt_Passwort.Text, txt_DataFile.Text, txt_LogFile.Text) Then
            DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub cmd_Cancel_Click(sender As Object, e As EventArgs) Handles cmd_Cancel.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_DataFile_Click(sender As Object, e As EventArgs) Handles cmd_DataFile.Click
        BrowseFile(1, txt_DataFile, "Datenbank Dateiname (*.mdf)|*.mdf")
    End Sub

    Private Sub cmd_LogFile_Click(sender As Object, e As EventArgs) Handles cmd_LogFile.Click
        BrowseFile(2, txt_LogFile, "Log Dateiname (*.ldf)|*.ldf")
    End Sub

    ''' <summary>
    ''' Shows the hint of FormMessage first; only after its OK the file is chosen with the browser.
    ''' </summary>
    Private Sub BrowseFile(messageNr As Integer, target As TextBox, filter As String)
        Using hint As New FormMessage
            hint.Message(messageNr)
            If hint.ShowDialog(Me) <> DialogResult.OK Then Return
        End Using
        Using dialog As New SaveFileDialog With {.Filter = filter, .FileName = target.Text, .OverwritePrompt = False}
            If dialog.ShowDialog(Me) = DialogResult.OK Then target.Text = dialog.FileName
        End Using
    End Sub

End Class
