''' <summary>
''' A modal dialog that lets the user build two ordered lists of name options, one for folder names
''' and one for post file names, and previews the paths they would produce for sample XML files.
''' ShowDialog stores the base options, backup path and logger, fills both list views from the
''' caller's current selection, renders a preview, and then shows the form. Each list item keeps its
''' NameOption in Tag, and UpdateSelectedOptions reads these back in display order. The add, remove,
''' reorder and Delete-key handlers each edit one list view and then refresh the preview. _log is
''' assigned only in ShowDialog, so that overload must be the entry point before any handler or
''' ShowExample runs.
''' </summary>
Public Class PathBuilderForm

    Private _BaseSaveOptions As AllSaveNameOptions
    Private _BlogTitle As String
    Private _BackupPath As String
    Private _log As log4net.ILog

    ''' <summary>
    ''' Each setup step has its own Try, so a failure in one list, or in the preview, is reported
    ''' and logged but the dialog still opens. The caller's selectedOptions is rewritten in place
    ''' only when the result is OK, so Cancel or closing the window leaves it as passed in.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal baseSaveOptions As AllSaveNameOptions, ByVal selectedOptions As SelectedSaveNameOptions, ByVal blogTitle As String, ByVal backupPath As String, ByVal log As log4net.ILog) As Windows.Forms.DialogResult
        _log = log
        _log.Info("Start ShowDialog")
        _BaseSaveOptions = baseSaveOptions
        _BlogTitle = blogTitle
        _BackupPath = backupPath
        Try
            AddItems(Me.FolderOptionsListView, selectedOptions.FolderNameOptions)
        Catch ex As Exception
            MsgBox("Error in AddItems,selectedOptions.FolderNameOptions. " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.OkOnly, "Error")
            _log.Error("Error in AddItems,selectedOptions.FolderNameOptions", ex)
        End Try
        Try
            AddItems(Me.PostOptionsListView, selectedOptions.PostNameOptions)
        Catch ex As Exception
            MsgBox("Error in AddItems,selectedOptions.PostNameOptions. " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.OkOnly, "Error")
            _log.Error("Error in AddItems,selectedOptions.PostNameOptions", ex)
        End Try
        Try
            ShowExample()
        Catch ex As Exception
            _log.Error("Error in ShowExample", ex)
            MsgBox("Error in ShowExample. " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
        ' This calls the base Form.ShowDialog(owner) overload, which blocks until OK_Button_Click
        ' or Cancel_Button_Click sets DialogResult.
        Dim result As Windows.Forms.DialogResult = Me.ShowDialog(owner)
        If result = Windows.Forms.DialogResult.OK Then
            UpdateSelectedOptions(selectedOptions)
        End If
        _log.Info("End ShowDialog")
        Return result
    End Function

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FolderAddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolderAddButton.Click
        Dim optionDialog As New SelectPathOptionDialog
        Dim selectedOptions As New List(Of NameOption)
        ' The sub-dialog fills the empty list with choices taken from the base folder options, and
        ' those choices are appended after the existing items.
        If optionDialog.ShowDialog(Me, SelectPathOptionDialog.ShowOptions.FolderName, _BaseSaveOptions.FolderNameOptions, selectedOptions) = Windows.Forms.DialogResult.OK Then
            AddItems(FolderOptionsListView, selectedOptions)
            ShowExample()
        End If
    End Sub

    Private Sub FolderMoveDownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolderMoveDownButton.Click
        MoveItemDown(FolderOptionsListView)
    End Sub

    Private Sub FolderMoveUpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolderMoveUpButton.Click
        MoveItemUp(FolderOptionsListView)
    End Sub

    Private Sub FolderOptionsListView_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FolderOptionsListView.KeyUp
        If e.KeyCode = Keys.Delete Then
            RemoveItem(FolderOptionsListView)
        End If
    End Sub

    Private Sub FolderRemoveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolderRemoveButton.Click
        RemoveItem(FolderOptionsListView)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub PostAddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PostAddButton.Click
        Dim optionDialog As New SelectPathOptionDialog
        Dim selectedOptions As New List(Of NameOption)
        ' This works the same way as the folder add, but it offers the base post name options and
        ' appends to the post list.
        If optionDialog.ShowDialog(Me, SelectPathOptionDialog.ShowOptions.PostName, _BaseSaveOptions.PostNameOptions, selectedOptions) = Windows.Forms.DialogResult.OK Then
            AddItems(PostOptionsListView, selectedOptions)
            ShowExample()
        End If
    End Sub

    Private Sub PostMoveDownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PostMoveDownButton.Click
        MoveItemDown(PostOptionsListView)
    End Sub

    Private Sub PostMoveUpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PostMoveUpButton.Click
        MoveItemUp(PostOptionsListView)
    End Sub

    Private Sub PostOptionsListView_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PostOptionsListView.KeyUp
        If e.KeyCode = Keys.Delete Then
            RemoveItem(PostOptionsListView)
        End If
    End Sub

    Private Sub PostRemoveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PostRemoveButton.Click
        RemoveItem(PostOptionsListView)
    End Sub
#Region "Subs"
    ''' <summary>
    ''' Items are appended in the order given and show the option's Name. Duplicates are not
    ''' filtered, so the same option can appear twice and is then used twice.
    ''' </summary>
    Private Sub AddItems(ByVal selectListView As ListView, ByVal Options As List(Of NameOption))
        For Each nameOption As NameOption In Options
            Dim lvi As ListViewItem = selectListView.Items.Add(nameOption.Name)
            lvi.Tag = nameOption
        Next
    End Sub

    Private Sub MoveItemDown(ByVal selectListView As ListView)
        ' Only the first selected item is moved. If nothing is selected, focus and the preview are
        ' left unchanged.
        If selectListView.SelectedItems.Count = 0 Then
            'Do Nothing nothing is selected
        Else
            Dim lvi As ListViewItem = selectListView.SelectedItems(0)
            If lvi.Index = selectListView.Items.Count - 1 Then
                'Item is all the way at the bottom of the list
                'Do Nothing
                selectListView.Focus()
            Else
                ' The item is moved by removing it and reinserting it. For example, with A, B, C
                ' and A selected at index 0, removal leaves B, C, and inserting at 0 + 1 gives B,
                ' A, C.
                Dim OldIndex As Integer = lvi.Index
                selectListView.Items.Remove(lvi)
                selectListView.Items.Insert(OldIndex + 1, lvi)
                selectListView.Focus()
                ShowExample()
            End If
        End If
    End Sub

    Private Sub MoveItemUp(ByVal selectListView As ListView)
        If selectListView.SelectedItems.Count = 0 Then
            'Do Nothing nothing is selected
        Else
            Dim lvi As ListViewItem = selectListView.SelectedItems(0)
            ' An item already at the top stays put and the preview is not refreshed. Only the list
            ' regains focus.
            If lvi.Index = 0 Then
                'Item is all the way at the top of the list
                'Do Nothing
                selectListView.Focus()
            Else
                Dim OldIndex As Integer = lvi.Index
                selectListView.Items.Remove(lvi)
                ' For example, with A, B, C and C selected at index 2, removal leaves A, B, and
                ' inserting at 2 - 1 gives A, C, B.
                selectListView.Items.Insert(OldIndex - 1, lvi)
                selectListView.Focus()
                ShowExample()
            End If
        End If
    End Sub

    Private Sub RemoveItem(ByVal selectListView As ListView)
        If selectListView.SelectedItems.Count = 0 Then
            'Do Nothing nothing is selected
        Else
            ' Only the first selected item is removed, even if more than one is selected.
            selectListView.SelectedItems(0).Remove()
            ShowExample()
        End If
    End Sub

    Private Sub ShowExample()
        _log.Info("Start ShowExample")
        ' Sample files are read from an ExamplePostXML folder beside the executable. If that
        ' folder is missing, the sub exits before the text box is cleared, so any earlier preview
        ' text stays visible.
        Dim ExamplePostXMLPath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "ExamplePostXML")
        If My.Computer.FileSystem.DirectoryExists(ExamplePostXMLPath) = False Then
            _log.Info(ExamplePostXMLPath & " Does not exist, exiting sub")
            _log.Info("End ShowExample")
            Exit Sub
        End If
        Me.ExampleTextBox.Text = ""
        Dim filePaths As ObjectModel.ReadOnlyCollection(Of String)
        Try
            ' Only .xml files directly in that folder are used. Subfolders are not searched.
            filePaths = My.Computer.FileSystem.GetFiles(ExamplePostXMLPath, FileIO.SearchOption.SearchTopLevelOnly, "*.xml")
        Catch ex As Exception
            _log.Error("Error in GetFiles", ex)
            MsgBox("Error in GetFiles. " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.OkOnly, "Error")
            _log.Info("End ShowExample")
            Exit Sub
        End Try
        ' A fresh options object is built from the current list contents so the preview reflects
        ' unsaved edits without touching the caller's object. If building it fails, the preview
        ' still runs with whatever the object holds.
        Dim selectedOptions As New SelectedSaveNameOptions
        Try
            UpdateSelectedOptions(selectedOptions)
        Catch ex As Exception
            _log.Error("Error in UpdateSelectedOptions", ex)
            MsgBox("Error in UpdateSelectedOptions. " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
        Dim exampleString As New System.Text.StringBuilder
        For Each filePath As String In filePaths
            ' Both GetPath and GetPostFileName read from this one stream, which is closed after
            ' both return or either throws.
            Using fileStream As New IO.FileStream(filePath, IO.FileMode.Open)
                ' Each preview line is the folder path from GetPath, built with a fixed example
                ' title and the backup path, joined to the post file name plus ".xml".
                ' FileMode.Open throws if a listed file has vanished, and that exception is not
                ' caught here.
                exampleString.AppendLine(IO.Path.Combine(selectedOptions.GetPath("Example Blog Title", _BackupPath, fileStream), selectedOptions.GetPostFileName(fileStream) & ".xml"))
            End Using
        Next
        Me.ExampleTextBox.Text = exampleString.ToString()
        _log.Info("End ShowExample")
    End Sub

    ''' <summary>
    ''' Both lists are cleared and then refilled, so the resulting order matches the list views from
    ''' top to bottom.
    ''' </summary>
    Private Sub UpdateSelectedOptions(ByVal selectedOptions As SelectedSaveNameOptions)
        selectedOptions.FolderNameOptions.Clear()
        For Each lvi As ListViewItem In FolderOptionsListView.Items
            selectedOptions.FolderNameOptions.Add(DirectCast(lvi.Tag, NameOption))
        Next
        selectedOptions.PostNameOptions.Clear()
        ' An empty folder list is kept as empty, but an empty post list is replaced by a fallback.
        If PostOptionsListView.Items.Count > 0 Then

            For Each lvi As ListViewItem In PostOptionsListView.Items
                selectedOptions.PostNameOptions.Add(DirectCast(lvi.Tag, NameOption))
            Next
        Else
            ' With no post options chosen, the first base post option is used so a file name can
            ' still be built. This requires the base PostNameOptions to contain at least one
            ' entry.
            selectedOptions.PostNameOptions.Add(_BaseSaveOptions.PostNameOptions(0))
        End If
    End Sub
#End Region

End Class
