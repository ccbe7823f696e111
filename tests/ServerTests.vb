Imports System.Data.Odbc
Imports Ixtelix.Ces.Tests.ProfileTests

''' <summary>
''' The jobs that leave the program: the share tool, the database server (MariaDB standing in for
''' SQL Server, admin login sa), the Anywhere tools, the Topal server and the printer.
''' </summary>
Public Class ServerTests

    ''' <summary>
    ''' Equals the DBPassword that SavedProfile gives its profiles, so the same sa login serves both
    ''' the profile and the admin dialogs.
    ''' </summary>
    Private Const AdminPassword As String = "Ces-Admin1"

    ''' <summary>
    ''' Fills the admin login fields of the form it is handed and returns that form, so the call can
    ''' sit inside Click.
    ''' </summary>
    Private Shared Function AdminLogin(f As Form) As Form
        Find(Of TextBox)(f, "txtLogin").Text = "sa"
        Find(Of TextBox)(f, "txt_Passwort").Text = AdminPassword
        Return f
    End Function

    <Fact>
    Public Sub PasswordChangesOnlyWithTheRightCurrentPassword()
        Dim path = CesFileOf(SavedProfile())
        Dim form As New FormPassword(New CesFile(path))
        Run(AddressOf form.Show)
        Find(Of TextBox)(form, "txt_activePw").Text = "falsch"
        Find(Of TextBox)(form, "txt_Passwort").Text = "Neu"
        ' A wrong current password must give one "Falsches Passwort" message and leave the
        ' password on disk, read back through a new CesFile, as "Geheim".
        Assert.Equal({"Falsches Passwort"}, Run(Sub() Click(form, "cmd_Save"), Answer(DialogResult.OK)))
        Assert.Equal("Geheim", New CesFile(path).Password)

        ' The form stays open after the refusal, so the same form is retried and the new password
        ' typed before still stands.
        Find(Of TextBox)(form, "txt_activePw").Text = "Geheim"
        Assert.Equal({"Speichern"}, Run(Sub() Click(form, "cmd_Save"), Answer(DialogResult.OK)))
        Assert.Equal("Neu", New CesFile(path).Password)
        Assert.Equal(DialogResult.OK, form.DialogResult)
    End Sub

    <Fact>
    Public Sub CesPathChangesThroughTheShareTool()
        ' The target gets its own CES file with the password "Ziel", so the file later reached
        ' through the stored path can be told apart.
        Dim target = NewFolder()
        Dim file As New CesFile(Path.Combine(target, "atusces.txt")) With {.Password = "Ziel"}
        file.Save()
        Dim form As New FormPathChange
        Run(AddressOf form.Show)
        Find(Of TextBox)(form, "txt_PfadNew").Text = target

        ' Saving must give one "Pfad geändert" message; the stored path then names the target's
        ' atusces.txt.
        Assert.Equal({"Pfad geändert"}, Run(Sub() Click(form, "cmd_Save"), Answer(DialogResult.OK)))
        Assert.Equal(Path.Combine(target, "atusces.txt"), CesFile.GetCesPathFromRegistry)
        Assert.Equal("Ziel", New CesFile(CesFile.GetCesPathFromRegistry).Password)
    End Sub

    <Fact>
    Public Sub SharesAreCreatedFoundAndDeletedThroughTheShareTool()
        ' "K" and eight hex characters of a new GUID give each run a share name of its own.
        Dim name = "K" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim folder = NewFolder()
        Assert.False(HelperFunctions.ExistsShare(name))
        Assert.True(HelperFunctions.ShareFolder(name, folder, "CES-Gruppe", "Test"))
        Assert.True(HelperFunctions.ExistsShare(name))

        ' createdTwice starts as True, so a False afterwards proves that the second ShareFolder
        ' call returned False.
        Dim createdTwice = True
        ' Creating the same share again must fail with exactly one error message.
        Assert.Equal({"Fehler beim erstellen der Freigabe"}, Run(Sub() createdTwice = HelperFunctions.ShareFolder(name, folder, "CES-Gruppe", Nothing), Answer(DialogResult.OK)))
        Assert.False(createdTwice)

        ' The share is removed again and must then no longer be found.
        Assert.True(HelperFunctions.DeleteShare(name))
        Assert.False(HelperFunctions.ExistsShare(name))
    End Sub

    <Fact>
    Public Sub MissingServerDatabaseIsCreatedAndTheNextTestIsOk()
        ' The profile names a new database, so the profile test finds it missing on the server.
        Dim profile = SavedProfile()
        Dim statusWhileCreating = StatusType.none
        Dim form As New FormTestProfil With {.CesProfile = profile}
        ' ShowAndWait lets FormTestProfil run its test on Shown; Yes answers whether to create the
        ' missing database and the second answer logs in as sa on the creation form.
        Dim titles = Run(Sub() ShowAndWait(form),
                         Answer(DialogResult.Yes),
                         Sub(f)
                             ' Read while the creation form is open: the failed test must already
                             ' have been saved as error.
                             statusWhileCreating = Reload(profile).Status
                             Click(AdminLogin(f), "cmd_Create")
                         End Sub)
        Assert.Equal({"Datenbank erstellen?", "Datenbank erstellen"}, titles)
        Assert.Equal(StatusType.error, statusWhileCreating)
        ' The profile's single log entry is the creation's success message.
        Assert.Equal("Die Datenbank wurde erfolgreich erstellt.", profile.TestLogs.Single.Message)
        Assert.Equal(StatusType.ok, Reload(profile).Status)
        form.Close()

        ' A second test on a reloaded profile must open no dialog and log ok.
        Dim again As New FormTestProfil With {.CesProfile = Reload(profile)}
        Run(Sub() ShowAndWait(again))
        Assert.Equal(StatusType.ok, again.CesProfile.TestLogs.Single.Status)
        again.Close()
        ' The database is dropped again so the server keeps no leftovers of the test.
        Assert.True(CesHelper.DeleteDb(profile, "sa", AdminPassword))
    End Sub

    <Fact>
    Public Sub CancelledCreationIsLoggedAndKeepsTheError()
        Dim profile = SavedProfile()
        Dim form As New FormTestProfil With {.CesProfile = profile}
        ' Cancelling the creation logs a single entry with status none while the saved status
        ' stays error.
        Run(Sub() ShowAndWait(form), Answer(DialogResult.Yes), Sub(f) Click(f, "cmd_Cancel"))
        Assert.Equal(StatusType.none, profile.TestLogs.Single.Status)
        Assert.Equal(StatusType.error, Reload(profile).Status)
        form.Close()
    End Sub

    <Fact>
    Public Sub WrongAdminLoginKeepsTheCreateFormOpen()
        Dim profile = SavedProfile()
        Dim form As New FormTestProfil With {.CesProfile = profile}
        ' The failed Create opens a third dialog titled like the form; it is answered OK while
        ' Click still waits, and only then is the form checked and cancelled.
        Dim titles = Run(Sub() ShowAndWait(form),
                         Answer(DialogResult.Yes),
                         Sub(f)
                             Find(Of TextBox)(f, "txtLogin").Text = "sa"
                             Find(Of TextBox)(f, "txt_Passwort").Text = "falsch"
                             Click(f, "cmd_Create")
                             Assert.False(f.IsDisposed)
                             Click(f, "cmd_Cancel")
                         End Sub,
                         Answer(DialogResult.OK))
        Assert.Equal({"Datenbank erstellen?", "Datenbank erstellen", "Datenbank erstellen"}, titles)
        Assert.Equal(StatusType.error, Reload(profile).Status)
        form.Close()
    End Sub

    <Fact>
    Public Sub FileBrowseButtonsShowTheirHintFirst()
        Dim hints As New List(Of String)
        ' Records the hint of the dialog and cancels it, so no file gets picked.
        Dim readHint = Sub(f As Form)
                           hints.Add(Find(Of TextBox)(f, "txtMessage").Text)
                           Click(f, "cmdCancel")
                       End Sub
        Dim form As New FormCreatDatabase With {.CesProfile = SavedProfile()}
        Run(AddressOf form.Show)
        Run(Sub() Click(form, "cmd_DataFile"), readHint)
        Run(Sub() Click(form, "cmd_LogFile"), readHint)
        ' The hint of the data file button names .mdf and that of the log file button names .ldf.
        Assert.Contains("[Datenbank Dateiname (.mdf)]", hints(0))
        Assert.Contains("[Log Dateiname (.ldf)]", hints(1))
        ' Cancelling the hint leaves the data file field empty.
        Assert.Equal("", Find(Of TextBox)(form, "txt_DataFile").Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub BrowsedDatabaseFolderIsRememberedPerProduct()
        Dim profile = Reload(SavedProfile(dbType:=DatabaseType.Anywhere))
        ' A subfolder "Daten" becomes the profile's DBPath, so the folder dialog has a folder to
        ' start in.
        Dim chosen = Directory.CreateDirectory(Path.Combine(profile.DBPath, "Daten")).FullName
        profile.DBPath = chosen
        Dim form As New FormProfileDetails With {.CesProfile = profile}
        Run(AddressOf form.Show)
        ' OK without choosing keeps the dialog's starting folder, so the field showing chosen
        ' proves the dialog started at DBPath.
        Run(Sub() Click(form, "cmd_DBVerzeichnis"), Answer(DialogResult.OK))
        Assert.Equal(chosen, Find(Of TextBox)(form, "txt_DBVerzeichnis").Text)
        ' The parent of the chosen folder is remembered for Thesauros and IxteLix, the defaults of
        ' SavedProfile: for <temp>\ces-tests\<guid>\Daten that is <temp>\ces-tests\<guid>.
        Assert.Equal(Path.GetDirectoryName(chosen), HelperFunctions.GetLastSelectedPath(Products.Thesauros, ProductPartner.IxteLix))
        Run(AddressOf form.Close, Answer(DialogResult.No))
    End Sub

    <Fact>
    Public Sub MissingAnywhereDatabaseIsCreatedWithDbinit()
        Dim profile = SavedProfile(dbType:=DatabaseType.Anywhere)
        Dim form As New FormTestProfil With {.CesProfile = profile}
        ' Yes asks for creation with dbinit and OK answers the message titled "Datenbank" after
        ' it.
        Assert.Equal({"Datenbank erstellen?", "Datenbank"}, Run(Sub() ShowAndWait(form), Answer(DialogResult.Yes), Answer(DialogResult.OK)))
        Assert.True(File.Exists(profile.GetAnyDBFullPath))
        Assert.Equal(StatusType.ok, Reload(profile).Status)
        form.Close()
    End Sub

    <Fact>
    Public Sub TopalProfileIsTestedAgainstTheTopalServer()
        Dim profile = SavedProfile(Products.Topal, DatabaseType.Topal)
        ' The server name must show up in the log message and the saved status must be ok.
        profile.DBServerName = "localhost"
        Dim form As New FormTestProfil With {.CesProfile = profile}
        Run(Sub() ShowAndWait(form))
        Assert.Contains("localhost", profile.TestLogs.Single.Message)
        Assert.Equal(StatusType.ok, Reload(profile).Status)
        form.Close()

        ' The changed profile is not saved; FormTestProfil tests the profile in memory, and an
        ' empty server name must give error in the log and on disk.
        profile.DBServerName = ""
        form = New FormTestProfil With {.CesProfile = profile}
        Run(Sub() ShowAndWait(form))
        Assert.Equal(StatusType.error, profile.TestLogs.Single.Status)
        Assert.Equal(StatusType.error, Reload(profile).Status)
        form.Close()
    End Sub

    <Fact>
    Public Sub DeletingAProfileInFormMainDropsItsDatabase()
        Dim profile = SavedProfile()
        ' A real database is created first, so the removal has something to drop.
        Assert.True(CesHelper.CreateDb(profile, "sa", AdminPassword, "", ""))
        Dim form As New FormMain With {.CesFile = New CesFile(CesFileOf(profile))}
        Run(AddressOf form.Show)

        ' Four dialogs in order: removing the profile, dropping the database, the admin login
        ' (filled and confirmed), and the closing message.
        Dim titles = Run(Sub() Click(form, "tsb_ProfilRemove"),
                         Answer(DialogResult.Yes), Answer(DialogResult.Yes),
                         Sub(f) Click(AdminLogin(f), "cmd_Login"),
                         Answer(DialogResult.OK))
        Assert.Equal({"Profil Löschen?", "Datenbank löschen?", "Admin DB Login", "Datenbank"}, titles)
        Assert.Empty(New CesFile(CesFileOf(profile)).Profiles)
        ' After the removal the profile's connection string must fail to open with an
        ' OdbcException.
        Assert.Throws(Of OdbcException)(Sub() Call New OdbcConnection(profile.ConnectionString).Open())
        form.Close()
    End Sub

    <Fact>
    Public Sub AccessDatabaseIsDeletedWithoutALogin()
        Dim profile = SavedProfile(dbType:=DatabaseType.MSAccess)
        ' An empty file at the .mdb path is enough for the deletion; only three answers are given,
        ' so no login dialog may open.
        File.WriteAllText(profile.GetAnyDBFullPath, "")
        Dim form As New FormMain With {.CesFile = New CesFile(CesFileOf(profile))}
        Run(AddressOf form.Show)

        Run(Sub() Click(form, "tsb_ProfilRemove"), Answer(DialogResult.Yes), Answer(DialogResult.Yes), Answer(DialogResult.OK))
        Assert.False(File.Exists(profile.GetAnyDBFullPath))
        Assert.Empty(New CesFile(CesFileOf(profile)).Profiles)
        form.Close()
    End Sub

    <Fact>
    Public Sub ProfileListIsPrintedOnThePdfPrinter()
        Dim output = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Files already in the PDF folder are counted so that only a new one counts.
        Dim before = If(Directory.Exists(output), Directory.GetFiles(output).Length, 0)
        Dim form As New FormMain With {.CesFile = New CesFile(CesFileOf(SavedProfile()))}
        Run(AddressOf form.Show)
        Run(Sub() Click(form, "tsb_Print"), Answer(DialogResult.OK))
        Dim waited = Stopwatch.StartNew
        ' Polls every 200 ms for up to 20 seconds, since the printed file may appear only after
        ' the print click has returned.
        Do Until (Directory.Exists(output) AndAlso Directory.GetFiles(output).Length > before) OrElse waited.Elapsed.TotalSeconds > 20
            Threading.Thread.Sleep(200)
        Loop
        Assert.True(Directory.GetFiles(output).Length > before, "no PDF printed")
        form.Close()
    End Sub

End Class
