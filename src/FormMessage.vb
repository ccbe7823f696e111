' Dialog that shows one of two fixed notices, picked by number through Message, and reports the
' user's answer as DialogResult OK or Cancel. Message only fills txtMessage, so a caller sets the
' text first, shows the form modally and then reads DialogResult.
Imports System.Windows.Forms
Public Class FormMessage
    Public Sub New()
        Me.InitializeComponent()
        ' The window icon comes from the project resources, like in the other two forms.
        Me.Icon = My.Resources.Ces
    End Sub

    Private Sub FormMessage_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' 1 selects the notice for the database file (.mdf) field and 2 the one for the log file
    ''' (.ldf) field. Any other number leaves txtMessage as it was.
    ''' </summary>
    Protected Friend Sub Message(messageNR As Integer)
        Select Case messageNR
            Case 1
                Me.txtMessage.Text = "Pfad für Datenbank" & vbCrLf & _
                                     "Bitte beachten Sie folgendes:" & vbCrLf & _
                                     "Wenn Sie sich jetzt NICHT auf dem Server-PC(Maschine auf dem MSDE/SQL Server installiert ist) befinden,müssen Sie den lokalen Pfad (gemäss Dateisystem auf dem Server-PC)im Eingabefeld [Datenbank Dateiname (.mdf)] eingeben. " & vbCrLf & _
                                     "Befinden Sie sich hingegen auf dem Server-PC,können Sie jetzt OK drückenund den Pfad mit dem Browser auswählen."
            Case 2
                Me.txtMessage.Text = "Pfad für Log-Datei" & vbCrLf & _
                                     "Bitte beachten Sie folgendes:" & vbCrLf & _
                                     "Wenn Sie sich jetzt NICHT auf dem Server-PC(Maschine auf dem MSDE/SQL Server installiert ist) befinden,müssen Sie den lokalen Pfad (gemäss Dateisystem auf dem Server-PC)im Eingabefeld [Log Dateiname (.ldf)] eingeben. " & vbCrLf & _
                                      "Befinden Sie sich hingegen auf dem Server-PC,können Sie jetzt OK drückenund den Pfad mit dem Browser auswählen."
        End Select


    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click

        ' On a form shown with ShowDialog, setting DialogResult closes it and hands this value
        ' back to the caller. The Cancel button below works the same way.
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel


    End Sub
End Class
