' A Windows Forms main window shows the profiles of a CES file in a grid bound through
' CesProfilesBindingSource, and lets the user create, copy, edit, delete and print them. Assigning
' CesFile rebinds the grid to that file's Profiles, and Load binds it again, so CesFile has to be
' set before the form is shown. The new and copy flows add a profile to the list before the modal
' FormProfileDetails opens; on Cancel they remove it, save the file and restore the earlier
' selection. Most menu, context-menu and toolbar handlers only forward through PerformClick, so
' each action's logic sits in a single handler.
Imports Ixtelix.Utilities

Imports Ixtelix.Ces.Api

Public Class FormMain

#Region "Eigenschaften"
    ''' <summary>
    ''' Only the CesFile setter writes this field, which keeps it in step with the binding source's
    ''' DataSource.
    ''' </summary>
    Private _cesfile As CesFile

    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.Bindable(False)>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Shadows Property CesFile() As Ixtelix.Ces.Api.CesFile
        Get
            Return _cesfile
        End Get
        Set(ByVal value As Ixtelix.Ces.Api.CesFile)
            ' Object.Equals compares references here, so assigning the same file again does
            ' nothing and the grid is not rebound.
            If Not Equals(_cesfile, value) Then
                _cesfile = value
                If _cesfile Is Nothing Then
                    ' Clearing the DataSource empties the grid instead of leaving the rows of the
                    ' previous file on screen.
                    CesProfilesBindingSource.DataSource = Nothing
                Else
                    CesProfilesBindingSource.DataSource = CesFile.Profiles
                End If
            End If
        End Set
    End Property
#End Region

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Dim myFileVersion = FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly().Location)
        Me.Text = Me.Text & " - V" & $"{myFileVersion.FileMajorPart}.{myFileVersion.FileMinorPart:00}.{myFileVersion.FileBuildPart}.{myFileVersion.FilePrivatePart} Build {myFileVersion.FileBuildPart}"
        Me.Icon = My.Resources.Ces
    End Sub

#Region "Methoden"
    ''' <summary>
    ''' Gives -1 for a missing grid or no selection, which SelectRow treats as "select nothing".
    ''' </summary>
    Private Shared Function GetSelectedIndex(dgv As DataGridView) As Integer

        If dgv Is Nothing Then
            Return -1
        End If

        If dgv.SelectedRows.Count > 0 Then
            Return dgv.SelectedRows(0).Index
        End If

        Return -1
    End Function

    ''' <summary>
    ''' Clears the selection first, then clamps the index to the last row: with 5 rows, 7 becomes 4.
    ''' With 0 rows the clamp yields -1, and any negative index leaves nothing selected. The
    ''' selected row is then scrolled to the top of the view.
    ''' </summary>
    Private Shared Sub SelectRow(dgv As DataGridView, selIndex As Integer)
        If dgv Is Nothing Then
            Return
        End If

        dgv.ClearSelection()
        If selIndex >= dgv.Rows.Count Then
            selIndex = dgv.Rows.Count - 1
        End If
        If selIndex > -1 Then
            dgv.Rows(selIndex).Selected = True
            dgv.FirstDisplayedScrollingRowIndex = dgv.SelectedRows(0).Index
        End If
    End Sub
    ''' <summary>
    ''' The new profile joins the list before the dialog opens, so it already appears and is
    ''' selected in the grid while it is edited. On Cancel it is removed and the earlier row is
    ''' selected again; SelectRow clamps that index if the list is now shorter. On OK nothing is
    ''' saved here.
    ''' </summary>
    Private Sub NewOpenForm()

        Using CesProfileDetail As New FormProfileDetails
            Try
                ' The selection is captured before AddNew, because the new row changes which row
                ' is selected afterwards.
                Dim selIndex = GetSelectedIndex(dgv_Profile)
                Dim tempcesprofil = CesFile.Profiles.AddNew()

                ' Selects the last grid row, where the added profile is expected to appear.
                SelectRow(dgv_Profile, dgv_Profile.Rows.Count - 1)

                CesProfileDetail.CesProfile = tempcesprofil

                If CesProfileDetail.ShowDialog(Me) = DialogResult.Cancel Then
                    CesProfilesBindingSource.Remove(tempcesprofil)

                    ' The save follows the removal, so the file that is written no longer holds
                    ' the discarded profile.
                    CesFile.Save()
                    SelectRow(dgv_Profile, selIndex)
                End If

            Catch ex As Exception
                MsgBox("Eine Exeption wurde ausgelöst: Beim erstellen eines neuen Profils." & vbCrLf & ex.Message)
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Edits an existing profile in place. ResetBindings runs whatever the dialog result, so the
    ''' grid shows any changed values; cancelling is not handled here.
    ''' </summary>
    Private Sub OpenForm(cesprofil As CesProfile)

        Using CesProfileDetail As New FormProfileDetails
            CesProfileDetail.CtrlProfilDetail.CesProfile = cesprofil

            CesProfileDetail.ShowDialog(Me)
            CesFile.Profiles.ResetBindings()
        End Using

    End Sub

    ''' <summary>
    ''' Works like NewOpenForm, except that the caller has already added the profile to the list.
    ''' </summary>
    Private Sub OpenFormCopy(cesprofil As CesProfile)

        Using CesProfileDetail As New FormProfileDetails
            Try

                Dim selIndex = GetSelectedIndex(dgv_Profile)

                SelectRow(dgv_Profile, dgv_Profile.Rows.Count - 1)

                CesProfileDetail.CtrlProfilDetail.CesProfile = cesprofil
                If CesProfileDetail.ShowDialog(Me) = DialogResult.Cancel Then
                    CesProfilesBindingSource.Remove(cesprofil)

                    CesFile.Save()
                    SelectRow(dgv_Profile, selIndex)
                End If

            Catch ex As Exception
                MsgBox("Eine Exeption wurde ausgelöst: Beim öffnen des Kopierten Profils." & vbCrLf & ex.Message)
            End Try
        End Using

    End Sub

    Private Sub CloseWindow()
        Me.Close()
    End Sub

#End Region

#Region "Events"
    ''' <summary>
    ''' With CesFile still Nothing, reading Profiles throws, the message below is shown and the grid
    ''' stays unbound.
    ''' </summary>
    Private Sub FormMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            CesProfilesBindingSource.DataSource = CesFile.Profiles


        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub tsb_NeuesProfil_Click(sender As Object, e As EventArgs) Handles tsb_NewProfil.Click
        Try
            NewOpenForm()
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst: Beim klicken auf neues Profil." & vbCrLf & ex.Message)
        End Try

    End Sub

    Private Sub ms_NeuesProfil_Click(sender As Object, e As EventArgs) Handles ms_NeuesProfil.Click
        tsb_NewProfil.PerformClick()
    End Sub

    Private Sub ms_Beenden_Click(sender As Object, e As EventArgs) Handles ms_Beenden.Click
        CloseWindow()
    End Sub

    Private Sub tsb_Schliessen_Click(sender As Object, e As EventArgs) Handles tsb_Close.Click
        CloseWindow()
    End Sub

    Private Sub tsb_ProfilDetails_Click(sender As Object, e As EventArgs) Handles tsb_ProfilDetails.Click
        Try
            ' Current is Nothing on an empty list, so the click does nothing without a message.
            Dim CesProfil = TryCast(CesProfilesBindingSource.Current, CesProfile)
            If CesProfil Is Nothing Then Return
            OpenForm(CesProfil)
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub tsb_Drucken_Click(sender As Object, e As EventArgs) Handles tsb_Print.Click
        Try
            PrintDocument.Print()
            MessageBox.Show("Die Profileliste wurde gedruckt.", "Drucken", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub tsb_ProfilLöschen_Click(sender As Object, e As EventArgs) Handles tsb_ProfilRemove.Click
        Try


            ' OrElse skips the question when nothing is selected. Button2 makes "No" the default
            ' answer.
            If CesProfilesBindingSource.Current Is Nothing OrElse MessageBox.Show("Soll das Profil wirklich gelöscht werden?", "Profil Löschen?",
                                                         MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Return
            End If


            Dim dbdel As Boolean = False
            Dim cesprofile = TryCast(CesProfilesBindingSource.Current, CesProfile)
            ' Server profiles skip the database question and are always removed from the list. For
            ' other products, answering No also removes only the profile.
            If cesprofile.ProductId <> Products.Server Then
                If MessageBox.Show("Soll die Datenbank auch gelöscht werden?", "Datenbank löschen?",
                                                             MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then


                    If cesprofile IsNot Nothing Then
                        ' Access databases are deleted directly; other types need master
                        ' credentials first. If the login is cancelled or the delete returns
                        ' False, dbdel stays False and the profile is kept.
                        If cesprofile.DBType = DatabaseType.MSAccess Then
                            dbdel = CesHelper.DeleteAnyDb(cesprofile)
                        Else
                            Using frm As New FormMasterLogin
                                If frm.ShowDialog(Me) = DialogResult.OK Then
                                    dbdel = CesHelper.DeleteDb(cesprofile, frm.DbUser, frm.DbPassword)
                                End If
                            End Using
                        End If

                        If dbdel = True Then
                            MessageBox.Show($"Die Datenbank ""{cesprofile.DBName}"" wurde erfolgreich gelöscht.", "Datenbank", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                Else
                    dbdel = True
                End If
            Else
                dbdel = True
            End If


            ' Only when dbdel is True does the profile leave the list and the file get saved, so a
            ' failed database delete never leaves a database without its profile.
            If dbdel = True Then
                CesProfilesBindingSource.Remove(CesProfilesBindingSource.Current)
                CesFile.Save()
            End If
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst: " & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub dgv_Profile_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles dgv_Profile.MouseDoubleClick
        tsb_ProfilDetails.PerformClick()
    End Sub

    ''' <summary>
    ''' Prints a snapshot of the grid at its on-screen size, placed at the page's top-left corner.
    ''' Rows scrolled out of view are not drawn, and HasMorePages is never set, so the output is a
    ''' single page.
    ''' </summary>
    Private Sub PrintDocument_PrintPage(sender As Object, e As Drawing.Printing.PrintPageEventArgs) Handles PrintDocument.PrintPage
        Dim bmp As New Bitmap(dgv_Profile.Width, dgv_Profile.Height)
        Try

            dgv_Profile.DrawToBitmap(bmp, New Rectangle(0, 0, dgv_Profile.Width, dgv_Profile.Height))

            e.Graphics.DrawImage(bmp, 0, 0)
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbCrLf & ex.Message)
        End Try
        ' Placed after the Try block so the bitmap is released even when drawing throws, because
        ' the Catch swallows the exception.
        bmp.Dispose()

    End Sub

    Private Sub ms_ProfilKopieren_Click(sender As Object, e As EventArgs) Handles ms_ProfilKopieren.Click
        Try
            ' DirectCast of Nothing yields Nothing, so an empty list returns here. A Current of
            ' another type throws InvalidCastException, which the Catch reports.
            Dim cesprofile = DirectCast(CesProfilesBindingSource.Current, CesProfile)
            If cesprofile Is Nothing Then Return
            ' The copy already belongs to the list before the dialog opens. OpenFormCopy removes
            ' it again on Cancel. Name is not copied, and the copy starts as no default, since a
            ' product keeps one default.
            Dim cesCopyed As CesProfile = CesFile.Profiles.AddNew()

            ' Every other setting is taken from the source profile, including credentials and
            ' paths.
            cesCopyed.ProductId = cesprofile.ProductId
            cesCopyed.DBType = cesprofile.DBType
            cesCopyed.DBName = cesprofile.DBName
            cesCopyed.DBUser = cesprofile.DBUser
            cesCopyed.DBPassword = cesprofile.DBPassword
            cesCopyed.DBServerName = cesprofile.DBServerName
            cesCopyed.DBPath = cesprofile.DBPath
            cesCopyed.ReportsPath = cesprofile.ReportsPath
            cesCopyed.BabPath = cesprofile.BabPath
            cesCopyed.IsDefault = False
            cesCopyed.CanCreateDB = cesprofile.CanCreateDB
            cesCopyed.TrustedConnection = cesprofile.TrustedConnection


            OpenFormCopy(cesCopyed)


        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub tsb_Hilfe_Click(sender As Object, e As EventArgs) Handles tsb_Help.Click
        MessageBox.Show("Wird noch implementiert.", "Hilfe", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub

    Private Sub tsb_PasswordChange_Click(sender As Object, e As EventArgs) Handles tsb_PasswordChange.Click
        ' This pair forwards the other way from the rest: the toolbar button triggers the menu
        ' item, which holds the logic.
        ms_PasswortChange.PerformClick()
    End Sub

    Private Sub ms_Drucken_Click(sender As Object, e As EventArgs) Handles ms_Drucken.Click
        Try
            PrintDocument.Print()
            MessageBox.Show("Die Profileliste wurde gedruckt.", "Drucken", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbCrLf & ex.Message)
        End Try

    End Sub

    Private Sub ms_PasswortChange_Click(sender As Object, e As EventArgs) Handles ms_PasswortChange.Click
        ' The dialog receives the current file object, not a copy made here.
        Dim frmpass As New FormPassword(Me.CesFile)
        Try
            frmpass.ShowDialog()
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbCrLf & ex.Message)
        End Try
        ' Disposed after the Try block, so it is released even when ShowDialog throws.
        frmpass.Dispose()

    End Sub

    Private Sub ms_PfadProfil_Click(sender As Object, e As EventArgs) Handles ms_PfadProfil.Click
        Dim FrmPath As New FormPathChange
        Try
            FrmPath.ShowDialog(Me)
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbCrLf & ex.Message)
        End Try
        FrmPath.Dispose()
    End Sub

    Private Sub ms_Aktualisieren_Click(sender As Object, e As EventArgs) Handles ms_Aktualisieren.Click
        Try
            ' The file is read anew from the path in the registry; the setter rebinds the grid.
            CesFile = New Ixtelix.Ces.Api.CesFile(Ixtelix.Ces.Api.CesFile.GetCesPathFromRegistry())
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The menu opens at the cursor's screen position. This handler does not select the row under
    ''' the cursor, so menu actions apply to the binding source's current row.
    ''' </summary>
    Private Sub dgv_Profile_MouseUp(sender As Object, e As MouseEventArgs) Handles dgv_Profile.MouseUp
        If e.Button = MouseButtons.Right Then
            cms_RightClick.Show(System.Windows.Forms.Cursor.Position)
        End If
    End Sub

    Private Sub tmi_ProfilDelete_Click(sender As Object, e As EventArgs) Handles tmi_ProfilDelete.Click
        tsb_ProfilRemove.PerformClick()
    End Sub

    Private Sub ms_ProfilLöschen_Click(sender As Object, e As EventArgs) Handles ms_ProfilLöschen.Click
        tsb_ProfilRemove.PerformClick()
    End Sub

    ''' <summary>
    ''' Goes through the menu item, which in turn clicks the toolbar button that runs NewOpenForm.
    ''' </summary>
    Private Sub tmi_newProfil_Click(sender As Object, e As EventArgs) Handles tmi_newProfil.Click
        ms_NeuesProfil.PerformClick()
    End Sub

    Private Sub tmi_ProfilProperty_Click(sender As Object, e As EventArgs) Handles tmi_ProfilProperty.Click
        tsb_ProfilDetails.PerformClick()
    End Sub

    Private Sub tmi_ProfilCopy_Click(sender As Object, e As EventArgs) Handles tmi_ProfilCopy.Click
        ' Goes through the menu item, whose handler builds the copy.
        ms_ProfilKopieren.PerformClick()
    End Sub

    Private Sub ms_ProfilDetails_Click(sender As Object, e As EventArgs) Handles ms_ProfilDetails.Click
        tsb_ProfilDetails.PerformClick()
    End Sub

#End Region
End Class
