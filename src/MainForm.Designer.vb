<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.BackupFolderPicker = New BloggerBackup.FolderPicker
        Me.BlogsButton = New System.Windows.Forms.Button
        Me.FileNamesButton = New System.Windows.Forms.Button
        Me.OptionsButton = New System.Windows.Forms.Button
        Me.BackUpButton = New System.Windows.Forms.Button
        Me.MainStatusStrip = New System.Windows.Forms.StatusStrip
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.MainStatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Backup Folder:"
        '
        'BackupFolderPicker
        '
        Me.BackupFolderPicker.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BackupFolderPicker.Description = "Choose the folder to back the blogs up into"
        Me.BackupFolderPicker.Location = New System.Drawing.Point(100, 12)
        Me.BackupFolderPicker.Name = "BackupFolderPicker"
        Me.BackupFolderPicker.Size = New System.Drawing.Size(372, 20)
        Me.BackupFolderPicker.TabIndex = 1
        '
        'BlogsButton
        '
        Me.BlogsButton.Location = New System.Drawing.Point(12, 45)
        Me.BlogsButton.Name = "BlogsButton"
        Me.BlogsButton.Size = New System.Drawing.Size(90, 24)
        Me.BlogsButton.TabIndex = 2
        Me.BlogsButton.Text = "Blogs..."
        Me.BlogsButton.UseVisualStyleBackColor = True
        '
        'FileNamesButton
        '
        Me.FileNamesButton.Location = New System.Drawing.Point(108, 45)
        Me.FileNamesButton.Name = "FileNamesButton"
        Me.FileNamesButton.Size = New System.Drawing.Size(90, 24)
        Me.FileNamesButton.TabIndex = 3
        Me.FileNamesButton.Text = "File Names..."
        Me.FileNamesButton.UseVisualStyleBackColor = True
        '
        'OptionsButton
        '
        Me.OptionsButton.Location = New System.Drawing.Point(204, 45)
        Me.OptionsButton.Name = "OptionsButton"
        Me.OptionsButton.Size = New System.Drawing.Size(90, 24)
        Me.OptionsButton.TabIndex = 4
        Me.OptionsButton.Text = "Options..."
        Me.OptionsButton.UseVisualStyleBackColor = True
        '
        'BackUpButton
        '
        Me.BackUpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BackUpButton.Location = New System.Drawing.Point(382, 45)
        Me.BackUpButton.Name = "BackUpButton"
        Me.BackUpButton.Size = New System.Drawing.Size(90, 24)
        Me.BackUpButton.TabIndex = 5
        Me.BackUpButton.Text = "Back Up"
        Me.BackUpButton.UseVisualStyleBackColor = True
        '
        'MainStatusStrip
        '
        Me.MainStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.MainStatusStrip.Location = New System.Drawing.Point(0, 83)
        Me.MainStatusStrip.Name = "MainStatusStrip"
        Me.MainStatusStrip.Size = New System.Drawing.Size(484, 22)
        Me.MainStatusStrip.TabIndex = 6
        '
        'StatusLabel
        '
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(0, 17)
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 105)
        Me.Controls.Add(Me.MainStatusStrip)
        Me.Controls.Add(Me.BackUpButton)
        Me.Controls.Add(Me.OptionsButton)
        Me.Controls.Add(Me.FileNamesButton)
        Me.Controls.Add(Me.BlogsButton)
        Me.Controls.Add(Me.BackupFolderPicker)
        Me.Controls.Add(Me.Label1)
        Me.Name = "MainForm"
        Me.Text = "Blogger Backup"
        Me.MainStatusStrip.ResumeLayout(False)
        Me.MainStatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BackupFolderPicker As BloggerBackup.FolderPicker
    Friend WithEvents BlogsButton As System.Windows.Forms.Button
    Friend WithEvents FileNamesButton As System.Windows.Forms.Button
    Friend WithEvents OptionsButton As System.Windows.Forms.Button
    Friend WithEvents BackUpButton As System.Windows.Forms.Button
    Friend WithEvents MainStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel

End Class
