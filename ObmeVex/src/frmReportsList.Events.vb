' Event handlers for a report list form that shows a left summary grid, a tabbed set of detail
' grids and a grid of closing records for one date range. On load, the form restores four saved
' settings, the grid column sizes, the splitter position and a default range, then sets
' blnFormLoadComplete. Every refresh handler checks that flag first. The search handler reloads
' the left list and the close grid. Moving the current cell in the left list sets dtTargetStart
' and dtTargetEnd, and tab or radio changes call fnUpdateDetail, so the detail grids follow that
' range. Print and Excel export use either the left grid or the grid on the selected tab. Deleting
' closing records runs a count pass and then two passes that call stored procedures.
Imports Quariza.DF
Imports Quariza.MyCode
Imports FUNC_REPORT
Imports ObmeVex.mdCommonFunction
Imports ObmeVex.mdGlobalVars
Imports System.Data.SqlClient
Partial Public Class frmReportsList
    Inherits frm1MdiChildParentNew

#Region "디자인 처리"

    ''' <summary>
    ''' Settings and defaults are applied before blnFormLoadComplete is set, so any handler below
    ''' that fires while controls are filled in exits early instead of querying with half-set
    ''' values.
    ''' </summary>
    Private Sub frmLoad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'CFG 설정
        Dim strCfg = fnGetFormCfg(Me.Name)
        ' Config positions 0 to 3 must match the order in which frmReportsList_FormClosing writes
        ' the comma-separated string: etc rate, share rate, tax radio, company pay rate.
        fnSetFormCfgItem(strCfg, 0, txtPriceEtcRate)
        fnSetFormCfgItem(strCfg, 1, txtPriceShareRate)
        fnSetFormCfgItem(strCfg, 2, rdoTax)
        fnSetFormCfgItem(strCfg, 3, txtCompanyPayRate)

        '[[기본 컨트롤 설정]]
        Me.dgvList.RowTemplate.Height = My.Settings.SET_LIST_SIZE + 5


        ' Before the 10th of the month, the previous month is still the default: on the 7th, both
        ' month setters get a date one month back. From the 10th on, only fnSetMonthStart is given
        ' today's date.
        If Microsoft.VisualBasic.DateAndTime.Now.Day < 10 Then
            dtpSearchDoDate.fnSetMonthStart = Microsoft.VisualBasic.DateAndTime.Now.AddMonths(-1)
            dtpSearchDoDate.fnSetMonthEnd = Microsoft.VisualBasic.DateAndTime.Now.AddMonths(-1)
        Else
            dtpSearchDoDate.fnSetMonthStart = Microsoft.VisualBasic.DateAndTime.Now
        End If

        ' Column widths are restored per grid under this form's name, so the same key is used when
        ' they are saved.
        Call fnListSizeLoad(dgvList, Me.Name)
        Call fnListSizeLoad(dgvSell, Me.Name)
        Call fnListSizeLoad(dgvGoods, Me.Name)
        Call fnListSizeLoad(dgvAttend, Me.Name)
        Call fnListSizeLoad(dgvPay, Me.Name)
        Call fnListSizeLoad(dgvStock, Me.Name)
        Call fnListSizeLoad(dgvClose, Me.Name)


        ' The saved split position is used only if it leaves more than 40 pixels of pnlContents
        ' width. For example, with a panel 800 wide, a saved position of 780 is ignored because
        ' 760 is not greater than 780.
        If Me.pnlContents.Width - 40 > fnGetSplitPosition(Me.Name, Me.Splitter1) Then
            Me.Splitter1.SplitPosition = fnGetSplitPosition(Me.Name, Me.Splitter1)
        End If
        ' The rate is refreshed once here, while the flag is still False, so the later search
        ' starts from the restored rate values.
        fnUpdateRate()
        blnFormLoadComplete = True

        Try

        Catch ex As Exception

            fnErrorReport(Me.Text, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Settings are not written back if loading never completed, so a form that failed during load
    ''' does not overwrite the stored config with default control values.
    ''' </summary>
    Private Sub frmReportsList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If blnFormLoadComplete = False Then Exit Sub
        Call fnSetSplitPosition(Me.Name, Me.Splitter1)
        'CFG
        Dim strCfg = ""
        ' The string ends with a trailing comma. For example, rates 3 and 10, radio value 1 and
        ' pay rate 5 produce "3,10,1,5,", which is read back by index on the next load.
        strCfg = txtPriceEtcRate.fnMoneyValue & ","
        strCfg = strCfg & txtPriceShareRate.fnMoneyValue & ","
        strCfg = strCfg & fnGetRadioValue(rdoTax) & ","
        strCfg = strCfg & txtCompanyPayRate.fnMoneyValue & ","

        Call fnSetFormCfg(Me.Name, strCfg)
    End Sub
    ''' <summary>
    ''' 리스트 수정
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvList_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvList.CellEndEdit
        ' Edits are ignored while blnBeginEditTF is set, and header cells (RowIndex -1) are
        ' ignored too.
        If blnBeginEditTF = True Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        Dim doAmount As Double = 0

        Try

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally
        End Try

    End Sub
    ''' <summary>
    ''' 리스트 수정 시작
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvDetail_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvList.CellBeginEdit
        ' Header cells report RowIndex -1 and have no row to read from.
        If e.RowIndex < 0 Then Exit Sub
        '기존값 공백 방지
        If Me.dgvList.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is Nothing Then
            strBeginText = ""
        Else
            strBeginText = Me.dgvList.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        End If

    End Sub
#End Region

#Region "리스트 업데이트"

    ''' <summary>
    ''' One handler serves the search button, a date change, the refresh button and Enter in the
    ''' keyword box. The order is rate, then left list, then close grid for the current range. The
    ''' delete handler reaches this code through btnParentRefresh.PerformClick.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click, dtpSearchDoDate.evDateValueChanged, btnParentRefresh.Click, txtKeyword.evKeyEnter
        If blnFormLoadComplete = False Then Exit Sub
        Call fnUpdateRate()
        Call fnUpdateListLeft()

        '마감 리스트 업데이트
        Call fnUpdateList_Close(dgvClose, dtpSearchDoDate.fnGetStartDate, dtpSearchDoDate.fnGetEndDate)

    End Sub


    ''' <summary>
    ''' Nothing happens when there is no current cell or while the grid reports a data update in
    ''' progress, so refilling the list does not trigger detail reloads.
    ''' </summary>
    Private Sub dgvList_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvList.CurrentCellChanged
        If Me.dgvList.CurrentCell Is Nothing Then Exit Sub
        If dgvList.fnDataUpdateTF Then Exit Sub
        Try
            Dim dgvr As DataGridViewRow = Me.dgvList.Rows(Me.dgvList.CurrentCell.RowIndex)
            ' A row with a date in chADoDate narrows the detail range to that single day. A row
            ' dated the 15th gives a range from the cell value to 23:59:59 of the 15th.
            If dgvr.Cells(Me.chADoDate.Index).Value IsNot Nothing AndAlso IsDate(dgvr.Cells(Me.chADoDate.Index).Value) = True Then
                ' Dates are compared as formatted text, so moving to another cell or row of the
                ' same day does not reload the detail grids.
                If fnFormatDate(Me.dtTargetStart) <> fnFormatDate(dgvr.Cells(Me.chADoDate.Index).Value) Then
                    Me.dtTargetStart = dgvr.Cells(Me.chADoDate.Index).Value
                    Me.dtTargetEnd = CDate(Me.dtTargetStart.ToString("yyyy-MM-dd 23:59:59"))

                    Call fnUpdateDetail()
                End If
            Else
                ' Rows without a usable date fall back to the whole search range. The detail is
                ' reloaded only if the start or the end differs from the current target.
                If fnFormatDate(Me.dtTargetStart) <> fnFormatDate(dtpSearchDoDate.fnGetStartDate) Or fnFormatDate(Me.dtTargetEnd) <> fnFormatDate(dtpSearchDoDate.fnGetEndDate) Then
                    Me.dtTargetStart = dtpSearchDoDate.fnGetStartDate
                    Me.dtTargetEnd = dtpSearchDoDate.fnGetEndDate
                    Call fnUpdateDetail()
                End If
            End If

            ' Exceptions in this handler are swallowed without a report.
            dgvr = Nothing

        Catch ex As Exception

        Finally
        End Try
    End Sub

    ''' <summary>
    ''' A tab change reloads the detail only after load has finished. Errors are dropped silently.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If Me.blnFormLoadComplete = False Then Exit Sub

        Try
            fnUpdateDetail()

        Catch ex As Exception

        Finally
        End Try
    End Sub
    ''' <summary>
    ''' CheckedChanged fires for both the button being cleared and the one being set. Reacting only
    ''' to the checked sender gives one reload per switch in each of the five-option groups.
    ''' </summary>
    Private Sub rdoSumA_A_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSumA_A.CheckedChanged, rdoSumA_B.CheckedChanged, _
        rdoSumA_C.CheckedChanged, rdoSumA_D.CheckedChanged, rdoSumA_E.CheckedChanged
        If Me.blnFormLoadComplete = False Then Exit Sub
        If CType(sender, RadioButton).Checked = False Then Exit Sub

        fnUpdateDetail()

    End Sub
    ''' <summary>
    ''' Same one-reload-per-switch rule for the second five-option group.
    ''' </summary>
    Private Sub rdoSumF_A_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSumF_A.CheckedChanged, rdoSumF_B.CheckedChanged, _
        rdoSumF_C.CheckedChanged, rdoSumF_D.CheckedChanged, rdoSumF_E.CheckedChanged
        If Me.blnFormLoadComplete = False Then Exit Sub
        If CType(sender, RadioButton).Checked = False Then Exit Sub

        fnUpdateDetail()

    End Sub

    ''' <summary>
    ''' Same rule for the two-option group.
    ''' </summary>
    Private Sub rdoSumC_A_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSumC_A.CheckedChanged, rdoSumC_B.CheckedChanged
        If Me.blnFormLoadComplete = False Then Exit Sub
        If CType(sender, RadioButton).Checked = False Then Exit Sub

        fnUpdateDetail()

    End Sub

#End Region


#Region "우상단 버튼"
    ''' <summary>
    ''' Toggles the option panel and brings it to the front when shown, so it draws over the grids
    ''' it overlaps.
    ''' </summary>
    Private Sub btnOption1_Click(sender As Object, e As EventArgs) Handles btnOption1.Click
        Me.pnlOptionDetail1.Visible = Not Me.pnlOptionDetail1.Visible
        If Me.pnlOptionDetail1.Visible = True Then
            Me.pnlOptionDetail1.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' The close registration dialog gets the current range. The close grid is reloaded only when
    ''' the dialog returns OK.
    ''' </summary>
    Private Sub btnParentSave_Click(sender As Object, e As EventArgs) Handles btnParentSave.Click
        '마감등록 창
        Dim frm As New frmReportsCloseReg(dtpSearchDoDate.fnGetStartDate, dtpSearchDoDate.fnGetEndDate)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            '마감정보 업데이트
            Call fnUpdateList_Close(dgvClose, dtpSearchDoDate.fnGetStartDate, dtpSearchDoDate.fnGetEndDate)

        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here on
        ' every path.
        frm.Dispose()
    End Sub
    Private Sub btnClose2_Click(sender As Object, e As EventArgs) Handles btnParentClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Yes prints the left grid, No prints the grid on the selected tab, and Cancel does nothing.
    ''' Every print call uses the same header text, with the range as the subtitle and the print
    ''' date as a footer; only the grid argument changes.
    ''' </summary>
    Private Sub btnParentPrint_Click(sender As Object, e As EventArgs) Handles btnParentPrint.Click
        Try
            Select Case MsgBox("왼쪽리스트를 변환하시겠습니까?" & vbCrLf & "[예]를 선택하면 왼쪽 리스트를" & vbCrLf & "[아니오]를 선택하면 오른쪽 리스트가 변환됩니다.", MsgBoxStyle.YesNoCancel)
                Case MsgBoxResult.Yes

                    Dim PrintData As Quariza.DF_DATAGRID_PRINT2
                    PrintData = New Quariza.DF_DATAGRID_PRINT2(Me.Text, _
                                                               Me.dgvList, _
                                                               Me.Text, dtpSearchDoDate.fnGetStartDate().ToString("기준일 : yyyy년M월d일~") & dtpSearchDoDate.fnGetEndDate().ToString("yyyy년M월d일"), "", _
                                                               "", "", True, "", "", _
                                                               "출력일:" & Microsoft.VisualBasic.DateAndTime.Now().ToString("yyyy년 MM월 dd일"), 6, 7, True, "", _
                                                               1, 0, "-1", "", "")
                    ' After printing, a working-log entry records which list was printed.
                    PrintData.fnPrintDocument(True)

                    fnAddWorking(Me.Text, WorkingLogDiv.Run, "리스트 출력-왼쪽")


                Case MsgBoxResult.No
                    ' Tabs map to grids by name: tpSell to dgvSell, tpObtainA to dgvGoods,
                    ' tpAttend to dgvAttend, tpObtainB to dgvPay, tpStock to dgvStock and tpClose
                    ' to dgvClose. A tab not listed prints nothing.
                    Select Case TabControl1.SelectedTab.Name

                        Case tpSell.Name
                            Dim PrintData As Quariza.DF_DATAGRID_PRINT2
                            PrintData = New Quariza.DF_DATAGRID_PRINT2(Me.Text, _
                                                                       Me.dgvSell, _
                                                                       Me.Text, dtpSearchDoDate.fnGetStartDate().ToString("기준일 : yyyy년M월d일~") & dtpSearchDoDate.fnGetEndDate().ToString("yyyy년M월d일"), "", _
                                                                       "", "", True, "", "", _
                                                                       "출력일:" & Microsoft.VisualBasic.DateAndTime.Now().ToString("yyyy년 MM월 dd일"), 6, 7, True, "", _
                                                                       1, 0, "-1", "", "")
                            PrintData.fnPrintDocument(True)

                            fnAddWorking(Me.Text, WorkingLogDiv.Run, "리스트 출력-매출")

                        Case tpObtainA.Name
                            Dim PrintData As Quariza.DF_DATAGRID_PRINT2
                            PrintData = New Quariza.DF_DATAGRID_PRINT2(Me.Text, _
                                                                       Me.dgvGoods, _
                                                                       Me.Text, dtpSearchDoDate.fnGetStartDate().ToString("기준일 : yyyy년M월d일~") & dtpSearchDoDate.fnGetEndDate().ToString("yyyy년M월d일"), "", _
                                                                       "", "", True, "", "", _
                                                                       "출력일:" & Microsoft.VisualBasic.DateAndTime.Now().ToString("yyyy년 MM월 dd일"), 6, 7, True, "", _
                                                                       1, 0, "-1", "", "")
                            PrintData.fnPrintDocument(True)

                            fnAddWorking(Me.Text, WorkingLogDiv.Run, "리스트 출력-재료비")

                        Case tpAttend.Name
                            Dim PrintData As Quariza.DF_DATAGRID_PRINT2
                            PrintData = New Quariza.DF_DATAGRID_PRINT2(Me.Text, _
                                                                       Me.dgvAttend, _
                                                                       Me.Text, dtpSearchDoDate.fnGetStartDate().ToString("기준일 : yyyy년M월d일~") & dtpSearchDoDate.fnGetEndDate().ToString("yyyy년M월d일"), "", _
                                                                       "", "", True, "", "", _
                                                                       "출력일:" & Microsoft.VisualBasic.DateAndTime.Now().ToString("yyyy년 MM월 dd일"), 6, 7, True, "", _
                                                                       1, 0, "-1", "", "")
                            PrintData.fnPrintDocument(True)

                            fnAddWorking(Me.Text, WorkingLogDiv.Run, "리스트 출력-노무비")

                        Case tpObtainB.Name
                            Dim PrintData As Quariza.DF_DATAGRID_PRINT2
                            PrintData = New Quariza.DF_DATAGRID_PRINT2(Me.Text, _
                                                                       Me.dgvPay, _
                                                                       Me.Text, dtpSearchDoDate.fnGetStartDate().ToString("기준일 : yyyy년M월d일~") & dtpSearchDoDate.fnGetEndDate().ToString("yyyy년M월d일"), "", _
                                                                       "", "", True, "", "", _
                                                                       "출력일:" & Microsoft.VisualBasic.DateAndTime.Now().ToString("yyyy년 MM월 dd일"), 6, 7, True, "", _
                                                                       1, 0, "-1", "", "")
                            PrintData.fnPrintDocument(True)

                            fnAddWorking(Me.Text, WorkingLogDiv.Run, "리스트 출력-경비")

                        Case tpStock.Name
                            Dim PrintData As Quariza.DF_DATAGRID_PRINT2
                            PrintData = New Quariza.DF_DATAGRID_PRINT2(Me.Text, _
                                                                       Me.dgvStock, _
                                                                       Me.Text, dtpSearchDoDate.fnGetStartDate().ToString("기준일 : yyyy년M월d일~") & dtpSearchDoDate.fnGetEndDate().ToString("yyyy년M월d일"), "", _
                                                                       "", "", True, "", "", _
                                                                       "출력일:" & Microsoft.VisualBasic.DateAndTime.Now().ToString("yyyy년 MM월 dd일"), 6, 7, True, "", _
                                                                       1, 0, "-1", "", "")
                            PrintData.fnPrintDocument(True)

                            fnAddWorking(Me.Text, WorkingLogDiv.Run, "리스트 출력-재고")

                        Case tpClose.Name
                            Dim PrintData As Quariza.DF_DATAGRID_PRINT2
                            PrintData = New Quariza.DF_DATAGRID_PRINT2(Me.Text, _
                                                                       Me.dgvClose, _
                                                                       Me.Text, dtpSearchDoDate.fnGetStartDate().ToString("기준일 : yyyy년M월d일~") & dtpSearchDoDate.fnGetEndDate().ToString("yyyy년M월d일"), "", _
                                                                       "", "", True, "", "", _
                                                                       "출력일:" & Microsoft.VisualBasic.DateAndTime.Now().ToString("yyyy년 MM월 dd일"), 6, 7, True, "", _
                                                                       1, 0, "-1", "", "")
                            PrintData.fnPrintDocument(True)

                            fnAddWorking(Me.Text, WorkingLogDiv.Run, "리스트 출력-마감")

                    End Select
            End Select
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same Yes, No and Cancel choice and the same tab-to-grid mapping as printing, but
    ''' exports to Excel instead.
    ''' </summary>
    Private Sub btnParentExcel_Click(sender As Object, e As EventArgs) Handles btnParentExcel.Click
        Try
            Select Case MsgBox("왼쪽리스트를 변환하시겠습니까?" & vbCrLf & "[예]를 선택하면 왼쪽 리스트를" & vbCrLf & "[아니오]를 선택하면 오른쪽 리스트가 변환됩니다.", MsgBoxStyle.YesNoCancel)
                Case MsgBoxResult.Yes
                    Quariza.DF.fnExcelOutput(Me.dgvList, Me.Text)

                    fnAddWorking(Me.Text, WorkingLogDiv.Print, "엑셀출력-왼쪽")
                Case MsgBoxResult.No
                    Select Case TabControl1.SelectedTab.Name

                        Case tpSell.Name
                            Quariza.DF.fnExcelOutput(Me.dgvSell, Me.Text)

                            fnAddWorking(Me.Text, WorkingLogDiv.Run, "리스트 엑셀출력-매출")

                        Case tpObtainA.Name
                            Quariza.DF.fnExcelOutput(Me.dgvGoods, Me.Text)

                            fnAddWorking(Me.Text, WorkingLogDiv.Run, "리스트 엑셀출력-재료비")

                        Case tpAttend.Name
                            Quariza.DF.fnExcelOutput(Me.dgvAttend, Me.Text)

                            fnAddWorking(Me.Text, WorkingLogDiv.Run, "리스트 엑셀출력-노무비")

                        Case tpObtainB.Name
                            Quariza.DF.fnExcelOutput(Me.dgvPay, Me.Text)

                            fnAddWorking(Me.Text, WorkingLogDiv.Run, "리스트 엑셀출력-경비")

                        Case tpStock.Name
                            Quariza.DF.fnExcelOutput(Me.dgvStock, Me.Text)

                            fnAddWorking(Me.Text, WorkingLogDiv.Run, "리스트 엑셀출력-재고")

                        Case tpClose.Name
                            Quariza.DF.fnExcelOutput(Me.dgvClose, Me.Text)

                            fnAddWorking(Me.Text, WorkingLogDiv.Run, "리스트 엑셀출력-마감")

                    End Select
            End Select
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        End Try
    End Sub

#End Region

#Region "좌측 버튼"

    ''' <summary>
    ''' After confirmation, the stored procedure is called with the company key, the member index
    ''' and the end of the search range. Success is an Idx above zero in the returned row; otherwise
    ''' no message is shown.
    ''' </summary>
    Private Sub btnDefaultPriceInput_Click(sender As Object, e As EventArgs) Handles btnDefaultPriceInput.Click
        If mdCommonFunction.fnMessageBox(MessageType.confirm, "월급을 마감 하시겠습니까?" & vbCrLf & "마지막 출근일에 나머지 월급이 계산됩니다.") = False Then Exit Sub
        Dim drResult As DataRow
        Dim strPublishDate As String = ""
        Try
            drResult = fnGetExecProcDataRow(Me.Text, "USP_PhoneBook_Attend_INSERT_FOR_A", _
                                           New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY), _
                                           New SqlParameter("@MemberIdx", mdGlobalVars.VAR_MEMBER_Idx), _
                                           New SqlParameter("@EndDate", dtpSearchDoDate.fnGetEndDate))
            If drResult("Idx") > 0 Then
                '성공
                strPublishDate = fnFormatDate(dtpSearchDoDate.fnGetEndDate)
                ' The log entry holds the formatted end date the salary close was run for.
                fnAddWorking(Me.Text, WorkingLogDiv.Delete, "월급마감:" & strPublishDate) '작업로그 추가

                fnShowMsg(MessageList.Success)
            End If

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub

#End Region

#Region "마감 이벤트"


    ''' <summary>
    ''' A first pass counts the selected visible rows and notes whether any selected row with an
    ''' output index above zero is marked as sent. That note decides which confirmation text is
    ''' shown before anything is changed.
    ''' </summary>
    Private Sub btnDeleteF_Click(sender As Object, e As EventArgs) Handles btnDeleteF.Click
        '선택 마감 삭제
        'Agr. 마감, Ado_Output 삭제

        Dim blnError As Boolean = False
        '계산서 전송 여부 확인
        Dim blnTaxSend As Boolean = False
        Dim strTaxSend As String = ""
        '출하전산 삭제 여부 확인
        Dim intDeleteTargetCount As Integer = 0
        Dim dgvr As DataGridViewRow
        Try
        For Each dgvr In Me.dgvClose.Rows
            If dgvr.IsNewRow = False AndAlso dgvr.Visible = True Then
                If dgvr.Cells(FSelectTF.Index).Value = True Then
                    If dgvr.Cells(FOutputIdx.Index).Value > 0 Then
                        If dgvr.Cells(FSendTF.Index).Value.ToString = "전송" Then
                            blnTaxSend = True
                        End If
                    End If
                    intDeleteTargetCount += 1
                End If
            End If
        Next
        ' With nothing selected, the notice is shown and the handler continues. The later passes
        ' then find no rows, the count stays zero and the closing message says nothing could be
        ' deleted.
        If intDeleteTargetCount = 0 Then
            If mdCommonFunction.fnMessageBox(MessageType.notice, "삭제 가능한 계산서가 선택되지 않았습니다.") = False Then Exit Sub
        Else
            If blnTaxSend Then
                If mdCommonFunction.fnMessageBox(MessageType.confirm, "계산서 전송이 완료된 계산서 입니다. 취소 계산서를 발행후 삭제 하시겠습니까?" & vbCrLf & "선택되지 않은 마감중 함께 마감된 정보는 함께 삭제 됩니다.") = False Then Exit Sub
            Else
                If mdCommonFunction.fnMessageBox(MessageType.confirm, "선택되지 않은 마감중 함께 마감된 정보는 함께 삭제 됩니다.") = False Then Exit Sub
            End If
        End If

        '삭제 실행
        Dim strKey As String = ""
        ' The hashtable keeps one stored-procedure call per key, so several rows sharing the same
        ' tax or output record trigger one call each pass. It also keeps the returned Idx for each
        ' key.
        Dim ht As New Hashtable
        Dim drResult As DataRow = Nothing
        intDeleteTargetCount = 0
        '계산서 취소
        For Each dgvr In Me.dgvClose.Rows
            If dgvr.IsNewRow Then Continue For
            If dgvr.Visible = False Then Continue For


            ' Rows with an empty output or select cell are skipped before any value comparison.
            If dgvr.Cells(FOutputIdx.Index).Value Is Nothing Then Continue For
            If dgvr.Cells(FSelectTF.Index).Value Is Nothing Then Continue For
            ' Sent rows with an output index above zero get a cancel call keyed by tax date index
            ' and tax index. For example, "12/345" is called once even if three rows carry it.
            If dgvr.Cells(FSelectTF.Index).Value = True Then
                If dgvr.Cells(FSendTF.Index).Value.ToString = "전송" Then
                    If dgvr.Cells(FOutputIdx.Index).Value > 0 Then
                        strKey = dgvr.Cells(FTaxDateIdx.Index).Value.ToString & "/" & dgvr.Cells(FTaxIdx.Index).Value.ToString
                        If ht.ContainsKey(strKey) = False Then
                            'WEB 호출
                            drResult = mdCommonFunction.fnGetExecProcDataRow(Me.Text, "USP_Tax_INSERT_FOR_Cancel", _
                                                                             New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY), _
                                                                             New SqlParameter("@DateIdx", dgvr.Cells(FTaxDateIdx.Index).Value), _
                                                                             New SqlParameter("@Taxidx", dgvr.Cells(FTaxIdx.Index).Value))
                            ' The returned Idx is stored under the key, wrapped in a MyCode.
                            ht.Add(strKey, New Quariza.MyCode("", drResult("Idx")))
                            ' The count is reset before this pass and rises only for calls that
                            ' return an Idx above zero.
                            If drResult("Idx") > 0 Then intDeleteTargetCount += 1
                            ' strTaxSend gathers every key handled for the final log entry.
                            ' Deletions in the next block are prefixed with "Del:".
                            strTaxSend = strTaxSend & strKey & "|"
                        End If
                    End If
                End If
                '전송 전은 삭제
                If dgvr.Cells(FSendTF.Index).Value.ToString = "" Then
                    If dgvr.Cells(FOutputIdx.Index).Value = 0 Then '아직 출력내역을 만들지 않았다면
                        strKey = dgvr.Cells(FTaxDateIdx.Index).Value.ToString & "/" & dgvr.Cells(FTaxIdx.Index).Value.ToString
                        If ht.ContainsKey(strKey) = False Then
                            'WEB 호출
                            drResult = mdCommonFunction.fnGetExecProcDataRow(Me.Text, "USP_Tax_DELETE", _
                                                                             New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY), _
                                                                             New SqlParameter("@DateIdx", dgvr.Cells(FTaxDateIdx.Index).Value), _
                                                                             New SqlParameter("@Taxidx", dgvr.Cells(FTaxIdx.Index).Value))
                            ht.Add(strKey, New Quariza.MyCode("", drResult("Idx")))
                            If drResult("Idx") > 0 Then intDeleteTargetCount += 1
                            strTaxSend = strTaxSend & "Del:" & strKey & "|"
                        End If
                    End If
                End If
            End If
        Next
        ' Cleared so that output keys in the next pass do not collide with the tax keys used
        ' above.
        ht.Clear()

        ' The third pass deletes each selected output record once, keyed by output date index and
        ' output index.
        For Each dgvr In Me.dgvClose.Rows
            If dgvr.IsNewRow Then Continue For
            If dgvr.Visible = False Then Continue For
            If dgvr.Cells(FOutputIdx.Index).Value Is Nothing Then Continue For
            If dgvr.Cells(FSelectTF.Index).Value Is Nothing Then Continue For

            If dgvr.Cells(FSelectTF.Index).Value = True Then
                If dgvr.Cells(FOutputIdx.Index).Value > 0 Then
                    strKey = dgvr.Cells(FOutputDateIdx.Index).Value.ToString & "/" & dgvr.Cells(FOutputIdx.Index).Value.ToString
                    If ht.ContainsKey(strKey) = False Then
                        'WEB 호출
                        drResult = mdCommonFunction.fnGetExecProcDataRow(Me.Text, "USP_Do_Output_DELETE", _
                                                                         New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY), _
                                                                         New SqlParameter("@DateIdx", dgvr.Cells(FOutputDateIdx.Index).Value), _
                                                                         New SqlParameter("@OutputIdx", dgvr.Cells(FOutputIdx.Index).Value))
                        ht.Add(strKey, New Quariza.MyCode("", drResult("Idx")))
                        If drResult("Idx") > 0 Then intDeleteTargetCount += 1
                        strTaxSend = strTaxSend & strKey & "|"
                    Else
                        ' A later row sharing a key whose first call returned a negative Idx is
                        ' unchecked. If rows A and B share "3/77" and A's call returns -1, B's
                        ' selection is cleared, but A stays checked.
                        If Quariza.MyCode.fnCtype(ht.Item(strKey)).fnCode(0) < 0 Then '실패
                            dgvr.Cells(FSelectTF.Index).Value = False
                        End If

                    End If
                End If
            End If

        Next

        ' The run counts as successful if any cancel or delete call returned an Idx above zero.
        ' The log then gets every handled key, and the refresh click reloads the lists.
        If intDeleteTargetCount > 0 Then

            FUNC_REPORT.fnAddWorking(Me.Text, WorkingLogDiv.Delete, "마감삭제:" & strTaxSend)

            fnShowMsg(MessageList.Success)
            btnParentRefresh.PerformClick() '업데이트

        Else
            mdCommonFunction.fnMessageBox(MessageType.notice, "삭제할 수 없습니다. 다시 시도하세요.")
        End If
        Catch ex As Exception
            ' On an exception, any keys already processed are still logged and the lists are
            ' reloaded, so the grid shows the records as they stand after the partial run.
            fnErrorReport(Me.Text, ex)
            If strTaxSend <> "" Then FUNC_REPORT.fnAddWorking(Me.Text, WorkingLogDiv.Delete, "마감삭제:" & strTaxSend)
            btnParentRefresh.PerformClick()
        End Try
    End Sub

#End Region

End Class
