' Keeps a grid of payment records for the current company and member: it loads rows for the picked
' date range and keyword through a stored procedure, lets the user edit them in place, and sends
' checked rows back for insert or delete. Cell edits go through the CellEndEdit handler, which
' fills account fields by lookup or dialog, sets tax to one eleventh of the price, and calls
' fnUpdateMoney to refresh the row amounts and summary labels. strBginText carries a cell's text
' from begin-edit to end-edit so that a cancelled dialog can put it back. The list loads only
' after Load sets blnFormLoadComplete, and search, refresh and close first offer to save pending
' changes.
Imports System.Data.SqlClient
Imports Quariza
Imports Quariza.DF

Public Class frmPayReg
    Inherits ObmeVex.frm1MdiChildParentNew

    ''' <summary>
    ''' Set by CellBeginEdit and read by the CellEndEdit dialog branches, which write it back when
    ''' the user cancels. It is not reset between edits, so it only holds meaning during a single
    ''' edit.
    ''' </summary>
    Private strBginText As String = "" ' 현재값을 추출
    ''' <summary>
    ''' Only the Update flag reloads the list. Any other flag value falls through the Select and
    ''' leaves the grid as it is.
    ''' </summary>
    Public Overrides Sub fnFormUpdate(ByVal intUpdateItem As ObmeVex.frmMainMDI.UpdateFlage)
        Select Case intUpdateItem
            Case ObmeVex.frmMainMDI.UpdateFlage.Update
                Call fnUpdateListGoods()
        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds the whole grid from the database. It does nothing until Load has finished, so date
    ''' or keyword events raised during setup cannot start a query. It also clears blnModifyTF,
    ''' because freshly loaded rows match the stored data.
    ''' </summary>
    Private Sub fnUpdateListGoods()
        If blnFormLoadComplete = False Then Exit Sub
        blnModifyTF = False
        Dim intFindMemberIdx As Integer = -1
        Dim intFindCategoryIdx As Integer = 0
        Dim intFindGoodsIdx As Integer = 0
        Try
            Cursor = Cursors.WaitCursor
            SuspendLayout()
            '========================================================================================
            ' DataBase와 연동하는 구간
            dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_Do_Menu_Pay_SELECT", New SqlClient.SqlParameter() _
                                                                                        {New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                                                                         New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx), _
                                                                                         fnSetTextFromDataRow(Nothing, dtpDate, True), _
                                                                                         fnSetTextFromDataRow(Nothing, dtpDate, False), _
                                                                                         fnSetTextFromDataRow(Nothing, txtKeyword)})
            ' The old rows are cleared first so that repeated searches replace the list and do not
            ' append to it.
            Call dgvList.Rows.Clear()

            If dtDataTable IsNot Nothing AndAlso dtDataTable.Rows.Count > 0 Then
                Dim intRowCnt As Integer = 0
                For Each dr As DataRow In dtDataTable.Rows
                    ' Rows.Add returns the index of the new row, which the With block then fills
                    ' cell by cell.
                    intRowCnt = dgvList.Rows.Add(1) '등록 처리............ 새줄추가
                    With dgvList.Rows(intRowCnt)
                        For Each dc As DataGridViewColumn In dgvList.Columns
                            Select Case dc.Index
                                Case SelectTF.Index
                                    ' Every loaded row starts checked, so a Save right after
                                    ' loading sends all rows unless the user unchecks some.
                                    .Cells(dc.Index).Value = True
                                Case DoDate.Index
                                    .Cells(dc.Index).Value = fnFormatDate(dr("DoDate"))
                                Case PayClose1TF.Index, PayClose2TF.Index, PayClose3TF.Index
                                    ' The three close flags are compared with True and shown as
                                    ' "○" or as a blank, not as a checkbox value.
                                    If dr(dc.DataPropertyName) = True Then
                                        .Cells(dc.Index).Value = "○"
                                    Else
                                        .Cells(dc.Index).Value = ""
                                    End If
                                Case Else
                                    ' A grid column with no field of the same name in the result
                                    ' is left empty.
                                    If dtDataTable.Columns.Contains(dc.DataPropertyName) Then
                                        ' Right alignment marks a column as numeric here. Only
                                        ' those columns, and only when the value is numeric, go
                                        ' through fnFormatComma. Everything else is shown as plain
                                        ' text.
                                        If dgvList.Columns(dc.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight AndAlso IsNumeric(dr(dc.DataPropertyName)) Then
                                            .Cells(dc.Index).Value = fnFormatComma(dr(dc.DataPropertyName), 2, False, True)
                                        Else
                                            .Cells(dc.Index).Value = dr(dc.DataPropertyName).ToString
                                        End If
                                    End If
                            End Select
                        Next
                    End With
                Next
            End If
            ' Runs after the fill so that row amounts are normalised and the summary labels match
            ' the new rows.
            Call fnUpdateMoney()
        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            ' ResumeLayout sits in Finally so it always pairs with SuspendLayout, even when the
            ' query or the fill throws.
            Me.ResumeLayout()
            Cursor = Cursors.Default
        End Try
    End Sub
    Private Function fnDataVelidateGoods() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The order matters here: the flag is set after the columns and the row height are set up but
    ''' before the first load, because fnUpdateListGoods exits while the flag is False.
    ''' </summary>
    Private Sub frmLoad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call dgvList.fnInitListViewColumnSize("")
        ' Rows are 5 pixels taller than the stored list size setting.
        dgvList.RowTemplate.Height = My.Settings.SET_LIST_SIZE + 5
        Call mdCommonFunction.fnListSizeLoad(dgvList, Me.Name)
        blnFormLoadComplete = True
        Try
            Call fnUpdateListGoods()
        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Before Load completes there is nothing to protect, so closing goes ahead without a prompt.
    ''' </summary>
    Private Sub frmPayReg_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If blnFormLoadComplete = False Then Exit Sub
        If blnModifyTF = True And btnParentSave.Enabled = True Then
            ' OkCancel (1) Or AbortRetryIgnore (2) gives 3, the YesNoCancel style, so the user
            ' sees Yes, No and Cancel. No closes the form and drops the edits.
            Dim intMsgResult As MsgBoxResult = MsgBox(Me.Text & " 저장되지 않은 정보가 있습니다. 저장하시겠습니까?", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore)
            If intMsgResult = MsgBoxResult.Yes Then
                ' Clicking Save still runs its own checked-row check and confirmation. The form
                ' then closes whatever that outcome is.
                btnParentSave.PerformClick()
            ElseIf intMsgResult = MsgBoxResult.Cancel Then
                ' Cancel keeps the form open with its edits intact.
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    Private Sub dgvGoods_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvList.CellBeginEdit
        Dim intRowIndex As Integer = e.RowIndex
        Dim intColumnIndex As Integer = e.ColumnIndex
        ' Header cells report negative indexes and are ignored.
        If (intRowIndex < 0 Or intColumnIndex < 0) Then Exit Sub
        If dgvList.Rows(intRowIndex).Cells(intColumnIndex).Value IsNot Nothing Then
            strBginText = dgvList.Rows(intRowIndex).Cells(intColumnIndex).Value.ToString
        Else : strBginText = ""
        End If
    End Sub

    ''' <summary>
    ''' Reacts to the column just edited. Lookups fill in the account, dialogs turn typed text into
    ''' a coded choice, and amount edits recompute tax and totals.
    ''' </summary>
    Private Sub dgvGoods_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvList.CellEndEdit
        Dim intRowIndex As Integer = e.RowIndex
        Dim intColumnIndex As Integer = e.ColumnIndex
        If (intRowIndex < 0 Or intColumnIndex < 0) Then Exit Sub
        Dim strChangeText As String = ""

        Dim GDRow As DataGridViewRow = dgvList.Rows(e.RowIndex)
        ' strChangeText holds the committed text of the edited cell, or "" when the cell is empty.
        If GDRow.Cells(e.ColumnIndex).Value Is Nothing Then strChangeText = "" Else strChangeText = GDRow.Cells(e.ColumnIndex).Value.ToString
        Select Case e.ColumnIndex
            Case SelectTF.Index
                ' Toggling the check changes only the selection count and sum, so recomputing the
                ' totals is enough.
                Call fnUpdateMoney()
            Case PayCompany.Index
                ' An empty AccountIdx is set to 0 so the next comparison has a number to test.
                If GDRow.Cells(AccountIdx.Index).Value Is Nothing OrElse GDRow.Cells(AccountIdx.Index).Value.ToString.Length = 0 Then GDRow.Cells(AccountIdx.Index).Value = 0
                ' A non-zero AccountIdx means an account is already assigned, and a name edit does
                ' not override it. Only a row with no account gets the lookup by pay company.
                If GDRow.Cells(AccountIdx.Index).Value = 0 Then
                    ' This lookup also replaces the shared dtDataTable that the list load filled.
                    dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_Money_Account_SELECT_FOR_SearchOrderPayCompany", New SqlClient.SqlParameter() _
                                                                                        {New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                                                                         New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx), _
                                                                                               New SqlClient.SqlParameter("@PayCompany", strChangeText)})
                    ' If several rows come back, each pass overwrites the cells, so the last row
                    ' wins. If none come back, the account cells stay as they were.
                    If dtDataTable.Rows.Count > 0 Then
                        For Each dr As DataRow In dtDataTable.Rows
                            GDRow.Cells(AccountName.Index).Value = dr("AccountName").ToString
                            GDRow.Cells(AccountIdx.Index).Value = dr("AccountIdx")
                            GDRow.Cells(BankAccount.Index).Value = dr("BankAccount").ToString
                        Next
                    End If
                End If
            Case DetailMemo.Index
                ' This follows the same rule as the PayCompany branch: the lookup runs only while
                ' AccountIdx is 0. It matches on the memo keyword together with the pay company.
                If GDRow.Cells(AccountIdx.Index).Value Is Nothing OrElse GDRow.Cells(AccountIdx.Index).Value.ToString.Length = 0 Then GDRow.Cells(AccountIdx.Index).Value = 0
                If GDRow.Cells(AccountIdx.Index).Value = 0 Then
                    ' Nothing in PayCompany becomes "" so that the parameter always has a value.
                    If GDRow.Cells(PayCompany.Index).Value Is Nothing Then GDRow.Cells(PayCompany.Index).Value = ""
                    dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_Money_Account_SELECT_FOR_SearchOrderDetailMemo", New SqlClient.SqlParameter() _
                                                                                   {New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                                                                    New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx), _
                                                                                           New SqlClient.SqlParameter("@PayCompany", GDRow.Cells(PayCompany.Index).Value),
                                                                                            New SqlClient.SqlParameter("@Keyword", strChangeText)})
                    ' Keyword가 내용에 들어가 있다면 해당 내용에 해당되는 해당 계정과목을 찾아서 매칭
                    If dtDataTable.Rows.Count > 0 Then
                        For Each dr As DataRow In dtDataTable.Rows

                            ' Unlike the PayCompany lookup, this branch does not set BankAccount.
                            GDRow.Cells(AccountName.Index).Value = dr("AccountName").ToString
                            GDRow.Cells(AccountIdx.Index).Value = dr("AccountIdx")
                        Next
                    End If
                End If
            Case AccountName.Index
                ' The search dialog opens with the typed text. On OK both the name and AccountIdx
                ' come from the dialog. On cancel only the name cell is restored, and AccountIdx
                ' keeps its earlier value.
                Dim frmAccountNameSearchForm As New frmAccountNameSearch(strChangeText)
                If frmAccountNameSearchForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    GDRow.Cells(e.ColumnIndex).Value = frmAccountNameSearchForm.fnGetAccountName
                    GDRow.Cells(AccountIdx.Index).Value = frmAccountNameSearchForm.fnGetAccountIdx
                Else
                    GDRow.Cells(e.ColumnIndex).Value = strBginText
                End If
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here.
                frmAccountNameSearchForm.Dispose()
            Case TypeText.Index
                ' The list holds code;text pairs. The chosen text goes into this cell and the code
                ' into BankType. "E;기타" matches the default that Save writes.
                Dim frmInputListForm As New frmInputList("A;현금,B;통장,C;카드,E;기타", strChangeText)
                If frmInputListForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    GDRow.Cells(e.ColumnIndex).Value = frmInputListForm.fnGetTarget
                    GDRow.Cells(BankType.Index).Value = frmInputListForm.fnGetCode
                Else
                    GDRow.Cells(e.ColumnIndex).Value = strBginText
                End If
                frmInputListForm.Dispose()
            Case ReceiptDivText.Index
                ' GoodsPrice is set to 0 when empty so the tax division below always has a number.
                If GDRow.Cells(GoodsPrice.Index).Value Is Nothing Then GDRow.Cells(GoodsPrice.Index).Value = 0
                Dim frmInputListForm As New frmInputList("A;현금영수증,B;간이영수증,C;지로영수증,D;신용카드,E;세금계산서,F;계산서,G;기타", strChangeText)
                If frmInputListForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' strChangeText is replaced with the chosen display text so that the Select
                    ' below tests the new choice rather than what was typed.
                    strChangeText = frmInputListForm.fnGetTarget
                    GDRow.Cells(e.ColumnIndex).Value = frmInputListForm.fnGetTarget
                    GDRow.Cells(ReceiptDiv.Index).Value = frmInputListForm.fnGetCode
                    ' This branch matches on the display text, not the code. 계산서 carries no tax
                    ' and every other receipt type takes total / 11, as in the GoodsPrice edit.
                    Select Case strChangeText
                        Case "현금영수증", "간이영수증", "지로영수증", "신용카드", "세금계산서", "기타"
                            GDRow.Cells(GoodsTax.Index).Value = fnFormatComma(fnFormatInteger(GDRow.Cells(GoodsPrice.Index).Value) / 11, 0, False, False)
                        Case "계산서"
                            GDRow.Cells(GoodsTax.Index).Value = 0
                    End Select
                Else
                    GDRow.Cells(e.ColumnIndex).Value = strBginText
                End If
                frmInputListForm.Dispose()
                ' This runs even when the dialog was cancelled. It then only reformats the row and
                ' refreshes the totals.
                Call fnUpdateMoney()
            Case GoodsPrice.Index
                If GDRow.Cells(e.ColumnIndex).Value Is Nothing Then GDRow.Cells(e.ColumnIndex).Value = 0
                ' The price is normalised through fnFormatInteger before the tax is derived from
                ' it.
                GDRow.Cells(e.ColumnIndex).Value = fnFormatComma(fnFormatInteger(GDRow.Cells(e.ColumnIndex).Value), 2, False, False)
                ' Rows from fnAddNewRow hold "" here, not Nothing. Both get the G / 기타 default,
                ' the same one Save uses, before the tax is worked out.
                If GDRow.Cells(ReceiptDiv.Index).Value Is Nothing OrElse GDRow.Cells(ReceiptDiv.Index).Value.ToString = "" Then
                    GDRow.Cells(ReceiptDivText.Index).Value = "기타"
                    GDRow.Cells(ReceiptDiv.Index).Value = "G"
                End If
                ' Example: a price of 11,000 with code G gives a tax of 11,000 / 11 = 1,000, and
                ' fnUpdateMoney then shows a supply amount of 10,000. With F the tax is 0 and the
                ' supply amount equals the price.
                Select Case GDRow.Cells(ReceiptDiv.Index).Value
                    Case "A", "B", "C", "D", "E", "G" ' 현금영수증은 세금계산을 11로나눔
                        GDRow.Cells(GoodsTax.Index).Value = fnFormatComma(fnFormatInteger(GDRow.Cells(GoodsPrice.Index).Value) / 11, 0, False, False)
                    Case "F"
                        GDRow.Cells(GoodsTax.Index).Value = 0
                End Select
                Call fnUpdateMoney()
            ' A hand-typed tax is kept as entered. fnUpdateMoney then sets the row's supply amount
            ' to price minus that tax.
            Case GoodsTax.Index
                If GDRow.Cells(e.ColumnIndex).Value Is Nothing Then GDRow.Cells(e.ColumnIndex).Value = 0
                GDRow.Cells(e.ColumnIndex).Value = fnFormatComma(fnFormatInteger(GDRow.Cells(e.ColumnIndex).Value), 2, False, False)
                Call fnUpdateMoney()
        End Select
    End Sub
    ''' <summary>
    ''' Walks every row. It rewrites price, tax and supply cells, adds price and tax over all rows
    ''' for the 합계 and 공급금액/부가세 labels, and adds price and count over checked rows only for the 선택
    ''' label. Example: a checked row of 11,000/1,000 and an unchecked one of 5,500/500 give 합계
    ''' 16,500, 공급금액 15,000, 부가세 1,500 and 선택 1건 11,000원. Errors are reported, not thrown.
    ''' </summary>
    Public Sub fnUpdateMoney()
        Dim dblTotalPrice As Double = 0
        Dim dblTotalTax As Double = 0
        Dim dblTotalNon As Double = 0
        Dim intSelectQty As Integer = 0
        Try
            For Each GDRow As DataGridViewRow In dgvList.Rows
                ' Empty cells become 0 first so that every later fnFormatInteger call has a value.
                If GDRow.Cells(GoodsPrice.Index).Value Is Nothing Then GDRow.Cells(GoodsPrice.Index).Value = 0
                If GDRow.Cells(GoodsTax.Index).Value Is Nothing Then GDRow.Cells(GoodsTax.Index).Value = 0
                GDRow.Cells(GoodsPrice.Index).Value = fnFormatComma(fnFormatInteger(GDRow.Cells(GoodsPrice.Index).Value), 0, False, False)
                GDRow.Cells(GoodsTax.Index).Value = fnFormatComma(fnFormatInteger(GDRow.Cells(GoodsTax.Index).Value), 2, False, False)
                ' The supply amount of each row is always derived as price minus tax and never
                ' read back from the cell.
                GDRow.Cells(GoodsPriceNon.Index).Value = fnFormatComma(fnFormatInteger(GDRow.Cells(GoodsPrice.Index).Value) - fnFormatInteger(GDRow.Cells(GoodsTax.Index).Value), 2, False, False)
                dblTotalPrice = dblTotalPrice + fnFormatInteger(GDRow.Cells(GoodsPrice.Index).Value)
                dblTotalTax = dblTotalTax + fnFormatInteger(GDRow.Cells(GoodsTax.Index).Value)
                ' dblTotalNon adds the gross price of checked rows only. That is the amount the 선택
                ' label shows, not a supply amount.
                If GDRow.Cells(SelectTF.Index).Value = True Then
                    dblTotalNon = dblTotalNon + fnFormatInteger(GDRow.Cells(GoodsPrice.Index).Value)
                    intSelectQty = intSelectQty + 1
                End If
            Next
            lblText3.Text = "합계:" & fnFormatComma(dblTotalPrice, 2, False, False)
            lblText4.Text = "공급금액:" & fnFormatComma(dblTotalPrice - dblTotalTax, 2, False, False) & _
                            " 부가세:" & fnFormatComma(dblTotalTax, 2, False, False)
            ' With nothing checked the selection label is blanked rather than showing zero.
            If intSelectQty = 0 Then
                lblText5.Text = ""
            Else
                lblText5.Text = "선택:" & fnFormatComma(intSelectQty, 2, False, False) & "건 " & fnFormatComma(dblTotalNon, 2, False, False) & "원"
            End If
        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Three triggers share this handler: the search button, a change of the date picker and Enter
    ''' in the keyword box. Cancel stops the reload. No reloads and discards edits. Yes clicks Save,
    ''' which reloads on its own after a successful save, and the list is then loaded once more
    ''' below.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click, dtpDate.evDateValueChanged, txtKeyword.evKeyEnter
        If blnModifyTF = True And btnParentSave.Enabled = True Then
            Dim intMsgResult As MsgBoxResult = MsgBox("저장되지 않은 정보가 있습니다. 저장하시겠습니까?", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore)
            If intMsgResult = MsgBoxResult.Yes Then
                btnParentSave.PerformClick()
            ElseIf intMsgResult = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        Call fnUpdateListGoods()
    End Sub
    ''' <summary>
    ''' Works like a search, with the same Yes/No/Cancel prompt before the list is reloaded.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnParentRefresh.Click
        If blnModifyTF = True And btnParentSave.Enabled = True Then
            Dim intMsgResult As MsgBoxResult = MsgBox("저장되지 않은 정보가 있습니다. 저장하시겠습니까?", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore)
            If intMsgResult = MsgBoxResult.Yes Then
                btnParentSave.PerformClick()
            ElseIf intMsgResult = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        Call fnUpdateListGoods()
    End Sub

    ''' <summary>
    ''' Appends a blank row, then puts the current cell on its PayCompany column and focuses the
    ''' grid, so typing starts with the pay company.
    ''' </summary>
    Private Sub btnParentInit_Click(sender As Object, e As EventArgs) Handles btnParentInit.Click
        Dim intFindRowIndex As Integer = -1
        Dim intFindColumnIndex As Integer = -1
        Dim intNewRow As Integer = 0
        If dgvList.CurrentCell IsNot Nothing Then
            intFindRowIndex = dgvList.CurrentCell.RowIndex
            intFindColumnIndex = dgvList.CurrentCell.ColumnIndex
        End If

        intNewRow = fnAddNewRow(intFindRowIndex, intFindColumnIndex)
        fnGridViewCellSelect(dgvList, PayCompany.Index, intNewRow)
        dgvList.Focus()
    End Sub
    ''' <summary>
    ''' Fills a new row with defaults. It is checked, so Save picks it up. Its date is the end date
    ''' of the picker. AccountIdx, DateIdx and PayIdx are 0, and every other cell is "". Returns the
    ''' index of the new row.
    ''' </summary>
    Private Function fnAddNewRow(intFromIndex As Integer, intFromColumn As Integer) As Integer
        Dim intNewRow As Integer = 0
        Try
            intNewRow = dgvList.Rows.Add(1)
            With dgvList.Rows(intNewRow)
                For Each dc As DataGridViewColumn In dgvList.Columns
                    Select Case dc.Index
                        Case SelectTF.Index
                            .Cells(dc.Index).Value = True
                        Case DoDate.Index
                            .Cells(dc.Index).Value = fnFormatDate(dtpDate.fnGetEndDate)
                        ' DateIdx and PayIdx of 0 mark the row as not yet stored. The account
                        ' lookups see AccountIdx 0 and run for this row.
                        Case AccountIdx.Index, DateIdx.Index, PayIdx.Index
                            .Cells(dc.Index).Value = 0
                        Case Else
                            .Cells(dc.Index).Value = ""
                    End Select
                Next
            End With
        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
        End Try
        Return intNewRow
    End Function

    Private Sub btnParentSave_Click(sender As Object, e As EventArgs) Handles btnParentSave.Click
        ' Save does nothing but show a message when no row is checked. Otherwise it asks for
        ' confirmation before doing any work.
        If dgvList.fnCheckedCount = 0 Then
            mdCommonFunction.fnMessageBox(MessageType.NotCheckedListItem, "수정할 상품을 체크하세요.")
        Else
            If mdCommonFunction.fnMessageBox(MessageType.Modify, "저장하시겠습니까?") = False Then Exit Sub
            Try
                Cursor = Cursors.WaitCursor
                Dim intSaveListCount As Integer = 0
                Dim SaveValue As New ArrayList
                For Each GDRow As DataGridViewRow In dgvList.Rows
                    If GDRow.Cells(SelectTF.Index).Value Then
                        ' Missing receipt and bank types get the 기타 defaults G and E. These are
                        ' written into the grid too, so the row shows what was sent.
                        If GDRow.Cells(ReceiptDiv.Index).Value Is Nothing OrElse GDRow.Cells(ReceiptDiv.Index).Value.ToString = "" Then
                            GDRow.Cells(ReceiptDivText.Index).Value = "기타"
                            GDRow.Cells(ReceiptDiv.Index).Value = "G"
                        End If
                        If GDRow.Cells(BankType.Index).Value Is Nothing OrElse GDRow.Cells(BankType.Index).Value.ToString = "" Then
                            GDRow.Cells(TypeText.Index).Value = "기타"
                            GDRow.Cells(BankType.Index).Value = "E"
                        End If
                        ' After the leading empty string, the thirteen values follow the same
                        ' order as the parameter array below, from CompanyKey to AccountIdx. Price
                        ' and tax go through fnFormatInteger because the cells hold formatted
                        ' text.
                        SaveValue.Add(New MyCode("", VAR_COMPANY_KEY, GDRow.Cells(DateIdx.Index).Value, GDRow.Cells(PayIdx.Index).Value, GDRow.Cells(PayCompany.Index).Value, GDRow.Cells(DoDate.Index).Value, fnFormatInteger(GDRow.Cells(GoodsPrice.Index).Value), fnFormatInteger(GDRow.Cells(GoodsTax.Index).Value), GDRow.Cells(DetailMemo.Index).Value, GDRow.Cells(BankAccount.Index).Value, GDRow.Cells(ReceiptDiv.Index).Value, VAR_MEMBER_Idx, GDRow.Cells(BankType.Index).Value, GDRow.Cells(AccountIdx.Index).Value))
                    End If
                Next
                Call mdCommonFunction.fnGetExecProcScalar(Me.Text, SaveValue, _
                                                                               "USP_Do_Menu_Pay_INSERT", New SqlParameter() _
                                                                                        {New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                                                                         New SqlParameter("@DateIdx", 0), _
                                                                                         New SqlParameter("@PayIdx", 0), _
                                                                                         New SqlParameter("@PayCompany", ""), _
                                                                                         New SqlParameter("@DoDate", Now), _
                                                                                         New SqlParameter("@GoodsPrice", 0), _
                                                                                         New SqlParameter("@GoodsTax", 0), _
                                                                                         New SqlParameter("@DetailMemo", ""), _
                                                                                         New SqlParameter("@BankAccount", 0), _
                                                                                         New SqlParameter("@ReceiptDiv", ""), _
                                                                                         New SqlParameter("@MemberIdx", 0), _
                                                                                         New SqlParameter("@BankType", ""), _
                                                                                         New SqlParameter("@AccountIdx", 0)})
                For Each SaveRecord As MyCode In SaveValue
                    ' The count shown to the user is the number of records whose fnText is numeric
                    ' and greater than 0 once the call returns, not the number of rows sent.
                    If IsNumeric(SaveRecord.fnText) AndAlso CInt(SaveRecord.fnText) > 0 Then intSaveListCount = intSaveListCount + 1
                Next
                Cursor = Cursors.Default
                ' Edits are treated as saved and the list is reloaded from the database, which
                ' also clears any rows that were not sent.
                blnModifyTF = False
                MsgBox(intSaveListCount & "건의 정보가 입력되었습니다.", MsgBoxStyle.Information)
                Call FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Update, "등록:" & intSaveListCount & "건")
                Call fnUpdateListGoods()
            Catch ex As Exception
                Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
            Finally
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
    Private Sub btnParentDelete_Click(sender As Object, e As EventArgs) Handles btnParentDelete.Click
        If dgvList.fnCheckedCount = 0 Then
            mdCommonFunction.fnMessageBox(MessageType.NotCheckedListItem, "삭제할 실사를 체크하세요.")
        Else
            If mdCommonFunction.fnMessageBox(MessageType.Delete, "") = False Then Exit Sub
            Try
                Cursor = Cursors.WaitCursor
                Dim intSaveListCount As Integer = 0
                Dim dtSearchingDate As Date = dtpDate.fnGetStartDate
                Dim SaveValue As New ArrayList
                For Each GDRow As DataGridViewRow In dgvList.Rows
                    If GDRow.Cells(SelectTF.Index).Value Then
                        ' Only rows with a DateIdx above 0 are sent, so new unsaved rows from
                        ' fnAddNewRow are skipped even when checked.
                        If GDRow.Cells(DateIdx.Index).Value > 0 Then
                            SaveValue.Add(New MyCode("", VAR_COMPANY_KEY, GDRow.Cells(DateIdx.Index).Value, GDRow.Cells(PayIdx.Index).Value))
                        End If
                    End If
                Next
                ' If every checked row was unsaved, the user gets a message and no procedure runs.
                If SaveValue.Count = 0 Then
                    mdCommonFunction.fnMessageBox(MessageType.NotCheckedListItem, "삭제할 정보가 없습니다.")
                Else
                    Call mdCommonFunction.fnGetExecProcScalar(Me.Text, SaveValue, _
                                                                                   "USP_Do_Menu_Pay_DELETE", _
                                                                                   New SqlParameter() {New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                                                                                       New SqlParameter("@DateIdx", 0), _
                                                                                                       New SqlParameter("@PayIdx", 0)})
                    ' As in Save, a record counts as deleted when its fnText is a positive number
                    ' after the call.
                    For Each SaveRecord As MyCode In SaveValue
                        If IsNumeric(SaveRecord.fnText) AndAlso CInt(SaveRecord.fnText) > 0 Then intSaveListCount = intSaveListCount + 1
                    Next
                    Cursor = Cursors.Default
                    blnModifyTF = False
                    MsgBox(intSaveListCount & "건의 정보가 삭제되었습니다.", MsgBoxStyle.Information)
                    Call FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Update, "경비삭제:" & intSaveListCount & "건")
                    Call fnUpdateListGoods()
                End If
            Catch ex As Exception
                Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
            Finally
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub btnParentExcel_Click(sender As Object, e As EventArgs) Handles btnParentExcel.Click
        ' Exports the grid as shown, with the form title passed as well.
        Call fnExcelOutput(dgvList, Me.Text)
    End Sub


    ''' <summary>
    ''' Handles keys from both the grid and the form. Ctrl+I, Ctrl+A or Ctrl+Enter adds a row
    ''' through the Init button, and Ctrl+S runs Save with its usual checks.
    ''' </summary>
    Private Sub dgvList_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvList.KeyDown, Me.KeyDown
        If e.Control = True Then
            If e.KeyCode = Keys.I Or e.KeyCode = Keys.A Or e.KeyCode = Keys.Enter Then btnParentInit.PerformClick()
            If e.KeyCode = Keys.S Then btnParentSave.PerformClick()
        End If
    End Sub
End Class
