' Stand-in for the outside library Ixtelix.Utilities (not to be had here): FormStateSaver keeps the
' position and size of the form it is given in the registry, HKCU\Software\IXTELIX\FormStates.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.Win32

Namespace PositionSaver

    Public Class FormStateSaver
        Inherits Component

        Private _formToSave As Form

        Public Property FormToSave As Form
            Get
                Return _formToSave
            End Get
            Set(value As Form)
                _formToSave = value
                If value Is Nothing Then Return
                AddHandler value.Load, AddressOf RestoreState
                AddHandler value.FormClosed, AddressOf SaveState
            End Set
        End Property

        Private ReadOnly Property KeyName As String
            Get
                Return "Software\IXTELIX\FormStates\" & _formToSave.Name
            End Get
        End Property

        Private Sub RestoreState(sender As Object, e As EventArgs)
            Using key = Registry.CurrentUser.OpenSubKey(KeyName)
                Dim bounds = key?.GetValue("Bounds")
                If bounds Is Nothing Then Return
                Dim rect As Rectangle = New RectangleConverter().ConvertFromInvariantString(bounds)
                ' A position off every screen (a screen removed since) is not restored.
                If Not Screen.AllScreens.Any(Function(s) s.WorkingArea.IntersectsWith(rect)) Then Return
                _formToSave.StartPosition = FormStartPosition.Manual
                _formToSave.Location = rect.Location
                If _formToSave.FormBorderStyle = FormBorderStyle.Sizable Then _formToSave.Size = rect.Size
            End Using
        End Sub

        Private Sub SaveState(sender As Object, e As FormClosedEventArgs)
            If _formToSave.WindowState <> FormWindowState.Normal Then Return
            Using key = Registry.CurrentUser.CreateSubKey(KeyName)
                key.SetValue("Bounds", New RectangleConverter().ConvertToInvariantString(_formToSave.Bounds))
            End Using
        End Sub

    End Class

End Namespace
