''' <summary>
''' A text column whose cells show wrapped lines and are edited in a multi-line text box with a
''' vertical scroll bar, so that long text can be read in place.
''' </summary>
Public Class DataGridViewScrollableMultiLineColumn
    Inherits DataGridViewColumn

    Public Sub New()
        MyBase.New(New DataGridViewScrollableMultiLineCell())
    End Sub

End Class

Public Class DataGridViewScrollableMultiLineCell
    Inherits DataGridViewTextBoxCell

    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        Dim tb As DataGridViewTextBoxEditingControl = DirectCast(DataGridView.EditingControl, DataGridViewTextBoxEditingControl)
        tb.Multiline = True
        tb.WordWrap = True
        tb.ScrollBars = ScrollBars.Vertical
    End Sub

End Class
