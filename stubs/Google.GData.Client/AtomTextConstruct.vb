' Stand-in for Google.GData.Client.AtomTextConstruct: the text of an Atom element such as a title.

''' <summary>
''' The text of an element such as an entry's title.
''' </summary>
Public Class AtomTextConstruct

    ''' <summary>
    ''' The element's text.
    ''' </summary>
    Public Property Text As String

End Class
