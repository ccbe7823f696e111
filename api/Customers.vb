Imports System.Collections.ObjectModel
Imports System.Runtime.CompilerServices
Imports System.Xml.Serialization

''' <summary>
''' The customers of the admin mode, kept in Customers.xml.
''' </summary>
Public Class Customers
    Inherits ObservableCollection(Of Customer)

    ''' <summary>
    ''' Holds the customer list as an observable collection that a view can bind to, and reads or
    ''' writes it as one XML document through a single shared serializer. LoadCustomersFromXml must
    ''' run first, because it sets the path that CustomerFolder and SaveCustomersToXml rely on. Each
    ''' Customer raises PropertyChanged through SetField, and only when a value really changes. The
    ''' serializer works on a plain List(Of Customer) under a "Customers" root, so the file never
    ''' holds the collection type itself.
    ''' </summary>
    Private Shared ReadOnly Serializer As New XmlSerializer(GetType(List(Of Customer)), New XmlRootAttribute("Customers"))
    ''' <summary>
    ''' Stays Nothing until LoadCustomersFromXml runs, and a missing file still sets it, so the
    ''' first save creates the file there.
    ''' </summary>
    Private _filePath As String

    ''' <summary>
    ''' The folder of Customers.xml, which holds a profile folder for each customer.
    ''' </summary>
    Public ReadOnly Property CustomerFolder As String
        Get
            ' The folder holding Customers.xml is the base that GetCesFilePath expects: for
            ' D:\Kunden\Customers.xml it gives D:\Kunden.
            Return Path.GetDirectoryName(_filePath)
        End Get
    End Property

    ''' <summary>
    ''' Replaces the list with the customers of the file; a missing file gives an empty list.
    ''' </summary>
    Public Sub LoadCustomersFromXml(filePath As String)
        _filePath = filePath
        ' The list is cleared before the file check, so a missing file leaves an empty list rather
        ' than the customers of an earlier load.
        Clear()
        If Not File.Exists(filePath) Then Return
        Using stream = File.OpenRead(filePath)
            For Each customer In CType(Serializer.Deserialize(stream), List(Of Customer))
                ' Customers are added one by one, so bound views receive a change notice for each
                ' customer.
                Add(customer)
            Next
        End Using
    End Sub

    Public Sub SaveCustomersToXml()
        Using stream = File.Create(_filePath)
            ' The collection is copied into a List so it matches the type the serializer was built
            ' for, and File.Create overwrites the whole earlier file.
            Serializer.Serialize(stream, Me.ToList)
        End Using
    End Sub

End Class

Public Class Customer
    Implements INotifyPropertyChanged

    Private _companyName, _customerNumber, _activeDirectoryKey, _contactName, _phone, _street, _plz, _profileFilePath, _editedBy As String
    ''' <summary>
    ''' The dates are nullable, so a customer without a creation or edit date keeps Nothing instead
    ''' of a default date.
    ''' </summary>
    Private _creationDate, _editDate As Date?
    Private _isInactive As Boolean

    Public Property CompanyName As String
        Get
            Return _companyName
        End Get
        Set(value As String)
            SetField(_companyName, value)
        End Set
    End Property

    Public Property CustomerNumber As String
        Get
            Return _customerNumber
        End Get
        Set(value As String)
            SetField(_customerNumber, value)
        End Set
    End Property

    ''' <summary>
    ''' The Active Directory group that is granted the customer's share.
    ''' </summary>
    Public Property ActiveDirectoryKey As String
        Get
            Return _activeDirectoryKey
        End Get
        Set(value As String)
            SetField(_activeDirectoryKey, value)
        End Set
    End Property

    Public Property ContactName As String
        Get
            Return _contactName
        End Get
        Set(value As String)
            SetField(_contactName, value)
        End Set
    End Property

    Public Property Phone As String
        Get
            Return _phone
        End Get
        Set(value As String)
            SetField(_phone, value)
        End Set
    End Property

    Public Property Street As String
        Get
            Return _street
        End Get
        Set(value As String)
            SetField(_street, value)
        End Set
    End Property

    Public Property Plz As String
        Get
            Return _plz
        End Get
        Set(value As String)
            SetField(_plz, value)
        End Set
    End Property

    ''' <summary>
    ''' The network path of the customer's share, e.g. \\SRV01\K1042.
    ''' </summary>
    Public Property ProfileFilePath As String
        Get
            Return _profileFilePath
        End Get
        Set(value As String)
            SetField(_profileFilePath, value)
        End Set
    End Property

    Public Property CreationDate As Date?
        Get
            Return _creationDate
        End Get
        Set(value As Date?)
            SetField(_creationDate, value)
        End Set
    End Property

    Public Property EditDate As Date?
        Get
            Return _editDate
        End Get
        Set(value As Date?)
            SetField(_editDate, value)
        End Set
    End Property

    Public Property EditedBy As String
        Get
            Return _editedBy
        End Get
        Set(value As String)
            SetField(_editedBy, value)
        End Set
    End Property

    Public Property IsInactive As Boolean
        Get
            Return _isInactive
        End Get
        Set(value As Boolean)
            SetField(_isInactive, value)
        End Set
    End Property

    ''' <summary>
    ''' The share of the customer's profile folder: customer number 1042 gives K1042.
    ''' </summary>
    Public Function GetShareName() As String
        ' A customer number of Nothing gives just "K".
        Return "K" & CustomerNumber
    End Function

    ''' <summary>
    ''' The customer's CES file: customerFolder\number\atusces.txt.
    ''' </summary>
    Public Function GetCesFilePath(customerFolder As String) As String
        ' With the folder D:\Kunden and the number 1042, this gives D:\Kunden\1042\atusces.txt. A
        ' CustomerNumber of Nothing makes Path.Combine throw.
        Return Path.Combine(customerFolder, CustomerNumber, "atusces.txt")
    End Function

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' CallerMemberName fills in the calling property's name, so every setter reports itself
    ''' without naming a string.
    ''' </summary>
    Private Sub SetField(Of T)(ByRef field As T, value As T, <CallerMemberName> Optional name As String = Nothing)
        ' An equal value returns here, so setting a property to its current value raises no event.
        If Object.Equals(field, value) Then Return
        field = value
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
    End Sub

End Class
