' Runs a modal dialog for editing the list of blogs kept in BloggerBackupSettings. The ShowDialog
' overload is the entry point. It stores the settings and logger in fields that the event handlers
' rely on, fills the list view from the settings, and after OK copies any listed entries not yet
' in the settings back into them. Blogs reach the list in two ways: by logging into Blogger and
' paging through the feed of the user's blogs, or through the manual-entry tab, whose fields are
' also reused to edit an existing entry. The _ManualEntryDirty flag tracks unsaved manual input
' and is checked before another entry is edited and before the dialog closes with OK. Each list
' row's Tag holds its BlogSetting, and its key is that setting's ID text.
Imports log4net
Public Class BlogList

    ''' <summary>
    ''' Created by GetBlogsButton_Click from the entered credentials and reused for every chunk of
    ''' the same blog listing.
    ''' </summary>
    Private _service As Google.GData.Client.Service
    Private _Settings As BloggerBackupSettings
    ''' <summary>
    ''' Set by typing in the title or feed box and by starting an edit; cleared after a successful
    ''' add or a Clear.
    ''' </summary>
    Private _ManualEntryDirty As Boolean = False
    ''' <summary>
    ''' Shared, so it holds the logger from the most recent ShowDialog call for every instance of
    ''' this form.
    ''' </summary>
    Private Shared _log As ILog


    ''' <summary>
    ''' Shows the blog list and stores the listed blogs in the settings when OK is pressed.
    ''' </summary>
    ''' <param name="owner"></param>
    ''' <param name="settings">The application settings holding the blog list</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal settings As BloggerBackupSettings, ByVal log As ILog) As System.Windows.Forms.DialogResult
        ' Both fields must be set before the form is shown, since the handlers read them.
        _Settings = settings
        _log = log
        For Each blogsetting As BlogSetting In _Settings.BlogSettings
            ' The key is the ID text so AddBlogButton_Click can later find and replace this row;
            ' the two sub-items fill the feed URL and user name columns.
            Dim item As ListViewItem = BlogListView.Items.Add(blogsetting.ID.ToString, blogsetting.Title, 0)
            item.Tag = blogsetting
            item.SubItems.Add(blogsetting.FeedURL)
            item.SubItems.Add(blogsetting.UserName)
        Next

        UserIDTextBox.Text = _Settings.DefaultUserName
        ' Blocks until the form closes; on Cancel, DefaultUserName and the added rows are not
        ' written back to the settings.
        If Me.ShowDialog(owner) = System.Windows.Forms.DialogResult.Cancel Then
            Return System.Windows.Forms.DialogResult.Cancel
        End If

        _Settings.DefaultUserName = Me.UserIDTextBox.Text

        ' New rows, whether from Blogger or manual entry, exist only in the list view until here;
        ' a setting the settings list already contains, such as an edited one, is not added a
        ' second time.
        For Each listitem As ListViewItem In Me.BlogListView.Items

            Dim setting As BlogSetting = CType(listitem.Tag, BlogSetting)

            If Not _Settings.BlogSettings.Contains(setting) Then
                _Settings.BlogSettings.Add(setting)
            End If
        Next

        Return System.Windows.Forms.DialogResult.OK
    End Function


    Private Sub BlogList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.LogIntoBloggerHelpLabel.Text = "On this tab you can log into Blogger and automatically download and add the list of your blogs. While the User ID will be saved, your password WILL NOT be saved." & vbCrLf & _
            "This is the recommended and easiest way to add blogs to the list."
        Me.ManuallyAddBlogHelpLabel.Text = "On this tab you can manually add your Blogger blog to the list. This can be used if there's a problem logging into Blogger, etc. PLEASE NOTE, that only Blogger blogs are currently supported." & vbCrLf & _
            "A Blogger Feed URL usually ends in /feeds/default/posts. It looks like http://blog.blogspot.com/feeds/posts/default "
    End Sub

    ''' <summary>
    ''' Open the Feed URL of each of the selected blogs in the web browser.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        ' Each selected row is opened separately; rows with an empty feed URL are skipped, and a
        ' failure on one row is reported and logged without stopping the rest.
        If Me.BlogListView.SelectedItems.Count = 0 Then
            Return
        End If

        For Each item As ListViewItem In BlogListView.SelectedItems
            Dim blogsetting As BlogSetting = CType(item.Tag, BlogSetting)
            If blogsetting.FeedURL.Length > 0 Then
                Try
                    ' Process.Start hands the URL to the shell, which opens it in the default
                    ' browser.
                    Process.Start(blogsetting.FeedURL)
                Catch ex As Exception
                    MsgBox("Error opening Feed URL " & blogsetting.FeedURL & vbCrLf & vbCrLf & ex.Message)
                    _log.Error("Error opening Feed URL " & blogsetting.FeedURL, ex)
                End Try
            End If
            blogsetting = Nothing
        Next
    End Sub

    Private Sub OpenBlogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenBlogToolStripMenuItem.Click
        If Me.BlogListView.SelectedItems.Count = 0 Then
            Return
        End If

        For Each item As ListViewItem In BlogListView.SelectedItems
            Dim blogsetting As BlogSetting = CType(item.Tag, BlogSetting)
            ' Same pattern as the feed menu, but using the blog's home page URL.
            If blogsetting.BlogURL.Length > 0 Then
                Try
                    Process.Start(blogsetting.BlogURL)
                Catch ex As Exception
                    MsgBox("Error opening Blog URL " & blogsetting.BlogURL & vbCrLf & vbCrLf & ex.Message)
                    _log.Error("Error opening Blog URL " & blogsetting.BlogURL, ex)
                End Try
            End If
            blogsetting = Nothing
        Next
        
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        If Me.BlogListView.SelectedItems.Count = 0 Then
            Return
        End If
        ' DeleteBlog removes each selected row from both the list view and the settings.
        DeleteBlog()
    End Sub

    Private Sub BlogListContextMenuStrip_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles BlogListContextMenuStrip.Opening
        'e.cancel will stop menu from opening
        If Me.BlogListView.SelectedItems.Count = 0 Then
            ' With nothing selected, none of the menu's actions has a target, so the menu is not
            ' shown at all.
            e.Cancel = True
            Return
        End If

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' OkToClose may ask about unsaved manual input; answering No keeps the dialog open on the
        ' manual tab.
        If Not OkToClose() Then
            Return
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Manually add a Blogger Blog or update some information about it.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AddBlogButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddBlogButton.Click
        ' Title, blog URL and feed URL are all required; the first empty one gets a message and
        ' the focus, and nothing is added.
        If Me.BlogTitleTextBox.Text.Length = 0 Then
            MsgBox("Please enter a Title for this blog")
            Me.BlogTitleTextBox.Focus()
            Return
        End If
        If Me.BloggerBlogTextBox.Text.Length = 0 Then
            MsgBox("Please enter the Blogger Blog URL")
            Me.BloggerBlogTextBox.Focus()
            Return
        End If
        If Me.BloggerFeedTextBox.Text.Length = 0 Then
            MsgBox("Please enter the Blogger Feed URL for this blog")
            Me.BloggerFeedTextBox.Focus()
            Return
        End If

        Dim blogsetting As BlogSetting
        ' A Tag set by EditToolStripMenuItem_Click means an edit: the BlogSetting object already
        ' behind a list row, and possibly in the settings, is updated in place instead of a new
        ' one being created.
        If Me.BloggerBlogTextBox.Tag IsNot Nothing Then
            blogsetting = CType(Me.BloggerBlogTextBox.Tag, BlogSetting)
        Else
            blogsetting = New BlogSetting
        End If

        blogsetting.BlogURL = Me.BloggerBlogTextBox.Text
        blogsetting.FeedURL = Me.BloggerFeedTextBox.Text
        blogsetting.Title = Me.BlogTitleTextBox.Text
        ' Manual entries are always Blogger blogs; the user name is not set here, so the user
        ' column stays as the setting had it.
        blogsetting.ServiceType = BloggerBackup.BlogSetting.ServiceTypes.Blogger
        blogsetting.RequiresLogIn = Me.LogInCheckBox.Checked

        ' Removing the row by its ID key and adding it again refreshes the row's text after an
        ' edit, and the edited row moves to the end of the list.
        If BlogListView.Items.ContainsKey(blogsetting.ID.ToString) Then
            BlogListView.Items.RemoveByKey(blogsetting.ID.ToString)
        End If

        Dim item As ListViewItem = BlogListView.Items.Add(blogsetting.ID.ToString, blogsetting.Title, 0)

        item.Tag = blogsetting
        item.SubItems.Add(blogsetting.FeedURL)
        item.SubItems.Add(blogsetting.UserName)

        ' Clearing also drops the Tag, so the next Add creates a new setting instead of changing
        ' this one again.
        Me.ClearManualFields()
        ' Reset after clearing, because emptying the title and feed boxes sets the flag again
        ' through ManualEntry_TextChanged.
        Me._ManualEntryDirty = False

    End Sub

    Private Sub BlogListView_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BlogListView.KeyUp
        If Not e.KeyCode = Keys.Delete Then
            Return
        End If
        If Me.BlogListView.SelectedItems.Count = 0 Then
            Return
        End If

        ' Same removal as DeleteBlog. The settings change happens at once, not when OK is pressed.
        For Each item As ListViewItem In Me.BlogListView.SelectedItems
            Me._Settings.BlogSettings.Remove(CType(item.Tag, BlogSetting))
            Me.BlogListView.Items.Remove(item)
        Next

        e.Handled = True

    End Sub

    Private Sub BloggerBlogTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BloggerBlogTextBox.Leave
        If Me.BloggerBlogTextBox.Text.Length = 0 Then
            Return
        End If

        If Not Me.BloggerBlogTextBox.Text.StartsWith("http://", StringComparison.OrdinalIgnoreCase) AndAlso Not Me.BloggerBlogTextBox.Text.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then
            Me.BloggerBlogTextBox.Text = "http://" & Me.BloggerBlogTextBox.Text
        End If
        ' Only one trailing slash is taken off; a value ending in two slashes keeps one.
        If Me.BloggerBlogTextBox.Text.EndsWith("/") Then
            Me.BloggerBlogTextBox.Text = Me.BloggerBlogTextBox.Text.Remove(Me.BloggerBlogTextBox.Text.Length - 1)
        End If
    End Sub

    Private Sub ClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        ClearManualFields()
        ' Reset after clearing for the same reason as in AddBlogButton_Click: emptying the boxes
        ' raises TextChanged, which sets the flag.
        Me._ManualEntryDirty = False
    End Sub

    ''' <summary>
    ''' This allows you to edit entries - right now only the manual ones... so it puts them on the second tab 
    ''' for editing.  Very similar to the add user code writing values out to the screen so any updates could be done.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        If Me.BlogListView.SelectedItems.Count = 0 Then
            Return
        End If

        ' Starting an edit overwrites the manual fields, so unsaved input is confirmed first. Yes
        ' falls through to load the selected setting; No returns to the manual tab with its input
        ' intact.
        If _ManualEntryDirty Then
            Select Case MsgBox("There's an manual edit or update that has not been saved. Do you wish to edit this setting anyway?", MsgBoxStyle.YesNo, "Unsaved Setting")
                Case MsgBoxResult.Yes
                Case MsgBoxResult.No
                    'Don't do anything
                    Me.TabControl1.SelectedIndex = 1
                    Me.AddBlogButton.Focus()
                    Return
            End Select
        End If

        Me.TabControl1.SelectedIndex = 1
        ' Marks the form dirty before any change is made, so pressing OK right after opening an
        ' edit still prompts.
        _ManualEntryDirty = True

        ' When several rows are selected, only the first one is loaded for editing.
        Dim blogsetting As BlogSetting = CType(BlogListView.SelectedItems(0).Tag, BlogSetting)
        Me.BloggerBlogTextBox.Text = blogsetting.BlogURL
        ' This Tag is what makes AddBlogButton_Click update the existing setting rather than
        ' create a new one.
        Me.BloggerBlogTextBox.Tag = blogsetting
        Me.BloggerFeedTextBox.Text = blogsetting.FeedURL
        Me.BlogTitleTextBox.Text = blogsetting.Title
        Me.LogInCheckBox.Checked = blogsetting.RequiresLogIn

    End Sub

    Private Sub GetBlogsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetBlogsButton.Click
        ' The starting feed address comes from the project resources; later pages use the
        ' NextChunk address from each response.
        Dim bloggerURL As String = My.Resources.Blogger30FeedsURL
        Dim userID As String = Me.UserIDTextBox.Text
        Dim Password As String = Me.PasswordTextbox.Text

        If userID Is Nothing OrElse userID.Length = 0 Then
            StatusUpdate("A User ID is required")
            Me.UserIDTextBox.Focus()
            Return
        End If
        If Password Is Nothing OrElse Password.Length = 0 Then
            StatusUpdate("A Password is Required")
            Me.PasswordTextbox.Focus()
            Return
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim query As New Google.GData.Client.FeedQuery
        ' The settings object builds the service from the credentials and also holds the proxy
        ' configuration reported next.
        _service = _Settings.CreateService(userID, Password)
        If _Settings.ProxyEnabled Then
            StatusUpdate("Using proxy " & _Settings.ProxyString)
        End If

        ' Turn the query into a uri
        query.Uri = New System.Uri(bloggerURL)

        StatusUpdate("Logging on and getting blogs")

        Dim atomFeed As Google.GData.Client.AtomFeed = Nothing
        ' A failed request is reported and logged, leaving atomFeed as Nothing so the paging loop
        ' below never runs.
        Try
            'Query the Users blogs
            atomFeed = _service.Query(query)
        Catch reqex As Google.GData.Client.GDataRequestException
            MsgBox("Error connecting to Blogger or the UserID/Password are not correct")
            _log.Error("Error connecting to Blogger or the UserID/Password are not correct", reqex)
        Catch ex As Exception
            MsgBox("Error " & ex.Message)
            _log.Error("Error", ex)
        End Try

        ' Nothing here means the first request failed; an empty feed still reaches the log line
        ' and then ends the loop at once.
        If atomFeed Is Nothing Then
            MsgBox("No Blogs were found or were able to be retrieved for this account.")
            _log.Info("No Blogs were found or were able to be retrieved for this account")
        Else
            _log.Info("Found " & atomFeed.Entries.Count.ToString & " blogs")
        End If

        ' Results arrive in chunks. The loop ends when a page has no entries, NextChunk is
        ' Nothing or the next chunk cannot be read.
        While Not atomFeed Is Nothing AndAlso atomFeed.Entries.Count > 0

            ' Iterate thru the blogs and add them to the list.
            For Each entry As Google.GData.Client.AtomEntry In atomFeed.Entries
                Dim blogsetting As New BlogSetting

                ' Links are matched by rel: the feed link gives the posts feed, the post link
                ' gives the posting address, and the self link gives the entry's own URL, whose
                ' last path segment becomes the blog ID.
                For Each link As Google.GData.Client.AtomLink In entry.Links
                    If link.Rel = "http://schemas.google.com/g/2005#feed" Then
                        blogsetting.FeedURL = link.HRef.ToString
                    ElseIf link.Rel = "http://schemas.google.com/g/2005#post" Then
                        blogsetting.PostURL = link.HRef.ToString
                    ElseIf link.Rel = "self" Then
                        blogsetting.SelfFeedURL = link.HRef.ToString
                        ' The ID is taken only when the last slash is past the first character and
                        ' is not the final character. For example, .../blogs/12345 gives 12345,
                        ' while a URL ending in / gives no ID.
                        If blogsetting.SelfFeedURL.LastIndexOf("/") > 0 AndAlso blogsetting.SelfFeedURL.LastIndexOf("/") + 1 < blogsetting.SelfFeedURL.Length Then
                            blogsetting.BloggerBlogID = blogsetting.SelfFeedURL.Substring(blogsetting.SelfFeedURL.LastIndexOf("/") + 1)
                        End If
                    End If
                Next

                ' A separate pass, so the first alternate link sets the blog's home page URL.
                For Each link As Google.GData.Client.AtomLink In entry.Links
                    If link.Rel = "alternate" Then
                        blogsetting.BlogURL = link.HRef.ToString
                        Exit For
                    End If
                Next

                blogsetting.Title = entry.Title.Text
                blogsetting.UserName = userID
                blogsetting.ServiceType = BlogSetting.ServiceTypes.Blogger

                ' Rows are matched by feed URL, so a blog already in the list, whether from an
                ' earlier fetch or the saved settings, is not added again; the found message is
                ' still shown.
                If Not Me.BlogListView.Items.Cast(Of ListViewItem).Any(Function(row) CType(row.Tag, BlogSetting).FeedURL = blogsetting.FeedURL) Then
                    Dim item As ListViewItem = BlogListView.Items.Add(blogsetting.ID.ToString, blogsetting.Title, 0)
                    item.Tag = blogsetting
                    item.SubItems.Add(blogsetting.FeedURL)
                    item.SubItems.Add(blogsetting.UserName)
                End If

                StatusUpdate("Found blog " & entry.Title.Text)
            Next

            ' When a next chunk exists, its address replaces the query URI. A failed request
            ' leaves atomFeed as Nothing, which ends the loop, and having no next chunk sets it to
            ' Nothing directly.
            If atomFeed.NextChunk IsNot Nothing Then
                query.Uri = New System.Uri(atomFeed.NextChunk)
                StatusUpdate("Getting next chunk")
                atomFeed = Nothing

                Try
                    ' Make the query
                    atomFeed = _service.Query(query)
                Catch reqex As Google.GData.Client.GDataRequestException
                    MsgBox("Error connecting to Blogger or the UserID/Password are not correct")
                    _log.Error("Error connecting to Blogger or the UserID/Password are not correct", reqex)
                Catch ex As Exception
                    MsgBox("Error " & ex.Message)
                    _log.Error("Error", ex)
                End Try

            Else
                atomFeed = Nothing
            End If
        End While

        ' Reached even when the fetch failed, so the entered User ID becomes the default either
        ' way.
        _Settings.DefaultUserName = userID

        Me.Cursor = Cursors.Default
        StatusUpdate("Done")

    End Sub

    ''' <summary>
    ''' Loads the blog page with HtmlAgilityPack and takes the href of the first link element whose
    ''' rel is service.post as the feed URL; if none matches, the feed box keeps its value.
    ''' </summary>
    Private Sub GetFeedURLButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetFeedURLButton.Click

        If Me.BloggerBlogTextBox.Text.Length = 0 Then
            StatusUpdate("Blogger URL missing")
            MsgBox("Please enter your full Blogger Blog URL and then try this again", MsgBoxStyle.OkOnly, "Blogger URL Empty")
            StatusUpdate("")
            Return
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim uri As String = Me.BloggerBlogTextBox.Text

        StatusUpdate("Opening " & uri)
        _log.Info("Opening " & uri)
        Dim hw As New HtmlAgilityPack.HtmlWeb()

        Try
            ' Any error while loading or scanning the page lands in the catch below, which reports
            ' it on the status line rather than in a message box.
            Dim doc As HtmlAgilityPack.HtmlDocument = hw.Load(uri)
            StatusUpdate("Getting to links")
            _log.Info("Getting links")
            Dim linknodes As HtmlAgilityPack.HtmlNodeCollection = doc.DocumentNode.SelectNodes("//link[@href]")
            For Each linknode As HtmlAgilityPack.HtmlNode In linknodes
                StatusUpdate("Checking rel attribute, if service.post")
                ' The rel attribute is checked for presence first, because link elements are
                ' selected only by having an href.
                If linknode.Attributes("rel") IsNot Nothing AndAlso linknode.Attributes("rel").Value = "service.post" Then
                    _log.Info("Found it " & linknode.Attributes("href").Value)
                    Me.BloggerFeedTextBox.Text = linknode.Attributes("href").Value
                    Exit For
                End If
            Next
            StatusUpdate("")

        Catch ex As Exception
            StatusUpdate("Error reading page, " & ex.Message)
            _log.Error("Error reading or parsing Blog", ex)
        End Try

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' generic event handler (one event handler for everything) for when any of the manual entry fields are changed
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ManualEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlogTitleTextBox.TextChanged, BloggerFeedTextBox.TextChanged
        ' Only the title and feed boxes are wired here; the blog URL box and the log-in check box
        ' do not set the flag.
        Me._ManualEntryDirty = True
    End Sub

    ''' <summary>
    ''' Lets the user check the typed URL in the browser before adding it; an empty box does
    ''' nothing.
    ''' </summary>
    Private Sub VerifyBlogButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerifyBlogButton.Click
        If Me.BloggerBlogTextBox.Text.Length > 0 Then
            Try
                Process.Start(Me.BloggerBlogTextBox.Text)
            Catch ex As Exception
                MsgBox("Error opening Blog URL " & Me.BloggerBlogTextBox.Text & vbCrLf & vbCrLf & ex.Message)
                _log.Error("Error opening Blog URL " & Me.BloggerBlogTextBox.Text, ex)
            End Try
        End If
    End Sub

    Private Sub VerifyFeedButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerifyFeedButton.Click
        If Me.BloggerFeedTextBox.Text.Length > 0 Then
            Try
                Process.Start(Me.BloggerFeedTextBox.Text)
            Catch ex As Exception
                MsgBox("Error opening Blog URL " & Me.BloggerFeedTextBox.Text & vbCrLf & vbCrLf & ex.Message)
                _log.Error("Error opening Blog URL " & Me.BloggerFeedTextBox.Text, ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Resets the manual tab, including the Tag that marks an edit in progress.
    ''' </summary>
    Private Sub ClearManualFields()
        Me.BloggerBlogTextBox.Text = ""
        Me.BloggerBlogTextBox.Tag = Nothing
        Me.BloggerFeedTextBox.Text = ""
        Me.BlogTitleTextBox.Text = ""
        Me.LogInCheckBox.Checked = False
    End Sub

    Private Sub DeleteBlog()
        If Me.BlogListView.SelectedItems.Count = 0 Then
            Return
        End If

        ' Each settings entry is found through the row's Tag, which is the same object that was
        ' listed.
        For Each item As ListViewItem In BlogListView.SelectedItems
            _Settings.BlogSettings.Remove(CType(item.Tag, BlogSetting))
            Me.BlogListView.Items.Remove(item)
        Next

    End Sub

    Private Function OkToClose() As Boolean
        ' Without unsaved manual input the dialog may close at once. Otherwise Yes closes and
        ' discards that input, while No or any other answer keeps the dialog open.
        If _ManualEntryDirty Then
            Select Case MsgBox("It looks like there's a manually entered Blog that's not yet been added to the Blog List." & vbCrLf & vbCrLf & _
                        "Are you sure you want to leave now?", MsgBoxStyle.YesNo, "Pending Manual Blog Entry")
                Case MsgBoxResult.Yes
                    Return True
                Case MsgBoxResult.No
                    Me.AddBlogButton.Focus()
                    Me.TabControl1.SelectedIndex = 1
                    Return False
                Case Else
                    Return False
            End Select
        End If
        Return True
    End Function


    Private Sub StatusUpdate(ByVal Message As String)
        Me.StatusLabel.Text = Message
        ' The handlers that call this run their network work on the UI thread, so the status strip
        ' and form are repainted now instead of after the work ends.
        Me.MainStatusStrip.Refresh()
        Me.Refresh()
        ' An empty message only clears the label and is not logged, as with StatusUpdate("") after
        ' a finished feed lookup.
        If Message.Length > 0 Then _log.Info(Message)
    End Sub


End Class
