' Implements the manual sorting of items by columns.
Public Class ListViewComparer
    Implements IComparer


    Private Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Zero-based index into SubItems, where 0 is the item's own text.
    ''' </summary>
    Private m_ColumnNumber As Integer
    Private m_SortOrder As SortOrder


    Public Sub New(ByVal column_number As Integer, ByVal _
     sort_order As SortOrder)
        m_ColumnNumber = column_number
        m_SortOrder = sort_order
    End Sub
    ''' <summary>
    ''' Descending order is produced by swapping the arguments rather than by negating the result.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As _
     Object) As Integer Implements IComparer.Compare

        '' Convert to ListViewItems.
        Dim item_x As ListViewItem = DirectCast(x, ListViewItem)
        Dim item_y As ListViewItem = DirectCast(y, ListViewItem)

        '' Get the sub - item values.
        Dim string_x As String
        ' A row with fewer subitems reads the column as empty text, so it sorts first in ascending
        ' order.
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

        '' Compare them.
        If m_SortOrder = SortOrder.Ascending Then
            ' Only when both values parse as dates under the current culture are they compared by
            ' date; otherwise culture-aware text comparison applies, so "10" sorts before "9", and
            ' a date next to plain text compares as text.
            If IsDate(string_x) And IsDate(string_y) Then
                Return Date.Compare(CType(string_x, Date), _
                   CType(string_y, Date))
            Else
                Return String.Compare(string_x, string_y)
            End If
        Else
            If IsDate(string_x) And IsDate(string_y) Then
                Return Date.Compare(CType(string_y, Date), _
                   CType(string_x, Date))
            Else
                Return String.Compare(string_y, string_x)
            End If
        End If
    End Function
End Class
