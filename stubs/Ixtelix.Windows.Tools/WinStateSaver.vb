' Stand-in for the outside WPF library Ixtelix.Windows.Tools (not to be had here).
' Stores a window's size, position and state under HKCU\Software\IXTELIX\WindowStates\<window type name>.
Imports System.Globalization
Imports System.Windows
Imports Microsoft.Win32

Public Class WinStateSaver
    Private Const BaseKey As String = "Software\IXTELIX\WindowStates\"

    Public Shared ReadOnly Property Current As New WinStateSaver

    Public Sub GetWindowSizeAndPosition(window As Window)
        If window Is Nothing Then Return
        Try
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(BaseKey & window.GetType().Name)
                If key Is Nothing Then Return
                window.WindowStartupLocation = WindowStartupLocation.Manual
                window.Left = ReadValue(key, "Left", window.Left)
                window.Top = ReadValue(key, "Top", window.Top)
                window.Width = ReadValue(key, "Width", window.Width)
                window.Height = ReadValue(key, "Height", window.Height)
                If CStr(key.GetValue("WindowState", "Normal")) = "Maximized" Then
                    window.WindowState = WindowState.Maximized
                Else
                    window.WindowState = WindowState.Normal
                End If
            End Using
        Catch
            ' A missing or unreadable entry leaves the window as it is.
        End Try
    End Sub

    Public Sub SetWindowSizeAndPosition(window As Window)
        If window Is Nothing Then Return
        Dim bounds As Rect
        If window.WindowState = WindowState.Normal OrElse window.RestoreBounds.IsEmpty Then
            bounds = New Rect(window.Left, window.Top, window.ActualWidth, window.ActualHeight)
        Else
            bounds = window.RestoreBounds
        End If
        If Not (bounds.Width > 0 AndAlso bounds.Height > 0) Then Return
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(BaseKey & window.GetType().Name)
            key.SetValue("Left", bounds.Left.ToString(CultureInfo.InvariantCulture))
            key.SetValue("Top", bounds.Top.ToString(CultureInfo.InvariantCulture))
            key.SetValue("Width", bounds.Width.ToString(CultureInfo.InvariantCulture))
            key.SetValue("Height", bounds.Height.ToString(CultureInfo.InvariantCulture))
            key.SetValue("WindowState", If(window.WindowState = WindowState.Maximized, "Maximized", "Normal"))
        End Using
    End Sub

    Private Shared Function ReadValue(key As RegistryKey, name As String, defaultValue As Double) As Double
        Dim result As Double
        If Double.TryParse(CStr(key.GetValue(name, "")), NumberStyles.Float, CultureInfo.InvariantCulture, result) AndAlso
            Not Double.IsNaN(result) AndAlso Not Double.IsInfinity(result) Then
            Return result
        End If
        Return defaultValue
    End Function
End Class
