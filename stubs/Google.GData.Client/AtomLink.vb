' Stand-in for Google.GData.Client.AtomLink: a link of an Atom entry.

''' <summary>
''' A link's relation and address.
''' </summary>
Public Class AtomLink

    Friend Sub New(ByVal rel As String, ByVal href As String)
        Me.Rel = rel
        Me.HRef = href
    End Sub

    ''' <summary>
    ''' The link's rel attribute.
    ''' </summary>
    Public ReadOnly Property Rel As String

    ''' <summary>
    ''' The link's href attribute.
    ''' </summary>
    Public ReadOnly Property HRef As String

End Class
