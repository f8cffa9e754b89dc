Imports System.Collections

''' <summary>
''' Sorts the rows of a ListView by the text of column SortColumn, as BookMarks and Sites set it on
''' a column click. Descending reverses the order; None leaves the rows as they are.
''' </summary>
Public Class ListViewColumnSorter
    Implements IComparer

    Public SortColumn As Integer = 0
    Public Order As SortOrder = SortOrder.None

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim result As Integer = String.Compare(CType(x, ListViewItem).SubItems(SortColumn).Text, CType(y, ListViewItem).SubItems(SortColumn).Text)
        If Order = SortOrder.Descending Then Return -result
        If Order = SortOrder.None Then Return 0
        Return result
    End Function

End Class
