''' <summary>
''' Offers the folder or file-name parts of AllSaveNameOptions to PathBuilderForm's Add buttons.
''' </summary>
Public Class SelectPathOptionDialog

    Public Enum ShowOptions
        FolderName
        PostName
    End Enum

    ''' <summary>
    ''' Lists the offered parts, name and description. On OK the picked ones are added to
    ''' selectedOptions in list order; Cancel adds none.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal showOption As ShowOptions, ByVal options As List(Of NameOption), ByVal selectedOptions As List(Of NameOption)) As System.Windows.Forms.DialogResult
        If showOption = ShowOptions.FolderName Then
            Me.Text = "Add Folder Name Parts"
            Me.PromptLabel.Text = "Pick the parts to add to the backup folder's path:"
        Else
            Me.Text = "Add Post File Name Parts"
            Me.PromptLabel.Text = "Pick the parts to add to each post's file name:"
        End If

        For Each nameOption As NameOption In options
            Dim lvi As ListViewItem = Me.OptionsListView.Items.Add(nameOption.Name)
            lvi.SubItems.Add(nameOption.Description)
            lvi.Tag = nameOption
        Next

        Dim result As System.Windows.Forms.DialogResult = Me.ShowDialog(owner)
        If result = System.Windows.Forms.DialogResult.OK Then
            For Each lvi As ListViewItem In Me.OptionsListView.Items
                If lvi.Selected Then
                    selectedOptions.Add(CType(lvi.Tag, NameOption))
                End If
            Next
        End If
        Return result
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
