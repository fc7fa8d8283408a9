Imports System.Reflection

''' <summary>
''' Drives modal windows from timers: runs each step in turn (one a tick, none while a message box is
''' open), answers every message box with the next of the given answers (OK when they run out) and keeps
''' its text. After 20 s it closes whatever is still open, so nothing waits forever. Two timers, because
''' Mono does not tick a timer again while its handler is still running (a step that opened a message box).
''' </summary>
Friend NotInheritable Class ModalDriver
    Implements IDisposable

    Friend ReadOnly Messages As New List(Of String)
    Private ReadOnly answers As Queue(Of DialogResult)
    Private ReadOnly steps As Queue(Of Action)
    Private ReadOnly stepTimer As New Timer With {.Interval = 200}
    Private ReadOnly answerTimer As New Timer With {.Interval = 50}
    Private ReadOnly started As Date = Now
    Private ReadOnly answered As New HashSet(Of Form)

    Friend Sub New(ByVal answers() As DialogResult, ByVal ParamArray steps() As Action)
        Me.answers = New Queue(Of DialogResult)(answers)
        Me.steps = New Queue(Of Action)(steps)
        AddHandler stepTimer.Tick, AddressOf NextStep
        AddHandler answerTimer.Tick, AddressOf Answer
        stepTimer.Start()
        answerTimer.Start()
    End Sub

    ''' <summary>A control of an open form, found by its designer name.</summary>
    Friend Shared Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Function MessageBoxes() As List(Of Form)
        Return Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
    End Function

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each box As Form In MessageBoxes()
            If Not answered.Add(box) Then Continue For
            Dim text As Object = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(box)
            Messages.Add(If(text, box.Text).ToString())
            box.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
        Next
        If (Now - started).TotalSeconds > 20 Then
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                f.Close()
            Next
        End If
    End Sub

    Private Sub NextStep(ByVal sender As Object, ByVal e As EventArgs)
        If steps.Count > 0 AndAlso MessageBoxes().Count = 0 Then steps.Dequeue()()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        stepTimer.Dispose()
        answerTimer.Dispose()
    End Sub

End Class
