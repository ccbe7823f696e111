''' <summary>
''' Collects a database user name and password in a dialog. DbUser and DbPassword hold no state of
''' their own: they read and write the two text boxes directly, and their attributes keep them out
''' of the property grid and designer-generated code. Neither button checks the input. Each only
''' sets DialogResult to OK or Cancel and closes, so the properties return whatever was typed.
''' </summary>
Public Class FormMasterLogin
    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.Icon = My.Resources.Ces

    End Sub
    <ComponentModel.Browsable(False), ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden), ComponentModel.Bindable(True)> _
    Public Property DbUser As String
        Get
            Return txtLogin.Text
        End Get
        Set(value As String)
            txtLogin.Text = value
        End Set
    End Property
    <ComponentModel.Browsable(False), ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden), ComponentModel.Bindable(True)> _
    Public Property DbPassword As String
        Get
            Return txt_Passwort.Text
        End Get
        Set(value As String)
            txt_Passwort.Text = value
        End Set
    End Property

    Private Sub cmd_Login_Click(sender As Object, e As EventArgs) Handles cmd_Login.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmd_Cancel_Click(sender As Object, e As EventArgs) Handles cmd_Cancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


End Class
