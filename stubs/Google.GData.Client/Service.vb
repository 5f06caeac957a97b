' Stand-in for Google.GData.Client.Service: queries an Atom feed over HTTP.

''' <summary>
''' Fetches Atom feeds with the given credentials and request settings.
''' </summary>
Public Class Service

    Private _applicationName As String

    Public Sub New(ByVal serviceName As String, ByVal applicationName As String)
        Me._applicationName = applicationName
        Me.RequestFactory = New GDataRequestFactory
    End Sub

    ''' <summary>
    ''' Sent as HTTP Basic authorization with each query, when set.
    ''' </summary>
    Public Property Credentials As GDataCredentials

    ''' <summary>
    ''' Connection settings for the queries.
    ''' </summary>
    Public ReadOnly Property RequestFactory As GDataRequestFactory

    ''' <summary>
    ''' Gets the feed at the query's address. An HTTP error answer throws GDataRequestException.
    ''' </summary>
    Public Function Query(ByVal feedQuery As FeedQuery) As AtomFeed
        Dim request As HttpWebRequest = CType(WebRequest.Create(feedQuery.Uri), HttpWebRequest)
        request.KeepAlive = Me.RequestFactory.KeepAlive
        request.UserAgent = Me._applicationName
        If Me.RequestFactory.Proxy IsNot Nothing Then
            request.Proxy = Me.RequestFactory.Proxy
        End If
        If Me.Credentials IsNot Nothing Then
            Dim pair As String = Me.Credentials.Username & ":" & Me.Credentials.Password
            request.Headers("Authorization") = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(pair))
        End If
        Try
            Using response As WebResponse = request.GetResponse(), stream As Stream = response.GetResponseStream()
                Dim document As New XmlDocument
                document.Load(stream)
                Return New AtomFeed(document.DocumentElement)
            End Using
        Catch ex As WebException When ex.Response IsNot Nothing
            Throw New GDataRequestException("Execution of request failed: " & feedQuery.Uri.ToString, ex)
        End Try
    End Function

End Class
