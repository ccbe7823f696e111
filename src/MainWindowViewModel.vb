' Backs the main WPF window. It holds the customer list loaded from the XML path given at
' construction, the selected customer, and the CES file and profile list that belong to it, and it
' exposes the commands the window binds to. Selecting a customer drives the main chain: the setter
' stores the customer number in user settings, then LoadCesFile builds a new CesFile and raises
' change notices for CesFile and CesProfiles so bound lists refresh. Admins get the file from the
' selected customer, based on the customer file's folder; other users get the path from
' CesFile.GetCesPathFromRegistry, whatever customer is chosen. Commands are created lazily and
' cached in the matching fields, and customer edits happen in a separate window whose save event
' calls back into OnCustomerSaved.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.Windows
Imports System.Windows.Input
Imports System.Windows.Interop
Imports System.Windows.Forms.Integration
Imports Ixtelix.Ces.Api

Public Class MainWindowViewModel
    Implements INotifyPropertyChanged

    Private _DisplayName As String
    ''' <summary>
    ''' Set only by the path constructor and by ChangePathDirToCustomers; its directory is the base
    ''' folder for admin CES file paths.
    ''' </summary>
    Private _CustomerFilePath As String
    Private _selectedADGroup As String
    ''' <summary>
    ''' LoadCesFile writes this field directly and bypasses the CesFile setter, so that method
    ''' raises the CesFile and CesProfiles notices itself.
    ''' </summary>
    Private _cesFile As CesFile
    ''' <summary>
    ''' The setter compares by reference, so a different object with the same customer number still
    ''' counts as a change and triggers a reload.
    ''' </summary>
    Private _selectedCustomer As Api.Customer
    Private _selectedProfile As Api.CesProfile
    Private _comboBoxVisibility As Visibility
    Private _Customers As Customers
    ''' <summary>
    ''' Has no change notice, so bindings only see the value present when they first read it; the
    ''' constructor sets it to True.
    ''' </summary>
    Private _IsNotNew As Boolean
    ''' <summary>
    ''' These command fields start as Nothing and are each filled once, on first read, by the getter
    ''' of the matching Command property.
    ''' </summary>
    Private _CreateProfile As ICommand
    Private _OpenProfileDetails As ICommand
    Private _CopyProfile As ICommand
    Private _DeleteProfile As ICommand
    Private _PrintProfile As ICommand
    Private _RefreshProfiles As ICommand
    Private _ChangeCesPathDir As ICommand
    Private _ChangePassword As ICommand
    Private _CreateCustomer As ICommand
    Private _OpenCustomerDetails As ICommand
    Private _DeleteCustomer As ICommand
    Private _ChangePathDirToCustomers As ICommand
    Private _CloseApplication As ICommand


#Region " Properties "

    ''' <summary>
    ''' Der Name der im Titel des Fensters angezeigt wird
    ''' </summary>
    Public Property DisplayName As String
        Get
            Return _DisplayName
        End Get
        Set(ByVal value As String)
            ' String.Equals is True for two Nothing values, so clearing an already empty name
            ' raises no notice.
            If Not String.Equals(_DisplayName, value) Then
                _DisplayName = value
                OnPropertyChanged("DisplayName")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Gibt den Pfad zur Kunden.xml Datei aus, welche als Parameter an das Programm übergeben wird.
    ''' </summary>
    Public ReadOnly Property CustomerFilePath As String
        Get
            Return _CustomerFilePath
        End Get
    End Property

    ''' <summary>
    ''' Liefert die Profil-Liste der ausgewählten CesDatei zurück.
    ''' </summary>
    Public ReadOnly Property CesProfiles As CesProfiles
        Get
            ' Returns Nothing while no CES file is loaded, for example for an admin with no
            ' customer selected. It raises no notice of its own; LoadCesFile raises CesProfiles by
            ' name.
            Return CesFile?.Profiles
        End Get
    End Property

    ''' <summary>
    ''' Gibt die Kundenliste zurück oder setzt sie fest.
    ''' </summary>
    Public Property Customers As Customers
        Get
            Return _Customers
        End Get
        Set(value As Customers)
            ' No notice is raised here; OnCustomerSaved raises Customers by name so bound lists
            ' refresh after an edit.
            _Customers = value
        End Set
    End Property

    ''' <summary>
    ''' Gibt zurück, ob der Angemeldete Benutzer Adminrechte hat oder nicht.
    ''' </summary>
    Public ReadOnly Property IsAdmin As Boolean
        Get
            ' Read from GlobalSettings on every get; nothing here raises a notice if that value
            ' changes.
            Return GlobalSettings.IsAdmin
        End Get
    End Property


    Public ReadOnly Property IsNotAdmin As Boolean
        Get
            ' Inverse of IsAdmin for bindings that need the opposite flag.
            Return Not GlobalSettings.IsAdmin
        End Get
    End Property

    Public Property IsNotNew As Boolean
        Get
            Return _IsNotNew
        End Get
        Set(value As Boolean)
            _IsNotNew = value
        End Set
    End Property

    ''' <summary>
    ''' Gibt die ausgewählte AD-Gruppe zurück. Wird noch nicht benötigt.
    ''' </summary>
    Public Property SelectedADGroup As String
        Get
            Return _selectedADGroup
        End Get
        Set(value As String)
            ' VB string comparison treats Nothing and an empty string as equal, so switching
            ' between them raises no notice.
            If _selectedADGroup = value Then Return
            _selectedADGroup = value
            OnPropertyChanged("SelectedADGroup")
        End Set
    End Property

    ''' <summary>
    ''' Gibt die aktuell bearbeitete CesFile zurück oder setzt sie fest. Es kann immer nur eine Datei bearbeitet werden.
    ''' </summary>
    Public Property CesFile As CesFile
        Get
            Return _cesFile
        End Get
        Set(ByVal value As CesFile)
            ' Object.Equals defers to CesFile's own Equals, unlike the reference checks used for
            ' the customer and the profile.
            If Not Object.Equals(_cesFile, value) Then
                _cesFile = value
                OnPropertyChanged("CesFile")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gibt den ausgewählten Customer zurück.
    ''' </summary>
    Public Property SelectedCustomer As Api.Customer
        Get
            Return _selectedCustomer
        End Get
        Set(ByVal value As Api.Customer)
            If _selectedCustomer IsNot value Then
                _selectedCustomer = value
                OnPropertyChanged("SelectedCustomer")
                ' Order matters: the notice goes out first, then the customer number is persisted,
                ' then the CES file is reloaded, so the profile list follows the new customer.
                ' Setting Nothing skips the save but still reloads, which for an admin clears the
                ' file.
                SaveLastSelectedCustomerId()
                LoadCesFile()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gibt das in der Oberfläche ausgewählte Profil zurück.
    ''' </summary>
    Public Property SelectedProfile As Api.CesProfile
        Get
            Return _selectedProfile
        End Get
        Set(value As Api.CesProfile)
            ' LoadCesFile does not reset this; OnCustomerSaved and DeleteProfile choose a new
            ' profile themselves after reloading or removing.
            If _selectedProfile IsNot value Then
                _selectedProfile = value
                OnPropertyChanged("SelectedProfile")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Steuert die Sichtbarkeot von Oberflächen-Elementen
    ''' </summary>
    Public Property ComboBoxVisibility As Visibility
        Get
            Return _comboBoxVisibility
        End Get
        Set(value As Visibility)
            ' Visibility is an enum, so this is a plain value comparison.
            If Not _comboBoxVisibility = value Then
                _comboBoxVisibility = value
                OnPropertyChanged("ComboBoxVisibility")
            End If
        End Set
    End Property


#End Region

    Sub New()
        ' Created empty so the XML load in the path constructor has a target; the parameterless
        ' constructor alone leaves it empty and selects no customer.
        Customers = New Api.Customers

        'Wird benötigt, damit man Windows Forms an das XAML Binden kann
        WindowsFormsHost.EnableWindowsFormsInterop()

        'Wenn false, Oberfläche sperren
        IsNotNew = True


        'AssemblyVersion
        Dim fileVersion As FileVersionInfo = FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly().Location)
        Dim assemblyVersion As String = " - V" & String.Format("{0}.{1}.{2}.{3} Build {2}", fileVersion.FileMajorPart, fileVersion.FileMinorPart, fileVersion.FileBuildPart, fileVersion.FilePrivatePart)
        'Appname
        '   Setzt Display Name für das Fenster. Je nach User anders
        If GlobalSettings.IsAdmin Then
            ' Admins and other users get different title prefixes, each followed by the same
            ' version suffix.
            Me.DisplayName = "Profile-Administration" & assemblyVersion
        Else
            Me.DisplayName = "Profile" & assemblyVersion
        End If

        ' The customer combo box is shown only to admins, which matches LoadCesFile, where only
        ' admins load a file per customer.
        ComboBoxVisibility = If(IsAdmin, Visibility.Visible, Visibility.Collapsed)
    End Sub

    Sub New(customerFilePath As String)
        ' Runs the parameterless constructor first, so the title, the visibility and the empty
        ' customer list exist before loading.
        Me.New()
        'Darf nicht leer sein.
        '@customerFilePath : Der Customer DateiPfad
        If String.IsNullOrWhiteSpace(customerFilePath) Then
            ' Whitespace-only paths are rejected too, with ArgumentNullException in both cases.
            Throw New ArgumentNullException("customerFilePath")
        End If

        _CustomerFilePath = customerFilePath

        ' Fills the list created in the parameterless constructor from the given XML file.
        Customers.LoadCustomersFromXml(CustomerFilePath)

        ' Restores the customer chosen in the last session. With no match, FirstOrDefault gives
        ' Nothing, which equals the initial field, so the setter does nothing and no CES file is
        ' loaded yet. With a match, the setter saves the same number again and loads the file.
        Me.SelectedCustomer = (From cust In Customers Where cust.CustomerNumber = My.Settings.LastSelectedCustomerId).FirstOrDefault

    End Sub

    ''' <summary>
    ''' Lädt die Profile der ausgewählten Datei neu.
    ''' </summary>
    Private Sub LoadCesFile()
        ' Every call builds a new CesFile object, even for an unchanged path, so bindings always
        ' receive a fresh object and profile list.
        Dim xmlpath As String
        If IsAdmin Then
            ' An admin with no customer has no file; both notices are still raised so bound lists
            ' empty out.
            If SelectedCustomer Is Nothing Then
                _cesFile = Nothing
                OnPropertyChanged("CesFile")
                OnPropertyChanged("CesProfiles")
                Return
            End If

            ' The folder of the customer XML is passed as the base; for C:\Data\Kunden.xml the
            ' argument is C:\Data.
            xmlpath = SelectedCustomer.GetCesFilePath(System.IO.Path.GetDirectoryName(CustomerFilePath))
            _cesFile = New CesFile(xmlpath)
            OnPropertyChanged("CesFile")
            OnPropertyChanged("CesProfiles")
        Else
            ' Non-admins ignore the selected customer and always use the path from this shared
            ' method.
            xmlpath = CesFile.GetCesPathFromRegistry()
            _cesFile = New CesFile(xmlpath)
            OnPropertyChanged("CesFile")
            OnPropertyChanged("CesProfiles")
        End If

    End Sub


    ''' <summary>
    ''' Lädt die aktuell angezeigte Profilliste neu.
    ''' </summary>
    Private Sub RefreshProfiles()
        ' Reloading the file is the whole refresh; the profile selection is left as it is.
        LoadCesFile()
    End Sub

    Private Overloads Sub OpenCustomerDetails(createNew As Boolean)

        Dim vm As CustomerDetailsViewModel
        If createNew Then
            ' A brand-new customer always gets an editable AD key.
            vm = New CustomerDetailsViewModel(Me, New Api.Customer)
            vm.IsADKeyEditable = True
        Else
            If SelectedCustomer Is Nothing Then
                MessageBox.Show("Bitte wählen Sie zuerst den Kunden aus, den Sie bearbeiten möchten.", "Bearbeiten", MessageBoxButton.OK, MessageBoxImage.Exclamation)
                Return
            Else
                vm = New CustomerDetailsViewModel(Me, SelectedCustomer)
                With vm
                    ' An existing customer's AD key stays editable only while it is still blank,
                    ' so once a key is set this window cannot change it.
                    If String.IsNullOrWhiteSpace(SelectedCustomer.ActiveDirectoryKey) Then
                        .IsADKeyEditable = True
                    Else
                        .IsADKeyEditable = False
                    End If

                End With
            End If

        End If

        ' Both branches reach this point with vm set; the early Return covers the case with no
        ' selection.
        AddHandler vm.CustomerSaved, AddressOf OnCustomerSaved

        Dim details As New CustomerDetailsWindow With {
            .DataContext = vm
        }
        ' Removes the handler when the window closes, so a closed window's view model no longer
        ' calls back into this one. Each opened window adds and later removes its own handler.
        AddHandler details.Closed, Sub(s As Object, e As EventArgs)
                                       RemoveHandler vm.CustomerSaved, AddressOf OnCustomerSaved
                                   End Sub

        ' Show is non-modal, so this method returns at once and several detail windows can be open
        ' together.
        details.Show()

    End Sub

    Sub OnCustomerSaved()

        ' Tells bindings the customer list may have changed, since the Customers property raises
        ' nothing itself.
        OnPropertyChanged("Customers")
        LoadCesFile()
        'Erstes Profil der Liste wird ausgewählt, wenn es vorhanden ist.
        If CesProfiles IsNot Nothing AndAlso CesProfiles.Any Then
            ' After the reload the first profile is selected, or Nothing if the file has none or
            ' is missing.
            SelectedProfile = CesProfiles.First
        Else
            SelectedProfile = Nothing
        End If

    End Sub


    Private Sub SaveLastSelectedCustomerId()
        ' A cleared selection leaves the stored number unchanged, so the next start restores the
        ' last real customer.
        If SelectedCustomer IsNot Nothing Then
            My.Settings.LastSelectedCustomerId = SelectedCustomer.CustomerNumber
            ' Persists the setting across sessions; the path constructor reads it back.
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Setzt das ausgewählte Profil als Default-Profil für die Anmeldung.
    ''' </summary>
    Sub SetSelectedAsDefault()
        ' Nothing to do without a selection or when it is already the default.
        If SelectedProfile Is Nothing OrElse SelectedProfile.IsDefault Then Return

        ' The swap only looks within the same ProductId. With A (product 1, default) and B
        ' (product 1) selected, A is cleared and saved, then B is marked and saved; defaults of
        ' other products stay.
        Dim defaultProfile As CesProfile = (From s In CesProfiles Where s.ProductId = SelectedProfile.ProductId AndAlso s.IsDefault).FirstOrDefault
        If defaultProfile IsNot Nothing Then
            defaultProfile.IsDefault = False
            ' Each profile is saved separately, first the old default, then the new one.
            defaultProfile.Save()
        End If
        SelectedProfile.IsDefault = True
        SelectedProfile.Save()

    End Sub

#Region " Commands "


    ''' <summary>
    ''' Erstellt ein neues Profil
    ''' </summary>
    Public ReadOnly Property CreateProfileCommand As ICommand
        Get
            If _CreateProfile Is Nothing Then
                ' CanExecute is always True for these commands, so buttons stay enabled and each
                ' method checks its own preconditions.
                _CreateProfile = New RelayCommand(Sub() CreateProfile(), Function() True)
            End If
            Return _CreateProfile
        End Get
    End Property

    Private Sub CreateProfile()

        ' Without a loaded file, for example an admin with no customer, this returns silently.
        If CesFile Is Nothing Then Return
        Try
            Dim form As New FormProfileDetails()

            ' The new profile is added to the file's list before the form opens; nothing in this
            ' method saves it.
            Dim newCesProfile = CesFile.Profiles.AddNew
            form.CesProfile = newCesProfile
            ' Non-modal, like the profile details form opened below.
            form.Show()
        Catch ex As Exception
            MessageBox.Show("Es ist ein Fehler beim erstellen eines neuen Profils aufgetreten:" & vbCrLf &
                ex.Message, "Fehler", MessageBoxButton.OK, MessageBoxImage.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Bearbeitet ein Profil
    ''' </summary>
    Public ReadOnly Property OpenProfileDetailsCommand As ICommand
        Get
            If _OpenProfileDetails Is Nothing Then
                _OpenProfileDetails = New RelayCommand(Sub() OpenProfileDetails(), Function() True)
            End If
            Return _OpenProfileDetails
        End Get
    End Property

    Private Sub OpenProfileDetails()
        ' Without a selection the user is warned and no form opens.
        If SelectedProfile Is Nothing Then
            MessageBox.Show("Bitte wählen Sie zuerst das Profil aus, das Sie bearbeiten möchten.", "Bearbeiten", MessageBoxButton.OK, MessageBoxImage.Exclamation)
            Return
        End If
        Dim form As New FormProfileDetails With {.CesProfile = SelectedProfile}

        form.Show()
    End Sub

    ''' <summary>
    ''' Kopiert ein Profil
    ''' </summary>
    Public ReadOnly Property CopyProfileCommand As ICommand
        Get
            If _CopyProfile Is Nothing Then
                _CopyProfile = New RelayCommand(Sub() CopyProfile(), Function() True)
            End If
            Return _CopyProfile
        End Get
    End Property

    Private Sub CopyProfile()
        If SelectedProfile Is Nothing Then
            MessageBox.Show("Bitte wählen Sie zuerst das Profil aus, das Sie kopieren möchten.", "Kopieren", MessageBoxButton.OK, MessageBoxImage.Exclamation)
            Return
        End If
        Try
            ' A selected profile implies a loaded file here; any error in adding or saving is
            ' caught below and shown.
            Dim newCesProfile = CesFile.Profiles.AddNew

            ' The copy's name gets a suffix; "Main" becomes "Main_Kopie".
            newCesProfile.Name = String.Format("{0}_Kopie", SelectedProfile.Name)
            newCesProfile.ProductId = SelectedProfile.ProductId
            newCesProfile.DBType = SelectedProfile.DBType
            newCesProfile.DBName = SelectedProfile.DBName
            newCesProfile.DBUser = SelectedProfile.DBUser
            newCesProfile.DBPassword = SelectedProfile.DBPassword
            newCesProfile.DBServerName = SelectedProfile.DBServerName
            newCesProfile.DBPath = SelectedProfile.DBPath
            newCesProfile.ReportsPath = SelectedProfile.ReportsPath
            newCesProfile.BabPath = SelectedProfile.BabPath
            ' The copy is never a default, so the original keeps its default role for that
            ' product.
            newCesProfile.IsDefault = False
            newCesProfile.CanCreateDB = SelectedProfile.CanCreateDB
            newCesProfile.TrustedConnection = SelectedProfile.TrustedConnection
            ' Saves the whole file once all fields are copied; the copy is not selected
            ' afterwards.
            _cesFile.Save()
        Catch ex As Exception
            MessageBox.Show("Es ist ein Fehler beim kopieren des Profils aufgetreten:" & vbCrLf &
                ex.Message, "Fehler", MessageBoxButton.OK, MessageBoxImage.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Löscht ein Profil 
    ''' </summary>
    Public ReadOnly Property DeleteProfileCommand As ICommand
        Get
            If _DeleteProfile Is Nothing Then
                _DeleteProfile = New RelayCommand(Sub() DeleteProfile(), Function() True)
            End If
            Return _DeleteProfile
        End Get
    End Property
    Private Sub DeleteProfile()
        If SelectedProfile Is Nothing Then
            MessageBox.Show("Bitte wählen Sie zuerst das Profil aus, das Sie löschen möchten.", "Profil Löschen", MessageBoxButton.OK, MessageBoxImage.Exclamation)
            Return
        End If
        ' Nothing is removed unless the user answers Yes.
        If MessageBox.Show(String.Format("Soll das Profil ""{0}"" wirklich gelöscht werden?", SelectedProfile.Name), "Profil Löschen?", MessageBoxButton.YesNo, MessageBoxImage.Question) = MessageBoxResult.Yes Then
            Try
                _cesFile.Profiles.Remove(SelectedProfile)
                ' Saved right after removal, so the deletion is written before the selection
                ' moves.
                _cesFile.Save()
                CesProfiles.Remove(SelectedProfile)
                If CesProfiles.Any Then
                    ' Selection falls back to the first remaining profile, or Nothing when the
                    ' list is empty.
                    SelectedProfile = CesProfiles.First
                Else
                    SelectedProfile = Nothing
                End If

                MessageBox.Show("Das Profil wurde erfolgreich gelöscht.", "Profil Löschen", MessageBoxButton.OK, MessageBoxImage.Information)
            Catch ex As Exception
                MessageBox.Show("Es ist ein Fehler beim löschen des Profils aufgetreten: " & vbCrLf & ex.Message, "Fehler", MessageBoxButton.OK, MessageBoxImage.Error)
            End Try
        End If


    End Sub

    Public ReadOnly Property PrintProfileCommand As ICommand
        Get
            If _PrintProfile Is Nothing Then
                _PrintProfile = New RelayCommand(Sub() PrintProfile(), Function() True)
            End If
            Return _PrintProfile
        End Get
    End Property

    Private Sub PrintProfile()
        MessageBox.Show("Diese Funktion ist noch nicht implementiert.", "Drucken", MessageBoxButton.OK, MessageBoxImage.Information)
    End Sub

    Public ReadOnly Property RefreshProfilesCommand As ICommand
        Get
            If _RefreshProfiles Is Nothing Then
                ' Refresh shares LoadCesFile with every other reload path.
                _RefreshProfiles = New RelayCommand(Sub() RefreshProfiles(), Function() True)
            End If
            Return _RefreshProfiles
        End Get
    End Property

    Public ReadOnly Property ChangeCesPathDirCommand As ICommand
        Get
            If _ChangeCesPathDir Is Nothing Then
                _ChangeCesPathDir = New RelayCommand(Sub() ChangeCesPathDir(), Function() True)
            End If
            Return _ChangeCesPathDir
        End Get
    End Property
    ''' <summary>
    ''' Ändert das Verzeichnis wo die Cesdatei liegt
    ''' </summary>
    Private Sub ChangeCesPathDir()
        Dim window As New FormPathChange
        ' ShowDialog blocks until the path form closes; the reload runs afterwards whether or not
        ' the path changed.
        window.ShowDialog()
        LoadCesFile()
    End Sub

    Public ReadOnly Property ChangePasswordCommand As ICommand
        Get
            If _ChangePassword Is Nothing Then
                _ChangePassword = New RelayCommand(Sub() ChangePassword(), Function() True)
            End If
            Return _ChangePassword
        End Get
    End Property
    ''' <summary>
    ''' Ändert das Passwort in der CesFile.
    ''' </summary>
    Private Sub ChangePassword()
        If CesFile Is Nothing Then Return
        ' The password form works on the currently loaded file; errors while it is open are caught
        ' and shown.
        Dim form As New FormPassword(CesFile)
        Try
            form.ShowDialog()
        Catch ex As Exception
            MessageBox.Show("Es ist ein Fehler aufgetreten:" & vbCrLf & ex.Message, "Fehler", MessageBoxButton.OK, MessageBoxImage.Error)
        End Try
    End Sub
#Region " Customers "

    Public ReadOnly Property CreateCustomerCommand As ICommand
        Get
            If _CreateCustomer Is Nothing Then
                _CreateCustomer = New RelayCommand(Sub() CreateCustomer(), Function() True)
            End If
            Return _CreateCustomer
        End Get
    End Property

    Friend Overloads Sub CreateCustomer()
        ' Creating and editing share one method; True starts from a new, empty customer.
        OpenCustomerDetails(True)
    End Sub

    Public ReadOnly Property OpenCustomerDetailsCommand As ICommand
        Get
            If _OpenCustomerDetails Is Nothing Then
                _OpenCustomerDetails = New RelayCommand(Sub() OpenCustomerDetails(), Function() True)
            End If
            Return _OpenCustomerDetails
        End Get
    End Property

    ''' <summary>
    ''' Bearbeitet Kundendetails
    ''' </summary>
    Private Overloads Sub OpenCustomerDetails()
        OpenCustomerDetails(False)
    End Sub


    Public ReadOnly Property DeleteCustomerCommand As ICommand
        Get
            If _DeleteCustomer Is Nothing Then
                _DeleteCustomer = New RelayCommand(Sub() DeleteCustomer(), Function() True)
            End If
            Return _DeleteCustomer
        End Get
    End Property
    ''' <summary>
    ''' Löscht den ausgewählten Customer und gibt zusätzlich die Möglichkeit, den Ordner unter ..
    '''   ..\C$\Programme\IXTELIX\Customers\ mit allem Inhalt zu entfernen.
    ''' </summary>
    Private Sub DeleteCustomer()

        ' The folder to delete is built below as CustomerFolder\CustomerNumber; D:\Kunden and 1001
        ' give D:\Kunden\1001.
        Dim customerFolder As String = Customers.CustomerFolder

        If SelectedCustomer Is Nothing Then
            MessageBox.Show("Bitte wählen Sie zuerst den Kunden aus, den Sie löschen möchten.", "Kunden löschen", MessageBoxButton.OK, MessageBoxImage.Exclamation)
            Return
        End If

        If MessageBox.Show(String.Format("Möchtest du den Kunden ""{0}"" wirklich löschen?", SelectedCustomer.CompanyName), "Kunden löschen", MessageBoxButton.YesNo, MessageBoxImage.Question) = MessageBoxResult.Yes Then

            'Kunden löschen?
            Dim deleteCustomer As Boolean = True

            'Kundenordner löschen?
            Dim deleteCustomerFolder As Boolean

            If MessageBox.Show(String.Format("Möchtest du auch den Profilordner '{0}' löschen?", SelectedCustomer.CustomerNumber), "Ordner löschen", MessageBoxButton.YesNo, MessageBoxImage.Question) = MessageBoxResult.Yes Then
                ' The share is removed before the folder, and even when the folder does not exist.
                HelperFunctions.DeleteShare(SelectedCustomer.GetShareName)

                Dim folder As String = $"{customerFolder}\{SelectedCustomer.CustomerNumber}"

                ' A missing folder is skipped silently; deleteCustomerFolder stays False, so the
                ' plain success message is shown.
                If IO.Directory.Exists(folder) Then
                    Try
                        ' Deletes recursively with all contents; on failure the error is shown and
                        ' the customer is still removed.
                        IO.Directory.Delete(folder, True)
                        deleteCustomerFolder = True
                    Catch ex As Exception
                        MessageBox.Show($"Fehler beim Löschen des Kundenordners: {ex.Message}", "Fehler", MessageBoxButton.OK, MessageBoxImage.Error)
                    End Try
                End If

            End If

            ' deleteCustomer is set True above and not changed, so the customer is removed
            ' whatever happened to the folder.
            If deleteCustomer Then
                Customers.Remove(SelectedCustomer)
                ' The list is written back to the XML before the selection changes.
                Customers.SaveCustomersToXml()
                If Customers.Count > 0 Then
                    ' Reselecting through the property saves the new number and reloads the CES
                    ' file for the first remaining customer.
                    Me.SelectedCustomer = Customers(0)
                Else
                    Me.SelectedCustomer = Nothing
                End If
                If deleteCustomerFolder Then
                    MessageBox.Show("Der Kunde sowie der Ordner wurde erfolgreich gelöscht.", "Kunden löschen", MessageBoxButton.OK, MessageBoxImage.Information)
                Else
                    MessageBox.Show("Der Kunde wurde erfolgreich gelöscht.", "Kunden löschen", MessageBoxButton.OK, MessageBoxImage.Information)
                End If
            End If

        End If

    End Sub


    Public ReadOnly Property ChangePathDirToCustomersCommand As ICommand
        Get
            If _ChangePathDirToCustomers Is Nothing Then
                ' The command takes a Window as its parameter, unlike the parameterless commands
                ' above.
                _ChangePathDirToCustomers = New RelayCommand(Of Window)(Sub(win As Window) ChangePathDirToCustomers(win), Function(win As Window) True)
            End If
            Return _ChangePathDirToCustomers
        End Get
    End Property
    ''' <summary>
    ''' Ändert das allgemeine Speicherverzeichnis für die Customers.
    ''' </summary>
    Private Sub ChangePathDirToCustomers(win As Window)

        ' Only reloads when the helper reports a change; the new path is then read from
        ' GetCustomerFile, not from the dialog.
        If HelperFunctions.ChangeCustomerFilePath(System.IO.Path.GetDirectoryName(CustomerFilePath)) Then
            _CustomerFilePath = HelperFunctions.GetCustomerFile()
            Customers.LoadCustomersFromXml(CustomerFilePath)
            If Customers.Count > 0 Then
                ' The first customer of the newly loaded list is selected, which saves its number
                ' and loads its CES file.
                Me.SelectedCustomer = Customers.FirstOrDefault
            Else
                Me.SelectedCustomer = Nothing
            End If

        End If
    End Sub
#End Region

    ''' <summary>
    ''' Schliesst die Anwendung.
    ''' </summary>
    Public ReadOnly Property CloseApplicationCommand As ICommand
        Get
            If _CloseApplication Is Nothing Then
                _CloseApplication = New RelayCommand(Sub() CloseApplication(), Function() True)
            End If
            Return _CloseApplication
        End Get
    End Property
    Private Sub CloseApplication()

        ' Shuts down the whole WPF application, not just this window.
        Application.Current.Shutdown()

    End Sub
#End Region

#Region " INotifyPropertyChanged "

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Sub OnPropertyChanged(<CallerMemberName> Optional ByVal propertyName As String = Nothing)
        ' Blank names are dropped, so no "all properties changed" notice with an empty name is
        ' ever raised.
        If Not String.IsNullOrWhiteSpace(propertyName) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

#End Region

End Class
