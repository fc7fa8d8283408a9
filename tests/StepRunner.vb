Imports System.Reflection

''' <summary>
''' Drives a modal form under Xvfb as FormRunner does, but a step waits: it is tried on each timer tick
''' until it returns True (On(Of T) waits until a T is the window in front, and ready). A dialog that closes
''' leaves its caller's loop only after the pending messages, so a step that reads what the caller does
''' after it (a reload) says so with ready. Message boxes are answered with the given answers in turn (the
''' last one again when they run out); after 30 s every open form is closed, as at the end.
''' </summary>
Friend Class StepRunner

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly answers As New Queue(Of DialogResult)
    Private lastAnswer As DialogResult = DialogResult.Yes

    Public Sub New(ByVal ParamArray answers() As DialogResult)
        For Each a As DialogResult In answers
            Me.answers.Enqueue(a)
        Next
    End Sub

    Public Function Run(ByVal form As Form, ByVal ParamArray steps() As Func(Of Boolean)) As DialogResult
        Dim timer As New Timer With {.Interval = 60}
        Dim boxTimer As New Timer With {.Interval = 60}
        Dim started As Date = Now
        Dim i As Integer = 0
        Dim busy As Boolean = False
        Dim timedOut As String = Nothing
        Dim answered As Date = Date.MinValue
        ' The timers keep running (Mono loses a timer stopped and started again in its own tick). Mono fires
        ' no tick of a timer whose tick waits in a message box that a step opened: boxes and the time limit
        ' have a timer of their own. A step does not start while another runs, or a box is open or was just
        ' answered (the code that showed it goes on only after this pass of the timers).
        AddHandler boxTimer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(o) IsMessageBox(o) AndAlso o.DialogResult = DialogResult.None).ToList()
                    Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                    If answers.Count > 0 Then lastAnswer = answers.Dequeue()
                    box.DialogResult = lastAnswer
                    answered = Now
                Next
                If (Now - started).TotalSeconds > 30 Then
                    If timedOut Is Nothing Then timedOut = "step " & (i + 1) & " not done in 30 s; open: " &
                        String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(o) o.GetType().Name & If(o.Visible, "", "(hidden)")))
                    FormRunner.CloseAll()
                End If
            End Sub
        AddHandler timer.Tick,
            Sub()
                If timedOut IsNot Nothing OrElse (Now - answered).TotalMilliseconds < 100 OrElse
                    Application.OpenForms.Cast(Of Form).Any(Function(o) IsMessageBox(o) AndAlso o.DialogResult = DialogResult.None) Then Return
                If busy Then Return
                busy = True
                Try
                    If i < steps.Length Then
                        If steps(i)() Then i += 1
                        Return
                    End If
                    FormRunner.CloseAll()
                Finally
                    busy = False
                End Try
            End Sub
        timer.Start()
        boxTimer.Start()
        Dim result As DialogResult = form.ShowDialog()
        timer.Dispose()
        boxTimer.Dispose()
        form.Dispose()
        If timedOut IsNot Nothing Then Throw New TimeoutException(timedOut)
        Return result
    End Function

    Private Shared Function IsMessageBox(ByVal f As Form) As Boolean
        Return f.GetType().Name = "MessageBoxForm"
    End Function

    ''' <summary>
    ''' The window in front: the last open one that is not a message box, when it is visible. Mono keeps some
    ''' windows that were shown and hidden again in OpenForms (the print status dialog): they are passed over.
    ''' </summary>
    Public Shared Function Front() As Form
        Dim last As Form = Application.OpenForms.Cast(Of Form).Where(Function(o) Not IsMessageBox(o) AndAlso (o.Visible OrElse Not FormRunner.WasShown(o))).LastOrDefault()
        Return If(last IsNot Nothing AndAlso last.Visible, last, Nothing)
    End Function

    ''' <summary>A step that waits until a T is in front (and ready says so), then acts on it.</summary>
    Public Shared Function [On](Of T As Form)(ByVal act As Action(Of T), Optional ByVal ready As Func(Of T, Boolean) = Nothing) As Func(Of Boolean)
        Return Function()
                   Dim f As T = TryCast(Front(), T)
                   If f Is Nothing OrElse (ready IsNot Nothing AndAlso Not ready(f)) Then Return False
                   act(f)
                   Return True
               End Function
    End Function

End Class
