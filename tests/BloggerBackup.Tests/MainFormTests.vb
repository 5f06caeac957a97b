''' <summary>
''' Checks that settings made in the main window's dialogs carry over to the next start.
''' StartMainForm builds MainForm the way the application's startup does, and each start is driven
''' by a DialogDriver. The first run sets a backup folder, opens the blog list, file names and
''' options dialogs in turn, and turns on a proxy. A second start from the same settings path must
''' show that folder and that proxy address.
''' </summary>
Public Class MainFormTests

    ''' <summary>
    ''' The main form as the program's start makes it.
    ''' </summary>
    Private Shared Function StartMainForm() As BloggerBackup.MainForm
        ' Calls the application's protected OnCreateMainForm by reflection, then reads the
        ' MainForm property that WindowsFormsApplicationBase keeps. The form is made as at startup
        ' without running the application.
        Dim app As New BloggerBackup.My.MyApplication
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        app.GetType().GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Return CType(GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", flags).GetValue(app), BloggerBackup.MainForm)
    End Function

    <Fact()> _
    Public Sub StartOpensEachDialogAndKeepsSettingsForTheNextStart()
        ' A temp file name that is then deleted gives a settings path with no file, so the first
        ' start has no saved settings.
        BloggerBackup.My.Settings.LastSettingsSavePath = Path.GetTempFileName()
        File.Delete(BloggerBackup.My.Settings.LastSettingsSavePath)
        Dim mainWindow As BloggerBackup.MainForm = StartMainForm()
        ' Each button click blocks until its dialog closes, so the next three steps answer them in
        ' order before f.Close runs.
        Using driver As New DialogDriver(Sub(f)
                                             mainWindow.BackupFolderPicker.SelectedPath = "/tmp/backups"
                                             mainWindow.BlogsButton.PerformClick()
                                             mainWindow.FileNamesButton.PerformClick()
                                             mainWindow.OptionsButton.PerformClick()
                                             f.Close()
                                         End Sub,
                                         Sub(f) DialogDriver.Click(f, "Cancel"),
                                         Sub(f) DialogDriver.Click(f, "Cancel"),
                                         Sub(f)
                                             CType(f, BloggerBackup.Options).UseWebProxyCheckBox.Checked = True
                                             CType(f, BloggerBackup.Options).ProxyURLTextBox.Text = "proxy.local"
                                             DialogDriver.Click(f, "OK")
                                         End Sub)
            mainWindow.ShowDialog()
            Assert.Equal({"MainForm", "BlogList", "PathBuilderForm", "Options"}, driver.Shown)
        End Using
        ' Disposed by hand because this form is not in a Using block.
        mainWindow.Dispose()

        ' Settings from the first run are only visible here if closing the window saved them to
        ' LastSettingsSavePath.
        mainWindow = StartMainForm()
        Dim proxyURL As String = ""
        Using driver As New DialogDriver(Sub(f)
                                             mainWindow.OptionsButton.PerformClick()
                                             f.Close()
                                         End Sub,
                                         Sub(f)
                                             proxyURL = CType(f, BloggerBackup.Options).ProxyURLTextBox.Text
                                             DialogDriver.Click(f, "Cancel")
                                         End Sub)
            mainWindow.ShowDialog()
        End Using
        Assert.Equal("/tmp/backups", mainWindow.BackupFolderPicker.SelectedPath)
        Assert.Equal("proxy.local", proxyURL)
    End Sub

End Class
