''' <summary>
''' Shows a TextboxCue beside a plain TextBox and moves focus between them, checking that the gray
''' italic prompt style shows while the cue is empty and unfocused, goes away on focus, and that
''' typed text survives losing focus.
''' </summary>
Public Class TextboxCueTests

    <Fact()> _
    Public Sub PromptShowsWhileEmptyAndUnfocused()
        Using form As New Form, cue As New BloggerBackup.TextboxCue, other As New TextBox
            cue.TextPrompt = "Enter a title"
            form.Controls.Add(other)
            form.Controls.Add(cue)
            form.Show()
            Assert.Equal("", cue.Text)
            Assert.True(cue.Font.Italic)
            Assert.Equal(Drawing.Color.Gray, cue.ForeColor)

            form.ActiveControl = cue
            ' DoEvents lets the queued focus messages run before the font is checked.
            Application.DoEvents()
            Assert.False(cue.Font.Italic)
            cue.Text = "My Blog"
            form.ActiveControl = other
            Application.DoEvents()
            Assert.Equal("My Blog", cue.Text)
            Assert.Equal(Drawing.Color.Black, cue.ForeColor)

            form.ActiveControl = cue
            cue.Text = ""
            form.ActiveControl = other
            Application.DoEvents()
            Assert.Equal("", cue.Text)
            Assert.True(cue.Font.Italic)
        End Using
    End Sub

End Class
