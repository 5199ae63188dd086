' Shows a money ledger for the current member over a chosen date range. A stored procedure returns
' transaction rows, and fnUpdateListDetail uses them to fill a detail grid with a running balance
' and set three summary labels. It then passes the same table to fnUpdateListDetailDay, which
' builds one list item per day with daily totals. Search, refresh, a date change, Enter in the
' keyword box and the sum checkbox all rerun that path, while the radio buttons only choose which
' view is visible. Option states are restored from a comma-separated config string on load and
' saved in the same slot order on close, and blnFormLoadComplete holds off refreshes until load
' has finished.
Imports Quariza

Public Class frmMoneyInput
    ''' <summary>
    ''' Final running balance from the last refresh, shown in the balance label; reset to 0 at the
    ''' start of each refresh.
    ''' </summary>
    Dim dblTotalPrice As Double = 0
    ''' <summary>
    ''' Holds the searched range as "yyyy-MM-dd~yyyy-MM-dd"; fnUpdateListDetail declares a local of
    ''' the same name, so it must write this field through Me.
    ''' </summary>
    Dim strDate As String = ""
    ''' <summary>
    ''' Sum of GoodsPrice over grid rows whose OrderNumber is not 0; reset at the start of each
    ''' refresh.
    ''' </summary>
    Dim dblTotalOutput As Double = 0


    Dim drMemberInfo As DataRow = Nothing
    Public Overrides Sub fnFormUpdate(ByVal intUpdateItem As frmMainMDI.UpdateFlage)
        Select Case intUpdateItem
            Case frmMainMDI.UpdateFlage.AllFormUpdate
        End Select
    End Sub

    ''' <summary>
    ''' Queries the ledger, fills dgvDetail row by row while carrying a balance, adds sum rows, then
    ''' fills empty balance cells with the balance carried from the row above, sets the labels and
    ''' rebuilds the day list.
    ''' </summary>
    Private Sub fnUpdateListDetail()
        '--------------------------------------------------------------------------------------------------
        'ㅇ검증 : 2012.06.xx
        '--------------------------------------------------------------------------------------------------
        If blnFormLoadComplete = False Then
            ' Returns without querying until frmLoad_Load sets blnFormLoadComplete, so events
            ' raised while options are being restored do not load data.
            Exit Sub
        End If
        Dim i As Integer = -1
        Dim iRow As Integer = -1
        ' Running balance carried down the grid: each non-H row adds GoodsPrice minus PayPrice.
        Dim dblPrice As Long = 0
        Dim dblRealPrice As Long = 0
        Dim dblGPrice As Long = 0
        Dim dblGTax As Long = 0
        Dim intMorGCount As Integer = 0
        ' Sum of PayPrice over rows with a nonzero OrderNumber, shown in the payment label.
        Dim dblTotalPay As Long = 0
        Dim strOrderDate As String = ""


        Dim strDate As String = ""
        Cursor = Cursors.WaitCursor
        Try
            ' The grid and both totals are cleared before the query, so a failed query leaves an
            ' empty grid and zero totals; fnDataUpdateTF stays set while rows are written and is
            ' reset in Finally.
            dgvDetail.Rows.Clear()
            dgvDetail.fnDataUpdateTF = True
            dblTotalOutput = 0
            dblTotalPrice = 0

            Me.strDate = dtpDate.fnGetStartDate.ToString("yyyy-MM-dd") & "~" & dtpDate.fnGetEndDate.ToString("yyyy-MM-dd")

            ' Each option checkbox is sent as a flag to the procedure, so changing one only takes
            ' effect on the next refresh; StoreIdx is always 0 here.
            dtDataTable = fnGetExecProcSELECT(Text, "USP_Do_SELECT_FOR_MoneyListDoPay", New System.Data.SqlClient.SqlParameter() _
                                 {New System.Data.SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                 New System.Data.SqlClient.SqlParameter("@StoreIdx", 0), _
                                 New System.Data.SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx), _
                                 New System.Data.SqlClient.SqlParameter("@StartDate", dtpDate.fnGetStartDate), _
                                 New System.Data.SqlClient.SqlParameter("@EndDate", dtpDate.fnGetEndDate), _
                                 New System.Data.SqlClient.SqlParameter("@UserIdx", VAR_USER_Idx), _
                                 New System.Data.SqlClient.SqlParameter("@ShowPrePrice", chkShowPrePrice.Checked), _
                                 New System.Data.SqlClient.SqlParameter("@ShowOutput", chkShowOutput.Checked), _
                                 New System.Data.SqlClient.SqlParameter("@ShowInput", chkShowInput.Checked), _
                                 New System.Data.SqlClient.SqlParameter("@ShowPayIn", chkShowPayIn.Checked), _
                                 New System.Data.SqlClient.SqlParameter("@ShowPayOut", chkShowPayOut.Checked), _
                                 New System.Data.SqlClient.SqlParameter("@ShowDeliver", chkShowInput.Checked), _
                                 New System.Data.SqlClient.SqlParameter("@ShowObtainTF", chkShowObtainTF.Checked), _
                                 New System.Data.SqlClient.SqlParameter("@ShowZeroCount", chkShowZeroCount.Checked), _
                                 New System.Data.SqlClient.SqlParameter("@ShowTaxTF", chkShowTaxTF.Checked), _
                                 New System.Data.SqlClient.SqlParameter("@ShowZeroPrice", chkShowZeroPrice.Checked) _
                                 })


            If dtDataTable.Rows.Count > 0 Then
                Dim dr As DataRow
                ' Keeps rows with a nonzero pay, a nonzero goods price or GoodsIdx above 2. The
                ' sort by date, code, goods name, std and index fixes the order in which the
                ' running balance accumulates.
                For Each dr In dtDataTable.Select("PayPrice<>0 OR GoodsPrice<>0 OR GoodsIdx>2", "DoDate, DoCode, GoodsName, GoodsStd, GoodsIdx")
                    ' Blanking the nickname writes into dtDataTable itself, so the day list built
                    ' later from the same table also sees the blank value.
                    If VAR_USER_AUTH_MemberIn = False Then
                        dr("CompanyNickName") = ""
                    End If
                    iRow = dgvDetail.Rows.Add(1)
                    With dgvDetail.Rows(iRow)
                        ' Keeps the source data row with the grid row under the key "DO".
                        .Tag = New MyCode("DO", dr)
                        ' Fills every column by index; the named cases need special formatting,
                        ' and all others are copied from the row field named by the column's
                        ' DataPropertyName.
                        For Each dcCol As DataGridViewColumn In dgvDetail.Columns
                            Select Case dcCol.Index
                                Case chrDoDate.Index
                                    .Cells(dcCol.Index).Value = DF.fnFormatDate(dr("DoDate"), DF.DateFormat.DateWeek_YY_MM_DD)
                                Case chrDocDate.Index
                                    .Cells(dcCol.Index).Value = DF.fnFormatDate(dr("DocDate"))
                                Case chrGoodsPriceShowNon.Index
                                    If dr("TaxDiv") = "A" Then
                                        ' For TaxDiv "A" the shown price is divided by 1.1 and
                                        ' printed with no decimals, e.g. 11,000 becomes 10,000;
                                        ' other values are shown unchanged.
                                        .Cells(dcCol.Index).Value = DF.fnFormatComma(dr("GoodsPriceShow") / 1.1, 0, False, True)
                                    Else
                                        .Cells(dcCol.Index).Value = DF.fnFormatComma(dr("GoodsPriceShow"), 0, False, True)
                                    End If
                                Case chrGoodsPriceNon.Index
                                    ' Net amount is price minus tax, e.g. GoodsPrice 11,000 with
                                    ' GoodsTax 1,000 shows 10,000.
                                    .Cells(dcCol.Index).Value = DF.fnFormatComma(dr("GoodsPrice") - dr("GoodsTax"), 0, False, True)
                                Case chrNotDiscountTF.Index
                                    ' Only a value of 1 gets the marker text in blue; every other
                                    ' value leaves the cell empty.
                                    If dr("NotDiscountTF") = 1 Then
                                        .Cells(dcCol.Index).Value = "제외"
                                        .Cells(dcCol.Index).Style.ForeColor = Color.DodgerBlue
                                    Else
                                        .Cells(dcCol.Index).Value = ""
                                    End If
                                Case chrObtainMemo.Index
                                    ' The obtain memo is hidden when the detail memo already
                                    ' contains it. InStr returns 1 for an empty search string, so
                                    ' an empty ObtainDetailMemo also gives a blank cell.
                                    If InStr(dr("DetailMemo").ToString, dr("ObtainDetailMemo").ToString) > 0 Then
                                        .Cells(dcCol.Index).Value = ""
                                    Else
                                        .Cells(dcCol.Index).Value = dr("ObtainDetailMemo").ToString
                                    End If
                                Case Else
                                    ' Right-aligned columns holding numeric values are formatted
                                    ' with two decimals; other values are copied as text, and
                                    ' columns with no matching field are left blank.
                                    If dtDataTable.Columns.Contains(dcCol.DataPropertyName) = True Then
                                        If dgvDetail.Columns(dcCol.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight _
                                            AndAlso IsNumeric(dr(dcCol.DataPropertyName)) Then
                                            .Cells(dcCol.Index).Value = DF.fnFormatComma(dr(dcCol.DataPropertyName), 2, False, False)
                                        Else
                                            .Cells(dcCol.Index).Value = dr(dcCol.DataPropertyName).ToString
                                        End If
                                    Else
                                        .Cells(dcCol.Index).Value = ""
                                    End If
                            End Select
                        Next

                        ' Rows with DoCode "I" or "F" get an orange-red type cell.
                        Select Case (dr("DoCode"))
                            Case "I"
                                .Cells(chrDoDivText.Index).Style.ForeColor = Color.OrangeRed
                            Case "F"
                                .Cells(chrDoDivText.Index).Style.ForeColor = Color.OrangeRed
                        End Select

                        ' Rows with OrderNumber 0 show blank amounts and stay out of the label
                        ' totals. They still move the running balance below.
                        If dr("OrderNumber") = 0 Then
                            .Cells(chrGoodsCount.Index).Value = ""
                            .Cells(chrGoodsPriceShow.Index).Value = ""
                            .Cells(chrGoodsPriceNon.Index).Value = ""
                            .Cells(chrGoodsTax.Index).Value = ""
                            .Cells(chrGoodsPrice.Index).Value = ""
                            .Cells(chrPayPrice.Index).Value = ""
                        Else
                            dblTotalOutput += dr("GoodsPrice")
                            dblTotalPay += dr("PayPrice")
                            dblRealPrice += dr("GoodsPrice")
                            If dr("GoodsTax") = 0 Then
                                dblGPrice += dr("GoodsPrice")
                            Else
                                dblGTax += dr("GoodsTax")
                            End If

                            If dr("GoodsIdx") > 2 Then
                                intMorGCount += 1
                            End If

                        End If

                        '--총금액 cell
                        If dr("DoCode") <> "H" Then
                            ' Rows with DoCode "H" add nothing to the balance. E.g. with a balance
                            ' of 5,000, a row with price 3,000 and pay 1,000 raises it to 7,000.
                            ' Rows with OrderNumber 0 still count here.
                            dblPrice += (dr("GoodsPrice") - dr("PayPrice"))
                        End If
                        ' Every data row shows the balance after itself, with two decimals.
                        .Cells(chrTotal.Index).Value = DF.fnFormatComma(dblPrice, 2, False, False)


                    End With
                    iRow += 1
                Next
                ' The last row's balance becomes the form-wide balance shown in the label.
                dblTotalPrice = dblPrice

                'Sum line
                If chkReqDocType_CSum.Checked Then
                    ' With the sum checkbox on, the DoDate column index is passed as the first two
                    ' arguments; otherwise -1 and the goods-name column are passed. Both calls sum
                    ' the same five amount columns.
                    fnGridViewSum(dgvDetail, chrDoDate.Index, chrDoDate.Index, _
                                      New Integer() {chrGoodsCount.Index, chrGoodsPriceNon.Index, chrGoodsTax.Index, chrGoodsPrice.Index, chrPayPrice.Index}, _
                                      "[*] 합계", "누계", chrGoodsName.Index)
                Else
                    fnGridViewSum(dgvDetail, -1, chrGoodsName.Index, _
                                      New Integer() {chrGoodsCount.Index, chrGoodsPriceNon.Index, chrGoodsTax.Index, chrGoodsPrice.Index, chrPayPrice.Index}, _
                                      "[*] 합계", "누계", chrGoodsName.Index)
                End If
                ' Second pass over all grid rows, including rows added by the sum call: any empty
                ' balance cell takes the balance of the row above. The first row only seeds the
                ' carried value.
                dblPrice = 0
                Dim dr2 As DataGridViewRow
                For Each dr2 In dgvDetail.Rows
                    ' Cells never written are Nothing; setting them to "" lets the ToString checks
                    ' below work on every row.
                    If dr2.Cells(chrTotal.Index).Value Is Nothing Then
                        dr2.Cells(chrTotal.Index).Value = ""
                    End If
                    If dr2.Index = 0 Then
                        If dr2.Cells(chrTotal.Index).Value.ToString.Length = 0 Then
                            dblPrice = 0
                        Else
                            dblPrice = DF.fnFormatInteger(dr2.Cells(chrTotal.Index).Value.ToString)
                        End If
                    Else
                        If dr2.Cells(chrTotal.Index).Value.ToString.Length = 0 Then
                            ' A balance filled in this pass is printed with no decimals, unlike
                            ' the two decimals used for data rows.
                            dr2.Cells(chrTotal.Index).Value = DF.fnFormatComma(dblPrice, 0, False, False)
                        End If
                        ' The carried balance is reparsed from the cell text, so the next row
                        ' continues from what is displayed.
                        dblPrice = DF.fnFormatInteger(dr2.Cells(chrTotal.Index).Value.ToString)
                    End If

                    ' In sum mode, an empty date cell takes the last date seen, except on the
                    ' final row, which keeps its empty date.
                    If chkReqDocType_CSum.Checked = True Then
                        If dr2.Cells(chrDoDate.Index).Value.ToString.Length = 0 _
                            AndAlso dr2.Index <> dgvDetail.Rows.Count - 1 Then
                            dr2.Cells(chrDoDate.Index).Value = strOrderDate
                        Else
                            strOrderDate = dr2.Cells(chrDoDate.Index).Value.ToString
                        End If
                    End If

                Next
            End If

            ' The trade and payment labels count only rows with a nonzero OrderNumber, while the
            ' balance label uses the running balance, which also includes OrderNumber 0 rows.
            lblText3.Text = "거래액:" & DF.fnFormatComma(dblTotalOutput, 2, False, False) & "원"
            lblText4.Text = "결제액:" & DF.fnFormatComma(dblTotalPay, 2, False, False) & "원"
            lblText5.Text = "잔액:" & DF.fnFormatComma(dblTotalPrice, 2, False, False) & "원"


            ' The day list is built from the whole result table, not from the rows filtered
            ' above. Rows with zero pay, zero price and GoodsIdx of 2 or less still appear here.
            fnUpdateListDetailDay(lvDetailDay, dtDataTable)


        Catch ex As Exception
            ' Any error is reported rather than thrown; Finally still resets fnDataUpdateTF and
            ' the cursor.
            FUNC_REPORT.fnErrorReport(Text, ex)
        Finally
            dgvDetail.fnDataUpdateTF = False
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Builds one list item per formatted date from dtTarget, excluding DoCode "H". The first row
    ''' of a date creates the item, and later rows of that date add into its subitem texts, which
    ''' are parsed, summed and reformatted.
    ''' </summary>
    Private Sub fnUpdateListDetailDay(ByVal lvListItem As Quariza.VistaList, ByVal dtTarget As DataTable)
        '--------------------------------------------------------------------------------------------------
        'ㅇ기능 : 리스트의 듯기
        'ㅇ검증 : 2012.06.xx
        '--------------------------------------------------------------------------------------------------
        Cursor = Cursors.WaitCursor
        Dim strDate As String = ""
        ' Running balance over all non-H rows of the table, ignoring the grid's filter.
        Dim lTotal As Long = 0

        Try
            lvListItem.BeginUpdate()
            lvListItem.Items.Clear()

            If dtTarget.Rows.Count > 0 Then
                Dim lvi As ListViewItem
                ' The sort by DoDate keeps each day's rows together, so comparing with the
                ' previous date is enough to detect a new day.
                For Each dr As DataRow In dtTarget.Select("DoCode<>'H'", "DoDate, DoCode")
                    lTotal += (dr("GoodsPrice") - dr("PayPrice"))
                    ' A different formatted date starts a new item.
                    If strDate = "" Or strDate <> DF.fnFormatDate(dr("DoDate")) Then
                        strDate = DF.fnFormatDate(dr("DoDate"))
                        lvi = lvListItem.Items.Add(DF.fnFormatDate(dr("DoDate"), DF.DateFormat.DateWeek_YY_MM_DD), 0)
                        '----key값 
                        lvi.Tag = New MyCode(strDate, dr)
                        ' The count starts at 0 for codes A, F and G and at 1 for other codes; H
                        ' rows never reach here because of the filter.
                        Select Case dr("DoCode").ToString
                            Case "A", "F", "G", "H"
                                lvi.SubItems.Add("0")
                            Case Else
                                lvi.SubItems.Add("1")
                        End Select

                        ' Subitems must be added in this order so they line up with the ch2 column
                        ' indexes used when later rows of the same day are added in.
                        lvi.SubItems.Add(DF.fnFormatComma(dr("GoodsPrice") - dr("GoodsTax"), 0, False, True))
                        lvi.SubItems.Add(DF.fnFormatComma(dr("GoodsTax"), 0, False, True))
                        lvi.SubItems.Add(DF.fnFormatComma(dr("GoodsPrice"), 0, False, True))
                        lvi.SubItems.Add(DF.fnFormatComma(dr("PayPrice"), 0, False, True))
                        lvi.SubItems.Add(DF.fnFormatComma(lTotal, 0, False, False))
                    Else
                        ' Because rows are sorted by date, the last item is always the current
                        ' day's item.
                        lvi = lvListItem.Items(lvListItem.Items.Count - 1)
                        Select Case dr("DoCode").ToString
                            Case "A", "F", "G", "H"
                            Case Else
                                ' Only codes other than A, F, G and H raise the day's count.
                                lvi.SubItems(ch2GoodsCount.Index).Text = DF.fnFormatComma(DF.fnFormatInteger(lvi.SubItems(ch2GoodsCount.Index).Text) + 1, 0, False, True)
                        End Select
                        ' Each sum is parsed back from text and reformatted with no decimals, e.g.
                        ' "10,000" plus a row net of 2,500 becomes "12,500".
                        lvi.SubItems(ch2GoodsPrice.Index).Text = DF.fnFormatComma(DF.fnFormatInteger(lvi.SubItems(ch2GoodsPrice.Index).Text) + dr("GoodsPrice") - dr("GoodsTax"), 0, False, True)
                        lvi.SubItems(ch2GoodsTax.Index).Text = DF.fnFormatComma(DF.fnFormatInteger(lvi.SubItems(ch2GoodsTax.Index).Text) + dr("GoodsTax"), 0, False, True)
                        lvi.SubItems(ch2GoodsPriceSum.Index).Text = DF.fnFormatComma(DF.fnFormatInteger(lvi.SubItems(ch2GoodsPriceSum.Index).Text) + dr("GoodsPrice"), 0, False, True)
                        lvi.SubItems(ch2PricePay.Index).Text = DF.fnFormatComma(DF.fnFormatInteger(lvi.SubItems(ch2PricePay.Index).Text) + dr("PayPrice"), 0, False, True)
                        ' The day's balance is overwritten with the balance after the latest row,
                        ' so it ends as the closing balance for that day.
                        lvi.SubItems(ch2Total.Index).Text = DF.fnFormatComma(lTotal, 0, False, False)
                    End If
                Next
                '줄계추가
                fnListViewSum(lvListItem, -1, ch2DoDate.Index, _
                                  New Integer() {ch2GoodsCount.Index, ch2GoodsPrice.Index, ch2GoodsTax.Index, ch2GoodsPriceSum.Index, ch2PricePay.Index}, _
                                  -1, "누계", -1)

                ' Same carry-forward pass as the grid: empty balance texts, such as on items added
                ' by the sum call, take the value from the item above.
                lTotal = 0
                For Each lvItem As ListViewItem In lvListItem.Items
                    If lvItem.Index = 0 Then
                        If lvItem.SubItems(ch2Total.Index).Text.Length = 0 Then
                            lTotal = 0
                        Else
                            lTotal = DF.fnFormatInteger(lvItem.SubItems(ch2Total.Index).Text)
                        End If
                    Else
                        If lvItem.SubItems(ch2Total.Index).Text.Length = 0 Then
                            lvItem.SubItems(ch2Total.Index).Text = DF.fnFormatComma(lTotal, 0, False, False)
                        End If
                        lTotal = DF.fnFormatInteger(lvItem.SubItems(ch2Total.Index).Text)
                    End If
                Next
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Text, ex)
        Finally
            ' EndUpdate runs in Finally to pair with BeginUpdate even if filling fails.
            lvListItem.EndUpdate()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Saves option states as one comma-separated string. The slot order 0 to 8 here must match the
    ''' indexes read back in frmLoad_Load, and Booleans are written as "True" or "False". Nothing is
    ''' saved if load never completed.
    ''' </summary>
    Private Sub frmMoneyInput_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If blnFormLoadComplete = False Then
            Exit Sub
        End If
        Dim strFormCfg As String = ""

        strFormCfg &= rdoGoodsDiv_A.Checked & ","
        strFormCfg &= chkShowZeroCount.Checked & ","
        strFormCfg &= chkShowZeroPrice.Checked & ","
        strFormCfg &= chkShowTaxTF.Checked & ","
        strFormCfg &= chkShowInput.Checked & ","
        strFormCfg &= chkShowOutput.Checked & ","
        strFormCfg &= chkShowPayIn.Checked & ","
        strFormCfg &= chkShowPayOut.Checked & ","
        strFormCfg &= DF.fnGetRadioValue(rdoReqDocType) & ","
        fnSetFormCfg(Me.Name, strFormCfg)
    End Sub

    ''' <summary>
    ''' Before the 10th of the month the previous month is shown, e.g. on the 7th the range covers
    ''' last month; from the 10th on it covers the current month.
    ''' </summary>
    Private Sub frmLoad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '오늘일 10일 전이면 전달의 원장을 
        If Now.Day < 10 Then
            dtpDate.fnSetMonthStart = Now.AddMonths(-1)
            dtpDate.fnSetMonthEnd = Now.AddMonths(-1)
        Else
            dtpDate.fnSetMonthStart = Now
            dtpDate.fnSetMonthEnd = Now
        End If
        ' Restores the saved grid column layout for this form.
        Call fnListSizeLoad(dgvDetail, Me.Name)
        ' Without member permission the nickname column is hidden; fnUpdateListDetail also blanks
        ' its values.
        If VAR_USER_AUTH_MemberIn = False Then
            chrCompanyNickName.HeaderText = "chrCompanyNickName"
            chrCompanyNickName.Visible = False
        End If
        dgvDetail.ContextMenuStrip = ContextMenuStrip2
        Dim strFormCfg As String = fnGetFormCfg(Me.Name)
        '상품표시형식
        fnSetFormCfgItem(strFormCfg, 0, rdoGoodsDiv_A, rdoGoodsDiv_B)
        fnSetFormCfgItem(strFormCfg, 1, chkShowZeroCount)
        fnSetFormCfgItem(strFormCfg, 2, chkShowZeroPrice)
        fnSetFormCfgItem(strFormCfg, 3, chkShowTaxTF)
        fnSetFormCfgItem(strFormCfg, 4, chkShowInput)
        fnSetFormCfgItem(strFormCfg, 5, chkShowOutput)
        fnSetFormCfgItem(strFormCfg, 6, chkShowPayIn)
        fnSetFormCfgItem(strFormCfg, 7, chkShowPayOut)
        fnSetFormCfgItem(strFormCfg, 8, rdoReqDocType)

        ' Set only after all option controls are restored, so the guarded handlers ignore changes
        ' made during load. Load itself runs no query; the lists fill on the first search,
        ' refresh, date change or Enter in the keyword box.
        blnFormLoadComplete = True
        Try
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Text, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Option A shows the day list and option C shows the grid. Option B matches neither branch, so
    ''' choosing it keeps whichever view was visible before.
    ''' </summary>
    Private Sub rdoReqDocType_B_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles rdoReqDocType_C.CheckedChanged, rdoReqDocType_B.CheckedChanged, rdoReqDocType_A.CheckedChanged
        '-----------------------------------------------------------------------------
        'ㅇ수정 : 2012..xx
        '----------------------------------------------------------------------------
        If rdoReqDocType_A.Checked Then
            dgvDetail.Visible = False
            lvDetailDay.Visible = True
        ElseIf rdoReqDocType_C.Checked Then
            dgvDetail.Visible = True
            lvDetailDay.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The sum layout is built during the query pass, so toggling it reruns the whole refresh;
    ''' changes made during load are ignored.
    ''' </summary>
    Private Sub chkReqDocType_CSum_CheckedChanged(sender As Object, e As EventArgs) Handles chkReqDocType_CSum.CheckedChanged
        If blnFormLoadComplete = False Then
            Exit Sub
        End If
        fnUpdateListDetail()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParentRefresh.Click
        fnUpdateListDetail()
    End Sub


    ''' <summary>
    ''' Search button, date-range changes and Enter in the keyword box all share this full refresh.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click, dtpDate.evDateValueChanged, txtKeyword.evKeyEnter
        fnUpdateListDetail()
    End Sub
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParentExcel.Click
        '--------------------------------------------------------------------------------------------------
        '임포트 엑셀을 만든다.
        '작성일 : 2010.
        '--------------------------------------------------------------------------------------------------

        Try
            ' Exports only the detail grid, not the day list, then logs the action.
            Quariza.DF.fnExcelOutput(dgvDetail, Text)
            FUNC_REPORT.fnAddWorking(Text, FUNC_REPORT.WorkingLogDiv.Run, "리스트 엑셀출력-오른쪽")
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Text, ex)
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParentPrint.Click
        '-----------------------------------------------------------------------------
        'ㅇ이용 : 아이콘 클릭
        'ㅇ수정 : 2012.07.xx
        '----------------------------------------------------------------------------
        Dim lstParam As New ArrayList
        '발주서/발주확인서 0:발주서, 1:발주확인서
        lstParam.Add(New MyCode("", New Object() {VAR_MEMBER_Idx, 0, blnModifyTF}))
    End Sub

    Private Sub btnOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOption2.Click
        ' Toggles the option panel and brings it to the front so it is drawn above the lists.
        pnlOptionDetail2.Visible = Not pnlOptionDetail2.Visible
        If pnlOptionDetail2.Visible Then
            pnlOptionDetail2.BringToFront()
        End If
    End Sub

End Class
