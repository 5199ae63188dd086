' Shows and edits a stock-count list for a chosen date range: rows come from a stored-procedure
' query and are written back or removed through batched stored-procedure calls. On load, and after
' a search, refresh, save or delete, fnUpdateListGoods refills the grid from the database and
' fills the five summary labels from the query totals. Edits in the grid go through the cell edit
' handlers and the goods search dialog in fnGetGoodsIdx, and then fnUpdateMoney recomputes each
' row's amounts and resets the same labels from the grid. The blnFormLoadComplete and blnModifyTF
' flags are shared by these paths: the first blocks queries until setup is finished, and the
' second decides whether closing or reloading first asks to save.
Option Explicit On

Imports System.Data.SqlClient
Imports Quariza.DF
''' <summary>
''' Each grid column is found by its designer column's Index, and its DataPropertyName ties it to a
''' result column when rows are loaded.
''' </summary>
Public Class frmRealStockReg
    ''' <summary>
    ''' Text the cell held when editing began, saved by CellBeginEdit so that CellEndEdit can put
    ''' the old goods name back when a deletion or search is cancelled.
    ''' </summary>
    Private strBginText As String = ""
    ''' <summary>
    ''' Called with an update flag; only UpdateMst reloads the list, and any other flag is ignored.
    ''' </summary>
    Public Overrides Sub fnFormUpdate(ByVal intUpdateItem As frmMainMDI.UpdateFlage)
        Select Case intUpdateItem
            Case frmMainMDI.UpdateFlage.UpdateMst
                fnUpdateListGoods()
        End Select
    End Sub
    ''' <summary>
    ''' Reloads the grid from USP_Do_Menu_Stock_SELECT and totals the quantity, price and
    ''' price-without-tax columns of the result set for the summary labels.
    ''' </summary>
    Private Sub fnUpdateListGoods()
        Dim i As Integer
        Dim int_Row As Integer = -1

        Dim intCntRow As Integer = 0
        Dim dblTotCount As Double = 0
        Dim intTotPrice As Integer = 0
        Dim intGoodsPriceNon As Integer = 0
        ' Load sets blnFormLoadComplete before its first query, so an earlier call (for example a
        ' date-changed event during designer setup) does nothing.
        If Me.blnFormLoadComplete = False Then Exit Sub
        ' Reloading throws away any grid edits, so nothing is left unsaved afterwards.
        Me.blnModifyTF = False

        int_Row = -1
        intCntRow = 0
        dblTotCount = 0

        Try
            Me.Cursor = Cursors.WaitCursor
            Me.SuspendLayout()

            ' The parameters are the company and member keys, two values built from the date
            ' picker (with the True and False flags) and one built from the keyword box.
            Me.dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_Do_Menu_Stock_SELECT", New SqlParameter() {New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY), _
                                                                                                 New SqlParameter("@MemberIdx", mdGlobalVars.VAR_MEMBER_Idx), _
                                                                                                 fnSetTextFromDataRow(Nothing, Me.dtpDate, True), _
                                                                                                 fnSetTextFromDataRow(Nothing, Me.dtpDate, False), _
                                                                                                 fnSetTextFromDataRow(Nothing, Me.txtKeyword)
            })

            ' Existing rows are cleared first so that repeated searches replace the grid instead
            ' of appending to it.
            Me.dgvList.Rows.Clear()

            If Not Me.dtDataTable Is Nothing Then
                If Me.dtDataTable.Rows.Count > 0 Then
                    i = 0
                    For Each drItem As DataRow In Me.dtDataTable.Rows
                        ' Rows.Add(1) returns the index of the new row, and the With block below
                        ' fills that row.
                        i = Me.dgvList.Rows.Add(1)
                        ' Totals come from the raw result values before formatting, so commas
                        ' added for display don't affect the sums.
                        dblTotCount += drItem("GoodsCount")
                        intTotPrice += drItem("GoodsPrice")
                        intGoodsPriceNon += drItem("GoodsPriceNon")
                        With Me.dgvList.Rows(i)
                            For Each dgvItem As DataGridViewColumn In Me.dgvList.Columns
                                Select Case dgvItem.Index
                                    ' Every loaded row starts checked, so save and delete act on
                                    ' all listed rows unless the user unchecks some.
                                    Case Me.SelectTF.Index
                                        .Cells(dgvItem.Index).Value = True
                                    Case Me.EditDate.Index
                                        .Cells(dgvItem.Index).Value = fnFormatDate(CDate(drItem("EditDate")))
                                    ' The money columns are shown as whole numbers with
                                    ' separators; other right-aligned numeric columns below get
                                    ' two decimals.
                                    Case Me.GoodsPriceShow.Index, _
                                         Me.GoodsPriceShowNon.Index, _
                                         Me.GoodsPriceNon.Index, _
                                         Me.GoodsPrice.Index, _
                                         Me.GoodsTax.Index
                                        .Cells(dgvItem.Index).Value = fnFormatComma(CStr(drItem(dgvItem.DataPropertyName)), 0, False, False)
                                    Case Else
                                        ' A grid column with no matching result column is left
                                        ' empty, which is the case for display-only columns.
                                        If Me.dtDataTable.Columns.Contains(dgvItem.DataPropertyName) Then
                                            If Me.dgvList.Columns(dgvItem.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then  '숫자일때 오른쪽
                                                If IsNumeric(drItem(dgvItem.DataPropertyName)) Then
                                                    .Cells(dgvItem.Index).Value = fnFormatComma(CStr(drItem(dgvItem.DataPropertyName)), 2, False, True)
                                                Else
                                                    .Cells(dgvItem.Index).Value = drItem(dgvItem.DataPropertyName).ToString
                                                End If
                                            Else
                                                .Cells(dgvItem.Index).Value = drItem(dgvItem.DataPropertyName).ToString
                                            End If
                                        End If
                                End Select
                            Next
                        End With
                        i += 1
                    Next
                End If
            End If
            ' The labels show count, quantity, supply price, VAT and total. VAT is the total minus
            ' the supply price, so a total of 11000 with a supply price of 10000 shows 1000.
            lblText1.Text = "조회 " + fnFormatComma(Me.dtDataTable.Rows.Count, 2, False, False) + "건"
            lblText2.Text = "수량 " + fnFormatComma(dblTotCount, 2, False, False)
            lblText3.Text = "공급가 " + fnFormatComma(intGoodsPriceNon, 2, False, False)
            lblText4.Text = "부가세 " + fnFormatComma(intTotPrice - intGoodsPriceNon, 2, False, False)
            lblText5.Text = "합계 " + fnFormatComma(intTotPrice, 2, False, False)
        Catch ex As Exception
            ' Errors are reported rather than rethrown, and Finally always restores the layout and
            ' cursor, even when the query fails.
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.ResumeLayout()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Function fnDataVelidateGoods() As Boolean
        Return True
    End Function

    Private Sub frmLoad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Row height follows the user's list-size setting plus 5 pixels of padding.
        Me.dgvList.RowTemplate.Height = My.Settings.SET_LIST_SIZE + 5

        ' Before the 10th of the month the default range is the previous month. On the 5th the
        ' previous month is shown, and on the 15th the current month.
        If Now.Day < 10 Then
            Me.dtpDate.fnSetMonthStart = Now.AddMonths(-1)
            Me.dtpDate.fnSetMonthEnd = Now.AddMonths(-1)
        Else
            Me.dtpDate.fnSetMonthStart = Now
            Me.dtpDate.fnSetMonthEnd = Now
        End If

        ' Column layout is restored using the form's Name as the key, before the first fill.
        Call mdCommonFunction.fnListSizeLoad(Me.dgvList, Me.Name)
        ' Has to be set before the first call, because fnUpdateListGoods returns at once while
        ' this flag is False.
        Me.blnFormLoadComplete = True
        Try
            Call fnUpdateListGoods()
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Closing asks about unsaved data only when edits are flagged and saving is enabled.
    ''' </summary>
    Private Sub frmRealStockReg_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Me.blnFormLoadComplete = False Then Exit Sub
        If Me.blnModifyTF = True And Me.btnParentSave.Enabled = True Then
            ' OkCancel (1) Or AbortRetryIgnore (2) gives style 3, which is Yes/No/Cancel, so the
            ' answers checked below are Yes and Cancel. Yes saves, Cancel keeps the form open, and
            ' No closes without saving.
            Dim ans As MsgBoxResult = MsgBox(Me.Text + " 저장되지 않은 정보가 있습니다. 저장하시겠습니까?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question)
            If ans = MsgBoxResult.Yes Then
                ' PerformClick runs the save handler, which asks its own confirmation before
                ' writing.
                Me.btnParentSave.PerformClick()

            ElseIf ans = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only real cells are handled; header indexes are negative.
    ''' </summary>
    Private Sub dgvGoods_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvList.CellBeginEdit
        Dim intRow As Integer = e.RowIndex
        Dim intCol As Integer = e.ColumnIndex
        If intRow < 0 Or intCol < 0 Then Exit Sub
        If Me.dgvList.Rows(intRow).Cells(intCol).Value IsNot Nothing Then
            Me.strBginText = Me.dgvList.Rows(intRow).Cells(intCol).Value.ToString()
        End If
    End Sub


    ''' <summary>
    ''' When editing ends, a goods-name edit either deletes the row or runs a product search, and a
    ''' count or price edit is normalised. Both then recompute amounts.
    ''' </summary>
    Private Sub dgvGoods_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvList.CellEndEdit
        Dim intRow As Integer = e.RowIndex
        Dim intCol As Integer = e.ColumnIndex
        If intRow < 0 Or intCol < 0 Then Exit Sub
        Dim strGoodsName As String = ""

        Select Case e.ColumnIndex
            Case Me.GoodsName.Index
                Dim drDefaultRow As DataGridViewRow = Me.dgvList.Rows(e.RowIndex)
                ' A missing GoodsIdx is set to 0 so that the comparisons with 0 below have a
                ' number to work on.
                If drDefaultRow.Cells(Me.GoodsIdx.Index).Value Is Nothing OrElse drDefaultRow.Cells(Me.GoodsIdx.Index).Value Is DBNull.Value Then drDefaultRow.Cells(Me.GoodsIdx.Index).Value = 0
                If Not drDefaultRow.Cells(e.ColumnIndex).Value Is Nothing AndAlso Not drDefaultRow.Cells(e.ColumnIndex).Value Is DBNull.Value Then
                    strGoodsName = CStr(drDefaultRow.Cells(e.ColumnIndex).Value)
                End If
                ' An emptied name on a stored row is taken as a request to delete it. The
                ' uncommitted new row is left alone.
                If strGoodsName.Length = 0 Then
                    If Not Me.dgvList.Rows(e.RowIndex).IsNewRow Then
                        If fnMessageBox(MessageType.fnqSave, "삭제하시겠습니까?") Then
                            Me.dgvList.Rows.RemoveAt(e.RowIndex)
                        Else
                            ' If the deletion is declined, the old name comes back only when the
                            ' row already had a product (GoodsIdx above 0).
                            If Me.strBginText.Length > 0 And drDefaultRow.Cells(Me.GoodsIdx.Index).Value > 0 Then
                                drDefaultRow.Cells(Me.GoodsName.Index).Value = Me.strBginText
                            End If
                        End If
                    End If

                Else
                    ' The typed text is used as the search term. When a product is picked, the
                    ' cursor moves to the count cell for entry.
                    If fnGetGoodsIdx(Me.dgvList.Rows(e.RowIndex), strGoodsName) Then

                        fnGridViewCellSelect(Me.dgvList, Me.GoodsCount.Index, e.RowIndex)
                    Else
                        ' If the search is cancelled, a row that already had a product gets its
                        ' old name back. Otherwise the row is reset to empty, with a price of 0
                        ' and the taxable code "A".
                        If Me.strBginText.Length > 0 And drDefaultRow.Cells("GoodsIdx").Value > 0 Then
                            drDefaultRow.Cells(Me.GoodsName.Index).Value = Me.strBginText
                        Else
                            drDefaultRow.Cells(Me.GoodsIdx.Index).Value = 0
                            drDefaultRow.Cells(Me.GoodsName.Index).Value = ""
                            drDefaultRow.Cells(Me.UnitText.Index).Value = ""
                            drDefaultRow.Cells(Me.Nation.Index).Value = ""
                            drDefaultRow.Cells(Me.GoodsPriceShow.Index).Value = 0
                            drDefaultRow.Cells(Me.TaxDiv.Index).Value = "A"
                        End If
                        Call fnUpdateMoney()
                    End If
                End If
            ' Count and shown price are set to 0 when empty and passed through fnGetNumber, then
            ' the totals are recomputed.
            Case Me.GoodsCount.Index, _
                 Me.GoodsPriceShow.Index
                Dim drDefaultRow As DataGridViewRow = Me.dgvList.Rows(e.RowIndex)
                If drDefaultRow.Cells(e.ColumnIndex).Value Is Nothing Then drDefaultRow.Cells(e.ColumnIndex).Value = 0
                drDefaultRow.Cells(e.ColumnIndex).Value = fnGetNumber(CStr(drDefaultRow.Cells(e.ColumnIndex).Value), False)
                Call fnUpdateMoney()
        End Select

    End Sub

    '상품 찾기
    Private Function fnGetGoodsIdx(ByVal drItem As DataGridViewRow, ByVal strGoodsName As String) As Boolean
        ' Returns True only when the search dialog closes with OK. A cancel, or an exception
        ' (which is reported), leaves it False and the row unchanged.
        Dim blnSucess As Boolean = False
        Dim dblPriceShow As Double = 0
        Dim dblPriceSupport As Double = 0
        Try
            ' The search opens with the typed name and the end date of the picker's range; the
            ' Using block disposes the dialog after it is read.
            Using frmGoodsSearch As New frmGoodsSearch(strGoodsName, Me.dtpDate.fnGetEndDate, 100, "", False, False, False, False, False, Nothing, "")
            If frmGoodsSearch.ShowDialog = Windows.Forms.DialogResult.OK Then
                With drItem
                    .Cells(Me.GoodsIdx.Index).Value = frmGoodsSearch.fnGetGoodsIdx
                    .Cells(Me.GoodsCompany.Index).Value = frmGoodsSearch.fnGetDataRow.fnCode("GoodsCompany").ToString
                    .Cells(Me.GoodsName.Index).Value = frmGoodsSearch.fnGetGoodsName()
                    .Cells(Me.GoodsStd.Index).Value = frmGoodsSearch.fnGetDataRow.fnCode("GoodsStd")
                    .Cells(Me.UnitText.Index).Value = frmGoodsSearch.fnGetDataRow.fnCode("UnitText")
                    .Cells(Me.Explain1.Index).Value = frmGoodsSearch.fnGetDataRow.fnCode("GoodsInfo")
                    .Cells(Me.Nation.Index).Value = frmGoodsSearch.fnGetDataRow.fnCode("Nation")
                    ' An existing count is kept, so swapping the product on a row keeps its
                    ' quantity. Only an empty count becomes 0.
                    If .Cells(Me.GoodsCount.Index).Value Is Nothing Or .Cells(Me.GoodsCount.Index).Value Is DBNull.Value Then .Cells(Me.GoodsCount.Index).Value = 0
                    .Cells(Me.GoodsPriceShow.Index).Value = fnFormatComma(frmGoodsSearch.fnGetDataRow.fnCode("PriceShow"), 0, False, False)
                    .Cells(Me.TaxDiv.Index).Value = frmGoodsSearch.fnGetDataRow.fnCode("TaxDiv")
                    dblPriceShow = frmGoodsSearch.fnGetDataRow.fnCode("PriceShow")
                    ' For taxable goods ("A") the price without tax is the shown price divided by
                    ' 1.1, rounded to whole units: 11000 becomes 10000.
                    If frmGoodsSearch.fnGetDataRow.fnCode("TaxDiv") = "A" Then
                        .Cells(Me.GoodsPriceShowNon.Index).Value = fnFormatComma(frmGoodsSearch.fnGetDataRow.fnCode("PriceShow") / 1.1, 0, False, False)
                    Else '카드, 건강 비과세
                        .Cells(Me.GoodsPriceShowNon.Index).Value = fnFormatComma(frmGoodsSearch.fnGetDataRow.fnCode("PriceShow"), 2, False, False)
                    End If
                End With
                ' The row's line total and tax are worked out here, right after its price changes.
                Call fnUpdateMoney()
                blnSucess = True
            End If
            End Using
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
        End Try
        Return blnSucess
    End Function

    ''' <summary>
    ''' Recomputes each product row's line amount, tax and net amount from its shown price and
    ''' count, then replaces the summary labels with totals from the grid.
    ''' </summary>
    Public Sub fnUpdateMoney()
        Dim dblTotalPriceBedan As Double = 0
        Dim dblTotalPriceGongjeupga As Double = 0
        Dim dblTotalCount As Double = 0 '수량
        Dim intRowCnt As Integer = 0
        Try
            For Each drItem As DataGridViewRow In Me.dgvList.Rows
                ' Hidden rows and rows with no product (GoodsIdx 0, such as a blank added row) are
                ' left out of every total and of the row count.
                If drItem.Visible Then
                    If Not drItem.Cells(Me.GoodsIdx.Index).Value Is Nothing Then
                        If drItem.Cells(Me.GoodsIdx.Index).Value > 0 Then
                            If drItem.Cells(Me.GoodsPriceShow.Index).Value Is Nothing Then drItem.Cells(Me.GoodsPriceShow.Index).Value = 0
                            If drItem.Cells(Me.GoodsCount.Index).Value Is Nothing Then drItem.Cells(Me.GoodsCount.Index).Value = 0
                            If drItem.Cells(Me.GoodsName.Index).Value Is Nothing Then drItem.Cells(Me.GoodsName.Index).Value = ""
                            ' The price, net price and count cells are rewritten in formatted
                            ' form, which is why later steps read them back through
                            ' fnFormatInteger.
                            drItem.Cells(Me.GoodsPriceShow.Index).Value = fnFormatComma(fnFormatInteger(CStr(drItem.Cells(Me.GoodsPriceShow.Index).Value)), 0, False, False)
                            drItem.Cells(Me.GoodsPriceShowNon.Index).Value = fnFormatComma(fnFormatInteger(CStr(drItem.Cells(Me.GoodsPriceShowNon.Index).Value)), 0, False, False)
                            drItem.Cells(Me.GoodsCount.Index).Value = fnFormatComma(fnFormatInteger(CStr(drItem.Cells(Me.GoodsCount.Index).Value)), 2, False, False)
                            dblTotalCount += drItem.Cells(Me.GoodsCount.Index).Value
                            ' Line amount = shown price × count, for example 5500 × 2 = 11000.
                            drItem.Cells(Me.GoodsPrice.Index).Value = fnFormatComma(fnFormatInteger(CStr(drItem.Cells(Me.GoodsPriceShow.Index).Value)) * fnFormatInteger(CStr(drItem.Cells(Me.GoodsCount.Index).Value)), 2, False, False)
                            If drItem.Cells(Me.TaxDiv.Index).Value = "A" Then  '과세
                                ' Taxable rows take tax as one eleventh of the tax-inclusive
                                ' amount (11000 / 11 = 1000); other tax codes get no tax.
                                drItem.Cells(Me.GoodsTax.Index).Value = fnFormatComma(fnFormatInteger(CStr(drItem.Cells(Me.GoodsPrice.Index).Value)) / 11, 0, False, False)
                            Else
                                drItem.Cells(Me.GoodsTax.Index).Value = 0
                            End If
                            ' Net amount = line amount − tax, so 11000 − 1000 = 10000, which is
                            ' what the supply-price total adds up.
                            drItem.Cells(Me.GoodsPriceNon.Index).Value = fnFormatComma(fnFormatInteger(CStr(drItem.Cells(Me.GoodsPrice.Index).Value)) - fnFormatInteger(CStr(drItem.Cells(Me.GoodsTax.Index).Value)), 2, False, False)
                            dblTotalPriceBedan += fnFormatInteger(CStr(drItem.Cells(Me.GoodsPrice.Index).Value))
                            dblTotalPriceGongjeupga += fnFormatInteger(CStr(drItem.Cells(Me.GoodsPriceNon.Index).Value))
                            intRowCnt += 1
                        End If
                    End If
                End If
            Next
            ' The count here covers product rows in the grid, not the size of the last query.
            lblText1.Text = "조회 " + fnFormatComma(intRowCnt, 2, False, False) + "건"
            lblText2.Text = "수량 " + fnFormatComma(dblTotalCount, 2, False, False)
            lblText3.Text = "공급가 " + fnFormatComma(dblTotalPriceGongjeupga, 2, False, False)
            lblText4.Text = "부가세 " + fnFormatComma(dblTotalPriceBedan - dblTotalPriceGongjeupga, 2, False, False)
            lblText5.Text = "합계 " + fnFormatComma(dblTotalPriceBedan, 2, False, False)
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try
    End Sub

    '조회
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDate.evDateValueChanged, btnSearch.Click, txtKeyword.evKeyEnter
        ' Handles the search button, a date change in the picker and Enter in the keyword box. It
        ' uses the same Yes/No/Cancel prompt as closing: Cancel leaves the grid as it is, and both
        ' Yes and No reload.
        If Me.blnModifyTF = True And Me.btnParentSave.Enabled = True Then
            Dim ans As MsgBoxResult = MsgBox("저장되지 않은 정보가 있습니다. 저장하시겠습니까?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question)
            If ans = MsgBoxResult.Yes Then
                Me.btnParentSave.PerformClick()
            ElseIf ans = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        Call fnUpdateListGoods()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParentRefresh.Click
        ' Works like the search handler for the refresh button: Cancel stops the reload, and any
        ' other answer reloads.
        If Me.blnModifyTF = True And Me.btnParentSave.Enabled = True Then
            Dim ans As MsgBoxResult = MsgBox("저장되지 않은 정보가 있습니다. 저장하시겠습니까?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question)
            If ans = MsgBoxResult.Yes Then
                Me.btnParentSave.PerformClick()
            ElseIf ans = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        Call fnUpdateListGoods()
    End Sub

    Private Sub btnParentInit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnParentInit.Click
        Dim intRowIdx As Integer = -1
        Dim intColIdx As Integer = -1
        Dim intAddRowIdx As Integer = 0
        ' The current cell is read, but fnAddNewRow always appends at the end of the grid.
        If Me.dgvList.CurrentCell IsNot Nothing Then
            intRowIdx = Me.dgvList.CurrentCell.RowIndex
            intColIdx = Me.dgvList.CurrentCell.ColumnIndex
        End If
        ' A blank row is added and the product search opens straight away with an empty term. If
        ' the search is cancelled, the blank row stays with GoodsIdx 0 and is left out of the
        ' totals.
        intAddRowIdx = fnAddNewRow(intRowIdx, intColIdx)
        If fnGetGoodsIdx(Me.dgvList.Rows(intAddRowIdx), "") Then
            fnGridViewCellSelect(Me.dgvList, Me.GoodsCount.Index, intAddRowIdx)
        End If
        Me.dgvList.Focus()
    End Sub

    ''' <summary>
    ''' Appends one row and fills it with defaults: checked, GoodsIdx 0 and empty text elsewhere.
    ''' Returns the new row's index, or 0 if adding throws.
    ''' </summary>
    Private Function fnAddNewRow(ByVal intFromIndex As Integer, ByVal intFromColumn As Integer) As Integer
        Dim intAddRow As Integer = 0
        Try
            intAddRow = Me.dgvList.Rows.Add(1)
            With Me.dgvList.Rows(intAddRow)
                For Each drItem As DataGridViewColumn In Me.dgvList.Columns
                    Select Case drItem.Index
                        Case Me.SelectTF.Index
                            .Cells(drItem.Index).Value = True
                        Case Me.GoodsIdx.Index
                            ' GoodsIdx is given a number rather than text because fnUpdateMoney
                            ' and the edit handlers compare it with 0.
                            .Cells(drItem.Index).Value = 0
                        Case Else
                            .Cells(drItem.Index).Value = ""
                    End Select
                Next
            End With
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try
        Return intAddRow
    End Function
    Private Sub btnParentSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnParentSave.Click
        ' Saving needs at least one checked row, and then a confirmation.
        If Me.dgvList.fnCheckedCount = 0 Then
            Call fnMessageBox(MessageType.fnCheckList, "수정할 상품을 체크하세요.")
            Exit Sub
        End If
        If Not fnMessageBox(MessageType.fnqSave, "저장하시겠습니까?") Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim intTotalCnt As Integer = 0
            Dim dtpDateTemp As Date = Me.dtpDate.fnGetStartDate()
            Dim arrParm As New ArrayList
            For Each drItem As DataGridViewRow In Me.dgvList.Rows
                ' Each checked row with a non-empty count becomes one batch entry. The object
                ' array lists values in the same order as the parameter list passed below.
                If CBool(drItem.Cells(Me.SelectTF.Index).Value) Then
                    If drItem.Cells(Me.GoodsCount.Index).Value.ToString.Length > 0 Then
                        arrParm.Add(New Quariza.MyCode("", New Object() {mdGlobalVars.VAR_COMPANY_KEY, _
                                                                             Me.dtpDate.fnGetStartDate, _
                                                                             Me.dtpDate.fnGetEndDate, _
                                                                             fnFormatInteger(CStr(drItem.Cells(Me.GoodsCount.Index).Value)), _
                                                                             fnFormatInteger(CStr(drItem.Cells(Me.GoodsPriceShow.Index).Value)), _
                                                                             fnFormatInteger(CStr(drItem.Cells(Me.GoodsPrice.Index).Value)), _
                                                                             drItem.Cells(Me.EtcMemo.Index).Value, _
                                                                             mdGlobalVars.VAR_MEMBER_Idx, _
                                                                             drItem.Cells(Me.GoodsIdx.Index).Value _
                                                                             }))
                    End If
                End If
            Next
            ' One batched call sends every collected row to USP_Do_Menu_Stock_INSERT. The
            ' SqlParameter array gives the names in the order that matches each entry's values.
            fnGetExecProcScalar(Me.Text, arrParm, "USP_Do_Menu_Stock_INSERT", New SqlParameter() {New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY), _
                                                                                      New SqlParameter("@StartDate", Me.dtpDate.fnGetStartDate), _
                                                                                      New SqlParameter("@EndDate", Me.dtpDate.fnGetEndDate), _
                                                                                      New SqlParameter("@GoodsCount", 1.234), _
                                                                                      New SqlParameter("@GoodsPriceShow", 0), _
                                                                                      New SqlParameter("@GoodsPrice", 0), _
                                                                                      New SqlParameter("@EtcMemo", ""), _
                                                                                      New SqlParameter("@MemberIdx", mdGlobalVars.VAR_MEMBER_Idx), _
                                                                                      New SqlParameter("@GoodsIdx", 0)
            })

            ' After the call, only entries whose fnText is numeric and above zero count as changed
            ' rows in the message and log.
            For Each drItem As Quariza.MyCode In arrParm
                If IsNumeric(drItem.fnText) Then
                    If CInt(drItem.fnText) > 0 Then
                        intTotalCnt += 1
                    End If
                End If
            Next
            ' The cursor is reset before the message box so the dialog doesn't show the wait
            ' cursor. Finally resets it again when an error skips this line.
            Me.Cursor = Cursors.Default
            Me.blnModifyTF = False
            MsgBox(CStr(intTotalCnt) + "건의 정보가 변경되었습니다.", MsgBoxStyle.Information)
            FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Update, "재고실사등록:" + intTotalCnt.ToString() + "건")
            ' Reloading after the save shows what the database now holds and clears blnModifyTF
            ' once more.
            Call fnUpdateListGoods()
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the checked rows that the database already knows about, after a delete confirmation.
    ''' </summary>
    Private Sub btnParentDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnParentDelete.Click
        If Me.dgvList.fnCheckedCount = 0 Then
            Call fnMessageBox(MessageType.fnCheckList, "삭제할 실사를 체크하세요.")
            Exit Sub
        End If

        If fnMessageBox(MessageType.fnqDelete, "") = False Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim intTotalCnt As Integer = 0
            Dim dtpDateTemp As Date = Me.dtpDate.fnGetStartDate()
            Dim arrParm As New ArrayList
            For Each drItem As DataGridViewRow In Me.dgvList.Rows
                If CBool(drItem.Cells(Me.SelectTF.Index).Value) Then
                    ' Only rows with a numeric DateIdx above zero are sent. Rows added in the grid
                    ' have an empty DateIdx and are skipped.
                    If IsNumeric(drItem.Cells(Me.DateIdx.Index).Value) AndAlso drItem.Cells(Me.DateIdx.Index).Value > 0 Then
                        arrParm.Add(New Quariza.MyCode("", New Object() {mdGlobalVars.VAR_COMPANY_KEY, _
                                                                             drItem.Cells(Me.DateIdx.Index).Value, _
                                                                             drItem.Cells(Me.StockIdx.Index).Value, _
                                                                             mdGlobalVars.VAR_MEMBER_Idx _
                                                                             }))
                    End If

                End If
            Next
            ' If no checked row was ever stored, the method stops here; Finally still resets the
            ' cursor.
            If arrParm.Count = 0 Then
                mdCommonFunction.fnMessageBox(MessageType.fnCheckList, "삭제할 실사가 없습니다.")
                Exit Sub
            End If
            ' Each entry's values (company key, DateIdx, StockIdx, member key) follow the order of
            ' this parameter list.
            fnGetExecProcScalar(Me.Text, arrParm, "USP_Do_Menu_Stock_DELETE", New SqlParameter() {New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY), _
                                                                                      New SqlParameter("@DateIdx", 0), _
                                                                                      New SqlParameter("@StockIdx", 0), _
                                                                                      New SqlParameter("@MemberIdx", mdGlobalVars.VAR_MEMBER_Idx)
            })

            ' The deleted-row count uses the same rule as saving: an entry counts only if its
            ' fnText is numeric and above zero.
            For Each drItem As Quariza.MyCode In arrParm
                If IsNumeric(drItem.fnText) Then
                    If CInt(drItem.fnText) > 0 Then
                        intTotalCnt += 1
                    End If
                End If

            Next
            Me.Cursor = Cursors.Default
            Me.blnModifyTF = False
            MsgBox(CStr(intTotalCnt) + "건의 정보가 변경되었습니다.", MsgBoxStyle.Information)
            FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Update, "실사등록삭제:" + intTotalCnt.ToString() + "건")
            Call fnUpdateListGoods()
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnParentExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnParentExcel.Click
        ' Exports the grid as shown, using the form title as the name.
        Call fnExcelOutput(Me.dgvList, Me.Text)
    End Sub

    Private Sub dgvList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvList.KeyDown, Me.KeyDown
        If e.Control Then
            If e.KeyCode = System.Windows.Forms.Keys.I Then   '초기화
                Me.btnParentInit.PerformClick()
            End If
            If e.KeyCode = System.Windows.Forms.Keys.S Then '수정
                Me.btnParentSave.PerformClick()
            End If
        End If
    End Sub

End Class
