Imports System.Data.Odbc
Imports System.Windows.Forms

''' <summary>
''' Creates and deletes the databases of profiles: Anywhere databases through the engine's tools
''' (dbinit, dblog), Access files directly, server databases through an admin login.
''' </summary>
Public Module CesHelper

    Public Sub SetWaitCursor()
        Cursor.Current = Cursors.WaitCursor
    End Sub

    Public Sub RemoveWaitCursor()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Points an existing Anywhere database at a log file beside it, for a database that was
    ''' copied or moved without its log.
    ''' </summary>
    Public Sub FixAnyLogfile(profile As CesProfile)
        Dim dbFile = profile.GetAnyDBFullPath()
        If Not File.Exists(dbFile) Then Return
        RunTool("dblog.exe", $"-t ""{Path.ChangeExtension(dbFile, ".log")}"" ""{dbFile}""")
    End Sub

    Public Function CreateAnyDb(profile As CesProfile) As Boolean
        Directory.CreateDirectory(profile.DBPath)
        Return RunTool("dbinit.exe", $"-dba dba,sql ""{profile.GetAnyDBFullPath()}""")
    End Function

    ''' <summary>
    ''' Deletes the database file of an Anywhere or Access profile, with an Anywhere log beside it.
    ''' </summary>
    Public Function DeleteAnyDb(profile As CesProfile) As Boolean
        Try
            Dim dbFile = profile.GetAnyDBFullPath()
            File.Delete(dbFile)
            If profile.DBType = DatabaseType.Anywhere Then File.Delete(Path.ChangeExtension(dbFile, ".log"))
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Datenbank löschen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Creates the profile's server database through an admin login. Empty file names leave the
    ''' database and log files to the server.
    ''' </summary>
    Public Function CreateDb(profile As CesProfile, user As String, password As String, dataFile As String, logFile As String) As Boolean
        Dim sql = "CREATE DATABASE " & QuoteName(profile.DBName)
        If Not String.IsNullOrWhiteSpace(dataFile) Then
            sql &= $" ON (NAME = {QuoteName(profile.DBName & "_Data")}, FILENAME = {QuoteText(dataFile)})"
            If Not String.IsNullOrWhiteSpace(logFile) Then sql &= $" LOG ON (NAME = {QuoteName(profile.DBName & "_Log")}, FILENAME = {QuoteText(logFile)})"
        End If
        Return RunAsAdmin(profile, user, password, sql, "Datenbank erstellen")
    End Function

    Public Function DeleteDb(profile As CesProfile, user As String, password As String) As Boolean
        Return RunAsAdmin(profile, user, password, "DROP DATABASE " & QuoteName(profile.DBName), "Datenbank löschen")
    End Function

    ''' <summary>
    ''' CREATE and DROP DATABASE take no parameters, so names and file names are quoted.
    ''' </summary>
    Private Function QuoteName(name As String) As String
        Return """" & name.Replace("""", """""") & """"
    End Function

    Private Function QuoteText(text As String) As String
        Return "'" & text.Replace("'", "''") & "'"
    End Function

    Private Function RunAsAdmin(profile As CesProfile, user As String, password As String, sql As String, title As String) As Boolean
        Try
            SetWaitCursor()
            Using connection As New OdbcConnection(profile.GetServerConnectionString(user, password))
                connection.Open()
                Using command As New OdbcCommand(sql, connection)
                    command.ExecuteNonQuery()
                End Using
            End Using
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            RemoveWaitCursor()
        End Try
    End Function

    ''' <summary>
    ''' Runs a tool of the Anywhere engine found on the PATH; True when it exits with 0.
    ''' </summary>
    Private Function RunTool(tool As String, arguments As String) As Boolean
        Try
            Dim info As New ProcessStartInfo(tool, arguments) With {.UseShellExecute = False, .CreateNoWindow = True, .RedirectStandardError = True}
            Using process = Diagnostics.Process.Start(info)
                Dim errors = process.StandardError.ReadToEnd()
                process.WaitForExit()
                If process.ExitCode = 0 Then Return True
                MessageBox.Show(errors, tool, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, tool, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return False
    End Function

End Module
