' Fills the date grid (dgvDate) and the goods grid (dgvGoods) of the estimate form from
' stored-procedure results and turns each data row into display text, price formats, status labels
' and read-only cells. A left-side refresh runs the date-level query for the range in
' dtpSearchDoDate, saves that range in dtDateStart and dtDateEnd, and reselects the row whose date
' matches strSelect. fnUpdateInfo then reloads dgvGoods for the saved range rather than the
' picker's current value. fnUpdateInfo_OrderExcel appends rows for one order-excel entry with the
' same column mapping, already ticked for selection. Both grids' fnDataUpdateTF flags are raised
' only while rows are being rebuilt.
Imports System.Math
Imports System.Data.SqlClient
Imports Quariza.DF
Imports ObmeVex.FUNC_REPORT
Imports ObmeVex.mdGlobalVars
Imports ObmeVex.TableMapping

Partial Public Class frmEstimateReg2 : Inherits frm1MdiChildParentNew

    ''' <summary>
    ''' Only the Left flag triggers work, through fnUpdateInfoLeft; every other update flag is
    ''' accepted and ignored.
    ''' </summary>
    Public Overrides Sub fnFormUpdate(ByVal intUpdateItem As frmMainMDI.UpdateFlage)
        Select Case intUpdateItem
            Case frmMainMDI.UpdateFlage.Left
                fnUpdateInfoLeft()

            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' intRowInsert stays -1 unless a loaded row's formatted ReserveDate equals strSelect, and the
    ''' reselection step after the Try block branches on that.
    ''' </summary>
    Private Sub fnUpdateInfoLeft()
        Dim intRowInsert As Integer = -1

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The procedure takes the company, the status combo, the picker's start and end dates,
            ' the keyword and the two check boxes, plus the member index; the control-based
            ' entries come from fnSetTextFromDataRow.
            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_Estimate_Detail_SELECT_For_Order_Date",
                New System.Data.SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                fnSetTextFromDataRow(Nothing, cboEstimateStatus),
                New System.Data.SqlClient.SqlParameter("@StartDate", dtpSearchDoDate.fnGetStartDate),
                New System.Data.SqlClient.SqlParameter("@EndDate", dtpSearchDoDate.fnGetEndDate),
                fnSetTextFromDataRow(Nothing, txtKeyword),
                fnSetTextFromDataRow(Nothing, chkOnyValidTF),
                fnSetTextFromDataRow(Nothing, chkShowZeroCount),
                New System.Data.SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx))

            Dim intRowIdx As Integer = 0

            Dim RowInsert As Integer = 0

            ' Saved so that a later fnUpdateInfo queries exactly the range this grid was built
            ' from, even if the picker is changed afterwards.
            dtDateStart = dtpSearchDoDate.fnGetStartDate
            dtDateEnd = dtpSearchDoDate.fnGetEndDate

            ' Raised on both grids before their rows are cleared and refilled, and lowered in
            ' Finally so the flags are reset even when the query or fill throws.
            dgvDate.fnDataUpdateTF = True
            dgvGoods.fnDataUpdateTF = True

            dgvDate.Rows.Clear()
            dgvGoods.Rows.Clear()

            ' The pending-deletion lists are emptied along with the grids, since they refer to
            ' rows that no longer exist.
            aryDeleteRowEstimate.Clear()
            aryDeleteRowObtain.Clear()

            For Each dtDataRow As DataRow In dtDataTable.Rows
                RowInsert = dgvDate.Rows.Add(1)
                With dgvDate.Rows(RowInsert)
                    ' Every grid column is filled by its DataPropertyName; a column with no
                    ' matching result column is left empty.
                    For Each DGVCol As DataGridViewColumn In dgvDate.Columns
                        Select Case DGVCol.Index
                            Case memReserveDate.Index
                                ' The date column always goes through fnFormatDate, whatever its
                                ' alignment.
                                .Cells(DGVCol.Index).Value = fnFormatDate(dtDataRow.Item(DGVCol.DataPropertyName))
                            Case Else
                                If dtDataTable.Columns.Contains(DGVCol.DataPropertyName) = True Then
                                    ' Right-aligned columns holding numeric values get comma
                                    ' formatting with 2 decimals; everything else is shown as its
                                    ' plain ToString text.
                                    If dgvDate.Columns(DGVCol.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight AndAlso IsNumeric(dtDataRow.Item(DGVCol.DataPropertyName)) = True Then
                                        .Cells(DGVCol.Index).Value = fnFormatComma(dtDataRow.Item(DGVCol.DataPropertyName), 2)
                                    Else
                                        .Cells(DGVCol.Index).Value = dtDataRow.Item(DGVCol.DataPropertyName).ToString
                                    End If
                                End If
                        End Select
                    Next

                    ' Compared as formatted text, so strSelect has to hold a date in the same
                    ' format fnFormatDate produces.
                    If fnFormatDate(dtDataRow.Item("ReserveDate")) = strSelect Then
                        intRowInsert = RowInsert
                    End If
                End With
            Next

            ' Hands the three count columns (registered, non, non-C) and the texts "합계" and "누계"
            ' to fnGridViewSum, with the date column as the label column.
            fnGridViewSum(dgvDate, -1, memReserveDate.Index, {memCountReg.Index, memCountNon.Index, memCountNonC.Index}, "합계", "누계", memReserveDate.Index)

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally
            ' Clearing the current cell leaves no selection after the refill; the reselect below
            ' runs only after the flags are lowered and the cursor is restored.
            dgvDate.CurrentCell = Nothing

            dgvDate.fnDataUpdateTF = False
            dgvGoods.fnDataUpdateTF = False
            Me.Cursor = Cursors.Default
        End Try
        ' A strSelect of "-1" means no reselection; otherwise the matching date row is selected,
        ' or the grid's last row when no date matched.
        If strSelect <> "-1" Then
            If intRowInsert >= 0 Then
                fnGridViewCellSelect(dgvDate, memReserveDate.Index, intRowInsert)
            Else
                fnGridViewCellSelect(dgvDate, memReserveDate.Index, dgvDate.Rows.Count - 1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds dgvGoods for the range saved by the last fnUpdateInfoLeft, sets each row's
    ''' editability and status text, and totals the item count and price in lblText3 and lblText4.
    ''' </summary>
    Private Sub fnUpdateInfo()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Passes the same kinds of filters as the date query, in a different order, but uses
            ' dtDateStart and dtDateEnd instead of reading the picker.
            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_Estimate_Detail_SELECT_For_Order",
                New System.Data.SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                New System.Data.SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
                fnSetTextFromDataRow(Nothing, cboEstimateStatus),
                New System.Data.SqlClient.SqlParameter("@StartDate", dtDateStart),
                New System.Data.SqlClient.SqlParameter("@EndDate", dtDateEnd),
                fnSetTextFromDataRow(Nothing, txtKeyword),
                fnSetTextFromDataRow(Nothing, chkShowZeroCount),
                fnSetTextFromDataRow(Nothing, chkOnyValidTF))

            Dim intRowIdx As Integer = 0

            ' Running total of each row's GoodsPrice, shown in lblText4 after the loop.
            Dim GoodsPrice As Integer = 0
            Dim RowInsert As Integer = 0

            dgvGoods.fnDataUpdateTF = True
            dgvGoods.Rows.Clear()

            aryDeleteRowEstimate.Clear()
            aryDeleteRowObtain.Clear()

            ' The filter string becomes "ObtainValidTF=True OR False=True" when the box is
            ' checked, keeping only valid rows, or "…OR False=False" when unchecked, keeping all
            ' rows; rows come out sorted by ReserveDate.
            For Each dtDataRow As DataRow In dtDataTable.Select("ObtainValidTF=True OR False=" & chkOnyValidTF.Checked, "ReserveDate")
                RowInsert = dgvGoods.Rows.Add(1)
                With dgvGoods.Rows(RowInsert)

                    For Each DGVCol As DataGridViewColumn In dgvGoods.Columns

                        ' Rows that are invalid, already output (OutputTF > 0), or rejected before
                        ' any obtain (ObtainIdx = 0 and status "C") lock every cell except the
                        ' selection check box.
                        If CBool(dtDataRow.Item("ObtainValidTF") = False OrElse dtDataRow.Item("OutputTF") > 0) OrElse CBool(dtDataRow.Item("ObtainIdx") = 0 And dtDataRow.Item("EstimateStatus") = "C") Then
                            Select Case DGVCol.Index
                                Case SelectTF.Index
                                Case Else
                                    .Cells(DGVCol.Index).ReadOnly = True
                            End Select

                        Else
                            ' Rows already linked to an obtain date stay editable only in the
                            ' select, count, reserve date, school nickname, target name and memo
                            ' columns; other rows keep all cells editable.
                            If dtDataRow.Item("ObtainDateIdx") > 0 Then
                                Select Case DGVCol.Index
                                    Case SelectTF.Index, GoodsCount.Index, ReserveDate.Index, SchoolNickName.Index, TargetName.Index, DetailMemo.Index
                                    Case Else
                                        .Cells(DGVCol.Index).ReadOnly = True
                                End Select
                            End If
                        End If

                        Select Case DGVCol.Index
                            Case SelectTF.Index
                                ' Every row starts unticked, so a refresh drops any previous
                                ' selection.
                                .Cells(DGVCol.Index).Value = False
                            Case OrderTF.Index, OutputTF.Index
                                ' Count-like flags show "○" for any value above zero; PrintLabelTF
                                ' and ObtainValidTF are compared to True instead.
                                If dtDataRow.Item(DGVCol.DataPropertyName) > 0 Then
                                    .Cells(DGVCol.Index).Value = "○"
                                Else
                                    .Cells(DGVCol.Index).Value = ""
                                End If
                            Case PrintLabelTF.Index, ObtainValidTF.Index
                                If dtDataRow.Item(DGVCol.DataPropertyName) = True Then
                                    .Cells(DGVCol.Index).Value = "○"
                                Else
                                    .Cells(DGVCol.Index).Value = ""
                                End If
                            ' The earlier Case already includes PrintLabelTF.Index, and Select
                            ' Case runs only the first matching branch, so the PrintCartTF test
                            ' here is never reached.
                            Case PrintLabelTF.Index
                                If dtDataRow.Item(DGVCol.DataPropertyName) > 0 Or dtDataRow.Item("PrintCartTF") > 0 Then
                                    .Cells(DGVCol.Index).Value = "○"
                                Else
                                    .Cells(DGVCol.Index).Value = ""
                                End If
                            Case ObtainStatus.Index
                                ' Status order: a linked obtain date shows "수정요청" (orange) when
                                ' ModifyOrderTF > 0, else "완료" (blue); unlinked rows show "반려"
                                ' (orange) for status "C", else "수정요청" or "대기" in green.
                                If dtDataRow.Item("ObtainDateIdx") > 0 Then
                                    If dtDataRow.Item("ModifyOrderTF") > 0 Then
                                        .Cells(DGVCol.Index).Value = "수정요청"
                                        .Cells(DGVCol.Index).Style.ForeColor = Color.OrangeRed
                                    Else
                                        .Cells(DGVCol.Index).Value = "완료"
                                        .Cells(DGVCol.Index).Style.ForeColor = Color.DodgerBlue
                                    End If
                                Else
                                    Select Case dtDataRow.Item("EstimateStatus").ToString
                                        Case "C"
                                            .Cells(DGVCol.Index).Value = "반려"
                                            .Cells(DGVCol.Index).Style.ForeColor = Color.OrangeRed
                                        Case Else
                                            ' A row counts as a modification request when
                                            ' DetailIdxPrePre or ModifyOrderTF is above zero.
                                            If dtDataRow.Item("DetailIdxPrePre") > 0 Or dtDataRow.Item("ModifyOrderTF") > 0 Then
                                                .Cells(DGVCol.Index).Value = "수정요청"
                                            Else
                                                .Cells(DGVCol.Index).Value = "대기"
                                            End If
                                            .Cells(DGVCol.Index).Style.ForeColor = Color.Green
                                    End Select
                                End If

                            Case ReserveDate.Index, DoDate.Index
                                .Cells(DGVCol.Index).Value = fnFormatDate(dtDataRow.Item(DGVCol.DataPropertyName))
                            Case GoodsPriceOrder.Index
                                .Cells(DGVCol.Index).Value = fnFormatComma(dtDataRow.Item(DGVCol.DataPropertyName), 2)
                            Case GoodsPriceShowNon.Index
                                ' For TaxDiv "A" the shown price is treated as tax-inclusive and
                                ' divided by 1.1 with no decimals, e.g. 11,000 becomes 10,000;
                                ' other tax types show the price unchanged with 2 decimals.
                                If dtDataRow.Item("TaxDiv") = "A" Then
                                    .Cells(DGVCol.Index).Value = fnFormatComma(dtDataRow.Item("GoodsPriceShow") / 1.1, 0)
                                Else
                                    .Cells(DGVCol.Index).Value = fnFormatComma(dtDataRow.Item("GoodsPriceShow"), 2)
                                End If
                            Case GoodsPriceNon.Index
                                ' Net price is GoodsPrice minus GoodsTax, e.g. 11,000 − 1,000
                                ' gives 10,000.
                                .Cells(DGVCol.Index).Value = fnFormatComma(dtDataRow.Item("GoodsPrice") - dtDataRow.Item("GoodsTax"), 2)
                            Case PointOrderTF.Index
                                ' The cell is addressed by column name here rather than index;
                                ' both point at the same cell.
                                If dtDataRow.Item("PointOrderTF") = True Then
                                    .Cells(DGVCol.Name).Value = "가능"
                                Else
                                    .Cells(DGVCol.Name).Value = "불가능"
                                End If

                            Case Else
                                If dtDataTable.Columns.Contains(DGVCol.DataPropertyName) = True Then
                                    If dgvGoods.Columns(DGVCol.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight AndAlso IsNumeric(dtDataRow.Item(DGVCol.DataPropertyName)) = True Then
                                        .Cells(DGVCol.Index).Value = fnFormatComma(dtDataRow.Item(DGVCol.DataPropertyName), 2)
                                    Else
                                        .Cells(DGVCol.Index).Value = dtDataRow.Item(DGVCol.DataPropertyName).ToString
                                    End If
                                End If
                        End Select
                    Next
                End With

                ' Added once per grid row, after all its columns, so the total covers exactly the
                ' rows that passed the filter.
                GoodsPrice = GoodsPrice + dtDataRow.Item("GoodsPrice")
                intRowIdx += 1
            Next

            ' intRowIdx counts filtered rows, so the item label matches the rows shown in
            ' dgvGoods.
            lblText3.Text = "품목 " & fnFormatComma(intRowIdx, 2) & "건"
            lblText4.Text = "합계 " & fnFormatComma(GoodsPrice, 0) & "원"

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally
            dgvGoods.CurrentCell = Nothing

            dgvGoods.fnDataUpdateTF = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Appends the detail rows of one order-excel entry to dgvGoods without clearing it first, so
    ''' any rows already present stay.
    ''' </summary>
    Private Sub fnUpdateInfo_OrderExcel(ByVal intOrderExcelDateIdx As Integer, ByVal intOrderExcelIdx As Integer)
        Dim intRowInsert As Integer = 0

        Try
            ' Only company, date index, order-excel index and member index are sent; the form's
            ' search filters play no part here.
            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_OrderExcel_Detail_SELECT2",
                New System.Data.SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                New System.Data.SqlClient.SqlParameter("@DateIdx", intOrderExcelDateIdx),
                New System.Data.SqlClient.SqlParameter("@OrderExcelIdx", intOrderExcelIdx),
                New System.Data.SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx)
                )

            For Each dtDataRow As DataRow In dtDataTable.Rows
                intRowInsert = dgvGoods.Rows.Add(1)
                With dgvGoods.Rows(intRowInsert)
                    For Each DGVCol As DataGridViewColumn In dgvGoods.Columns

                        Select Case DGVCol.Index

                            Case SelectTF.Index
                                ' Unlike fnUpdateInfo, appended rows start ticked, and no
                                ' read-only rules are applied to their cells.
                                .Cells(DGVCol.Index).Value = True

                            Case OrderTF.Index, OutputTF.Index
                                If dtDataRow.Item(DGVCol.DataPropertyName) > 0 Then
                                    .Cells(DGVCol.Index).Value = "○"
                                Else
                                    .Cells(DGVCol.Index).Value = ""
                                End If
                            Case PrintLabelTF.Index, ObtainValidTF.Index
                                If dtDataRow.Item(DGVCol.DataPropertyName) = True Then
                                    .Cells(DGVCol.Index).Value = "○"
                                Else
                                    .Cells(DGVCol.Index).Value = ""
                                End If
                            ' As in fnUpdateInfo, PrintLabelTF is already matched by the preceding
                            ' Case, so this branch never runs.
                            Case PrintLabelTF.Index
                                If dtDataRow.Item(DGVCol.DataPropertyName) > 0 Or dtDataRow.Item("PrintCartTF") > 0 Then
                                    .Cells(DGVCol.Index).Value = "○"
                                Else
                                    .Cells(DGVCol.Index).Value = ""
                                End If

                            ' Same status rules as fnUpdateInfo, except that a waiting row shows
                            ' an empty cell instead of "대기".
                            Case ObtainStatus.Index
                                If dtDataRow.Item("ObtainDateIdx") > 0 Then
                                    If dtDataRow.Item("ModifyOrderTF") > 0 Then
                                        .Cells(DGVCol.Index).Value = "수정요청"
                                        .Cells(DGVCol.Index).Style.ForeColor = Color.OrangeRed
                                    Else
                                        .Cells(DGVCol.Index).Value = "완료"
                                        .Cells(DGVCol.Index).Style.ForeColor = Color.DodgerBlue
                                    End If
                                Else
                                    Select Case dtDataRow.Item("EstimateStatus").ToString
                                        Case "C"
                                            .Cells(DGVCol.Index).Value = "반려"
                                            .Cells(DGVCol.Index).Style.ForeColor = Color.OrangeRed
                                        Case Else
                                            If dtDataRow.Item("DetailIdxPrePre") > 0 Or dtDataRow.Item("ModifyOrderTF") > 0 Then
                                                .Cells(DGVCol.Index).Value = "수정요청"
                                            Else
                                                .Cells(DGVCol.Index).Value = ""
                                            End If
                                            .Cells(DGVCol.Index).Style.ForeColor = Color.Green
                                    End Select
                                End If


                            Case ReserveDate.Index, DoDate.Index
                                .Cells(DGVCol.Index).Value = fnFormatDate(dtDataRow.Item(DGVCol.DataPropertyName))
                            Case GoodsPriceOrder.Index
                                .Cells(DGVCol.Index).Value = fnFormatComma(dtDataRow.Item(DGVCol.DataPropertyName), 2)
                            Case GoodsPriceShowNon.Index
                                ' Same tax-inclusive rule as in fnUpdateInfo: TaxDiv "A" divides
                                ' GoodsPriceShow by 1.1 and rounds to whole units.
                                If dtDataRow.Item("TaxDiv") = "A" Then
                                    .Cells(DGVCol.Index).Value = fnFormatComma(dtDataRow.Item("GoodsPriceShow") / 1.1, 0)
                                Else
                                    .Cells(DGVCol.Index).Value = fnFormatComma(dtDataRow.Item("GoodsPriceShow"), 2)
                                End If
                            Case GoodsPriceNon.Index
                                ' Net price again comes from GoodsPrice minus GoodsTax, with 2
                                ' decimals.
                                .Cells(DGVCol.Index).Value = fnFormatComma(dtDataRow.Item("GoodsPrice") - dtDataRow.Item("GoodsTax"), 2)
                            Case PointOrderTF.Index
                                If dtDataRow.Item("PointOrderTF") = True Then
                                    .Cells(DGVCol.Name).Value = "가능"
                                Else
                                    .Cells(DGVCol.Name).Value = "불가능"
                                End If

                            Case Else
                                ' Columns missing from this procedure's result are left blank, so
                                ' the two queries can return different column sets.
                                If dtDataTable.Columns.Contains(DGVCol.DataPropertyName) = True Then
                                    If dgvGoods.Columns(DGVCol.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight AndAlso IsNumeric(dtDataRow.Item(DGVCol.DataPropertyName)) = True Then
                                        .Cells(DGVCol.Index).Value = fnFormatComma(dtDataRow.Item(DGVCol.DataPropertyName), 2)
                                    Else
                                        .Cells(DGVCol.Index).Value = dtDataRow.Item(DGVCol.DataPropertyName).ToString
                                    End If
                                End If
                        End Select
                    Next
                End With
            Next

        Catch ex As Exception
            ' Errors go to fnErrorReport under the form's caption, and the cursor is reset to
            ' default whether or not the fill succeeded.
            fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
