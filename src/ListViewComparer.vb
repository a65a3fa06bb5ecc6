' Orders ListView rows by the text in one column, so it can serve as a ListView item sorter. Each
' comparison reads that column's text from both items. If both values are numbers they are
' compared as numbers; if both are dates they are compared as dates; otherwise they are compared
' as strings. The column and the direction are fixed when the object is constructed.
Imports System.Windows.Forms


Public Class ListViewComparer
    Implements IComparer

    ''' <summary>
    ''' Zero-based index into SubItems, where index 0 is the item's own text.
    ''' </summary>
    Private m_ColumnNumber As Integer
    ''' <summary>
    ''' Any value other than Ascending, None included, takes the descending branch.
    ''' </summary>
    Private m_SortOrder As SortOrder

    ' Class constructor.  Initialize based on the parameters.
    Public Sub New( _
        ByVal column_number As Integer, _
        ByVal sort_order As SortOrder)

        m_ColumnNumber = column_number
        m_SortOrder = sort_order
    End Sub

    ' Compare the items in the appropriate column
    ' for objects x and y.
    Public Function Compare(ByVal x As Object,
            ByVal y As Object) As Integer Implements _
            System.Collections.IComparer.Compare
        Dim item_x As ListViewItem = DirectCast(x, _
            ListViewItem)
        Dim item_y As ListViewItem = DirectCast(y, _
            ListViewItem)

        ' Get the sub-item values.
        Dim string_x As String
        ' A missing sub-item becomes an empty string, which fails both the numeric and date tests,
        ' so the pair is compared as strings.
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

        ' Compare them.
        Dim result As Integer
        If m_SortOrder = SortOrder.Ascending Then
            ' Both values must pass the same test: "10" and "9" compare as numbers (10 > 9), but
            ' "10" and "abc" compare as strings.
            If IsNumeric(string_x) And IsNumeric(string_y) Then
                result = CDbl(string_x).CompareTo(CDbl(string_y))
            ElseIf IsDate(string_x) And IsDate(string_y) Then
                result = DateTime.Parse(string_x).CompareTo(
                    DateTime.Parse(string_y))
            Else
                result = String.Compare(string_x, string_y)
            End If
        Else
            ' Swapping the operands reverses each comparison.
            If IsNumeric(string_x) And IsNumeric(string_y) Then
                result = CDbl(string_y).CompareTo(CDbl(string_x))
            ElseIf IsDate(string_x) And IsDate(string_y) Then
                result = DateTime.Parse(string_y).CompareTo(
                    DateTime.Parse(string_x))
            Else
                result = String.Compare(string_y, string_x)
            End If
        End If

        Return result
    End Function
End Class
