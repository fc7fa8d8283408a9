Imports System.Reflection

''' <summary>
''' Drives a modal form under Xvfb. Run shows it and runs each step on a timer tick; a click that opens a
''' modal window is posted (Click) so that the next steps run inside that window. Each message box is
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
        AddHandler form.FormClosed, Sub() ClosedBySteps = Not cleaning
        AddHandler answerTimer.Tick,
            Sub()
                For Each box As Form In MessageBoxes()
                    Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                    If answers.Count > 0 Then lastAnswer = answers.Dequeue()
                    box.DialogResult = lastAnswer
                Next
                If (Now - started).TotalSeconds > 30 Then
                    For Each o As Form In Application.OpenForms.Cast(Of Form).ToList()
                        o.Dispose()
                    Next
                End If
            End Sub
        AddHandler stepTimer.Tick,
            Sub()
                If MessageBoxes().Count > 0 Then Return
                stepTimer.Stop()
                If i < steps.Length Then
                    i += 1
                    steps(i - 1)()
                    stepTimer.Start()
                    Return
                End If
                cleaning = True
                For Each o As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
                    If TypeOf o Is BaseForm Then DirectCast(o, BaseForm).IsChanged = False
                    o.Close()
                Next
            End Sub
        answerTimer.Start()
        stepTimer.Start()
        Dim result As DialogResult = form.ShowDialog()
        stepTimer.Dispose()
        answerTimer.Dispose()
        form.Dispose()
        Return result
    End Function

    Private Shared Function MessageBoxes() As List(Of Form)
        Return Application.OpenForms.Cast(Of Form).Where(Function(o) o.GetType().Name = "MessageBoxForm" AndAlso o.DialogResult = DialogResult.None).ToList()
    End Function

    ''' <summary>A designer field of a form (WithEvents, so a property; Friend or Private).</summary>
    Public Shared Function Field(Of T)(ByVal owner As Object, ByVal name As String) As T
        Return CType(owner.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(owner, Nothing), T)
    End Function

    Public Shared Function Open(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().First()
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
    Public Shared Sub Type(ByVal dgv As DataGridView, ByVal row As Integer, ByVal column As Integer, ByVal text As String)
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
