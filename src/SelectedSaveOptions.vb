' Turns the user's chosen naming segments into a backup folder path and a post file name, using
' values read from an Atom entry. GetPath walks FolderNameOptions in order and nests each
' non-empty segment as a subfolder under the given root. GetPostFileName walks PostNameOptions and
' joins the segments directly, so separators come only from customtext entries. Both methods
' rewind and reparse the stream they are given, so one stream can be passed to each in turn. Both
' pass every segment through PrepareValueforFileSystem.
Imports System.IO
Imports System.Xml

<Serializable()> _
Public Class SelectedSaveOptions

    Public Sub New()
        _folderNameOptions = New List(Of NameOption)
        _postNameOptions = New List(Of NameOption)
    End Sub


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

    Public Function GetPath(ByVal blogTitle As String, ByVal PrimaryBackupPath As String, ByVal atomXMLStream As Stream) As String

        Dim outputPath As String = PrimaryBackupPath

        Dim xmlDoc As New XmlDocument()
        ' Rewinding lets a stream that has already been read be loaded again; the stream must be
        ' seekable.
        atomXMLStream.Position = 0
        xmlDoc.Load(atomXMLStream)

        For Each folderoption As NameOption In Me._folderNameOptions
            Dim thisSegment As String = ""

            If folderoption.BaselineXMLTag.ToUpper = "BLOGTITLE" Then
                thisSegment = blogTitle
            Else
                ' Only the first element with this tag name is used. A missing element, or text
                ' CDate cannot parse in the current culture, throws.
                Dim baselineValue As Date = CDate(xmlDoc.GetElementsByTagName(folderoption.BaselineXMLTag).Item(0).InnerText)
                thisSegment = baselineValue.ToString(folderoption.FormatString)
            End If
            ' Empty segments, such as an empty blogTitle, are skipped, so no blank folder level is
            ' created.
            If thisSegment.Length > 0 Then outputPath = Path.Combine(outputPath, PrepareValueforFileSystem(thisSegment))
        Next
        Return outputPath

    End Function


    Public Function GetPostFileName(ByVal atomXMLStream As Stream) As String

        Dim FileName As String = ""
        Dim xmlDoc As New XmlDocument()
        atomXMLStream.Position = 0
        xmlDoc.Load(atomXMLStream)


        For Each postoption As NameOption In Me._postNameOptions
            Dim thisSegment As String = ""
            If postoption.BaselineXMLTag.ToUpper = "TITLE" Then
                ' This takes the first "title" element in document order.
                thisSegment = xmlDoc.GetElementsByTagName("title").Item(0).InnerText
            ElseIf postoption.BaselineXMLTag.ToUpper = "CUSTOMTEXT" Then
                thisSegment = postoption.CustomText
            ElseIf postoption.BaselineXMLTag.ToUpper = "LINKALTERNATE" Then
                Dim links As XmlNodeList = xmlDoc.GetElementsByTagName("link")
                Dim alternateLink As String = ""
                For Each alink As XmlNode In links
                    ' The first link whose rel is "alternate" wins; links without a rel attribute
                    ' are passed over.
                    If alink.Attributes.Item("rel") IsNot Nothing AndAlso alink.Attributes.Item("rel").InnerText = "alternate" Then
                        alternateLink = alink.Attributes.Item("href").InnerText
                        Exit For
                    End If
                Next
                If alternateLink.Length > 0 AndAlso alternateLink.LastIndexOf("/") > -1 Then
                    ' For example, ".../posts/my-post.html" becomes "my-post". Replace removes
                    ' every ".html" in the piece, not just a trailing one.
                    thisSegment = alternateLink.Substring(alternateLink.LastIndexOf("/") + 1, alternateLink.Length - alternateLink.LastIndexOf("/") - 1).Replace(".html", "")
                End If


            Else
                Dim baselineValue As Date = CDate(xmlDoc.GetElementsByTagName(postoption.BaselineXMLTag).Item(0).InnerText)
                thisSegment = baselineValue.ToString(postoption.FormatString)
            End If

            If thisSegment.Length > 0 Then
                FileName = FileName & PrepareValueforFileSystem(thisSegment)
            End If
        Next

        Return FileName

    End Function

    ''' <summary>
    ''' Each invalid path or file-name character becomes an underscore; on Windows, "A/B: C?"
    ''' becomes "A_B_ C_".
    ''' </summary>
    Private Function PrepareValueforFileSystem(ByVal Value As String) As String
        For Each ic As Char In Path.GetInvalidPathChars
            Value = Value.Replace(ic, "_")
        Next
        For Each ic As Char In Path.GetInvalidFileNameChars
            Value = Value.Replace(ic, "_")
        Next
        Return Value
    End Function

End Class
