''' <summary>
''' The main window. It loads the settings saved by the last run, opens the blog list, file-naming
''' and options dialogs on them, backs the listed blogs up into the backup folder and saves the
''' settings again on closing.
''' </summary>
Public Class MainForm

    Private _Settings As BloggerBackupSettings
    Private Shared _log As log4net.ILog = log4net.LogManager.GetLogger(GetType(MainForm))

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log4net.Config.BasicConfigurator.Configure()
        If IO.File.Exists(My.Settings.LastSettingsSavePath) Then
            _Settings = BloggerBackupSettings.Load(My.Settings.LastSettingsSavePath)
        Else
            _Settings = New BloggerBackupSettings
        End If
        Me.BackupFolderPicker.SelectedPath = _Settings.BackupFolder
    End Sub

    ''' <summary>
    ''' Without a saved path the settings go to the user's application-data folder; My.Settings
    ''' keeps the path for the next start.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        _Settings.BackupFolder = Me.BackupFolderPicker.SelectedPath
        If My.Settings.LastSettingsSavePath.Length = 0 Then
            My.Settings.LastSettingsSavePath = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData, "BloggerBackupSettings.bin")
        End If
        _Settings.Save(My.Settings.LastSettingsSavePath)
    End Sub

    ' BlogList and PathBuilderForm append rows to their lists, so each click opens a new dialog.
    Private Sub BlogsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlogsButton.Click
        Using blogListDialog As New BlogList
            blogListDialog.ShowDialog(Me, _Settings, _log)
        End Using
    End Sub

    Private Sub FileNamesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileNamesButton.Click
        Using pathBuilder As New PathBuilderForm
            pathBuilder.ShowDialog(Me, New AllSaveNameOptions, _Settings.SelectedSaveNameOptions, "", Me.BackupFolderPicker.SelectedPath, _log)
        End Using
    End Sub

    Private Sub OptionsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsButton.Click
        Using optionsDialog As New Options
            optionsDialog.ShowDialog(Me, _Settings)
        End Using
    End Sub

    ''' <summary>
    ''' Saves the posts of every listed blog under the backup folder. A blog marked to log in asks
    ''' through LoginDialog first, and Cancel skips it; a blog that fails is reported and the next
    ''' one goes on.
    ''' </summary>
    Private Sub BackUpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackUpButton.Click
        Dim backupFolder As String = Me.BackupFolderPicker.SelectedPath
        If backupFolder.Length = 0 Then
            MsgBox("Please choose the folder to back the blogs up into")
            Me.BackupFolderPicker.Focus()
            Return
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim postCount As Integer = 0
        For Each blogsetting As BlogSetting In _Settings.BlogSettings
            Dim userName As String = ""
            Dim password As String = ""
            If blogsetting.RequiresLogIn Then
                Using loginDialog As New LoginDialog
                    If loginDialog.ShowDialog(Me, blogsetting, password) = Windows.Forms.DialogResult.Cancel Then
                        Continue For
                    End If
                End Using
                userName = blogsetting.UserName
            End If

            Try
                postCount += BackUpBlog(blogsetting, _Settings.CreateService(userName, password), backupFolder)
            Catch ex As Exception
                MsgBox("Error backing up " & blogsetting.Title & vbCrLf & vbCrLf & ex.Message)
                _log.Error("Error backing up " & blogsetting.Title, ex)
            End Try
        Next

        Me.Cursor = Cursors.Default
        StatusUpdate("Done, " & postCount.ToString & " posts saved")
    End Sub

    ''' <summary>
    ''' Reads the blog's feed chunk by chunk and saves each entry's XML at the path and file name
    ''' that the chosen SelectedSaveNameOptions give it. Returns the number of posts saved.
    ''' </summary>
    Private Function BackUpBlog(ByVal blogsetting As BlogSetting, ByVal service As Google.GData.Client.Service, ByVal backupFolder As String) As Integer
        Dim names As SelectedSaveNameOptions = _Settings.SelectedSaveNameOptions
        Dim query As New Google.GData.Client.FeedQuery
        Dim postCount As Integer = 0
        query.Uri = New System.Uri(blogsetting.FeedURL)
        StatusUpdate("Backing up " & blogsetting.Title)
        Dim atomFeed As Google.GData.Client.AtomFeed = service.Query(query)

        Do
            For Each entry As Google.GData.Client.AtomEntry In atomFeed.Entries
                Using xml As New IO.MemoryStream
                    entry.SaveToXml(xml)
                    Dim folder As String = names.GetPath(blogsetting.Title, backupFolder, xml)
                    IO.Directory.CreateDirectory(folder)
                    IO.File.WriteAllBytes(IO.Path.Combine(folder, names.GetPostFileName(xml) & ".xml"), xml.ToArray)
                End Using
                postCount += 1
                StatusUpdate(blogsetting.Title & ": " & postCount.ToString & " posts saved")
            Next
            If atomFeed.NextChunk Is Nothing Then
                Return postCount
            End If
            query.Uri = New System.Uri(atomFeed.NextChunk)
            atomFeed = service.Query(query)
        Loop
    End Function

    Private Sub StatusUpdate(ByVal Message As String)
        Me.StatusLabel.Text = Message
        Me.MainStatusStrip.Refresh()
        _log.Info(Message)
    End Sub

End Class
