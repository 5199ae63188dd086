' Adds a row of search boxes above a list view, one per column, docked left in pnlContainer and
' sized to the column's width. The boxes are built once on Load into txtKeyword in column order,
' and the load flag keeps the resize and reorder handlers away from the array until then.
' Reordering renumbers each box's display index and restacks the boxes so their left-to-right
' order follows the columns.
Option Explicit On

Public Class clSearchListView
    Dim txtKeyword(99) As clSearchBox '검색배열
    ''' <summary>
    ''' Holds the last used array index, not the count, so it stays 0 before Load and becomes -1
    ''' when the list view has no columns.
    ''' </summary>
    Dim intColumnCount As Integer = 0
    Dim blnFormLoadCompleteTF As Boolean = False

#Region "그리기"
    Private Sub clSearchListView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbSearchControlInit()

        blnFormLoadCompleteTF = True
    End Sub
    Private Sub sbSearchControlInit()
        Try
            Dim intCount As Integer = 0


            ' Slot i belongs to column index i, because the boxes are created in Columns order.
            For Each col As ColumnHeader In lvList.Columns        '동적배열 생성
                txtKeyword(intCount) = New clSearchBox
                txtKeyword(intCount).Name = "txtKeyword" & intCount
                txtKeyword(intCount).Size = New System.Drawing.Size(col.Width, 21)
                txtKeyword(intCount).Dock = DockStyle.Left
                txtKeyword(intCount).Text = (intCount + 1).ToString
                txtKeyword(intCount).fnSetDisplyIndex = intCount
                intCount += 1
            Next
            intColumnCount = intCount - 1


            '동적배열 그리기
            For i As Integer = intColumnCount To 0 Step -1
                pnlContainer.Controls.Add(txtKeyword(i))
                txtKeyword(i).SendToBack()
            Next
        Catch ex As Exception

        End Try
    End Sub
    Private Sub lvList_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangedEventArgs) Handles lvList.ColumnWidthChanged
        'VB에서 멀티 리스트에서 위 Column 변경시점에 load 가 안나면서 Error 가 난다. load시점없이 위의 것 실행시 무조건 Error 
        If MyBase.DesignMode Then Exit Sub

        If blnFormLoadCompleteTF Then
            ' ColumnIndex is the column's creation index, which is also its array slot, whatever
            ' its current display position.
            txtKeyword(e.ColumnIndex).Size = New System.Drawing.Size(lvList.Columns(e.ColumnIndex).Width, 21)
        End If
    End Sub

    ''' <summary>
    ''' 컬럼의 위치가 변경될때 마다 재조정
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lvList_ColumnReordered(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnReorderedEventArgs) Handles lvList.ColumnReordered
        If blnFormLoadCompleteTF Then
            ' Moving display position 1 to 3 gives that box 3 and shifts the boxes at 2 and 3 down
            ' to 1 and 2, while moving 3 to 1 gives it 1 and shifts 1 and 2 up to 2 and 3.
            Dim intOldIndex As Integer = e.OldDisplayIndex
            Dim intNewIndex As Integer = e.NewDisplayIndex

            '바뀐 위치의 값변환
            If intOldIndex < intNewIndex Then
                '앞에서 뒤로이동
                For intCount1 As Integer = 0 To intColumnCount
                    If txtKeyword(intCount1).fnSetDisplyIndex = intOldIndex Then
                        txtKeyword(intCount1).fnSetDisplyIndex = intNewIndex
                    ElseIf (txtKeyword(intCount1).fnSetDisplyIndex > intOldIndex) And (txtKeyword(intCount1).fnSetDisplyIndex <= intNewIndex) Then
                        txtKeyword(intCount1).fnSetDisplyIndex -= 1
                    End If
                Next
            Else
                '뒤에서 앞으로로이동
                For intCount1 As Integer = intColumnCount To 0 Step -1
                    If txtKeyword(intCount1).fnSetDisplyIndex = intOldIndex Then
                        txtKeyword(intCount1).fnSetDisplyIndex = intNewIndex
                    ElseIf (txtKeyword(intCount1).fnSetDisplyIndex < intOldIndex) And (txtKeyword(intCount1).fnSetDisplyIndex >= intNewIndex) Then

                        txtKeyword(intCount1).fnSetDisplyIndex += 1
                    End If
                Next
            End If

            '컨트로을 다시 위치 시킴
            For intCount1 As Integer = 0 To intColumnCount
                For intCount2 As Integer = 0 To intColumnCount
                    If intCount1 = txtKeyword(intCount2).fnSetDisplyIndex Then
                        txtKeyword(intCount2).BringToFront()
                    End If
                Next
            Next
        End If
    End Sub
#End Region

    Public ReadOnly Property Columns() As System.Windows.Forms.ListView.ColumnHeaderCollection
        Get
            Return Me.lvList.Columns
        End Get
    End Property

    Private Sub lvList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvList.SelectedIndexChanged

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Skips when there are no columns (index -1), and otherwise scrolls to the last-created
        ' column's box.
        If intColumnCount >= 0 Then
            pnlContainer.ScrollControlIntoView(txtKeyword(intColumnCount))
        End If
    End Sub
End Class
