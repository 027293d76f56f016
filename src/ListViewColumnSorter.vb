''' <summary>
''' Compares two ListViewItems by the text of the SortColumn sub-item, without regard to case.
''' Descending reverses the result, and None, the order at the start, leaves the list as it is.
''' </summary>
Public Class ListViewColumnSorter
    Implements System.Collections.IComparer

    Public SortColumn As Integer = 0
    Public Order As SortOrder = SortOrder.None
    Private ReadOnly ObjectCompare As New System.Collections.CaseInsensitiveComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        If Order = SortOrder.None Then Return 0
        Dim result As Integer = ObjectCompare.Compare(CType(x, ListViewItem).SubItems(SortColumn).Text, CType(y, ListViewItem).SubItems(SortColumn).Text)
        If Order = SortOrder.Descending Then Return -result
        Return result
    End Function
End Class
