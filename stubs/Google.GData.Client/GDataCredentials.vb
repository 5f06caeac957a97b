' Stand-in for Google.GData.Client.GDataCredentials: a user name and password for a service.

''' <summary>
''' The user name and password sent with each query.
''' </summary>
Public Class GDataCredentials

    Public Sub New(ByVal username As String, ByVal password As String)
        Me.Username = username
        Me.Password = password
    End Sub

    Friend ReadOnly Property Username As String

    Friend ReadOnly Property Password As String

End Class
