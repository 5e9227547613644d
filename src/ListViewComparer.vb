' Orders ListViewItem rows for a ListView sort by the text of one subitem column, in the SortOrder
' fixed at construction. Compare reads both column texts, treating a missing subitem as an empty
' string. Column 2 is compared as a number through ENumber, and every other column with
' String.Compare. Descending order swaps the operands, so a new comparer is needed for each column
' or direction.
Option Strict On

Imports System
Imports System.Windows.Forms
Imports System.Collections
Imports Microsoft.VisualBasic

Class ListViewComparer
    Implements IComparer
    Private m_ColumnNumber As Integer
    Private m_SortOrder As SortOrder

    Public Sub New(ByVal column_number As Integer, ByVal sort_order As SortOrder)
        m_ColumnNumber = column_number
        m_SortOrder = sort_order
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
     Implements IComparer.Compare
        Dim item_x As ListViewItem = CType(x, ListViewItem)
        Dim item_y As ListViewItem = CType(y, ListViewItem)

        Dim string_x As String
        ' A row whose subitem count is less than or equal to the column index has no cell there,
        ' so it sorts as empty text. For example, a row with 2 subitems sorted on column 2 has no
        ' cell.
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
            ' Here a larger number returns 1 and so comes after. Equal numbers return 0 with no
            ' text tie-break.
            If m_ColumnNumber = 2 Then
                If ENumber(string_x) = ENumber(string_y) Then
                    Return 0
                ElseIf ENumber(string_x) > ENumber(string_y) Then
                    Return 1
                ElseIf ENumber(string_x) < ENumber(string_y) Then
                    Return (-1)
                End If
            End If
            ' Only columns other than 2 reach this line, because for column 2 one of the three
            ' numeric branches always returns first.
            Return String.Compare(string_x, string_y)
        Else
            ' This mirrors the ascending branch with x and y swapped. For example, x = "10" and y
            ' = "9" returns -1, which puts 10 before 9.
            If m_ColumnNumber = 2 Then
                If ENumber(string_x) = ENumber(string_y) Then
                    Return 0
                ElseIf ENumber(string_y) > ENumber(string_x) Then
                    Return 1
                ElseIf ENumber(string_y) < ENumber(string_x) Then
                    Return (-1)
                End If
            End If
            Return String.Compare(string_y, string_x)
        End If
    End Function

    ''' <summary>
    ''' Keeps only the digits 0-9: "1,024 B" gives 1024, "-5" gives 5, and text with no digits gives
    ''' 0. A value above Long.MaxValue makes CLng throw.
    ''' </summary>
    Private Function ENumber(ByVal intext As String) As Long
        Dim ValidChars As String
        Dim NewString As String
        ValidChars = "0123456789"
        NewString = ""
        For i As Integer = 0 To intext.Length - 1
            NewString += CStr(IIf(ValidChars.IndexOf(intext.Substring(i, 1)) > -1, intext.Substring(i, 1), ""))
        Next
        If NewString = "" Then Return 0
        Return CLng(NewString)
    End Function
End Class
