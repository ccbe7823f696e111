<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTestProfil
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsb_Print = New System.Windows.Forms.ToolStripButton()
        Me.tsb_Close = New System.Windows.Forms.ToolStripButton()
        Me.FormStateSaver1 = New Ixtelix.Utilities.PositionSaver.FormStateSaver()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.dgv_Protocol = New System.Windows.Forms.DataGridView()
        Me.StatusDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusImageDataGridViewImageColumn = New System.Windows.Forms.DataGridViewImageColumn()
        Me.TextDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Message = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingSourceTestLogs = New System.Windows.Forms.BindingSource(Me.components)
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgv_Protocol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSourceTestLogs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsb_Print, Me.tsb_Close})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(513, 39)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsb_Print
        '
        Me.tsb_Print.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_Print.Image = Global.Ixtelix.Ces.My.Resources.Resources.Print_501
        Me.tsb_Print.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_Print.Name = "tsb_Print"
        Me.tsb_Print.Size = New System.Drawing.Size(36, 36)
        Me.tsb_Print.Text = "Drucken"
        '
        'tsb_Close
        '
        Me.tsb_Close.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_Close.Image = Global.Ixtelix.Ces.My.Resources.Resources.Close_Window_48
        Me.tsb_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_Close.Name = "tsb_Close"
        Me.tsb_Close.Size = New System.Drawing.Size(36, 36)
        Me.tsb_Close.Text = "Schliessen"
        '
        'FormStateSaver1
        '
        Me.FormStateSaver1.FormToSave = Me
        '
        'PrintDocument1
        '
        '
        'dgv_Protocol
        '
        Me.dgv_Protocol.AllowUserToAddRows = False
        Me.dgv_Protocol.AllowUserToDeleteRows = False
        Me.dgv_Protocol.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgv_Protocol.AutoGenerateColumns = False
        Me.dgv_Protocol.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgv_Protocol.BackgroundColor = System.Drawing.Color.White
        Me.dgv_Protocol.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.RaisedHorizontal
        Me.dgv_Protocol.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Protocol.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.StatusDataGridViewTextBoxColumn, Me.StatusImageDataGridViewImageColumn, Me.TextDataGridViewTextBoxColumn, Me.Message})
        Me.dgv_Protocol.DataSource = Me.BindingSourceTestLogs
        Me.dgv_Protocol.GridColor = System.Drawing.Color.White
        Me.dgv_Protocol.Location = New System.Drawing.Point(12, 42)
        Me.dgv_Protocol.Name = "dgv_Protocol"
        Me.dgv_Protocol.RowHeadersVisible = False
        Me.dgv_Protocol.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Protocol.Size = New System.Drawing.Size(489, 276)
        Me.dgv_Protocol.TabIndex = 2
        '
        'StatusDataGridViewTextBoxColumn
        '
        Me.StatusDataGridViewTextBoxColumn.DataPropertyName = "Status"
        Me.StatusDataGridViewTextBoxColumn.HeaderText = "Statusid"
        Me.StatusDataGridViewTextBoxColumn.Name = "StatusDataGridViewTextBoxColumn"
        Me.StatusDataGridViewTextBoxColumn.Visible = False
        '
        'StatusImageDataGridViewImageColumn
        '
        Me.StatusImageDataGridViewImageColumn.DataPropertyName = "StatusImage"
        Me.StatusImageDataGridViewImageColumn.HeaderText = "Status"
        Me.StatusImageDataGridViewImageColumn.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.StatusImageDataGridViewImageColumn.Name = "StatusImageDataGridViewImageColumn"
        Me.StatusImageDataGridViewImageColumn.ReadOnly = True
        Me.StatusImageDataGridViewImageColumn.Width = 60
        '
        'TextDataGridViewTextBoxColumn
        '
        Me.TextDataGridViewTextBoxColumn.DataPropertyName = "Text"
        Me.TextDataGridViewTextBoxColumn.HeaderText = "Text"
        Me.TextDataGridViewTextBoxColumn.Name = "TextDataGridViewTextBoxColumn"
        Me.TextDataGridViewTextBoxColumn.Width = 200
        '
        'Message
        '
        Me.Message.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Message.DataPropertyName = "Message"
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Message.DefaultCellStyle = DataGridViewCellStyle3
        Me.Message.HeaderText = "Message"
        Me.Message.Name = "Message"
        '
        'BindingSourceTestLogs
        '
        Me.BindingSourceTestLogs.DataSource = GetType(Ixtelix.Ces.Api.TestLogs)
        '
        'FormTestProfil
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(513, 330)
        Me.Controls.Add(Me.dgv_Protocol)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "FormTestProfil"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Test Profil"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgv_Protocol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSourceTestLogs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsb_Print As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsb_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents FormStateSaver1 As Ixtelix.Utilities.PositionSaver.FormStateSaver
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents dgv_Protocol As DataGridView
    Private WithEvents BindingSourceTestLogs As BindingSource
    Friend WithEvents StatusDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents StatusImageDataGridViewImageColumn As DataGridViewImageColumn
    Friend WithEvents TextDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents Message As DataGridViewTextBoxColumn
End Class
