''' <summary>A value and its caption, for combo boxes (items, or a DataSource with ValueMember "Id").</summary>
Public Class ComboItem

    Public ReadOnly Property Id As Object
    Public ReadOnly Property Name As String

    Public Sub New(ByVal id As Object, ByVal name As String)
        Me.Id = id
        Me.Name = name
    End Sub

    Public Overrides Function ToString() As String
        Return Name
    End Function

    ''' <summary>
    ''' Equal to an item with the same Id, and to the bare Id value, so that
    ''' ComboBox.SelectedItem = id selects the item (numbers compare by value, 1 = 1L).
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Dim other As Object = If(TypeOf obj Is ComboItem, DirectCast(obj, ComboItem).Id, obj)
        If IsNumber(Id) AndAlso IsNumber(other) Then Return CDec(Id) = CDec(other)
        Return Object.Equals(Id, other)
    End Function

    Public Overrides Function GetHashCode() As Integer
        If IsNumber(Id) Then Return CDec(Id).GetHashCode()
        Return If(Id Is Nothing, 0, Id.GetHashCode())
    End Function

    Private Shared Function IsNumber(ByVal value As Object) As Boolean
        Return TypeOf value Is Integer OrElse TypeOf value Is Long OrElse TypeOf value Is Short OrElse
               TypeOf value Is Byte OrElse TypeOf value Is Decimal OrElse TypeOf value Is Double
    End Function

End Class
