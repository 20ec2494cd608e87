''' <summary>
''' The about box's lists: a double-buffered ListView, drawn the default way when OwnerDraw is on,
''' sorted on a column by ListViewColumnSorter.
''' </summary>
Public Class AssemblyListView
    Inherits ListView

    ''' <summary>
    ''' One sorter instance is reused by every ReSort, so the column and order it was last given
    ''' stay in place between calls.
    ''' </summary>
    Private ReadOnly _sorter As New ListViewColumnSorter

    ''' <summary>
    ''' Exposes the protected DoubleBuffered property so it can be set from outside the control.
    ''' </summary>
    Public Property DoubleBuffering() As Boolean
        Get
            Return DoubleBuffered
        End Get
        Set(ByVal value As Boolean)
            DoubleBuffered = value
        End Set
    End Property

    Public Property DoubleBufferingOveride As Boolean
    Public Property ForceRedraw As Boolean
    Public Property PreventSelection As Boolean
    Public Property ResetItemColorOnMouseGone As Boolean
    Public Property UseFadeAnimation As Boolean

    Public Sub ReSort(ByVal column As Integer)
        _sorter.SetSortColumn(column)
        ' When Sorting is None, ascending is used; for example, ReSort(2) on an unsorted list
        ' sorts column 2 from low to high.
        _sorter.SetSortOrder(If(Sorting = SortOrder.None, SortOrder.Ascending, Sorting))
        ListViewItemSorter = _sorter
        Sort()
    End Sub

    ''' <summary>
    ''' With DrawDefault set, the system paints headers, items and subitems itself even when
    ''' OwnerDraw is on.
    ''' </summary>
    Protected Overrides Sub OnDrawColumnHeader(ByVal e As DrawListViewColumnHeaderEventArgs)
        e.DrawDefault = True
    End Sub

    Protected Overrides Sub OnDrawItem(ByVal e As DrawListViewItemEventArgs)
        e.DrawDefault = True
    End Sub

    Protected Overrides Sub OnDrawSubItem(ByVal e As DrawListViewSubItemEventArgs)
        e.DrawDefault = True
    End Sub

End Class
