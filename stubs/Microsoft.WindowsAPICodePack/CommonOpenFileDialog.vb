' Stand-in for the Windows API Code Pack's folder dialog (no package of it is served here): the
' members that the program calls, handing on to WinForms' FolderBrowserDialog.
Imports System.Windows.Forms

Namespace Dialogs

    Public Enum CommonFileDialogResult
        None = 0
        Ok = 1
        Cancel = 2
    End Enum

    Public Class CommonOpenFileDialog
        Implements IDisposable

        Public Property Title As String
        Public Property InitialDirectory As String
        Public Property IsFolderPicker As Boolean
        Public Property EnsureFileExists As Boolean
        Public Property EnsurePathExists As Boolean
        Public Property FileName As String

        Public Function ShowDialog(Optional ownerWindowHandle As IntPtr = Nothing) As CommonFileDialogResult
            Using dialog As New FolderBrowserDialog With {.Description = Title, .SelectedPath = InitialDirectory}
                If dialog.ShowDialog(Control.FromHandle(ownerWindowHandle)) <> DialogResult.OK Then Return CommonFileDialogResult.Cancel
                FileName = dialog.SelectedPath
                Return CommonFileDialogResult.Ok
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace
