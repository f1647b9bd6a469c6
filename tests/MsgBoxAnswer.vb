''' <summary>
''' Answers the program's message boxes: each one that opens is answered with the next result,
''' in order, and its title is kept.
''' </summary>
Friend Class MsgBoxAnswer
    Implements IDisposable

    Private ReadOnly timer As New Timer With {.Interval = 50}
    Private ReadOnly results As New Queue(Of DialogResult)
    Public ReadOnly Titles As New List(Of String)

    Public Sub New(ParamArray answers() As DialogResult)
        For Each answer In answers
            results.Enqueue(answer)
        Next
        AddHandler timer.Tick, AddressOf AnswerOpenBox
        timer.Start()
    End Sub

    Private Sub AnswerOpenBox(sender As Object, e As EventArgs)
        For Each box As Form In Application.OpenForms
            If box.GetType().Name.Contains("MessageBox") AndAlso box.Visible AndAlso results.Count > 0 Then
                Titles.Add(box.Text)
                box.DialogResult = results.Dequeue()
                Exit For
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
