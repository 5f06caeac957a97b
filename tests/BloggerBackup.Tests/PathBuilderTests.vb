''' <summary>
''' Drives PathBuilderForm through its buttons, list views and the option dialogs it opens, then
''' checks both the example paths it shows and what it leaves in the SelectedSaveNameOptions passed
''' in. Run opens the form against a temporary backup folder, hands a DialogDriver the form step
''' followed by the dialog steps, and returns the captured example lines, which tests compare with
''' lines that Expected builds from Published and Slugs. Each test builds its own selected options,
''' so OK must write changes into that object and Cancel must leave it as it was.
''' </summary>
Public Class PathBuilderTests

    ''' <summary>
    ''' Index i of Published and Slugs go together into the i-th expected example line built by
    ''' Expected.
    ''' </summary>
    Private Shared ReadOnly Published As Date() = {CDate("2009-05-07T14:03:09Z"), CDate("2010-11-21T08:30:00Z")}
    Private Shared ReadOnly Slugs As String() = {"first-tomatoes", "why-prune"}
    ''' <summary>
    ''' Passed to ShowDialog as the backup folder, so every example line, and every Expected line,
    ''' starts with it.
    ''' </summary>
    Private ReadOnly _backup As String = Path.Combine(Path.GetTempPath(), "backups")

    ''' <summary>
    ''' Opens the form as File Names does, runs first on it and the rest on the dialogs it opens, and
    ''' returns the example lines that first leaves, sorted and joined with "|".
    ''' </summary>
    Private Function Run(ByVal selected As SelectedSaveNameOptions, ByVal first As Action(Of PathBuilderForm), ByVal ParamArray dialogs() As Action(Of Form)) As String
        Dim examples As String = ""
        Using form As New PathBuilderForm
            ' Reads ExampleTextBox only after first returns, so the captured text reflects every
            ' click in first, including the closing OK or Cancel.
            Dim formStep As Action(Of Form) = Sub(f)
                first(form)
                examples = form.ExampleTextBox.Text
            End Sub
            Using driver As New DialogDriver({formStep}.Concat(dialogs).ToArray)
                form.ShowDialog(Nothing, New AllSaveNameOptions, selected, "", Me._backup, log4net.LogManager.GetLogger("test"))
            End Using
        End Using
        ' Splitting on both CR and LF with empty entries removed copes with CRLF line ends, and
        ' sorting makes the result independent of the order in which the form lists the two
        ' examples.
        Return String.Join("|", examples.Split({vbCr(0), vbLf(0)}, StringSplitOptions.RemoveEmptyEntries).OrderBy(Function(l) l))
    End Function

    Private Function Expected(ByVal line As Func(Of Integer, String)) As String
        ' Unlike Run, this does not sort, so it matches only when line(0) sorts before line(1); in
        ' these tests the 2009 entry comes first at the first differing character.
        Return String.Join("|", {0, 1}.Select(Function(i) Path.Combine(Me._backup, line(i)) & ".xml"))
    End Function

    Private Shared Sub Pick(ByVal f As Form, ByVal button As String, ByVal ParamArray names() As String)
        ' The cast throws if the driver hands over any other dialog type, so the test fails rather
        ' than clicking on the wrong form.
        Pick(CType(f, SelectPathOptionDialog).OptionsListView, names)
        DialogDriver.Click(f, button)
    End Sub

    Private Shared Sub Pick(ByVal list As ListView, ByVal ParamArray names() As String)
        list.SelectedItems.Clear()
        For Each name As String In names
            ' First throws when no item has that text, so a renamed option fails the test loudly;
            ' each pick adds to the selection, so several names end up selected together.
            list.Items.Cast(Of ListViewItem).First(Function(i) i.Text = name).Selected = True
        Next
    End Sub

    Private Shared Function Texts(ByVal list As ListView) As String
        Return String.Join("|", list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Function

    Private Shared Function Names(ByVal options As List(Of NameOption)) As String
        Return String.Join("|", options.Select(Function(o) o.Name))
    End Function

    Private Shared Sub PressDelete(ByVal list As ListView)
        ' OnKeyUp is protected, so reflection calls it to raise the list's KeyUp event with Delete
        ' as the key, with no need for real keyboard focus.
        GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(list, {New KeyEventArgs(Keys.Delete)})
    End Sub

    <Fact()> _
    Public Sub AddAppendsPickedPartsInListOrderAndOkSavesThem()
        Dim selected As SelectedSaveNameOptions = New BloggerBackupSettings().SelectedSaveNameOptions
        Dim steps As Action(Of PathBuilderForm) = Sub(p)
            p.FolderAddButton.PerformClick()
            p.PostAddButton.PerformClick()
            DialogDriver.Click(p, "OK")
        End Sub
        ' The picks are given year before title, yet the saved folder parts come out title first,
        ' following the dialog's list order rather than pick order; the post parts are appended
        ' after the default stamp.
        Dim examples As String = Me.Run(selected, steps, Sub(f) Pick(f, "OK", "Post Published-Year", "Blog Title"), Sub(f) Pick(f, "OK", "Post URL", "-"))
        Assert.Equal("Blog Title|Post Published-Year", Names(selected.FolderNameOptions))
        Assert.Equal("Post Published-ISO8601|-|Post URL", Names(selected.PostNameOptions))
        ' For Published(0) this gives the backup folder, then Example Blog Title, then 2009, then
        ' the stamp, a dash and first-tomatoes, with .xml added.
        Assert.Equal(Me.Expected(Function(i) Path.Combine("Example Blog Title", Published(i).ToString("yyyy"), Published(i).ToString("yyyyMMddTHHmmss") & "-" & Slugs(i))), examples)
    End Sub

    <Fact()> _
    Public Sub MoveButtonsReorderAndCancelKeepsTheSavedParts()
        Dim all As New AllSaveNameOptions
        ' Folder parts start as Blog Title, Post Published-Year and Post Published-Month; post
        ' parts start as the stamp, the dash and Post URL.
        Dim selected As New SelectedSaveNameOptions With {.FolderNameOptions = all.FolderNameOptions.Take(3).ToList, .PostNameOptions = {all.PostNameOptions(0), all.PostNameOptions(1), all.PostNameOptions.Last}.ToList}
        Dim steps As Action(Of PathBuilderForm) = Sub(p)
            p.FolderAddButton.PerformClick()
            Pick(p.FolderOptionsListView, "Blog Title")
            ' Blog Title moves from index 0 to 1 to 2; the third press at the last index leaves it
            ' there, and the move up puts it back at 1.
            p.FolderMoveDownButton.PerformClick()
            p.FolderMoveDownButton.PerformClick()
            p.FolderMoveDownButton.PerformClick()
            p.FolderMoveUpButton.PerformClick()
            Pick(p.PostOptionsListView, "Post URL")
            ' Post URL moves from 2 to 1 to 0, stays at 0 on the third press, and moving down puts
            ' it at 1.
            p.PostMoveUpButton.PerformClick()
            p.PostMoveUpButton.PerformClick()
            p.PostMoveUpButton.PerformClick()
            p.PostMoveDownButton.PerformClick()
            Assert.Equal("Post Published-Year|Blog Title|Post Published-Month", Texts(p.FolderOptionsListView))
            Assert.Equal("Post Published-ISO8601|Post URL|-", Texts(p.PostOptionsListView))
            DialogDriver.Click(p, "Cancel")
        End Sub
        ' The dialog picks a part and then cancels, so the folder list keeps its three entries.
        Dim examples As String = Me.Run(selected, steps, Sub(f) Pick(f, "Cancel", "Post Updated-Year"))
        ' The example follows the reordered, unsaved lists: year, title and month folders, and a
        ' file of stamp, slug and a trailing dash, while the selected options keep their saved
        ' order.
        Assert.Equal(Me.Expected(Function(i) Path.Combine(Published(i).ToString("yyyy"), "Example Blog Title", Published(i).ToString("MM"), Published(i).ToString("yyyyMMddTHHmmss") & Slugs(i) & "-")), examples)
        Assert.Equal("Blog Title|Post Published-Year|Post Published-Month", Names(selected.FolderNameOptions))
        Assert.Equal("Post Published-ISO8601|-|Post URL", Names(selected.PostNameOptions))
    End Sub

    <Fact()> _
    Public Sub RemoveAndDeleteDropTheSelectedPartAndEmptyPostPartsFallBackToTheStamp()
        Dim all As New AllSaveNameOptions
        Dim selected As New SelectedSaveNameOptions With {.FolderNameOptions = all.FolderNameOptions.Take(2).ToList, .PostNameOptions = {all.PostNameOptions(1), all.PostNameOptions.Last}.ToList}
        Dim steps As Action(Of PathBuilderForm) = Sub(p)
            ' Removing the year and the URL leaves one part in each list, so the example's first
            ' line is just the title folder holding a file named by the dash.
            Pick(p.FolderOptionsListView, "Post Published-Year")
            p.FolderRemoveButton.PerformClick()
            Pick(p.PostOptionsListView, "Post URL")
            p.PostRemoveButton.PerformClick()
            Assert.Equal("Blog Title", Texts(p.FolderOptionsListView))
            Assert.Equal("-", Texts(p.PostOptionsListView))
            Assert.Equal(Path.Combine(Me._backup, "Example Blog Title", "-.xml"), p.ExampleTextBox.Lines(0))
            ' Deleting the last parts empties both lists; on OK the empty post list is saved as
            ' the stamp alone and the folder list stays empty, so files land directly in the
            ' backup folder.
            Pick(p.FolderOptionsListView, "Blog Title")
            PressDelete(p.FolderOptionsListView)
            Pick(p.PostOptionsListView, "-")
            PressDelete(p.PostOptionsListView)
            DialogDriver.Click(p, "OK")
        End Sub
        Dim examples As String = Me.Run(selected, steps)
        Assert.Equal(Me.Expected(Function(i) Published(i).ToString("yyyyMMddTHHmmss")), examples)
        Assert.Equal("", Names(selected.FolderNameOptions))
        Assert.Equal("Post Published-ISO8601", Names(selected.PostNameOptions))
    End Sub

End Class
