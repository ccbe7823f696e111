' Stand-in for the outside library Ixtelix.Core (not to be had here): the file-name check that the
' customer form calls before a customer number becomes a folder name.
Public Module FileExtensions

    ''' <summary>
    ''' False for a blank name or one holding a character that Windows does not allow in a file name.
    ''' </summary>
    Public Function IsValidFileName(fileName As String) As Boolean
        If String.IsNullOrWhiteSpace(fileName) Then Return False
        Return Not fileName.Any(Function(c) AscW(c) < 32 OrElse "\/:*?""<>|".Contains(c))
    End Function

End Module
