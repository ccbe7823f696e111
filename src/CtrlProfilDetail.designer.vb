Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtrlProfilDetail
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
        Me.lbl_ProfilName = New System.Windows.Forms.Label()
        Me.cbx_TrustedConnection = New System.Windows.Forms.CheckBox()
        Me.BindingSourceCesProfile = New System.Windows.Forms.BindingSource(Me.components)
        Me.lbl_Produkt = New System.Windows.Forms.Label()
        Me.lbl_DBName = New System.Windows.Forms.Label()
        Me.lbl_DBLogin = New System.Windows.Forms.Label()
        Me.lbl_DBPasswort = New System.Windows.Forms.Label()
        Me.lbl_DBServerName = New System.Windows.Forms.Label()
        Me.lbl_DBVerzeichnis = New System.Windows.Forms.Label()
        Me.lbl_RPTVerzeichnis = New System.Windows.Forms.Label()
        Me.lbl_BABVerzeichnis = New System.Windows.Forms.Label()
        Me.cb_Produkt = New System.Windows.Forms.ComboBox()
        Me.ProductListBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.cb_DBTyp = New System.Windows.Forms.ComboBox()
        Me.DatabaseListBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.txt_ProfilName = New System.Windows.Forms.TextBox()
        Me.txt_DBName = New System.Windows.Forms.TextBox()
        Me.txt_DBLogin = New System.Windows.Forms.TextBox()
        Me.txt_DBPasswort = New System.Windows.Forms.TextBox()
        Me.txt_DBServerName = New System.Windows.Forms.TextBox()
        Me.txt_DBVerzeichnis = New System.Windows.Forms.TextBox()
        Me.txt_RPTVerzeichnis = New System.Windows.Forms.TextBox()
        Me.txt_BABVerzeichnis = New System.Windows.Forms.TextBox()
        Me.cmd_DBVerzeichnis = New System.Windows.Forms.Button()
        Me.cmd_RPTVerzeichnis = New System.Windows.Forms.Button()
        Me.cmd_BABVerzeichnis = New System.Windows.Forms.Button()
        Me.lbl_DBTyp = New System.Windows.Forms.Label()
        Me.cbx_VorgabeProfil = New System.Windows.Forms.CheckBox()
        Me.cbx_DBErstellen = New System.Windows.Forms.CheckBox()
        TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        TableLayoutPanel1.SuspendLayout()
        CType(Me.BindingSourceCesProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductListBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatabaseListBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        TableLayoutPanel1.ColumnCount = 3
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.13844!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 63.1514!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.71016!))
        TableLayoutPanel1.Controls.Add(Me.lbl_ProfilName, 0, 0)
        TableLayoutPanel1.Controls.Add(Me.cbx_TrustedConnection, 2, 4)
        TableLayoutPanel1.Controls.Add(Me.lbl_Produkt, 0, 1)
        TableLayoutPanel1.Controls.Add(Me.lbl_DBName, 0, 3)
        TableLayoutPanel1.Controls.Add(Me.lbl_DBLogin, 0, 4)
        TableLayoutPanel1.Controls.Add(Me.lbl_DBPasswort, 0, 5)
        TableLayoutPanel1.Controls.Add(Me.lbl_DBServerName, 0, 6)
        TableLayoutPanel1.Controls.Add(Me.lbl_DBVerzeichnis, 0, 7)
        TableLayoutPanel1.Controls.Add(Me.lbl_RPTVerzeichnis, 0, 8)
        TableLayoutPanel1.Controls.Add(Me.lbl_BABVerzeichnis, 0, 9)
        TableLayoutPanel1.Controls.Add(Me.cb_Produkt, 1, 1)
        TableLayoutPanel1.Controls.Add(Me.cb_DBTyp, 1, 2)
        TableLayoutPanel1.Controls.Add(Me.txt_ProfilName, 1, 0)
        TableLayoutPanel1.Controls.Add(Me.txt_DBName, 1, 3)
        TableLayoutPanel1.Controls.Add(Me.txt_DBLogin, 1, 4)
        TableLayoutPanel1.Controls.Add(Me.txt_DBPasswort, 1, 5)
        TableLayoutPanel1.Controls.Add(Me.txt_DBServerName, 1, 6)
        TableLayoutPanel1.Controls.Add(Me.txt_DBVerzeichnis, 1, 7)
        TableLayoutPanel1.Controls.Add(Me.txt_RPTVerzeichnis, 1, 8)
        TableLayoutPanel1.Controls.Add(Me.txt_BABVerzeichnis, 1, 9)
        TableLayoutPanel1.Controls.Add(Me.cmd_DBVerzeichnis, 2, 7)
        TableLayoutPanel1.Controls.Add(Me.cmd_RPTVerzeichnis, 2, 8)
        TableLayoutPanel1.Controls.Add(Me.cmd_BABVerzeichnis, 2, 9)
        TableLayoutPanel1.Controls.Add(Me.lbl_DBTyp, 0, 2)
        TableLayoutPanel1.Controls.Add(Me.cbx_VorgabeProfil, 2, 2)
        TableLayoutPanel1.Controls.Add(Me.cbx_DBErstellen, 2, 3)
        TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 10
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 48.12554!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 51.87446!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel1.Size = New System.Drawing.Size(634, 342)
        TableLayoutPanel1.TabIndex = 0
        '
        'lbl_ProfilName
        '
        Me.lbl_ProfilName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_ProfilName.AutoSize = True
        Me.lbl_ProfilName.Location = New System.Drawing.Point(3, 6)
        Me.lbl_ProfilName.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lbl_ProfilName.Name = "lbl_ProfilName"
        Me.lbl_ProfilName.Size = New System.Drawing.Size(96, 13)
        Me.lbl_ProfilName.TabIndex = 0
        Me.lbl_ProfilName.Text = "Profilname"
        '
        'cbx_TrustedConnection
        '
        Me.cbx_TrustedConnection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbx_TrustedConnection.AutoSize = True
        Me.cbx_TrustedConnection.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSourceCesProfile, "TrustedConnection", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cbx_TrustedConnection.Location = New System.Drawing.Point(505, 144)
        Me.cbx_TrustedConnection.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.cbx_TrustedConnection.Name = "cbx_TrustedConnection"
        Me.cbx_TrustedConnection.Size = New System.Drawing.Size(126, 17)
        Me.cbx_TrustedConnection.TabIndex = 16
        Me.cbx_TrustedConnection.Text = "Trusted Connection"
        Me.cbx_TrustedConnection.UseVisualStyleBackColor = True
        '
        'BindingSourceCesProfile
        '
        Me.BindingSourceCesProfile.DataSource = GetType(Api.CesProfile)
        '
        'lbl_Produkt
        '
        Me.lbl_Produkt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Produkt.AutoSize = True
        Me.lbl_Produkt.Location = New System.Drawing.Point(3, 32)
        Me.lbl_Produkt.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lbl_Produkt.Name = "lbl_Produkt"
        Me.lbl_Produkt.Size = New System.Drawing.Size(96, 13)
        Me.lbl_Produkt.TabIndex = 2
        Me.lbl_Produkt.Text = "Produkt"
        '
        'lbl_DBName
        '
        Me.lbl_DBName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_DBName.AutoSize = True
        Me.lbl_DBName.Location = New System.Drawing.Point(3, 118)
        Me.lbl_DBName.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lbl_DBName.Name = "lbl_DBName"
        Me.lbl_DBName.Size = New System.Drawing.Size(96, 13)
        Me.lbl_DBName.TabIndex = 6
        Me.lbl_DBName.Text = "DB Name"
        '
        'lbl_DBLogin
        '
        Me.lbl_DBLogin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_DBLogin.AutoSize = True
        Me.lbl_DBLogin.Location = New System.Drawing.Point(3, 144)
        Me.lbl_DBLogin.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lbl_DBLogin.Name = "lbl_DBLogin"
        Me.lbl_DBLogin.Size = New System.Drawing.Size(96, 13)
        Me.lbl_DBLogin.TabIndex = 8
        Me.lbl_DBLogin.Text = "DB Login"
        '
        'lbl_DBPasswort
        '
        Me.lbl_DBPasswort.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_DBPasswort.AutoSize = True
        Me.lbl_DBPasswort.Location = New System.Drawing.Point(3, 170)
        Me.lbl_DBPasswort.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lbl_DBPasswort.Name = "lbl_DBPasswort"
        Me.lbl_DBPasswort.Size = New System.Drawing.Size(96, 13)
        Me.lbl_DBPasswort.TabIndex = 10
        Me.lbl_DBPasswort.Text = "DB Passwort"
        '
        'lbl_DBServerName
        '
        Me.lbl_DBServerName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_DBServerName.AutoSize = True
        Me.lbl_DBServerName.Location = New System.Drawing.Point(3, 196)
        Me.lbl_DBServerName.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lbl_DBServerName.Name = "lbl_DBServerName"
        Me.lbl_DBServerName.Size = New System.Drawing.Size(96, 13)
        Me.lbl_DBServerName.TabIndex = 12
        Me.lbl_DBServerName.Text = "DB Server Name"
        '
        'lbl_DBVerzeichnis
        '
        Me.lbl_DBVerzeichnis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_DBVerzeichnis.AutoSize = True
        Me.lbl_DBVerzeichnis.Location = New System.Drawing.Point(3, 260)
        Me.lbl_DBVerzeichnis.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lbl_DBVerzeichnis.Name = "lbl_DBVerzeichnis"
        Me.lbl_DBVerzeichnis.Size = New System.Drawing.Size(96, 13)
        Me.lbl_DBVerzeichnis.TabIndex = 17
        Me.lbl_DBVerzeichnis.Text = "DB Verzeichnis"
        '
        'lbl_RPTVerzeichnis
        '
        Me.lbl_RPTVerzeichnis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_RPTVerzeichnis.AutoSize = True
        Me.lbl_RPTVerzeichnis.Location = New System.Drawing.Point(3, 289)
        Me.lbl_RPTVerzeichnis.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lbl_RPTVerzeichnis.Name = "lbl_RPTVerzeichnis"
        Me.lbl_RPTVerzeichnis.Size = New System.Drawing.Size(96, 13)
        Me.lbl_RPTVerzeichnis.TabIndex = 20
        Me.lbl_RPTVerzeichnis.Text = "RPT Verzeichnis"
        '
        'lbl_BABVerzeichnis
        '
        Me.lbl_BABVerzeichnis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_BABVerzeichnis.AutoSize = True
        Me.lbl_BABVerzeichnis.Location = New System.Drawing.Point(3, 318)
        Me.lbl_BABVerzeichnis.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lbl_BABVerzeichnis.Name = "lbl_BABVerzeichnis"
        Me.lbl_BABVerzeichnis.Size = New System.Drawing.Size(96, 13)
        Me.lbl_BABVerzeichnis.TabIndex = 23
        Me.lbl_BABVerzeichnis.Text = "BAB Verzeichnis"
        '
        'cb_Produkt
        '
        Me.cb_Produkt.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cb_Produkt.BackColor = System.Drawing.SystemColors.Window
        Me.cb_Produkt.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.BindingSourceCesProfile, "ProductId", True))
        Me.cb_Produkt.DataSource = Me.ProductListBindingSource
        Me.cb_Produkt.DisplayMember = "Name"
        Me.cb_Produkt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_Produkt.Location = New System.Drawing.Point(105, 29)
        Me.cb_Produkt.Name = "cb_Produkt"
        Me.cb_Produkt.Size = New System.Drawing.Size(394, 21)
        Me.cb_Produkt.TabIndex = 3
        Me.cb_Produkt.ValueMember = "Value"
        '
        'ProductListBindingSource
        '
        Me.ProductListBindingSource.DataMember = "ProductList"
        Me.ProductListBindingSource.DataSource = Me.BindingSourceCesProfile
        '
        'cb_DBTyp
        '
        Me.cb_DBTyp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cb_DBTyp.BackColor = System.Drawing.SystemColors.Window
        Me.cb_DBTyp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cb_DBTyp.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.BindingSourceCesProfile, "DBType", True))
        Me.cb_DBTyp.DataSource = Me.DatabaseListBindingSource
        Me.cb_DBTyp.DisplayMember = "Name"
        Me.cb_DBTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_DBTyp.Location = New System.Drawing.Point(105, 56)
        Me.cb_DBTyp.Name = "cb_DBTyp"
        Me.cb_DBTyp.Size = New System.Drawing.Size(394, 21)
        Me.cb_DBTyp.TabIndex = 5
        Me.cb_DBTyp.ValueMember = "Value"
        '
        'DatabaseListBindingSource
        '
        Me.DatabaseListBindingSource.DataMember = "DatabaseList"
        Me.DatabaseListBindingSource.DataSource = Me.BindingSourceCesProfile
        '
        'txt_ProfilName
        '
        Me.txt_ProfilName.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_ProfilName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSourceCesProfile, "Name", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txt_ProfilName.Location = New System.Drawing.Point(105, 3)
        Me.txt_ProfilName.MaxLength = 48
        Me.txt_ProfilName.Name = "txt_ProfilName"
        Me.txt_ProfilName.Size = New System.Drawing.Size(394, 20)
        Me.txt_ProfilName.TabIndex = 1
        '
        'txt_DBName
        '
        Me.txt_DBName.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_DBName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSourceCesProfile, "DBName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txt_DBName.Location = New System.Drawing.Point(105, 115)
        Me.txt_DBName.MaxLength = 48
        Me.txt_DBName.Name = "txt_DBName"
        Me.txt_DBName.Size = New System.Drawing.Size(394, 20)
        Me.txt_DBName.TabIndex = 7
        '
        'txt_DBLogin
        '
        Me.txt_DBLogin.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_DBLogin.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSourceCesProfile, "DBUser", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txt_DBLogin.Location = New System.Drawing.Point(105, 141)
        Me.txt_DBLogin.MaxLength = 48
        Me.txt_DBLogin.Name = "txt_DBLogin"
        Me.txt_DBLogin.Size = New System.Drawing.Size(394, 20)
        Me.txt_DBLogin.TabIndex = 9
        '
        'txt_DBPasswort
        '
        Me.txt_DBPasswort.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_DBPasswort.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSourceCesProfile, "DBPassword", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txt_DBPasswort.Location = New System.Drawing.Point(105, 167)
        Me.txt_DBPasswort.MaxLength = 48
        Me.txt_DBPasswort.Name = "txt_DBPasswort"
        Me.txt_DBPasswort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.txt_DBPasswort.Size = New System.Drawing.Size(394, 20)
        Me.txt_DBPasswort.TabIndex = 11
        '
        'txt_DBServerName
        '
        Me.txt_DBServerName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_DBServerName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSourceCesProfile, "DBServerName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txt_DBServerName.Location = New System.Drawing.Point(105, 193)
        Me.txt_DBServerName.MaxLength = 48
        Me.txt_DBServerName.Name = "txt_DBServerName"
        Me.txt_DBServerName.Size = New System.Drawing.Size(394, 20)
        Me.txt_DBServerName.TabIndex = 13
        '
        'txt_DBVerzeichnis
        '
        Me.txt_DBVerzeichnis.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_DBVerzeichnis.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSourceCesProfile, "DBPath", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txt_DBVerzeichnis.Location = New System.Drawing.Point(105, 258)
        Me.txt_DBVerzeichnis.MaxLength = 263
        Me.txt_DBVerzeichnis.Name = "txt_DBVerzeichnis"
        Me.txt_DBVerzeichnis.Size = New System.Drawing.Size(394, 20)
        Me.txt_DBVerzeichnis.TabIndex = 18
        '
        'txt_RPTVerzeichnis
        '
        Me.txt_RPTVerzeichnis.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_RPTVerzeichnis.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSourceCesProfile, "ReportsPath", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txt_RPTVerzeichnis.Location = New System.Drawing.Point(105, 287)
        Me.txt_RPTVerzeichnis.MaxLength = 263
        Me.txt_RPTVerzeichnis.Name = "txt_RPTVerzeichnis"
        Me.txt_RPTVerzeichnis.Size = New System.Drawing.Size(394, 20)
        Me.txt_RPTVerzeichnis.TabIndex = 21
        '
        'txt_BABVerzeichnis
        '
        Me.txt_BABVerzeichnis.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_BABVerzeichnis.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSourceCesProfile, "BabPath", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txt_BABVerzeichnis.Location = New System.Drawing.Point(105, 317)
        Me.txt_BABVerzeichnis.MaxLength = 263
        Me.txt_BABVerzeichnis.Name = "txt_BABVerzeichnis"
        Me.txt_BABVerzeichnis.Size = New System.Drawing.Size(394, 20)
        Me.txt_BABVerzeichnis.TabIndex = 24
        '
        'cmd_DBVerzeichnis
        '
        Me.cmd_DBVerzeichnis.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cmd_DBVerzeichnis.Location = New System.Drawing.Point(505, 257)
        Me.cmd_DBVerzeichnis.Name = "cmd_DBVerzeichnis"
        Me.cmd_DBVerzeichnis.Size = New System.Drawing.Size(43, 23)
        Me.cmd_DBVerzeichnis.TabIndex = 19
        Me.cmd_DBVerzeichnis.Text = "..."
        Me.cmd_DBVerzeichnis.UseVisualStyleBackColor = True
        '
        'cmd_RPTVerzeichnis
        '
        Me.cmd_RPTVerzeichnis.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cmd_RPTVerzeichnis.Location = New System.Drawing.Point(505, 286)
        Me.cmd_RPTVerzeichnis.Name = "cmd_RPTVerzeichnis"
        Me.cmd_RPTVerzeichnis.Size = New System.Drawing.Size(43, 23)
        Me.cmd_RPTVerzeichnis.TabIndex = 22
        Me.cmd_RPTVerzeichnis.Text = "..."
        Me.cmd_RPTVerzeichnis.UseVisualStyleBackColor = True
        '
        'cmd_BABVerzeichnis
        '
        Me.cmd_BABVerzeichnis.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cmd_BABVerzeichnis.Location = New System.Drawing.Point(505, 315)
        Me.cmd_BABVerzeichnis.Name = "cmd_BABVerzeichnis"
        Me.cmd_BABVerzeichnis.Size = New System.Drawing.Size(43, 23)
        Me.cmd_BABVerzeichnis.TabIndex = 25
        Me.cmd_BABVerzeichnis.Text = "..."
        Me.cmd_BABVerzeichnis.UseVisualStyleBackColor = True
        '
        'lbl_DBTyp
        '
        Me.lbl_DBTyp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_DBTyp.AutoSize = True
        Me.lbl_DBTyp.Location = New System.Drawing.Point(3, 59)
        Me.lbl_DBTyp.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lbl_DBTyp.Name = "lbl_DBTyp"
        Me.lbl_DBTyp.Size = New System.Drawing.Size(96, 13)
        Me.lbl_DBTyp.TabIndex = 4
        Me.lbl_DBTyp.Text = "DB Typ"
        '
        'cbx_VorgabeProfil
        '
        Me.cbx_VorgabeProfil.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbx_VorgabeProfil.AutoSize = True
        Me.cbx_VorgabeProfil.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSourceCesProfile, "IsDefault", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cbx_VorgabeProfil.Location = New System.Drawing.Point(505, 59)
        Me.cbx_VorgabeProfil.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.cbx_VorgabeProfil.Name = "cbx_VorgabeProfil"
        Me.cbx_VorgabeProfil.Size = New System.Drawing.Size(126, 17)
        Me.cbx_VorgabeProfil.TabIndex = 14
        Me.cbx_VorgabeProfil.Text = "Vorgabe Profil"
        Me.cbx_VorgabeProfil.UseVisualStyleBackColor = True
        '
        'cbx_DBErstellen
        '
        Me.cbx_DBErstellen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbx_DBErstellen.AutoSize = True
        Me.cbx_DBErstellen.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSourceCesProfile, "CanCreateDB", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cbx_DBErstellen.Location = New System.Drawing.Point(505, 118)
        Me.cbx_DBErstellen.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.cbx_DBErstellen.Name = "cbx_DBErstellen"
        Me.cbx_DBErstellen.Size = New System.Drawing.Size(126, 17)
        Me.cbx_DBErstellen.TabIndex = 15
        Me.cbx_DBErstellen.Text = "Darf DB erstellen"
        Me.cbx_DBErstellen.UseVisualStyleBackColor = True
        '
        'CtrlProfilDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(TableLayoutPanel1)
        Me.Name = "CtrlProfilDetail"
        Me.Size = New System.Drawing.Size(634, 342)
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        CType(Me.BindingSourceCesProfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductListBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatabaseListBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents ProductListBindingSource As BindingSource
    Private WithEvents DatabaseListBindingSource As BindingSource
    Private WithEvents BindingSourceCesProfile As BindingSource
    Private WithEvents cmd_BABVerzeichnis As Button
    Private WithEvents cmd_RPTVerzeichnis As Button
    Private WithEvents cmd_DBVerzeichnis As Button
    Private WithEvents txt_BABVerzeichnis As TextBox
    Private WithEvents txt_RPTVerzeichnis As TextBox
    Private WithEvents txt_DBVerzeichnis As TextBox
    Private WithEvents txt_DBServerName As TextBox
    Private WithEvents txt_DBPasswort As TextBox
    Private WithEvents txt_DBLogin As TextBox
    Private WithEvents txt_DBName As TextBox
    Private WithEvents txt_ProfilName As TextBox
    Private WithEvents cb_DBTyp As ComboBox
    Private WithEvents cb_Produkt As ComboBox
    Private WithEvents cbx_VorgabeProfil As CheckBox
    Private WithEvents cbx_TrustedConnection As CheckBox
    Private WithEvents cbx_DBErstellen As CheckBox
    Private WithEvents lbl_BABVerzeichnis As Label
    Private WithEvents lbl_RPTVerzeichnis As Label
    Private WithEvents lbl_DBVerzeichnis As Label
    Private WithEvents lbl_DBServerName As Label
    Private WithEvents lbl_DBPasswort As Label
    Private WithEvents lbl_DBLogin As Label
    Private WithEvents lbl_DBName As Label
    Private WithEvents lbl_DBTyp As Label
    Private WithEvents lbl_Produkt As Label
    Private WithEvents lbl_ProfilName As Label
End Class
