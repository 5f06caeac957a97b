''' <summary>
''' The proxy options as MainForm opens them, driven by their own buttons.
''' </summary>
Public Class OptionsTests

    ''' <summary>
    ''' New for each test under xUnit, so each test starts from default settings.
    ''' </summary>
    Private ReadOnly _settings As New BloggerBackup.BloggerBackupSettings

    ''' <summary>
    ''' One step drives the Options form, and the result is whatever ShowDialog returns.
    ''' </summary>
    Private Function Run(ByVal job As Action(Of BloggerBackup.Options)) As DialogResult
        Using driver As New DialogDriver(Sub(f) job(CType(f, BloggerBackup.Options))), dialog As New BloggerBackup.Options
            Return dialog.ShowDialog(Nothing, _settings)
        End Using
    End Function

    Private Shared Function Fields(ByVal o As BloggerBackup.Options) As String
        ' The checkbox, whether the URL box is enabled, and the texts of the four boxes, joined by
        ' "|".
        Return String.Join("|", o.UseWebProxyCheckBox.Checked, o.ProxyURLTextBox.Enabled, o.ProxyURLTextBox.Text, o.ProxyPortTextBox.Text, o.ProxyUserIdTextBox.Text, o.ProxyPasswordTextBox.Text)
    End Function

    <Fact()> _
    Public Sub OkStoresProxyWithProtectedPasswordAndCancelLeavesIt()
        Dim before As String = Nothing, reopened As String = Nothing
        Dim result As DialogResult = Run(Sub(o)
                                             before = Fields(o)
                                             o.UseWebProxyCheckBox.Checked = True
                                             o.ProxyURLTextBox.Text = "proxy.local"
                                             o.ProxyPortTextBox.Text = "8080"
                                             o.ProxyUserIdTextBox.Text = "jane"
                                             o.ProxyPasswordTextBox.Text = "pa55"
                                             DialogDriver.Click(o, "OK")
                                         End Sub)
        ' Default settings show the proxy off, its URL box disabled and every box empty.
        Assert.Equal("False|False||||", before)
        Assert.Equal(DialogResult.OK, result)
        Dim stored As String = String.Join("|", _settings.ProxyEnabled, _settings.ProxyURL, _settings.ProxyPort, _settings.ProxyUserId, _settings.ProxyPassword)
        Assert.StartsWith("True|proxy.local|8080|jane|", stored)
        ' The stored password must be non-empty and must not contain the typed text, yet reopening
        ' shows it again as typed.
        Assert.NotEqual("", _settings.ProxyPassword)
        Assert.DoesNotContain("pa55", _settings.ProxyPassword)

        ' Reopened, it shows them again; changes then cancelled leave the settings as they were.
        Run(Sub(o)
                reopened = Fields(o)
                o.UseWebProxyCheckBox.Checked = False
                o.ProxyURLTextBox.Text = "other"
                o.ProxyPortTextBox.Text = "3128"
                o.ProxyUserIdTextBox.Text = "john"
                o.ProxyPasswordTextBox.Text = "x"
                DialogDriver.Click(o, "Cancel")
            End Sub)
        Assert.Equal("True|True|proxy.local|8080|jane|pa55", reopened)
        ' The edits made before Cancel leave every stored value as it was.
        Assert.Equal(stored, String.Join("|", _settings.ProxyEnabled, _settings.ProxyURL, _settings.ProxyPort, _settings.ProxyUserId, _settings.ProxyPassword))
    End Sub

    <Fact()> _
    Public Sub BlankOrZeroPortStoresZeroAndZeroShowsBlank()
        Dim shown As String = Nothing
        For Each port As String In {"", "0"}
            ' Reset to 8080 on each pass, so a 0 left over from the previous pass can't make the
            ' check pass.
            _settings.ProxyPort = 8080
            Run(Sub(o)
                    o.ProxyPortTextBox.Text = port
                    DialogDriver.Click(o, "OK")
                End Sub)
            Assert.Equal(0, _settings.ProxyPort)
        Next
        Run(Sub(o)
                shown = o.ProxyPortTextBox.Text
                DialogDriver.Click(o, "Cancel")
            End Sub)
        ' A stored 0 is shown as a blank box.
        Assert.Equal("", shown)
    End Sub

End Class
