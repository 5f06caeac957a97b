' A text box that shows a grey italic prompt while it is empty and unfocused, tracked by the
' UsePrompt flag. Focus events and the Text setter switch the flag. The Text getter hides the
' prompt so callers read an empty string instead of it.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

<DesignerAttribute(GetType(TextboxCueSmartTagDesigner))> _
Partial Public Class TextboxCue
    Inherits TextBox

    Private Const DEFAULTPROMPT = "Enter a text prompt"
    Private _textPrompt As String = DEFAULTPROMPT
    Private _usePrompt As Boolean

    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)

        ' Clears the prompt on focus so the user starts typing into an empty box.
        If Me.UsePrompt Then
            Me.UsePrompt = False
            Me.Text = String.Empty
        End If
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
        ' Text equal to the prompt counts as empty, so typing the prompt itself puts the box back
        ' into prompt mode.
        If Me.TextLength = 0 OrElse Me.Text = Me.TextPrompt Then
            Me.UsePrompt = True
            Me.Text = Me.TextPrompt
        End If

        MyBase.OnLostFocus(e)
    End Sub

    Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
        If String.IsNullOrEmpty(Me.Text) Then
            Me.UsePrompt = True
            Me.Text = Me.TextPrompt
        End If

        MyBase.OnParentChanged(e)
    End Sub

    Public Overrides Property Text() As String
        Get
            If Me.UsePrompt Then
                Return String.Empty
            Else
                Return MyBase.Text
            End If
        End Get
        Set(ByVal value As String)
            ' Setting real text while the prompt shows leaves prompt mode. Setting empty text
            ' while unfocused re-enters it, unless the prompt itself is empty.
            If (Me.UsePrompt AndAlso _
                 Not String.IsNullOrEmpty(value) AndAlso _
                 Not value = Me.TextPrompt) Then
                Me.UsePrompt = False
            End If

            If (String.IsNullOrEmpty(value) AndAlso _
                 Not Me.Focused AndAlso _
                 Not String.IsNullOrEmpty(Me.TextPrompt)) Then
                Me.UsePrompt = True
                MyBase.Text = Me.TextPrompt
            Else
                MyBase.Text = value
            End If
        End Set
    End Property

    <DefaultValue(DEFAULTPROMPT)> _
    <Category("Data")> _
    Public Property TextPrompt() As String
        Get
            Return _textPrompt
        End Get
        Set(ByVal value As String)
            _textPrompt = value

            ' A prompt that is already showing is replaced at once.
            If Me.UsePrompt Then
                Me.Text = value
            End If
        End Set
    End Property

    Private Property UsePrompt() As Boolean
        Get
            Return _usePrompt
        End Get
        Set(ByVal value As Boolean)
            'If you're going to color the Text Differently, do it here

            _usePrompt = value

            ' A new Font is built on every switch, keeping the name and size and changing only the
            ' style.
            If _usePrompt Then
                Me.Font = New Font(Me.Font.Name, Me.Font.Size, FontStyle.Italic)
                Me.ForeColor = Color.Gray
            Else
                Me.Font = New Font(Me.Font.Name, Me.Font.Size, FontStyle.Regular)
                Me.ForeColor = Color.Black
            End If
        End Set
    End Property

End Class
