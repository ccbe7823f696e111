' Stand-in for the SQL Anywhere tools dbinit and dblog (the engine is not to be had here). Called
' under either name, it does that tool's part on a database file of its own plain format: a text
' file that names its transaction log.
Module SqlAnywhere

    Private Const Header As String = "SQL Anywhere database (stand-in)"

    ''' <summary>
    ''' dbinit [-dba user,password] file.db: creates the database file and its log beside it.
    ''' dblog -t log.log file.db: points the database at that log, creating the log if missing.
    ''' </summary>
    Function Main(args As String()) As Integer
        Dim tool = Path.GetFileNameWithoutExtension(Environment.GetCommandLineArgs()(0)).ToLowerInvariant
        Dim dbFile = args.LastOrDefault
        Dim logFile As String
        If dbFile Is Nothing OrElse dbFile.StartsWith("-") Then Return Fail("Keine Datenbankdatei angegeben.")
        If tool = "dbinit" Then
            If File.Exists(dbFile) Then Return Fail($"Die Datenbank ""{dbFile}"" existiert bereits.")
            logFile = Path.ChangeExtension(dbFile, ".log")
        ElseIf tool = "dblog" Then
            Dim index = Array.IndexOf(args, "-t")
            If index < 0 OrElse index + 1 >= args.Length - 1 Then Return Fail("Aufruf: dblog -t log datei.db")
            If Not File.Exists(dbFile) OrElse Not File.ReadLines(dbFile).FirstOrDefault = Header Then Return Fail($"""{dbFile}"" ist keine Datenbank.")
            logFile = args(index + 1)
        Else
            Return Fail($"Unbekanntes Werkzeug {tool}.")
        End If
        File.WriteAllLines(dbFile, {Header, "log=" & logFile})
        If Not File.Exists(logFile) Then File.WriteAllText(logFile, "")
        Return 0
    End Function

    Private Function Fail(message As String) As Integer
        Console.Error.WriteLine(message)
        Return 1
    End Function

End Module
