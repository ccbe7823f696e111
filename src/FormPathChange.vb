' Dialog that moves the storage folder of the profile file. It shows the current folder, taken
' from the path stored in the registry, and lets the user type or browse for a new one. Saving
' trims the entry and rejects empty input. It then creates the folder if needed and rejects a
' folder equal to the current one, ignoring case. Finally it hands the folder to
' HelperFunctions.ChangeCesPath and confirms only when that call returns True.
Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.WindowsAPICodePack.Dialogs

Public Class FormPathChange
    Public Sub New()
        Me.InitializeComponent()
        Me.Icon = My.Resources.Ces
    End Sub

    Private Sub cmd_Save_Click(sender As Object, e As EventArgs) Handles cmd_Save.Click
        ' Trim removes surrounding spaces, so an entry of only spaces counts as empty below.
        Dim newPath As String = txt_PfadNew.Text.Trim


        If String.IsNullOrEmpty(newPath) Then
            MessageBox.Show("Es wurde keinen Pfad angegeben.", "Kein Pfad", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txt_PfadNew.Focus()
            Exit Sub
        End If
        Try
            ' A creation failure, such as invalid characters or missing rights, is shown and stops
            ' the save before ChangeCesPath is reached.
            If Not Directory.Exists(newPath) Then
                Directory.CreateDirectory(newPath)
            End If
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbCrLf & ex.Message)
            Exit Sub
        End Try
        ' This check runs after the folder creation step. "C:\Data" and "c:\data" count as the
        ' same path here.
        If (newPath.Equals(txt_Pfad.Text, StringComparison.OrdinalIgnoreCase)) Then
            MessageBox.Show("Es wurde der gleiche Pfad angegeben.", "Gleicher Pfad", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' On False nothing is shown here. The form stays open in both cases.
        If HelperFunctions.ChangeCesPath(newPath) Then
            MessageBox.Show("Der neue angegebene Pfad wurde gespeichert und die Profile neu geladen.", "Pfad geändert", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub

    Private Sub cmd_BrowserOpen_Click(sender As Object, e As EventArgs) Handles cmd_BrowserOpen.Click
        Try
            Dim startPath As String
            ' Without a current folder, the browser starts in the user's documents folder.
            If String.IsNullOrWhiteSpace(txt_Pfad.Text) Then
                startPath = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            Else
                startPath = txt_Pfad.Text
            End If

            Dim folderDialog As New Microsoft.WindowsAPICodePack.Dialogs.CommonOpenFileDialog
            With folderDialog
                .Title = "Speicherort der Profildatei auswählen"
                ' In folder picker mode only existing folders can be chosen, and the full path of
                ' the chosen folder comes back in FileName.
                .EnsureFileExists = False
                .EnsurePathExists = True
                .IsFolderPicker = True
                .InitialDirectory = startPath
                If folderDialog.ShowDialog(Me.Handle) = CommonFileDialogResult.Ok Then
                    txt_PfadNew.Text = folderDialog.FileName
                End If
            End With

        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbCrLf & ex.Message)
        End Try


    End Sub

    Private Sub FormPathChange_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' GetDirectoryName strips the last path part, so the stored file path becomes the folder
        ' that holds it.
        Me.txt_Pfad.Text = IO.Path.GetDirectoryName(Api.CesFile.GetCesPathFromRegistry)
    End Sub
End Class
