' Builds file-system names for saved Atom post documents from ordered lists of name options.
' AllSaveNameOptions fills both of its lists with a fixed set of defaults in its constructor.
' SelectedSaveNameOptions starts with empty lists that the caller fills, and their order drives
' the output. GetPath walks the folder list and appends one sub-folder for each non-empty value
' beneath a base path. GetPostFileName walks the post list and joins its values into one file
' name. Both methods reload the same stream from position zero, so one stream can serve both calls
' in either order, and every piece passes through PrepareValueforFileSystem first.
Imports System.Xml
Imports System.IO

Public Class AllSaveNameOptions

    ''' <summary>
    ''' Both lists are created when the fields are initialised, so the constructor can add to them
    ''' directly. The setters replace the list reference instead of copying items into the existing
    ''' list.
    ''' </summary>
    Private _folderNameOptions As New List(Of NameOption)
    Private _postNameOptions As New List(Of NameOption)

    Public Property FolderNameOptions() As List(Of NameOption)
        Get
            Return _folderNameOptions
        End Get
        Set(ByVal value As List(Of NameOption))
            _folderNameOptions = value
        End Set
    End Property

    Public Property PostNameOptions() As List(Of NameOption)
        Get
            Return _postNameOptions
        End Get
        Set(ByVal value As List(Of NameOption))
            _postNameOptions = value
        End Set
    End Property

    ''' <summary>
    ''' Fills the default options. The lowercase tag strings are the keys the save-name methods
    ''' dispatch on, compared without regard to case. 'blogtitle' takes the caller's blog title,
    ''' 'title' and 'linkalternate' read the post's title and alternate link, and 'customtext'
    ''' inserts fixed text. Any other tag, such as 'published' or 'updated', names an XML element
    ''' whose text is parsed as a date and then formatted.
    ''' </summary>
    Public Sub New()
        'Setup folder default options
        _folderNameOptions.Add(New NameOption("Blog Title", _
                                    "Title of the blog", _
                                    50, _
                                    "", _
                                    "blogtitle"))
        ' Year and month entries share one tag and differ only in format string, so they read the
        ' same element and cut it differently. Used as consecutive folder levels they give a
        ' four-digit year folder and then a two-digit month folder, such as 03 for March.
        _folderNameOptions.Add(New NameOption("Post Published-Year", _
                                              "The year the post was published", _
                                              4, _
                                              "yyyy", _
                                              "published"))
        _folderNameOptions.Add(New NameOption("Post Published-Month", _
                                              "The month the post was published", _
                                              2, _
                                              "MM", _
                                              "published"))
        _folderNameOptions.Add(New NameOption("Post Updated-Year", _
                                              "The year the post was last updated", _
                                              4, _
                                              "yyyy", _
                                              "updated"))
        _folderNameOptions.Add(New NameOption("Post Updated-Month", _
                                              "The month the post was last updated", _
                                              2, _
                                              "MM", _
                                              "updated"))

        'Setup post-names default options
        _postNameOptions.Add(New NameOption("Post Published-ISO8601", _
                                                "The date and time the post was published, formated as an ISO8601 date", _
                                                15, _
                                                "yyyyMMddTHHmmss", _
                                                "published"))
        ' Post name pieces are joined with nothing between them. These one-character custom-text
        ' entries are therefore the only way to get a separator, e.g. ISO timestamp, '-', post
        ' title gives timestamp-title.
        _postNameOptions.Add(New NameOption("-", _
                                            "Dash", _
                                            1, _
                                            "", _
                                            "customtext", _
                                            "-"))
        _postNameOptions.Add(New NameOption("Post Title", _
                                                "Title of the post", _
                                                50, _
                                                "", _
                                                "title"))
        _postNameOptions.Add(New NameOption("Post Published-Year", _
                                              "The year the post was published", _
                                              4, _
                                              "yyyy", _
                                              "published"))
        _postNameOptions.Add(New NameOption("Post Published-Month", _
                                              "The month the post was published", _
                                              2, _
                                              "MM", _
                                              "published"))
        _postNameOptions.Add(New NameOption("Post Published-Day", _
                                              "The day the post was published", _
                                              2, _
                                              "dd", _
                                              "published"))
        _postNameOptions.Add(New NameOption("Post Published-Hour", _
                                              "The hour the post was published", _
                                              4, _
                                              "HH", _
                                              "published"))
        _postNameOptions.Add(New NameOption("Post Published-Minute", _
                                              "The minute the post was published", _
                                              2, _
                                              "mm", _
                                              "published"))
        _postNameOptions.Add(New NameOption("Post Updated-Year", _
                                              "The year the post was last updated", _
                                              4, _
                                              "yyyy", _
                                              "updated"))
        _postNameOptions.Add(New NameOption("Post Updated-Month", _
                                              "The month the post was last updated", _
                                              2, _
                                              "MM", _
                                              "updated"))
        _postNameOptions.Add(New NameOption("Post Updated-Day", _
                                              "The day the post was last updated", _
                                              2, _
                                              "dd", _
                                              "updated"))
        _postNameOptions.Add(New NameOption("Post Updated-Hour", _
                                              "The hour the post was last updated", _
                                              4, _
                                              "HH", _
                                              "updated"))
        _postNameOptions.Add(New NameOption("Post Updated-Minute", _
                                              "The minute the post was last updated", _
                                              2, _
                                              "mm", _
                                              "updated"))
        ' In the .NET custom format 'yyyyMMddTHHmmss', T is not a specifier and is copied
        ' literally. That gives 15 characters: eight date digits, T, then six time digits, with no
        ' colons.
        _postNameOptions.Add(New NameOption("Post Updated-ISO8601", _
                                                "The date and time the post was last updated, formated as an ISO8601 date", _
                                                15, _
                                                "yyyyMMddTHHmmss", _
                                                "updated"))
        _postNameOptions.Add(New NameOption("_", _
                                            "Underscore", _
                                            1, _
                                            "", _
                                            "customtext", _
                                            "_"))
        ' Uses the last segment of the post's rel='alternate' link href with '.html' removed, so
        ' an href ending in /my-post.html yields my-post.
        _postNameOptions.Add(New NameOption("Post URL", _
                                                "The Post/Page URL, minus the path and HTML extension.", _
                                                25, _
                                                "", _
                                                "linkalternate"))

    End Sub
End Class

''' <summary>
''' Holds only the two lists and no defaults. A fresh instance makes GetPath return the base path
''' unchanged and GetPostFileName return an empty string until the lists are filled.
''' </summary>
<Serializable()> _
Public Class SelectedSaveNameOptions

    Private _folderNameOptions As New List(Of NameOption)
    Private _postNameOptions As New List(Of NameOption)

    Public Property FolderNameOptions() As List(Of NameOption)
        Get
            Return _folderNameOptions
        End Get
        Set(ByVal value As List(Of NameOption))
            _folderNameOptions = value
        End Set
    End Property

    Public Property PostNameOptions() As List(Of NameOption)
        Get
            Return _postNameOptions
        End Get
        Set(ByVal value As List(Of NameOption))
            _postNameOptions = value
        End Set
    End Property

    ''' <summary>
    ''' Requires a seekable stream holding well-formed XML. Each date tag in the folder list must
    ''' match at least one element, because Item(0) of an empty match list is Nothing and reading
    ''' InnerText from it then throws. Example: base D:\Backups with blogtitle, year and month
    ''' options and blog title 'My Blog' gives D:\Backups\My Blog\&lt;yyyy&gt;\&lt;MM&gt;.
    ''' </summary>
    Public Function GetPath(ByVal blogTitle As String, _
                            ByVal PrimaryBackupPath As String, _
                            ByVal atomXMLStream As IO.Stream) As String
        'Given an Atom XML document stream, return the complete path for a folder in the Primary Backup Path where the post will be saved
        Dim _outputPath As String = PrimaryBackupPath
        Dim _xdoc As New Xml.XmlDocument
        Dim _currValue As String

        ' Rewinding lets a stream that an earlier Load left at its end be read again.
        atomXMLStream.Position = 0
        _xdoc.Load(atomXMLStream)

        For Each folderNameOption In _folderNameOptions
            _currValue = ""
            If folderNameOption.BaselineXMLTag.ToUpper = "BLOGTITLE" Then
                _currValue = blogTitle
            Else
                ' Only the first element with the tag is used. CDate parses with the current
                ' culture's rules and throws InvalidCastException on text it cannot read.
                Dim _xmlValue As Date = CDate(_xdoc.GetElementsByTagName(folderNameOption.BaselineXMLTag).Item(0).InnerText)
                _currValue = _xmlValue.ToString(folderNameOption.FormatString)
            End If

            ' Skipping empty values avoids a blank path segment, so an empty blog title simply
            ' drops that folder level.
            If _currValue.Length > 0 Then
                ' Each segment is cleaned on its own, so a slash inside a blog title becomes an
                ' underscore instead of creating an extra nested folder.
                _outputPath = Path.Combine(_outputPath, PrepareValueforFileSystem(_currValue))
            End If
        Next
        Return _outputPath
    End Function

    ''' <summary>
    ''' Appends each option's value in list order with no separator and skips empty values, so an
    ''' empty list returns an empty string.
    ''' </summary>
    Public Function GetPostFileName(ByVal atomXMLstream As IO.Stream) As String
        'Given an Atom XML document stream, return the filename for the post (NOT including path or .XML extension)

        Dim _name As String
        Dim _result As String
        Dim _xdoc As New Xml.XmlDocument

        atomXMLstream.Position = 0
        _xdoc.Load(atomXMLstream)

        'Assemble Filename
        _result = ""

        For Each postNameOption In _postNameOptions
            _name = ""

            If postNameOption.BaselineXMLTag.ToUpper = "TITLE" Then
                ' With no title element, the name falls back to 'NoTitle-' plus the published date
                ' as 14 digits, which then needs a published element. A title element that is
                ' present but empty yields an empty piece, which is skipped.
                If _xdoc.GetElementsByTagName("title").Count > 0 Then
                    _name = _xdoc.GetElementsByTagName("title").Item(0).InnerText
                Else
                    _name = "NoTitle-" & CDate(_xdoc.GetElementsByTagName("published").Item(0).InnerText).ToString("yyyyMMddHHmmss")
                End If
            ElseIf postNameOption.BaselineXMLTag.ToUpper = "CUSTOMTEXT" Then
                'Custom text isn't derived from the Atom XML Post document.
                _name = postNameOption.CustomText
            ElseIf postNameOption.BaselineXMLTag.ToUpper = "LINKALTERNATE" Then
                Dim _links As XmlNodeList = _xdoc.GetElementsByTagName("link")
                Dim _postHTMLPath As String = ""

                For Each _link As XmlNode In _links
                    ' Only the first link whose rel is exactly 'alternate' counts; links without a
                    ' rel attribute are passed over.
                    If _link.Attributes("rel") IsNot Nothing AndAlso _link.Attributes("rel").InnerText = "alternate" Then
                        _postHTMLPath = _link.Attributes("href").InnerText

                        Exit For
                    End If
                Next

                ' Example: 'a/b/my-post.html' has its last slash at index 3, so Substring(4,
                ' 16-3-1 = 12) gives 'my-post.html', and removing '.html' gives 'my-post'. Replace
                ' removes every '.html', not only a trailing one. With no slash or no alternate
                ' link the piece stays empty and is skipped.
                If _postHTMLPath.Length > 0 AndAlso _postHTMLPath.LastIndexOf("/") > -1 Then
                    'Remove content after the last / to get the file name
                    _name = _postHTMLPath.Substring(_postHTMLPath.LastIndexOf("/") + 1, _postHTMLPath.Length - _postHTMLPath.LastIndexOf("/") - 1).Replace(".html", "")
                End If
            Else
                ' Any other tag is read as a date element, with the same first-match and parsing
                ' rules as GetPath.
                _name = CDate(_xdoc.GetElementsByTagName(postNameOption.BaselineXMLTag).Item(0).InnerText).ToString(postNameOption.FormatString)
            End If

            If _name.Length > 0 Then
                _result &= PrepareValueforFileSystem(_name)
            End If

        Next

        Return _result

    End Function

    ''' <summary>
    ''' Replaces every character from both invalid-character sets with '_' and never changes the
    ''' length. For example, 'Q&amp;A: C/C++?' becomes 'Q&amp;A_ C_C++_'.
    ''' </summary>
    Private Function PrepareValueforFileSystem(ByVal Value As String) As String
        'Ensure the Value supplied to the function is able to be used as a directory or file name on Windows.
        Dim _illegalPathChars As Char() = Path.GetInvalidPathChars
        Dim _illegalNameChars As Char()

        'Tweak _result in case the Subject has weirdness
        Dim _result As String = Value

        'Replace illegal chars
        For Each c In _illegalPathChars
            _result = _result.Replace(c, "_")
        Next

        ' The file-name set also covers directory separators and the colon, which keeps one value
        ' to a single name segment.
        _illegalNameChars = Path.GetInvalidFileNameChars

        'Replace illegal chars
        For Each c In _illegalNameChars
            _result = _result.Replace(c, "_")
        Next


        Return _result
    End Function

End Class
