''' <summary>
''' A combo-box cell listing ComboItems (DataSource, ValueMember "Id", DisplayMember "Name") that keeps
''' the item's Id as its value and shows the item's Name. Mono's own cell shows the raw value, stores the
''' caption as the value and opens its editor on the first item; this cell maps both ways and opens on
''' the item of the value.
''' </summary>
Public Class DataGridViewComboItemCell
    Inherits DataGridViewComboBoxCell

    ''' <summary>Gives column this cell, with its items, for the new row and the rows to come.</summary>
    Public Shared Sub Use(ByVal column As DataGridViewComboBoxColumn)
        column.CellTemplate = New DataGridViewComboItemCell() With {
            .DataSource = column.DataSource, .ValueMember = column.ValueMember, .DisplayMember = column.DisplayMember}
        ' Mono makes the cells of the new row once, from the template it had then.
        Dim grid As DataGridView = column.DataGridView
        If grid IsNot Nothing AndAlso grid.AllowUserToAddRows Then
            grid.AllowUserToAddRows = False
            grid.AllowUserToAddRows = True
        End If
    End Sub

    Private Function Find(ByVal match As Func(Of ComboItem, Boolean)) As ComboItem
        Dim items As IEnumerable = TryCast(DataSource, IEnumerable)
        If items Is Nothing Then Return Nothing
        Return items.OfType(Of ComboItem)().FirstOrDefault(match)
    End Function

    Protected Overrides Function GetFormattedValue(ByVal value As Object, ByVal rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle,
            ByVal valueTypeConverter As ComponentModel.TypeConverter, ByVal formattedValueTypeConverter As ComponentModel.TypeConverter,
            ByVal context As DataGridViewDataErrorContexts) As Object
        Dim item As ComboItem = Find(Function(i) i.Equals(value))
        If item IsNot Nothing Then Return item.Name
        Return MyBase.GetFormattedValue(value, rowIndex, cellStyle, valueTypeConverter, formattedValueTypeConverter, context)
    End Function

    Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As DataGridViewCellStyle,
            ByVal formattedValueTypeConverter As ComponentModel.TypeConverter, ByVal valueTypeConverter As ComponentModel.TypeConverter) As Object
        Dim item As ComboItem = Find(Function(i) i.Name = CStr(formattedValue))
        If item IsNot Nothing Then Return item.Id
        Return MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter)
    End Function

    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        Dim editor As ComboBox = TryCast(DataGridView.EditingControl, ComboBox)
        Dim item As ComboItem = Find(Function(i) i.Equals(GetValue(rowIndex)))
        If editor IsNot Nothing AndAlso item IsNot Nothing Then editor.SelectedItem = item
    End Sub

End Class
