Imports System.Windows.Forms

''' <summary>
''' ListView item sorter: orders rows by the text of column SortColumn, ignoring case, in the
''' direction Order gives (None leaves rows unordered). A row with fewer columns sorts as empty text.
''' </summary>
Public Class clsLVColumnSorter
    Implements IComparer

    Public Property SortColumn As Integer = 0
    Public Property Order As SortOrder = SortOrder.None

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        If Order = SortOrder.None Then Return 0
        Dim intResult As Integer = String.Compare(ColumnText(x), ColumnText(y), True)
        If Order = SortOrder.Descending Then Return -intResult
        Return intResult
    End Function

    Private Function ColumnText(ByVal objItem As Object) As String
        Dim lvItem As ListViewItem = CType(objItem, ListViewItem)
        If SortColumn < lvItem.SubItems.Count Then Return lvItem.SubItems(SortColumn).Text
        Return ""
    End Function

End Class
