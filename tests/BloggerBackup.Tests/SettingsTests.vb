''' <summary>
''' Checks that BloggerBackupSettings keeps its values through a file and checks its default naming.
''' One test saves filled-in settings to a temp file, loads them back, compares the blog, proxy and
''' name-part values, and then names a sample Atom entry with the loaded parts; the other confirms
''' that fresh settings name a post by its published stamp and add no folders.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Returns a new stream on each call, so every naming call reads the entry from its start; the
    ''' expected names use its published time and the my-post segment of its alternate link.
    ''' </summary>
    Private Shared Function Entry() As MemoryStream
        Return New MemoryStream(Text.Encoding.UTF8.GetBytes("<entry xmlns=""http://www.w3.org/2005/Atom""><published>2009-03-07T14:03:09</published><link rel=""alternate"" href=""http://b.blogspot.com/2009/03/my-post.html"" /></entry>"))
    End Function

    <Fact()> _
    Public Sub LoadGivesBackWhatSaveWrote()
        Dim all As New AllSaveNameOptions
        Dim settings As New BloggerBackupSettings With {.ProxyEnabled = True, .ProxyURL = "proxy.local", .ProxyPort = 8080, .ProxyUserId = "jane", .ProxyPassword = "sealed", .BackupFolder = "/tmp/backups"}
        Dim blog As New BlogSetting With {.Title = "Garden", .FeedURL = "http://www.blogger.com/feeds/1001/posts/default", .RequiresLogIn = True, .UserName = "jane.doe@example.com"}
        settings.BlogSettings.Add(blog)
        settings.SelectedSaveNameOptions.FolderNameOptions.AddRange({all.FolderNameOptions(1), all.FolderNameOptions(0)})
        ' The default post parts hold only the stamp, so adding the dash and Post URL yields
        ' stamp, dash and slug, as checked at the end.
        settings.SelectedSaveNameOptions.PostNameOptions.AddRange({all.PostNameOptions(1), all.PostNameOptions.Last})
        Dim file As String = Path.GetTempFileName()
        settings.Save(file)
        Dim loaded As BloggerBackupSettings = BloggerBackupSettings.Load(file)
        ' Deleted before the assertions, so a failing assertion does not leave the temp file
        ' behind.
        IO.File.Delete(file)

        Dim loadedBlog As BlogSetting = loaded.BlogSettings.Single
        Assert.Equal({blog.ID.ToString, "Garden", blog.FeedURL, "True", "jane.doe@example.com"}, {loadedBlog.ID.ToString, loadedBlog.Title, loadedBlog.FeedURL, loadedBlog.RequiresLogIn.ToString, loadedBlog.UserName})
        Assert.Equal({"True", "proxy.local:8080", "jane", "sealed", "/tmp/backups"}, {loaded.ProxyEnabled.ToString, loaded.ProxyString, loaded.ProxyUserId, loaded.ProxyPassword, loaded.BackupFolder})
        Assert.Equal({"Post Published-Year", "Blog Title"}, loaded.SelectedSaveNameOptions.FolderNameOptions.Select(Function(o) o.Name))
        Assert.Equal("20090307T140309-my-post", loaded.SelectedSaveNameOptions.GetPostFileName(Entry()))
    End Sub

    <Fact()> _
    Public Sub NewSettingsNamePostsByTheirPublishedStamp()
        Dim names As SelectedSaveNameOptions = New BloggerBackupSettings().SelectedSaveNameOptions
        Dim root As String = Path.GetTempPath()
        Assert.Equal("20090307T140309", names.GetPostFileName(Entry()))
        ' With no folder parts by default, GetPath returns the root unchanged.
        Assert.Equal(root, names.GetPath("Garden", root, Entry()))
    End Sub

End Class
