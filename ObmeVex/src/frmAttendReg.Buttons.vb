' Button handlers for an attendance register grid, each acting on the rows of dgvList and the date
' range from dtpSearchDoDate. Deleting, copying previous entries, weekly closing and saving call
' stored procedures with VAR_COMPANY_KEY, and most write a working-log entry through FUNC_REPORT
' after success. Search, save and the staff popups all end by calling fnUpdateListLeft to reload
' the list, and search first calls fnUpdateRate. Exceptions inside the handlers are passed to
' fnErrorReport rather than rethrown.
Imports System.Data.SqlClient
Imports Quariza
Imports Quariza.DF

Partial Public Class frmAttendReg
    Inherits frm1MdiChildParentNew


    ''' <summary>
    ''' Deletes every visible, ticked row that has a date, after one confirmation for the whole
    ''' batch.
    ''' </summary>
    Private Sub btnParentDelete_Click(sender As Object, e As EventArgs) Handles btnParentDelete.Click
        If Not fnMessageBox(MessageType.TYPE2, "") Then Exit Sub
        Dim dr As DataRow
        Dim irow As Integer = If(Me.dgvList.CurrentCell Is Nothing, -1, Me.dgvList.CurrentCell.RowIndex)
        Dim PhoneBookName As String = ""
        Try
            ' Walking from the last index down means RemoveAt(i) only shifts rows that were
            ' already visited, so no ticked row is skipped.
            For i = dgvList.Rows.Count - 1 To 0 Step -1   '뒷부분부터...
                Dim Row As DataGridViewRow = dgvList.Rows(i)
                If Row.Visible Then
                    If Row.Cells(SelectTF.Index).Value = True Then
                        If IsDate(Row.Cells(DoDate.Index).Value) Then
                            ' A positive AttendIdx marks a row stored in the database, so it needs
                            ' the delete procedure before it can leave the grid.
                            If Row.Cells(AttendIdx.Index).Value > 0 Then
                                dr = fnGetExecProcDataRow(Me.Text, "USP_PhoneBook_Attend_DELETE",
                                                          New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                          New SqlParameter("@PhoneBookIdx", Row.Cells(PhoneBookIdx.Index).Value),
                                                          New SqlParameter("@AttendTime", CDate(Row.Cells(DoDate.Index).Value))
                                                        )
                                ' The returned row reports success as a positive Idx; otherwise
                                ' its ErrorMessage column is shown and the row stays in the grid.
                                If dr("Idx") > 0 Then
                                    PhoneBookName = Row.Cells(PhoneBookIdx.Index).Value & "/" & Row.Cells(DoDate.Index).Value
                                    FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Delete, "삭제:" & PhoneBookName)
                                    fnShowMsg(MessageList.STD_MSG_120)
                                    ' The current cell is cleared before the row holding it is
                                    ' removed.
                                    Me.dgvList.CurrentCell = Nothing
                                    dgvList.Rows.RemoveAt(i)

                                Else
                                    fnMessageBox(MessageType.TYPE4, CStr(dr("ErrorMessage")))

                                End If
                            Else
                                '아직 저장안된 것
                                fnShowMsg(MessageList.STD_MSG_120)
                                Me.dgvList.CurrentCell = Nothing
                                dgvList.Rows.RemoveAt(i)

                            End If

                        End If
                    End If
                End If
                Row = Nothing

            Next i

        Catch ex As Exception
            ' An exception ends the loop early; rows deleted before it stay deleted, both in the
            ' database and in the grid.
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try

    End Sub


    ''' <summary>
    ''' Fills the grid from attendance rows returned for the search start date, matching them to
    ''' grid rows by PhoneBookIdx.
    ''' </summary>
    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        Dim blnCopyPriceEtc As Boolean = False

        ' Yes also copies PriceEtc, No copies everything except PriceEtc, and Cancel stops before
        ' any query is run.
        Select Case MsgBox("기타수당도 함께 불러 오시겠습니까?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
            Case MsgBoxResult.Yes
                blnCopyPriceEtc = True
            Case MsgBoxResult.No
                blnCopyPriceEtc = False
            Case MsgBoxResult.Cancel
                Exit Sub
        End Select

        Try
            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_PhoneBook_Attend_SELECT_FOR_PreDate",
                                              New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                              New SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
                                              New SqlParameter("@TargetDate", Me.dtpSearchDoDate.fnGetStartDate)
                                              )

            For Each Row As DataGridViewRow In Me.dgvList.Rows
                ' The filter string is built from the cell value. If several returned rows match
                ' one grid row, the last one's values are kept.
                For Each dr As DataRow In dtDataTable.Select("PhoneBookIdx=" & Row.Cells(PhoneBookIdx.Index).Value)
                    ' Start and end times are stored as 24-hour text, so 18:30 stays "18:30" and
                    ' not "6:30 PM".
                    Row.Cells(StartTime.Index).Value = CDate(dr("AttendTime")).ToString("HH:mm")
                    Row.Cells(EndTime.Index).Value = CDate(dr("AttendTimeEnd")).ToString("HH:mm")
                    Row.Cells(TimeBasic.Index).Value = dr("TimeBasic")
                    Row.Cells(TimeOT.Index).Value = dr("TimeOT")
                    Row.Cells(TimeEtc.Index).Value = dr("TimeEtc")
                    Row.Cells(TimeWeek.Index).Value = dr("TimeWeek")
                    Row.Cells(TimeNight.Index).Value = dr("TimeNight")
                    Row.Cells(GoodsPriceShow.Index).Value = dr("GoodsPriceShow")
                    Row.Cells(GoodsPrice.Index).Value = dr("GoodsPrice")
                    If blnCopyPriceEtc Then
                        Row.Cells(PriceEtc.Index).Value = dr("PriceEtc")
                    End If
                    ' Every row that receives copied values is ticked, so later actions that check
                    ' SelectTF include it.
                    Row.Cells(SelectTF.Index).Value = True
                Next

            Next
            ' Money is recalculated once, after all rows have been filled.
            fnUpdateMoney(False)

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Closes the weekly salary by inserting summed pay for the week that ends on the Sunday on or
    ''' before the search end date.
    ''' </summary>
    Private Sub btnDefaultPriceInput_Click(sender As Object, e As EventArgs) Handles btnDefaultPriceInput.Click

        If Not fnMessageBox(MessageType.SAVE_MSG, "월급을 주 마감 하시겠습니까?" + vbCrLf +
                        "지난주 일요일에 주당 월급이 합산되어 입력됩니다.") Then Exit Sub

        Dim dr As DataRow
        Dim PhoneBookName As String = ""
        Dim EndDate As Date = dtpSearchDoDate.fnGetEndDate
        Try

            Dim cnt As Integer = 0
            ' Steps back one day at a time until the weekday name is "일". For example, a Wednesday
            ' end date moves back three days to the preceding Sunday. The cnt limit ends the loop
            ' after nine steps if no match is found.
            While True
                If fnFormatDateWeekday(EndDate, DF.FormatWeek.Kor) = "일" Then
                    Exit While
                End If
                EndDate = EndDate.AddDays(-1)
                cnt = cnt + 1
                If cnt > 8 Then
                    Exit While
                End If
            End While
            ' If the first seven characters of the formatted Sunday and the formatted end date
            ' differ, the Sunday falls outside the searched period, so the first week cannot be
            ' closed here.
            If fnFormatDate(EndDate).Substring(0, 7) <> fnFormatDate(dtpSearchDoDate.fnGetEndDate).Substring(0, 7) Then
                fnMessageBox(MessageType.TYPE4, "첫주는 마감이 불가능합니다. 다음주에 마감하거나 월마감 하세요.")
                Exit Sub

            End If

            dr = fnGetExecProcDataRow(Me.Text, "USP_PhoneBook_Attend_INSERT_FOR_Week",
                                         New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                         New SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
                                         New SqlParameter("@EndDate", EndDate)
                                       )
            ' Success is again signalled by a positive Idx. The log text records both the Sunday
            ' used and the search end date.
            If dr("Idx") > 0 Then
                PhoneBookName = fnFormatDate(EndDate) & "/" & fnFormatDate(dtpSearchDoDate.fnGetEndDate)
                FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Delete, "월급주마감:" & PhoneBookName)
                fnShowMsg(MessageList.STD_MSG_110)
            End If

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try
    End Sub

    Private Sub btnClose2_Click(sender As Object, e As EventArgs) Handles btnParentClose.Click
        Me.Close()
    End Sub


    Private Sub btnParentPrint_Click(sender As Object, e As EventArgs) Handles btnParentPrint.Click
        Try

            With dgvList
                ' The header shows the searched range from start date to end date, and the footer
                ' shows today's date as the print date.
                Dim p As New DF_DATAGRID_PRINT2(Me.Text, Me.dgvList, Me.Text, Me.dtpSearchDoDate.fnGetStartDate.ToString("기준일 : yyyy년M월d일~") & Me.dtpSearchDoDate.fnGetEndDate.ToString("yyyy년M월d일"), "", "", "", True, "", "", "출력일:" & Now.ToString("yyyy년 MM월 dd일"), , 7.0!, True, , 1, 0, "-1", , )
                p.fnPrintDocument(True)
                FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Run, "리스트 출력")

            End With

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try

    End Sub

    Private Sub btnParentExcel_Click(sender As Object, e As EventArgs) Handles btnParentExcel.Click
        fnExcelOutput(Me.dgvList, Me.Text)
        FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Print, "엑셀출력")

    End Sub

    ''' <summary>
    ''' One handler serves the search and refresh buttons, Enter in the keyword box, date changes,
    ''' the all-dates checkbox and the sum-type combo. The blnFormLoadComplete check stops these
    ''' events from reloading the list while the form is still initialising.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click, btnParentRefresh.Click, txtKeyword.evKeyEnter, dtpSearchDoDate.evDateValueChanged, chkAllDateTF.CheckedChanged, cboSumDiv.SelectedIndexChanged
        If blnFormLoadComplete = False Then Exit Sub
        fnUpdateRate()
        fnUpdateListLeft()
    End Sub

    Private Sub btnParentSave_Click(sender As Object, e As EventArgs) Handles btnParentSave.Click
        With btnParentSave
            ' The button is disabled while fnSave runs, so a second click cannot start another
            ' save.
            .Enabled = False
            If fnSave() Then
                fnShowMsg(MessageList.STD_MSG_110)
                FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Insert, fnFormatDate(dtpSearchDoDate.fnGetStartDate) & "")
                ' The list is reloaded only after a successful save, so failed edits stay on
                ' screen.
                fnUpdateListLeft()
            End If
            .Enabled = True
        End With
    End Sub

    Private Sub btnParentInit_Click(sender As Object, e As EventArgs) Handles btnParentInit.Click
        ' Opens the staff popup with 0 instead of an existing PhoneBookIdx, and reloads the list
        ' only when the dialog returns OK.
        Dim frm As New frmPhoneBookRegPopup(0)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then fnUpdateListLeft()
    End Sub

    Private Sub btnMemberModify_Click(sender As Object, e As EventArgs) Handles btnMemberModify.Click
        ' A staff member must be the current row and have a numeric PhoneBookIdx before the edit
        ' popup can open with that index.
        If dgvList.CurrentCell Is Nothing OrElse IsNumeric(dgvList.Rows(dgvList.CurrentCell.RowIndex).Cells(PhoneBookIdx.Index).Value) = False Then
            fnMessageBox(MessageType.Information, "직원을 선택하세요.")
            Exit Sub
        End If
        Dim frm As New frmPhoneBookRegPopup(dgvList.Rows(dgvList.CurrentCell.RowIndex).Cells(PhoneBookIdx.Index).Value)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then fnUpdateListLeft()
    End Sub

    Private Sub btnOption1_Click(sender As Object, e As EventArgs) Handles btnOption1.Click
        ' Each click toggles the option panel, and it is brought in front of other controls
        ' whenever it becomes visible.
        Me.pnlOptionDetail1.Visible = Not Me.pnlOptionDetail1.Visible
        If Me.pnlOptionDetail1.Visible = True Then
            Me.pnlOptionDetail1.BringToFront()
        End If
    End Sub
End Class
