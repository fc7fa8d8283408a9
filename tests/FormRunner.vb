Imports System.Reflection

''' <summary>
''' Drives a modal form under Xvfb. Run shows it and runs each step on a timer tick; a click that opens a
''' modal window is posted (Click) so that the next steps run inside that window; a step made with Until
''' waits for what the code shows when it is done; no step runs while a message box is open. Each message box is
''' answered with the next of the given answers (the last one again when they run out) and its text is
''' kept in Messages. Whatever is still open after the steps, or after 30 s, is closed.
''' </summary>
Friend Class FormRunner

    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Set when the form closed before the runner closed what was left.</summary>
    Public ClosedBySteps As Boolean
    Private ReadOnly answers As New Queue(Of DialogResult)
    Private lastAnswer As DialogResult = DialogResult.Yes

    Public Sub New(ByVal ParamArray answers() As DialogResult)
        For Each a As DialogResult In answers
            Me.answers.Enqueue(a)
        Next
    End Sub

    Public Function Run(ByVal form As Form, ByVal ParamArray steps() As Action) As DialogResult
        Dim stepTimer As New Timer With {.Interval = 150}
        Dim answerTimer As New Timer With {.Interval = 40}
        Dim started As Date = Now
        Dim i As Integer = 0
        Dim cleaning As Boolean = False
        Dim failure As Exception = Nothing
        Dim answered As Date = Date.MinValue
        AddHandler form.FormClosed, Sub() ClosedBySteps = Not cleaning
        AddHandler answerTimer.Tick,
            Sub()
                For Each box As Form In MessageBoxes()
                    Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                    If answers.Count > 0 Then lastAnswer = answers.Dequeue()
                    box.DialogResult = lastAnswer
                    answered = Now
                Next
                If (Now - started).TotalSeconds > 30 Then
                    stepTimer.Stop()
                    cleaning = True
                    CloseAll()
                End If
            End Sub
        AddHandler stepTimer.Tick,
            Sub()
                ' A box answered in this same pass of the timers has not returned yet: the code that showed
                ' it goes on only after this pass.
                If Application.OpenForms.Cast(Of Form).Any(Function(o) o.GetType().Name = "MessageBoxForm" AndAlso o.Visible) Then Return
                If (Now - answered).TotalMilliseconds < 100 Then Return
                stepTimer.Stop()
                If i < steps.Length Then
                    ' Counted before the step runs: a step that opens a modal window returns only when it closes.
                    i += 1
                    Try
                        steps(i - 1)()
                    Catch ex As NotYetException
                        i -= 1
                    Catch ex As Exception
                        failure = New Exception("step " & i & ": " & ex.Message, ex)
                        cleaning = True
                        CloseAll()
                        Return
                    End Try
                    stepTimer.Start()
                    Return
                End If
                cleaning = True
                CloseAll()
            End Sub
        answerTimer.Start()
        stepTimer.Start()
        Dim result As DialogResult = form.ShowDialog()
        stepTimer.Dispose()
        answerTimer.Dispose()
        form.Dispose()
        If failure IsNot Nothing Then Throw failure
        Return result
    End Function

    ''' <summary>The boxes on screen not answered yet (Mono keeps a closed box in OpenForms, hidden).</summary>
    Private Shared Function MessageBoxes() As List(Of Form)
        Return Application.OpenForms.Cast(Of Form).Where(Function(o) o.GetType().Name = "MessageBoxForm" AndAlso o.Visible AndAlso o.DialogResult = DialogResult.None).ToList()
    End Function

    ''' <summary>Closes every open window, the last opened first, without the save question.</summary>
    Friend Shared Sub CloseAll()
        For Each o As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
            If TypeOf o Is BaseForm Then DirectCast(o, BaseForm).IsChanged = False
            ' Mono ends a modal loop when DialogResult is set, not when the form is disposed.
            If o.Modal Then o.DialogResult = DialogResult.Cancel
            o.Close()
        Next
    End Sub

    ''' <summary>
    ''' A step that runs act on the form of type T once that form has been shown and is the last one open;
    ''' until then it runs again on the next tick (a click posted by the step before may not have opened or
    ''' closed its window yet, or the window may still be loading).
    ''' </summary>
    Public Shared Function [When](Of T As Form)(ByVal act As Action(Of T)) As Action
        Return Sub()
                   Dim last As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(o) o.Visible)
                   If Not TypeOf last Is T OrElse Not WasShown(last) Then Throw New NotYetException()
                   act(CType(last, T))
               End Sub
    End Function

    ''' <summary>Whether the form has raised Shown (Mono's own flag; True where there is none).</summary>
    Public Shared Function WasShown(ByVal f As Form) As Boolean
        Dim shown As FieldInfo = GetType(Form).GetField("shown_raised", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return shown Is Nothing OrElse CBool(shown.GetValue(f))
    End Function

    ''' <summary>A step that waits: it runs again on the next tick until condition holds.</summary>
    Public Shared Function Until(ByVal condition As Func(Of Boolean)) As Action
        Return Sub()
                   If Not condition() Then Throw New NotYetException()
               End Sub
    End Function

    Private Class NotYetException
        Inherits Exception
    End Class

    ''' <summary>A designer field of a form (WithEvents, so a property; Friend or Private).</summary>
    Public Shared Function Field(Of T)(ByVal owner As Object, ByVal name As String) As T
        Return CType(owner.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(owner, Nothing), T)
    End Function

    ''' <summary>The open window of type T; a step that asks for one not open yet runs again on the next tick.</summary>
    Public Shared Function Open(Of T As Form)() As T
        Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(o) o.Visible)
        If f Is Nothing Then Throw New NotYetException()
        Return f
    End Function

    ''' <summary>Clicks a tool-strip button or a button of the form after the current step has returned.</summary>
    Public Shared Sub Click(ByVal f As Form, ByVal name As String)
        Dim item As Object = Field(Of Object)(f, name)
        If TypeOf item Is ToolStripItem Then
            f.BeginInvoke(New Action(AddressOf DirectCast(item, ToolStripItem).PerformClick))
        Else
            f.BeginInvoke(New Action(AddressOf DirectCast(item, Button).PerformClick))
        End If
    End Sub

    ''' <summary>Types text into a grid cell as the user does: the cell becomes current, is edited and left.</summary>
    Public Shared Sub TypeCell(ByVal dgv As DataGridView, ByVal row As Integer, ByVal column As Integer, ByVal text As String)
        dgv.Focus()
        dgv.CurrentCell = dgv(column, row)
        dgv.BeginEdit(True)
        dgv.EditingControl.Text = text
        dgv.EndEdit()
    End Sub

    ''' <summary>The values of a grid column, the new row left out.</summary>
    Public Shared Function Column(ByVal dgv As DataGridView, ByVal index As Integer) As List(Of String)
        Return dgv.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(index).Value)).ToList()
    End Function

End Class
