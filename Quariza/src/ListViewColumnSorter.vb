' Orders ListViewItems for a ListView sort by the text in one column. Items with a String Tag are
' placed after items whose Tag is some other type, whatever the direction. Otherwise the column
' text is compared as a number, then as a date, then as case-insensitive text, and Descending
' reverses the result. The column and direction are read on every call, so changes apply to the
' next sort.
Imports System.Windows.Forms
Public Class ListViewColumnSorter
    Implements IComparer

    Private ColumnToSort As Integer
    Private OrderOfSort As SortOrder
    Private ObjectCompare As CaseInsensitiveComparer


    Public Sub New()
        ColumnToSort = 0
        OrderOfSort = SortOrder.None
        ObjectCompare = New CaseInsensitiveComparer
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

        Dim compareResult As Integer
        Dim x_sCount As Integer = 0
        Dim y_sCount As Integer = 0
        ' A local copy, so the column-0 fallback below leaves the configured column untouched.
        Dim ColumnToSort As Integer = Me.ColumnToSort
        Try
            Dim listviewX As ListViewItem = CType(x, ListViewItem)
            Dim listviewY As ListViewItem = CType(y, ListViewItem)
            ' When either Tag is Nothing this branch does nothing and the items are compared by
            ' column text.
            If (listviewX.Tag Is Nothing Or listviewY.Tag Is Nothing) Then 'HeaderText 일경우 위로
            Else
                If (listviewX.Tag.GetType.ToString = "System.String" And listviewY.Tag.GetType.ToString = "System.String") Then
                Else
                    If (listviewX.Tag.GetType.ToString = "System.String") Then
                        ' Returned before the direction is applied, so String-tagged items stay
                        ' last in both orders.
                        Return 1
                    ElseIf (listviewY.Tag.GetType.ToString = "System.String") Then
                        Return -1
                    End If
                End If
            End If
            x_sCount = listviewX.SubItems.Count
            y_sCount = listviewY.SubItems.Count
            ' This falls back to column 0 for this comparison only. If only one item lacks
            ' the column, the indexer throws and the error is rethrown below.
            If ColumnToSort > x_sCount - 1 And ColumnToSort > y_sCount - 1 Then
                ColumnToSort = 0
            End If

            ' Commas and percent signs are stripped first: "1,200" and "950" compare as 1200 and
            ' 950, putting "950" first where text order would put "1,200" first; "12%" and "9%"
            ' compare as 12 and 9.
            If IsNumeric(listviewX.SubItems(ColumnToSort).Text.Replace(",", "").Replace("%", "")) And _
                IsNumeric(listviewY.SubItems(ColumnToSort).Text.Replace(",", "").Replace("%", "")) Then
                compareResult = CDbl(listviewX.SubItems(ColumnToSort).Text.Replace(",", "").Replace("%", "")).CompareTo(CDbl(listviewY.SubItems(ColumnToSort).Text.Replace(",", "").Replace("%", "")))
            ElseIf IsDate(listviewX.SubItems(ColumnToSort).Text) And IsDate(listviewY.SubItems(ColumnToSort).Text) Then
                compareResult = CDate(listviewX.SubItems(ColumnToSort).Text).CompareTo(CDate(listviewY.SubItems(ColumnToSort).Text))
            Else
                compareResult = ObjectCompare.Compare(listviewX.SubItems(ColumnToSort).Text, listviewY.SubItems(ColumnToSort).Text)
            End If

            If OrderOfSort = SortOrder.Ascending Then
                Return compareResult
            ElseIf OrderOfSort = SortOrder.Descending Then
                Return (-compareResult)
            Else
                ' SortOrder.None keeps the ascending result.
                Return compareResult
            End If
        Catch eError As Exception
            ' Any failure, including an argument that is not a ListViewItem, is rethrown wrapped
            ' with this prefix.
            Throw New Exception("DF_LIST:fnCompare" & eError.Message & ControlChars.NewLine, eError)
        Finally

        End Try
    End Function

    Public Property fnSortColumn() As Integer
        Get
            Return ColumnToSort
        End Get
        Set(ByVal value As Integer)
            ColumnToSort = value
        End Set
    End Property

    Public Property fnOrder() As SortOrder
        Get
            Return OrderOfSort
        End Get
        Set(ByVal value As SortOrder)
            OrderOfSort = value
        End Set
    End Property
End Class
