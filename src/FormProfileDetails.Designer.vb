<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormProfileDetails
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsb_Speichern = New System.Windows.Forms.ToolStripButton()
        Me.tsb_ProfilTesten = New System.Windows.Forms.ToolStripButton()
        Me.tsb_Schliessen = New System.Windows.Forms.ToolStripButton()
        Me.CtrlProfilDetail = New Ixtelix.Ces.CtrlProfilDetail()
        Me.FormStateSaver1 = New Ixtelix.Utilities.PositionSaver.FormStateSaver()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsb_Speichern, Me.tsb_ProfilTesten, Me.tsb_Schliessen})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(627, 39)
        Me.ToolStrip.TabIndex = 2
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'tsb_Speichern
        '
        Me.tsb_Speichern.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_Speichern.Image = My.Resources.Resources.Save_64
        Me.tsb_Speichern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_Speichern.Name = "tsb_Speichern"
        Me.tsb_Speichern.Size = New System.Drawing.Size(36, 36)
        Me.tsb_Speichern.Text = "Speichern"
        '
        'tsb_ProfilTesten
        '
        Me.tsb_ProfilTesten.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_ProfilTesten.Image = My.Resources.Resources.Checklist_48
        Me.tsb_ProfilTesten.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_ProfilTesten.Name = "tsb_ProfilTesten"
        Me.tsb_ProfilTesten.Size = New System.Drawing.Size(36, 36)
        Me.tsb_ProfilTesten.Text = "Profil Testen"
        '
        'tsb_Schliessen
        '
        Me.tsb_Schliessen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_Schliessen.Image = My.Resources.Resources.Close_Window_48
        Me.tsb_Schliessen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_Schliessen.Name = "tsb_Schliessen"
        Me.tsb_Schliessen.Size = New System.Drawing.Size(36, 36)
        Me.tsb_Schliessen.Text = "Fenster Schliessen"
        '
        'CtrlProfilDetail
        '
        Me.CtrlProfilDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CtrlProfilDetail.BackColor = System.Drawing.Color.White
        Me.CtrlProfilDetail.Location = New System.Drawing.Point(0, 42)
        Me.CtrlProfilDetail.Name = "CtrlProfilDetail"
        Me.CtrlProfilDetail.Size = New System.Drawing.Size(615, 285)
        Me.CtrlProfilDetail.TabIndex = 3
        '
        'FormStateSaver1
        '
        Me.FormStateSaver1.FormToSave = Me
        '
        'FormProfileDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(627, 339)
        Me.Controls.Add(Me.CtrlProfilDetail)
        Me.Controls.Add(Me.ToolStrip)
        Me.MinimumSize = New System.Drawing.Size(643, 378)
        Me.Name = "FormProfileDetails"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Profil Details"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip As ToolStrip
    Friend WithEvents tsb_Speichern As ToolStripButton
    Friend WithEvents tsb_ProfilTesten As ToolStripButton
    Friend WithEvents tsb_Schliessen As ToolStripButton
    Friend WithEvents CtrlProfilDetail As CtrlProfilDetail
    Friend WithEvents FormStateSaver1 As Utilities.PositionSaver.FormStateSaver
End Class
