''' <summary>
''' A grid that raises BeforeCellMouseDown before it handles a mouse press itself. A handler
''' that has changed the rows (a drag and drop, say) sets MouseDownCancel, and the grid then
''' leaves that press alone instead of selecting the row under it.
''' </summary>
Public Class DataGridViewMouseDownEx
    Inherits DataGridView

    Public Event BeforeCellMouseDown As DataGridViewCellMouseEventHandler

    Public Property MouseDownCancel As Boolean

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        Dim hit As HitTestInfo = HitTest(e.X, e.Y)
        Dim x As Integer = e.X
        Dim y As Integer = e.Y
        If hit.ColumnIndex >= 0 AndAlso hit.RowIndex >= 0 Then
            Dim r As Rectangle = GetCellDisplayRectangle(hit.ColumnIndex, hit.RowIndex, False)
            x -= r.X
            y -= r.Y
        End If
        RaiseEvent BeforeCellMouseDown(Me, New DataGridViewCellMouseEventArgs(hit.ColumnIndex, hit.RowIndex, x, y, e))
        If MouseDownCancel Then
            MouseDownCancel = False
            Return
        End If
        MyBase.OnMouseDown(e)
    End Sub

    ''' <summary>
    ''' Drags as Control.DoDragDrop does, and returns after the target has handled the drop, as on
    ''' Windows: Mono returns when the button is released and delivers the drop after that, so the
    ''' caller would look at the drop's result before it happened.
    ''' </summary>
    Public Shadows Function DoDragDrop(ByVal data As Object, ByVal allowedEffects As DragDropEffects) As DragDropEffects
        Dim result As DragDropEffects = MyBase.DoDragDrop(data, allowedEffects)
        If result <> DragDropEffects.None Then
            Dim until As Date = Now.AddMilliseconds(300)
            Do
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop While Now < until
        End If
        Return result
    End Function

End Class
