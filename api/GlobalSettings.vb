Public Module GlobalSettings

    ''' <summary>
    ''' True when the program was started with the admin switch (-admin or /admin).
    ''' </summary>
    Public Property IsAdmin As Boolean

    Public Sub Initialize(args As String())
        IsAdmin = args.Any(Function(a) a.TrimStart("-"c, "/"c).Equals("admin", StringComparison.OrdinalIgnoreCase))
    End Sub

End Module
