''' <summary>
''' The profiles of one CES file.
''' </summary>
Public Class CesProfiles
    Inherits BindingList(Of CesProfile)

    Private ReadOnly _cesFile As CesFile

    Friend Sub New(cesFile As CesFile)
        _cesFile = cesFile
    End Sub

    ''' <summary>
    ''' Adds a new profile of this file; it stays new until AcceptChanges or a save.
    ''' </summary>
    Protected Overrides Function AddNewCore() As Object
        Dim profile As New CesProfile With {.CesFile = _cesFile, .IsNew = True}
        Add(profile)
        Return profile
    End Function

    Public Sub AcceptChanges()
        For Each profile In Me
            profile.AcceptChanges()
        Next
    End Sub

    ''' <summary>
    ''' Removes the new profiles whose changes were not accepted.
    ''' </summary>
    Public Sub RejectChanges()
        For Each profile In Me.Where(Function(p) p.IsNew).ToList
            Remove(profile)
        Next
    End Sub

End Class
