''' <summary>
''' Answers the modal dialogs (message boxes and forms) that open while a test's action runs, one
''' answer per dialog in the given order, so that no test waits on a dialog.
''' </summary>
Friend Module Dialogs

    ''' <summary>
    ''' A new empty folder for the files of one test.
    ''' </summary>
    Public Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath, "ces-tests", Guid.NewGuid.ToString("N"))).FullName
    End Function

    Public Function Answer(result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    Public Function Find(Of T As Control)(owner As Control, name As String) As T
        Return owner.Controls.Find(name, True).Single
    End Function

    Public Sub Click(owner As Control, name As String)
        Dim button = owner.Controls.Find(name, True).FirstOrDefault
        If button IsNot Nothing Then
            CType(button, Button).PerformClick()
        Else
            AllControls(owner).OfType(Of ToolStrip).SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)).Single(Function(i) i.Name = name).PerformClick()
        End If
    End Sub

    Private Function AllControls(owner As Control) As IEnumerable(Of Control)
        Return owner.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>
    ''' Shows a form and lets it handle its Shown event, where FormTestProfil runs its test.
    ''' </summary>
    Public Sub ShowAndWait(form As Form)
        form.Show()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs action and answers the dialogs it opens; returns the titles of the dialogs answered.
    ''' </summary>
    Public Function Run(action As Action, ParamArray answers As Action(Of Form)()) As List(Of String)
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim answered As New List(Of String)
        Dim handled As New HashSet(Of Form)
        Dim unexpected As New List(Of String)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    Dim dialog = System.Windows.Forms.Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not handled.Contains(f))
                    If dialog Is Nothing Then Return
                    handled.Add(dialog)
                    answered.Add(dialog.Text)
                    If pending.Count > 0 Then
                        ' Answered from the message queue, not inside the tick: Mono does not tick a
                        ' timer again while its handler runs, so a dialog opened by the answer would wait.
                        ' A dialog still open after its answer counts as a new one.
                        Dim answerDialog = pending.Dequeue()
                        dialog.BeginInvoke(Sub()
                                               answerDialog(dialog)
                                               handled.Remove(dialog)
                                           End Sub)
                    Else
                        unexpected.Add(dialog.Text)
                        dialog.DialogResult = DialogResult.Cancel
                    End If
                End Sub
            timer.Start()
            action()
        End Using
        Assert.Empty(unexpected)
        Assert.Empty(pending)
        Return answered
    End Function

End Module
