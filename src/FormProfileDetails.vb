' Hosts a profile-detail control in an edit window that saves, discards or tests a CesProfile.
' Assigning CesProfile hands the profile to the control and opens an edit session. Saving
' validates through the control, ends the edit, writes the owning CesFile and accepts the changes
' on its Profiles. Closing, whether from the toolbar or the window itself, goes through TrySave.
' TrySave asks about pending changes and then saves, rolls back with CancelEdit and RejectChanges,
' or keeps the window open. Testing first requires that no changes remain unsaved.
Imports System.ComponentModel
Imports Ixtelix.Ces.Api
Imports Ixtelix.Core

Public Class FormProfileDetails
    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        Icon = My.Resources.Ces
    End Sub

    <Browsable(False)>
    <Bindable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property CesProfile As CesProfile
        Get
            Return Me.CtrlProfilDetail.CesProfile
        End Get
        Set
            Me.CtrlProfilDetail.CesProfile = Value
            ' BeginEdit runs only for a non-Nothing profile, so the later EndEdit or CancelEdit
            ' calls have an open edit session to close.
            If Value IsNot Nothing Then
                Me.CtrlProfilDetail.CesProfile.BeginEdit()
            End If
        End Set
    End Property

    Private Sub tsb_Speichern_Click(sender As Object, e As EventArgs) Handles tsb_Speichern.Click
        Try
            ' Invalid input stops here, before the edit is ended or anything is written.
            If Me.CtrlProfilDetail.ValidateData = False Then Return

            CesProfile.EndEdit()

            CesProfile.CesFile.Save()
            ' AcceptChanges runs only after Save returned without throwing, so a failed write
            ' leaves the changes pending.
            CesProfile.CesFile.Profiles.AcceptChanges()

            MessageBox.Show("Das Profil wurde gespeichert.", My.Resources.QustionSaveDataTitle,
                            MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:Speichern." & vbNewLine & ex.Message)
        End Try
    End Sub

    Private Sub tsb_Schliessen_Click(sender As Object, e As EventArgs) Handles tsb_Schliessen.Click
        Try
            ' Me.Close raises FormClosing, which calls TrySave a second time.
            If TrySave(True) Then Me.Close()
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:Schliessen:" & vbNewLine & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the window may close: after discarding, after a valid save, or when
    ''' nothing changed. It returns False on Cancel or invalid data.
    ''' </summary>
    Private Function TrySave(withCancelButton As Boolean) As Boolean
        If Me.CesProfile.HasChanges Then
            Dim msgBtn As MessageBoxButtons

            Dim msgDefault As MessageBoxDefaultButton

            If withCancelButton Then
                msgBtn = MessageBoxButtons.YesNoCancel
                ' Button3 is Cancel in YesNoCancel, so pressing Enter keeps the form open.
                msgDefault = MessageBoxDefaultButton.Button3
            Else
                msgBtn = MessageBoxButtons.YesNo
                msgDefault = MessageBoxDefaultButton.Button1
            End If


            Select Case MessageBox.Show(My.Resources.QuestionSaveData, My.Resources.QustionSaveDataTitle,
                                        msgBtn, MessageBoxIcon.Question, msgDefault)
                Case DialogResult.No
                    CesProfile.CancelEdit()
                    CesProfile.CesFile.Profiles.RejectChanges()

                    DialogResult = DialogResult.Cancel
                    Return True

                Case DialogResult.Yes
                    If Me.CtrlProfilDetail.ValidateData Then
                        CesProfile.EndEdit()
                        Me.CesProfile.CesFile.Save()
                        CesProfile.CesFile.Profiles.AcceptChanges()
                        DialogResult = DialogResult.OK
                        Return True
                    Else
                        DialogResult = DialogResult.Cancel
                        Return False
                    End If
                Case Else
                    ' Cancel, or closing the message box, lands here and keeps the edit session
                    ' and the pending changes.
                    Return False
            End Select
        End If
        DialogResult = DialogResult.OK
        Return True
    End Function

    ''' <summary>
    ''' Closing is cancelled whenever TrySave returns False, such as on Cancel or invalid data, or
    ''' when saving fails.
    ''' </summary>
    Private Sub FormProfilDetail_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If TrySave(True) Then
                e.Cancel = False
            Else
                e.Cancel = True
            End If
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:Form Schliessen:" & vbNewLine & ex.Message)
            ' A failure inside TrySave, such as a throwing Save, keeps the window open instead of
            ' losing the edits.
            e.Cancel = True
        End Try
    End Sub

    Private Sub tsb_ProfilTesten_Click(sender As Object, e As EventArgs) Handles tsb_ProfilTesten.Click
        Try
            If Me.CesProfile.HasChanges Then
                ' PerformClick runs the save handler, which catches its own exceptions. The second
                ' HasChanges check therefore detects a save that failed or was refused.
                tsb_Speichern.PerformClick()
            End If
            If Me.CesProfile.HasChanges Then Return

            Dim form As New FormTestProfil With {
                .CesProfile = Me.CtrlProfilDetail.CesProfile
            }
            ' Show(Me) opens the test window modeless and owned by this form, sharing the same
            ' profile object.
            form.Show(Me)

        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbNewLine & ex.Message)
        End Try
    End Sub


End Class
