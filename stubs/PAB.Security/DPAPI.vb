' Stand-in for PAB.Security.DPAPI: protects strings with the Windows Data Protection API.

''' <summary>
''' Protects and unprotects strings for the current user, as base64 text.
''' </summary>
Public Class DPAPI

    ''' <summary>
    ''' Protects text with the entropy and returns the protected bytes as base64.
    ''' </summary>
    Public Shared Function ProtectData(ByVal text As String, ByVal entropy As String) As String
        Dim data As Byte() = Encoding.UTF8.GetBytes(If(text, ""))
        Dim sealedData As Byte() = ProtectedData.Protect(data, Encoding.UTF8.GetBytes(If(entropy, "")), DataProtectionScope.CurrentUser)
        Return Convert.ToBase64String(sealedData)
    End Function

    ''' <summary>
    ''' Unprotects base64 text made by ProtectData; an empty or Nothing value gives "".
    ''' </summary>
    Public Shared Function UnProtectData(ByVal text As String, ByVal entropy As String) As String
        If String.IsNullOrEmpty(text) Then
            Return ""
        End If
        Dim data As Byte() = ProtectedData.Unprotect(Convert.FromBase64String(text), Encoding.UTF8.GetBytes(If(entropy, "")), DataProtectionScope.CurrentUser)
        Return Encoding.UTF8.GetString(data)
    End Function

End Class
