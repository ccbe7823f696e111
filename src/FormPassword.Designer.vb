Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormPassword
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <DebuggerNonUserCode()> _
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
    <DebuggerStepThrough> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPassword))
        Me.cmd_Save = New System.Windows.Forms.Button()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.lbl_Passwort = New System.Windows.Forms.Label()
        Me.txt_Passwort = New System.Windows.Forms.TextBox()
        Me.FormStateSaver1 = New Ixtelix.Utilities.PositionSaver.FormStateSaver()
        Me.txt_activePw = New System.Windows.Forms.TextBox()
        Me.lbl_activePw = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmd_Save
        '
        resources.ApplyResources(Me.cmd_Save, "cmd_Save")
        Me.cmd_Save.Name = "cmd_Save"
        Me.cmd_Save.UseMnemonic = False
        Me.cmd_Save.UseVisualStyleBackColor = True
        '
        'cmd_cancel
        '
        resources.ApplyResources(Me.cmd_cancel, "cmd_cancel")
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.UseVisualStyleBackColor = True
        '
        'lbl_Passwort
        '
        resources.ApplyResources(Me.lbl_Passwort, "lbl_Passwort")
        Me.lbl_Passwort.Name = "lbl_Passwort"
        '
        'txt_Passwort
        '
        resources.ApplyResources(Me.txt_Passwort, "txt_Passwort")
        Me.txt_Passwort.Name = "txt_Passwort"
        '
        'FormStateSaver1
        '
        Me.FormStateSaver1.FormToSave = Me
        '
        'txt_activePw
        '
        resources.ApplyResources(Me.txt_activePw, "txt_activePw")
        Me.txt_activePw.Name = "txt_activePw"
        '
        'lbl_activePw
        '
        resources.ApplyResources(Me.lbl_activePw, "lbl_activePw")
        Me.lbl_activePw.Name = "lbl_activePw"
        '
        'FormPassword
        '
        Me.AcceptButton = Me.cmd_Save
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lbl_activePw)
        Me.Controls.Add(Me.txt_activePw)
        Me.Controls.Add(Me.lbl_Passwort)
        Me.Controls.Add(Me.txt_Passwort)
        Me.Controls.Add(Me.cmd_Save)
        Me.Controls.Add(Me.cmd_cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FormPassword"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmd_Save As Button
    Friend WithEvents cmd_cancel As Button
    Friend WithEvents lbl_Passwort As Label
    Friend WithEvents txt_Passwort As TextBox
    Friend WithEvents FormStateSaver1 As Utilities.PositionSaver.FormStateSaver
    Friend WithEvents lbl_activePw As Label
    Friend WithEvents txt_activePw As TextBox
End Class
