''' <summary>
''' The blog list as MainForm opens it, driven by its own buttons against the stand-in server,
''' which the settings reach as their proxy.
''' </summary>
Public Class BlogListTests
    Implements IDisposable

    Private Const Jane As String = "jane.doe@example.com"
    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own server and empty
    ''' settings, and Dispose stops that server.
    ''' </summary>
    Private ReadOnly _server As New BloggerServer.Server(0, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ExampleData.xml"))
    Private ReadOnly _settings As New BloggerBackup.BloggerBackupSettings
    ''' <summary>
    ''' Set by Run from ShowDialog, so tests can check whether the dialog ended with OK or Cancel.
    ''' </summary>
    Private _result As DialogResult

    Public Sub New()
        _server.Start()
        _settings.ProxyEnabled = True
        _settings.ProxyURL = "127.0.0.1"
        _settings.ProxyPort = _server.Port
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _server.Stop()
    End Sub

    ''' <summary>
    ''' The first step runs job on the BlogList itself, which is the first form shown. Each of boxes
    ''' then answers the next message box. Dispose still runs after the return value is taken, so a
    ''' failed or unused step fails the test.
    ''' </summary>
    Private Function Run(ByVal job As Action(Of BloggerBackup.BlogList), ByVal ParamArray boxes() As Action(Of Form)) As List(Of String)
        Dim steps As New List(Of Action(Of Form)) From {Sub(f) job(CType(f, BloggerBackup.BlogList))}
        Using driver As New DialogDriver(steps.Concat(boxes).ToArray()), dialog As New BloggerBackup.BlogList
            _result = dialog.ShowDialog(Nothing, _settings, log4net.LogManager.GetLogger("test"))
            Return driver.Shown
        End Using
    End Function

    ''' <summary>
    ''' Each row becomes its sub-item texts joined by "|", for example title|feed address|user ID.
    ''' </summary>
    Private Shared Function Rows(ByVal d As BloggerBackup.BlogList) As String()
        Return d.BlogListView.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    ''' <summary>
    ''' Calls a protected On method such as OnLeave or OnKeyUp by reflection, to raise an event that
    ''' has no public way to trigger it.
    ''' </summary>
    Private Shared Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        c.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>
    ''' The dialog shows addresses on the server's own host and port, so the expected values are
    ''' built the same way.
    ''' </summary>
    Private Function Url(ByVal path As String) As String
        Return "http://127.0.0.1:" & _server.Port & path
    End Function

    Private Shared ReadOnly OK As Action(Of Form) = Sub(m) DialogDriver.Click(m, "OK")

    <Fact()> _
    Public Sub GetBlogsListsEveryPageOnceAndOkStoresThemOnce()
        Dim first As String() = Nothing, second As String() = Nothing, reopened As String = Nothing
        ' Running Get Blogs twice checks that the list is rebuilt rather than added to: both
        ' snapshots must match.
        Run(Sub(d)
                d.UserIDTextBox.Text = Jane
                d.PasswordTextbox.Text = "secret"
                d.GetBlogsButton.PerformClick()
                first = Rows(d)
                d.GetBlogsButton.PerformClick()
                second = Rows(d)
                DialogDriver.Click(d, "OK")
            End Sub)
        ' The three titles are paired with feeds 1001, 1002 and 1003 in order, each followed by
        ' the user ID.
        Dim expected As String() = {"Jane's Garden", "Jane's Recipes", "Jane's Diary"}.Select(Function(t, i) t & "|" & Url("/feeds/" & (1001 + i) & "/posts/default") & "|" & Jane).ToArray()
        Assert.Equal(expected, first)
        Assert.Equal(expected, second)
        Assert.Equal(DialogResult.OK, _result)
        Dim garden As BloggerBackup.BlogSetting = _settings.BlogSettings(0)
        ' OK stores each blog's page address, its post feed and the ID taken from it, here 1001.
        Assert.Equal({Url("/blogs/1001/"), Url("/feeds/1001/posts/default"), "1001"}, {garden.BlogURL, garden.PostURL, garden.BloggerBlogID})

        ' Reopened, the stored blogs and user ID are shown, and OK again stores nothing twice.
        Run(Sub(d)
                ' On reopening, the dialog shows the stored user ID and three rows.
                reopened = d.UserIDTextBox.Text & "|" & Rows(d).Length
                DialogDriver.Click(d, "OK")
            End Sub)
        Assert.Equal(Jane & "|3", reopened)
        ' The second OK still leaves exactly three settings, in the same order.
        Assert.Equal(expected, _settings.BlogSettings.Select(Function(b) b.Title & "|" & b.FeedURL & "|" & b.UserName))
        Assert.Equal(Jane, _settings.DefaultUserName)
    End Sub

    <Fact()> _
    Public Sub GetBlogsReportsMissingPasswordRejectedLoginAndAFailedPage()
        ' The -1 makes the count assertion fail if the job never ran.
        Dim status As String = Nothing, count As Integer = -1
        Dim shown As List(Of String) = Run(Sub(d)
                                               d.UserIDTextBox.Text = Jane
                                               ' Without a password only the status label
                                               ' complains; no message box opens.
                                               d.GetBlogsButton.PerformClick()
                                               status = d.StatusLabel.Text
                                               d.PasswordTextbox.Text = "wrong"
                                               ' A wrong password brings up two boxes: the login
                                               ' error and then the "no blogs" notice.
                                               d.GetBlogsButton.PerformClick()
                                               d.PasswordTextbox.Text = "secret"
                                               ' Stopping the server as soon as the dialog asks for
                                               ' a later page makes that request fail after the
                                               ' first page has given two blogs.
                                               AddHandler d.StatusLabel.TextChanged, Sub() If d.StatusLabel.Text = "Getting next chunk" Then _server.Stop()
                                               d.GetBlogsButton.PerformClick()
                                               count = d.BlogListView.Items.Count
                                               ' Cancel means none of the blogs found are stored.
                                               DialogDriver.Click(d, "Cancel")
                                           End Sub, OK, OK, OK)
        Const none As String = "No Blogs were found or were able to be retrieved for this account."
        Assert.Equal("A Password is Required", status)
        Assert.Equal({"BlogList", "Error connecting to Blogger or the UserID/Password are not correct", none}, shown.Take(3))
        ' A page after the first that fails is reported once, and the blogs found so far stay.
        Assert.StartsWith("Error ", shown.Last)
        ' BlogList, the two login boxes and one page error make four, so the failed page is
        ' reported only once.
        Assert.Equal(4, shown.Count)
        Assert.Equal(2, count)
        Assert.Equal(DialogResult.Cancel, _result)
        Assert.Empty(_settings.BlogSettings)
    End Sub

    <Fact()> _
    Public Sub ManualEntryFindsFeedAddsUpdatesAndGuardsPendingEntry()
        Dim found As String = Nothing, loaded As String = Nothing, kept As String = Nothing, secure As String = Nothing
        ' The sentinel values make an assertion fail if the job stopped early.
        Dim empty As Integer = -1, updated As String() = Nothing, sameSetting As Boolean, stayedOpen As Boolean
        Dim shown As List(Of String) = Run(
            Sub(d)
                d.TabControl1.SelectedIndex = 1
                ' Add with an empty title brings up the box asking for a title, which the first OK
                ' answers, and the list stays empty.
                d.AddBlogButton.PerformClick()
                empty = d.BlogListView.Items.Count
                d.BloggerBlogTextBox.Text = "https://127.0.0.1/blogs/1001/"
                ' Leaving the box keeps an https address as https and drops its trailing slash.
                Raise(d.BloggerBlogTextBox, "OnLeave", EventArgs.Empty)
                secure = d.BloggerBlogTextBox.Text
                d.BloggerBlogTextBox.Text = "127.0.0.1:" & _server.Port & "/blogs/1001/"
                Raise(d.BloggerBlogTextBox, "OnLeave", EventArgs.Empty)
                ' The feed address is looked up on the server, giving /feeds/1001/posts/default.
                d.GetFeedURLButton.PerformClick()
                found = d.BloggerBlogTextBox.Text & " " & d.BloggerFeedTextBox.Text
                d.BlogTitleTextBox.Text = "Garden"
                d.AddBlogButton.PerformClick()
                ' The Tag is kept to check that an edit changes this same setting and does not
                ' make a new one.
                Dim added As Object = d.BlogListView.Items(0).Tag
                d.BlogListView.Items(0).Selected = True
                d.EditToolStripMenuItem.PerformClick()
                loaded = d.BlogTitleTextBox.Text & " " & d.BloggerBlogTextBox.Text & " " & d.BloggerFeedTextBox.Text
                d.BlogTitleTextBox.Text = "Jane's Garden"
                ' Add while editing updates the row in place: still one row, the same Tag, and an
                ' empty user column.
                d.AddBlogButton.PerformClick()
                updated = Rows(d)
                sameSetting = d.BlogListView.Items(0).Tag Is added
                d.BlogTitleTextBox.Text = "Pending"
                d.BlogListView.Items(0).Selected = True
                ' Edit while a title is typed asks first; "No" keeps the pending text in the
                ' field.
                d.EditToolStripMenuItem.PerformClick()
                kept = d.BlogTitleTextBox.Text
                ' OK with a pending entry asks under the caption "Pending Manual Blog Entry". "No"
                ' keeps the dialog open, and the next OK, answered "Yes", closes it without
                ' storing "Pending".
                DialogDriver.Click(d, "OK")
                stayedOpen = d.Visible
                DialogDriver.Click(d, "OK")
            End Sub, OK,
            Sub(m) DialogDriver.Click(m, "No"),
            Sub(m)
                Assert.Equal("Pending Manual Blog Entry", m.Text)
                DialogDriver.Click(m, "No")
            End Sub,
            Sub(m) DialogDriver.Click(m, "Yes"))
        Dim blog As String = Url("/blogs/1001"), feed As String = Url("/feeds/1001/posts/default")
        Assert.Equal("Please enter a Title for this blog", shown(1))
        Assert.Equal(0, empty)
        Assert.Equal("https://127.0.0.1/blogs/1001", secure)
        Assert.Equal(blog & " " & feed, found)
        Assert.Equal("Garden " & blog & " " & feed, loaded)
        Assert.Equal({"Jane's Garden|" & feed & "|"}, updated)
        Assert.True(sameSetting)
        Assert.Equal("Pending", kept)
        Assert.True(stayedOpen)
        Assert.Equal(DialogResult.OK, _result)
        Assert.Equal({"Jane's Garden " & feed}, _settings.BlogSettings.Select(Function(b) b.Title & " " & b.FeedURL))
    End Sub

    <Fact()> _
    Public Sub DeleteKeyRemovesStoredBlogAtOnceAndCancelStoresNothingNew()
        _settings.BlogSettings.Add(New BloggerBackup.BlogSetting With {.Title = "Old", .FeedURL = "http://old/feed", .UserName = "u"})
        Dim listed As String() = Nothing, left As Integer = -1
        Run(Sub(d)
                listed = Rows(d)
                d.BlogListView.Items(0).Selected = True
                ' The Delete key removes the selected blog from the settings and from the list at
                ' once, so left is 0.
                Raise(d.BlogListView, "OnKeyUp", New KeyEventArgs(Keys.Delete))
                left = _settings.BlogSettings.Count + d.BlogListView.Items.Count
                d.TabControl1.SelectedIndex = 1
                d.BlogTitleTextBox.Text = "New"
                d.BloggerBlogTextBox.Text = "http://new"
                d.BloggerFeedTextBox.Text = "http://new/feed"
                ' This blog is added and then cancelled, so it is never stored, while the earlier
                ' deletion stays.
                d.AddBlogButton.PerformClick()
                DialogDriver.Click(d, "Cancel")
            End Sub)
        Assert.Equal({"Old|http://old/feed|u"}, listed)
        Assert.Equal(0, left)
        Assert.Equal(DialogResult.Cancel, _result)
        Assert.Empty(_settings.BlogSettings)
    End Sub

End Class
