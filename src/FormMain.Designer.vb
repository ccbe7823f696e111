<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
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
        Me.ms_ProfilMenu = New System.Windows.Forms.MenuStrip()
        Me.ProfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ms_NeuesProfil = New System.Windows.Forms.ToolStripMenuItem()
        Me.ms_ProfilDetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.ms_ProfilLöschen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ms_ProfilKopieren = New System.Windows.Forms.ToolStripMenuItem()
        Me.ms_Drucken = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ms_Suchen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ms_PfadProfil = New System.Windows.Forms.ToolStripMenuItem()
        Me.ms_PasswortChange = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ms_Beenden = New System.Windows.Forms.ToolStripMenuItem()
        Me.ms_Sprache = New System.Windows.Forms.ToolStripMenuItem()
        Me.ms_Deutsch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ms_Französisch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ms_Fenster = New System.Windows.Forms.ToolStripMenuItem()
        Me.ms_Aktualisieren = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsb_NewProfil = New System.Windows.Forms.ToolStripButton()
        Me.tsb_ProfilDetails = New System.Windows.Forms.ToolStripButton()
        Me.tsb_ProfilRemove = New System.Windows.Forms.ToolStripButton()
        Me.tsb_Print = New System.Windows.Forms.ToolStripButton()
        Me.tsb_PasswordChange = New System.Windows.Forms.ToolStripButton()
        Me.tsb_Help = New System.Windows.Forms.ToolStripButton()
        Me.tsb_Close = New System.Windows.Forms.ToolStripButton()
        Me.dgv_Profile = New System.Windows.Forms.DataGridView()
        Me.IsDefault = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.StatusImageDataGridViewImageColumn = New System.Windows.Forms.DataGridViewImageColumn()
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductIdDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DBTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DBNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DBServerNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CesProfilesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FormStateSaver1 = New Ixtelix.Utilities.PositionSaver.FormStateSaver()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cms_RightClick = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmi_newProfil = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmi_ProfilProperty = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmi_ProfilCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmi_ProfilDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ms_ProfilMenu.SuspendLayout()
        Me.toolStrip.SuspendLayout()
        CType(Me.dgv_Profile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CesProfilesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cms_RightClick.SuspendLayout()
        Me.SuspendLayout()
        '
        'ms_ProfilMenu
        '
        Me.ms_ProfilMenu.BackColor = System.Drawing.Color.Transparent
        Me.ms_ProfilMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProfileToolStripMenuItem, Me.ms_Sprache, Me.ms_Fenster})
        Me.ms_ProfilMenu.Location = New System.Drawing.Point(0, 0)
        Me.ms_ProfilMenu.Name = "ms_ProfilMenu"
        Me.ms_ProfilMenu.Size = New System.Drawing.Size(989, 24)
        Me.ms_ProfilMenu.TabIndex = 0
        Me.ms_ProfilMenu.Text = "MenuStrip1"
        '
        'ProfileToolStripMenuItem
        '
        Me.ProfileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ms_NeuesProfil, Me.ms_ProfilDetails, Me.ms_ProfilLöschen, Me.ms_ProfilKopieren, Me.ms_Drucken, Me.ToolStripSeparator3, Me.ms_Suchen, Me.ToolStripSeparator2, Me.ms_PfadProfil, Me.ms_PasswortChange, Me.ToolStripSeparator1, Me.ms_Beenden})
        Me.ProfileToolStripMenuItem.Name = "ProfileToolStripMenuItem"
        Me.ProfileToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.ProfileToolStripMenuItem.Text = "Profile"
        '
        'ms_NeuesProfil
        '
        Me.ms_NeuesProfil.Name = "ms_NeuesProfil"
        Me.ms_NeuesProfil.Size = New System.Drawing.Size(174, 22)
        Me.ms_NeuesProfil.Text = "Neues Profil"
        '
        'ms_ProfilDetails
        '
        Me.ms_ProfilDetails.Name = "ms_ProfilDetails"
        Me.ms_ProfilDetails.Size = New System.Drawing.Size(174, 22)
        Me.ms_ProfilDetails.Text = "Profildetails"
        '
        'ms_ProfilLöschen
        '
        Me.ms_ProfilLöschen.Name = "ms_ProfilLöschen"
        Me.ms_ProfilLöschen.Size = New System.Drawing.Size(174, 22)
        Me.ms_ProfilLöschen.Text = "Profil löschen"
        '
        'ms_ProfilKopieren
        '
        Me.ms_ProfilKopieren.Name = "ms_ProfilKopieren"
        Me.ms_ProfilKopieren.Size = New System.Drawing.Size(174, 22)
        Me.ms_ProfilKopieren.Text = "Profil kopieren"
        '
        'ms_Drucken
        '
        Me.ms_Drucken.Name = "ms_Drucken"
        Me.ms_Drucken.Size = New System.Drawing.Size(174, 22)
        Me.ms_Drucken.Text = "Drucken"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(171, 6)
        '
        'ms_Suchen
        '
        Me.ms_Suchen.Name = "ms_Suchen"
        Me.ms_Suchen.Size = New System.Drawing.Size(174, 22)
        Me.ms_Suchen.Text = "Suchen"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(171, 6)
        '
        'ms_PfadProfil
        '
        Me.ms_PfadProfil.Name = "ms_PfadProfil"
        Me.ms_PfadProfil.Size = New System.Drawing.Size(174, 22)
        Me.ms_PfadProfil.Text = "Pfad zu Profildaten"
        '
        'ms_PasswortChange
        '
        Me.ms_PasswortChange.Name = "ms_PasswortChange"
        Me.ms_PasswortChange.Size = New System.Drawing.Size(174, 22)
        Me.ms_PasswortChange.Text = "Passwort ändern"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(171, 6)
        '
        'ms_Beenden
        '
        Me.ms_Beenden.Name = "ms_Beenden"
        Me.ms_Beenden.Size = New System.Drawing.Size(174, 22)
        Me.ms_Beenden.Text = "Beenden"
        '
        'ms_Sprache
        '
        Me.ms_Sprache.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ms_Deutsch, Me.ms_Französisch})
        Me.ms_Sprache.Name = "ms_Sprache"
        Me.ms_Sprache.Size = New System.Drawing.Size(61, 20)
        Me.ms_Sprache.Text = "Sprache"
        '
        'ms_Deutsch
        '
        Me.ms_Deutsch.Name = "ms_Deutsch"
        Me.ms_Deutsch.Size = New System.Drawing.Size(117, 22)
        Me.ms_Deutsch.Text = "Deutsch"
        '
        'ms_Französisch
        '
        Me.ms_Französisch.Name = "ms_Französisch"
        Me.ms_Französisch.Size = New System.Drawing.Size(117, 22)
        Me.ms_Französisch.Text = "Français"
        '
        'ms_Fenster
        '
        Me.ms_Fenster.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ms_Aktualisieren})
        Me.ms_Fenster.Name = "ms_Fenster"
        Me.ms_Fenster.Size = New System.Drawing.Size(57, 20)
        Me.ms_Fenster.Text = "Fenster"
        '
        'ms_Aktualisieren
        '
        Me.ms_Aktualisieren.Name = "ms_Aktualisieren"
        Me.ms_Aktualisieren.Size = New System.Drawing.Size(142, 22)
        Me.ms_Aktualisieren.Text = "Aktualisieren"
        '
        'toolStrip
        '
        Me.toolStrip.BackColor = System.Drawing.Color.Transparent
        Me.toolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.toolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsb_NewProfil, Me.tsb_ProfilDetails, Me.tsb_ProfilRemove, Me.tsb_Print, Me.tsb_PasswordChange, Me.tsb_Help, Me.tsb_Close})
        Me.toolStrip.Location = New System.Drawing.Point(0, 24)
        Me.toolStrip.Name = "toolStrip"
        Me.toolStrip.Size = New System.Drawing.Size(989, 39)
        Me.toolStrip.TabIndex = 1
        Me.toolStrip.Text = "ToolStrip1"
        '
        'tsb_NewProfil
        '
        Me.tsb_NewProfil.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_NewProfil.Image = Global.Ixtelix.Ces.My.Resources.Resources.Add_File_48
        Me.tsb_NewProfil.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_NewProfil.Name = "tsb_NewProfil"
        Me.tsb_NewProfil.Size = New System.Drawing.Size(36, 36)
        Me.tsb_NewProfil.Text = "Neuse Profil"
        '
        'tsb_ProfilDetails
        '
        Me.tsb_ProfilDetails.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_ProfilDetails.Image = Global.Ixtelix.Ces.My.Resources.Resources.Edit_File_48
        Me.tsb_ProfilDetails.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_ProfilDetails.Name = "tsb_ProfilDetails"
        Me.tsb_ProfilDetails.Size = New System.Drawing.Size(36, 36)
        Me.tsb_ProfilDetails.Text = "Profil Bearbeiten"
        '
        'tsb_ProfilRemove
        '
        Me.tsb_ProfilRemove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_ProfilRemove.Image = Global.Ixtelix.Ces.My.Resources.Resources.Delete_File_48
        Me.tsb_ProfilRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_ProfilRemove.Name = "tsb_ProfilRemove"
        Me.tsb_ProfilRemove.Size = New System.Drawing.Size(36, 36)
        Me.tsb_ProfilRemove.Text = "Profil löschen"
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
        'tsb_PasswordChange
        '
        Me.tsb_PasswordChange.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_PasswordChange.Image = Global.Ixtelix.Ces.My.Resources.Resources.Key_2_Filled_50
        Me.tsb_PasswordChange.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_PasswordChange.Name = "tsb_PasswordChange"
        Me.tsb_PasswordChange.Size = New System.Drawing.Size(36, 36)
        Me.tsb_PasswordChange.Text = "Passwort ändern"
        Me.tsb_PasswordChange.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'tsb_Help
        '
        Me.tsb_Help.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_Help.Image = Global.Ixtelix.Ces.My.Resources.Resources.Help_48
        Me.tsb_Help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_Help.Name = "tsb_Help"
        Me.tsb_Help.Size = New System.Drawing.Size(36, 36)
        Me.tsb_Help.Text = "Hilfe"
        '
        'tsb_Close
        '
        Me.tsb_Close.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_Close.Image = Global.Ixtelix.Ces.My.Resources.Resources.Close_Window_48
        Me.tsb_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_Close.Name = "tsb_Close"
        Me.tsb_Close.Size = New System.Drawing.Size(36, 36)
        Me.tsb_Close.Text = "Programm Schliessen"
        '
        'dgv_Profile
        '
        Me.dgv_Profile.AllowUserToAddRows = False
        Me.dgv_Profile.AllowUserToDeleteRows = False
        Me.dgv_Profile.AllowUserToResizeRows = False
        Me.dgv_Profile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgv_Profile.AutoGenerateColumns = False
        Me.dgv_Profile.BackgroundColor = System.Drawing.Color.White
        Me.dgv_Profile.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.RaisedHorizontal
        Me.dgv_Profile.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv_Profile.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IsDefault, Me.StatusImageDataGridViewImageColumn, Me.NameDataGridViewTextBoxColumn, Me.ProductIdDataGridViewTextBoxColumn, Me.DBTypeDataGridViewTextBoxColumn, Me.DBNameDataGridViewTextBoxColumn, Me.DBServerNameDataGridViewTextBoxColumn})
        Me.dgv_Profile.DataSource = Me.CesProfilesBindingSource
        Me.dgv_Profile.GridColor = System.Drawing.Color.White
        Me.dgv_Profile.Location = New System.Drawing.Point(14, 65)
        Me.dgv_Profile.MultiSelect = False
        Me.dgv_Profile.Name = "dgv_Profile"
        Me.dgv_Profile.ReadOnly = True
        Me.dgv_Profile.RowHeadersVisible = False
        Me.dgv_Profile.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgv_Profile.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Profile.Size = New System.Drawing.Size(964, 462)
        Me.dgv_Profile.TabIndex = 2
        '
        'IsDefault
        '
        Me.IsDefault.DataPropertyName = "IsDefault"
        Me.IsDefault.FillWeight = 1.0!
        Me.IsDefault.HeaderText = "Vorgabe"
        Me.IsDefault.Name = "IsDefault"
        Me.IsDefault.ReadOnly = True
        Me.IsDefault.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.IsDefault.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.IsDefault.Width = 55
        '
        'StatusImageDataGridViewImageColumn
        '
        Me.StatusImageDataGridViewImageColumn.DataPropertyName = "StatusImage"
        Me.StatusImageDataGridViewImageColumn.FillWeight = 1.0!
        Me.StatusImageDataGridViewImageColumn.HeaderText = "Status"
        Me.StatusImageDataGridViewImageColumn.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.StatusImageDataGridViewImageColumn.Name = "StatusImageDataGridViewImageColumn"
        Me.StatusImageDataGridViewImageColumn.ReadOnly = True
        Me.StatusImageDataGridViewImageColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.StatusImageDataGridViewImageColumn.Width = 50
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        Me.NameDataGridViewTextBoxColumn.FillWeight = 1.0!
        Me.NameDataGridViewTextBoxColumn.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        Me.NameDataGridViewTextBoxColumn.ReadOnly = True
        Me.NameDataGridViewTextBoxColumn.Width = 200
        '
        'ProductIdDataGridViewTextBoxColumn
        '
        Me.ProductIdDataGridViewTextBoxColumn.DataPropertyName = "ProductId"
        Me.ProductIdDataGridViewTextBoxColumn.FillWeight = 1.0!
        Me.ProductIdDataGridViewTextBoxColumn.HeaderText = "Produkt"
        Me.ProductIdDataGridViewTextBoxColumn.Name = "ProductIdDataGridViewTextBoxColumn"
        Me.ProductIdDataGridViewTextBoxColumn.ReadOnly = True
        Me.ProductIdDataGridViewTextBoxColumn.Width = 80
        '
        'DBTypeDataGridViewTextBoxColumn
        '
        Me.DBTypeDataGridViewTextBoxColumn.DataPropertyName = "DBType"
        Me.DBTypeDataGridViewTextBoxColumn.FillWeight = 1.0!
        Me.DBTypeDataGridViewTextBoxColumn.HeaderText = "DB Type"
        Me.DBTypeDataGridViewTextBoxColumn.Name = "DBTypeDataGridViewTextBoxColumn"
        Me.DBTypeDataGridViewTextBoxColumn.ReadOnly = True
        Me.DBTypeDataGridViewTextBoxColumn.Width = 150
        '
        'DBNameDataGridViewTextBoxColumn
        '
        Me.DBNameDataGridViewTextBoxColumn.DataPropertyName = "DBName"
        Me.DBNameDataGridViewTextBoxColumn.FillWeight = 1.0!
        Me.DBNameDataGridViewTextBoxColumn.HeaderText = "DB Name"
        Me.DBNameDataGridViewTextBoxColumn.Name = "DBNameDataGridViewTextBoxColumn"
        Me.DBNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.DBNameDataGridViewTextBoxColumn.Width = 200
        '
        'DBServerNameDataGridViewTextBoxColumn
        '
        Me.DBServerNameDataGridViewTextBoxColumn.DataPropertyName = "DBServerName"
        Me.DBServerNameDataGridViewTextBoxColumn.FillWeight = 1.0!
        Me.DBServerNameDataGridViewTextBoxColumn.HeaderText = "DB ServerName"
        Me.DBServerNameDataGridViewTextBoxColumn.Name = "DBServerNameDataGridViewTextBoxColumn"
        Me.DBServerNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.DBServerNameDataGridViewTextBoxColumn.Width = 200
        '
        'CesProfilesBindingSource
        '
        Me.CesProfilesBindingSource.DataSource = GetType(Ixtelix.Ces.Api.CesProfiles)
        '
        'FormStateSaver1
        '
        Me.FormStateSaver1.FormToSave = Me
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "CboValueMember"
        Me.DataGridViewTextBoxColumn1.HeaderText = "CboValueMember"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "CboValueMember"
        Me.DataGridViewTextBoxColumn2.HeaderText = "CboValueMember"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "CboValueMember"
        Me.DataGridViewTextBoxColumn3.HeaderText = "CboValueMember"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "CboValueMember"
        Me.DataGridViewTextBoxColumn4.HeaderText = "CboValueMember"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "CboValueMember"
        Me.DataGridViewTextBoxColumn5.HeaderText = "CboValueMember"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'PrintDocument
        '
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "CboValueMember"
        Me.DataGridViewTextBoxColumn6.HeaderText = "CboValueMember"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 82
        '
        'cms_RightClick
        '
        Me.cms_RightClick.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmi_newProfil, Me.tmi_ProfilProperty, Me.tmi_ProfilCopy, Me.tmi_ProfilDelete})
        Me.cms_RightClick.Name = "ContextMenuStrip1"
        Me.cms_RightClick.Size = New System.Drawing.Size(162, 92)
        '
        'tmi_newProfil
        '
        Me.tmi_newProfil.Name = "tmi_newProfil"
        Me.tmi_newProfil.Size = New System.Drawing.Size(161, 22)
        Me.tmi_newProfil.Text = "Neues Profil"
        '
        'tmi_ProfilProperty
        '
        Me.tmi_ProfilProperty.Name = "tmi_ProfilProperty"
        Me.tmi_ProfilProperty.Size = New System.Drawing.Size(161, 22)
        Me.tmi_ProfilProperty.Text = "Profil bearbeiten"
        '
        'tmi_ProfilCopy
        '
        Me.tmi_ProfilCopy.Name = "tmi_ProfilCopy"
        Me.tmi_ProfilCopy.Size = New System.Drawing.Size(161, 22)
        Me.tmi_ProfilCopy.Text = "Profil Kopieren"
        '
        'tmi_ProfilDelete
        '
        Me.tmi_ProfilDelete.Name = "tmi_ProfilDelete"
        Me.tmi_ProfilDelete.Size = New System.Drawing.Size(161, 22)
        Me.tmi_ProfilDelete.Text = "Profil Löschen"
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(989, 541)
        Me.Controls.Add(Me.dgv_Profile)
        Me.Controls.Add(Me.toolStrip)
        Me.Controls.Add(Me.ms_ProfilMenu)
        Me.MainMenuStrip = Me.ms_ProfilMenu
        Me.MinimumSize = New System.Drawing.Size(1005, 580)
        Me.Name = "FormMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Profilverwaltung"
        Me.ms_ProfilMenu.ResumeLayout(False)
        Me.ms_ProfilMenu.PerformLayout()
        Me.toolStrip.ResumeLayout(False)
        Me.toolStrip.PerformLayout()
        CType(Me.dgv_Profile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CesProfilesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cms_RightClick.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ms_ProfilMenu As MenuStrip
    Friend WithEvents ProfileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ms_NeuesProfil As ToolStripMenuItem
    Friend WithEvents ms_ProfilDetails As ToolStripMenuItem
    Friend WithEvents ms_ProfilLöschen As ToolStripMenuItem
    Friend WithEvents ms_ProfilKopieren As ToolStripMenuItem
    Friend WithEvents ms_Drucken As ToolStripMenuItem
    Friend WithEvents ms_Suchen As ToolStripMenuItem
    Friend WithEvents ms_PfadProfil As ToolStripMenuItem
    Friend WithEvents ms_PasswortChange As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ms_Beenden As ToolStripMenuItem
    Friend WithEvents ms_Sprache As ToolStripMenuItem
    Friend WithEvents ms_Fenster As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents tsb_NewProfil As ToolStripButton
    Friend WithEvents tsb_ProfilDetails As ToolStripButton
    Friend WithEvents tsb_ProfilRemove As ToolStripButton
    Friend WithEvents tsb_Print As ToolStripButton
    Friend WithEvents tsb_PasswordChange As ToolStripButton
    Friend WithEvents tsb_Help As ToolStripButton
    Friend WithEvents tsb_Close As ToolStripButton
    Friend WithEvents dgv_Profile As DataGridView
    Friend WithEvents ms_Deutsch As ToolStripMenuItem
    Friend WithEvents ms_Französisch As ToolStripMenuItem
    Friend WithEvents ms_Aktualisieren As ToolStripMenuItem
    Friend WithEvents CesProfilesBindingSource As BindingSource
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Private WithEvents toolStrip As ToolStrip
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents PrintDocument As Drawing.Printing.PrintDocument
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents cms_RightClick As ContextMenuStrip
    Friend WithEvents tmi_newProfil As ToolStripMenuItem
    Friend WithEvents tmi_ProfilProperty As ToolStripMenuItem
    Friend WithEvents tmi_ProfilCopy As ToolStripMenuItem
    Friend WithEvents tmi_ProfilDelete As ToolStripMenuItem
    Private WithEvents FormStateSaver1 As Ixtelix.Utilities.PositionSaver.FormStateSaver
    Friend WithEvents IsDefault As DataGridViewCheckBoxColumn
    Friend WithEvents StatusImageDataGridViewImageColumn As DataGridViewImageColumn
    Friend WithEvents NameDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents ProductIdDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DBTypeDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DBNameDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DBServerNameDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
End Class
