' Stand-in for Google.GData.Client.GDataRequestException: a feed request answered with an HTTP error.

''' <summary>
''' Thrown when the server answers a query with an HTTP error.
''' </summary>
Public Class GDataRequestException
    Inherits Exception

    Public Sub New(ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
    End Sub

End Class
