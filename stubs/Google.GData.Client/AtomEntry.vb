' Stand-in for Google.GData.Client.AtomEntry: one entry of an Atom feed.

''' <summary>
''' An entry's title and links, and its XML.
''' </summary>
Public Class AtomEntry

    Friend Const AtomNamespace As String = "http://www.w3.org/2005/Atom"

    Private _element As XmlElement

    Friend Sub New(ByVal element As XmlElement)
        Me._element = element
        Me.Title = New AtomTextConstruct
        Me.Links = New List(Of AtomLink)
        For Each child As XmlNode In element.ChildNodes
            If child.NamespaceURI = AtomNamespace AndAlso child.LocalName = "title" Then
                Me.Title.Text = child.InnerText
            ElseIf child.NamespaceURI = AtomNamespace AndAlso child.LocalName = "link" Then
                Me.Links.Add(New AtomLink(CType(child, XmlElement).GetAttribute("rel"), CType(child, XmlElement).GetAttribute("href")))
            End If
        Next
    End Sub

    ''' <summary>
    ''' The entry's title.
    ''' </summary>
    Public ReadOnly Property Title As AtomTextConstruct

    ''' <summary>
    ''' The entry's links.
    ''' </summary>
    Public ReadOnly Property Links As List(Of AtomLink)

    ''' <summary>
    ''' Writes the entry as an XML document whose root is its entry element.
    ''' </summary>
    Public Sub SaveToXml(ByVal stream As Stream)
        Dim document As New XmlDocument
        document.AppendChild(document.ImportNode(Me._element, True))
        document.Save(stream)
    End Sub

End Class
