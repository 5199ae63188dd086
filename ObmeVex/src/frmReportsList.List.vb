' Builds a per-day profit report for the range in dtpSearchDoDate and drives the detail grids
' beside it. fnUpdateListLeft first sets dtTargetStart and dtTargetEnd to a sentinel date and
' calls fnUpdateDetail, which treats that date as a signal to empty every detail grid. It then
' fetches one DataTable of daily totals keyed by DoDate and Div, writes one grid row per day, and
' derives cost, margin, cumulative and rate columns from the cell text. fnUpdateDetail otherwise
' fills only the selected tab's grid for the target range. blnBeginEditTF and
' dgvList.fnDataUpdateTF are held True while the left grid is rebuilt.
Imports Quariza

Partial Public Class frmReportsList
    Inherits frm1MdiChildParentNew

#Region " listA - left "
    ''' <summary>
    ''' Rebuilds dgvList from scratch; it returns at once until blnFormLoadComplete is set, so calls
    ''' made while the form is still loading are ignored.
    ''' </summary>
    Private Sub fnUpdateListLeft()
        If blnFormLoadComplete = False Then Exit Sub

        Dim row As Integer = 0
        Dim lgDayMargin As Long = 0
        ' Running total of the daily margins; the second pass below reuses it as the value carried
        ' into rows with an empty cumulative cell.
        Dim lgTotalSum As Long = 0
        ' Day cursor for the row loop; it starts at the search start and advances one day per grid
        ' row.
        Dim dtRowStart As DateTime = dtpSearchDoDate.fnGetStartDate()

        Me.Cursor = Cursors.WaitCursor
        Try
            ' Stays True for the whole rebuild and is cleared in Finally, even when an exception
            ' is reported.
            blnBeginEditTF = True

            ' Setting both targets to the sentinel date makes fnUpdateDetail empty every detail
            ' grid instead of querying, so no detail from the previous range stays on screen.
            dtTargetStart = CDate("2010-01-01")
            dtTargetEnd = CDate("2010-01-01")
            Call fnUpdateDetail()

            dgvList.fnDataUpdateTF = True
            dgvList.Rows.Clear()

            ' All data for the range comes back in one result; its rows are later matched to grid
            ' days by DoDate text and split by the Div column.
            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_Menu_Sell_SELECT_FOR_Sta", _
            New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
            New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx), _
            New SqlClient.SqlParameter("@StartDate", dtpSearchDoDate.fnGetStartDate()), _
            New SqlClient.SqlParameter("@EndDate", dtpSearchDoDate.fnGetEndDate()))


            ' One row per calendar day, from the search start while the date is before the end
            ' value; the test is strict, so a day whose midnight equals the end value gets no row.
            Do While (dtRowStart < dtpSearchDoDate.fnGetEndDate())

                row = dgvList.Rows.Add(1)

                With dgvList.Rows(row)
                    For Each dgvCol As DataGridViewColumn In dgvList.Columns
                        Select Case dgvCol.Index
                            Case chADoDate.Index
                                ' This formatted text is also the key for the DoDate filter below,
                                ' so DF.fnFormatDate must produce the same text as the DoDate
                                ' values in dtDataTable, or no data row will match that day.
                                Dim S As String = DF.fnFormatDate(dtRowStart)
                                .Cells(dgvCol.Index).Value = S

                                If dtRowStart.DayOfWeek = DayOfWeek.Sunday Then
                                    .Cells(dgvCol.Index).Style.ForeColor = Color.OrangeRed
                                ElseIf dtRowStart.DayOfWeek = DayOfWeek.Saturday Then
                                    .Cells(dgvCol.Index).Style.ForeColor = Color.DodgerBlue
                                End If

                            Case Else
                                ' Every other cell starts as an empty string, which the arithmetic
                                ' below reads back through DF.fnFormatInteger.
                                .Cells(dgvCol.Index).Value = ""
                        End Select
                    Next
                End With

                dtRowStart = dtRowStart.AddDays(1)
            Loop

            ' With an empty result, the day rows keep only their dates here, and their cumulative
            ' cells are filled only by the second pass.
            If dtDataTable.Rows.Count > 0 Then
                Dim arrDataRows() As DataRow

                For Each dgvRowA As DataGridViewRow In dgvList.Rows
                    ' The filter string is built from the cell text, so each grid row gets every
                    ' Div row for that day.
                    arrDataRows = dtDataTable.Select("DoDate='" & dgvRowA.Cells(chADoDate.Index).Value & "'")

                    Dim idx As Integer
                    For idx = 0 To arrDataRows.Length - 1
                        Dim drRow As DataRow = arrDataRows(idx)

                        ' Net-of-tax mode subtracts GoodsTaxA from GoodsPriceA for every Div
                        ' except C. The change is written into dtDataTable's own row, so it is
                        ' applied once per refresh because the table is fetched again each time.
                        If rdoTax_False.Checked Then
                            If drRow.Item("Div") = "A" Or drRow.Item("Div") = "B" Or _
                            drRow.Item("Div") = "D" Or drRow.Item("Div") = "E" Or drRow.Item("Div") = "F" Then
                                drRow.Item("GoodsPriceA") = drRow.Item("GoodsPriceA") - drRow.Item("GoodsTaxA")
                            End If
                        End If

                        ' D and E both write to the stock column, and E is entered negated. If a
                        ' day has both, they are added together.
                        Select Case drRow.Item("Div")
                            ' A, B, F and C assign rather than add, so if a day has two rows of
                            ' the same Div, the later one replaces the earlier.
                            Case "A"
                                dgvRowA.Cells(chAPriceSell.Index).Value = DF.fnFormatComma(drRow.Item("GoodsPriceA"), 0, False, False)
                            Case "B"
                                dgvRowA.Cells(chAPriceBuy.Index).Value = DF.fnFormatComma(drRow.Item("GoodsPriceA"), 0, False, True)
                            Case "F"
                                dgvRowA.Cells(chAPriceBuyB.Index).Value = DF.fnFormatComma(drRow.Item("GoodsPriceA"), 0, False, False)
                            Case "C"
                                dgvRowA.Cells(chAPriceAttend.Index).Value = DF.fnFormatComma(drRow.Item("GoodsPriceA"), 0, False, False)
                                ' The attend value with VAT is GoodsPriceA plus GoodsPriceB, for
                                ' example 100,000 + 10,000 = 110,000; net-of-tax mode does not
                                ' change either value for C.
                                dgvRowA.Cells(chAPriceAttendVat.Index).Value = DF.fnFormatComma(drRow.Item("GoodsPriceA") + drRow.Item("GoodsPriceB"), 0, False, False)
                            Case "D"
                                dgvRowA.Cells(chAStockPrice.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(dgvRowA.Cells(chAStockPrice.Index).Value) + drRow.Item("GoodsPriceA"), 0, False, False)
                            Case "E"
                                dgvRowA.Cells(chAStockPrice.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(dgvRowA.Cells(chAStockPrice.Index).Value) + -1 * drRow.Item("GoodsPriceA"), 0, False, False)
                        End Select
                    Next

                    ' Total buy is the B purchase plus the net stock value from D and E, for
                    ' example 200,000 + 100,000 = 300,000.
                    dgvRowA.Cells(chAPriceBuyTot.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(dgvRowA.Cells(chAPriceBuy.Index).Value) + DF.fnFormatInteger(dgvRowA.Cells(chAStockPrice.Index).Value), 0, False, True)
                    ' Total cost adds total buy, the F purchase and the attend value with VAT.
                    dgvRowA.Cells(chAPriceABC.Index).Value = DF.fnFormatComma( _
                                                                DF.fnFormatInteger(dgvRowA.Cells(chAPriceBuyTot.Index).Value) + _
                                                                DF.fnFormatInteger(dgvRowA.Cells(chAPriceBuyB.Index).Value) + _
                                                                DF.fnFormatInteger(dgvRowA.Cells(chAPriceAttendVat.Index).Value), 0, False, True)
                    ' The etc and share amounts are percentages of the sell amount, taken from the
                    ' two rate boxes; for example 500,000 / 100 * 3 = 15,000 and 500,000 / 100 * 2
                    ' = 10,000.
                    dgvRowA.Cells(chAPriceEtc.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(dgvRowA.Cells(chAPriceSell.Index).Value) / 100 * txtPriceEtcRate.fnMoneyValue, 0, False, True)
                    dgvRowA.Cells(chAPriceShare.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(dgvRowA.Cells(chAPriceSell.Index).Value) / 100 * txtPriceShareRate.fnMoneyValue, 0, False, True)

                    ' lgDayMargin holds only this day's margin. For example,
                    ' 500,000 - 300,000 - 15,000 - 10,000 = 175,000.
                    lgDayMargin = DF.fnFormatInteger(dgvRowA.Cells(chAPriceSell.Index).Value) - _
                                    DF.fnFormatInteger(dgvRowA.Cells(chAPriceABC.Index).Value) - _
                                    DF.fnFormatInteger(dgvRowA.Cells(chAPriceEtc.Index).Value) - _
                                    DF.fnFormatInteger(dgvRowA.Cells(chAPriceShare.Index).Value)

                    dgvRowA.Cells(chAPriceMargin.Index).Value = DF.fnFormatComma(lgDayMargin, 2, False, True)
                    ' lgTotalSum carries across days in grid order, so chAPriceSum holds the
                    ' cumulative margin up to and including this day.
                    lgTotalSum += lgDayMargin
                    dgvRowA.Cells(chAPriceSum.Index).Value = DF.fnFormatComma(lgTotalSum, 0, False, False)

                    ' Rates are computed only when there are sales, which keeps the divisions
                    ' below off a zero denominator; days without sales keep empty rate cells.
                    If DF.fnFormatInteger(dgvRowA.Cells(chAPriceSell.Index).Value) > 0 Then
                        dgvRowA.Cells(chAPriceEtcRate.Index).Value = DF.fnFormatComma(txtPriceEtcRate.fnMoneyValue, 2, True, False)
                        dgvRowA.Cells(chAPriceShareRate.Index).Value = DF.fnFormatComma(txtPriceShareRate.fnMoneyValue, 2, True, False)
                        ' Each rate is the column value divided by sell, times 100; for example
                        ' 300,000 / 500,000 * 100 = 60.
                        dgvRowA.Cells(chAPriceBuyRate.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(dgvRowA.Cells(chAPriceBuy.Index).Value) / DF.fnFormatInteger(dgvRowA.Cells(chAPriceSell.Index).Value) * 100, 2, False, True)
                        dgvRowA.Cells(chAPriceBuyTotRate.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(dgvRowA.Cells(chAPriceBuyTot.Index).Value) / DF.fnFormatInteger(dgvRowA.Cells(chAPriceSell.Index).Value) * 100, 2, False, True)
                        dgvRowA.Cells(chAPriceBuyBRate.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(dgvRowA.Cells(chAPriceBuyB.Index).Value) / DF.fnFormatInteger(dgvRowA.Cells(chAPriceSell.Index).Value) * 100, 2, False, True)
                        dgvRowA.Cells(chAPriceAttendRate.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(dgvRowA.Cells(chAPriceAttend.Index).Value) / DF.fnFormatInteger(dgvRowA.Cells(chAPriceSell.Index).Value) * 100, 2, False, True)
                        dgvRowA.Cells(chAPriceAttendVatRate.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(dgvRowA.Cells(chAPriceAttendVat.Index).Value) / DF.fnFormatInteger(dgvRowA.Cells(chAPriceSell.Index).Value) * 100, 2, False, True)
                        dgvRowA.Cells(chAPriceABCRate.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(dgvRowA.Cells(chAPriceABC.Index).Value) / DF.fnFormatInteger(dgvRowA.Cells(chAPriceSell.Index).Value) * 100, 2, False, True)
                        ' The margin rate reads back the formatted margin cell; for example
                        ' 175,000 / 500,000 * 100 = 35.
                        dgvRowA.Cells(chAPriceMarginRate.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(dgvRowA.Cells(chAPriceMargin.Index).Value) / DF.fnFormatInteger(dgvRowA.Cells(chAPriceSell.Index).Value) * 100, 2, False, True)
                    End If
                Next
            End If

            ' These are the money columns handed to fnGridViewSum; the rate and cumulative columns
            ' are not in the list.
            Dim arrInteger As Integer() = {chAPriceSell.Index, chAPriceBuy.Index, chAPriceBuyTot.Index, chAPriceBuyB.Index, _
                    chAPriceAttend.Index, chAPriceAttendVat.Index, chAPriceEtc.Index, chAPriceABC.Index, chAPriceMargin.Index, _
                    chAPriceShare.Index, chAStockPrice.Index}

            ' The date column is passed as the label column together with the two label texts; the
            ' pass below fills only the rows whose cumulative cell is still empty after this call.
            fnGridViewSum(dgvList, -1, chADoDate.Index, arrInteger, "합계", "누계", chADoDate.Index)

            ' The second pass walks the rows in order, carries the last cumulative value forward
            ' into any row whose chAPriceSum cell is empty, and gives that row rates from its own
            ' cells.
            lgTotalSum = 0
            For Each dgvRowA As DataGridViewRow In dgvList.Rows
                ' A row counts as empty when the cell is Nothing or holds zero-length text; when
                ' dtDataTable had no rows, every day row is empty here and gets zero.
                If dgvRowA.Cells(chAPriceSum.Index).Value Is Nothing OrElse dgvRowA.Cells(chAPriceSum.Index).Value.ToString.Length = 0 Then
                    dgvRowA.Cells(chAPriceSum.Index).Value = DF.fnFormatComma(lgTotalSum, 2, False, False)

                    If DF.fnFormatInteger(dgvRowA.Cells(chAPriceSell.Index).Value) > 0 Then
                        dgvRowA.Cells(chAPriceEtcRate.Index).Value = DF.fnFormatComma(txtPriceEtcRate.fnMoneyValue, 2, True, False)
                        dgvRowA.Cells(chAPriceShareRate.Index).Value = DF.fnFormatComma(txtPriceShareRate.fnMoneyValue, 2, True, False)
                        dgvRowA.Cells(chAPriceBuyRate.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(dgvRowA.Cells(chAPriceBuy.Index).Value) / DF.fnFormatInteger(dgvRowA.Cells(chAPriceSell.Index).Value) * 100, 2, False, True)
                        dgvRowA.Cells(chAPriceBuyTotRate.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(dgvRowA.Cells(chAPriceBuyTot.Index).Value) / DF.fnFormatInteger(dgvRowA.Cells(chAPriceSell.Index).Value) * 100, 2, False, True)
                        dgvRowA.Cells(chAPriceBuyBRate.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(dgvRowA.Cells(chAPriceBuyB.Index).Value) / DF.fnFormatInteger(dgvRowA.Cells(chAPriceSell.Index).Value) * 100, 2, False, True)
                        dgvRowA.Cells(chAPriceAttendRate.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(dgvRowA.Cells(chAPriceAttend.Index).Value) / DF.fnFormatInteger(dgvRowA.Cells(chAPriceSell.Index).Value) * 100, 2, False, True)
                        dgvRowA.Cells(chAPriceAttendVatRate.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(dgvRowA.Cells(chAPriceAttendVat.Index).Value) / DF.fnFormatInteger(dgvRowA.Cells(chAPriceSell.Index).Value) * 100, 2, False, True)
                        dgvRowA.Cells(chAPriceABCRate.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(dgvRowA.Cells(chAPriceABC.Index).Value) / DF.fnFormatInteger(dgvRowA.Cells(chAPriceSell.Index).Value) * 100, 2, False, True)
                        dgvRowA.Cells(chAPriceMarginRate.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(dgvRowA.Cells(chAPriceMargin.Index).Value) / DF.fnFormatInteger(dgvRowA.Cells(chAPriceSell.Index).Value) * 100, 2, False, True)
                    End If
                Else
                    ' A filled row resets the carry to its own cumulative value, so an empty row
                    ' gets the total of the rows above it.
                    lgTotalSum = DF.fnFormatInteger(dgvRowA.Cells(chAPriceSum.Index).Value)
                End If
            Next

            dgvList.fnDataUpdateTF = False
        Catch ex As Exception
            ' Errors are reported with the form caption as context and are not rethrown; the grid
            ' keeps whatever rows were written before the failure.
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
            blnBeginEditTF = False
        End Try

    End Sub
#End Region

#Region " list detail "
    ''' <summary>
    ''' Loads detail for dtTargetStart to dtTargetEnd into the selected tab's grid only; the grids
    ''' on the other tabs are left as they are.
    ''' </summary>
    Private Sub fnUpdateDetail()
        ' The sentinel date set by fnUpdateListLeft means no day is targeted, so all five grids
        ' are emptied.
        If dtTargetStart = CDate("2010-01-01") Then
            dgvSell.Rows.Clear()
            dgvGoods.Rows.Clear()
            dgvPay.Rows.Clear()
            dgvAttend.Rows.Clear()
            dgvStock.Rows.Clear()
            Exit Sub
        End If

        ' Tab pages are told apart by TabIndex, so each page needs a distinct TabIndex; if two
        ' matched, the first Case would win.
        Select Case TabControl1.SelectedTab.TabIndex
            Case tpAttend.TabIndex
                fnUpdateList_Attend(dgvAttend, dtTargetStart, dtTargetEnd)
            Case tpObtainA.TabIndex
                fnUpdateList_Obtain(dgvGoods, dtTargetStart, dtTargetEnd)
            Case tpObtainB.TabIndex
                fnUpdateList_Pay(dgvPay, dtTargetStart, dtTargetEnd)
            Case tpSell.TabIndex
                fnUpdateList_Sell(dgvSell, dtTargetStart, dtTargetEnd)
            ' Selecting the close tab loads nothing.
            Case tpClose.TabIndex
            Case tpStock.TabIndex
                ' The month-start test uses dtTargetStart, but both ranges come from the search
                ' picker. When the target is the 1st, stock loads for the month before the search
                ' start; otherwise it loads for the search range itself.
                If dtTargetStart.Day = 1 Then
                    ' The range runs from one month before the search start to 23:59:59 of the day
                    ' before it. A search that starts on the 1st of the fourth month gives the 1st
                    ' of the third month through the last day of the third month.
                    fnUpdateList_Stock(dgvStock, dtpSearchDoDate.fnGetStartDate().AddMonths(-1), CDate(dtpSearchDoDate.fnGetStartDate().AddDays(-1).ToString("yyyy-MM-dd 23:59:59")))
                Else
                    fnUpdateList_Stock(dgvStock, dtpSearchDoDate.fnGetStartDate(), dtpSearchDoDate.fnGetEndDate())
                End If
        End Select

    End Sub
#End Region

End Class
