Imports System.Reflection

''' <summary>
''' Drives forms the way a user does, under Xvfb: each step waits until its form is the top one shown, then
''' runs from the message loop, so a step may open a modal form and the next steps still run inside it.
''' Message boxes are answered in turn (OK when no answer is left) and their texts kept. A step that throws,
''' or 30 s without the end, closes every open form (message boxes then get No) and fails the run.
''' </summary>
Friend Class UiScript

    Private ReadOnly steps As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private ReadOnly answers As New Queue(Of DialogResult)
    ''' <summary>The texts of the message boxes, in the order they opened.</summary>
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>Runs act on the form of type T once it is the last shown form.</summary>
    Public Function [On](Of T As Form)(ByVal act As Action(Of T)) As UiScript
        steps.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) act(CType(f, T))))
        Return Me
    End Function

    Public Function Answer(ByVal ParamArray results() As DialogResult) As UiScript
        For Each r As DialogResult In results
            answers.Enqueue(r)
        Next
        Return Me
    End Function

    ''' <summary>Shows start modally and plays the steps; fails unless every step ran and all forms closed.</summary>
    Public Sub Run(ByVal start As Form)
        Dim index As Integer = 0
        Dim timedOut As Boolean = False
        Dim failure As Exception = Nothing
        Dim aborting As Boolean = False
        Dim abort As Action =
            Sub()
                aborting = True
                For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
                    If f.Modal Then f.DialogResult = DialogResult.Cancel Else f.Close()
                Next
            End Sub
        ' A step's form takes no further step until that step has returned (it may still be showing a modal form).
        Dim busyOn As Form = Nothing
        Dim started As Date = Now
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim shown As List(Of Form) = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).ToList()
                Dim box As Form = shown.FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                If box IsNot Nothing Then
                    Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                    box.DialogResult = If(aborting, DialogResult.No, If(answers.Count > 0, answers.Dequeue(), DialogResult.OK))
                    Return
                End If
                If Not aborting AndAlso (Now - started).TotalSeconds > 30 Then
                    timedOut = True
                    abort()
                End If
                If aborting Then
                    abort()
                    Return
                End If
                If index >= steps.Count OrElse shown.Count = 0 Then Return
                Dim top As Form = shown.Last()
                If top Is busyOn OrElse Not steps(index).Key.IsInstanceOfType(top) Then Return
                Dim act As Action(Of Form) = steps(index).Value
                index += 1
                busyOn = top
                top.BeginInvoke(New MethodInvoker(
                    Sub()
                        Try
                            act(top)
                        Catch ex As Exception
                            failure = ex
                            abort()
                        Finally
                            If busyOn Is top Then busyOn = Nothing
                        End Try
                    End Sub))
            End Sub
        timer.Start()
        Try
            start.ShowDialog()
        Finally
            timer.Dispose()
            start.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception("step " & index & " failed: " & failure.Message, failure)
        Assert.False(timedOut, "timed out after step " & index & "; messages: " & String.Join(" / ", Messages))
        Assert.Equal(steps.Count, index)
    End Sub

    ''' <summary>A control or tool-strip item of a form, by its designer name.</summary>
    Public Shared Function Item(Of T)(ByVal owner As Object, ByVal name As String) As T
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim p As PropertyInfo = owner.GetType().GetProperty(name, flags)
        If p IsNot Nothing Then Return CType(p.GetValue(owner, Nothing), T)
        Return CType(owner.GetType().GetField(name, flags).GetValue(owner), T)
    End Function

    ''' <summary>Calls a non-public method of a control (e.g. OnCellDoubleClick).</summary>
    Public Shared Sub Invoke(ByVal target As Object, ByVal method As String, ByVal ParamArray args() As Object)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(target, args)
    End Sub

End Class
