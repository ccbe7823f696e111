' Dialog for changing the password of a CesFile passed in by the caller. The new password is
' stored only when the current password typed in matches. On success the file is saved and the
' form closes with DialogResult OK. Any exception is shown in a message box instead of being
' passed on.
Imports System.Windows.Forms
Imports Ixtelix.Ces.Api

Public Class FormPassword

    ''' <summary>
    ''' Holds the file given to the constructor. Saving changes Password on it and calls Save.
    ''' </summary>
    Public cesfile As CesFile

    Sub New(ByVal cesFile As CesFile)

        ' Dieser Aufruf ist für den Designer erforderlich.
        Me.InitializeComponent()
        Me.Icon = My.Resources.Ces
        Me.cesfile = cesFile

    End Sub
    Private Sub cmd_Save_Click(sender As Object, e As EventArgs) Handles cmd_Save.Click
        Try
            If cesfile.Password = txt_activePw.Text Then
                If txt_Passwort.Text IsNot Nothing Then
                    cesfile.Password = txt_Passwort.Text
                    cesfile.Save()
                    MessageBox.Show("Das Passwort wurde gespeichert.", "Speichern", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                End If
                ' OK is returned to a ShowDialog caller whenever the current password matched.
                Me.DialogResult = DialogResult.OK
                Me.Close()
            Else
                ' A wrong current password keeps the form open so the user can try again.
                MessageBox.Show("Das Aktuelle Passwort ist nicht Korrekt.", "Falsches Passwort", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbCrLf & ex.Message)
        End Try


    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub
End Class
