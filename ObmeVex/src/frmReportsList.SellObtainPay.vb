' Fills three report grids for the current company and member over a date range: sell entries,
' obtain details and pay entries, each from its own stored procedure. Each method exits until the
' form has finished loading, then clears the target grid and loads the query result into the
' form-level dtDataTable, which the three methods overwrite in turn. It adds one grid row per data
' row and copies values into columns whose DataPropertyName matches a data column, with special
' handling for price and date columns. The sell and obtain lists then append summary rows through
' mdCommonFunction.fnGridViewSum. A flag is raised while the grid is filled and lowered in
' Finally, so it is reset even when the query or formatting throws.
Imports Quariza

Partial Public Class frmReportsList
    Inherits ObmeVex.frm1MdiChildParentNew


    ''' <summary>
    ''' Loads sell entries, orders them by the grouping chosen with the rdoSumA radio set, and adds
    ''' total rows grouped the same way.
    ''' </summary>
    Private Sub fnUpdateList_Sell(ByVal dgvTarget As VistaGrid, ByVal dtStartDate As Date, ByVal dtEndDate As Date)
        ' Events fired during form setup can reach here, and leaving early keeps the grid and
        ' query untouched until loading is complete.
        If Not blnFormLoadComplete Then Exit Sub

        Dim intSearchOptionIdx As Integer = 0
        Dim strSumGridPre As String = ""

        ' The wait cursor is set before Try, yet Finally still restores it because every later
        ' step runs inside the Try.
        Me.Cursor = Cursors.WaitCursor

        Try
            ' Held True for the whole fill and cleared in Finally.
            Me.blnBeginEditTF = True

            dgvTarget.Rows.Clear()

            'SQL
            dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_Do_Menu_Sell_SELECT_FOR_Reports", _
                New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx), _
                New SqlClient.SqlParameter("@StartDate", dtStartDate), _
                New SqlClient.SqlParameter("@EndDate", dtEndDate), _
                New SqlClient.SqlParameter("@Keyword", txtKeyword.Text) _
             )

            ' Builds the DataTable sort string so rows come out ordered by the selected grouping
            ' key first. Choices C and E give the same order. Any other radio value leaves the
            ' string empty, and Select then returns rows in table order.
            Select Case DF.fnGetRadioValue(rdoSumA)
                Case "A"
                    strSumGridPre = "DoDate,TimeDIvName,CompanyNickName,TargetName"
                Case "B"
                    strSumGridPre = "TimeDIvName,CompanyNickName,TargetName,DoDate"
                Case "C"
                    strSumGridPre = "CompanyNickName,TimeDIvName,TargetName,DoDate"
                Case "D"
                    strSumGridPre = "TargetName,TimeDIvName,CompanyNickName,DoDate"
                Case "E"
                    strSumGridPre = "CompanyNickName,TimeDIvName,TargetName,DoDate"
            End Select

            'Data Grid View
            With dtDataTable
                If .Rows.Count > 0 Then
                    ' An empty filter selects every row, so this only reorders them.
                    Dim drSellArr As DataRow() = dtDataTable.Select("", strSumGridPre)

                    For Each drSell As DataRow In drSellArr
                        ' Rows.Add(1) adds a single row and returns its index, which the With
                        ' block then fills.
                        intSearchOptionIdx = dgvTarget.Rows.Add(1)

                        With dgvTarget.Rows(intSearchOptionIdx)

                            For Each dgvColumn As DataGridViewColumn In dgvTarget.Columns
                                Select Case dgvColumn.Index
                                    Case Me.SellGoodsPriceShow.Index
                                        ' The VB Or here evaluates all three comparisons. Tax
                                        ' types A, D and E show the stored price as is; any other
                                        ' type has 10% added, so 10000 is shown as 11000.
                                        If drSell("TaxDiv") = "A" Or drSell("TaxDiv") = "D" Or drSell("TaxDiv") = "E" Then
                                            .Cells(dgvColumn.Index).Value = DF.fnFormatComma(drSell("GoodsPriceShow"))
                                        Else
                                            .Cells(dgvColumn.Index).Value = DF.fnFormatComma(drSell("GoodsPriceShow") * 1.1)
                                        End If
                                    Case Me.SellGoodsPriceShowNon.Index
                                        ' Only tax type A is treated as tax-inclusive and divided
                                        ' back, so 11000 becomes 10000; other types show the
                                        ' stored price unchanged.
                                        If drSell("TaxDiv") = "A" Then
                                            .Cells(dgvColumn.Index).Value = DF.fnFormatComma(drSell("GoodsPriceShow") / 1.1)
                                        Else
                                            .Cells(dgvColumn.Index).Value = DF.fnFormatComma(drSell("GoodsPriceShow"))
                                        End If
                                    Case Me.SellDoDate.Index
                                        .Cells(dgvColumn.Index).Value = DF.fnFormatDate(drSell(dgvColumn.DataPropertyName))
                                    Case Else
                                        ' Grid columns with no matching data column are left blank
                                        ' rather than raising a missing-column error.
                                        If dtDataTable.Columns.Contains(dgvColumn.DataPropertyName) = True Then
                                            ' Right-aligned columns holding numeric values go
                                            ' through the comma formatter with 2 as the extra
                                            ' argument. Everything else is written as its string
                                            ' form.
                                            If dgvTarget.Columns(dgvColumn.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight AndAlso _
                                                    IsNumeric(drSell(dgvColumn.DataPropertyName)) = True Then
                                                .Cells(dgvColumn.Index).Value = DF.fnFormatComma(drSell(dgvColumn.DataPropertyName), 2)
                                            Else
                                                .Cells(dgvColumn.Index).Value = drSell(dgvColumn.DataPropertyName).ToString
                                            End If
                                        End If
                                End Select
                            Next
                        End With
                    Next


                End If
            End With

            ' These columns are totalled in each summary row. The radio choice below decides which
            ' column starts a new group.
            Dim arrSumColumnIdxs As Integer() = { _
                Me.SellGoodsCount.Index, Me.SellGoodsPriceNon.Index, Me.SellGoodsPrice.Index, Me.SellGoodsTax.Index _
            }

            ' Unlike the obtain list, the summary runs even when the query returned no rows. Only
            ' choices A to D add summary rows; choice E adds none.
            Select Case DF.fnGetRadioValue(rdoSumA)
                Case "A"
                    mdCommonFunction.fnGridViewSum(dgvTarget, Me.SellDoDate.Index, Me.SellCompanyNickName.Index, arrSumColumnIdxs, "[*]", "누계", Me.SellTargetName.Index)
                Case "B"
                    mdCommonFunction.fnGridViewSum(dgvTarget, Me.SellTimeDIvName.Index, Me.SellCompanyNickName.Index, arrSumColumnIdxs, "[*]", "누계", Me.SellTargetName.Index)
                Case "C"
                    mdCommonFunction.fnGridViewSum(dgvTarget, Me.SellCompanyNickName.Index, Me.SellCompanyNickName.Index, arrSumColumnIdxs, "[*]", "누계", Me.SellTargetName.Index)
                Case "D"
                    mdCommonFunction.fnGridViewSum(dgvTarget, Me.SellTargetName.Index, Me.SellCompanyNickName.Index, arrSumColumnIdxs, "[*]", "누계", Me.SellTargetName.Index)

            End Select

        Catch ex As Exception
            ' Failures are reported with the form caption instead of propagating, so the grid may
            ' be left partly filled.
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
            Me.blnBeginEditTF = False
        End Try
    End Sub

    ''' <summary>
    ''' Loads obtain details sorted by ReserveDate and, when any exist, adds summary rows keyed on
    ''' ReserveDate.
    ''' </summary>
    Private Sub fnUpdateList_Obtain(ByVal dgvTarget As VistaGrid, ByVal dtStartDate As Date, ByVal dtEndDate As Date)
        If Not blnFormLoadComplete Then Exit Sub

        Dim intSearchOptionIdx As Integer = 0
        Dim intRowSumStartIdx As Integer

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Held on the grid for the fill and cleared in Finally.
            dgvTarget.fnDataUpdateTF = True

            dgvTarget.Rows.Clear()

            'SQL
            dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_Do_Obtain_Detail_SELECT_FOR_OutputChart_Order", _
               New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
               New SqlClient.SqlParameter("@MemberIdxOut", VAR_MEMBER_Idx), _
               New SqlClient.SqlParameter("@StartDate", dtStartDate), _
               New SqlClient.SqlParameter("@EndDate", dtEndDate), _
               New SqlClient.SqlParameter("@GroupDiv", ""), _
               DF.fnSetTextFromDataRow(Nothing, txtKeyword) _
            )

            'Data Grid View
            With dtDataTable
                intRowSumStartIdx = 0
                If .Rows.Count > 0 Then
                    ' Sorting only by ReserveDate keeps rows for the same date adjacent, which the
                    ' ReserveDate-keyed summary call below groups on.
                    Dim drHopeArr As DataRow() = dtDataTable.Select("", "ReserveDate")

                    For Each drObtain As DataRow In drHopeArr
                        intSearchOptionIdx = dgvTarget.Rows.Add(1)

                        With dgvTarget.Rows(intSearchOptionIdx)
                            For Each dgvColumn As DataGridViewColumn In dgvTarget.Columns
                                Select Case dgvColumn.Index
                                    Case Me.ReserveDate.Index
                                        .Cells(dgvColumn.Index).Value = DF.fnFormatDate(drObtain(dgvColumn.DataPropertyName))
                                    Case Me.GoodsPriceShowNon.Index
                                        ' The price is divided by 1.1 when a tax amount is
                                        ' present, or when the price is zero and the tax type is
                                        ' A. For example, 22000 with GoodsTax 2000 shows 20000.
                                        ' Otherwise the shown price is taken as already tax-free.
                                        If drObtain("GoodsTax") > 0 OrElse (drObtain("GoodsPrice") = 0 And drObtain("TaxDiv") = "A") Then
                                            .Cells(dgvColumn.Index).Value = DF.fnFormatComma(drObtain("GoodsPriceShow") / 1.1)
                                        Else
                                            .Cells(dgvColumn.Index).Value = DF.fnFormatComma(drObtain("GoodsPriceShow"))
                                        End If
                                    Case Me.GoodsCount.Index
                                        ' GoodsCount always gets the two-argument formatting,
                                        ' regardless of alignment.
                                        .Cells(dgvColumn.Index).Value = DF.fnFormatComma(drObtain(dgvColumn.DataPropertyName), 2)
                                    Case Else
                                        If dtDataTable.Columns.Contains(dgvColumn.DataPropertyName) = True Then
                                            If dgvTarget.Columns(dgvColumn.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight AndAlso _
                                                    IsNumeric(drObtain(dgvColumn.DataPropertyName)) = True Then
                                                ' Unlike the sell and pay lists, right-aligned
                                                ' numeric columns here go through the formatter
                                                ' without a second argument.
                                                .Cells(dgvColumn.Index).Value = DF.fnFormatComma(drObtain(dgvColumn.DataPropertyName))
                                            Else
                                                .Cells(dgvColumn.Index).Value = drObtain(dgvColumn.DataPropertyName).ToString
                                            End If
                                        End If
                                End Select
                            Next
                        End With
                    Next

                    ' Totals BGoodsPrice, BGoodsTax and GoodsPriceTot, grouping on ReserveDate,
                    ' with GoodsName as the label column. It is called only when at least one row
                    ' was loaded, and it acts on dgvGoods, not on the dgvTarget argument.
                    mdCommonFunction.fnGridViewSum(dgvGoods, Me.ReserveDate.Index, Me.ReserveDate.Index, New Integer() {Me.BGoodsPrice.Index, Me.BGoodsTax.Index, Me.GoodsPriceTot.Index}, "합계", "누계", Me.GoodsName.Index)
                End If
            End With
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            ' The flag is cleared even on error so later edits on the grid are not treated as part
            ' of this fill.
            dgvTarget.fnDataUpdateTF = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Loads pay entries in the order the procedure returns them, with no sorting and no summary
    ''' rows.
    ''' </summary>
    Private Sub fnUpdateList_Pay(ByVal dgvTarget As VistaGrid, ByVal dtStartDate As Date, ByVal dtEndDate As Date)
        If Not blnFormLoadComplete Then Exit Sub

        Dim intSearchOptionIdx As Integer = 0

        Try
            Me.Cursor = Cursors.WaitCursor
            dgvTarget.fnDataUpdateTF = True

            dgvTarget.Rows.Clear()

            'SQL
            dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_Do_Menu_Pay_SELECT", _
                New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx), _
                New SqlClient.SqlParameter("@StartDate", dtStartDate), _
                New SqlClient.SqlParameter("@EndDate", dtEndDate), _
                DF.fnSetTextFromDataRow(Nothing, txtKeyword) _
             )

            'Data Grid View
            With dtDataTable
                If .Rows.Count > 0 Then
                    For Each drGoods As DataRow In .Rows
                        intSearchOptionIdx = dgvTarget.Rows.Add(1)

                        With dgvTarget.Rows(intSearchOptionIdx)
                            For Each dgvColumn As DataGridViewColumn In dgvTarget.Columns
                                Select Case dgvColumn.Index
                                    Case Me.GoodsPriceNon.Index
                                        ' The tax-free amount is worked out as GoodsPrice minus
                                        ' GoodsTax, so 11000 with tax 1000 shows 10000.
                                        .Cells(dgvColumn.Index).Value = DF.fnFormatComma(drGoods("GoodsPrice") - drGoods("GoodsTax"), 2)
                                    Case Else
                                        ' As in the other lists, only grid columns backed by a
                                        ' data column are filled; right-aligned numbers get
                                        ' two-argument formatting and all others are shown as
                                        ' text.
                                        If dtDataTable.Columns.Contains(dgvColumn.DataPropertyName) = True Then
                                            If dgvTarget.Columns(dgvColumn.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight AndAlso _
                                                    IsNumeric(drGoods(dgvColumn.DataPropertyName)) = True Then
                                                .Cells(dgvColumn.Index).Value = DF.fnFormatComma(drGoods(dgvColumn.DataPropertyName), 2)
                                            Else
                                                .Cells(dgvColumn.Index).Value = drGoods(dgvColumn.DataPropertyName).ToString
                                            End If
                                        End If
                                End Select

                            Next
                        End With
                    Next
                End If
            End With

        Catch ex As Exception
            ' Errors are reported and swallowed, and Finally then restores the grid flag and
            ' cursor.
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            dgvTarget.fnDataUpdateTF = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
