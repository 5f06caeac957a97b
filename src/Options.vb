' Edits the web proxy settings held in a BloggerBackupSettings object. The ShowDialog overload
' copies the settings into the controls, shows the form modally, and writes the control values
' back only when the user presses OK. The proxy password is stored protected: it is passed through
' DPAPI.UnProtectData when loaded and DPAPI.ProtectData when saved, with the BlogURL resource as
' the second argument to both.
Imports PAB.Security

Public Class Options

    ''' <summary>
    ''' Settings passed to ShowDialog, read to fill the controls and updated only on OK.
    ''' </summary>
    Private _Settings As BloggerBackupSettings

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Overloads Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window, ByVal settings As BloggerBackupSettings) As System.Windows.Forms.DialogResult
        Me._Settings = settings

        Me.UseWebProxyCheckBox.Checked = Me._Settings.ProxyEnabled

        Me.ProxyURLTextBox.Text = Me._Settings.ProxyURL
        ' A port of zero or less counts as unset, so the box stays blank.
        If Me._Settings.ProxyPort > 0 Then
            Me.ProxyPortTextBox.Text = Me._Settings.ProxyPort
        End If

        Me.ProxyUserIdTextBox.Text = Me._Settings.ProxyUserId
        Me.ProxyPasswordTextBox.Text = DPAPI.UnProtectData(Me._Settings.ProxyPassword, My.Resources.BlogURL)

        ' Blocks until the OK or Cancel handler sets DialogResult and closes the form.
        Dim result As System.Windows.Forms.DialogResult = Me.ShowDialog(owner)
        If result = Windows.Forms.DialogResult.OK Then
            Me._Settings.ProxyEnabled = Me.UseWebProxyCheckBox.Checked
            Me._Settings.ProxyURL = Me.ProxyURLTextBox.Text
            ' TryParse writes straight into ProxyPort. For example, "-5" parses but is reset to 0,
            ' and "abc" fails and also gives 0.
            If Integer.TryParse(Me.ProxyPortTextBox.Text, Me._Settings.ProxyPort) Then
                If Not Me._Settings.ProxyPort > 0 Then
                    Me._Settings.ProxyPort = 0
                End If
            Else
                Me._Settings.ProxyPort = 0
            End If
            Me._Settings.ProxyUserId = Me.ProxyUserIdTextBox.Text
            ' The password is saved even when the proxy checkbox is cleared.
            Me._Settings.ProxyPassword = DPAPI.ProtectData(Me.ProxyPasswordTextBox.Text, My.Resources.BlogURL)
        End If

        Return result
    End Function

    ''' <summary>
    ''' Clearing the checkbox disables the four proxy fields but keeps their text.
    ''' </summary>
    Private Sub UseWebProxyCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UseWebProxyCheckBox.CheckedChanged
        If Me.UseWebProxyCheckBox.Checked Then
            Me.ProxyURLTextBox.Enabled = True
            Me.ProxyPortTextBox.Enabled = True
            Me.ProxyUserIdTextBox.Enabled = True
            Me.ProxyPasswordTextBox.Enabled = True
        Else
            Me.ProxyURLTextBox.Enabled = False
            Me.ProxyPortTextBox.Enabled = False
            Me.ProxyUserIdTextBox.Enabled = False
            Me.ProxyPasswordTextBox.Enabled = False
        End If
    End Sub

    Private Sub Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub
End Class
