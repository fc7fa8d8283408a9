''' <summary>
''' The base of the program's forms and dialogs: Esc through EscapeButton, Ctrl+S through NeedToSave,
''' the unsaved-changes check on closing, and the owner hidden or centred on.
''' </summary>
Public Class BaseForm
    Inherits Form

    Public Enum OwnerPositions
        None
        Center
    End Enum

    ''' <summary>Raised by Ctrl+S and by a "yes" to the save question on closing.</summary>
    Public Event NeedToSave As EventHandler

    ''' <summary>Clicked by the Esc key.</summary>
    Public Property EscapeButton As ToolStripItem

    ''' <summary>When on, an edit in the form's input controls sets IsChanged and closing asks to save.</summary>
    Public Property CheckChanged As Boolean

    Public Property IsChanged As Boolean

    ''' <summary>When on, the owner is hidden while this form is shown.</summary>
    Public Property HideOwner As Boolean

    Public Property OwnerPosition As OwnerPositions = OwnerPositions.None

    Private hiddenOwner As Form

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' Hooked before the Load handlers run, which clear IsChanged after filling the controls.
        If CheckChanged Then WatchChanges(Me)
        If OwnerPosition = OwnerPositions.Center AndAlso Owner IsNot Nothing Then
            StartPosition = FormStartPosition.Manual
            Dim area As Rectangle = Screen.FromControl(Owner).WorkingArea
            Dim x As Integer = Owner.Left + (Owner.Width - Width) \ 2
            Dim y As Integer = Owner.Top + (Owner.Height - Height) \ 2
            Location = New Point(Math.Max(area.Left, Math.Min(x, area.Right - Width)),
                                 Math.Max(area.Top, Math.Min(y, area.Bottom - Height)))
        End If
        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        If HideOwner AndAlso Owner IsNot Nothing AndAlso Owner.Visible Then
            hiddenOwner = Owner
            hiddenOwner.Hide()
        End If
        MyBase.OnShown(e)
    End Sub

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        If CheckChanged AndAlso IsChanged AndAlso Not e.Cancel Then
            Select Case MsgBox("変更された内容が保存されていません。" & vbLf & vbLf & "保存しますか？",
                               MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, Text)
                Case MsgBoxResult.Yes
                    RaiseEvent NeedToSave(Me, EventArgs.Empty)
                    ' A save that failed its checks leaves IsChanged set, and the form stays open.
                    If IsChanged Then e.Cancel = True
                Case MsgBoxResult.No
                    ' Closes without saving.
                Case Else
                    e.Cancel = True
            End Select
            If e.Cancel Then Return
        End If
        MyBase.OnFormClosing(e)
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        If hiddenOwner IsNot Nothing Then
            hiddenOwner.Show()
            hiddenOwner = Nothing
        End If
        MyBase.OnFormClosed(e)
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = (Keys.Control Or Keys.S) Then
            RaiseEvent NeedToSave(Me, EventArgs.Empty)
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        ' A grid cancelling its edit or an open drop-down takes Esc before it reaches the form.
        If keyData = Keys.Escape AndAlso EscapeButton IsNot Nothing AndAlso EscapeButton.Enabled Then
            EscapeButton.PerformClick()
            Return True
        End If
        Return MyBase.ProcessDialogKey(keyData)
    End Function

    Private Sub WatchChanges(ByVal parent As Control)
        For Each c As Control In parent.Controls
            If TypeOf c Is TextBoxBase Then
                AddHandler c.TextChanged, AddressOf InputChanged
            ElseIf TypeOf c Is ComboBox Then
                AddHandler c.TextChanged, AddressOf InputChanged
                AddHandler DirectCast(c, ComboBox).SelectedIndexChanged, AddressOf InputChanged
            ElseIf TypeOf c Is CheckBox Then
                AddHandler DirectCast(c, CheckBox).CheckedChanged, AddressOf InputChanged
            ElseIf TypeOf c Is RadioButton Then
                AddHandler DirectCast(c, RadioButton).CheckedChanged, AddressOf InputChanged
            ElseIf TypeOf c Is DateTimePicker Then
                AddHandler DirectCast(c, DateTimePicker).ValueChanged, AddressOf InputChanged
            ElseIf TypeOf c Is NumericUpDown Then
                AddHandler DirectCast(c, NumericUpDown).ValueChanged, AddressOf InputChanged
            ElseIf TypeOf c Is DataGridView Then
                Dim dgv As DataGridView = DirectCast(c, DataGridView)
                AddHandler dgv.CellValueChanged, AddressOf InputChanged
                AddHandler dgv.RowsRemoved, AddressOf InputChanged
            Else
                WatchChanges(c)
            End If
        Next
    End Sub

    Private Sub InputChanged(ByVal sender As Object, ByVal e As EventArgs)
        IsChanged = True
    End Sub

End Class
