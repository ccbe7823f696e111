' Keeps per-user settings under the HKCU key Software\IXTELIX\CES: the customer folder and a last
' selected path for each product. It also wraps an external FolderShare.exe. The customer folder
' goes from CheckCustomerFilePath through GetCustomerFile to ChangeCustomerFilePath and
' SetCustomerFile. The registry stores only the folder, and Customers.xml is appended when it is
' read back. Each share method escapes its arguments, starts the tool elevated and blocks until it
' exits. A nonzero exit code becomes a warning box, through CreateExitMsg, and a False result.
Imports Ixtelix.Ces.Api
Imports Microsoft.WindowsAPICodePack.Dialogs
Imports Microsoft.Win32
Imports System.IO
Imports System.Text.RegularExpressions

Module HelperFunctions

    ''' <summary>
    ''' Returns True when a usable customer folder is already stored. Otherwise it opens the picker
    ''' and returns whether a folder was chosen, so False means the user cancelled.
    ''' </summary>
    Friend Function CheckCustomerFilePath() As Boolean
        Dim customerFile = HelperFunctions.GetCustomerFile()

        ' GetCustomerFile already returns empty when the stored folder is missing, so an empty
        ' result covers both "never set" and "folder gone".
        If String.IsNullOrWhiteSpace(customerFile) OrElse Not Directory.Exists(Path.GetDirectoryName(customerFile)) Then
            If String.IsNullOrWhiteSpace(customerFile) Then
                Return ChangeCustomerFilePath(Nothing)
            Else
                ' Opens the picker at the folder of the known customer file.
                Return ChangeCustomerFilePath(Path.GetDirectoryName(customerFile))
            End If
        End If


        Return True
    End Function


    ''' <summary>
    ''' initDir is only a starting point for the picker. A blank or missing folder falls back to My
    ''' Documents.
    ''' </summary>
    Friend Function ChangeCustomerFilePath(ByVal initDir As String) As Boolean
        Using dialog As New CommonOpenFileDialog()
            ' With IsFolderPicker set, FileName holds the chosen folder. It is stored unchanged,
            ' and GetCustomerFile adds the file name later.
            dialog.IsFolderPicker = True
            dialog.Title = "Ordner mit der Kunden-XML-Datei und Profildaten auswählen"

            If String.IsNullOrWhiteSpace(initDir) OrElse Not Directory.Exists(initDir) Then
                dialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            Else
                dialog.InitialDirectory = initDir
            End If

            ' Cancelling leaves the registry value untouched.
            If dialog.ShowDialog() = CommonFileDialogResult.Ok Then
                SetCustomerFile(dialog.FileName)
                Return True
            End If

            Return False
        End Using

    End Function

    ''' <summary>
    ''' Returns the path of Customers.xml inside the stored folder. It returns empty when the key,
    ''' the value or the folder is missing. Only the folder's existence is checked, not the file's.
    ''' </summary>
    Friend Function GetCustomerFile() As String
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\IXTELIX\CES")
            If key Is Nothing Then Return String.Empty

            Const valueName As String = "CustomerFolder"
            Dim value = key.GetValue(valueName, String.Empty)

            If value Is Nothing OrElse Not Directory.Exists(CStr(value)) Then Return String.Empty

            ' Example: a stored value of C:\Data\Kunden gives C:\Data\Kunden\Customers.xml.
            Return Path.Combine(CStr(value), "Customers.xml")
        End Using
    End Function

    ''' <summary>
    ''' CreateSubKey opens the key or creates it, so the first write also works on a machine without
    ''' the key. The value passed in from ChangeCustomerFilePath is a folder.
    ''' </summary>
    Friend Sub SetCustomerFile(ByVal customerFile As String)
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\IXTELIX\CES")

            If key Is Nothing Then Exit Sub

            Const valueName As String = "CustomerFolder"

            key.SetValue(valueName, customerFile, RegistryValueKind.String)
        End Using
    End Sub

    ''' <summary>
    ''' The value name is LastSelectedPath followed by the product's enum name, or LastSelectedPath
    ''' alone for Products.None. A blank or missing value falls back to GetDefaultPath. A stored
    ''' path is returned without checking that it exists.
    ''' </summary>
    Friend Function GetLastSelectedPath(ByVal product As Products, ByVal productPartner As ProductPartner) As String
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\IXTELIX\CES")
            If key Is Nothing Then Return String.Empty

            Dim valueName As String = "LastSelectedPath"
            If Not product = Products.None Then
                valueName &= product.ToString
            End If

            Dim value = key.GetValue(valueName, String.Empty)

            ' A missing value comes back as the String.Empty default, so it takes the default-path
            ' branch too.
            If String.IsNullOrWhiteSpace(CStr(value)) Then
                Return GetDefaultPath(product, productPartner)
            End If

            Return CStr(value)
        End Using
    End Function

    ''' <summary>
    ''' Builds the value name the same way as GetLastSelectedPath, so a path written here is read
    ''' back for the same product.
    ''' </summary>
    Friend Sub SetLastSelectedPath(ByVal product As Products, ByVal path As String)
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\IXTELIX\CES")
            If key Is Nothing Then Exit Sub

            Dim valueName As String = "LastSelectedPath"
            If Not product = Products.None Then
                valueName &= product.ToString
            End If

            key.SetValue(valueName, path, RegistryValueKind.String)
        End Using
    End Sub

    ''' <summary>
    ''' With CommonApplicationData at C:\ProgramData, ProductPartner.Sage gives
    ''' C:\ProgramData\Sage\Data\&lt;product&gt; and every other partner gives
    ''' C:\ProgramData\Ixtelix\&lt;product&gt;. Products.None yields a folder named "None".
    ''' </summary>
    Private Function GetDefaultPath(ByVal product As Products, ByVal productPartner As ProductPartner) As String
        Dim dataPath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        If productPartner = ProductPartner.Sage Then
            Return Path.Combine(dataPath, "Sage", "Data", product.ToString)
        End If

        Return Path.Combine(dataPath, "Ixtelix", product.ToString)
    End Function

    ''' <summary>
    ''' Asks only when the path is non-blank and missing. If the user declines, nothing is created
    ''' and nothing is reported, so callers must check again. Errors from CreateDirectory are not
    ''' caught.
    ''' </summary>
    Friend Sub TryCreateDirectory(ByVal directoryPath As String)
        If Not String.IsNullOrWhiteSpace(directoryPath) AndAlso Not Directory.Exists(directoryPath) Then
            If MessageBox.Show($"Das Verzeichnis ""{directoryPath}"" existiert nicht, soll es erstellt werden?", "Verzeichnis erstellen?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Directory.CreateDirectory(directoryPath)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks the tool to create a share with the name, folder, grant and description. A null
    ''' description is sent as an empty quoted value. Returns True only on exit code 0.
    ''' </summary>
    Public Function ShareFolder(ByVal shareName As String, ByVal folderPath As String, ByVal grant As String, ByVal desc As String) As Boolean
        If String.IsNullOrWhiteSpace(shareName) Then Throw New ArgumentNullException(NameOf(shareName))
        If String.IsNullOrWhiteSpace(folderPath) Then Throw New ArgumentNullException(NameOf(folderPath))
        If String.IsNullOrWhiteSpace(grant) Then Throw New ArgumentNullException(NameOf(grant))

        ' The tool is expected in the same folder as the running executable.
        Dim shareToolName As String = Path.GetDirectoryName(Diagnostics.Process.GetCurrentProcess.MainModule.FileName)
        shareToolName = Path.Combine(shareToolName, "FolderShare.exe")

        Dim processStartInfo As New Diagnostics.ProcessStartInfo
        With processStartInfo
            ' UseShellExecute must be True for the "runas" verb to take effect, and that verb asks
            ' for elevation. Exceptions from Process.Start, for example when elevation is refused,
            ' are not caught here.
            .UseShellExecute = True
            .FileName = shareToolName
            .Arguments = $"-A:Create -N:""{EscapeArgument(shareName)}"" ""{EscapeArgument(folderPath)}"" -Grant:""{EscapeArgument(grant)}"" -Desc:""{EscapeArgument(desc)}"""
            .WindowStyle = Diagnostics.ProcessWindowStyle.Normal
            .Verb = "runas"
        End With

        Dim startProcess = Diagnostics.Process.Start(processStartInfo)

        ' Blocks the calling thread until the tool ends, since ExitCode can be read only after
        ' exit.
        startProcess.WaitForExit()

        Dim exitCode As Integer = startProcess.ExitCode
        startProcess.Dispose()

        If exitCode = 0 Then Return True
        MessageBox.Show(CreateExitMsg(exitCode), "Fehler beim erstellen der Freigabe", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Return False
    End Function

    ''' <summary>
    ''' Exit code 0 means the share exists, and 1 returns False without a message. Any other code
    ''' shows a warning and also returns False, so False alone doesn't tell "absent" from "failed".
    ''' </summary>
    Public Function ExistsShare(ByVal shareName As String) As Boolean
        If String.IsNullOrWhiteSpace(shareName) Then Throw New ArgumentNullException(NameOf(shareName))

        Dim shareToolName As String = Path.GetDirectoryName(Diagnostics.Process.GetCurrentProcess.MainModule.FileName)
        shareToolName = Path.Combine(shareToolName, "FolderShare.exe")

        Dim processStartInfo As New Diagnostics.ProcessStartInfo
        With processStartInfo
            .UseShellExecute = True
            .FileName = shareToolName
            .Arguments = $"-A:Exists -N:""{EscapeArgument(shareName)}"""
            .WindowStyle = Diagnostics.ProcessWindowStyle.Normal
            .Verb = "runas"
        End With

        Dim startProcess = Diagnostics.Process.Start(processStartInfo)

        startProcess.WaitForExit()

        Dim exitCode As Integer = startProcess.ExitCode
        startProcess.Dispose()

        If exitCode = 0 Then Return True
        If exitCode = 1 Then Return False

        MessageBox.Show(CreateExitMsg(exitCode), "Fehler beim suchen der Freigabe", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Return False
    End Function

    ''' <summary>
    ''' Asks the tool to delete the named share and treats only exit code 0 as success.
    ''' </summary>
    Public Function DeleteShare(ByVal shareName As String) As Boolean
        If String.IsNullOrWhiteSpace(shareName) Then Throw New ArgumentNullException(NameOf(shareName))

        Dim shareToolName As String = Path.GetDirectoryName(Diagnostics.Process.GetCurrentProcess.MainModule.FileName)
        shareToolName = Path.Combine(shareToolName, "FolderShare.exe")

        Dim processStartInfo As New Diagnostics.ProcessStartInfo
        With processStartInfo
            .UseShellExecute = True
            .FileName = shareToolName
            .Arguments = $"-A:Delete -N:""{EscapeArgument(shareName)}"""
            .WindowStyle = Diagnostics.ProcessWindowStyle.Normal
            .Verb = "runas"
        End With

        Dim startProcess = Diagnostics.Process.Start(processStartInfo)

        startProcess.WaitForExit()

        Dim exitCode As Integer = startProcess.ExitCode
        startProcess.Dispose()

        If exitCode = 0 Then Return True

        MessageBox.Show(CreateExitMsg(exitCode), "Fehler beim löschen der Freigabe", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Return False
    End Function

    ''' <summary>
    ''' Hands the new path to the tool with the CesPath action. Only exit code 0 counts as success.
    ''' </summary>
    Public Function ChangeCesPath(ByVal newPath As String) As Boolean
        If String.IsNullOrWhiteSpace(newPath) Then Throw New ArgumentNullException(NameOf(newPath))

        Dim shareToolName As String = Path.GetDirectoryName(Diagnostics.Process.GetCurrentProcess.MainModule.FileName)
        shareToolName = Path.Combine(shareToolName, "FolderShare.exe")

        Dim processStartInfo As New Diagnostics.ProcessStartInfo
        With processStartInfo
            .UseShellExecute = True
            .FileName = shareToolName
            .Arguments = $"-A:CesPath ""{EscapeArgument(newPath)}"""
            .WindowStyle = Diagnostics.ProcessWindowStyle.Normal
            .Verb = "runas"
        End With

        Dim startProcess = Diagnostics.Process.Start(processStartInfo)

        startProcess.WaitForExit()

        Dim exitCode As Integer = startProcess.ExitCode
        startProcess.Dispose()

        If exitCode = 0 Then Return True

        MessageBox.Show(CreateExitMsg(exitCode), "Fehler beim ändern des CES-Pfades", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Return False
    End Function

    ''' <summary>
    ''' Prepares a value for placement between double quotes under the usual Windows command-line
    ''' quoting rules. Nothing becomes empty.
    ''' </summary>
    Private Function EscapeArgument(ByVal value As String) As String
        If value Is Nothing Then Return String.Empty
        ' Doubles each run of backslashes before a quote and escapes the quote. For example, a"b
        ' becomes a\"b, and x\"y becomes x\\\"y.
        Dim escaped As String = Regex.Replace(value, "(\\*)""", "$1$1\""")
        ' Doubles trailing backslashes so the caller's closing quote stays a delimiter. For
        ' example, C:\Share\ becomes C:\Share\\.
        Return Regex.Replace(escaped, "(\\+)$", "$1$1")
    End Function

    ''' <summary>
    ''' Turns the tool's exit codes into German messages. Codes not listed, such as 3, get the
    ''' generic exception text. Several texts speak of creating a share even when ExistsShare or
    ''' DeleteShare shows them.
    ''' </summary>
    Private Function CreateExitMsg(ByVal exitCode As Integer) As String
        Select Case exitCode

            Case -2 : Return "Ungültiger Action Parameter."
            Case 0 : Return "Freigabe erfolgreich erstellt."
            Case 1 : Return "Freigabe ist nicht vorhanden."
            Case 2 : Return "Keine ausreichende Rechte um die Freigabe zu erstellen."
            Case 8 : Return "Es ist ein unbekannter Fehler beim erstellen der Freigabe aufgetreten."
            Case 9 : Return "Der Name ist ungültig und kan nicht zum erstellen der Freigabe verwendet werden."
            Case 10 : Return "Ungiltige Ebene."
            Case 11 : Return "Pfad konnte nicht gefunden werden."
            Case 21 : Return "Ungültiger Parameter."
            Case 22 : Return "Die Freigabe ist schon vorhanden."
            Case 23 : Return "Umgeleiteter Pfad."
            Case 24 : Return "Unbekanntes Gerät oder Verzeichnis."
            Case 25 : Return "Netzname nicht gefunden."
            Case 26 : Return "Sonstiges Problem aufgetreten."
            Case Else
                Return "Es ist eine Exception im FolderShare-Tool beim erstellen der Freigabe aufgetreten."
        End Select
    End Function
End Module
