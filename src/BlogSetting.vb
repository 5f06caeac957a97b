''' <summary>
''' One blog of the list: its addresses, its title and how to log into it. BlogList keys its rows by
''' ID.ToString, so every new setting gets a new ID.
''' </summary>
<Serializable()> _
Public Class BlogSetting

    Public Enum ServiceTypes
        Blogger
    End Enum

    Public ReadOnly Property ID() As Guid = Guid.NewGuid
    Public Property Title() As String = ""
    Public Property BlogURL() As String = ""
    Public Property FeedURL() As String = ""
    Public Property PostURL() As String = ""
    Public Property SelfFeedURL() As String = ""
    Public Property BloggerBlogID() As String = ""
    Public Property UserName() As String = ""
    ''' <summary>
    ''' "Log into Blogger when backing up this feed": Back Up asks for the login through LoginDialog.
    ''' </summary>
    Public Property RequiresLogIn() As Boolean
    Public Property ServiceType() As ServiceTypes

End Class
