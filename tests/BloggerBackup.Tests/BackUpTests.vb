''' <summary>
''' Tests a whole backup run from the main window. BackUp starts a local feed server on
''' ExampleData.xml and saves settings that route requests through it as the proxy. It then drives
''' MainForm with a DialogDriver whose queued steps answer, in order, the main window, the login
''' dialog and, after a wrong password, the error box. The tests check the files written under a
''' fresh temp folder and the texts the driver recorded, then delete the folder. The last test
''' checks that backing up with no folder chosen only brings up a prompt.
''' </summary>
Public Class BackUpTests

    ''' <summary>
    ''' Backs up, from the main window, Jane's public blog and her private one (which asks for the
    ''' login with the given password) into a new folder, and returns that folder.
    ''' </summary>
    Private Shared Function BackUp(ByVal password As String, ByVal driverShown As List(Of String)) As String
        ' The settings below read the port back from server.Port rather than assuming a fixed one.
        Dim server As New BloggerServer.Server(0, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ExampleData.xml"))
        server.Start()
        ' The blogger.com feed addresses below reach the local server through this proxy setting.
        Dim settings As New BloggerBackup.BloggerBackupSettings With {.ProxyEnabled = True, .ProxyURL = "127.0.0.1", .ProxyPort = server.Port}
        Dim names As New BloggerBackup.AllSaveNameOptions
        ' The first folder option is what puts each blog's posts in a folder named after its
        ' title, such as Garden.
        settings.SelectedSaveNameOptions.FolderNameOptions.Add(names.FolderNameOptions(0))
        settings.SelectedSaveNameOptions.PostNameOptions(0) = names.PostNameOptions.Last
        settings.BlogSettings.Add(New BloggerBackup.BlogSetting With {.Title = "Garden", .FeedURL = "http://www.blogger.com/feeds/1001/posts/default"})
        ' This blog needs a login, so backing it up opens the LoginDialog that the second step
        ' answers.
        settings.BlogSettings.Add(New BloggerBackup.BlogSetting With {.Title = "Diary", .FeedURL = "http://www.blogger.com/feeds/1003/posts/default", .RequiresLogIn = True, .UserName = "jane.doe@example.com"})
        ' MainForm reads its settings from the path in My.Settings, so the settings are saved
        ' there before the window opens.
        BloggerBackup.My.Settings.LastSettingsSavePath = Path.GetTempFileName()
        settings.Save(BloggerBackup.My.Settings.LastSettingsSavePath)
        ' A new GUID folder keeps runs apart, and the Garden and Diary folders checked later can
        ' only come from this run.
        Dim backupFolder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString)

        Using mainWindow As New BloggerBackup.MainForm
            ' Steps run on forms in the order they appear. BackUpButton.PerformClick returns only
            ' after the backup ends, and the login dialog opens during it. Because the driver
            ' posts each step with BeginInvoke, the next step can answer that dialog, and f.Close
            ' runs after the backup is done.
            Dim steps As New List(Of Action(Of Form)) From {
                Sub(f)
                    mainWindow.BackupFolderPicker.SelectedPath = backupFolder
                    mainWindow.BackUpButton.PerformClick()
                    f.Close()
                End Sub,
                Sub(f)
                    ' "secret" is the password these tests expect the login to accept.
                    CType(f, BloggerBackup.LoginDialog).PasswordTextBox.Text = password
                    DialogDriver.Click(f, "OK")
                End Sub}
            ' A rejected login brings up an error box that needs an OK. A step that is never used
            ' would make the driver's Dispose fail, so this one is added only for a wrong
            ' password.
            If password <> "secret" Then
                steps.Add(Sub(f) DialogDriver.Click(f, "OK"))
            End If
            Using driver As New DialogDriver(steps.ToArray)
                mainWindow.ShowDialog()
                ' Copied before the driver is disposed, because Dispose throws if a step failed.
                driverShown.AddRange(driver.Shown)
            End Using
        End Using
        server.Stop()
        Return backupFolder
    End Function

    <Fact()> _
    Public Sub BackUpSavesEachPostUnderItsChosenName()
        Dim backupFolder As String = BackUp("secret", New List(Of String))
        ' Garden holds three posts, and Diary four once the login succeeds.
        Assert.Equal({"compost-coffee-grounds.xml", "first-tomatoes.xml", "why.xml"}, Directory.GetFiles(Path.Combine(backupFolder, "Garden")).Select(Function(file) Path.GetFileName(file)).OrderBy(Function(name) name))
        Assert.Equal(4, Directory.GetFiles(Path.Combine(backupFolder, "Diary")).Length)
        Dim entry As New Xml.XmlDocument
        entry.Load(Path.Combine(backupFolder, "Garden", "why.xml"))
        Assert.Equal("entry", entry.DocumentElement.LocalName)
        Assert.Equal("Why?", entry.GetElementsByTagName("title")(0).InnerText)
        Directory.Delete(backupFolder, True)
    End Sub

    <Fact()> _
    Public Sub WrongPasswordIsReportedAndTheOtherBlogsGoOn()
        Dim shown As New List(Of String)
        Dim backupFolder As String = BackUp("wrong", shown)
        Assert.Equal(3, Directory.GetFiles(Path.Combine(backupFolder, "Garden")).Length)
        ' After a failed login no Diary folder is made, but Garden is still backed up in full.
        Assert.False(Directory.Exists(Path.Combine(backupFolder, "Diary")))
        ' The error box is the last form answered, and its text names the blog that failed.
        Assert.StartsWith("Error backing up Diary", shown.Last)
        Directory.Delete(backupFolder, True)
    End Sub

    <Fact()> _
    Public Sub BackUpWithoutAFolderOnlyAsksForOne()
        ' A path to no file means no earlier settings are loaded, so no folder is set.
        BloggerBackup.My.Settings.LastSettingsSavePath = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString)
        Using mainWindow As New BloggerBackup.MainForm
            ' The second step presses OK on the box asking for a folder.
            Using driver As New DialogDriver(Sub(f)
                                                 mainWindow.BackupFolderPicker.SelectedPath = ""
                                                 mainWindow.BackUpButton.PerformClick()
                                                 f.Close()
                                             End Sub,
                                             Sub(f) DialogDriver.Click(f, "OK"))
                mainWindow.ShowDialog()
                Assert.Equal("Please choose the folder to back the blogs up into", driver.Shown.Last)
            End Using
            ' An empty status shows that no backup began.
            Assert.Equal("", mainWindow.StatusLabel.Text)
        End Using
    End Sub

End Class
