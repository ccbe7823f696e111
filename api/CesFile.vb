Imports Microsoft.Win32

''' <summary>
''' The CES file (atusces.txt): the password and the profiles, kept as XML.
''' </summary>
Public Class CesFile

    Private ReadOnly _path As String

    ''' <summary>
    ''' Loads the file, or starts an empty one when it does not exist yet.
    ''' </summary>
    Public Sub New(path As String)
        _path = path
        Profiles = New CesProfiles(Me)
        If Not File.Exists(path) Then Return
        Dim root = XElement.Load(path)
        Password = root.@Password
        For Each element In root.Elements("Profile")
            Profiles.Add(CesProfile.FromXml(element, Me))
        Next
    End Sub

    Public ReadOnly Property Profiles As CesProfiles

    Public Property Password As String = ""

    ''' <summary>
    ''' Set at start; not stored in the file.
    ''' </summary>
    Public Property ProductPartner As ProductPartner

    ''' <summary>
    ''' Writes the password and every profile to the file; what is written counts as accepted.
    ''' </summary>
    Public Sub Save()
        Dim root As New XElement("Ces", New XAttribute("Password", If(Password, "")), Profiles.Select(Function(p) p.ToXml))
        root.Save(_path)
        Profiles.AcceptChanges()
    End Sub

    ''' <summary>
    ''' The full path of atusces.txt that the share tool's CesPath action keeps in the registry,
    ''' or Nothing when none is kept.
    ''' </summary>
    Public Shared Function GetCesPathFromRegistry() As String
        Using key = Registry.LocalMachine.OpenSubKey("Software\IXTELIX\CES")
            Return key?.GetValue("CesPath")
        End Using
    End Function

End Class
