<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormLogin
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
        Me.lbl_Logo = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_Passwort = New System.Windows.Forms.Label()
        Me.txt_Passwort = New System.Windows.Forms.TextBox()
        Me.cmd_Login = New System.Windows.Forms.Button()
        Me.cmd_Close = New System.Windows.Forms.Button()
        Me.lbl_PwFalsch = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_Logo
        '
        Me.lbl_Logo.AutoSize = True
        Me.lbl_Logo.Font = New System.Drawing.Font("Calibri", 26.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Logo.Location = New System.Drawing.Point(17, 19)
        Me.lbl_Logo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Logo.Name = "lbl_Logo"
        Me.lbl_Logo.Size = New System.Drawing.Size(334, 42)
        Me.lbl_Logo.TabIndex = 0
        Me.lbl_Logo.Text = "Profilverwaltung Login"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.05618!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 69.94382!))
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_Passwort, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_Passwort, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_Login, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_Close, 1, 1)
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(17, 88)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(356, 95)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'lbl_Passwort
        '
        Me.lbl_Passwort.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Passwort.AutoSize = True
        Me.lbl_Passwort.Location = New System.Drawing.Point(4, 16)
        Me.lbl_Passwort.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Passwort.Name = "lbl_Passwort"
        Me.lbl_Passwort.Size = New System.Drawing.Size(98, 15)
        Me.lbl_Passwort.TabIndex = 0
        Me.lbl_Passwort.Text = "Passwort:"
        '
        'txt_Passwort
        '
        Me.txt_Passwort.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Passwort.Location = New System.Drawing.Point(110, 12)
        Me.txt_Passwort.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_Passwort.Name = "txt_Passwort"
        Me.txt_Passwort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.txt_Passwort.Size = New System.Drawing.Size(242, 23)
        Me.txt_Passwort.TabIndex = 1
        '
        'cmd_Login
        '
        Me.cmd_Login.Location = New System.Drawing.Point(4, 51)
        Me.cmd_Login.Margin = New System.Windows.Forms.Padding(4)
        Me.cmd_Login.Name = "cmd_Login"
        Me.cmd_Login.Size = New System.Drawing.Size(96, 34)
        Me.cmd_Login.TabIndex = 2
        Me.cmd_Login.Text = "Login"
        Me.cmd_Login.UseMnemonic = False
        Me.cmd_Login.UseVisualStyleBackColor = True
        '
        'cmd_Close
        '
        Me.cmd_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Close.Location = New System.Drawing.Point(256, 51)
        Me.cmd_Close.Margin = New System.Windows.Forms.Padding(4)
        Me.cmd_Close.Name = "cmd_Close"
        Me.cmd_Close.Size = New System.Drawing.Size(96, 34)
        Me.cmd_Close.TabIndex = 3
        Me.cmd_Close.Text = "Beenden"
        Me.cmd_Close.UseVisualStyleBackColor = True
        '
        'lbl_PwFalsch
        '
        Me.lbl_PwFalsch.AutoSize = True
        Me.lbl_PwFalsch.ForeColor = System.Drawing.Color.Red
        Me.lbl_PwFalsch.Location = New System.Drawing.Point(24, 65)
        Me.lbl_PwFalsch.Name = "lbl_PwFalsch"
        Me.lbl_PwFalsch.Size = New System.Drawing.Size(162, 19)
        Me.lbl_PwFalsch.TabIndex = 2
        Me.lbl_PwFalsch.Text = "Das Passwort ist Falsch"
        Me.lbl_PwFalsch.Visible = False
        '
        'FormLogin
        '
        Me.AcceptButton = Me.cmd_Login
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(388, 185)
        Me.Controls.Add(Me.lbl_PwFalsch)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.lbl_Logo)
        Me.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "FormLogin"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Profilverwaltung Login"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_Logo As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents lbl_Passwort As Label
    Friend WithEvents txt_Passwort As TextBox
    Friend WithEvents cmd_Login As Button
    Friend WithEvents cmd_Close As Button
    Friend WithEvents lbl_PwFalsch As Label
End Class
