''' <summary>
''' Compares two ListViewItem objects by the text of one subitem column, ignoring case, and returns
''' the result as is, negated or as zero depending on the sort order. The column index and order are
''' stored state that Compare reads on every call, so set them before sorting.
''' </summary>
Public NotInheritable Class ListViewColumnSorter
    Implements IComparer

    Private columnToSort As Integer
    Private orderOfSort As SortOrder
    Private objectCompare As CaseInsensitiveComparer

    Public Sub New()
        columnToSort = 0
        orderOfSort = SortOrder.None
        objectCompare = New CaseInsensitiveComparer()
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim compareResult As Integer
        Dim textX, textY As String
        Dim listviewX As ListViewItem = CType(x, ListViewItem)
        Dim listviewY As ListViewItem = CType(y, ListViewItem)

        Try
            textX = listviewX.SubItems(columnToSort).Text
        Catch ex As Exception
            Console.Write(ex.Message)
            ' When the item has no subitem at the sort column, a StringTable fallback text stands
            ' in so the comparison can still go ahead.
            textX = StringTable.LookupString(73578506)
        End Try

        Try
            textY = listviewY.SubItems(columnToSort).Text
        Catch ex As Exception
            Console.Write(ex.Message)
            textY = StringTable.LookupString(73578506)
        End Try

        compareResult = objectCompare.Compare(textX, textY)

        If orderOfSort = SortOrder.Ascending Then
            Return compareResult
        ElseIf orderOfSort = SortOrder.Descending Then
            Return (-compareResult)
        Else
            ' With SortOrder.None, every pair compares as equal.
            Return 0
        End If
    End Function

    Public Function GetSortColumn() As Integer
        Return columnToSort
    End Function

    ''' <summary>
    ''' There is no range check here; an out-of-range column is caught in Compare and handled with
    ''' the fallback text.
    ''' </summary>
    Public Sub SetSortColumn(ByVal value As Integer)
        columnToSort = value
    End Sub

    Public Function GetSortOrder() As SortOrder
        Return orderOfSort
    End Function

    Public Sub SetSortOrder(ByVal value As SortOrder)
        orderOfSort = value
    End Sub
End Class
