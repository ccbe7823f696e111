Imports System.Drawing
Imports System.Reflection
Imports System.Runtime.CompilerServices

''' <summary>
''' One connection profile of a CES file. The values that the file stores are kept by name, so that
''' an edit can be cancelled and changes since the last save can be told.
''' </summary>
Public Class CesProfile
    Implements IEditableObject, INotifyPropertyChanged

    ''' <summary>
    ''' The properties that the CES file stores, in file order.
    ''' </summary>
    Friend Shared ReadOnly StoredProperties As PropertyInfo() = {
        "Name", "ProductId", "DBType", "DBName", "DBUser", "DBPassword", "DBServerName", "DBPath",
        "ReportsPath", "BabPath", "IsDefault", "CanCreateDB", "TrustedConnection", "Status"
    }.Select(Function(n) GetType(CesProfile).GetProperty(n)).ToArray

    Private _values As New Dictionary(Of String, Object)
    Private _saved As Dictionary(Of String, Object)
    Private _beforeEdit As Dictionary(Of String, Object)

    Public Sub New()
        For Each p In StoredProperties
            _values(p.Name) = If(p.PropertyType Is GetType(String), "", Activator.CreateInstance(p.PropertyType))
        Next
        _saved = New Dictionary(Of String, Object)(_values)
    End Sub

    ''' <summary>
    ''' The file this profile belongs to.
    ''' </summary>
    Public Property CesFile As CesFile
        Get
            Return _cesFile
        End Get
        Friend Set(value As CesFile)
            _cesFile = value
        End Set
    End Property
    Private _cesFile As CesFile

    ''' <summary>
    ''' True from AddNew until the changes are accepted or saved.
    ''' </summary>
    Public Property IsNew As Boolean
        Get
            Return _isNew
        End Get
        Friend Set(value As Boolean)
            _isNew = value
        End Set
    End Property
    Private _isNew As Boolean

    ''' <summary>
    ''' True for a new profile, or when a stored value differs from the one last loaded or saved.
    ''' </summary>
    Public ReadOnly Property HasChanges As Boolean
        Get
            Return IsNew OrElse StoredProperties.Any(Function(p) Not Object.Equals(_values(p.Name), _saved(p.Name)))
        End Get
    End Property

#Region " Stored values "

    Public Property Name As String
        Get
            Return GetValue()
        End Get
        Set(value As String)
            SetValue(value)
        End Set
    End Property

    Public Property ProductId As Products
        Get
            Return GetValue()
        End Get
        Set(value As Products)
            SetValue(value)
        End Set
    End Property

    Public Property DBType As DatabaseType
        Get
            Return GetValue()
        End Get
        Set(value As DatabaseType)
            SetValue(value)
        End Set
    End Property

    Public Property DBName As String
        Get
            Return GetValue()
        End Get
        Set(value As String)
            SetValue(value)
        End Set
    End Property

    Public Property DBUser As String
        Get
            Return GetValue()
        End Get
        Set(value As String)
            SetValue(value)
        End Set
    End Property

    Public Property DBPassword As String
        Get
            Return GetValue()
        End Get
        Set(value As String)
            SetValue(value)
        End Set
    End Property

    Public Property DBServerName As String
        Get
            Return GetValue()
        End Get
        Set(value As String)
            SetValue(value)
        End Set
    End Property

    Public Property DBPath As String
        Get
            Return GetValue()
        End Get
        Set(value As String)
            SetValue(value)
        End Set
    End Property

    Public Property ReportsPath As String
        Get
            Return GetValue()
        End Get
        Set(value As String)
            SetValue(value)
        End Set
    End Property

    Public Property BabPath As String
        Get
            Return GetValue()
        End Get
        Set(value As String)
            SetValue(value)
        End Set
    End Property

    Public Property IsDefault As Boolean
        Get
            Return GetValue()
        End Get
        Set(value As Boolean)
            SetValue(value)
        End Set
    End Property

    Public Property CanCreateDB As Boolean
        Get
            Return GetValue()
        End Get
        Set(value As Boolean)
            SetValue(value)
        End Set
    End Property

    Public Property TrustedConnection As Boolean
        Get
            Return GetValue()
        End Get
        Set(value As Boolean)
            SetValue(value)
        End Set
    End Property

    ''' <summary>
    ''' The result of the last profile test.
    ''' </summary>
    Public Property Status As StatusType
        Get
            Return GetValue()
        End Get
        Set(value As StatusType)
            SetValue(value)
            OnPropertyChanged("StatusImage")
        End Set
    End Property

    Private Function GetValue(<CallerMemberName> Optional name As String = Nothing) As Object
        Return _values(name)
    End Function

    Private Sub SetValue(value As Object, <CallerMemberName> Optional name As String = Nothing)
        ' A cleared text box gives Nothing; the file keeps an empty text.
        If value Is Nothing AndAlso TypeOf _values(name) Is String Then value = ""
        If Object.Equals(_values(name), value) Then Return
        _values(name) = value
        OnPropertyChanged(name)
    End Sub

#End Region

    Public ReadOnly Property StatusImage As Image
        Get
            Return TestLog.GetStatusImage(Status)
        End Get
    End Property

    Public ReadOnly Property TestLogs As New TestLogs

    Public ReadOnly Property ProductList As List(Of EnumItem) = EnumItem.ListOf(GetType(Products))

    Public ReadOnly Property DatabaseList As List(Of EnumItem) = EnumItem.ListOf(GetType(DatabaseType))

    ''' <summary>
    ''' The file of an Anywhere (.db) or Access (.mdb) database: DBName in the folder DBPath.
    ''' </summary>
    Public Function GetAnyDBFullPath() As String
        Return Path.Combine(DBPath, DBName & If(DBType = DatabaseType.MSAccess, ".mdb", ".db"))
    End Function

    ''' <summary>
    ''' The ODBC connection string for the profile's database type; empty for none and Topal.
    ''' </summary>
    Public ReadOnly Property ConnectionString As String
        Get
            Select Case DBType
                Case DatabaseType.Anywhere
                    Return $"Driver={{SQL Anywhere 17}};DatabaseFile={GetAnyDBFullPath()};DatabaseName={DBName};UID=dba;PWD=sql"
                Case DatabaseType.SqlServer
                    Return GetServerConnectionString(DBUser, DBPassword, TrustedConnection) & $"Database={DBName};"
                Case DatabaseType.MSAccess
                    Return $"Driver={{Microsoft Access Driver (*.mdb, *.accdb)}};Dbq={GetAnyDBFullPath()};Uid={DBUser};Pwd={DBPassword};"
                Case Else
                    Return String.Empty
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Connects to the profile's SQL Server without choosing a database.
    ''' </summary>
    Friend Function GetServerConnectionString(user As String, password As String, Optional trusted As Boolean = False) As String
        Dim login = If(trusted, "Trusted_Connection=Yes;", $"Uid={user};Pwd={password};")
        Return $"Driver={{SQL Server}};Server={DBServerName};{login}"
    End Function

    ''' <summary>
    ''' Saves the whole file this profile belongs to.
    ''' </summary>
    Public Sub Save()
        CesFile.Save()
    End Sub

#Region " Load, accept and edit "

    Friend Function ToXml() As XElement
        Return New XElement("Profile", StoredProperties.Select(Function(p) New XAttribute(p.Name, _values(p.Name))))
    End Function

    Friend Shared Function FromXml(element As XElement, file As CesFile) As CesProfile
        Dim profile As New CesProfile With {.CesFile = file}
        For Each p In StoredProperties
            Dim text = element.Attribute(p.Name)?.Value
            If text IsNot Nothing Then profile._values(p.Name) = TypeDescriptor.GetConverter(p.PropertyType).ConvertFromInvariantString(text)
        Next
        profile.AcceptChanges()
        Return profile
    End Function

    Friend Sub AcceptChanges()
        _saved = New Dictionary(Of String, Object)(_values)
        IsNew = False
    End Sub

    Public Sub BeginEdit() Implements IEditableObject.BeginEdit
        If _beforeEdit Is Nothing Then _beforeEdit = New Dictionary(Of String, Object)(_values)
    End Sub

    Public Sub EndEdit() Implements IEditableObject.EndEdit
        _beforeEdit = Nothing
    End Sub

    ''' <summary>
    ''' Restores the values that the profile had at BeginEdit.
    ''' </summary>
    Public Sub CancelEdit() Implements IEditableObject.CancelEdit
        If _beforeEdit Is Nothing Then Return
        _values = _beforeEdit
        _beforeEdit = Nothing
        For Each p In StoredProperties
            OnPropertyChanged(p.Name)
        Next
    End Sub

#End Region

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Private Sub OnPropertyChanged(name As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
    End Sub

End Class
