<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BlogList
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BlogList))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.BlogListView = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.BlogListContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenBlogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UserIDTextBox = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PasswordTextbox = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GetBlogsButton = New System.Windows.Forms.Button
        Me.BloggerBlogTextBox = New System.Windows.Forms.TextBox
        Me.AddBlogButton = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.BlogTitleTextBox = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.BloggerFeedTextBox = New System.Windows.Forms.TextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.LogIntoBloggerHelpLabel = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.LogInCheckBox = New System.Windows.Forms.CheckBox
        Me.GetFeedURLButton = New System.Windows.Forms.Button
        Me.VerifyFeedButton = New System.Windows.Forms.Button
        Me.VerifyBlogButton = New System.Windows.Forms.Button
        Me.ManuallyAddBlogHelpLabel = New System.Windows.Forms.Label
        Me.MainStatusStrip = New System.Windows.Forms.StatusStrip
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.DownloadedStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ClearButton = New System.Windows.Forms.Button
        Me.TableLayoutPanel1.SuspendLayout()
        Me.BlogListContextMenuStrip.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.MainStatusStrip.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(516, 379)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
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
        'BlogListView
        '
        Me.BlogListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BlogListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.BlogListView.ContextMenuStrip = Me.BlogListContextMenuStrip
        Me.BlogListView.FullRowSelect = True
        Me.BlogListView.Location = New System.Drawing.Point(12, 12)
        Me.BlogListView.MultiSelect = False
        Me.BlogListView.Name = "BlogListView"
        Me.BlogListView.Size = New System.Drawing.Size(654, 143)
        Me.BlogListView.TabIndex = 0
        Me.BlogListView.UseCompatibleStateImageBehavior = False
        Me.BlogListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Blog Title"
        Me.ColumnHeader1.Width = 223
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Feed URL"
        Me.ColumnHeader2.Width = 324
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "User ID"
        '
        'BlogListContextMenuStrip
        '
        Me.BlogListContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem, Me.ToolStripSeparator2, Me.OpenToolStripMenuItem, Me.OpenBlogToolStripMenuItem, Me.ToolStripSeparator1, Me.DeleteToolStripMenuItem})
        Me.BlogListContextMenuStrip.Name = "BlogListContextMenuStrip"
        Me.BlogListContextMenuStrip.Size = New System.Drawing.Size(241, 104)
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(237, 6)
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.OpenToolStripMenuItem.Text = "Open Feed URL in Web Browser"
        '
        'OpenBlogToolStripMenuItem
        '
        Me.OpenBlogToolStripMenuItem.Name = "OpenBlogToolStripMenuItem"
        Me.OpenBlogToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.OpenBlogToolStripMenuItem.Text = "Open Blog in Web Browser"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(237, 6)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'UserIDTextBox
        '
        Me.UserIDTextBox.Location = New System.Drawing.Point(106, 71)
        Me.UserIDTextBox.Name = "UserIDTextBox"
        Me.UserIDTextBox.Size = New System.Drawing.Size(189, 20)
        Me.UserIDTextBox.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Blogger user ID:"
        '
        'PasswordTextbox
        '
        Me.PasswordTextbox.Location = New System.Drawing.Point(423, 71)
        Me.PasswordTextbox.Name = "PasswordTextbox"
        Me.PasswordTextbox.Size = New System.Drawing.Size(189, 20)
        Me.PasswordTextbox.TabIndex = 3
        Me.PasswordTextbox.UseSystemPasswordChar = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(323, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Blogger password:"
        '
        'GetBlogsButton
        '
        Me.GetBlogsButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GetBlogsButton.Location = New System.Drawing.Point(415, 155)
        Me.GetBlogsButton.Name = "GetBlogsButton"
        Me.GetBlogsButton.Size = New System.Drawing.Size(197, 25)
        Me.GetBlogsButton.TabIndex = 4
        Me.GetBlogsButton.Text = "Log into Blogger and Get Blogs"
        Me.GetBlogsButton.UseVisualStyleBackColor = True
        '
        'BloggerBlogTextBox
        '
        Me.BloggerBlogTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BloggerBlogTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.BloggerBlogTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.HistoryList
        Me.BloggerBlogTextBox.Location = New System.Drawing.Point(117, 92)
        Me.BloggerBlogTextBox.MaxLength = 250
        Me.BloggerBlogTextBox.Name = "BloggerBlogTextBox"
        Me.BloggerBlogTextBox.Size = New System.Drawing.Size(455, 20)
        Me.BloggerBlogTextBox.TabIndex = 4
        '
        'AddBlogButton
        '
        Me.AddBlogButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AddBlogButton.Location = New System.Drawing.Point(540, 153)
        Me.AddBlogButton.Name = "AddBlogButton"
        Me.AddBlogButton.Size = New System.Drawing.Size(100, 25)
        Me.AddBlogButton.TabIndex = 10
        Me.AddBlogButton.Text = "Add/Update Blog"
        Me.AddBlogButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Blogger Blog URL:"
        '
        'BlogTitleTextBox
        '
        Me.BlogTitleTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BlogTitleTextBox.Location = New System.Drawing.Point(117, 66)
        Me.BlogTitleTextBox.MaxLength = 250
        Me.BlogTitleTextBox.Name = "BlogTitleTextBox"
        Me.BlogTitleTextBox.Size = New System.Drawing.Size(523, 20)
        Me.BlogTitleTextBox.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Blog Title/Name:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Blogger Feed URL:"
        '
        'BloggerFeedTextBox
        '
        Me.BloggerFeedTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BloggerFeedTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.BloggerFeedTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.BloggerFeedTextBox.Location = New System.Drawing.Point(211, 118)
        Me.BloggerFeedTextBox.MaxLength = 500
        Me.BloggerFeedTextBox.Name = "BloggerFeedTextBox"
        Me.BloggerFeedTextBox.Size = New System.Drawing.Size(361, 20)
        Me.BloggerFeedTextBox.TabIndex = 8
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 161)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(654, 212)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.LogIntoBloggerHelpLabel)
        Me.TabPage1.Controls.Add(Me.UserIDTextBox)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.GetBlogsButton)
        Me.TabPage1.Controls.Add(Me.PasswordTextbox)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(646, 186)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Log into Blogger to get and add your blogs"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'LogIntoBloggerHelpLabel
        '
        Me.LogIntoBloggerHelpLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LogIntoBloggerHelpLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LogIntoBloggerHelpLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LogIntoBloggerHelpLabel.ForeColor = System.Drawing.Color.Blue
        Me.LogIntoBloggerHelpLabel.Location = New System.Drawing.Point(6, 3)
        Me.LogIntoBloggerHelpLabel.Name = "LogIntoBloggerHelpLabel"
        Me.LogIntoBloggerHelpLabel.Size = New System.Drawing.Size(606, 51)
        Me.LogIntoBloggerHelpLabel.TabIndex = 5
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ClearButton)
        Me.TabPage2.Controls.Add(Me.LogInCheckBox)
        Me.TabPage2.Controls.Add(Me.GetFeedURLButton)
        Me.TabPage2.Controls.Add(Me.VerifyFeedButton)
        Me.TabPage2.Controls.Add(Me.VerifyBlogButton)
        Me.TabPage2.Controls.Add(Me.ManuallyAddBlogHelpLabel)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.BloggerBlogTextBox)
        Me.TabPage2.Controls.Add(Me.BloggerFeedTextBox)
        Me.TabPage2.Controls.Add(Me.AddBlogButton)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.BlogTitleTextBox)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(646, 186)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "OR Manually add or edit a Blogger blog"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'LogInCheckBox
        '
        Me.LogInCheckBox.Location = New System.Drawing.Point(117, 144)
        Me.LogInCheckBox.Name = "LogInCheckBox"
        Me.LogInCheckBox.Size = New System.Drawing.Size(133, 34)
        Me.LogInCheckBox.TabIndex = 11
        Me.LogInCheckBox.Text = "Log into Blogger when backing up this feed"
        Me.ToolTip1.SetToolTip(Me.LogInCheckBox, "When this is checked,")
        Me.LogInCheckBox.UseVisualStyleBackColor = True
        '
        'GetFeedURLButton
        '
        Me.GetFeedURLButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GetFeedURLButton.Location = New System.Drawing.Point(117, 117)
        Me.GetFeedURLButton.Name = "GetFeedURLButton"
        Me.GetFeedURLButton.Size = New System.Drawing.Size(88, 21)
        Me.GetFeedURLButton.TabIndex = 7
        Me.GetFeedURLButton.Text = "Get Feed URL"
        Me.GetFeedURLButton.UseVisualStyleBackColor = True
        '
        'VerifyFeedButton
        '
        Me.VerifyFeedButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VerifyFeedButton.Location = New System.Drawing.Point(578, 117)
        Me.VerifyFeedButton.Name = "VerifyFeedButton"
        Me.VerifyFeedButton.Size = New System.Drawing.Size(62, 21)
        Me.VerifyFeedButton.TabIndex = 9
        Me.VerifyFeedButton.Text = "Verify"
        Me.VerifyFeedButton.UseVisualStyleBackColor = True
        '
        'VerifyBlogButton
        '
        Me.VerifyBlogButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VerifyBlogButton.Location = New System.Drawing.Point(578, 92)
        Me.VerifyBlogButton.Name = "VerifyBlogButton"
        Me.VerifyBlogButton.Size = New System.Drawing.Size(62, 20)
        Me.VerifyBlogButton.TabIndex = 5
        Me.VerifyBlogButton.Text = "Verify"
        Me.VerifyBlogButton.UseVisualStyleBackColor = True
        '
        'ManuallyAddBlogHelpLabel
        '
        Me.ManuallyAddBlogHelpLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ManuallyAddBlogHelpLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ManuallyAddBlogHelpLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ManuallyAddBlogHelpLabel.ForeColor = System.Drawing.Color.Blue
        Me.ManuallyAddBlogHelpLabel.Location = New System.Drawing.Point(3, 3)
        Me.ManuallyAddBlogHelpLabel.Name = "ManuallyAddBlogHelpLabel"
        Me.ManuallyAddBlogHelpLabel.Size = New System.Drawing.Size(633, 51)
        Me.ManuallyAddBlogHelpLabel.TabIndex = 0
        '
        'MainStatusStrip
        '
        Me.MainStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel, Me.DownloadedStatusLabel})
        Me.MainStatusStrip.Location = New System.Drawing.Point(0, 411)
        Me.MainStatusStrip.Name = "MainStatusStrip"
        Me.MainStatusStrip.Size = New System.Drawing.Size(673, 22)
        Me.MainStatusStrip.TabIndex = 26
        Me.MainStatusStrip.Text = "StatusStrip1"
        '
        'StatusLabel
        '
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(658, 17)
        Me.StatusLabel.Spring = True
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'DownloadedStatusLabel
        '
        Me.DownloadedStatusLabel.Name = "DownloadedStatusLabel"
        Me.DownloadedStatusLabel.Size = New System.Drawing.Size(0, 17)
        '
        'ClearButton
        '
        Me.ClearButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClearButton.Location = New System.Drawing.Point(477, 153)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(57, 25)
        Me.ClearButton.TabIndex = 12
        Me.ClearButton.Text = "Clear"
        Me.ClearButton.UseVisualStyleBackColor = True
        '
        'BlogList
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(673, 433)
        Me.Controls.Add(Me.MainStatusStrip)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.BlogListView)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BlogList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Blog List"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.BlogListContextMenuStrip.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.MainStatusStrip.ResumeLayout(False)
        Me.MainStatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents BlogListView As System.Windows.Forms.ListView
    Friend WithEvents UserIDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PasswordTextbox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GetBlogsButton As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents BloggerBlogTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddBlogButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BlogTitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BloggerFeedTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents LogIntoBloggerHelpLabel As System.Windows.Forms.Label
    Friend WithEvents ManuallyAddBlogHelpLabel As System.Windows.Forms.Label
    Friend WithEvents MainStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DownloadedStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BlogListContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenBlogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerifyBlogButton As System.Windows.Forms.Button
    Friend WithEvents VerifyFeedButton As System.Windows.Forms.Button
    Friend WithEvents GetFeedURLButton As System.Windows.Forms.Button
    Friend WithEvents LogInCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearButton As System.Windows.Forms.Button

End Class
