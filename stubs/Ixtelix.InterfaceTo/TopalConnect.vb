' Stand-in for the outside library Ixtelix.InterfaceTo and the Topal server behind it (not to be
' had here): the server named in the profile answers when its name resolves to an address.
Imports System.Net
Imports Ixtelix.Ces.Api

Public Class TopalConnect

    ''' <summary>
    ''' Returns the server's answer, or an empty string with the reason in errorMessages.
    ''' </summary>
    Public Function ConnectTopal(profile As CesProfile, testOnly As Boolean, ByRef errorMessages As String) As String
        If String.IsNullOrWhiteSpace(profile.DBServerName) Then
            errorMessages = "Es wurde kein Topal Server angegeben."
            Return String.Empty
        End If
        Try
            Dim address = Dns.GetHostAddresses(profile.DBServerName).First()
            Return $"Topal Server ""{profile.DBServerName}"" ({address}) antwortet für das Profil ""{profile.Name}""."
        Catch ex As Exception
            errorMessages = $"Topal Server ""{profile.DBServerName}"": {ex.Message}"
            Return String.Empty
        End Try
    End Function

End Class
