' Stand-in for Google.GData.Client.AtomFeed: one page of an Atom feed.

''' <summary>
''' The entries of one page of a feed, and the address of the next page.
''' </summary>
Public Class AtomFeed

    Friend Sub New(ByVal feed As XmlElement)
        Me.Entries = New List(Of AtomEntry)
        For Each child As XmlNode In feed.ChildNodes
            If child.NamespaceURI = AtomEntry.AtomNamespace AndAlso child.LocalName = "entry" Then
                Me.Entries.Add(New AtomEntry(CType(child, XmlElement)))
            ElseIf child.NamespaceURI = AtomEntry.AtomNamespace AndAlso child.LocalName = "link" AndAlso CType(child, XmlElement).GetAttribute("rel") = "next" Then
                Me.NextChunk = CType(child, XmlElement).GetAttribute("href")
            End If
        Next
    End Sub

    ''' <summary>
    ''' The entries on this page.
    ''' </summary>
    Public ReadOnly Property Entries As List(Of AtomEntry)

    ''' <summary>
    ''' The address of the feed's rel="next" link, or Nothing on the last page.
    ''' </summary>
    Public ReadOnly Property NextChunk As String

End Class
