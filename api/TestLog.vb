Imports System.Drawing

''' <summary>
''' One result line of a profile test.
''' </summary>
Public Class TestLog
    Public Property Status As StatusType
    Public Property Text As String
    Public Property Message As String

    Public ReadOnly Property StatusImage As Image
        Get
            Return GetStatusImage(Status)
        End Get
    End Property

    Private Shared ReadOnly StatusImages As New Dictionary(Of StatusType, Image)

    ''' <summary>
    ''' A small square in the status colour: green for ok, red for error, grey for none.
    ''' </summary>
    Friend Shared Function GetStatusImage(status As StatusType) As Image
        If Not StatusImages.ContainsKey(status) Then
            Dim image As New Bitmap(16, 16)
            Using g = Graphics.FromImage(image)
                g.Clear({Color.Gray, Color.Green, Color.Red}(status))
            End Using
            StatusImages(status) = image
        End If
        Return StatusImages(status)
    End Function
End Class

Public Class TestLogs
    Inherits BindingList(Of TestLog)
End Class
