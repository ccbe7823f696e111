Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormPathChange
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <DebuggerNonUserCode()>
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
    Private components As IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <DebuggerStepThrough>
    Private Sub InitializeComponent()
        Me.txt_PfadNew = New System.Windows.Forms.TextBox()
        Me.lbl_Pfad = New System.Windows.Forms.Label()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.cmd_Save = New System.Windows.Forms.Button()
        Me.cmd_BrowserOpen = New System.Windows.Forms.Button()
        Me.FormStateSaver1 = New Ixtelix.Utilities.PositionSaver.FormStateSaver()
        Me.txt_Pfad = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txt_PfadNew
        '
        Me.txt_PfadNew.Location = New System.Drawing.Point(129, 38)
        Me.txt_PfadNew.Name = "txt_PfadNew"
        Me.txt_PfadNew.Size = New System.Drawing.Size(308, 20)
        Me.txt_PfadNew.TabIndex = 5
        '
        'lbl_Pfad
        '
        Me.lbl_Pfad.AutoSize = True
        Me.lbl_Pfad.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.lbl_Pfad.Location = New System.Drawing.Point(9, 38)
        Me.lbl_Pfad.Name = "lbl_Pfad"
        Me.lbl_Pfad.Size = New System.Drawing.Size(104, 15)
        Me.lbl_Pfad.TabIndex = 4
        Me.lbl_Pfad.Text = "Neuer Pfad setzte:"
        '
        'cmd_cancel
        '
        Me.cmd_cancel.Location = New System.Drawing.Point(408, 67)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(84, 29)
        Me.cmd_cancel.TabIndex = 7
        Me.cmd_cancel.Text = "Abbrechen"
        Me.cmd_cancel.UseVisualStyleBackColor = True
        '
        'cmd_Save
        '
        Me.cmd_Save.Location = New System.Drawing.Point(12, 67)
        Me.cmd_Save.Name = "cmd_Save"
        Me.cmd_Save.Size = New System.Drawing.Size(84, 29)
        Me.cmd_Save.TabIndex = 6
        Me.cmd_Save.Text = "Speichern"
        Me.cmd_Save.UseVisualStyleBackColor = True
        '
        'cmd_BrowserOpen
        '
        Me.cmd_BrowserOpen.Location = New System.Drawing.Point(443, 38)
        Me.cmd_BrowserOpen.Name = "cmd_BrowserOpen"
        Me.cmd_BrowserOpen.Size = New System.Drawing.Size(49, 23)
        Me.cmd_BrowserOpen.TabIndex = 8
        Me.cmd_BrowserOpen.Text = "..."
        Me.cmd_BrowserOpen.UseVisualStyleBackColor = True
        '
        'FormStateSaver1
        '
        Me.FormStateSaver1.FormToSave = Me
        '
        'txt_Pfad
        '
        Me.txt_Pfad.Location = New System.Drawing.Point(129, 12)
        Me.txt_Pfad.Name = "txt_Pfad"
        Me.txt_Pfad.ReadOnly = True
        Me.txt_Pfad.Size = New System.Drawing.Size(308, 20)
        Me.txt_Pfad.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(9, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 15)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Aktueller Pfad:"
        '
        'FormPathChange
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(504, 102)
        Me.Controls.Add(Me.txt_Pfad)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmd_BrowserOpen)
        Me.Controls.Add(Me.txt_PfadNew)
        Me.Controls.Add(Me.lbl_Pfad)
        Me.Controls.Add(Me.cmd_cancel)
        Me.Controls.Add(Me.cmd_Save)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimumSize = New System.Drawing.Size(520, 141)
        Me.Name = "FormPathChange"
        Me.Text = "Pfad ändern"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txt_PfadNew As TextBox
    Friend WithEvents lbl_Pfad As Label
    Friend WithEvents cmd_cancel As Button
    Friend WithEvents cmd_Save As Button
    Friend WithEvents cmd_BrowserOpen As Button
    Friend WithEvents FormStateSaver1 As Utilities.PositionSaver.FormStateSaver
    Friend WithEvents txt_Pfad As TextBox
    Friend WithEvents Label1 As Label
End Class
