' Sorts ListView items by one column's text, in the order given at construction. Compare reads
' both cells, then compares them as numbers if both are numeric, otherwise as dates if both parse
' as dates, otherwise as strings. Descending order swaps the operands.
Option Explicit On
Imports System.Windows.Forms
Imports System.Collections

Class ListViewComparer
    Implements IComparer

    Private m_ColumnNumber As Integer

    Private m_SortOrder As SortOrder
    Public Sub New(ByVal column_number As Integer, ByVal sort_order As SortOrder)
        m_ColumnNumber = column_number
        m_SortOrder = sort_order
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim item_x As ListViewItem = DirectCast(x, ListViewItem)
        Dim item_y As ListViewItem = DirectCast(y, ListViewItem)

        Dim string_x As String
        ' An item with too few subitems counts as empty text; for example, column 3 on an item
        ' with two subitems gives "".
        If item_x.SubItems.Count <= m_ColumnNumber Then
            string_x = ""
        Else
            string_x = item_x.SubItems(m_ColumnNumber).Text
        End If

        Dim string_y As String
        If item_y.SubItems.Count <= m_ColumnNumber Then
            string_y = ""
        Else
            string_y = item_y.SubItems(m_ColumnNumber).Text
        End If

        If m_SortOrder = SortOrder.Ascending Then

            If (IsNumeric(string_x) And IsNumeric(string_y)) Then
                ' Numeric comparison puts "9" before "10", whereas a string comparison would put
                ' "10" first.
                Return CDbl(string_x).CompareTo(CDbl(string_y))
            ElseIf IsDate(string_x) And IsDate(string_y) Then
                Return DateTime.Parse(string_x).CompareTo(DateTime.Parse(string_y))
            Else
                Return String.Compare(string_x, string_y)
            End If
        Else
            ' Any order other than Ascending, including None, sorts descending.
            If (IsNumeric(string_x) And IsNumeric(string_y)) Then
                Return CDbl(string_y).CompareTo(CDbl(string_x))
            ElseIf IsDate(string_x) And IsDate(string_y) Then
                Return DateTime.Parse(string_y).CompareTo(DateTime.Parse(string_x))
            Else
                Return String.Compare(string_y, string_x)
            End If
        End If

    End Function
End Class
