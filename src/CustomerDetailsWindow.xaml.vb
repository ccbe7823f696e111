' Restores the window's saved size and position on initialization, then puts focus in the company
' name box; saves size and position again when closing.
Imports System.ComponentModel
Imports Ixtelix.Windows.Tools

Partial Public Class CustomerDetailsWindow

    Private Sub CustomerDetailsWindow_Initialized(sender As Object, e As EventArgs) Handles Me.Initialized

        WinStateSaver.Current.GetWindowSizeAndPosition(Me)

        txtCompanyName.Focus()

    End Sub

    Private Sub CustomerDetailsWindow_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

        WinStateSaver.Current.SetWindowSizeAndPosition(Me)

    End Sub

End Class
