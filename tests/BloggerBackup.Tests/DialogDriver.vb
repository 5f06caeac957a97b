<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the windows a test opens: each step runs, in order, on the next form that shows
''' (message boxes included), inside that form's own message loop. A failing step, or a minute
''' gone by, closes every form, and Dispose reports it.
''' </summary>
Friend Class DialogDriver
    Implements IDisposable

    Private WithEvents _timer As New Timer With {.Interval = 50}
    Private ReadOnly _steps As New Queue(Of Action(Of Form))
    Private ReadOnly _seen As New List(Of Form)
    Private ReadOnly _deadline As Date = Now.AddMinutes(1)
    Private _failure As Exception
    ''' <summary>
    ''' The name of each form answered, in order; for a message box, its text.
    ''' </summary>
    Public ReadOnly Shown As New List(Of String)

    Public Sub New(ByVal ParamArray steps() As Action(Of Form))
        For Each stepAction As Action(Of Form) In steps
            Me._steps.Enqueue(stepAction)
        Next
        Me._seen.AddRange(Application.OpenForms.Cast(Of Form))
        Me._timer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
        If Now > Me._deadline Then
            Me.Fail(New TimeoutException("The windows were not answered in time"))
        End If
        Dim shown As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso Not Me._seen.Contains(f))
        If shown Is Nothing OrElse Me._steps.Count = 0 Then
            Return
        End If
        Me._seen.Add(shown)
        Dim field As Reflection.FieldInfo = shown.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Me.Shown.Add(If(field Is Nothing, shown.Name, CStr(field.GetValue(shown))))
        ' Run outside the tick: a step that opens another dialog blocks, and Mono fires no tick
        ' of a timer whose tick is still running.
        Dim stepAction As Action(Of Form) = Me._steps.Dequeue()
        shown.BeginInvoke(New Action(Sub()
                                         Try
                                             stepAction(shown)
                                         Catch ex As Exception
                                             Me.Fail(ex)
                                         End Try
                                     End Sub))
    End Sub

    Private Sub Fail(ByVal ex As Exception)
        Me._failure = ex
        Me._steps.Clear()
        For Each openForm As Form In Application.OpenForms.Cast(Of Form).Reverse.ToList
            openForm.Close()
        Next
    End Sub

    ''' <summary>
    ''' Clicks the first button of the form whose text, without its "&amp;", is the given one.
    ''' </summary>
    Public Shared Function Click(ByVal form As Control, ByVal text As String) As Boolean
        For Each child As Control In form.Controls
            If TypeOf child Is Button AndAlso child.Text.Replace("&", "") = text Then
                CType(child, Button).PerformClick()
                Return True
            End If
            If Click(child, text) Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Me._timer.Dispose()
        If Me._failure IsNot Nothing Then
            Throw New Exception("A dialog step failed", Me._failure)
        End If
        Assert.Empty(Me._steps)
    End Sub

End Class
