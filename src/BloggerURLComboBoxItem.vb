''' <summary>
''' A combo box entry tying a display title to a blog URL. It also records whether comment
''' extraction is offered for that blog.
''' </summary>
Public Class BloggerURLComboBoxItem

    Private _title As String
    Private _url As String
    Private _supportsCommentExtraction As Boolean

    Property Title() As String
        Get
            Return Me._title
        End Get
        Set(ByVal value As String)
            Me._title = value
        End Set
    End Property

    Property URL() As String
        Get
            Return Me._url
        End Get
        Set(ByVal value As String)
            Me._url = value
        End Set
    End Property

    Property SupportsCommentExtraction() As Boolean
        Get
            Return Me._supportsCommentExtraction
        End Get
        Set(ByVal value As Boolean)
            Me._supportsCommentExtraction = value
        End Set
    End Property


    ''' <summary>
    ''' Creates a new combobox item.
    ''' </summary>
    ''' <param name="Title">The title to appear in the combobox.</param>
    ''' <param name="URL">The URL associated with the item.</param>
    ''' <param name="SupportsComments">True if the blog associated with this URL supports comment extraction, false otherwise.</param>
    Public Sub New(ByVal Title As String, ByVal URL As String, ByVal SupportsComments As Boolean)
        Me._title = Title
        Me._url = URL
        Me._supportsCommentExtraction = SupportsComments
    End Sub

End Class
