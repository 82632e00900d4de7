Imports System.ComponentModel

''' <summary>
''' A BindingList that a DataGridView sorts when a column header is clicked.
''' </summary>
Public Class SortableBindingList(Of T)
    Inherits BindingList(Of T)

    Private _sorted As Boolean
    Private _direction As ListSortDirection
    Private _property As PropertyDescriptor

    Public Sub New(list As IList(Of T))
        MyBase.New(list)
    End Sub

    Protected Overrides ReadOnly Property SupportsSortingCore As Boolean = True

    Protected Overrides ReadOnly Property IsSortedCore As Boolean
        Get
            Return _sorted
        End Get
    End Property

    Protected Overrides ReadOnly Property SortDirectionCore As ListSortDirection
        Get
            Return _direction
        End Get
    End Property

    Protected Overrides ReadOnly Property SortPropertyCore As PropertyDescriptor
        Get
            Return _property
        End Get
    End Property

    Protected Overrides Sub ApplySortCore(prop As PropertyDescriptor, direction As ListSortDirection)
        Dim list As List(Of T) = DirectCast(Items, List(Of T))
        Dim sign As Integer = If(direction = ListSortDirection.Ascending, 1, -1)
        list.Sort(Function(a, b) sign * Comparer.Default.Compare(prop.GetValue(a), prop.GetValue(b)))
        _sorted = True
        _direction = direction
        _property = prop
        OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
    End Sub

    Protected Overrides Sub RemoveSortCore()
        _sorted = False
    End Sub
End Class
