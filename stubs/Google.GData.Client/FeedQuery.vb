' Stand-in for Google.GData.Client.FeedQuery: the address of a feed to query.

''' <summary>
''' Holds the address that Service.Query fetches.
''' </summary>
Public Class FeedQuery

    ''' <summary>
    ''' The feed's address.
    ''' </summary>
    Public Property Uri As System.Uri

End Class
