' Stand-in for Google.GData.Client.GDataRequestFactory: connection settings for a service's requests.

''' <summary>
''' Settings applied to each HTTP request a Service makes.
''' </summary>
Public Class GDataRequestFactory

    ''' <summary>
    ''' Whether requests ask to keep the connection open.
    ''' </summary>
    Public Property KeepAlive As Boolean

    ''' <summary>
    ''' The proxy for requests; Nothing leaves the default.
    ''' </summary>
    Public Property Proxy As IWebProxy

End Class
