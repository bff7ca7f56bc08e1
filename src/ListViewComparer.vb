''' <summary>
''' Sorts ListView rows by one column's text, ascending or descending.
''' </summary>
Public Class ListViewComparer
    Implements IComparer

    Private ReadOnly ColumnNumber As Integer
    Private ReadOnly SortOrder As SortOrder

    Public Sub New(ByVal column_number As Integer, ByVal sort_order As SortOrder)
        ColumnNumber = column_number
        SortOrder = sort_order
    End Sub

    ''' <summary>
    ''' Negative puts x before y; the text of the sort column decides, reversed for Descending.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim a As String = CellText(CType(x, ListViewItem))
        Dim b As String = CellText(CType(y, ListViewItem))
        Dim result As Integer
        ' Numbers compare by value, so "10" sorts after "9".
        If IsNumeric(a) AndAlso IsNumeric(b) Then
            result = CDbl(a).CompareTo(CDbl(b))
        Else
            ' Mixed or text cells compare as text, ignoring case in the current culture.
            result = String.Compare(a, b, StringComparison.CurrentCultureIgnoreCase)
        End If
        ' Any order other than Descending, None included, sorts ascending.
        If SortOrder = SortOrder.Descending Then result = -result
        Return result
    End Function

    Private Function CellText(ByVal item As ListViewItem) As String
        ' A row with too few subitems counts as an empty cell, so it comes first when ascending.
        If item.SubItems.Count > ColumnNumber Then Return item.SubItems(ColumnNumber).Text
        Return ""
    End Function
End Class
