' Keeps the main window's size and position across runs through WinStateSaver, and turns a
' double-click on the profiles grid into setting the selected profile as default.
Imports System.ComponentModel
Imports System.Windows.Controls
Imports Ixtelix.Windows.Tools

Class MainWindow

    Private Sub MainWindow_Initialized(sender As Object, e As EventArgs) Handles Me.Initialized
        WinStateSaver.Current.GetWindowSizeAndPosition(Me)
    End Sub

    Private Sub MainWindow_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        WinStateSaver.Current.SetWindowSizeAndPosition(Me)
    End Sub

    Private Sub DgProfiles_MouseDoubleClick(sender As Object, e As System.Windows.Input.MouseButtonEventArgs) Handles DgProfiles.MouseDoubleClick

        Dim dg As DataGrid = DgProfiles
        Dim col As DataGridColumn = dg.CurrentColumn
        ' Only a double-click with no current column or on the IsDefault column counts; other
        ' columns are ignored.
        If col Is Nothing OrElse col.SortMemberPath.Equals("IsDefault") Then
            ' TryCast yields Nothing when the DataContext is another type, so the ?. call is
            ' skipped.
            Dim vm As MainWindowViewModel = TryCast(DataContext, MainWindowViewModel)
            vm?.SetSelectedAsDefault()
        End If

    End Sub

End Class
