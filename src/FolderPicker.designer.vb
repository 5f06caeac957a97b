Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<DesignerAttribute(GetType(SmartTagDesigner))> _
<DefaultPropertyAttribute("SelectedPath")> _
<DefaultBindingPropertyAttribute("SelectedPath")> _
Partial Class FolderPicker
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.EllipsisButton = New System.Windows.Forms.Button
        Me.SelectedPathTextbox = New System.Windows.Forms.TextBox
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.SuspendLayout()
        '
        'EllipsisButton
        '
        Me.EllipsisButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EllipsisButton.Location = New System.Drawing.Point(177, 1)
        Me.EllipsisButton.Name = "EllipsisButton"
        Me.EllipsisButton.Size = New System.Drawing.Size(24, 20)
        Me.EllipsisButton.TabIndex = 27
        Me.EllipsisButton.Text = "..."
        Me.EllipsisButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.EllipsisButton.UseVisualStyleBackColor = True
        '
        'SelectedPathTextbox
        '
        Me.SelectedPathTextbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.SelectedPathTextbox.Location = New System.Drawing.Point(0, 0)
        Me.SelectedPathTextbox.MaxLength = 250
        Me.SelectedPathTextbox.Name = "SelectedPathTextbox"
        Me.SelectedPathTextbox.Size = New System.Drawing.Size(177, 20)
        Me.SelectedPathTextbox.TabIndex = 28
        '
        'FolderPicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SelectedPathTextbox)
        Me.Controls.Add(Me.EllipsisButton)
        Me.Name = "FolderPicker"
        Me.Size = New System.Drawing.Size(201, 20)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents EllipsisButton As System.Windows.Forms.Button
    Friend WithEvents SelectedPathTextbox As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog

End Class
