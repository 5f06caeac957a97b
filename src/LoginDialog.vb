''' <summary>
''' Shows a modal login form prefilled with the blog's user name and an empty password. On OK, it
''' stores a changed, non-empty user name back into the passed BlogSetting and returns the typed
''' password through the ByRef argument.
''' </summary>
Public Class LoginDialog

    Public Overloads Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window, ByRef Blog As BlogSetting, ByRef Password As String) As System.Windows.Forms.DialogResult
        Me.UserIDTextBox.Text = Blog.UserName
        Me.PasswordTextBox.Text = ""
        ' Cancel returns at once and leaves Password and Blog unchanged; any other result
        ' continues as OK.
        If Me.ShowDialog(owner) = Windows.Forms.DialogResult.Cancel Then
            Return Windows.Forms.DialogResult.Cancel
        End If
        ' An empty box keeps the stored user name rather than clearing it.
        If Me.UserIDTextBox.Text.Length > 0 And Me.UserIDTextBox.Text <> Blog.UserName Then
            Blog.UserName = Me.UserIDTextBox.Text
        End If
        ' Password may come back empty; no check is made here.
        Password = Me.PasswordTextBox.Text

        Return Windows.Forms.DialogResult.OK
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub LoginDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
