' Lists sales records for a date range and lets the user edit quantities, prices and tax, then
' saves or deletes the checked rows through stored procedures. fnUpdateListLeft fills dgvList from
' USP_Do_Menu_Sell_SELECT_FOR_Reg2, dgvList_CellEndEdit recomputes a row's amounts after each
' edit, and fnUpdateMoney refreshes the total labels after both. blnBeginEditTF is shared between
' the fill and the edit handler so that filling the grid does not trigger recalculation. Loading
' must set blnFormLoadComplete before the first fill, because the fill and the search handler do
' nothing until it is True.
Imports Quariza
Imports Quariza.DF
Imports CISLIBCOMMON
Imports System.Data.SqlClient
Public Class frmPayment
    Inherits frm1MdiChildParentNew
    ''' <summary>
    ''' True only while fnUpdateListLeft is writing cells; dgvList_CellEndEdit returns at once while
    ''' it is set, so programmatic writes are not recalculated.
    ''' </summary>
    Private blnBeginEditTF As Boolean = False
    ''' <summary>
    ''' Holds the cell text captured when an edit begins; a Nothing cell is stored as an empty
    ''' string.
    ''' </summary>
    Private strBeginText As String = ""
    ''' <summary>
    ''' Only the DataAll flag reloads the grid; every other update flag is ignored by this form.
    ''' </summary>
    Public Overrides Sub fnFormUpdate(ByVal intUpdateItem As frmMainMDI.UpdateFlage)
        Select Case intUpdateItem
            Case frmMainMDI.UpdateFlage.DataAll
                Call fnUpdateListLeft()
        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the database, splitting each record's TargetName into one or more
    ''' grid rows, then recalculates the totals.
    ''' </summary>
    Private Sub fnUpdateListLeft()
        ' Skipped until loading has finished, because the combos, date picker and radio group are
        ' not yet set up.
        If blnFormLoadComplete = False Then Exit Sub
        Dim row As DataGridViewRow
        Dim dc As DataGridViewColumn
        Dim dr As DataRow
        Dim strSplit As String = ""
        Dim rowIndex As Integer = 0
        Dim intIndex As Integer = 0
        Dim strPrice As String = ""
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Set before Rows.Clear so the edit handler ignores every cell written below; the
            ' Finally block clears it even when the query fails.
            blnBeginEditTF = True
            dgvList.Rows.Clear()
            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_Menu_Sell_SELECT_FOR_Reg2", New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlParameter("@MemberIdx", VAR_MEMBER_Idx), New SqlParameter("@StartDate", dtpSearchDoDate.fnGetStartDate), New SqlParameter("@EndDate", dtpSearchDoDate.fnGetEndDate), New SqlParameter("@Process", fnComboData(cboProcess)), New SqlParameter("@TimeDividx", fnComboData(cboTimeDividx)), New SqlParameter("@Keyword", txtKeyword.Text))
            If dtDataTable.Rows.Count > 0 Then
                ' An empty filter keeps all rows, and the sort string orders them by date, order
                ' number, company nickname and target name.
                For Each dr In dtDataTable.Select("", "DoDate, OrderNumber, CompanyNickName, TargetName")
                    intIndex = 0
                    strPrice = ""
                    ' A record with no tax type takes the current radio selection. This writes
                    ' into the in-memory table only, and later columns read the filled value.
                    If dr("TaxDiv") = "" Then dr("TaxDiv") = fnGetRadioValue(rdoTaxDiv)
                    ' TargetName holds segments separated by "|"; each segment may be
                    ' "name;price", where part 0 becomes the TargetName cell and part 1 the price.
                    For Each strSplit In dr("TargetName").ToString.Split("|")
                        ' A grid row is added for every segment of a saved record (OutputIdx > 0),
                        ' for the first segment, and for any later segment whose name differs from
                        ' the previous one added. Example: unsaved "A;3000|A;3000|B;2500" gives
                        ' two rows, A and B; the second A is skipped because it matches strPrice.
                        If (dr("OutputIdx") > 0 OrElse intIndex = 0) OrElse (strSplit.Split(";").Length > 1 AndAlso strSplit.Split(";")(0) <> strPrice) Then
                            strPrice = strSplit.Split(";")(0)
                            rowIndex = dgvList.Rows.Add(1)
                            row = dgvList.Rows(rowIndex)
                            For Each dc In dgvList.Columns
                                Select Case dc.Index
                                    Case SelectTF.Index
                                        ' Saved records start checked, so they count toward the
                                        ' selected totals and are included by Save and Delete.
                                        If dr("OutputIdx") > 0 Then
                                            row.Cells(dc.Index).Value = True
                                        Else
                                            row.Cells(dc.Index).Value = False
                                        End If
                                    Case GoodsPriceShow.Index
                                        ' Saved records show their stored price; unsaved ones take
                                        ' the price from the segment, or 0 when the segment has no
                                        ' ";" part.
                                        If dr("OutputIdx") > 0 Then
                                            row.Cells(dc.Index).Value = fnFormatComma(dr(dc.DataPropertyName))
                                        Else
                                            If strSplit.Split(";").Length > 1 Then
                                                row.Cells(dc.Index).Value = fnFormatComma(strSplit.Split(";")(1))
                                            Else
                                                row.Cells(dc.Index).Value = 0
                                            End If
                                        End If
                                    Case GoodsPriceNon.Index
                                        ' The net amount is computed rather than read: GoodsPrice
                                        ' 22,000 with GoodsTax 2,000 shows 20,000.
                                        row.Cells(dc.Index).Value = fnFormatComma(dr("GoodsPrice") - dr("GoodsTax"))
                                    Case TaxDiv.Index
                                        ' Maps the stored tax code to the label shown in the grid.
                                        ' fnSave maps these labels back, and any unknown code ends
                                        ' up as "현금", which fnSave saves as "E".
                                        Select Case dr("TaxDiv").ToString
                                            Case "A"
                                                row.Cells(dc.Index).Value = "포함"
                                            Case "B"
                                                row.Cells(dc.Index).Value = "별도"
                                            Case "D"
                                                row.Cells(dc.Index).Value = "면세"
                                            Case Else
                                                row.Cells(dc.Index).Value = "현금"
                                        End Select
                                    Case TargetName.Index
                                        ' Shows the segment's name part only, not the whole
                                        ' TargetName string.
                                        row.Cells(dc.Index).Value = strPrice
                                    Case DoDate.Index
                                        row.Cells(dc.Index).Value = fnFormatDate(dr(dc.DataPropertyName))
                                    Case Else
                                        ' Columns with no matching data column stay empty.
                                        ' Right-aligned columns with numeric values get comma
                                        ' formatting; all others are shown as plain text.
                                        If dtDataTable.Columns.Contains(dc.DataPropertyName) Then
                                            If dgvList.Columns(dc.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight AndAlso IsNumeric(dr(dc.DataPropertyName)) Then
                                                row.Cells(dc.Index).Value = fnFormatComma(dr(dc.DataPropertyName))
                                            Else
                                                row.Cells(dc.Index).Value = dr(dc.DataPropertyName).ToString
                                            End If
                                        End If
                                End Select
                            Next
                            row = Nothing
                        End If
                        intIndex += 1
                    Next
                Next

            End If
            ' Totals are recalculated once the grid is refilled, including after an empty result
            ' clears it.
            Call fnUpdateMoney()
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
            blnBeginEditTF = False
        End Try
    End Sub
    ''' <summary>
    ''' Collects one MyCode entry per visible, checked row and sends them all with
    ''' USP_Do_Menu_Sell_INSERT in one call. Returns True only if no exception occurred, including
    ''' when no row was checked.
    ''' </summary>
    Private Function fnSave() As Boolean
        fnSave = False
        Dim row As DataGridViewRow
        Dim dr As DataRow = Nothing
        Dim al As New ArrayList
        Dim strTaxDiv As String = ""
        Try
            Me.Cursor = Cursors.WaitCursor
            al.Clear()
            For Each row In dgvList.Rows
                If row.Visible = True AndAlso row.Cells(SelectTF.Index).Value = True Then
                    ' Blank cells are filled in place before reading, so the values sent and the
                    ' grid agree. A missing GoodsPrice becomes price × count, for example 3,000 ×
                    ' 4 = 12,000.
                    If row.Cells(GoodsPriceShow.Index).Value Is Nothing Then row.Cells(GoodsPriceShow.Index).Value = 0
                    If row.Cells(GoodsCount.Index).Value Is Nothing Then row.Cells(GoodsCount.Index).Value = 0
                    If row.Cells(GoodsPrice.Index).Value Is Nothing Then row.Cells(GoodsPrice.Index).Value = fnFormatInteger(row.Cells(GoodsPriceShow.Index).Value) * fnFormatInteger(row.Cells(GoodsCount.Index).Value)
                    If row.Cells(DetailMemo.Index).Value Is Nothing Then row.Cells(DetailMemo.Index).Value = ""
                    If row.Cells(TargetName.Index).Value Is Nothing Then row.Cells(TargetName.Index).Value = ""
                    ' Turns the grid label back into the stored code, the reverse of the mapping
                    ' in fnUpdateListLeft.
                    Select Case row.Cells(TaxDiv.Index).Value.ToString
                        Case "포함"
                            strTaxDiv = "A"
                        Case "별도"
                            strTaxDiv = "B"
                        Case "면세"
                            strTaxDiv = "D"
                        Case Else
                            strTaxDiv = "E"
                    End Select
                    ' After the leading empty string, the MyCode arguments match the named
                    ' parameters below one-to-one and in the same order. The "|" and ";"
                    ' characters are removed from TargetName, so a saved record always reloads as
                    ' a single segment.
                    al.Add(New MyCode("", VAR_COMPANY_KEY, row.Cells(DateIdx.Index).Value, row.Cells(OutputIdx.Index).Value, VAR_MEMBER_Idx, row.Cells(MemberIdx.Index).Value, row.Cells(DoDate.Index).Value, row.Cells(TimeDivIdx.Index).Value, fnFormatInteger(row.Cells(GoodsPriceShow.Index).Value), fnFormatInteger(row.Cells(GoodsCount.Index).Value), fnFormatInteger(row.Cells(GoodsPrice.Index).Value), fnFormatInteger(row.Cells(GoodsTax.Index).Value), row.Cells(DetailMemo.Index).Value.ToString, row.Cells(TargetName.Index).Value.ToString.Replace("|", "").Replace(";", ""), strTaxDiv))
                End If
            Next
            ' Nothing is sent when no row is checked.
            If al.Count > 0 Then Call fnGetExecProcScalar(Me.Text, al, "USP_Do_Menu_Sell_INSERT", New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlParameter("@DateIdx", 0), New SqlParameter("@OutputIdx", 0), New SqlParameter("@RegMemberIdx", 0), New SqlParameter("@MemberIdx", 0), New SqlParameter("@DoDate", Now), New SqlParameter("@TimeDivIdx", 0), New SqlParameter("@GoodsPriceShow", 0), New SqlParameter("@GoodsCount", 0), New SqlParameter("@GoodsPrice", 0), New SqlParameter("@GoodsTax", 0), New SqlParameter("@DetailMemo", ""), New SqlParameter("@TargetName", ""), New SqlParameter("@TaxDiv", strTaxDiv))

            fnSave = True
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function
    ''' <summary>
    ''' Shows a prompt to add a menu when the grid has exactly one row.
    ''' </summary>
    Private Function fnDataVelidateMember() As Boolean
        Dim blnSave As Boolean = True
        If dgvList.Rows.Count = 1 Then Call fnMessageBox(MessageType.Information, "메뉴를 추가하세요.")
        Return blnSave
    End Function
    ''' <summary>
    ''' Fills the combos, makes sure a time division exists, restores the saved tax-type choice and
    ''' column sizes, and then loads the list.
    ''' </summary>
    Private Sub frmLoad_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Call fnSetComboProcess(cboProcess, True)
        ' Preselects the process whose value is "A".
        Call fnSetComboIdx(cboProcess, "A")
        Call fnSetComboTimeDivIdx(cboTimeDividx, True)
        ' When the time-division combo has only one item, a default "중식" division is inserted with
        ' index -1 and the combo is filled again.
        If cboTimeDividx.Items.Count = 1 Then
            Call fnGetExecProcScalar(Me.Text, "USP_Do_Recipe_TimeDiv_INSERT", New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlParameter("@MemberIdx", VAR_MEMBER_Idx), New SqlParameter("@TimeDividx", -1), New SqlParameter("@TimeDivName", "중식"))
            Call fnSetComboTimeDivIdx(cboTimeDividx, True)
        End If
        Dim strFormCfg As String = fnGetFormCfg(Me.Name)
        ' Slot 0 of the saved form configuration restores the tax-type radio, matching what
        ' FormClosing writes.
        Call fnSetFormCfgItem(strFormCfg, 0, rdoTaxDiv)
        Call fnListSizeLoad(dgvList, Me.Name)
        ' Must be set before the first fnUpdateListLeft call, which exits while this is False.
        blnFormLoadComplete = True
        Try
            Call fnUpdateListLeft()
        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try

    End Sub

    Private Sub frmPayment_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A form that never finished loading does not overwrite the saved configuration.
        If blnFormLoadComplete = False Then Exit Sub
        Dim strFormCfg As String = ""
        ' Stores the radio value as the first comma-separated item, which Load reads back as slot
        ' 0.
        strFormCfg = strFormCfg & fnGetRadioValue(rdoTaxDiv) & ","
        Call fnSetFormCfg(Me.Name, strFormCfg)
    End Sub
    ''' <summary>
    ''' Recalculates the amounts of the edited row according to which column was edited, then marks
    ''' the row as selected and updates the totals.
    ''' </summary>
    Private Sub dgvList_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvList.CellEndEdit
        Dim dblPrice As Double = 0
        Dim dblCount As Double = 0
        Dim row As DataGridViewRow
        ' Ignores edits fired while fnUpdateListLeft is filling the grid.
        If blnBeginEditTF = True Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        Try
            Select Case e.ColumnIndex
                ' Price or count edited: both are normalised to whole numbers, then tax, net
                ' amount and total are rebuilt using the current radio selection, not the row's
                ' existing tax type.
                Case GoodsCount.Index, GoodsPriceShow.Index
                    row = dgvList.Rows(e.RowIndex)
                    If row.Cells(e.ColumnIndex).Value Is Nothing Then row.Cells(e.ColumnIndex).Value = 0
                    row.Cells(e.ColumnIndex).Value = fnFormatComma(fnFormatInteger(row.Cells(e.ColumnIndex).Value))
                    If row.Cells(GoodsPriceShow.Index).Value Is Nothing OrElse Not IsNumeric(fnGetNumber(row.Cells(GoodsPriceShow.Index).Value)) Then
                        row.Cells(GoodsPriceShow.Index).Value = 0
                    End If
                    If row.Cells(GoodsCount.Index).Value Is Nothing OrElse Not IsNumeric(fnGetNumber(row.Cells(GoodsCount.Index).Value)) Then
                        row.Cells(GoodsCount.Index).Value = 0
                    End If
                    dblPrice = fnFormatInteger(row.Cells(GoodsPriceShow.Index).Value)
                    dblCount = fnFormatInteger(row.Cells(GoodsCount.Index).Value)
                    row.Cells(GoodsPriceShow.Index).Value = fnFormatComma(dblPrice)
                    row.Cells(GoodsCount.Index).Value = fnFormatComma(dblCount)
                    Select Case fnGetRadioValue(rdoTaxDiv)
                        Case "A"
                            ' In "A" the price includes tax, so the tax is one eleventh: 11,000 ×
                            ' 2 = 22,000 gives tax 2,000 and net 20,000.
                            row.Cells(GoodsTax.Index).Value = fnFormatComma(dblPrice * dblCount / 11, 0)
                            row.Cells(GoodsPriceNon.Index).Value = fnFormatComma(dblPrice * dblCount - fnFormatInteger(row.Cells(GoodsTax.Index).Value), 0)
                            row.Cells(TaxDiv.Index).Value = "포함"
                        Case "B"
                            ' In "B" tax is added on top at 10%: 10,000 × 2 gives net 20,000 and
                            ' tax 2,000.
                            row.Cells(GoodsTax.Index).Value = fnFormatComma(dblPrice * dblCount * 0.1, 0)
                            row.Cells(GoodsPriceNon.Index).Value = fnFormatComma(dblPrice * dblCount, 0)
                            row.Cells(TaxDiv.Index).Value = "별도"
                        Case "D"
                            row.Cells(GoodsTax.Index).Value = 0
                            row.Cells(GoodsPriceNon.Index).Value = fnFormatComma(dblPrice * dblCount, 0)
                            row.Cells(TaxDiv.Index).Value = "면세"
                        ' "D" and "E" both set the tax to 0, so the net equals price × count; they
                        ' differ only in the label.
                        Case "E"
                            row.Cells(GoodsTax.Index).Value = 0
                            row.Cells(GoodsPriceNon.Index).Value = fnFormatComma(dblPrice * dblCount, 0)
                            row.Cells(TaxDiv.Index).Value = "현금"
                    End Select
                    ' The total is always net plus tax, so in every case GoodsPrice equals price ×
                    ' count plus any added tax.
                    row.Cells(GoodsPrice.Index).Value = fnFormatComma(fnFormatInteger(row.Cells(GoodsPriceNon.Index).Value) + fnFormatInteger(row.Cells(GoodsTax.Index).Value), 0)
                    row.Cells(SelectTF.Index).Value = True
                    Call fnUpdateMoney()
                    row = Nothing
                ' Net edited: the total stays fixed and the tax absorbs the difference. With total
                ' 22,000 and net 20,500, tax becomes 1,500.
                Case GoodsPriceNon.Index
                    row = dgvList.Rows(e.RowIndex)
                    If row.Cells(GoodsPriceNon.Index).Value Is Nothing OrElse Not IsNumeric(fnGetNumber(row.Cells(GoodsPriceNon.Index).Value)) Then
                        row.Cells(GoodsPriceNon.Index).Value = 0
                    End If
                    row.Cells(GoodsPriceNon.Index).Value = fnFormatComma(fnFormatInteger(row.Cells(GoodsPriceNon.Index).Value))
                    row.Cells(GoodsTax.Index).Value = fnFormatComma(fnFormatInteger(row.Cells(GoodsPrice.Index).Value) - fnFormatInteger(row.Cells(GoodsPriceNon.Index).Value))
                    row.Cells(SelectTF.Index).Value = True
                    Call fnUpdateMoney()

                    row = Nothing
                ' Tax edited: the total stays fixed and the net becomes total minus tax.
                Case GoodsTax.Index
                    row = dgvList.Rows(e.RowIndex)
                    If row.Cells(GoodsTax.Index).Value Is Nothing OrElse Not IsNumeric(fnGetNumber(row.Cells(GoodsTax.Index).Value)) Then
                        row.Cells(GoodsTax.Index).Value = 0
                    End If
                    row.Cells(GoodsTax.Index).Value = fnFormatComma(fnFormatInteger(row.Cells(GoodsTax.Index).Value))
                    row.Cells(GoodsPriceNon.Index).Value = fnFormatComma(fnFormatInteger(row.Cells(GoodsPrice.Index).Value) - fnFormatInteger(row.Cells(GoodsTax.Index).Value))
                    row.Cells(SelectTF.Index).Value = True
                    Call fnUpdateMoney()

                    row = Nothing
                ' Spaces are removed and synonyms are accepted before the label is normalised; any
                ' other text becomes "현금". The amounts are not recalculated here.
                Case TaxDiv.Index
                    row = dgvList.Rows(e.RowIndex)
                    Select Case row.Cells(TaxDiv.Index).Value.ToString.Replace(" ", "")
                        Case "포함", "부가세포함"
                            row.Cells(TaxDiv.Index).Value = "포함"
                        Case "미포함", "별도"
                            row.Cells(TaxDiv.Index).Value = "별도"
                        Case "면세", "없음"
                            row.Cells(TaxDiv.Index).Value = "면세"
                        Case Else
                            row.Cells(TaxDiv.Index).Value = "현금"
                    End Select
                    row = Nothing
                ' A checkbox change affects only the selected totals.
                Case SelectTF.Index

                    Call fnUpdateMoney()
            End Select
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Records the cell's value before editing, skipping header cells (row index below zero).
    ''' </summary>
    Private Sub dgvDetail_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvList.CellBeginEdit
        If e.RowIndex < 0 Then Exit Sub
        If dgvList.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is Nothing Then
            strBeginText = ""
        Else
            strBeginText = dgvList.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        End If
    End Sub
    ''' <summary>
    ''' Sums count, total and tax over every non-new row, and again over checked rows only, then
    ''' writes the four summary labels. Blank or non-numeric price and count cells are reset to 0
    ''' along the way.
    ''' </summary>
    Public Sub fnUpdateMoney()
        Dim row As DataGridViewRow
        Dim dblPrice As Double = 0
        Dim dblTotalPrice As Double = 0
        Dim dblTotalTax As Double = 0
        Dim dblTotalCount As Double = 0
        Dim dblTotalPriceSel As Double = 0
        Dim dblTotalTaxSel As Double = 0
        Dim dblTotalCountSel As Double = 0
        Try
            For Each row In dgvList.Rows
                If row.IsNewRow = False Then
                    dblPrice = 0
                    If row.Cells(GoodsPriceShow.Index).Value Is Nothing OrElse Not IsNumeric(fnGetNumber(row.Cells(GoodsPriceShow.Index).Value)) Then
                        row.Cells(GoodsPriceShow.Index).Value = 0
                    End If
                    If row.Cells(GoodsCount.Index).Value Is Nothing OrElse Not IsNumeric(fnGetNumber(row.Cells(GoodsCount.Index).Value)) Then
                        row.Cells(GoodsCount.Index).Value = 0
                    End If

                    dblTotalPrice = dblTotalPrice + fnFormatInteger(row.Cells(GoodsPrice.Index).Value)
                    dblTotalTax = dblTotalTax + fnFormatInteger(row.Cells(GoodsTax.Index).Value)
                    dblTotalCount = dblTotalCount + fnFormatInteger(row.Cells(GoodsCount.Index).Value)
                    ' Example: rows 22,000/2,000 checked and 11,000/1,000 unchecked give
                    ' "33,000원(30,000/3,000)" overall and "선택 22,000원(20,000/2,000)" for the
                    ' selection.
                    If row.Cells(SelectTF.Index).Value = True Then
                        dblTotalPriceSel = dblTotalPriceSel + fnFormatInteger(row.Cells(GoodsPrice.Index).Value)
                        dblTotalTaxSel = dblTotalTaxSel + fnFormatInteger(row.Cells(GoodsTax.Index).Value)
                        dblTotalCountSel = dblTotalCountSel + fnFormatInteger(row.Cells(GoodsCount.Index).Value)
                    End If
                End If
            Next
            lblText1.Text = fnFormatComma(dblTotalCount) & "건"
            ' Shows total, then net and tax in parentheses, net being total minus tax.
            lblText2.Text = fnFormatComma(dblTotalPrice) & "원(" & fnFormatComma(dblTotalPrice - dblTotalTax) & "/" & fnFormatComma(dblTotalTax) & ")"
            lblText4.Text = "선택 " & fnFormatComma(dblTotalCountSel) & "건"
            lblText5.Text = "선택 " & fnFormatComma(dblTotalPriceSel) & "원(" & fnFormatComma(dblTotalPriceSel - dblTotalTaxSel) & "/" & fnFormatComma(dblTotalTaxSel) & ")"
        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' The search button, refresh, Enter in the keyword box and a date change all reload the list.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click, btnParentRefresh.Click, txtKeyword.evKeyEnter, dtpSearchDoDate.evDateValueChanged
        If blnFormLoadComplete = False Then Exit Sub
        Call fnUpdateListLeft()
    End Sub

    ''' <summary>
    ''' Opens the member popup with 0 rather than a row's member, and reloads the list only if the
    ''' dialog returns OK and the user confirms the refresh.
    ''' </summary>
    Private Sub btnParentInit_Click(sender As System.Object, e As System.EventArgs) Handles btnParentInit.Click
        Dim frm As New frmMemberRegPopup(0)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            If fnMessageBox(MessageType.Question, "새로고침 하시겠습니까?") Then
                Call fnUpdateListLeft()
            End If
        End If
        frm.Dispose()
    End Sub
    Private Sub btnMemberModify_Click(sender As Object, e As EventArgs) Handles btnMemberModify.Click
        Dim frm As frmMemberRegPopup
        If dgvList.CurrentCell Is Nothing Then
            fnMessageBox(MessageType.Information, "거래처를 선택하세요.")
            Exit Sub
        End If
        ' Opens the popup for the MemberIdx of the current cell's row.
        frm = New frmMemberRegPopup(dgvList.Rows(dgvList.CurrentCell.RowIndex).Cells(MemberIdx.Index).Value)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            If fnMessageBox(MessageType.Question, "새로고침 하시겠습니까?") Then
                Call fnUpdateListLeft()
            End If
        End If
        frm.Dispose()
    End Sub
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnParentSave.Click
        ' The button is disabled for the whole save to block a second click, and re-enabled on
        ' every path.
        With btnParentSave
            .Enabled = False
            If fnDataVelidateMember() = False Then
                .Enabled = True
                Exit Sub
            End If
            ' The start date is captured before saving so the work log gets the searched date even
            ' after the reload.
            Dim strDate As String = dtpSearchDoDate.fnGetStartDate
            If fnSave() Then
                Call fnShowMsg(MessageList.Save)
                Call fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Insert, strDate & "")
                ' Reloads so newly saved rows come back with their OutputIdx and are shown as
                ' checked.
                Call fnUpdateListLeft()
            End If
            .Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' Deletes each visible, checked row. Saved rows go through USP_Do_Menu_Sell_DELETE; unsaved
    ''' rows are only removed from the grid.
    ''' </summary>
    Private Sub btnParentDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnParentDelete.Click
        Dim drResult As DataRow
        Dim intSelectedRow As Integer
        Dim row As DataGridViewRow
        Dim strWorking As String = ""
        If fnMessageBox(MessageType.Delete_Confirm, "") = False Then Exit Sub
        If dgvList.CurrentCell IsNot Nothing Then intSelectedRow = dgvList.CurrentCell.RowIndex
        Try
            ' Runs from the last row up, so RemoveAt does not shift the rows still to be visited.
            For i = dgvList.Rows.Count - 1 To 0 Step -1
                row = dgvList.Rows(i)
                If row.Visible = True AndAlso row.Cells(SelectTF.Index).Value = True Then
                    If row.Cells(OutputIdx.Index).Value > 0 Then
                        drResult = fnGetExecProcDataRow(Me.Text, "USP_Do_Menu_Sell_DELETE", New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlParameter("@DateIdx", row.Cells(DateIdx.Index).Value), New SqlParameter("@OutputIdx", row.Cells(OutputIdx.Index).Value))
                        ' A returned Idx above zero means success; otherwise the procedure's
                        ' ErrorMessage is shown and the row stays in the grid.
                        If drResult("Idx") > 0 Then
                            strWorking = row.Cells(DateIdx.Index).Value & "/" & row.Cells(OutputIdx.Index).Value & "/" & row.Cells(CompanyNickName.Index).Value
                            Call fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Delete, "삭제:" & strWorking)
                            Call fnShowMsg(MessageList.Delete)
                            ' The current cell is cleared before the row is removed.
                            dgvList.CurrentCell = Nothing
                            dgvList.Rows.RemoveAt(i)
                        Else
                            Call fnMessageBox(MessageType.Information, drResult("ErrorMessage"))
                        End If
                    Else
                        Call fnShowMsg(MessageList.Delete)
                        dgvList.CurrentCell = Nothing
                        dgvList.Rows.RemoveAt(i)
                    End If
                End If
                row = Nothing
            Next
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub
    Private Sub btnClose2_Click(sender As System.Object, e As System.EventArgs) Handles btnParentClose.Click
        Me.Close()
    End Sub

    Private Sub btnParentPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnParentPrint.Click
        Try
            ' Prints the grid with the searched date range in the header and today's date as the
            ' print date, then logs the run.
            Dim Printer As New DF_DATAGRID_PRINT2(Me.Text, dgvList, Me.Text, dtpSearchDoDate.fnGetStartDate.ToString("기준일 : yyyy년M월d일~") & dtpSearchDoDate.fnGetEndDate.ToString("yyyy년M월d일"), "", "", "", True, "", "", "출력일:" & Now.ToString("yyyy년 MM월 dd일"), 6.0F, 7.0F, True, "", 1, 0, "-1", "", "")
            Printer.fnPrintDocument(True)
            Call FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Run, "리스트 출력")
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        End Try
    End Sub
    Private Sub btnParentExcel_Click(sender As System.Object, e As System.EventArgs) Handles btnParentExcel.Click
        ' Exports the grid as it is shown and records the export in the work log.
        Call fnExcelOutput(dgvList, Me.Text)
        Call FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Print, "엑셀출력")
    End Sub

    ''' <summary>
    ''' Inserts a copy of the current row just below it, checked, with DateIdx and OutputIdx set to
    ''' 0 and an empty TargetName, so the copy counts as unsaved. Delete then removes it locally,
    ''' and Save sends it with OutputIdx 0.
    ''' </summary>
    Private Sub btnInsert_Click(sender As System.Object, e As System.EventArgs) Handles btnInsert.Click
        If dgvList.CurrentCell Is Nothing Then
            fnMessageBox(MessageType.Information, "거래처를 선텍하세요.")
            Exit Sub
        End If
        Try
            ' Both indexes are read before CurrentCell is cleared, because clearing it loses the
            ' current row.
            Dim intInsertRowIdx As Integer = dgvList.CurrentCell.RowIndex + 1
            Dim intOldRowIdx As Integer = dgvList.CurrentCell.RowIndex
            dgvList.CurrentCell = Nothing
            dgvList.Rows.Insert(intInsertRowIdx, 1)
            Dim row As DataGridViewRow = dgvList.Rows(intInsertRowIdx)
            Dim dc As DataGridViewColumn
            For Each dc In dgvList.Columns
                Select Case dc.Index
                    Case SelectTF.Index
                        row.Cells(dc.Name).Value = True
                    Case DateIdx.Index, OutputIdx.Index
                        row.Cells(dc.Name).Value = 0
                    Case TargetName.Index
                        row.Cells(dc.Name).Value = ""
                    Case Else
                        row.Cells(dc.Name).Value = dgvList.Rows(intOldRowIdx).Cells(dc.Name).Value
                End Select
            Next
            row = Nothing
            ' Puts the cursor on the new row's TargetName cell so the name can be typed at once.
            Call fnGridViewCellSelect(dgvList, TargetName.Index, intInsertRowIdx)
            dgvList.Focus()
        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Ctrl+Enter in the grid runs the same insert as the insert button, but only when a cell is
    ''' current.
    ''' </summary>
    Private Sub dgvList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvList.KeyDown
        Try
            If e.Control Then
                If e.KeyCode = Keys.Enter Then
                    If dgvList.CurrentCell IsNot Nothing Then
                        btnInsert.PerformClick()
                    End If
                End If


            End If
        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try
    End Sub
End Class
