<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCreatDatabase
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
        Dim lblLogin As System.Windows.Forms.Label
        Dim lbl_Passwort As System.Windows.Forms.Label
        Dim lbl_DataFile As System.Windows.Forms.Label
        Dim lbl_LogFile As System.Windows.Forms.Label
        Me.lbl_Database = New System.Windows.Forms.Label()
        Me.txtLogin = New System.Windows.Forms.TextBox()
        Me.txt_Passwort = New System.Windows.Forms.TextBox()
        Me.txt_DataFile = New System.Windows.Forms.TextBox()
        Me.cmd_DataFile = New System.Windows.Forms.Button()
        Me.txt_LogFile = New System.Windows.Forms.TextBox()
        Me.cmd_LogFile = New System.Windows.Forms.Button()
        Me.cmd_Create = New System.Windows.Forms.Button()
        Me.cmd_Cancel = New System.Windows.Forms.Button()
        lblLogin = New System.Windows.Forms.Label()
        lbl_Passwort = New System.Windows.Forms.Label()
        lbl_DataFile = New System.Windows.Forms.Label()
        lbl_LogFile = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbl_Database
        '
        Me.lbl_Database.Location = New System.Drawing.Point(12, 9)
        Me.lbl_Database.Name = "lbl_Database"
        Me.lbl_Database.Size = New System.Drawing.Size(399, 30)
        Me.lbl_Database.TabIndex = 0
        '
        'lblLogin
        '
        lblLogin.AutoSize = True
        lblLogin.Location = New System.Drawing.Point(10, 51)
        lblLogin.Name = "lblLogin"
        lblLogin.TabIndex = 1
        lblLogin.Text = "Admin Login:"
        '
        'txtLogin
        '
        Me.txtLogin.Location = New System.Drawing.Point(142, 48)
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Size = New System.Drawing.Size(269, 20)
        Me.txtLogin.TabIndex = 2
        '
        'lbl_Passwort
        '
        lbl_Passwort.AutoSize = True
        lbl_Passwort.Location = New System.Drawing.Point(10, 79)
        lbl_Passwort.Name = "lbl_Passwort"
        lbl_Passwort.TabIndex = 3
        lbl_Passwort.Text = "Passwort:"
        '
        'txt_Passwort
        '
        Me.txt_Passwort.Location = New System.Drawing.Point(142, 76)
        Me.txt_Passwort.Name = "txt_Passwort"
        Me.txt_Passwort.Size = New System.Drawing.Size(269, 20)
        Me.txt_Passwort.TabIndex = 4
        Me.txt_Passwort.UseSystemPasswordChar = True
        '
        'lbl_DataFile
        '
        lbl_DataFile.AutoSize = True
        lbl_DataFile.Location = New System.Drawing.Point(10, 115)
        lbl_DataFile.Name = "lbl_DataFile"
        lbl_DataFile.TabIndex = 5
        lbl_DataFile.Text = "Datenbank Dateiname (.mdf):"
        '
        'txt_DataFile
        '
        Me.txt_DataFile.Location = New System.Drawing.Point(13, 133)
        Me.txt_DataFile.Name = "txt_DataFile"
        Me.txt_DataFile.Size = New System.Drawing.Size(360, 20)
        Me.txt_DataFile.TabIndex = 6
        '
        'cmd_DataFile
        '
        Me.cmd_DataFile.Location = New System.Drawing.Point(379, 131)
        Me.cmd_DataFile.Name = "cmd_DataFile"
        Me.cmd_DataFile.Size = New System.Drawing.Size(32, 23)
        Me.cmd_DataFile.TabIndex = 7
        Me.cmd_DataFile.Text = "..."
        Me.cmd_DataFile.UseVisualStyleBackColor = True
        '
        'lbl_LogFile
        '
        lbl_LogFile.AutoSize = True
        lbl_LogFile.Location = New System.Drawing.Point(10, 163)
        lbl_LogFile.Name = "lbl_LogFile"
        lbl_LogFile.TabIndex = 8
        lbl_LogFile.Text = "Log Dateiname (.ldf):"
        '
        'txt_LogFile
        '
        Me.txt_LogFile.Location = New System.Drawing.Point(13, 181)
        Me.txt_LogFile.Name = "txt_LogFile"
        Me.txt_LogFile.Size = New System.Drawing.Size(360, 20)
        Me.txt_LogFile.TabIndex = 9
        '
        'cmd_LogFile
        '
        Me.cmd_LogFile.Location = New System.Drawing.Point(379, 179)
        Me.cmd_LogFile.Name = "cmd_LogFile"
        Me.cmd_LogFile.Size = New System.Drawing.Size(32, 23)
        Me.cmd_LogFile.TabIndex = 10
        Me.cmd_LogFile.Text = "..."
        Me.cmd_LogFile.UseVisualStyleBackColor = True
        '
        'cmd_Create
        '
        Me.cmd_Create.Location = New System.Drawing.Point(13, 223)
        Me.cmd_Create.Name = "cmd_Create"
        Me.cmd_Create.Size = New System.Drawing.Size(96, 31)
        Me.cmd_Create.TabIndex = 11
        Me.cmd_Create.Text = "Erstellen"
        Me.cmd_Create.UseVisualStyleBackColor = True
        '
        'cmd_Cancel
        '
        Me.cmd_Cancel.Location = New System.Drawing.Point(315, 223)
        Me.cmd_Cancel.Name = "cmd_Cancel"
        Me.cmd_Cancel.Size = New System.Drawing.Size(96, 31)
        Me.cmd_Cancel.TabIndex = 12
        Me.cmd_Cancel.Text = "Abbrechen"
        Me.cmd_Cancel.UseVisualStyleBackColor = True
        '
        'FormCreatDatabase
        '
        Me.AcceptButton = Me.cmd_Create
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmd_Cancel
        Me.ClientSize = New System.Drawing.Size(423, 269)
        Me.Controls.Add(Me.lbl_Database)
        Me.Controls.Add(lblLogin)
        Me.Controls.Add(Me.txtLogin)
        Me.Controls.Add(lbl_Passwort)
        Me.Controls.Add(Me.txt_Passwort)
        Me.Controls.Add(lbl_DataFile)
        Me.Controls.Add(Me.txt_DataFile)
        Me.Controls.Add(Me.cmd_DataFile)
        Me.Controls.Add(lbl_LogFile)
        Me.Controls.Add(Me.txt_LogFile)
        Me.Controls.Add(Me.cmd_LogFile)
        Me.Controls.Add(Me.cmd_Create)
        Me.Controls.Add(Me.cmd_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCreatDatabase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Datenbank erstellen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents lbl_Database As System.Windows.Forms.Label
    Private WithEvents txtLogin As System.Windows.Forms.TextBox
    Private WithEvents txt_Passwort As System.Windows.Forms.TextBox
    Private WithEvents txt_DataFile As System.Windows.Forms.TextBox
    Private WithEvents cmd_DataFile As System.Windows.Forms.Button
    Private WithEvents txt_LogFile As System.Windows.Forms.TextBox
    Private WithEvents cmd_LogFile As System.Windows.Forms.Button
    Private WithEvents cmd_Create As System.Windows.Forms.Button
    Private WithEvents cmd_Cancel As System.Windows.Forms.Button
End Class
