''' <summary>
''' Tests how CesFile and CesProfile persist profiles and how FormProfileDetails and FormMain edit,
''' copy and refresh them. SavedProfile writes a new atusces.txt into a fresh folder with one
''' profile whose DBPath is that folder, so CesFileOf finds the file again from the profile alone
''' and Reload reads it back through a new CesFile. Forms are shown and closed through Run so that
''' every dialog they open is answered in order, and Pick imitates a user choosing in a combo box.
''' </summary>
Public Class ProfileTests

    ''' <summary>
    ''' A saved Thesauros profile on the SQL Server type, with its report and BAB folders.
    ''' </summary>
    Friend Shared Function SavedProfile(Optional product As Products = Products.Thesauros, Optional dbType As DatabaseType = DatabaseType.SqlServer) As CesProfile
        Dim folder = NewFolder()
        Dim file As New CesFile(Path.Combine(folder, "atusces.txt")) With {.Password = "Geheim"}
        ' The profile comes from the file's own list, so file.Save below writes it together with
        ' the password.
        Dim profile = file.Profiles.AddNew
        profile.Name = "Test"
        profile.ProductId = product
        profile.DBType = dbType
        ' Eight hex characters of a new GUID give each call its own database name, so tests that
        ' create databases on a server do not meet each other's.
        profile.DBName = "ces_" & Guid.NewGuid.ToString("N").Substring(0, 8)
        profile.DBUser = "sa"
        profile.DBPassword = "Ces-Admin1"
        profile.DBServerName = "127.0.0.1"
        ' CesFileOf rebuilds the file path from DBPath, so it finds the file only while DBPath
        ' still names the folder set here.
        profile.DBPath = folder
        profile.ReportsPath = folder
        profile.BabPath = folder
        profile.CanCreateDB = True
        file.Save()
        Return profile
    End Function

    Friend Shared Function Reload(profile As CesProfile) As CesProfile
        ' Single expects exactly one profile in the file and throws otherwise.
        Return New CesFile(CesFileOf(profile)).Profiles.Single
    End Function

    Friend Shared Function CesFileOf(profile As CesProfile) As String
        Return Path.Combine(profile.DBPath, "atusces.txt")
    End Function

    <Fact>
    Public Sub CesFileKeepsProfilesAndPassword()
        Dim saved = SavedProfile()
        ' IsDefault and Status are changed after the first save and written by the profile's own
        ' Save, so the round trip covers a save started from a profile as well.
        saved.IsDefault = True
        saved.Status = StatusType.error
        saved.Save()

        Dim file As New CesFile(CesFileOf(saved))
        Assert.Equal("Geheim", file.Password)
        Dim loaded = file.Profiles.Single
        ' A loaded profile must point back to the CesFile that read it.
        Assert.Same(file, loaded.CesFile)
        Assert.False(loaded.IsNew)
        Assert.False(loaded.HasChanges)
        ' CallByName reads each property by its name at run time, so renaming a property of
        ' CesProfile without renaming it in this list makes the test throw.
        For Each name In {"Name", "ProductId", "DBType", "DBName", "DBUser", "DBPassword", "DBServerName", "DBPath", "ReportsPath", "BabPath", "IsDefault", "CanCreateDB", "TrustedConnection", "Status"}
            Assert.Equal(CallByName(saved, name, CallType.Get), CallByName(loaded, name, CallType.Get))
        Next
    End Sub

    <Fact>
    Public Sub MissingCesFileStartsEmpty()
        Dim file As New CesFile(Path.Combine(NewFolder, "atusces.txt"))
        Assert.Empty(file.Profiles)
        ' A missing file gives an empty password string, not Nothing.
        Assert.Equal("", file.Password)
    End Sub

    <Fact>
    Public Sub EditedProfileIsSavedOnClose()
        ' Reloading gives a profile with no pending changes, so HasChanges afterwards comes from
        ' the edit in the form.
        Dim profile = Reload(SavedProfile())
        Dim form As New FormProfileDetails With {.CesProfile = profile}
        ' Run without answers asserts that showing the form opens no dialog.
        Run(AddressOf form.Show)
        Find(Of TextBox)(form, "txt_DBName").Text = "neu"
        Assert.True(profile.HasChanges)

        ' A save that fails keeps the form open and the changes unsaved.
        Dim cesPath = CesFileOf(profile)
        ' Moving the file aside and putting a folder of the same name in its place makes the save
        ' fail while keeping the content for restoring.
        File.Move(cesPath, cesPath & ".bak")
        Directory.CreateDirectory(cesPath)
        ' Yes answers the question whether to save and OK the error message that follows; the
        ' close must then be cancelled with the changes still pending.
        Run(AddressOf form.Close, Answer(DialogResult.Yes), Answer(DialogResult.OK))
        Assert.True(form.Visible)
        Assert.True(profile.HasChanges)
        ' The file is put back before the second close, which must then need only the Yes answer.
        Directory.Delete(cesPath)
        File.Move(cesPath & ".bak", cesPath)

        Run(AddressOf form.Close, Answer(DialogResult.Yes))

        Assert.Equal(DialogResult.OK, form.DialogResult)
        Assert.Equal("neu", Reload(profile).DBName)
    End Sub

    <Fact>
    Public Sub NewProfileCancelledWithNoIsGone()
        Dim file As New CesFile(Path.Combine(NewFolder, "atusces.txt"))
        Dim profile = file.Profiles.AddNew
        Dim form As New FormProfileDetails With {.CesProfile = profile}
        form.Show()
        ' Both lists must offer five entries, so adding a product or a database type changes these
        ' counts.
        Assert.Equal(5, Find(Of ComboBox)(form, "cb_Produkt").Items.Count)
        Assert.Equal(5, Find(Of ComboBox)(form, "cb_DBTyp").Items.Count)
        ' The name alone makes the draft changed, so closing asks whether to save, and No must
        ' discard it.
        Find(Of TextBox)(form, "txt_ProfilName").Text = "Entwurf"

        Run(AddressOf form.Close, Answer(DialogResult.No))

        Assert.Equal(DialogResult.Cancel, form.DialogResult)
        ' After the discard the new profile is gone from the file's list and its name is back to
        ' the empty string.
        Assert.Empty(file.Profiles)
        Assert.Equal("", profile.Name)
    End Sub

    ''' <summary>
    ''' Picks a value in a list as a user does: the selection is committed, then the list is left.
    ''' </summary>
    Private Shared Sub Pick(form As Form, name As String, value As Object)
        Dim list = Find(Of ComboBox)(form, name)
        list.SelectedValue = value
        ' OnSelectionChangeCommitted is protected and setting SelectedValue in code does not raise
        ' SelectionChangeCommitted, so reflection raises it; ValidateChildren then runs the
        ' validation that leaving the list would run.
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(list, {EventArgs.Empty})
        form.ValidateChildren()
    End Sub

    <Fact>
    Public Sub NewProfileIsSavedOnceNamedAndFilledIn()
        Dim cesPath = Path.Combine(NewFolder, "atusces.txt")
        Dim profile = New CesFile(cesPath).Profiles.AddNew
        Dim form As New FormProfileDetails With {.CesProfile = profile}
        Run(AddressOf form.Show)
        ' Saving with no name must open exactly one dialog, titled "Eingabe Fehler", and leave the
        ' profile new.
        Assert.Equal({"Eingabe Fehler"}, Run(Sub() Click(form, "tsb_Speichern"), Answer(DialogResult.OK)))
        Assert.True(profile.IsNew)

        Find(Of TextBox)(form, "txt_ProfilName").Text = "Neu"
        Pick(form, "cb_Produkt", Products.Winhose)
        Pick(form, "cb_DBTyp", DatabaseType.Anywhere)
        Find(Of TextBox)(form, "txt_DBName").Text = "winhose"
        Find(Of TextBox)(form, "txt_DBVerzeichnis").Text = Path.GetDirectoryName(cesPath)
        ' With name, product, database type, name and folder filled in, the save must open exactly
        ' one dialog.
        Run(Sub() Click(form, "tsb_Speichern"), Answer(DialogResult.OK))
        ' Close is called outside Run, so the form is expected to open no dialog here once the
        ' profile has been saved.
        form.Close()

        Assert.False(profile.IsNew)
        Dim saved = New CesFile(cesPath).Profiles.Single
        Assert.Equal("Neu", saved.Name)
        Assert.Equal(Products.Winhose, saved.ProductId)
        Assert.Equal(DatabaseType.Anywhere, saved.DBType)
    End Sub

    <Fact>
    Public Sub WinhoseTopalHidesTheDatabaseFieldsOnlyForWinhose()
        Dim profile = New CesFile(Path.Combine(NewFolder, "atusces.txt")).Profiles.AddNew
        Dim form As New FormProfileDetails With {.CesProfile = profile}
        Run(AddressOf form.Show)
        Pick(form, "cb_Produkt", Products.Winhose)
        ' Winhose together with the Topal type hides txt_DBName and relabels the server field.
        Pick(form, "cb_DBTyp", DatabaseType.Topal)
        Assert.False(Find(Of TextBox)(form, "txt_DBName").Visible)
        Assert.Equal("Topal Server Name", Find(Of Label)(form, "lbl_DBServerName").Text)

        ' Only the product changes back while the database type stays Topal, so the hidden fields
        ' depend on the product as well as on the type.
        Pick(form, "cb_Produkt", Products.Thesauros)
        Assert.True(Find(Of TextBox)(form, "txt_DBName").Visible)
        Assert.True(Find(Of TextBox)(form, "txt_DBPasswort").Visible)
        Assert.Equal("DB Server Name", Find(Of Label)(form, "lbl_DBServerName").Text)
        Run(AddressOf form.Close, Answer(DialogResult.No))
    End Sub

    <Fact>
    Public Sub CopiedProfileIsSavedWithTheSourcesDatabase()
        Dim source = SavedProfile()
        source.IsDefault = True
        ' The source is made the default so the test can check that the copy does not take over
        ' IsDefault.
        source.Save()
        Dim form As New FormMain With {.CesFile = New CesFile(CesFileOf(source))}
        Run(AddressOf form.Show)
        ' The copy's details form is the first dialog; the first answer names it "Kopie" and
        ' clicks tsb_Schliessen, which opens the second dialog, answered Yes.
        Run(AddressOf form.ms_ProfilKopieren.PerformClick,
            Sub(f)
                Find(Of TextBox)(f, "txt_ProfilName").Text = "Kopie"
                Click(f, "tsb_Schliessen")
            End Sub,
            Answer(DialogResult.Yes))
        form.Close()

        ' The file now holds two profiles, so the copy is picked by its name.
        Dim copy = New CesFile(CesFileOf(source)).Profiles.Single(Function(p) p.Name = "Kopie")
        ' Only the database fields are compared; Name differs by design and IsDefault is checked
        ' on its own.
        For Each name In {"ProductId", "DBType", "DBName", "DBUser", "DBPassword", "DBServerName", "DBPath", "ReportsPath", "BabPath", "CanCreateDB"}
            Assert.Equal(CallByName(source, name, CallType.Get), CallByName(copy, name, CallType.Get))
        Next
        Assert.False(copy.IsDefault)
    End Sub

    <Fact>
    Public Sub RefreshInFormMainShowsProfilesAddedToTheFile()
        Dim cesPath = CesFileOf(SavedProfile())
        ' The program's stored CES folder is pointed at this test's folder first, and the change
        ' must report success.
        Assert.True(HelperFunctions.ChangeCesPath(Path.GetDirectoryName(cesPath)))
        Dim form As New FormMain With {.CesFile = New CesFile(cesPath)}
        Run(AddressOf form.Show)
        ' A second CesFile adds a profile on disk that the form's own CesFile does not hold until
        ' the refresh.
        Dim onDisk As New CesFile(cesPath)
        onDisk.Profiles.AddNew.Name = "Neu"
        onDisk.Save()

        form.ms_Aktualisieren.PerformClick()
        ' Two rows are the saved profile and the one added on disk.
        Assert.Equal(2, form.dgv_Profile.Rows.Count)
        form.Close()
    End Sub

    <Fact>
    Public Sub CancelEditRestoresTheValuesOfBeginEdit()
        Dim profile = Reload(SavedProfile())
        profile.BeginEdit()
        profile.DBName = "anders"
        profile.DBType = DatabaseType.MSAccess
        ' CancelEdit must bring back every value of BeginEdit, here both DBName and DBType, and
        ' clear HasChanges.
        profile.CancelEdit()
        Assert.False(profile.HasChanges)
        Assert.Equal(DatabaseType.SqlServer, profile.DBType)
    End Sub

    <Fact>
    Public Sub ConnectionStringFollowsTheDatabaseType()
        Dim profile = SavedProfile()
        ' The doubled braces in the interpolated string give the literal "{SQL Server}" of the
        ' ODBC driver name.
        Assert.Equal($"Driver={{SQL Server}};Server=127.0.0.1;Uid=sa;Pwd=Ces-Admin1;Database={profile.DBName};", profile.ConnectionString)
        profile.TrustedConnection = True
        ' A trusted connection must replace the user and password parts of the string.
        Assert.Contains("Trusted_Connection=Yes;", profile.ConnectionString)
        Assert.DoesNotContain("Uid=", profile.ConnectionString)
        profile.DBType = DatabaseType.Anywhere
        ' For Anywhere the database file is DBPath joined with DBName plus ".db", for example
        ' <folder>\ces_<8 hex>.db.
        Assert.Contains($"DatabaseFile={Path.Combine(profile.DBPath, profile.DBName & ".db")};", profile.ConnectionString)
        profile.DBType = DatabaseType.MSAccess
        Assert.EndsWith(".mdb", profile.GetAnyDBFullPath())
        profile.DBType = DatabaseType.Topal
        ' A Topal profile has no connection string at all.
        Assert.Equal("", profile.ConnectionString)
    End Sub

End Class
