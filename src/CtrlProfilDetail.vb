' A WinForms user control that edits one Api.CesProfile through BindingSourceCesProfile and adapts
' its input fields to the chosen product and database type. Assigning CesProfile rebinds the
' controls and decides whether the profile name may still be edited. Load pushes the bound values
' to the controls again and then runs EnableDisableControls, which the two combo boxes also
' trigger when the user commits a new choice. ValidateData is called from outside before saving:
' it checks the visible fields in a fixed order, reports the first empty one through Messages and
' creates the chosen directories. The three browse buttons share OpenFolderBrowser and remember a
' starting folder per product through HelperFunctions.
Imports System.ComponentModel
Imports Microsoft.WindowsAPICodePack.Dialogs

''' <summary>
''' DefaultBindingProperty names CesProfile as the property a data-binding designer binds when the
''' control is connected to a data source.
''' </summary>
<DefaultBindingProperty("CesProfile")>
Public Class CtrlProfilDetail
    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Mono's BindingSource drops a DataMember set before its DataSource and does not follow the
        ' current item of a parent BindingSource, so the two lists, the same for every profile, are
        ' bound directly.
        Dim lists As New Api.CesProfile
        ProductListBindingSource.DataSource = lists.ProductList
        DatabaseListBindingSource.DataSource = lists.DatabaseList
    End Sub

    ''' <summary>
    ''' Hidden from the property grid and never written into designer code, so the profile is only
    ''' ever set at run time, either directly or through a binding.
    ''' </summary>
    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    <Bindable(True)>
    Public Property CesProfile As Api.CesProfile
        Get
            ' The getter returns Nothing before any assignment and also after Nothing was
            ' assigned, because the setter then stores a Type, which the TryCast below turns into
            ' Nothing.
            If BindingSourceCesProfile.DataSource Is Nothing Then
                Return Nothing
            Else
                Return TryCast(BindingSourceCesProfile.DataSource, Api.CesProfile)
            End If
        End Get
        Set(value As Api.CesProfile)
            ' Comparing first keeps a repeated assignment of the same instance from rebinding the
            ' controls and resetting the name field's Enabled state.
            If Not Object.Equals(BindingSourceCesProfile.DataSource, value) Then
                If value Is Nothing Then
                    ' Binding to the type instead of Nothing keeps the binding schema, so the
                    ' controls stay bound but show no values, and the name field is locked.
                    BindingSourceCesProfile.DataSource = GetType(Api.CesProfile)
                    txt_ProfilName.Enabled = False
                Else
                    BindingSourceCesProfile.DataSource = value

                    ' Reads back through the getter, which now returns value; a profile whose
                    ' IsNew is False already exists, so its name is locked, while a new profile
                    ' gets an editable name.
                    If Me.CesProfile IsNot Nothing AndAlso Me.CesProfile.IsNew = False Then
                        txt_ProfilName.Enabled = False
                    Else
                        txt_ProfilName.Enabled = True
                    End If
                End If
            End If
        End Set
    End Property

#Region "Funktionen"
    ''' <summary>
    ''' Es wird kontrolliert ob die Eingabefelder gefüllt sind.
    ''' </summary>
    ''' <returns>bolean</returns>
    ''' <remarks>
    ''' Quelle: CtrlProfilDetail ValidatDaten
    ''' Ziel: Messages
    ''' </remarks>
    Public Function ValidateData() As Boolean
        ' The result starts True, and each check below sets it False and exits at the first
        ' problem, so only one message appears and focus lands on the earliest empty field in the
        ' order name, DB name, login, password, server, then DB, report and BAB directory.
        ' Example: with the name filled and the DB name empty, enabled and visible, the result is
        ' Messages(2) and False, and later fields are not examined.
        ValidateData = True

        Try

            ' The name only counts while it is enabled, so the locked name of an existing profile
            ' is never required; And evaluates both sides, which is harmless here because both
            ' sides are simple property reads.
            If txt_ProfilName.Text = "" And txt_ProfilName.Enabled Then
                ValidateData = False
                Messages(1)
                txt_ProfilName.Focus()
                Exit Function
            End If

            If txt_DBName.Text = "" And txt_DBName.Enabled And txt_DBName.Visible Then
                ValidateData = False
                Messages(2)
                txt_DBName.Focus()
                Exit Function
            End If

            If txt_DBLogin.Text = "" And txt_DBLogin.Enabled And txt_DBLogin.Visible Then
                ValidateData = False
                Messages(3)
                txt_DBLogin.Focus()
                Exit Function
            End If

            If txt_DBPasswort.Text = "" And txt_DBPasswort.Enabled And txt_DBPasswort.Visible Then
                ValidateData = False
                Messages(4)
                txt_DBPasswort.Focus()
                Exit Function
            End If

            If txt_DBServerName.Text = "" And txt_DBServerName.Enabled And txt_DBServerName.Visible Then
                ValidateData = False
                Messages(5)
                txt_DBServerName.Focus()
                Exit Function
            End If

            ' The directory checks depend only on Visible, unlike the fields above, which must
            ' also be enabled.
            If txt_DBVerzeichnis.Text = "" And txt_DBVerzeichnis.Visible Then
                ValidateData = False
                Messages(6)
                txt_DBVerzeichnis.Focus()
                Exit Function
            ElseIf txt_DBVerzeichnis.Visible Then
                ' A filled, visible directory is created as a side effect of validation, so
                ' ValidateData can change the file system before anything is saved.
                HelperFunctions.TryCreateDirectory(txt_DBVerzeichnis.Text)
            End If

            If txt_RPTVerzeichnis.Text = "" And txt_RPTVerzeichnis.Visible = True Then
                ValidateData = False
                Messages(7)
                txt_RPTVerzeichnis.Focus()
                Exit Function
            ElseIf txt_RPTVerzeichnis.Visible Then
                HelperFunctions.TryCreateDirectory(txt_RPTVerzeichnis.Text)
            End If

            If txt_BABVerzeichnis.Text = "" And txt_BABVerzeichnis.Visible = True Then
                ValidateData = False
                Messages(8)
                txt_BABVerzeichnis.Focus()
                Exit Function
            ElseIf txt_BABVerzeichnis.Visible Then
                HelperFunctions.TryCreateDirectory(txt_BABVerzeichnis.Text)
            End If

        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbNewLine & ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Zeigt eine Fehlermeldung an
    ''' </summary>
    ''' <param name="valid">Variante der Nachricht</param>
    ''' <remarks>
    ''' Quelle: ValidateData
    ''' Ziel: Meldungen
    ''' </remarks>
    Private Sub Messages(ByVal valid As Integer)
        Try
            ' The numbers match the order of checks in ValidateData; a value outside 1 to 8
            ' matches no Case and shows nothing.
            Select Case valid
                Case 1
                    MessageBox.Show("Bitte beachten Sie, dass Sie ein Profilname eingegeben haben.", "Eingabe Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Case 2
                    MessageBox.Show("Bitte beachten Sie, dass Sie einen Datenbank Namen eingegeben haben.", "Eingabe Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Case 3
                    MessageBox.Show("Bitte beachten Sie, dass Sie einen Datenbank Login Name eingegeben haben.", "Eingabe Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Case 4
                    MessageBox.Show("Bitte beachten Sie, dass Sie einen Datenbank Passwort Name eingegeben haben.", "Eingabe Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Case 5
                    MessageBox.Show("Bitte beachten Sie, dass Sie einen Datenbank server eingegeben haben.", "Eingabe Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Case 6
                    MessageBox.Show("Bitte geben sie ein DB Verzeichnis an.", "Verzeichnis Fehlt", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Case 7
                    MessageBox.Show("Bitte geben sie ein RPT Verzeichnis an.", "Verzeichnis Fehlt", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Case 8
                    MessageBox.Show("Bitte geben sie ein BAB Verzeichnis an.", "Verzeichnis Fehlt", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End Select
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst: Bei den Meldungen ausgegeben." & vbNewLine & ex.Message)
        End Try
    End Sub

#End Region

#Region "Eigenschaften"
    ''' <summary>
    ''' Es wird die DB Art ausgelesen und ausgewertet was sichtbar und für die eingabe aktiv ist. Für Winhose und Thesauros sind andere DB-Verzeichnisse gültige Produktspezifisch/DBSpezifisch
    ''' Entweder Verzeichnis angeben ODER Server, DB Schema, User, Passwort
    ''' </summary>
    ''' <remarks>
    ''' Quelle: EnableDisableControls
    ''' Ziel: </remarks>
    Private Sub EnableDisableControls()
        'Datenbankverzeichnisse ausblenden und deaktivieren
        cbx_DBErstellen.Enabled = False
        ' Only Enabled is reset here. Visible values carry over from the previous call unless a
        ' branch below sets them, and with no product or type selected, or Products.None,
        ' everything stays disabled.
        cbx_VorgabeProfil.Enabled = False
        cbx_TrustedConnection.Enabled = False
        txt_DBName.Enabled = False
        txt_DBLogin.Enabled = False
        txt_DBPasswort.Enabled = False
        txt_DBServerName.Enabled = False
        txt_DBVerzeichnis.Enabled = False
        txt_RPTVerzeichnis.Enabled = False
        txt_BABVerzeichnis.Enabled = False
        cmd_DBVerzeichnis.Enabled = False
        cmd_RPTVerzeichnis.Enabled = False
        cmd_BABVerzeichnis.Enabled = False

        'Prüfen welches Produkt aktiv ist Quelle: EnableDisableControls'
        If cb_Produkt.SelectedValue IsNot Nothing Then
            If cb_DBTyp.SelectedValue IsNot Nothing Then
                Dim product As Api.Products = cb_Produkt.SelectedValue
                Dim dbType As Api.DatabaseType = cb_DBTyp.SelectedValue

                Try
                    If Not product = Api.Products.None Then

                        'DBArt prüfen
                        If dbType = Api.DatabaseType.Anywhere Then
                            lbl_DBVerzeichnis.Visible = True
                            txt_DBVerzeichnis.Visible = True
                            cmd_DBVerzeichnis.Visible = True

                            cmd_DBVerzeichnis.Enabled = True
                            txt_DBVerzeichnis.Enabled = True
                            txt_DBLogin.Enabled = False
                            txt_DBPasswort.Enabled = False
                            txt_DBServerName.Enabled = False
                        Else
                            lbl_DBVerzeichnis.Visible = False
                            txt_DBVerzeichnis.Visible = False
                            cmd_DBVerzeichnis.Visible = False

                            cmd_DBVerzeichnis.Enabled = False
                            txt_DBVerzeichnis.Enabled = False
                            txt_DBLogin.Enabled = True
                            txt_DBPasswort.Enabled = True
                            txt_DBServerName.Enabled = True
                        End If

                        ' These are enabled for every real product whatever the database type; the
                        ' Winhose branch next disables the create and default-profile checkboxes
                        ' again.
                        txt_DBName.Enabled = True
                        cbx_DBErstellen.Enabled = True
                        cbx_VorgabeProfil.Enabled = True
                        cbx_TrustedConnection.Enabled = True
                        txt_RPTVerzeichnis.Enabled = True
                        cmd_RPTVerzeichnis.Enabled = True
                        txt_BABVerzeichnis.Enabled = True
                        cmd_BABVerzeichnis.Enabled = True

                        'Für Winhose
                        If product = Api.Products.Winhose Then
                            cbx_DBErstellen.Enabled = False
                            cbx_VorgabeProfil.Enabled = False

                            lbl_RPTVerzeichnis.Visible = False
                            txt_RPTVerzeichnis.Visible = False
                            cmd_RPTVerzeichnis.Visible = False

                            txt_BABVerzeichnis.Visible = False
                            cmd_BABVerzeichnis.Visible = False
                            lbl_BABVerzeichnis.Visible = False
                        Else
                            lbl_RPTVerzeichnis.Visible = True
                            txt_RPTVerzeichnis.Visible = True
                            cmd_RPTVerzeichnis.Visible = True

                            ' Only Thesauros shows the BAB directory; other products that are not
                            ' Winhose show only the report directory.
                            If product = Api.Products.Thesauros Then
                                txt_BABVerzeichnis.Visible = True
                                cmd_BABVerzeichnis.Visible = True
                                lbl_BABVerzeichnis.Visible = True
                            Else
                                txt_BABVerzeichnis.Visible = False
                                cmd_BABVerzeichnis.Visible = False
                                lbl_BABVerzeichnis.Visible = False
                            End If
                        End If

                        'Für Topal (nur Winhose)
                        If product = Api.Products.Winhose AndAlso dbType = Api.DatabaseType.Topal Then
                            lbl_DBName.Visible = False
                            txt_DBName.Visible = False
                            cbx_DBErstellen.Visible = False
                            lbl_DBLogin.Visible = False
                            txt_DBLogin.Visible = False
                            cbx_TrustedConnection.Visible = False
                            lbl_DBPasswort.Visible = False
                            txt_DBPasswort.Visible = False
                            lbl_DBServerName.Text = "Topal Server Name"

                        Else
                            lbl_DBName.Visible = True
                            txt_DBName.Visible = True
                            cbx_DBErstellen.Visible = True
                            lbl_DBLogin.Visible = True
                            txt_DBLogin.Visible = True
                            cbx_TrustedConnection.Visible = True
                            lbl_DBPasswort.Visible = True
                            txt_DBPasswort.Visible = True
                            lbl_DBServerName.Text = "DB Server Name"

                        End If

                    End If

                Catch ex As Exception
                    MsgBox("Eine Exeption wurde ausgelöst:" & vbNewLine & ex.Message)
                End Try
            End If
        End If
    End Sub
#End Region

#Region "Private Funktionen"
    ''' <summary>
    ''' Ruft einen Ordner-Browser auf und gibt den gewählten Pfad wieder.
    ''' </summary>
    ''' <param name="title">Angezeigter Fenstertitel</param>
    ''' <param name="initDir">Initialer Pfad der angezeigt wird</param>
    ''' <returns>gewählter Pfad oder null bei Abbruch</returns>
    ''' <remarks>
    ''' Quelle: Eigenschaften
    ''' Ziel: </remarks>
    Private Function OpenFolderBrowser(title As String, initDir As String) As String
        ' Errors from showing the dialog are reported and returned as Nothing, the same result as
        ' a cancel. This includes a control not yet placed on a form, where FindForm returns
        ' Nothing.
        Try
            Using dlg As New CommonOpenFileDialog
                dlg.Title = title
                ' EnsureFileExists is off because a folder, not a file, is picked;
                ' EnsurePathExists limits the selection to existing paths.
                dlg.EnsureFileExists = False
                dlg.EnsurePathExists = True

                dlg.IsFolderPicker = True
                dlg.InitialDirectory = initDir

                ' Passing the parent form's handle makes the dialog modal to that form; with
                ' IsFolderPicker set, FileName holds the chosen folder path.
                If dlg.ShowDialog(Me.FindForm.Handle) = CommonFileDialogResult.Ok Then
                    Return dlg.FileName
                Else
                    Return Nothing 'Abgebrochen
                End If
            End Using
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbNewLine & ex.Message)
            Return Nothing
        End Try

    End Function

    Private Sub cmd_DBVerzeichnis_Click(sender As Object, e As EventArgs) Handles cmd_DBVerzeichnis.Click
        Try
            Dim initOrdner As String
            ' An empty field starts the dialog at the folder remembered for this product, and a
            ' filled field starts it at the current entry. Reading CesProfile.ProductId throws
            ' when no profile is bound, and the Catch reports it.
            If String.IsNullOrWhiteSpace(txt_DBVerzeichnis.Text) Then
                initOrdner = HelperFunctions.GetLastSelectedPath(CesProfile.ProductId, CesProfile.CesFile.ProductPartner)
            Else
                initOrdner = txt_DBVerzeichnis.Text
            End If

            Dim selectedPath As String = OpenFolderBrowser("Pfad zum Datenbankordner wählen...", initOrdner)
            ' A cancel returns Nothing, so the field and the remembered path stay unchanged.
            If Not String.IsNullOrWhiteSpace(selectedPath) Then
                txt_DBVerzeichnis.Text = selectedPath
                ' The parent of the picked folder is stored, not the folder itself: picking
                ' C:\Daten\DB stores C:\Daten, so a later browse from an empty field starts next
                ' to the earlier choice.
                HelperFunctions.SetLastSelectedPath(CesProfile.ProductId, IO.Path.GetDirectoryName(selectedPath))
            End If
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbNewLine & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the DB button, differing only in the dialog title and target field; all three
    ''' buttons share one remembered path per product.
    ''' </summary>
    Private Sub cmd_RPTVerzeichnis_Click(sender As Object, e As EventArgs) Handles cmd_RPTVerzeichnis.Click
        Try
            Dim initOrdner As String
            If String.IsNullOrWhiteSpace(txt_RPTVerzeichnis.Text) Then
                initOrdner = HelperFunctions.GetLastSelectedPath(CesProfile.ProductId, CesProfile.CesFile.ProductPartner)
            Else
                initOrdner = txt_RPTVerzeichnis.Text
            End If

            Dim selectedPath As String = OpenFolderBrowser("Pfad zum Reportordner wählen...", initOrdner)
            If Not String.IsNullOrWhiteSpace(selectedPath) Then
                txt_RPTVerzeichnis.Text = selectedPath
                HelperFunctions.SetLastSelectedPath(CesProfile.ProductId, IO.Path.GetDirectoryName(selectedPath))
            End If
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbNewLine & ex.Message)
        End Try

    End Sub

    Private Sub cmd_BABVerzeichnis_Click(sender As Object, e As EventArgs) Handles cmd_BABVerzeichnis.Click
        Try
            Dim initOrdner As String
            If String.IsNullOrWhiteSpace(txt_BABVerzeichnis.Text) Then
                initOrdner = HelperFunctions.GetLastSelectedPath(CesProfile.ProductId, CesProfile.CesFile.ProductPartner)
            Else
                initOrdner = txt_BABVerzeichnis.Text
            End If

            Dim selectedPath As String = OpenFolderBrowser("Pfad zum BAB-Ordner wählen...", initOrdner)
            If Not String.IsNullOrWhiteSpace(selectedPath) Then
                txt_BABVerzeichnis.Text = selectedPath
                HelperFunctions.SetLastSelectedPath(CesProfile.ProductId, IO.Path.GetDirectoryName(selectedPath))
            End If
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbNewLine & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only for user changes, not for selections set by binding, so
    ''' the layout is recalculated at Load and after each user choice; assigning CesProfile alone
    ''' does not run it again.
    ''' </summary>
    Private Sub cb_Produkt_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cb_Produkt.SelectionChangeCommitted
        EnableDisableControls()
    End Sub

    Private Sub cb_DBTyp_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cb_DBTyp.SelectionChangeCommitted
        EnableDisableControls()
    End Sub

    ''' <summary>
    ''' Bindings are refreshed before EnableDisableControls, so the method reads the profile's own
    ''' product and database type from the combo boxes instead of an empty selection.
    ''' </summary>
    Private Sub Profildetails_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Mono's ComboBox drops its bound selection when its handle is created, so the profile's
            ' values are pushed to the controls again first.
            BindingSourceCesProfile.ResetBindings(False)
            EnableDisableControls()

        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbNewLine & ex.Message)
        End Try
    End Sub

#End Region

End Class
