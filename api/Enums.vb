Public Enum StatusType
    none
    ok
    [error]
End Enum

Public Enum Products
    None = 0
    Winhose
    Thesauros
    Topal
    Server
End Enum

Public Enum DatabaseType
    None = 0
    ''' <summary>SQL Anywhere: a database file in the profile's DB folder.</summary>
    Anywhere = 1
    SqlServer
    MSAccess
    Topal
End Enum

Public Enum ProductPartner
    None
    IxteLix
    Sg
    Sage
End Enum

''' <summary>
''' An entry of the product and database-type lists of the profile form.
''' </summary>
Public Class EnumItem
    Public Property Name As String
    Public Property Value As Object

    Friend Shared Function ListOf(enumType As Type) As List(Of EnumItem)
        Return [Enum].GetValues(enumType).Cast(Of Object).Select(Function(v) New EnumItem With {.Name = v.ToString, .Value = v}).ToList
    End Function
End Class
