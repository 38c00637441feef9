''' <summary>
''' Sorts ListView items on the text of one column, ascending or descending.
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
        Dim a As ListViewItem = CType(x, ListViewItem)
        Dim b As ListViewItem = CType(y, ListViewItem)
        Dim sa As String = IIf(col < a.SubItems.Count, a.SubItems(col).Text, "")
        Dim sb As String = IIf(col < b.SubItems.Count, b.SubItems(col).Text, "")
        Dim result As Integer = String.Compare(sa, sb)
        If order = SortOrder.Descending Then result = -result
        Return result
    End Function
End Class
