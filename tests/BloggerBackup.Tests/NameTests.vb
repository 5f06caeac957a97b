''' <summary>
''' Checks how the chosen name options build folder paths and post file names from an Atom entry.
''' Entry gives a fixed published time and three links, with optional extra XML such as a title.
''' Chosen looks options up by Name, so an unknown name throws.
''' </summary>
Public Class NameTests

    ''' <summary>
    ''' An Atom entry published 2009-03-07 14:03:09, with a link without rel and a comments link before its page's link.
    ''' </summary>
    Private Shared Function Entry(ByVal title As String) As MemoryStream
        ' The link without rel and the replies link come before the alternate one, so Post URL
        ' must choose the alternate link and not simply the first.
        Return New MemoryStream(Text.Encoding.UTF8.GetBytes("<entry xmlns=""http://www.w3.org/2005/Atom""><published>2009-03-07T14:03:09</published>" & title & "<link href=""http://b.blogspot.com/feeds/1/self"" /><link rel=""replies"" href=""http://b.blogspot.com/feeds/1/comments"" /><link rel=""alternate"" href=""http://b.blogspot.com/2009/03/my-post.html"" /></entry>"))
    End Function

    Private Shared Function Chosen(ByVal folder As String(), ByVal post As String()) As SelectedSaveNameOptions
        Dim all As New AllSaveNameOptions
        Return New SelectedSaveNameOptions With {
            .FolderNameOptions = folder.Select(Function(n) all.FolderNameOptions.First(Function(o) o.Name = n)).ToList,
            .PostNameOptions = post.Select(Function(n) all.PostNameOptions.First(Function(o) o.Name = n)).ToList}
    End Function

    <Fact()> _
    Public Sub GetPathNestsBlogTitleYearAndMonthFolders()
        Dim names As SelectedSaveNameOptions = Chosen({"Blog Title", "Post Published-Year", "Post Published-Month"}, {})
        Dim root As String = Path.GetTempPath()
        Assert.Equal(Path.Combine(root, "Garden", "2009", "03"), names.GetPath("Garden", root, Entry("")))
        ' A "/" in the blog title becomes "_", so the title makes one folder rather than two.
        Assert.Equal(Path.Combine(root, "Home_Garden", "2009", "03"), names.GetPath("Home/Garden", root, Entry("")))
    End Sub

    <Fact()> _
    Public Sub GetPostFileNameJoinsStampDashTitleUnderscoreAndPageName()
        Dim names As SelectedSaveNameOptions = Chosen({}, {"Post Published-ISO8601", "-", "Post Title", "_", "Post URL"})
        ' 2009-03-07 14:03:09 gives 20090307T140309. The "-" and "_" options are literal text, and
        ' Post URL gives my-post, the page's name without .html.
        Assert.Equal("20090307T140309-Hello_my-post", names.GetPostFileName(Entry("<title>Hello</title>")))
    End Sub

    <Fact()> _
    Public Sub PostWithoutTitleIsNamedAfterItsPublishedTime()
        ' With no title, NoTitle- is followed by the time as yyyyMMddHHmmss.
        Assert.Equal("NoTitle-20090307140309", Chosen({}, {"Post Title"}).GetPostFileName(Entry("")))
    End Sub

End Class
