' Pairs a blog's Atom entry from the Google GData client with a separate title string, so one list
' item carries both the caption and its entry.
Imports Google.GData.Client
Public Class BlogComboBoxItem
    
    Private _blogAtomEntry As AtomEntry
    Private _title As String

    Property BlogAtomEntry() As AtomEntry
        Get
            Return Me._blogAtomEntry
        End Get
        Set(ByVal value As AtomEntry)
            Me._blogAtomEntry = value
        End Set
    End Property

    Property Title() As String
        Get
            Return Me._title
        End Get
        Set(ByVal value As String)
            Me._title = value
        End Set
    End Property

End Class
