' Orders ListView rows for a column sort by first grouping them on text colour and then comparing
' the chosen column's text. Green rows come first, then rows of any other colour, then red rows,
' whatever the sort direction. Within a group, two numeric texts compare by value, a numeric text
' against a non-numeric one uses the leading number that Val finds, and any other pair compares as
' strings. The direction is applied only to this column comparison.
Option Explicit On
Option Strict On

''' <summary>
''' implements sort without having multiple sort columns
''' </summary>
Friend Class ListViewItemComparer
    Implements IComparer

    ' used to specify the column to sort
    Private ColumnToSort As Integer
    ''' <summary>
    ''' These are scratch values that each Compare call overwrites, not state kept between
    ''' comparisons.
    ''' </summary>
    Private iVal1 As Double, iVal2 As Double
    Private c1 As Color, c2 As Color
    Private compVal As Integer
    Private boolAllNumbersButFirst As Boolean

    ' used to specify the sort direction
    Public SortDirection As SortOrder

    ''' <summary>
    ''' SortDirection keeps the enum default of SortOrder.None here, so Compare takes its reversed
    ''' branches until the caller sets the direction.
    ''' </summary>
    Public Sub New()
        ' Initialize the column to '0'.
        ColumnToSort = 0
    End Sub 'New

    Public Sub New(ByVal column As Integer, ByVal order As SortOrder)
        ColumnToSort = column
        SortDirection = order
    End Sub

    ''' <summary>
    ''' method to implement IComparer.compare
    ''' </summary>
    ''' <param name="x">first item to compare</param>
    ''' <param name="y">second item to compare</param>
    ''' <returns>an integer indicating the result</returns>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Try
            c1 = CType(x, ListViewItem).ForeColor
            c2 = CType(y, ListViewItem).ForeColor
            ' Both the red and the green rules return fixed values that SortDirection does not
            ' flip. Two rows of the same colour fall through to the column comparison.
            If c1 = Color.Red And c2 <> Color.Red Then Return 1
            If c1 <> Color.Red And c2 = Color.Red Then Return -1
            If c1 = Color.Green And c2 <> Color.Green And c2 <> Color.Red Then Return -1
            If (c1 <> Color.Red And c1 <> Color.Green) And (c2 = Color.Red Or c2 = Color.Green) Then Return 1
            ' When both texts are numeric, they compare by value, so "9" sorts before "10", unlike
            ' an ordinal string compare.
            If IsNumeric(CType(x, ListViewItem).SubItems(ColumnToSort).Text) And IsNumeric(CType(y, ListViewItem).SubItems(ColumnToSort).Text) Then
                iVal1 = CType(CType(x, ListViewItem).SubItems(ColumnToSort).Text, Double)
                iVal2 = CType(CType(y, ListViewItem).SubItems(ColumnToSort).Text, Double)
                If iVal1 < iVal2 Then
                    compVal = -1
                ElseIf iVal1 = iVal2 Then
                    compVal = 0
                Else
                    compVal = 1
                End If
                If SortDirection = Windows.Forms.SortOrder.Ascending Then
                    Return compVal
                Else
                    Return -compVal
                End If
            ElseIf IsNumeric(CType(x, ListViewItem).SubItems(ColumnToSort).Text) And Not IsNumeric(CType(y, ListViewItem).SubItems(ColumnToSort).Text) Then
                ' Val reads only the leading number of the other text. A value of 0 or one at
                ' least as large puts x first, so x "5" against "abc" gives -1. For x "12" against
                ' "10 kB", 12 > 10 gives 1.
                iVal1 = CType(CType(x, ListViewItem).SubItems(ColumnToSort).Text, Double)
                iVal2 = Val(CType(y, ListViewItem).SubItems(ColumnToSort).Text)
                If iVal1 <= iVal2 Or iVal2 = 0 Then
                    compVal = -1
                Else
                    compVal = 1
                End If
                If SortDirection = Windows.Forms.SortOrder.Ascending Then
                    Return compVal
                Else
                    Return -compVal
                End If
            ElseIf Not IsNumeric(CType(x, ListViewItem).SubItems(ColumnToSort).Text) And IsNumeric(CType(y, ListViewItem).SubItems(ColumnToSort).Text) Then
                ' This mirrors the case above, but ties also give 1. For x "3 MB" against "3", Val
                ' gives 3, so x sorts after.
                iVal1 = Val(CType(x, ListViewItem).SubItems(ColumnToSort).Text)
                iVal2 = CType(CType(y, ListViewItem).SubItems(ColumnToSort).Text, Double)
                If iVal1 > iVal2 Or iVal1 = 0 Then
                    compVal = 1
                ElseIf iVal1 = iVal2 Then
                    compVal = 1
                Else
                    compVal = -1
                End If
                If SortDirection = Windows.Forms.SortOrder.Ascending Then
                    Return compVal
                Else
                    Return -compVal
                End If
            Else
                ' Descending order swaps the arguments rather than negating the result.
                ' String.Compare here is culture-sensitive and case-sensitive.
                If SortDirection = Windows.Forms.SortOrder.Ascending Then
                    Return String.Compare(CType(x, ListViewItem).SubItems(ColumnToSort).Text, CType(y, ListViewItem).SubItems(ColumnToSort).Text)
                Else
                    Return String.Compare(CType(y, ListViewItem).SubItems(ColumnToSort).Text, CType(x, ListViewItem).SubItems(ColumnToSort).Text)
                End If
            End If
        Catch ex As Exception
            ' Any exception, such as a column index past the row's SubItems, ends the comparison
            ' as x before y.
            Return -1
        End Try
    End Function 'Compare

End Class 'ListViewItemComparer
