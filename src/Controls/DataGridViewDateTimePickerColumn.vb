''' <summary>
''' A date column (values of type Date shown as yyyy/MM/dd). FormBulkEditCustomer only declares a
''' variable of this type and never creates one, so it has no editor of its own.
''' </summary>
Public Class DataGridViewDateTimePickerColumn
    Inherits DataGridViewColumn

    Public Sub New()
        MyBase.New(New DataGridViewTextBoxCell() With {.ValueType = GetType(Date)})
        DefaultCellStyle.Format = "yyyy/MM/dd"
    End Sub

End Class
