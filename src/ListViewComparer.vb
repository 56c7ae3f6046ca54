' Orders ListView rows by the text of one column, for use as a ListView's item sorter. Compare
' reads that column's text from both rows, treating a missing subitem as empty. It compares the
' two texts as currency when both start with "$", else as numbers, else as dates, else as plain
' strings. Descending order swaps the operands, and any exception goes to ErrorRoutine with the
' pair counted as equal.
Imports Microsoft.VisualBasic
Imports System.Collections
Imports System.Windows.Forms
Imports System.Reflection

Public Class ListViewComparer
    Implements IComparer
    Private m_ColumnNumber As Integer
    Private m_SortOrder As SortOrder
    Public Sub New(ByVal column_number As Integer, ByVal sort_order As SortOrder)
        m_ColumnNumber = column_number
        m_SortOrder = sort_order
    End Sub
    ''' <summary>
    ''' True only for non-empty text whose first character is "$"; the length test comes first so
    ''' Substring cannot throw on "".
    ''' </summary>
    Private Function IsCurrency(ByVal value As String) As Boolean
        Return (value.Length > 0) AndAlso (String.Compare(value.Substring(0, 1), "$") = 0)
    End Function
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        'return -1 ,0, +1 depending of item x is less than, equal to, greater than item y
        Dim item1 As ListViewItem = CType(x, ListViewItem)
        Dim item2 As ListViewItem = CType(y, ListViewItem)
        Dim decimal1 As Decimal
        Dim decimal2 As Decimal
        Dim result As Integer = 0
        Dim formatProvider As System.IFormatProvider = System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat
        Try
            ' A null x or y leaves result at 0, so the pair counts as equal.
            If (x IsNot Nothing And y IsNot Nothing) Then
                Dim string1 As String
                ' A row with too few subitems, e.g. 2 subitems while column 3 is sorted, compares
                ' as "", which falls through to the string comparison.
                If (item1.SubItems.Count <= m_ColumnNumber) Then
                    string1 = ""
                Else
                    string1 = item1.SubItems(m_ColumnNumber).Text
                End If
                Dim string2 As String
                If (item2.SubItems.Count <= m_ColumnNumber) Then
                    string2 = ""
                Else
                    string2 = item2.SubItems(m_ColumnNumber).Text
                End If
                If (m_SortOrder = SortOrder.Ascending) Then
                    If (IsCurrency(string1) And IsCurrency(string2)) Then
                        ' The TryParse results are ignored: a failed parse leaves the decimal at
                        ' 0, so unparsable "$" text sorts as zero.
                        Decimal.TryParse(string1, System.Globalization.NumberStyles.Currency, formatProvider, decimal1)
                        Decimal.TryParse(string2, System.Globalization.NumberStyles.Currency, formatProvider, decimal2)
                        result = Decimal.Compare(decimal1, decimal2)
                    ElseIf (IsNumeric(string1) And IsNumeric(string2)) Then
                        ' Example: "9" and "10" compare as 9 < 10 here, whereas the string
                        ' comparison would put "10" first.
                        result = CDbl(string1).CompareTo(CDbl(string2))
                    ElseIf (IsDate(string1) And IsDate(string2)) Then
                        result = DateTime.Parse(string1).CompareTo(DateTime.Parse(string2))
                    Else
                        result = String.Compare(string1, string2)
                    End If
                Else
                    If (IsCurrency(string1) And IsCurrency(string2)) Then
                        Decimal.TryParse(string1, System.Globalization.NumberStyles.Currency, formatProvider, decimal1)
                        Decimal.TryParse(string2, System.Globalization.NumberStyles.Currency, formatProvider, decimal2)
                        ' Mirrors the ascending tests with the operands swapped, which reverses
                        ' the sign.
                        result = Decimal.Compare(decimal2, decimal1)
                    ElseIf (IsNumeric(string1) And IsNumeric(string2)) Then
                        result = CDbl(string2).CompareTo(CDbl(string1))
                    ElseIf (IsDate(string1) And IsDate(string2)) Then
                        result = DateTime.Parse(string2).CompareTo(DateTime.Parse(string1))
                    Else
                        result = String.Compare(string2, string1)
                    End If
                End If
            End If
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod.Name, ex)
        Finally
            ' Assigning in Finally makes the function return result even after an exception was
            ' handled.
            Compare = result
        End Try
    End Function
End Class
