Imports System.Windows.Forms
Imports Ixtelix.Ces.Api
Public Class FormLogin
    '--------------------------------------------------------------
    Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Danach fügen Sie alle Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.Icon = My.Resources.Ces

    End Sub
    '--------------------------------------------------------------
    Private pwFail As Integer = 0
    ''' <summary>
    ''' Das Ces-File um zu prüfen ob das eingegebene Passwort übereinstimmt
    ''' </summary>
    Public Property CesFile As CesFile
    '--------------------------------------------------------------
    Private Sub cmd_Login_Click(sender As Object, e As EventArgs) Handles cmd_Login.Click
        ' Compares the entry with CesFile.Password using an exact, case-sensitive ordinal match.
        ' On success the dialog closes with OK; otherwise the box is cleared and the error label
        ' is shown.
        Try
            ' CesFile has to be set before the button is pressed. If it is not, the catch below
            ' shows the message and the dialog stays open.
            If CesFile Is Nothing Then Throw New InvalidOperationException("Es wurde kein Ces-File angegeben.")
            ' Hiding the label first lets each wrong entry switch it back to visible, which raises
            ' VisibleChanged so the handler below counts the failure.
            lbl_PwFalsch.Visible = False

            If String.Equals(txt_Passwort.Text, CesFile.Password, StringComparison.Ordinal) Then
                ' Login gegeben
                DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                ' Passwort Falsch
                txt_Passwort.Clear()
                txt_Passwort.Focus()
                lbl_PwFalsch.Visible = True
            End If
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub cmd_Close_Click(sender As Object, e As EventArgs) Handles cmd_Close.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    '--------------------------------------------------------------
    Private Sub lbl_PwFalsch_VisibleChanged(sender As Object, e As EventArgs) Handles lbl_PwFalsch.VisibleChanged
        Try
            ' Only changes to visible are counted, because the hide in the login handler raises
            ' this event too.
            If lbl_PwFalsch.Visible Then pwFail += 1
            ' pwFail is never reset, so the sixth wrong entry closes the dialog with Cancel.
            If pwFail = 6 Then
                DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbCrLf & ex.Message)
        End Try
    End Sub
End Class
