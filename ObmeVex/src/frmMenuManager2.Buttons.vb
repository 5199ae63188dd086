' Button and key handlers for the menu-management form: saving an order, deleting checked grid
' rows through stored procedures, printing or exporting the grid, opening an import dialog and a
' shortcut to the init button. Save and delete both refresh or trim the left grid dgvList
' afterwards, and each successful action is written to the work log through fnAddWorking with the
' form title as its source.
Imports LandeTra.FUNC_PROC
Imports System.Data.SqlClient
Imports Quariza
Imports Quariza.DF
Imports Quariza.DF_DATAGRID_PRINT2
Imports LandeTra.FUNC_REPORT

Partial Public Class frmMenuManager2
    Inherits frm1MdiChildParentNew

    Private Sub btnSendOrder_Click(sender As Object, e As EventArgs) Handles btnSendOrder.Click
        Dim cntr As Quariza.PriviNixButtonTop = btnSendOrder
        ' The button stays disabled during validation and saving so a second click cannot start a
        ' parallel save; it is re-enabled on the validation-failure exit and after saving.
        cntr.Enabled = False

        ' Nothing is saved when validation fails.
        If fnDataVelidateSaveOrder() = False Then
            cntr.Enabled = True
            Return

        End If

        Dim blnInsert As Boolean = True
        Dim strWorkingDiv = "입고생성"

        If fnSaveOrder() = True Then
            If blnInsert = True Then
                Quariza.DF.fnShowMsg(DF.MessageList.INSERT_OK)
                fnAddWorking(Me.Text, WorkingLogDiv.Insert, strWorkingDiv)
            Else
                Quariza.DF.fnShowMsg(DF.MessageList.UPDATE_OK)
                fnAddWorking(Me.Text, WorkingLogDiv.Update, strWorkingDiv)
            End If
            ' Reloads the left list only after a successful save, so the grid shows the stored
            ' rows.
            Me.fnUpdateListLeft()
        End If

        cntr.Enabled = True
        cntr = Nothing
    End Sub

    Private Sub btnParentDelete_Click(sender As Object, e As EventArgs) Handles btnParentDelete.Click
        '삭제
        If dgvList.CurrentCell Is Nothing = True Then
            mdCommonFunction.fnMessageBox(MessageType.MsgEtcExclamation, "메뉴명을 선택하세요.")
            Exit Sub
        End If

        If mdCommonFunction.fnMessageBox(MessageType.MsgQuestionDelete, "") = False Then Exit Sub

        Dim drResult As DataRow
        Dim iDelCnt As Integer = 0
        Dim iDelCnt_menuno As String = ""

        ' Clearing the current cell first ends any cell edit before rows are removed and keeps the
        ' grid from holding a current cell in a row about to be deleted.
        dgvList.CurrentCell = Nothing

        Try
            ' The loop runs backwards so RemoveAt(i) only shifts rows already visited; with rows 0
            ' to 4, removing row 3 moves row 4 to index 3, which the loop has already passed.
            For i As Integer = dgvList.Rows.Count - 1 To 0 Step -1
                With dgvList.Rows(i)
                    ' The new-row placeholder and rows hidden from view are never deleted, even if
                    ' checked.
                    If .IsNewRow = True OrElse .Visible = False Then Continue For

                    If .Cells(SelectTF.Index).Value = True Then
                        ' A row with a recipe detail key removes only that recipe detail.
                        ' Otherwise a detail key removes the menu detail. A row with neither key
                        ' is removed from the grid without any database call.
                        If .Cells(RecipeDetailIdx.Index).Value > 0 Then
                            drResult = fnGetExecProcDataRow(Text, "USP_Do_Menu_DetailRecipe_DELETE",
                                                      New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY),
                                                      New SqlParameter("@DateIdx", .Cells(DateIdx.Index).Value),
                                                      New SqlParameter("@MenuIdx", .Cells(MenuIdx.Index).Value),
                                                      New SqlParameter("@DetailIdx", .Cells(DetailIdx.Index).Value),
                                                      New SqlParameter("@RecipeDetailIdx", .Cells(RecipeDetailIdx.Index).Value))

                            ' The grid row is removed only when the procedure returns an Idx above
                            ' zero, so rows the database refused stay visible.
                            If drResult("Idx") > 0 Then
                                iDelCnt += 1

                                dgvList.Rows.RemoveAt(i)
                            End If
                        ElseIf .Cells(DetailIdx.Index).Value > 0 Then
                            drResult = fnGetExecProcDataRow(Text, "USP_Do_Menu_Detail_DELETE",
                                                      New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY),
                                                      New SqlParameter("@DateIdx", .Cells(DateIdx.Index).Value),
                                                      New SqlParameter("@MenuIdx", .Cells(MenuIdx.Index).Value),
                                                      New SqlParameter("@DetailIdx", .Cells(DetailIdx.Index).Value))

                            If drResult("Idx") > 0 Then
                                iDelCnt += 1

                                dgvList.Rows.RemoveAt(i)
                            End If
                        Else
                            dgvList.Rows.RemoveAt(i)
                        End If
                    End If
                End With
            Next

            ' iDelCnt counts only database deletions, so removing just unsaved rows still shows
            ' the warning instead of the delete confirmation.
            If iDelCnt = 0 Then
                mdCommonFunction.fnMessageBox(MessageType.MsgEtcExclamation, "발주된 메뉴는 삭제할 수 없습니다.")
            Else
                fnAddWorking(Me.Text, WorkingLogDiv.Delete, "삭제:" & iDelCnt)

                fnShowMsg(DF.MessageList.DELETE_OK)
            End If
        Catch ex As Exception
            'Error 리포트 생성
            fnErrorReport(Text, ex)
        Finally

        End Try
    End Sub

    Private Sub btnClose2_Click(sender As Object, e As EventArgs) Handles btnParentClose.Click
        Me.Close()
    End Sub

    Private Sub btnParentPrint_Click(sender As Object, e As EventArgs) Handles btnParentPrint.Click
        Try
            ' The print header carries the start and end dates of the search date picker, and the
            ' footer carries the current date.
            Dim objPrint = New Quariza.DF_DATAGRID_PRINT2(Text, dgvList, Text,
                                                          dtpSearchDoDate.fnGetStartDate.ToString("기준일 : yyyy년M월d일~") & dtpSearchDoDate.fnGetEndDate.ToString("yyyy년M월d일"),
                                                          "", "", "", True, "", "", "출력일:" & Now.ToString("yyyy년 MM월 dd일"),
                                                          6, 7, True, "", 1, 0,
                                                          "-1", "", ""
                                                          )
            objPrint.fnPrintDocument(True)

            FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Run, "리스트 출력")

        Catch ex As Exception
            'Error 리포트 생성
            fnErrorReport(Text, ex)
        End Try
    End Sub

    Private Sub btnParentExcel_Click(sender As Object, e As EventArgs) Handles btnParentExcel.Click
        ' Exports the grid as displayed and logs it under the Print work-log category.
        Quariza.DF.fnExcelOutput(dgvList, Me.Text)
        FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Print, "엑셀출력")
    End Sub

    Private Sub btnBidDetailReg_Click(sender As Object, e As EventArgs) Handles btnBidDetailReg.Click
        Dim fc As New frmMenuManagerRegExcel

        ' The list is refreshed only if the import dialog returns OK and the user confirms the
        ' follow-up question.
        If fc.ShowDialog() = DialogResult.OK Then
            If mdCommonFunction.fnMessageBox(MessageType.MsgEtcQuestion, "조회 하시겠습니까?") = True Then
                fnUpdateListLeft()
            End If
        End If

    End Sub

    Private Sub dgvList_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvList.KeyDown
        If e.Control = True AndAlso (e.KeyCode = Keys.I OrElse e.KeyCode = Keys.Return) Then btnParentInit.PerformClick()
    End Sub

End Class
