''' <summary>
''' Tests that customers survive a round trip through an XML file, that the customer file moves only
''' when HelperFunctions' folder dialog is confirmed, and how GlobalSettings reads the admin switch
''' from the command line. Dialogs are answered through Run, which takes one answer per dialog in
''' the order they open and fails the test on any dialog left unanswered or answer left unused.
''' </summary>
Public Class CustomerTests

    <Fact>
    Public Sub CustomersSurviveSaveAndLoad()
        Dim file = Path.Combine(NewFolder, "Customers.xml")
        Dim customers As New Customers
        ' Loading a file that does not exist yet is expected to give an empty list, and
        ' SaveCustomersToXml takes no path, so the later save writes to the file named here.
        customers.LoadCustomersFromXml(file)
        Assert.Empty(customers)
        customers.Add(New Customer With {.CompanyName = "Muster AG", .CustomerNumber = "1042", .ActiveDirectoryKey = "CES-Muster",
                      .ContactName = "Hans Muster", .Phone = "044 000 00 00", .Street = "Weg 1", .Plz = "8000 Zürich",
                      .ProfileFilePath = "\\SRV01\K1042", .CreationDate = #2026-01-02 10:30#, .EditedBy = "admin", .IsInactive = True})
        customers.SaveCustomersToXml()

        Dim loaded As New Customers
        loaded.LoadCustomersFromXml(file)
        Dim customer = loaded.Single
        Assert.Equal("Muster AG", customer.CompanyName)
        Assert.Equal("CES-Muster", customer.ActiveDirectoryKey)
        Assert.Equal("8000 Zürich", customer.Plz)
        ' CreationDate is nullable and is read through Value, while EditDate was never set and
        ' must still be Nothing after the reload.
        Assert.Equal(#2026-01-02 10:30#, customer.CreationDate.Value)
        Assert.Null(customer.EditDate)
        Assert.True(customer.IsInactive)
        Assert.Equal(Path.GetDirectoryName(file), loaded.CustomerFolder)
        ' The share name is expected to be the last part of the UNC ProfileFilePath:
        ' "\\SRV01\K1042" gives "K1042".
        Assert.Equal("K1042", customer.GetShareName)
        ' The CES file path is built from the folder, the customer number and atusces.txt, for
        ' example <folder>\1042\atusces.txt.
        Assert.Equal(Path.Combine(loaded.CustomerFolder, "1042", "atusces.txt"), customer.GetCesFilePath(loaded.CustomerFolder))
    End Sub

    <Fact>
    Public Sub CustomerFolderChangesOnlyWhenTheDialogIsConfirmed()
        ' Two separate folders let the test tell the Cancel case (file stays under before) from
        ' the OK case (file moves to chosen).
        Dim before = NewFolder(), chosen = NewFolder()
        HelperFunctions.SetCustomerFile(before)
        ' changed starts as True, so a False afterwards proves ChangeCustomerFilePath returned
        ' False and not that the lambda never ran.
        Dim changed = True
        Run(Sub() changed = HelperFunctions.ChangeCustomerFilePath(chosen), Answer(DialogResult.Cancel))
        Assert.False(changed)
        Assert.Equal(Path.Combine(before, "Customers.xml"), HelperFunctions.GetCustomerFile)

        Run(Sub() changed = HelperFunctions.ChangeCustomerFilePath(chosen), Answer(DialogResult.OK))
        Assert.True(changed)
        Assert.Equal(Path.Combine(chosen, "Customers.xml"), HelperFunctions.GetCustomerFile)
    End Sub

    <Fact>
    Public Sub AdminSwitchOnTheCommandLine()
        ' The array includes the program name, as a real command line does; "/Admin" and "-admin"
        ' both switch admin on regardless of case, while "admins" must not match.
        GlobalSettings.Initialize({"IxtelixCes.exe", "/Admin"})
        Assert.True(GlobalSettings.IsAdmin)
        GlobalSettings.Initialize({"IxtelixCes.exe", "-admin"})
        Assert.True(GlobalSettings.IsAdmin)
        GlobalSettings.Initialize({"IxtelixCes.exe", "admins"})
        Assert.False(GlobalSettings.IsAdmin)
    End Sub

End Class
