' Button handlers for the estimate registration form that act on the dgvGoods grid. Deleting goods
' is a two-pass check-then-delete over ticked rows, and the user is told to save before the change
' takes effect. The Excel import buttons open modal dialogs in sequence and refresh via
' fnUpdateInfo_OrderExcel only when every dialog returns OK. Excel export and printing send the
' grid to helpers and record a working-log entry.
Imports System.Windows.Forms.DataFormats
Imports Quariza
Imports LandeTra
Imports Quariza.DF


Partial Public Class frmEstimateReg2
    Inherits frm1MdiChildParentNew

#Region "여기서 부터 초기화"
#End Region

    ''' <summary>
    ''' 상품 선택 삭제
    ''' </summary>
    Private Sub btnParentDelete_Click(sender As Object, e As EventArgs) Handles btnParentDelete.Click
        ' Disabled while the handler runs; every exit path, including the ones after a caught
        ' exception, turns it back on.
        btnParentDelete.Enabled = False
        Dim MyFlag As Boolean = False
        ' The first pass only looks for at least one visible, ticked row that has a GoodsIdx
        ' value, and stops at the first match.
        For Each MyRow As DataGridViewRow In dgvGoods.Rows
            If Not MyRow.Cells(GoodsIdx.Index).Value Is Nothing Then
                If MyRow.Visible Then
                    'FlagIdx가 있는 행인 경우....
                    If MyRow.Cells(SelectTF.Index).Value = True Then
                        MyFlag = True
                        Exit For
                    End If
                End If
            End If
        Next

        ' With nothing ticked, the user is warned and no confirmation is asked.
        If MyFlag = False Then
            fnMessageBox(MessageType.Warning, "삭제할 상품을 확인하세요. 선택된 상품이 없습니다.")
            btnParentDelete.Enabled = True
            Return
        End If

        If Not fnMessageBox(MessageType.Question, "삭제 하시겠습니까?" & vbNewLine & "수주된 상품은 대기로 돌아 갑니다.") Then
            btnParentDelete.Enabled = True
            Return
        End If
        ' MyTotalCount counts the ticked rows, while MyDeleteCount counts only those for which
        ' fnRowDelete returned True, so the two can differ in the summary.
        Dim MyTotalCount As Integer = 0
        Dim MyDeleteCount As Integer = 0
        Try

            'DgvRosterList_Delete 을 클릭 순서에 따라 -1 을 할 경우 클릭된 순서대로 수정 되지 않기 때문에 
            For MyRow As Integer = dgvGoods.Rows.Count - 1 To 0 Step -1
                ' The loop runs from the last row to the first, so if fnRowDelete removes a row,
                ' the indexes of rows not yet visited stay valid.
                With dgvGoods.Rows(MyRow)
                    If Not .Cells(GoodsIdx.Index).Value Is Nothing Then
                        If .Visible Then
                            'FlagIdx가 있는 행인 경우....
                            If .Cells(SelectTF.Index).Value = True Then
                                MyTotalCount += 1
                                If fnRowDelete(MyRow, False) Then
                                    MyDeleteCount += 1
                                End If
                            End If
                        End If
                    End If
                End With
            Next
            fnMessageBox(MessageType.Information, fnFormatComma(MyTotalCount, 2, False, False) & "건 중 " & fnFormatComma(MyDeleteCount, 2, False, False) & "건이 삭제 되었습니다." & vbNewLine & "저장하면 실제로 반영됩니다.")
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
        btnParentDelete.Enabled = True
    End Sub

    ''' <summary>
    ''' 엑셀
    ''' </summary>
    Private Sub btnParentExcel_Click(sender As Object, e As EventArgs) Handles btnParentExcel.Click
        Try

            fnExcelOutput(dgvGoods, Me.Text)
            fnAddWorking(Me.Text, WorkingLogDiv.Run, "리스트 엑셀출력-오른쪽")
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Two dialogs are chained here: the chosen order-Excel entry's date and Excel identifiers feed
    ''' frmEstimateRegByExcel, and a cancel at either step returns without updating.
    ''' </summary>
    Private Sub btnOrderExcelOpen_Click(sender As Object, e As EventArgs) Handles btnOrderExcelOpen.Click
        Try
            Dim MyfrmOrderExcelList As New frmOrderExcelList
            If MyfrmOrderExcelList.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

            Dim MyFrmEstimate As New frmEstimateRegByExcel(MyfrmOrderExcelList.fnGetDateIdx, MyfrmOrderExcelList.fnGetOrderExcelIdx)
            If MyFrmEstimate.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

            fnUpdateInfo_OrderExcel(MyfrmOrderExcelList.fnGetDateIdx, MyfrmOrderExcelList.fnGetOrderExcelIdx)

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    ''' <summary>
    ''' 엑셀 넣기
    ''' </summary>
    Private Sub btnExcelInsert_Click(sender As Object, e As EventArgs) Handles btnExcelInsert.Click
        Try
            ' Unlike the order-list path, the identifiers passed to fnUpdateInfo_OrderExcel are
            ' read back from this dialog after it closes with OK.
            Dim MyFrmEstimate As New frmEstimateRegByExcel("")
            If MyFrmEstimate.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            fnUpdateInfo_OrderExcel(MyFrmEstimate.fnGetDateIdx, MyFrmEstimate.fnGetOrderExcelIdx)
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    ''' <summary>
    ''' 상품 리스트를 출력합니다.
    ''' </summary>
    Private Sub btnParentPrint_Click(sender As Object, e As EventArgs) Handles btnParentPrint.Click
        Try

            Const btnWidth As Single = 6
            Const LeftWidth As Single = 7
            ' The subtitle shows the search period from dtpSearchDoDate, and the footer shows the
            ' current print date.
            Dim MyDataGridPrint2 As New DF_DATAGRID_PRINT2(Me.Text, dgvGoods, Me.Text,
                                                           dtpSearchDoDate.fnGetStartDate.ToString("검색기간 yyyy년 MM월 dd일 ~ ") &
                                                           dtpSearchDoDate.fnGetEndDate.ToString("yyyy년 MM월 dd일"),
                                                           "", "", "", True, VAR_COMPANY_TITLE, "", Now.ToString("출력일자 yyyy년 MM월 dd일"), btnWidth, LeftWidth, True, "", 1, 0, "-1", "", "")

            MyDataGridPrint2.fnPrintDocument(True)
            fnAddWorking(Me.Text, WorkingLogDiv.Run, "리스트 출력")
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        End Try
    End Sub

End Class
