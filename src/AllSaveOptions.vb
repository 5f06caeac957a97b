' Holds the full catalogue of naming segments a user can choose from: one list for building backup
' folder names and one for building post file names. Each entry has a label, a description, a date
' format string and a tag word. The tag words are the ones SelectedSaveOptions.GetPath and
' GetPostFileName test for, which decide whether a segment comes from the blog title, post title,
' fixed text, alternate link or an Atom date element. The constructor fills both lists, and the
' properties hand out the same list objects, so changes made by callers change this catalogue.
Imports System.IO

Public Class AllSaveOptions
    
    Private _folderNameOptions As List(Of NameOption)
    Private _postNameOptions As List(Of NameOption)

    Property FolderNameOptions() As List(Of NameOption)
        Get
            Return Me._folderNameOptions
        End Get
        Set(ByVal value As List(Of NameOption))
            Me._folderNameOptions = value
        End Set
    End Property

    Property PostNameOptions() As List(Of NameOption)
        Get
            Return Me._postNameOptions
        End Get
        Set(ByVal value As List(Of NameOption))
            Me._postNameOptions = value
        End Set
    End Property

    Sub New()
        ' Both lists exist before any Add, so the properties return Nothing only if a caller
        ' assigns Nothing.
        _folderNameOptions = New List(Of NameOption)
        _postNameOptions = New List(Of NameOption)

        ' Folder entries use "blogtitle" for the title passed to GetPath and "published" or
        ' "updated" for dates. Only year and month are offered, so the deepest folder chain looks
        ' like Title\yyyy\MM.
        _folderNameOptions.Add(New NameOption("Blog Title", "Title of the blog", 50, "", "blogtitle"))
        _folderNameOptions.Add(New NameOption("Post Published-Year", "The year the post was published", 4, "yyyy", "published"))
        _folderNameOptions.Add(New NameOption("Post Published-Month", "The month the post was published", 2, "MM", "published"))
        _folderNameOptions.Add(New NameOption("Post Updated-Year", "The year the post was last updated", 4, "yyyy", "updated"))
        _folderNameOptions.Add(New NameOption("Post Updated-Month", "The month the post was last updated", 2, "MM", "updated"))

        ' The literal T separates eight date digits from six time digits, with no colons or
        ' dashes, so the stamp fits in a file name.
        _postNameOptions.Add(New NameOption("Post Published-ISO8601", "The date and time the post was published, formated as an ISO8601 date", 15, "yyyyMMddTHHmmss", "published"))
        ' The "customtext" entries carry their literal character as a sixth argument, giving fixed
        ' separators between the other segments.
        _postNameOptions.Add(New NameOption("-", "Dash", 1, "", "customtext", "-"))
        _postNameOptions.Add(New NameOption("Post Title", "Title of the post", 50, "", "title"))
        _postNameOptions.Add(New NameOption("Post Published-Year", "The year the post was published", 4, "yyyy", "published"))
        _postNameOptions.Add(New NameOption("Post Published-Month", "The month the post was published", 2, "MM", "published"))
        _postNameOptions.Add(New NameOption("Post Published-Day", "The day the post was published", 2, "dd", "published"))
        ' HH is the 24-hour clock, so 14:05 gives 14 and 02:05 gives 02. In these formats mm means
        ' minutes and MM means months.
        _postNameOptions.Add(New NameOption("Post Published-Hour", "The hour the post was published", 4, "HH", "published"))
        _postNameOptions.Add(New NameOption("Post Published-Minute", "The minute the post was published", 2, "mm", "published"))
        _postNameOptions.Add(New NameOption("Post Updated-Year", "The year the post was last updated", 4, "yyyy", "updated"))
        _postNameOptions.Add(New NameOption("Post Updated-Month", "The month the post was last updated", 2, "MM", "updated"))
        _postNameOptions.Add(New NameOption("Post Updated-Day", "The day the post was last updated", 2, "dd", "updated"))
        _postNameOptions.Add(New NameOption("Post Updated-Hour", "The hour the post was last updated", 4, "HH", "updated"))
        _postNameOptions.Add(New NameOption("Post Updated-Minute", "The minute the post was last updated", 2, "mm", "updated"))
        _postNameOptions.Add(New NameOption("Post Updated-ISO8601", "The date and time the post was last updated, formated as an ISO8601 date", 15, "yyyyMMddTHHmmss", "updated"))
        _postNameOptions.Add(New NameOption("_", "Underscore", 1, "", "customtext", "_"))
        ' "linkalternate" makes GetPostFileName use the last piece of the rel="alternate" link
        ' with ".html" removed.
        _postNameOptions.Add(New NameOption("Post URL", "The Post/Page URL, minus the path and HTML extension.", 25, "", "linkalternate"))
    End Sub

End Class
