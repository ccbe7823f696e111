' Edits one customer record and publishes its state to a bound view. The constructor loads group
' names, stores the customer and remembers its original customer number. SaveData validates the
' input and then reuses, renames or creates the customer's folder. It shares that folder under the
' selected group unless a share already exists, stamps edit metadata and adds the customer to the
' main list if it is new. It then writes the list to XML, raises CustomerSaved and sends change
' notifications so the view refreshes.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.DirectoryServices.AccountManagement
Imports System.IO
Imports System.Security.Principal
Imports System.Windows
Imports System.Windows.Input
Imports Ixtelix.Core

Public Class CustomerDetailsViewModel
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' SaveData compares this number, captured at construction, with the current one to decide on a
    ''' rename: "1001" edited to "1002" renames the 1001 folder when no 1002 folder exists yet.
    ''' </summary>
    Private oldCustNumber As String
    Private ReadOnly _MainViewModel As MainWindowViewModel
    Private ReadOnly _Customer As Api.Customer
    Private ReadOnly _ADGroups As ObservableCollection(Of String)
    Private _selectedADGroup As String

    Public Sub New(mainViewModel As MainWindowViewModel, customer As Api.Customer)
        If mainViewModel Is Nothing Then
            Throw New ArgumentNullException(NameOf(mainViewModel))
        End If
        If customer Is Nothing Then
            Throw New ArgumentNullException(NameOf(customer))
        End If

        ' Groups are loaded first because GetADGroups uses neither the main view model nor the
        ' customer.
        _ADGroups = GetADGroups()
        _MainViewModel = mainViewModel
        _Customer = customer
        ' Setting through the property raises PropertyChanged, so a bound selector shows the
        ' customer's stored group; it reads _Customer, assigned just above.
        SelectedADGroup = Customer.ActiveDirectoryKey
        oldCustNumber = Customer.CustomerNumber
    End Sub

    Private ReadOnly Property MainViewModel As MainWindowViewModel
        Get
            Return _MainViewModel
        End Get
    End Property

    Public ReadOnly Property Customer As Api.Customer
        Get
            Return _Customer
        End Get
    End Property

    Public ReadOnly Property ADGroups As ObservableCollection(Of String)
        Get
            Return _ADGroups
        End Get
    End Property

    Public Property SelectedADGroup As String
        Get
            Return _selectedADGroup
        End Get
        Set(ByVal value As String)
            ' Object.Equals copes with Nothing on either side, so assigning Nothing to an empty
            ' selection raises no notification.
            If Not Object.Equals(_selectedADGroup, value) Then
                _selectedADGroup = value
                OnPropertyChanged("SelectedADGroup")
            End If
        End Set
    End Property

    Private _isADKeyEditable As Boolean = True
    Public Property IsADKeyEditable() As Boolean
        Get
            Return _isADKeyEditable
        End Get
        Set
            _isADKeyEditable = Value
            OnPropertyChanged("IsADKeyEditable")
        End Set
    End Property


    Private _closeCommand As ICommand
    Public ReadOnly Property CloseCommand As ICommand
        Get
            ' Created once on first read and reused afterwards.
            If _closeCommand Is Nothing Then
                _closeCommand = New Api.RelayCommand(AddressOf ExecuteClose)
            End If

            Return _closeCommand
        End Get
    End Property

    Public ReadOnly Property SaveCommand As ICommand
        Get
            ' Builds a new command on every read, unlike CloseCommand.
            Return New Api.RelayCommand(AddressOf SaveData)
        End Get
    End Property
    

    Private Sub ExecuteClose()
        ' Closes the first active window of the application; when none is active nothing happens.
        Dim window As Window = Application.Current.Windows().OfType(Of Window).FirstOrDefault(Function(w) w.IsActive())
        If window IsNot Nothing Then
            window.Close()
        End If
    End Sub

    Private Sub SaveData()
        Dim CustomerDir = MainViewModel.Customers.CustomerFolder

        ' Both checks abort with a message before any folder or share is touched.
        If String.IsNullOrWhiteSpace(Customer.CompanyName) OrElse
            String.IsNullOrWhiteSpace(Customer.CustomerNumber) OrElse
            String.IsNullOrWhiteSpace(Customer.ActiveDirectoryKey) Then
            MessageBox.Show("Firmenname, Kunden-Nummer und Active-Directory Grouppe sind erforderlich.", "Fehlende angaben", MessageBoxButton.OK, MessageBoxImage.Exclamation)
            Return
        End If

        If Not FileExtensions.IsValidFileName(Customer.CustomerNumber) Then
            MessageBox.Show("Kundennummer enthält zeichen die zum erstellen eines Ordners ungültig sind.", "Ungültige Eingabe", MessageBoxButton.OK, MessageBoxImage.Exclamation)
            Return
        End If

        ' Joins the customer folder and the number, e.g. "D:\Kunden" and "1002" give
        ' "D:\Kunden\1002".
        Dim customerPath As String = $"{CustomerDir}\{Customer.CustomerNumber}"
        Dim shareName = Customer.GetShareName()


        ' There are three cases. An existing folder is reused after the user confirms. Otherwise,
        ' if the number changed from a non-empty original, the share is removed and the old folder
        ' renamed. Otherwise a new folder is created. shareName was computed from the current
        ' customer before this branch.
        If Directory.Exists(customerPath) Then
            Dim res = MessageBox.Show("Der Kundenordner ist bereits vorhanden möchten Sie diesen verwenden?", "Kundenordner bereits vorhanden", MessageBoxButton.YesNo, MessageBoxImage.Question)
            If res <> MessageBoxResult.Yes Then
                Return
            End If
        ElseIf Not String.IsNullOrWhiteSpace(oldCustNumber) AndAlso Not String.Equals(oldCustNumber, Customer.CustomerNumber) Then
            ' Deletion is tried only for an existing share, and a failed deletion stops the save
            ' before the rename.
            If HelperFunctions.ExistsShare(shareName) AndAlso Not HelperFunctions.DeleteShare(shareName) Then
                MessageBox.Show("Freigabe konnte nicht gelöscht werden.", "Fehler", MessageBoxButton.OK, MessageBoxImage.Error)
                Return
            End If
            My.Computer.FileSystem.RenameDirectory($"{CustomerDir}\{oldCustNumber}", Customer.CustomerNumber)
        Else
            Directory.CreateDirectory(customerPath)
        End If

        ' A missing share is created under SelectedADGroup, and a failed creation ends the save
        ' before anything is persisted. An existing share is kept and only its path is recorded.
        If Not HelperFunctions.ExistsShare(shareName) Then
            If Not String.IsNullOrWhiteSpace(Customer.ActiveDirectoryKey) Then
                If HelperFunctions.ShareFolder(shareName, customerPath, SelectedADGroup, $"Diese Freigabe wurde automatisch mit dem Tool 'CES Administration' erstellt, am {Date.Now:g}") Then

                    ' The UNC path is built from the machine and the share, e.g. "SRV01" and
                    ' "K1002" give "\\SRV01\K1002".
                    Dim sharePath = $"\\{System.Environment.MachineName}\{shareName}"
                    Customer.ProfileFilePath = sharePath
                Else
                    Return
                End If
            End If
        Else
            Dim sharePath As String = $"\\{System.Environment.MachineName}\{shareName}"
            Customer.ProfileFilePath = sharePath
        End If


        Customer.EditDate = DateTime.Now
        Customer.EditedBy = Environment.UserName
        ' A customer is new when no list entry has the same number; only then is CreationDate set
        ' and the customer added.
        If MainViewModel.Customers.FirstOrDefault(Function(c) c.CustomerNumber = Customer.CustomerNumber) Is Nothing Then 'Neuer Kunde
            Customer.CreationDate = DateTime.Now
            MainViewModel.Customers.Add(Customer)
        End If
        ' The whole list is written to XML before the main window's selection moves to the entry
        ' with this number.
        MainViewModel.Customers.SaveCustomersToXml()
        MainViewModel.SelectedCustomer = MainViewModel.Customers.FirstOrDefault(Function(c) c.CustomerNumber = Customer.CustomerNumber)

        MessageBox.Show("Der Kunde wurde erfolgreich gespeichert.", "Gespeichert", MessageBoxButton.OK, MessageBoxImage.Information)
        RaiseEvent CustomerSaved()

        ' These names belong to Customer rather than to this class; the final "Customer"
        ' notification makes bindings through Customer re-read its values.
        OnPropertyChanged("EditDate")
        OnPropertyChanged("EditedBy")
        OnPropertyChanged("CreationDate")
        OnPropertyChanged("ProfileFilePath")
        OnPropertyChanged("Customer")
    End Sub

    Public Event CustomerSaved()

    ''' <summary>
    ''' Callers pass the property name as a literal string, so renaming a property requires updating
    ''' these strings.
    ''' </summary>
    Protected Sub OnPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

    Public Event PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Domain groups are queried first. If the domain is unreachable (PrincipalServerDownException)
    ''' or returns no groups, local machine groups are queried instead. Any other exception shows a
    ''' message, and an empty collection is returned.
    ''' </summary>
    Public Function GetADGroups() As ObservableCollection(Of String)
        Dim groups As New ObservableCollection(Of String)
        Try
            Dim allGroups As New List(Of String)

            Try
                Using context As New PrincipalContext(ContextType.Domain)
                    Using searcher As New PrincipalSearcher(New GroupPrincipal(context))
                        For Each group As GroupPrincipal In searcher.FindAll()
                            allGroups.Add(group.Name)
                        Next
                    End Using
                End Using
            Catch ex As PrincipalServerDownException
                ' Domain nicht erreichbar go lokal
            End Try

            If allGroups.Count = 0 Then
                Using context As New PrincipalContext(ContextType.Machine)
                    Using searcher As New PrincipalSearcher(New GroupPrincipal(context))
                        For Each group As GroupPrincipal In searcher.FindAll()
                            allGroups.Add(group.Name)
                        Next
                    End Using
                End Using
            End If

            ' The names are sorted with the default string comparer before being wrapped in the
            ' collection that the view binds to.
            allGroups.Sort()
            groups = New ObservableCollection(Of String)(allGroups)
        Catch ex As Exception
            MessageBox.Show("Error accessing Active Directory: " & ex.Message, "Fehler", MessageBoxButton.OK, MessageBoxImage.Error)
        End Try
        Return groups
    End Function
End Class
