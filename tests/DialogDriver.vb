''' <summary>
''' Works the windows that open while a test waits in a modal one: each message box is answered with
''' answer (Asked counts them), each new form of type T is handed once to handle. After 30 s every open
''' form is closed, so nothing waits forever.
''' </summary>
Friend Class DialogDriver(Of T As Form)
    Implements IDisposable

    Private ReadOnly boxTimer As New Timer With {.Interval = 50}
    Private ReadOnly formTimer As New Timer With {.Interval = 200}
    Private ReadOnly seen As New HashSet(Of Form)
    Private ReadOnly started As Date = Now

    Public ReadOnly Property Asked As Integer

    Public Sub New(ByVal answer As DialogResult, ByVal handle As Action(Of T))
        AddHandler boxTimer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(o) o.GetType().Name = "MessageBoxForm").ToList()
                    If seen.Add(box) Then _Asked += 1
                    box.DialogResult = answer
                Next
                If (Now - started).TotalSeconds > 30 Then FormRunner.CloseAll()
            End Sub
        ' A handler may open modal windows of its own; the box timer goes on answering meanwhile.
        AddHandler formTimer.Tick,
            Sub()
                If handle Is Nothing Then Return
                For Each f As T In Application.OpenForms.OfType(Of T).Where(Function(o) o.Visible AndAlso Not seen.Contains(o)).ToList()
                    seen.Add(f)
                    handle(f)
                Next
            End Sub
        boxTimer.Start()
        formTimer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        boxTimer.Dispose()
        formTimer.Dispose()
    End Sub

End Class
