' Stand-in for the share tool FolderShare.exe (Windows network shares are not to be had here): it
' keeps its shares in a list of its own, writes the CES path to the registry, and answers with the
' exit codes that the program reads (HelperFunctions.CreateExitMsg).
Imports Microsoft.Win32

Module FolderShare

    Private ReadOnly ShareList As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "FolderShare", "shares.txt")

    ''' <summary>
    ''' -A:Create -N:name path -Grant:group -Desc:text, -A:Exists -N:name, -A:Delete -N:name,
    ''' -A:CesPath dir.
    ''' </summary>
    Function Main(args As String()) As Integer
        Dim name = Value(args, "-N:")
        Dim folder = args.FirstOrDefault(Function(a) Not a.StartsWith("-"))
        Dim shares = If(File.Exists(ShareList), File.ReadAllLines(ShareList).ToList, New List(Of String))
        Dim index = shares.FindIndex(Function(s) s.Split(vbTab)(0).Equals(name, StringComparison.OrdinalIgnoreCase))
        Select Case Value(args, "-A:")
            Case "Create"
                If String.IsNullOrWhiteSpace(name) OrElse folder Is Nothing Then Return 21
                If index >= 0 Then Return 22
                If Not Directory.Exists(folder) Then Return 11
                shares.Add(String.Join(vbTab, name, folder, Value(args, "-Grant:"), Value(args, "-Desc:")))
            Case "Exists"
                Return If(index >= 0, 0, 1)
            Case "Delete"
                If index < 0 Then Return 1
                shares.RemoveAt(index)
            Case "CesPath"
                If folder Is Nothing Then Return 21
                If Not Directory.Exists(folder) Then Return 11
                Using key = Registry.LocalMachine.CreateSubKey("Software\IXTELIX\CES")
                    key.SetValue("CesPath", Path.Combine(folder, "atusces.txt"))
                End Using
                Return 0
            Case Else
                Return -2
        End Select
        Directory.CreateDirectory(Path.GetDirectoryName(ShareList))
        File.WriteAllLines(ShareList, shares)
        Return 0
    End Function

    Private Function Value(args As String(), prefix As String) As String
        Return args.Where(Function(a) a.StartsWith(prefix, StringComparison.OrdinalIgnoreCase)).Select(Function(a) a.Substring(prefix.Length)).FirstOrDefault
    End Function

End Module
