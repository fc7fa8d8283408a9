Imports System.Reflection
Imports TelreLin

''' <summary>
''' The base form's keys that the edit forms rest on: Ctrl+S and Esc. They run through
''' DialogConfirmMakeCustomer; the test gives it the text box, the exit button and the save handler that
''' FormMasterTax and FormEditMasterSpecialItems have. The save question on closing is tested on
''' FormEditMasterSpecialItems itself (MasterTests).
''' </summary>
Public Class BaseFormTests

    Private ReadOnly form As New DialogConfirmMakeCustomer()
    Private ReadOnly input As New TextBox()
    Private ReadOnly exitButton As New ToolStripButton("閉じる")
    Private saves As Integer
    Private asked As Integer
    Private cleaningUp As Boolean
    ''' <summary>Set when the form closed before the test's own clean-up closed it.</summary>
    Private closed As Boolean

    ''' <summary>Sets the form up as an edit form whose save clears IsChanged and closes when saveWorks.</summary>
    Private Sub Prepare(ByVal saveWorks As Boolean)
        form.Controls.Add(input)
        form.Controls.Add(New ToolStrip(New ToolStripItem() {exitButton}))
        form.CheckChanged = True
        form.EscapeButton = exitButton
        AddHandler exitButton.Click, Sub() form.Close()
        AddHandler form.NeedToSave, Sub()
                                        saves += 1
                                        If Not saveWorks Then Return
                                        form.IsChanged = False
                                        form.Close()
                                    End Sub
        AddHandler form.FormClosed, Sub() closed = Not cleaningUp
    End Sub

    ''' <summary>
    ''' Shows the form modally and runs each step on a timer tick while it is open; a message box
    ''' that opens is answered with answer. Whatever is still open after the steps, or after 20 s,
    ''' is closed.
    ''' </summary>
    Private Sub Run(ByVal answer As DialogResult, ByVal ParamArray steps() As Action)
        Dim stepTimer As New Timer With {.Interval = 200}
        Dim answerTimer As New Timer With {.Interval = 50}
        Dim started As Date = Now
        Dim i As Integer = 0
        AddHandler answerTimer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(o) o.GetType().Name = "MessageBoxForm").ToList()
                    asked += 1
                    box.DialogResult = answer
                Next
                If (Now - started).TotalSeconds > 20 Then FormRunner.CloseAll()
            End Sub
        AddHandler stepTimer.Tick,
            Sub()
                stepTimer.Stop()
                If closed Then Return
                If i < steps.Length Then
                    i += 1
                    steps(i - 1)()
                    stepTimer.Start()
                    Return
                End If
                cleaningUp = True
                form.IsChanged = False
                form.Close()
            End Sub
        answerTimer.Start()
        stepTimer.Start()
        form.ShowDialog()
        stepTimer.Dispose()
        answerTimer.Dispose()
    End Sub

    ''' <summary>
    ''' A key pressed in the focused control, routed as the message loop routes it. Xvfb has no
    ''' keyboard to hold Ctrl down, so a key with Ctrl enters the command-key chain directly.
    ''' </summary>
    Private Shared Sub Press(ByVal target As Control, ByVal keys As Keys)
        Dim msg As Message = Message.Create(target.Handle, &H100, New IntPtr(keys And Keys.KeyCode), IntPtr.Zero)
        If (keys And Keys.Modifiers) = 0 Then
            target.PreProcessMessage(msg)
        Else
            GetType(Control).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {msg, keys})
        End If
    End Sub

    <Fact>
    Public Sub Keys_CtrlSRaisesNeedToSave_EscClicksTheEscapeButton()
        Prepare(False)
        Dim savesAfterCtrlS As Integer
        Run(DialogResult.Yes,
            Sub()
                input.Focus()
                Press(input, Keys.Control Or Keys.S)
            End Sub,
            Sub() savesAfterCtrlS = saves,
            Sub() Press(input, Keys.Escape))
        Assert.Equal(1, savesAfterCtrlS)
        Assert.True(closed)
        Assert.Equal(0, asked)
    End Sub

End Class
