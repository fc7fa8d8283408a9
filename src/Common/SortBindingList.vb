Imports System.ComponentModel

''' <summary>A BindingList that a bound DataGridView sorts when a column header is clicked.</summary>
Public Class SortBindingList(Of T)
    Inherits BindingList(Of T)

    ''' <summary>
    ''' These fields record the last sort, and the overridden properties below report it to bound
    ''' controls.
    ''' </summary>
    Private sorted As Boolean
    Private sortProperty As PropertyDescriptor
    Private sortDirection As ListSortDirection

    Public Sub New()
    End Sub

    ''' <summary>
    ''' AddRange goes through Add, so each item raises its own list change.
    ''' </summary>
    Public Sub New(ByVal items As IEnumerable(Of T))
        AddRange(items)
    End Sub

    Public Sub AddRange(ByVal items As IEnumerable(Of T))
        For Each item As T In items
            Add(item)
        Next
    End Sub

    Protected Overrides ReadOnly Property SupportsSortingCore As Boolean
        Get
            Return True
        End Get
    End Property

    Protected Overrides ReadOnly Property IsSortedCore As Boolean
        Get
            Return sorted
        End Get
    End Property

    Protected Overrides ReadOnly Property SortPropertyCore As PropertyDescriptor
        Get
            Return sortProperty
        End Get
    End Property

    Protected Overrides ReadOnly Property SortDirectionCore As ListSortDirection
        Get
            Return sortDirection
        End Get
    End Property

    Protected Overrides Sub ApplySortCore(ByVal prop As PropertyDescriptor, ByVal direction As ListSortDirection)
        ' The items are copied first, because Items is cleared below.
        Dim list As New List(Of T)(Items)
        ' The sign reverses the comparer for descending order. The stable OrderBy still keeps rows
        ' with equal values in their original order.
        Dim sign As Integer = If(direction = ListSortDirection.Ascending, 1, -1)
        ' OrderBy is stable, so rows with equal values keep their order.
        Dim ordered As List(Of T) = list.OrderBy(Function(x) prop.GetValue(x), New ValueComparer(sign)).ToList()
        ' Writing to Items directly raises no change events for each item. The single Reset at the
        ' end tells the bound grid to redraw everything once.
        Items.Clear()
        For Each item As T In ordered
            Items.Add(item)
        Next
        sortProperty = prop
        sortDirection = direction
        sorted = True
        OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
    End Sub

    ''' <summary>
    ''' Only the sort state is cleared. The items keep the order the last sort gave them.
    ''' </summary>
    Protected Overrides Sub RemoveSortCore()
        sorted = False
        sortProperty = Nothing
    End Sub

    ''' <summary>Nothing and DBNull first, then the values' own order.</summary>
    Private Class ValueComparer
        Implements IComparer(Of Object)

        Private ReadOnly sign As Integer

        Public Sub New(ByVal sign As Integer)
            Me.sign = sign
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer(Of Object).Compare
            ' With DBNull mapped to Nothing, Comparer.Default puts empty values first in ascending
            ' order and last in descending order.
            If TypeOf x Is DBNull Then x = Nothing
            If TypeOf y Is DBNull Then y = Nothing
            ' Non-empty values must be comparable with each other through Comparer.Default.
            Return sign * Comparer.Default.Compare(x, y)
        End Function
    End Class

End Class
