''' <summary>
''' Sorts list rows by one column: as numbers when both cells are numbers, else as dates when both
''' are dates, else as text; Descending reverses the order.
''' </summary>
Public Class ListViewItemComparer
    Implements IComparer

    Private col As Integer
    Private order As SortOrder

    Public Sub New(ByVal column As Integer, ByVal order As SortOrder)
        col = column
        Me.order = order
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim a As String = CellText(x), b As String = CellText(y)
        Dim result As Integer
        If IsNumeric(a) And IsNumeric(b) Then
            result = CDbl(a).CompareTo(CDbl(b))
        ElseIf IsDate(a) And IsDate(b) Then
            result = DateTime.Compare(CDate(a), CDate(b))
        Else
            result = String.Compare(a, b)
        End If
        If order = SortOrder.Descending Then result = -result
        Return result
    End Function

    Private Function CellText(ByVal item As Object) As String
        Dim lvi As ListViewItem = CType(item, ListViewItem)
        If col < lvi.SubItems.Count Then Return lvi.SubItems(col).Text
        Return ""
    End Function
End Class
