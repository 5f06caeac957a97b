<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PathBuilderForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PathBuilderForm))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.PostOptionsListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.FolderAddButton = New System.Windows.Forms.Button()
        Me.FolderMoveUpButton = New System.Windows.Forms.Button()
        Me.FolderMoveDownButton = New System.Windows.Forms.Button()
        Me.FolderRemoveButton = New System.Windows.Forms.Button()
        Me.FolderOptionsListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PostRemoveButton = New System.Windows.Forms.Button()
        Me.PostMoveDownButton = New System.Windows.Forms.Button()
        Me.PostMoveUpButton = New System.Windows.Forms.Button()
        Me.PostAddButton = New System.Windows.Forms.Button()
        Me.ExampleTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(510, 278)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'PostOptionsListView
        '
        Me.PostOptionsListView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PostOptionsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4})
        Me.PostOptionsListView.Location = New System.Drawing.Point(6, 16)
        Me.PostOptionsListView.Name = "PostOptionsListView"
        Me.PostOptionsListView.Size = New System.Drawing.Size(214, 114)
        Me.PostOptionsListView.TabIndex = 0
        Me.PostOptionsListView.UseCompatibleStateImageBehavior = False
        Me.PostOptionsListView.View = System.Windows.Forms.View.List
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Width = 170
        '
        'FolderAddButton
        '
        Me.FolderAddButton.Location = New System.Drawing.Point(248, 16)
        Me.FolderAddButton.Name = "FolderAddButton"
        Me.FolderAddButton.Size = New System.Drawing.Size(75, 24)
        Me.FolderAddButton.TabIndex = 1
        Me.FolderAddButton.Text = "Add"
        Me.FolderAddButton.UseVisualStyleBackColor = True
        '
        'FolderMoveUpButton
        '
        Me.FolderMoveUpButton.Location = New System.Drawing.Point(248, 46)
        Me.FolderMoveUpButton.Name = "FolderMoveUpButton"
        Me.FolderMoveUpButton.Size = New System.Drawing.Size(75, 24)
        Me.FolderMoveUpButton.TabIndex = 2
        Me.FolderMoveUpButton.Text = "Move Up"
        Me.FolderMoveUpButton.UseVisualStyleBackColor = True
        '
        'FolderMoveDownButton
        '
        Me.FolderMoveDownButton.Location = New System.Drawing.Point(248, 76)
        Me.FolderMoveDownButton.Name = "FolderMoveDownButton"
        Me.FolderMoveDownButton.Size = New System.Drawing.Size(75, 24)
        Me.FolderMoveDownButton.TabIndex = 3
        Me.FolderMoveDownButton.Text = "Move Down"
        Me.FolderMoveDownButton.UseVisualStyleBackColor = True
        '
        'FolderRemoveButton
        '
        Me.FolderRemoveButton.Location = New System.Drawing.Point(248, 106)
        Me.FolderRemoveButton.Name = "FolderRemoveButton"
        Me.FolderRemoveButton.Size = New System.Drawing.Size(75, 24)
        Me.FolderRemoveButton.TabIndex = 4
        Me.FolderRemoveButton.Text = "Remove"
        Me.FolderRemoveButton.UseVisualStyleBackColor = True
        '
        'FolderOptionsListView
        '
        Me.FolderOptionsListView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FolderOptionsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5})
        Me.FolderOptionsListView.Location = New System.Drawing.Point(11, 16)
        Me.FolderOptionsListView.MultiSelect = False
        Me.FolderOptionsListView.Name = "FolderOptionsListView"
        Me.FolderOptionsListView.Size = New System.Drawing.Size(231, 114)
        Me.FolderOptionsListView.TabIndex = 0
        Me.FolderOptionsListView.UseCompatibleStateImageBehavior = False
        Me.FolderOptionsListView.View = System.Windows.Forms.View.List
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Width = 153
        '
        'PostRemoveButton
        '
        Me.PostRemoveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PostRemoveButton.Location = New System.Drawing.Point(225, 106)
        Me.PostRemoveButton.Name = "PostRemoveButton"
        Me.PostRemoveButton.Size = New System.Drawing.Size(75, 24)
        Me.PostRemoveButton.TabIndex = 4
        Me.PostRemoveButton.Text = "Remove"
        Me.PostRemoveButton.UseVisualStyleBackColor = True
        '
        'PostMoveDownButton
        '
        Me.PostMoveDownButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PostMoveDownButton.Location = New System.Drawing.Point(225, 76)
        Me.PostMoveDownButton.Name = "PostMoveDownButton"
        Me.PostMoveDownButton.Size = New System.Drawing.Size(75, 24)
        Me.PostMoveDownButton.TabIndex = 3
        Me.PostMoveDownButton.Text = "Move Down"
        Me.PostMoveDownButton.UseVisualStyleBackColor = True
        '
        'PostMoveUpButton
        '
        Me.PostMoveUpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PostMoveUpButton.Location = New System.Drawing.Point(225, 46)
        Me.PostMoveUpButton.Name = "PostMoveUpButton"
        Me.PostMoveUpButton.Size = New System.Drawing.Size(75, 24)
        Me.PostMoveUpButton.TabIndex = 2
        Me.PostMoveUpButton.Text = "Move Up"
        Me.PostMoveUpButton.UseVisualStyleBackColor = True
        '
        'PostAddButton
        '
        Me.PostAddButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PostAddButton.Location = New System.Drawing.Point(225, 16)
        Me.PostAddButton.Name = "PostAddButton"
        Me.PostAddButton.Size = New System.Drawing.Size(75, 24)
        Me.PostAddButton.TabIndex = 1
        Me.PostAddButton.Text = "Add"
        Me.PostAddButton.UseVisualStyleBackColor = True
        '
        'ExampleTextBox
        '
        Me.ExampleTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExampleTextBox.Location = New System.Drawing.Point(12, 169)
        Me.ExampleTextBox.Multiline = True
        Me.ExampleTextBox.Name = "ExampleTextBox"
        Me.ExampleTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.ExampleTextBox.Size = New System.Drawing.Size(644, 101)
        Me.ExampleTextBox.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 153)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Examples:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.FolderOptionsListView)
        Me.GroupBox1.Controls.Add(Me.FolderRemoveButton)
        Me.GroupBox1.Controls.Add(Me.FolderMoveDownButton)
        Me.GroupBox1.Controls.Add(Me.FolderMoveUpButton)
        Me.GroupBox1.Controls.Add(Me.FolderAddButton)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(335, 143)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Folder Name Options"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.PostRemoveButton)
        Me.GroupBox2.Controls.Add(Me.PostMoveDownButton)
        Me.GroupBox2.Controls.Add(Me.PostMoveUpButton)
        Me.GroupBox2.Controls.Add(Me.PostAddButton)
        Me.GroupBox2.Controls.Add(Me.PostOptionsListView)
        Me.GroupBox2.Location = New System.Drawing.Point(353, 7)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(304, 143)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Post File Name Options"
        '
        'PathBuilderForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(664, 319)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ExampleTextBox)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PathBuilderForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Backup File Naming Options"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents PostOptionsListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents FolderAddButton As System.Windows.Forms.Button
    Friend WithEvents FolderMoveUpButton As System.Windows.Forms.Button
    Friend WithEvents FolderMoveDownButton As System.Windows.Forms.Button
    Friend WithEvents FolderRemoveButton As System.Windows.Forms.Button
    Friend WithEvents FolderOptionsListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PostRemoveButton As System.Windows.Forms.Button
    Friend WithEvents PostMoveDownButton As System.Windows.Forms.Button
    Friend WithEvents PostMoveUpButton As System.Windows.Forms.Button
    Friend WithEvents PostAddButton As System.Windows.Forms.Button
    Friend WithEvents ExampleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
