' Fills three report grids on frmReportsList (attendance, stock and order/sales close) from stored
' procedures, and also loads monthly company settings into an option panel and validates the menu
' grid. Each fill method follows the same path: it returns at once until blnFormLoadComplete is
' set, clears the target grid, runs one procedure with the company key, member index, date range
' and keyword, and fills each new grid row column by column. The column's DataPropertyName and
' alignment decide the formatting. Subtotal and running-total rows are then left to fnGridViewSum,
' which is given the columns picked by the rdoSumC or rdoSumF radio value. All of them share the
' form-level dtDataTable, so each call replaces the previous result.
Imports Quariza.DF

Partial Public Class frmReportsList
    Inherits ObmeVex.frm1MdiChildParentNew

#Region "근태내역"
    ''' <summary>
    ''' Lists attendance rows between the two dates, one grid row per DataRow with a nonzero
    ''' DateIdx. It recomputes basic, overtime and night hours from the shown start and end times
    ''' and colours a stored hour cell OrangeRed when it differs from the recomputed figure.
    ''' </summary>
    Private Sub fnUpdateList_Attend(ByVal dgvTarget As Quariza.VistaGrid, ByVal dtStartDate As Date, ByVal dtEndDate As Date)
        If blnFormLoadComplete = False Then Exit Sub

        Dim lngRowIndex As Integer = 0
        Dim fltTimeBasic As Single = 0           '// 기본 타임
        Dim fltTimeNight As Single = 0           '// 야간 타임
        Dim fltTimeOT As Single = 0           '// 시간외 타임
        Dim fltTimeHoliday As Single = 0           '// 휴일 타임
        Dim fltTimeEtc As Single = 0           '// 기타 타임

        Dim strPayDiv As String = "A"
        Dim dtAttendDate As Date, dtAttendDateEnd As Date
        Dim dt As Date
        Dim tsTime As TimeSpan
        Dim strOrderBy As String = ""

        ' The wait cursor is set before the Try, and the Finally block always restores it,
        ' including after the early Exit Sub on an empty result.
        Me.Cursor = Cursors.WaitCursor

        Try
            ' blnBeginEditTF and fnDataUpdateTF stay True for the whole fill and are cleared in
            ' Finally, so they are reset on an exception too.
            blnBeginEditTF = True
            dgvTarget.fnDataUpdateTF = True
            dgvTarget.Rows.Clear()
            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_PhoneBook_Attend_SELECT_FOR_Reg",
                                                       New System.Data.SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                       New System.Data.SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
                                                       New System.Data.SqlClient.SqlParameter("@StartDate", dtStartDate),
                                                       New System.Data.SqlClient.SqlParameter("@EndDate", dtEndDate),
                                                       New System.Data.SqlClient.SqlParameter("@Keyword", txtKeyword.Text))


            '// 최종 합계를 계산하기 위한 곳
            Select Case fnGetRadioValue(rdoSumC)
                ' The sort order follows the subtotal mode chosen later: "A" groups each member's
                ' rows together by date, and any other value orders by date first.
                Case "A"
                    strOrderBy = "MemberName, PhoneBookIdx, DoDate"
                Case Else
                    strOrderBy = "DoDate, MemberName, PhoneBookIdx"
            End Select


            ' With no rows the grid stays empty from the Clear above, and no sum rows are added.
            If dtDataTable.Rows.Count <= 0 Then Exit Sub
            ' Rows whose DateIdx is 0 are filtered out here, so they never reach the grid or the
            ' totals.
            Dim drRows As DataRow() = dtDataTable.Select("DateIdx<>0", strOrderBy)
            For drIndex As Integer = 0 To drRows.Length - 1
                Dim drRow As DataRow = drRows(drIndex)
                lngRowIndex = dgvTarget.Rows.Add(1)
                Dim dgRow As DataGridViewRow = dgvTarget.Rows.Item(lngRowIndex)

                For Each dgCol As DataGridViewColumn In dgvTarget.Columns
                    Select Case dgCol.Index
                        ' Maps the PayDiv code to 월급, 시급, 일급 or 가사 for codes A to D; any other
                        ' code leaves the cell empty.
                        Case attPayDivText.Index
                            Select Case drRow.Item("PayDiv")
                                Case "A"
                                    dgRow.Cells(dgCol.Index).Value = "월급"
                                Case "B"
                                    dgRow.Cells(dgCol.Index).Value = "시급"
                                Case "C"
                                    dgRow.Cells(dgCol.Index).Value = "일급"
                                Case "D"
                                    dgRow.Cells(dgCol.Index).Value = "가사"
                            End Select

                        Case attDoDate.Index
                            dgRow.Cells(dgCol.Index).Value = fnFormatDate(drRow.Item("DoDate"))
                            dgRow.Cells(dgCol.Index).Style.ForeColor = fnFormatDateWeekdayColor(drRow.Item("DoDate"))

                        Case attStartTime.Index
                            '// 출근시간이 있으면 출근시간
                            If drRow("AttendIdx") > 0 Then
                                ' Only AttendDiv "A" shows a clock time. Other attendance kinds
                                ' show their AttendDivText in OrangeRed, and that text later fails
                                ' the IsDate check.
                                If drRow("AttendDiv") = "A" Then
                                    dgRow.Cells(dgCol.Index).Value = fnFormatDate(drRow("AttendTime"), DateFormat.YYYYMMDDahmmss)
                                Else
                                    dgRow.Cells(dgCol.Index).Value = drRow("AttendDivText").ToString
                                    dgRow.Cells(dgCol.Index).Style.ForeColor = Color.OrangeRed
                                End If

                            Else
                                dgRow.Cells(dgCol.Index).Value = ""
                            End If

                        Case attEndTime.Index
                            ' The end time is shown only for an "A" record that has an end entry,
                            ' so the empty cell later skips the hour check for every other kind.
                            If drRow.Item("AttendIdxEnd") > 0 AndAlso drRow.Item("AttendDiv") = "A" Then
                                dgRow.Cells(dgCol.Index).Value = fnFormatDate(drRow.Item("AttendTimeEnd"), DateFormat.YYYYMMDDahmmss)
                            Else
                                dgRow.Cells(dgCol.Index).Value = ""
                            End If


                        Case attTimeTerm.Index
                            '// 퇴근시간이 있고, 출근출결이면 총시간 계산
                            If drRow.Item("AttendIdxEnd") > 0 AndAlso drRow.Item("AttendDiv") = "A" Then
                                tsTime = CDate(drRow.Item("AttendTimeEnd")).Subtract(CDate(drRow.Item("AttendTime")))
                                ' A negative span means the end clock time is earlier than the
                                ' start, so one day is added. For example, 22:00 to 02:00 gives
                                ' -20 h, which becomes 4 h.
                                If tsTime.Ticks < 0 Then tsTime = tsTime.Add(TimeSpan.FromDays(1))
                                dgRow.Cells(dgCol.Index).Value = fnFormatComma(tsTime.TotalHours, 2)
                            Else
                                dgRow.Cells(dgCol.Index).Value = ""
                            End If

                        Case attGoodsPriceNon.Index
                            ' Shows GoodsPrice less PriceEtc. For example, 50,000 - 5,000 is shown
                            ' as 45,000 with no decimals.
                            dgRow.Cells(dgCol.Index).Value = fnFormatComma(drRow.Item("GoodsPrice") - drRow.Item("PriceEtc"), 0, , True)

                        Case attPriceRate1.Index, attPriceRate2.Index,
                             attPriceRate5.Index, attPriceRate6.Index, attPriceCar.Index, attPriceEtc.Index, attGoodsPrice.Index,
                             attTimeBasicPrice.Index, attTimeEtcPrice.Index, attTimeNightPrice.Index, attTimeOTPrice.Index, attTimeWeekPrice.Index
                            ' These money columns read the field named by the column's
                            ' DataPropertyName and show it with no decimals, unlike the two
                            ' decimals of the generic branch below.
                            dgRow.Cells(dgCol.Index).Value = fnFormatComma(drRow.Item(dgCol.DataPropertyName), 0, , True)

                        Case Else
                            ' Only columns whose DataPropertyName exists in the result are filled.
                            ' Right-aligned numeric values get two decimals, and everything else
                            ' is shown as plain text.
                            If dtDataTable.Columns.Contains(dgCol.DataPropertyName) Then
                                If dgvTarget.Columns.Item(dgCol.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then
                                    If IsNumeric(drRow(dgCol.DataPropertyName)) Then
                                        dgRow.Cells(dgCol.Index).Value = fnFormatComma(drRow(dgCol.DataPropertyName), 2, , True)
                                    Else
                                        dgRow.Cells(dgCol.Index).Value = drRow(dgCol.DataPropertyName).ToString
                                    End If
                                Else
                                    dgRow.Cells(dgCol.Index).Value = drRow(dgCol.DataPropertyName).ToString
                                End If
                            End If
                    End Select
                Next
                ' Written after the column loop, so it replaces any value the loop put in
                ' attPriceSum. It is GoodsPrice plus PriceRate1, 2, 5 and 6, with no decimals.
                dgRow.Cells(attPriceSum.Index).Value = fnFormatComma(drRow("GoodsPrice") _
                                                                   + drRow("PriceRate1") _
                                                                   + drRow("PriceRate2") _
                                                                   + drRow("PriceRate5") _
                                                                   + drRow("PriceRate6"), 0)

                ' The hour check runs only when both time cells have text. Because the end cell is
                ' empty for non-"A" records, it effectively runs only for complete "A" shifts.
                If dgRow.Cells(attStartTime.Index).Value.ToString.Length > 0 AndAlso dgRow.Cells(attEndTime.Index).Value.ToString.Length > 0 Then
                    If IsDate(dgRow.Cells(attDoDate.Index).Value.ToString & " " & dgRow.Cells(attStartTime.Index).Value) AndAlso
                    IsDate(dgRow.Cells(attDoDate.Index).Value.ToString & " " & dgRow.Cells(attEndTime.Index).Value) Then
                        fltTimeBasic = 0
                        fltTimeOT = 0
                        fltTimeNight = 0

                        ' Both moments are parsed from the shown date text joined to the shown
                        ' time text, so the check relies on those formatted cells and not on the
                        ' raw DataRow values.
                        dtAttendDate = CType(dgRow.Cells(attDoDate.Index).Value.ToString & " " & dgRow.Cells(attStartTime.Index).Value, Date)
                        dtAttendDateEnd = CType(dgRow.Cells(attDoDate.Index).Value.ToString & " " & dgRow.Cells(attEndTime.Index).Value, Date)

                        tsTime = dtAttendDateEnd.Subtract(dtAttendDate)
                        ' The span in hours is passed through fnFormatComma with one decimal and
                        ' then fnFormatInteger before it is used as basic time.
                        fltTimeBasic = fnFormatInteger(fnFormatComma(tsTime.TotalHours, 1))
                        ' One break hour is deducted from shifts over 4 hours, and hours beyond 8
                        ' count as overtime. For example, 09:00 to 19:00 gives 10, then 9 basic,
                        ' then 1 overtime.
                        If fltTimeBasic > 4 Then fltTimeBasic = fltTimeBasic - 1 '// 1시간 휴식
                        If fltTimeBasic > 8 Then fltTimeOT = fltTimeBasic - 8

                        ' Night time before 06:00 on the start date is counted here, and time
                        ' after 22:00 is counted below. For example, 05:00 to 23:00 gives 1 + 1 =
                        ' 2 night hours.
                        dt = CType(dtAttendDate.ToString("yyyy-MM-dd") + " 06:00", Date)
                        tsTime = dt.Subtract(dtAttendDate)
                        If tsTime.TotalHours > 0 Then fltTimeNight = fltTimeNight + tsTime.TotalHours

                        dt = CType(dtAttendDate.ToString("yyyy-MM-dd") + " 22:00", Date)
                        tsTime = dtAttendDateEnd.Subtract(dt)
                        If tsTime.TotalHours > 0 Then fltTimeNight = fltTimeNight + tsTime.TotalHours

                        fltTimeNight = fnFormatInteger(fnFormatComma(fltTimeNight, 1))


                        ' Compares the cell filled from the stored data with the recomputed value
                        ' formatted to two decimals. A mismatch turns the cell OrangeRed, and a
                        ' match resets it to black.
                        If dgRow.Cells(attTimeBasic.Index).Value <> fnFormatComma(fltTimeBasic, 2) Then
                            dgRow.Cells(attTimeBasic.Index).Style.ForeColor = Color.OrangeRed
                        Else
                            dgRow.Cells(attTimeBasic.Index).Style.ForeColor = Color.Black
                        End If
                        If dgRow.Cells(attTimeOT.Index).Value <> fnFormatComma(fltTimeOT, 2) Then
                            dgRow.Cells(attTimeOT.Index).Style.ForeColor = Color.OrangeRed
                        Else
                            dgRow.Cells(attTimeOT.Index).Style.ForeColor = Color.Black
                        End If
                        If dgRow.Cells(attTimeNight.Index).Value <> fnFormatComma(fltTimeNight, 2) Then
                            dgRow.Cells(attTimeNight.Index).Style.ForeColor = Color.OrangeRed
                        Else
                            dgRow.Cells(attTimeNight.Index).Style.ForeColor = Color.Black
                        End If


                    End If
                End If
                dgRow = Nothing

            Next

            ' Lists the hour and money columns passed to fnGridViewSum for totalling.
            ' attGoodsPrice is listed twice.
            Dim arrSumColumns() As Integer = {attTimeTerm.Index,
                                                  attTimeBasic.Index, attTimeOT.Index, attTimeNight.Index, attTimeEtc.Index, attTimeWeek.Index,
                                                  attTimeBasicPrice.Index, attTimeOTPrice.Index, attTimeNightPrice.Index, attTimeEtcPrice.Index, attTimeWeekPrice.Index,
                                                  attPriceEtc.Index, attGoodsPrice.Index,
                                                  attPriceRate1.Index, attPriceRate2.Index, attPriceRate5.Index, attPriceRate6.Index,
                                                  attGoodsPriceNon.Index, attGoodsPrice.Index, attPriceSum.Index}
            ' Mode "A" groups subtotals by member name and mode "B" by date. Any other radio value
            ' adds no sum rows.
            Select Case fnGetRadioValue(rdoSumC)
                Case "A"
                    fnGridViewSum(dgvTarget, attMemberName.Index, attMemberName.Index, arrSumColumns, "[*] 합계", "누계", attPayDivText.Index)
                Case "B"
                    fnGridViewSum(dgvTarget, attDoDate.Index, attMemberName.Index, arrSumColumns, "[*] 합계", "누계", attPayDivText.Index)
            End Select

        Catch ex As Exception
            ' Any error during the query or the fill is reported with the form caption, and
            ' Finally then restores the cursor and flags.
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
            dgvTarget.fnDataUpdateTF = False
            blnBeginEditTF = False
        End Try
    End Sub

#End Region

#Region "재고"
    ''' <summary>
    ''' Lists stock rows in the order the procedure returns them, with no sorting or filtering, then
    ''' adds one set of totals. blnModifyTF is cleared first.
    ''' </summary>
    Private Sub fnUpdateList_Stock(ByVal dgvTarget As Quariza.VistaGrid, ByVal dtStartDate As Date, ByVal dtEndDate As Date)
        If blnFormLoadComplete = False Then Exit Sub

        blnModifyTF = False

        Dim lngRowIndex As Integer = -1
        Dim lngColumnIndex As Integer = 0

        Try
            Me.Cursor = Cursors.WaitCursor
            ' SuspendLayout and ResumeLayout bracket the fill, and the Finally block always calls
            ' ResumeLayout, even after the early Return.
            Me.SuspendLayout()

            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_Menu_Stock_SELECT",
                                              {New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                               New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
                                               New SqlClient.SqlParameter("@StartDate", dtStartDate),
                                               New SqlClient.SqlParameter("@EndDate", dtEndDate),
                                               Quariza.DF.fnSetTextFromDataRow(Nothing, txtKeyword)})

            dgvTarget.fnDataUpdateTF = True

            dgvTarget.Rows.Clear()


            ' Both a missing table and an empty one end the fill, with the grid already cleared.
            If dtDataTable Is Nothing OrElse dtDataTable.Rows.Count <= 0 Then Return
            Dim lngDataRowIndex As Integer = 0
            For Each drRow As DataRow In dtDataTable.Rows
                lngRowIndex = dgvTarget.Rows.Add(1)
                Dim dgvRow As DataGridViewRow = dgvTarget.Rows(lngRowIndex)

                For Each dgCol As DataGridViewColumn In dgvTarget.Columns
                    Select Case dgCol.Index
                        Case stockEditDate.Index
                            dgvRow.Cells(dgCol.Index).Value = fnFormatDate(drRow("EditDate"))
                        Case stockGoodsCount.Index
                            ' The goods count keeps two decimals, while the other right-aligned
                            ' numbers below get none.
                            dgvRow.Cells(dgCol.Index).Value = fnFormatComma(drRow(dgCol.DataPropertyName), 2)
                        Case Else
                            If dtDataTable.Columns.Contains(dgCol.DataPropertyName) Then
                                If dgvTarget.Columns.Item(dgCol.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then
                                    If IsNumeric(drRow(dgCol.DataPropertyName)) Then
                                        dgvRow.Cells(dgCol.Index).Value = fnFormatComma(drRow(dgCol.DataPropertyName), 0, , True)
                                    Else
                                        dgvRow.Cells(dgCol.Index).Value = drRow(dgCol.DataPropertyName).ToString
                                    End If
                                Else
                                    dgvRow.Cells(dgCol.Index).Value = drRow(dgCol.DataPropertyName).ToString
                                End If
                            End If

                    End Select
                Next
                dgvRow = Nothing


                lngDataRowIndex += 1
            Next

            Dim arrSumColumns() As Integer = {stockGoodsPrice.Index, stockGoodsPriceNon.Index, stockGoodsTax.Index,
                                              stockGoodsCount.Index}
            ' Passing -1 as the grouping column asks fnGridViewSum for totals with no grouping,
            ' labelled in the goods-name column.
            fnGridViewSum(dgvTarget, -1, stockGoodsName.Index, arrSumColumns, "합계", "누계", stockGoodsStd.Index)

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.ResumeLayout()
            dgvTarget.fnDataUpdateTF = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "주문내역"
    ''' <summary>
    ''' Lists order/sales-close rows between the dates, sorted by the rdoSumF mode, and adds
    ''' subtotals grouped to match that sort.
    ''' </summary>
    Private Sub fnUpdateList_Close(ByVal dgvTarget As Quariza.VistaGrid, ByVal dtStartDate As Date, ByVal dtEndDate As Date)
        If blnFormLoadComplete = False Then Exit Sub

        Dim lngRowIndex As Integer = 0
        Dim lngColumnIndex As Integer = 0
        Dim strOrderBy As String = ""

        Try
            Me.Cursor = Cursors.WaitCursor
            dgvTarget.fnDataUpdateTF = True
            dgvTarget.Rows.Clear()
            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_Menu_SellClose_SELECT_FOR_ReportClose2",
                                              New System.Data.SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                              New System.Data.SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
                                              New System.Data.SqlClient.SqlParameter("@StartDate", dtStartDate),
                                              New System.Data.SqlClient.SqlParameter("@EndDate", dtEndDate),
                                              Quariza.DF.fnSetTextFromDataRow(Nothing, txtKeyword))
            ' Each mode sorts by the column it later subtotals on. Mode "E" sorts the same way as
            ' "C", but the second Select has no case for it, so it gets no sum rows.
            Select Case fnGetRadioValue(rdoSumF)
                Case "A"
                    strOrderBy = "DoDate,TimeDIvName,CompanyNickName,TargetName"
                Case "B"
                    strOrderBy = "TimeDIvName,CompanyNickName,TargetName,DoDate"
                Case "C"
                    strOrderBy = "CompanyNickName,TimeDIvName,TargetName,DoDate"
                Case "D"
                    ' This grid has no target-name column, so D subtotals by TimeDIvName below
                    ' and sorts by it first; the target name orders the rows within it.
                    strOrderBy = "TimeDIvName,TargetName,CompanyNickName,DoDate"
                Case "E"
                    strOrderBy = "CompanyNickName,TimeDIvName,TargetName,DoDate"
            End Select


            If dtDataTable.Rows.Count <= 0 Then Exit Sub
            ' An empty filter string selects every row, so this only applies the sort order.
            Dim drRows As DataRow() = dtDataTable.Select("", strOrderBy)
            For drIndex As Integer = 0 To drRows.Length - 1
                Dim drRow As DataRow = drRows(drIndex)
                lngRowIndex = dgvTarget.Rows.Add(1)
                Dim dgRow As DataGridViewRow = dgvTarget.Rows.Item(lngRowIndex)

                For Each dgCol As DataGridViewColumn In dgvTarget.Columns
                    Select Case dgCol.Index
                        Case FDoDate.Index
                            dgRow.Cells(dgCol.Index).Value = fnFormatDate(drRow.Item("DoDate"))
                        Case FRegDate.Index
                            dgRow.Cells(dgCol.Index).Value = fnFormatDate(drRow.Item("RegDate"), DateFormat.YYYYMMDD)

                        Case FGoodsTaxNonOut.Index
                            ' Shows the outgoing price less its tax, with two decimals. For
                            ' example, 11,000 - 1,000 is shown as 10,000.00.
                            dgRow.Cells(dgCol.Index).Value = fnFormatComma((drRow.Item("GoodsPriceOut") - drRow.Item("GoodsTaxOut")), 2)


                        Case FSendTF.Index
                            ' A True SendTF shows 전송, and anything else leaves the cell empty.
                            If drRow.Item("SendTF") = True Then
                                dgRow.Cells(dgCol.Index).Value = "전송"
                            Else
                                dgRow.Cells(dgCol.Index).Value = ""
                            End If

                        Case Else
                            If dtDataTable.Columns.Contains(dgCol.DataPropertyName) Then
                                If dgvTarget.Columns.Item(dgCol.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then
                                    If IsNumeric(drRow(dgCol.DataPropertyName)) Then
                                        dgRow.Cells(dgCol.Index).Value = fnFormatComma(drRow(dgCol.DataPropertyName), 2)
                                    Else
                                        dgRow.Cells(dgCol.Index).Value = drRow(dgCol.DataPropertyName).ToString
                                    End If
                                Else
                                    dgRow.Cells(dgCol.Index).Value = drRow(dgCol.DataPropertyName).ToString
                                End If
                            End If
                    End Select
                Next
                dgRow = Nothing
            Next

            Dim arrSumColumns() As Integer = {FGoodsCount.Index, FGoodsTaxNonOut.Index, FGoodsTaxOut.Index, FGoodsPriceOut.Index}
            Select Case fnGetRadioValue(rdoSumF)
                Case "A"
                    ' Mode "A" groups totals by date. "B" and "D" group by time-division name, and
                    ' "C" groups by company nickname. Mode "C" uses the nickname column for both
                    ' the grouping and the label.
                    fnGridViewSum(dgvTarget, FDoDate.Index, FCompanyNickName.Index, arrSumColumns, "[*]", "누계", FTimeDIvName.Index)
                Case "B"
                    fnGridViewSum(dgvTarget, FTimeDIvName.Index, FCompanyNickName.Index, arrSumColumns, "[*]", "누계", FTimeDIvName.Index)
                Case "C"
                    fnGridViewSum(dgvTarget, FCompanyNickName.Index, FCompanyNickName.Index, arrSumColumns, "[*]", "누계", FTimeDIvName.Index)
                Case "D"
                    fnGridViewSum(dgvTarget, FTimeDIvName.Index, FCompanyNickName.Index, arrSumColumns, "[*]", "누계", FTimeDIvName.Index)
            End Select


        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            dgvTarget.fnDataUpdateTF = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Loads the company configuration for the month of the search start date into the controls of
    ''' pnlOptionDetail1.
    ''' </summary>
    Private Sub fnUpdateRate()
        Me.Cursor = Cursors.WaitCursor

        Try
            ' The DateIdx argument always points at day 01 of the chosen month, in yyyyMMdd form,
            ' so any day within a month loads the same settings.
            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Company_Cfg_SELECT",
                                              {New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                               New SqlClient.SqlParameter("@DateIdx", dtpSearchDoDate.fnGetStartDate().ToString("yyyyMM01"))})
            If dtDataTable.Rows.Count <= 0 Then Exit Sub
            ' Each returned row is applied to the panel in turn, so with several rows a later row
            ' is applied after an earlier one.
            For Each drRow As DataRow In dtDataTable.Rows
                Quariza.DF.fnSetTextFromDataRow(drRow, pnlOptionDetail1)
            Next

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    ''' <summary>
    ''' The result starts False and becomes True only if the Try body finishes without an exception.
    ''' </summary>
    Private Function fnSave() As Boolean
        Dim blnResult As Boolean = False
        Dim drRow As DataRow = Nothing

        Dim arrParam As System.Collections.ArrayList = New System.Collections.ArrayList

        Try
            Me.Cursor = Cursors.WaitCursor

            arrParam.Clear()

            blnResult = True
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Return blnResult
    End Function

#End Region

    ''' <summary>
    ''' Returns False and shows a notice when dgvList has exactly one row. Any other row count,
    ''' including zero, passes.
    ''' </summary>
    Private Function fnDataVelidateMember() As Boolean
        Dim blnResult As Boolean = True
        '필수입력 체크

        If dgvList.Rows.Count = 1 Then
            ' The message (메뉴를 추가하세요) asks the user to add a menu item.
            fnMessageBox(Quariza.DF.MessageType.OperationNotice, "메뉴를 추가하세요.")
            blnResult = False
        End If
        Return blnResult
    End Function

End Class
