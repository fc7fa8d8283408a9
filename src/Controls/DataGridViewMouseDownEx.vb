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

End Class
