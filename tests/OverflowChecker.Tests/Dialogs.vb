''' <summary>
''' Answers the modal windows that the program opens while a test's call runs: message boxes get the next
''' queued DialogResult (OK when none is left) and their text is recorded; other windows get the next queued
''' Action(Of Form). Mono's message box form keeps its text in the field msgbox_text.
''' </summary>
Friend NotInheritable Class Dialogs
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly answers As New Queue(Of Object)
    Private ReadOnly handled As New HashSet(Of Form)
    Private WithEvents timer As New Timer() With {.Interval = 20}

    Public Sub New(ByVal ParamArray answers As Object())
        For Each answer As Object In answers
            Me.answers.Enqueue(answer)
        Next
        timer.Start()
    End Sub

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        Dim form As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso Not handled.Contains(f))
        If form Is Nothing Then Return
        handled.Add(form)
        Dim text As FieldInfo = form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If text IsNot Nothing Then
            Texts.Add(text.GetValue(form))
            form.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
        Else
            ' Posted, not run here: Mono does not tick a timer again while its Tick runs, and the action
            ' may open message boxes of its own.
            Dim action As Action(Of Form) = answers.Dequeue()
            form.BeginInvoke(New MethodInvoker(Sub() action(form)))
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub

End Class
