' Stand-in for the outside WPF library Ixtelix.Windows.Tools (not to be had here).
' Restores/stores each column's Width and DisplayIndex under HKCU\Software\IXTELIX\GridStates\<grid Name>.
Imports System.Globalization
Imports System.Windows
Imports System.Windows.Controls
Imports Microsoft.Win32

Public Class DataGridWithColStateSaver
    Inherits DataGrid

    Private Const BaseKey As String = "Software\IXTELIX\GridStates\"
    Private _ownerWindow As Window

    Public Sub New()
        AddHandler Loaded, AddressOf OnGridLoaded
        AddHandler Unloaded, Sub(s, e) SaveColumns()
    End Sub

    Private Sub OnGridLoaded(sender As Object, e As RoutedEventArgs)
        RestoreColumns()
        If _ownerWindow Is Nothing Then
            _ownerWindow = Window.GetWindow(Me)
            If _ownerWindow IsNot Nothing Then AddHandler _ownerWindow.Closing, Sub(s, args) SaveColumns()
        End If
    End Sub

    Private Sub RestoreColumns()
        If String.IsNullOrEmpty(Name) Then Return
        Try
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(BaseKey & Name)
                If key Is Nothing Then Return
                Dim order As New List(Of KeyValuePair(Of Integer, DataGridColumn))
                For i As Integer = 0 To Columns.Count - 1
                    Dim width As Double
                    If Double.TryParse(CStr(key.GetValue(i & ".Width", "")), NumberStyles.Float, CultureInfo.InvariantCulture, width) AndAlso width > 0 Then
                        Columns(i).Width = New DataGridLength(width)
                    End If
                    Dim index As Integer
                    If Integer.TryParse(CStr(key.GetValue(i & ".DisplayIndex", "")), index) AndAlso index >= 0 AndAlso index < Columns.Count Then
                        order.Add(New KeyValuePair(Of Integer, DataGridColumn)(index, Columns(i)))
                    End If
                Next
                ' Setting the indexes in ascending order gives every column its stored place.
                For Each entry In order.OrderBy(Function(p) p.Key)
                    entry.Value.DisplayIndex = entry.Key
                Next
            End Using
        Catch
            ' Unreadable entries leave the columns as they are.
        End Try
    End Sub

    Private Sub SaveColumns()
        If String.IsNullOrEmpty(Name) OrElse Columns.Count = 0 Then Return
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(BaseKey & Name)
            For i As Integer = 0 To Columns.Count - 1
                If Columns(i).ActualWidth > 0 Then
                    key.SetValue(i & ".Width", Columns(i).ActualWidth.ToString(CultureInfo.InvariantCulture))
                End If
                key.SetValue(i & ".DisplayIndex", Columns(i).DisplayIndex.ToString(CultureInfo.InvariantCulture))
            Next
        End Using
    End Sub
End Class
