' Presents a text box and a browse button as one control. Its designer-visible properties forward
' to the inner SelectedPathTextbox or FolderBrowserDialog1, so the control keeps almost no state
' of its own. The only field it owns is the select-on-focus flag, which the Enter handler reads.
' Browsing seeds the dialog from the current text and writes the result back only when the dialog
' returns OK.
Imports System.ComponentModel
Imports System.Windows.Forms.Design
Imports System.ComponentModel.Design

Partial Class FolderPicker

    Dim _selectOnFocus As Boolean

#Region "Events"
    ''' <summary>
    ''' Overridden so that a context menu assigned to the control goes to the inner text box, where
    ''' right-clicks on the path text land.
    ''' </summary>
    <Category("Behavior")> _
    Public Overrides Property ContextMenu() As System.Windows.Forms.ContextMenu
        Get
            Return Me.SelectedPathTextbox.ContextMenu
        End Get
        Set(ByVal value As System.Windows.Forms.ContextMenu)
            Me.SelectedPathTextbox.ContextMenu = value
        End Set
    End Property

    ''' <summary>
    ''' DefaultValue attributes let the designer skip serializing matching values and show them
    ''' non-bold. They must agree with the inner controls' real defaults, or designer resets and
    ''' code serialization will disagree with what the control shows.
    ''' </summary>
    <DefaultValue("")> _
    <Category("Folder Browsing")> _
    Public Property Description() As String
        Get
            Return Me.FolderBrowserDialog1.Description
        End Get
        Set(ByVal value As String)
            Me.FolderBrowserDialog1.Description = value
        End Set
    End Property

    <DefaultValue(True)> _
    <Category("Folder Browsing")> _
    Public Property ShowNewFolderButton() As Boolean
        Get
            Return Me.FolderBrowserDialog1.ShowNewFolderButton
        End Get
        Set(ByVal value As Boolean)
            Me.FolderBrowserDialog1.ShowNewFolderButton = value
        End Set
    End Property

    <Category("Data")> _
    <DefaultValue("")> _
    Public Property SelectedPath() As String
        Get
            Return Me.SelectedPathTextbox.Text
        End Get
        Set(ByVal value As String)
            Me.SelectedPathTextbox.Text = value
        End Set
    End Property

    <Category("Behavior")> _
    <DefaultValue(250)> _
    Public Property MaxLength() As Integer
        Get
            Return Me.SelectedPathTextbox.MaxLength
        End Get
        Set(ByVal value As Integer)
            Me.SelectedPathTextbox.MaxLength = value
        End Set
    End Property

    <Category("Behavior")> _
    <DefaultValue(False)> _
    Public Property Multiline() As Boolean
        Get
            Return Me.SelectedPathTextbox.Multiline
        End Get
        Set(ByVal value As Boolean)
            Me.SelectedPathTextbox.Multiline = value
            ' A multiline text box is stretched to the control's height. Turning multiline off
            ' shrinks the control back to the text box, whose single-line height follows its font.
            If value = True Then
                Me.SelectedPathTextbox.Height = Me.Height
            ElseIf value = False Then
                Me.Height = Me.SelectedPathTextbox.Height
            End If
        End Set
    End Property

    <Category("Appearance")> _
     <DefaultValue(GetType(System.Windows.Forms.ScrollBars), "None")> _
     Public Property ScrollBars() As ScrollBars
        Get
            Return Me.SelectedPathTextbox.ScrollBars
        End Get
        Set(ByVal value As System.Windows.Forms.ScrollBars)
            Me.SelectedPathTextbox.ScrollBars = value
        End Set
    End Property

    ''' <summary>
    ''' Stored on this control because the inner text box has no such setting; it is read only when
    ''' the text box gains focus.
    ''' </summary>
    <Category("Behavior")> _
    <DefaultValue(False)> _
    Public Property SelectOnFocus() As Boolean
        Get
            Return _selectOnFocus
        End Get
        Set(ByVal value As Boolean)
            _selectOnFocus = value
        End Set
    End Property

    <Category("Appearance")> _
    <DefaultValue(GetType(System.Windows.Forms.HorizontalAlignment), "Left")> _
    Public Property TextAlign() As HorizontalAlignment
        Get
            Return Me.SelectedPathTextbox.TextAlign
        End Get
        Set(ByVal value As System.Windows.Forms.HorizontalAlignment)
            Me.SelectedPathTextbox.TextAlign = value
        End Set
    End Property

    <Category("Appearance")> _
    <DefaultValue(GetType(System.Environment.SpecialFolder), "Desktop")> _
    Public Property RootFolder() As Environment.SpecialFolder
        Get
            Return Me.FolderBrowserDialog1.RootFolder
        End Get
        Set(ByVal value As System.Environment.SpecialFolder)
            Me.FolderBrowserDialog1.RootFolder = value
        End Set
    End Property

    Private Sub SelectedPathtextbox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectedPathTextbox.Enter
        If _selectOnFocus Then
            Me.SelectedPathTextbox.SelectAll()
        End If
    End Sub

    Private Sub EllipsisButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EllipsisButton.Click
        ' Seeding SelectedPath makes the dialog open at the typed folder. A cancelled dialog
        ' leaves the text as it was.
        Me.FolderBrowserDialog1.SelectedPath = Me.SelectedPathTextbox.Text
        If (Me.FolderBrowserDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
            Me.SelectedPathTextbox.Text = Me.FolderBrowserDialog1.SelectedPath
        End If
    End Sub
#End Region

End Class
