''' <summary>
''' A grid in which Enter raises EnterKeyDown for the current cell and then moves to the next
''' editable cell among MovableColumns, going on to the next row after the last one.
''' </summary>
Public Class DataGridViewMove
    Inherits DataGridView

    Public Event EnterKeyDown As DataGridViewCellEventHandler

    ''' <summary>Column indexes that Enter moves through, in index order.</summary>
    Public Property MovableColumns As New List(Of Integer)

    ''' <summary>
    ''' Mono counts a hidden column's width against the room a Fill column takes, so a hidden column
    ''' keeps only its minimum width.
    ''' </summary>
    Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
        For Each c As DataGridViewColumn In Columns
            If Not c.Visible Then c.Width = c.MinimumWidth
        Next
        MyBase.OnHandleCreated(e)
        OnResize(EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Mono raises CellEndEdit for a cell of the new row before it adds the row and stores the typed
    ''' value; the event is held until Mono has added the row (UserAddedRow), or until the current
    ''' message is done when it adds none.
    ''' </summary>
    Private heldEndEdit As DataGridViewCellEventArgs

    Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
        If e.RowIndex >= 0 AndAlso e.RowIndex < Rows.Count AndAlso Rows(e.RowIndex).IsNewRow AndAlso IsHandleCreated Then
            heldEndEdit = e
            BeginInvoke(New MethodInvoker(AddressOf RaiseHeldEndEdit))
            Return
        End If
        MyBase.OnCellEndEdit(e)
    End Sub

    Private Sub RaiseHeldEndEdit()
        Dim e As DataGridViewCellEventArgs = heldEndEdit
        heldEndEdit = Nothing
        If e IsNot Nothing AndAlso e.RowIndex < Rows.Count Then MyBase.OnCellEndEdit(e)
    End Sub

    ''' <summary>Mono raises no RowsAdded for the new row, which .NET raises when it shows a new row.</summary>
    Protected Overrides Sub OnUserAddedRow(ByVal e As DataGridViewRowEventArgs)
        MyBase.OnUserAddedRow(e)
        RaiseNewRowAdded()
        RaiseHeldEndEdit()
    End Sub

    ''' <summary>
    ''' Mono keeps its flag of a new row being edited when the new row is taken away, and then adds no new
    ''' row when rows may be added again: the last row added is taken for it and lost. The flag goes with
    ''' the row.
    ''' </summary>
    Protected Overrides Sub OnAllowUserToAddRowsChanged(ByVal e As EventArgs)
        Dim editingNewRow As Reflection.FieldInfo = GetType(DataGridView).GetField("new_row_editing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If Not AllowUserToAddRows AndAlso editingNewRow IsNot Nothing Then editingNewRow.SetValue(Me, False)
        MyBase.OnAllowUserToAddRowsChanged(e)
        RaiseNewRowAdded()
    End Sub

    Private Sub RaiseNewRowAdded()
        If AllowUserToAddRows AndAlso NewRowIndex >= 0 Then OnRowsAdded(New DataGridViewRowsAddedEventArgs(NewRowIndex, 1))
    End Sub

    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        ' Enter while a cell is being edited.
        If keyData = Keys.Enter AndAlso EnterMove() Then Return True
        Return MyBase.ProcessDialogKey(keyData)
    End Function

    Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
        If e.KeyData = Keys.Enter AndAlso EnterMove() Then Return True
        Return MyBase.ProcessDataGridViewKey(e)
    End Function

    Private Function EnterMove() As Boolean
        If CurrentCell Is Nothing OrElse MovableColumns.Count = 0 Then Return False
        Dim col As Integer = CurrentCell.ColumnIndex
        Dim row As Integer = CurrentCell.RowIndex
        If IsCurrentCellInEditMode AndAlso Not EndEdit() Then Return True
        ' Mono's EndEdit steps down past a new row it commits; the handler expects the edited cell.
        If CurrentCell Is Nothing OrElse CurrentCell.ColumnIndex <> col OrElse CurrentCell.RowIndex <> row Then CurrentCell = Rows(row).Cells(col)
        Dim before As DataGridViewCell = CurrentCell
        RaiseEvent EnterKeyDown(Me, New DataGridViewCellEventArgs(col, row))
        ' A handler that moved the current cell itself (a search dialog, say) decides where it is.
        If CurrentCell IsNot before Then Return True
        Dim cols As List(Of Integer) = MovableColumns.Distinct().OrderBy(Function(i) i).ToList()
        For r As Integer = row To Rows.Count - 1
            For Each c As Integer In cols
                If r = row AndAlso c <= col Then Continue For
                If c >= Columns.Count OrElse Not Columns(c).Visible Then Continue For
                If Rows(r).Cells(c).ReadOnly Then Continue For
                CurrentCell = Rows(r).Cells(c)
                Return True
            Next
        Next
        Return True
    End Function

End Class
