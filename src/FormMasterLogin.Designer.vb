<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMasterLogin
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim lbl_Passwort As System.Windows.Forms.Label
        Dim lblLogin As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMasterLogin))
        Me.txt_Passwort = New System.Windows.Forms.TextBox()
        Me.cmd_Login = New System.Windows.Forms.Button()
        Me.cmd_Cancel = New System.Windows.Forms.Button()
        Me.txtLogin = New System.Windows.Forms.TextBox()
        Me.FormStateSaver1 = New Ixtelix.Utilities.PositionSaver.FormStateSaver()
        lbl_Passwort = New System.Windows.Forms.Label()
        lblLogin = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbl_Passwort
        '
        lbl_Passwort.AutoSize = True
        lbl_Passwort.Location = New System.Drawing.Point(10, 187)
        lbl_Passwort.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        lbl_Passwort.Name = "lbl_Passwort"
        lbl_Passwort.Size = New System.Drawing.Size(53, 13)
        lbl_Passwort.TabIndex = 4
        lbl_Passwort.Text = "Passwort:"
        '
        'lblLogin
        '
        lblLogin.AutoSize = True
        lblLogin.Location = New System.Drawing.Point(10, 159)
        lblLogin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        lblLogin.Name = "lblLogin"
        lblLogin.Size = New System.Drawing.Size(36, 13)
        lblLogin.TabIndex = 2
        lblLogin.Text = "Login:"
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(12, 9)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(157, 13)
        Label2.TabIndex = 0
        Label2.Text = "Anmeldung als DB Administrator"
        '
        'Label3
        '
        Label3.Location = New System.Drawing.Point(12, 39)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(399, 99)
        Label3.TabIndex = 1
        Label3.Text = resources.GetString("Label3.Text")
        '
        'txt_Passwort
        '
        Me.txt_Passwort.Location = New System.Drawing.Point(142, 184)
        Me.txt_Passwort.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_Passwort.Name = "txt_Passwort"
        Me.txt_Passwort.Size = New System.Drawing.Size(269, 20)
        Me.txt_Passwort.TabIndex = 5
        Me.txt_Passwort.UseSystemPasswordChar = True
        '
        'cmd_Login
        '
        Me.cmd_Login.Location = New System.Drawing.Point(13, 223)
        Me.cmd_Login.Margin = New System.Windows.Forms.Padding(4)
        Me.cmd_Login.Name = "cmd_Login"
        Me.cmd_Login.Size = New System.Drawing.Size(96, 31)
        Me.cmd_Login.TabIndex = 6
        Me.cmd_Login.Text = "Login"
        Me.cmd_Login.UseMnemonic = False
        Me.cmd_Login.UseVisualStyleBackColor = True
        '
        'cmd_Cancel
        '
        Me.cmd_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Cancel.Location = New System.Drawing.Point(315, 223)
        Me.cmd_Cancel.Margin = New System.Windows.Forms.Padding(4)
        Me.cmd_Cancel.Name = "cmd_Cancel"
        Me.cmd_Cancel.Size = New System.Drawing.Size(96, 31)
        Me.cmd_Cancel.TabIndex = 7
        Me.cmd_Cancel.Text = "Abbrechen"
        Me.cmd_Cancel.UseVisualStyleBackColor = True
        '
        'txtLogin
        '
        Me.txtLogin.Location = New System.Drawing.Point(142, 156)
        Me.txtLogin.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Size = New System.Drawing.Size(269, 20)
        Me.txtLogin.TabIndex = 3
        '
        'FormStateSaver1
        '
        Me.FormStateSaver1.FormToSave = Me
        '
        'FormMasterLogin
        '
        Me.AcceptButton = Me.cmd_Login
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmd_Cancel
        Me.ClientSize = New System.Drawing.Size(423, 269)
        Me.Controls.Add(Label3)
        Me.Controls.Add(Label2)
        Me.Controls.Add(Me.txtLogin)
        Me.Controls.Add(lblLogin)
        Me.Controls.Add(Me.cmd_Cancel)
        Me.Controls.Add(Me.cmd_Login)
        Me.Controls.Add(Me.txt_Passwort)
        Me.Controls.Add(lbl_Passwort)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMasterLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Admin DB Login"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents FormStateSaver1 As Utilities.PositionSaver.FormStateSaver
    Private WithEvents txt_Passwort As System.Windows.Forms.TextBox
    Private WithEvents cmd_Login As System.Windows.Forms.Button
    Private WithEvents cmd_Cancel As System.Windows.Forms.Button
    Private WithEvents txtLogin As System.Windows.Forms.TextBox
End Class
