' Edits the rows of the dgvGoods grid on the estimate registration form. Typed reserve dates are
' normalized, and a typed goods name is matched to a product through a search dialog; clearing the
' name can undo the match. Keyboard shortcuts handle paste, clearing, insert, add, delete and
' save, and the toolbar buttons refresh and save. Several handlers share the form-level
' strBeginText, which holds the cell text before editing. Rows with a nonzero EstimateIdx are
' queued in aryDeleteRowEstimate or aryDeleteRowObtain before they are removed.
Imports Quariza
Imports System.Data.SqlClient
Imports LandeTra

Imports System.Runtime.InteropServices

Partial Public Class frmEstimateReg2
    Inherits frm1MdiChildParentNew

    ''' <summary>
    ''' Turns whatever the user typed into the current row's ReserveDate cell into a formatted date.
    ''' If the input can't be used, it falls back to the nearest valid date above the current row,
    ''' or to today.
    ''' </summary>
    Private Sub fnEndUpdateReservDate()

        ' Today is the last-resort value, kept when no row above has a valid date and the typed
        ' text can't be parsed.
        Dim dtDate As Date = Now()

        Try
            ' The search starts on the row above the current one. On row 0 this gives -1, so the
            ' loop body never runs and today stays the default.
            Dim intRow As Integer = dgvGoods.CurrentRow.Index - 1
            Dim r As Integer = 0
            ' Walks upward and takes the first valid date found. That date becomes both the
            ' fallback and the year and month used for day-only input.
            For r = intRow To 0 Step -1
                If IsDate(dgvGoods.Rows(r).Cells(ReserveDate.Index).Value) = True Then
                    dtDate = CDate(dgvGoods.Rows(r).Cells(ReserveDate.Index).Value)
                    Exit For
                End If
            Next

            With dgvGoods.CurrentRow
                If .Cells(ReserveDate.Index).Value IsNot Nothing Then
                    ' Dots are turned into dashes before parsing, so a dotted yyyy.MM.dd entry is
                    ' read the same way as yyyy-MM-dd.
                    .Cells(ReserveDate.Index).Value = .Cells(ReserveDate.Index).Value.ToString.Replace(".", "-")
                    If IsDate(.Cells(ReserveDate.Index).Value.ToString) = True Then
                        dtDate = DF.fnFormatDate(.Cells(ReserveDate.Index).Value)
                    Else
                        ' A value from DF.fnGetDate is accepted only if it is a date later than
                        ' the cutoff written in the code. Earlier results fall through to the
                        ' numeric day check.
                        If IsDate(DF.fnGetDate(.Cells(ReserveDate.Index).Value)) AndAlso DF.fnGetDate(.Cells(ReserveDate.Index).Value) > CDate("2000-01-01") Then
                            dtDate = DF.fnFormatDate(DF.fnGetDate(.Cells(ReserveDate.Index).Value))
                        ElseIf IsNumeric(.Cells(ReserveDate.Index).Value) Then
                            ' A bare number from 1 to 31 is read as a day of the inherited date's
                            ' month. For example, typing 15 when the row above holds a date in
                            ' some month gives the 15th of that month.
                            If .Cells(ReserveDate.Index).Value > 0 AndAlso .Cells(ReserveDate.Index).Value < 32 Then
                                ' The IsDate check rejects days that don't exist in that month,
                                ' such as 31 in a 30-day month. In that case dtDate keeps the
                                ' inherited value.
                                If IsDate(dtDate.ToString("yyyy-MM-") & .Cells(ReserveDate.Index).Value.ToString) Then
                                    dtDate = dtDate.ToString("yyyy-MM-") & .Cells(ReserveDate.Index).Value.ToString
                                End If
                            End If
                        End If
                    End If
                End If

                ' Always writes a value back, so an empty or unparseable entry is replaced by the
                ' inherited date rather than left blank.
                .Cells(ReserveDate.Index).Value = DF.fnFormatDate(dtDate)

            End With

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Runs after the goods name is edited. It decides whether to skip the edit, undo a match,
    ''' restore the old text, or open the product search with the typed text.
    ''' </summary>
    Private Sub fnEndUpdateGoodsName()

        Dim strKeyword As String = ""

        Try

            ' If the text equals the value captured before editing, nothing changed, so the search
            ' dialog is not reopened.
            If dgvGoods.CurrentRow.Cells(GoodsName.Index).Value IsNot Nothing AndAlso dgvGoods.CurrentRow.Cells(GoodsName.Index).Value.ToString = strBeginText Then Exit Sub

            ' A cleared name on a row that has a product (GoodsIdx > 0) but no obtain record
            ' (ObtainIdx = 0) is taken as a request to remove the match. Any other cleared row
            ' gets its old text back. Because the code uses And rather than AndAlso, both
            ' conditions are always evaluated.
            If dgvGoods.CurrentRow.Cells(GoodsName.Index).Value Is Nothing Then
                If dgvGoods.CurrentRow.Cells(GoodsIdx.Index).Value > 0 And dgvGoods.CurrentRow.Cells(ObtainIdx.Index).Value = 0 Then
                    Call fnEndUpdateMatchingDelete()
                    Exit Sub
                Else
                    dgvGoods.CurrentRow.Cells(GoodsName.Index).Value = strBeginText
                    Exit Sub
                End If
            Else
                ' An empty string is handled the same way as Nothing above.
                If dgvGoods.CurrentRow.Cells(GoodsName.Index).Value.ToString.Length = 0 Then
                    If dgvGoods.CurrentRow.Cells(GoodsIdx.Index).Value > 0 And dgvGoods.CurrentRow.Cells(ObtainIdx.Index).Value = 0 Then
                        Call fnEndUpdateMatchingDelete()
                        Exit Sub
                    Else
                        dgvGoods.CurrentRow.Cells(GoodsName.Index).Value = strBeginText
                        Exit Sub
                    End If
                End If
            End If

            ' Gives GoodsCompany an empty string so later code that reads it as text does not meet
            ' Nothing.
            If dgvGoods.CurrentRow.Cells(GoodsCompany.Index).Value Is Nothing Then dgvGoods.CurrentRow.Cells(GoodsCompany.Index).Value = ""

            strKeyword = dgvGoods.CurrentRow.Cells(GoodsName.Index).Value.ToString

            Call sbMatching(strKeyword)

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex, strKeyword)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Clears every product-derived cell of the current row after the user confirms. The row is
    ''' flagged through NewMatchTF.
    ''' </summary>
    Private Sub fnEndUpdateMatchingDelete()

        ' If the user declines, the name typed before editing is restored and the row stays
        ' matched.
        If fnMessageBox(DF.MessageType.MSG_MATCHING_DELETE, "") = False Then dgvGoods.CurrentRow.Cells(GoodsName.Index).Value = strBeginText : Exit Sub

        Try

            With dgvGoods.CurrentRow
                .Cells(NewMatchTF.Index).Value = True
                .Cells(GoodsCompany.Index).Value = ""
                .Cells(GoodsName.Index).Value = ""
                .Cells(GoodsStd.Index).Value = ""
                .Cells(UnitText.Index).Value = ""
                .Cells(GoodsIdx.Index).Value = 0
                .Cells(MemberInIdx.Index).Value = 0
                .Cells(Nation.Index).Value = ""
                .Cells(GoodsInfo.Index).Value = ""
                ' Both unit exchange factors are reset to 1, while the prices below are reset to
                ' 0.
                .Cells(UnitExchangeX.Index).Value = 1
                .Cells(UnitExchangeD.Index).Value = 1
                .Cells(GoodsPriceShow.Index).Value = 0
                .Cells(GoodsPrice.Index).Value = 0
            End With

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Opens the product search dialog seeded with the first word of the keyword and the row's
    ''' reserve date. If the user picks a product, its fields are copied into the current row.
    ''' </summary>
    Private Sub sbMatching(ByVal strKeyword As String)

        ' Guards against running when no grid row is current.
        If dgvGoods.CurrentRow.Index < 0 Then
            MsgBox("매칭 대상 식품을 선택하여 주세요.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim dtDate As Date
        Dim strCode As String = "", strValue As String = ""
        Dim blnPackTF As Boolean = False
        Dim blnCombinationTF As Boolean = False
        Dim dblPriceBuy As Double = 0
        Dim dblPriceShow As Double = 0
        Dim intCodeIdx As Integer = 0
        Dim intItemIdx As Integer = 0
        Dim strItemName As String = "", strItemValue As String = ""
        Dim strNoZeroItemValue As String = ""
        Dim strTemp As String = "", strMaterials As String = "", strMaterialsZero As String = ""
        Dim strGoodsName As String = "", strGoodsName1 As String = "", strGoodsName2 As String = "", strGoodsName3 As String = "", strSchoolNickname As String = ""
        Dim sngGoodsCount As Single = 0
        Dim intMaxGoodsCount As Integer = 0

        Try

            ' The cell value is converted implicitly to a Date. Text that isn't a date raises an
            ' exception, which is reported by the Catch below, and no dialog opens.
            dtDate = dgvGoods.CurrentRow.Cells(ReserveDate.Index).Value
            sngGoodsCount = DF.fnFormatInteger(dgvGoods.CurrentRow.Cells(GoodsCount.Index).Value)

            If dgvGoods.CurrentRow.Cells(SchoolNickName.Index).Value IsNot Nothing Then
                strSchoolNickname = dgvGoods.CurrentRow.Cells(SchoolNickName.Index).Value.ToString
            End If

            ' Spaces become commas, so the words of the name become comma-separated tokens.
            strKeyword = strKeyword.Trim.Replace(" ", ",")

            ' If a slash is present, the text before the first slash is the search term and the
            ' rest stays as the keyword. For example, "apple/milk 1L" becomes "apple/milk,1L",
            ' which gives the search term "apple".
            If strKeyword.Split("/").Length > 1 Then
                strGoodsName1 = strKeyword.Split("/")(0)
                strTemp = strKeyword.Replace(strGoodsName1 & "/", "")
                strKeyword = strTemp
            End If

            ' Without a slash, the first comma token is the search term. For example, "apple milk"
            ' becomes "apple,milk", which gives the search term "apple".
            If strGoodsName1.Length = 0 Then
                strGoodsName1 = strKeyword.Split(",")(0)
                strTemp = strKeyword.Replace(strGoodsName1 & ",", "")
                strKeyword = strTemp
            End If

            If strTemp = strGoodsName1 Then
                strKeyword = ""
            End If

            strTemp = ""
            For Each strItemValue In strKeyword.Split(",")
                If strItemValue.Length > 0 AndAlso strTemp.Split(",").Contains(strItemValue) = False Then
                    strTemp &= strItemValue & ","
                End If
            Next

            strTemp = strTemp.TrimEnd(",")
            strKeyword = strTemp

            ' The form-level weekday, order, holiday and close-time settings are passed to the
            ' dialog together with the search term and date.
            Dim frmBid As New frmGoodsSearch(strGoodsName1, dtDate, 0, "", blnJobSatTF, blnJobSunTF, blnOrderSatTF, blnOrderSunTF, blnOrderAfterTF, dtHoliday, dtOrderCloseTime)
            ' The row is changed only when the dialog returns OK. Cancelling leaves every cell as
            ' it was.
            If frmBid.ShowDialog() = DialogResult.OK Then

                With dgvGoods.CurrentRow

                    .Cells(GoodsIdx.Index).Value = frmBid.fnGetGoodsIdx
                    .Cells(GoodsCompany.Index).Value = frmBid.fnGetDataRow.fnCode("GoodsCompany").ToString
                    .Cells(GoodsName.Index).Value = frmBid.fnGetGoodsName
                    .Cells(GoodsStd.Index).Value = frmBid.fnGetDataRow.fnCode("GoodsStd")
                    .Cells(UnitText.Index).Value = frmBid.fnGetDataRow.fnCode("UnitText")
                    .Cells(GoodsInfo.Index).Value = frmBid.fnGetDataRow.fnCode("GoodsInfo")
                    .Cells(Nation.Index).Value = frmBid.fnGetDataRow.fnCode("Nation")
                    ' A missing or DBNull quantity is set to 0 so the row has a numeric count
                    ' after matching.
                    If .Cells(GoodsCount.Index).Value Is Nothing Or .Cells(GoodsCount.Index).Value Is DBNull.Value Then
                        .Cells(GoodsCount.Index).Value = 0
                    End If
                    .Cells(GoodsPriceShow.Index).Value = frmBid.fnGetDataRow.fnCode("PriceShow")
                    .Cells(TaxDiv.Index).Value = frmBid.fnGetDataRow.fnCode("TaxDiv")
                    .Cells(Explain1.Index).Value = frmBid.fnGetDataRow.fnCode("GoodsInfo")
                    ' For TaxDiv "A", the shown price is divided by 1.1 and shown with 0 decimals,
                    ' so 11000 becomes 10000. Other tax divisions copy the price with 2 decimals.
                    If frmBid.fnGetDataRow.fnCode("TaxDiv") = "A" Then
                        .Cells(GoodsPriceShowNon.Index).Value = DF.fnFormatComma(frmBid.fnGetDataRow.fnCode("PriceShow") / 1.1, 0, False, False)
                    Else
                        .Cells(GoodsPriceShowNon.Index).Value = DF.fnFormatComma(frmBid.fnGetDataRow.fnCode("PriceShow"), 2, False, False)
                    End If
                    .Cells(OrderDDay.Index).Value = frmBid.fnGetDataRow.fnCode("OrderDDay")
                    .Cells(OrderDTime.Index).Value = frmBid.fnGetDataRow.fnCode("OrderDTime")
                    ' The PointOrderTF value from the dialog is shown as "○" when true and "X"
                    ' otherwise.
                    If frmBid.fnGetDataRow.fnCode("PointOrderTF") Then
                        .Cells(PointOrderTF.Index).Value = "○"
                    Else
                        .Cells(PointOrderTF.Index).Value = "X"
                    End If
                    .Cells(DetailMemo.Index).Value = ""

                    ' An empty reserve date is filled in. The first row gets tomorrow, and any
                    ' later row gets the form's dtDateStart.
                    If .Cells(ReserveDate.Index).Value Is Nothing OrElse .Cells(ReserveDate.Index).Value.ToString.Length = 0 Then
                        If .Index = 0 Then
                            .Cells(ReserveDate.Index).Value = DF.fnFormatDate(Now.AddDays(1))
                        Else
                            .Cells(ReserveDate.Index).Value = DF.fnFormatDate(dtDateStart)
                        End If
                    End If
                    dblPriceBuy = frmBid.fnGetDataRow.fnCode("PriceShow")
                End With

            End If

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try

    End Sub

    Private Sub dgvBidDetail_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvGoods.KeyDown

        Dim strPasteString As String = ""
        Dim strCellString As String = ""
        Dim intPasteRowIndex As Integer = 0
        Dim intPasteColIndex As Integer = 0
        Dim intBasicColIndex As Integer = 0
        Dim blnPasteTF As Boolean = False
        Dim intCurColDispIdx As Integer = 0
        Dim blnFindDispIdxTF As Boolean = False

        Try

            If e.Control = True Then
                If e.KeyCode = Keys.V Then      'ctrl+v 붙여넣기

                    strCellString = ""

                    If dgvGoods.SelectedCells.Count > 0 Then
                        ' This branch handles several cells selected while the clipboard holds a
                        ' single value. The value is copied into each selected cell, as long as
                        ' the cell is visible and editable.
                        If dgvGoods.SelectedCells.Count > 1 And Clipboard.GetText.TrimEnd().Split(vbCrLf).Length = 1 And Clipboard.GetText.TrimEnd(vbTab).Split(vbTab).Length = 1 Then        '셀 하나만 복사한 경우
                            For Each cel As DataGridViewCell In dgvGoods.SelectedCells   '선택한 게 여러 개일수도..
                                If Clipboard.GetText IsNot Nothing AndAlso dgvGoods.Columns(cel.ColumnIndex).Visible = True Then
                                    '==============================================================================================================================
                                    If cel.ReadOnly = False Then     '수정가능한 경우
                                        ' Only EstimateTitle, EtcMemo, TargetName and
                                        ' SchoolNickName accept pasted text. Values that come from
                                        ' a product match cannot be pasted over.
                                        Select Case cel.ColumnIndex
                                            Case EstimateTitle.Index, EtcMemo.Index, TargetName.Index
                                                cel.Value = Clipboard.GetText.Trim
                                                strCellString = Clipboard.GetText.Trim
                                            Case SchoolNickName.Index
                                                cel.Value = Clipboard.GetText.Trim
                                                strCellString = Clipboard.GetText.Trim
                                        End Select
                                    End If
                                End If
                            Next
                        Else                    '셀 여러 개 복사한 경우
                            Try
                                Me.Cursor = Cursors.WaitCursor
                                strPasteString = ""
                                intPasteRowIndex = 0
                                intPasteColIndex = 0
                                intBasicColIndex = 0
                                blnPasteTF = False
                                intCurColDispIdx = 0
                                blnFindDispIdxTF = False

                                ' The paste anchor is the lowest row index and the lowest column
                                ' index in the selection. These are index values, not display
                                ' positions, and they need not belong to the same selected cell.
                                intPasteRowIndex = dgvGoods.SelectedCells(0).RowIndex                         '선택된 행들 중 제일 젤 위
                                intBasicColIndex = (dgvGoods.SelectedCells(0).ColumnIndex)
                                For Each cel As DataGridViewCell In dgvGoods.SelectedCells
                                    If intPasteRowIndex > cel.RowIndex Then
                                        intPasteRowIndex = cel.RowIndex
                                    End If
                                    If intBasicColIndex > cel.ColumnIndex Then
                                        intBasicColIndex = cel.ColumnIndex
                                    End If
                                Next

                                strPasteString = Clipboard.GetText

                                ' Each clipboard line fills one grid row, moving downward from the
                                ' anchor. Each tab-separated value fills the next editable column
                                ' in display order.
                                For Each strPasteRow As String In strPasteString.Split(vbCrLf)
                                    intPasteColIndex = intBasicColIndex
                                    intCurColDispIdx = dgvGoods.Columns(intPasteColIndex).DisplayIndex
                                    blnPasteTF = False
                                    ' Blank lines write nothing, but the row index is still
                                    ' advanced below, so a blank line skips a grid row.
                                    If strPasteRow.Trim.Length > 0 Then
                                        For Each strPasteCol As String In strPasteRow.Split(vbTab)
                                            With dgvGoods.Rows(intPasteRowIndex)
                                                ' Once the column index reaches ColumnCount, the
                                                ' remaining values on that line are dropped.
                                                If intPasteColIndex < dgvGoods.ColumnCount Then
                                                    If dgvGoods.Columns(intPasteColIndex).Visible = True Then
                                                        If .Cells(intPasteColIndex).ReadOnly = False Then
                                                            Select Case intPasteColIndex
                                                                Case EstimateTitle.Index, EtcMemo.Index, TargetName.Index, SchoolNickName.Index
                                                                    .Cells(intPasteColIndex).Value = strPasteCol.Trim
                                                                    strCellString = strPasteCol.Trim
                                                                    blnPasteTF = True
                                                            End Select
                                                        End If
                                                    End If
                                                Else
                                                    Exit For
                                                End If

                                                ' Looks for the next visible, editable column by
                                                ' display order rather than by index. For example,
                                                ' if A is editable, B is hidden and C is editable,
                                                ' then "x<tab>y" puts x in A and y in C.
                                                blnFindDispIdxTF = False
                                                For i As Integer = intCurColDispIdx + 1 To dgvGoods.ColumnCount - 1
                                                    blnFindDispIdxTF = False
                                                    For k As Integer = 0 To dgvGoods.ColumnCount - 1
                                                        If i = dgvGoods.Columns(k).DisplayIndex Then
                                                            If dgvGoods.Columns(k).Visible = True AndAlso dgvGoods.Columns(k).ReadOnly = False Then
                                                                intPasteColIndex = k
                                                                intCurColDispIdx = dgvGoods.Columns(intPasteColIndex).DisplayIndex
                                                                blnFindDispIdxTF = True
                                                                Exit For
                                                            End If
                                                        End If
                                                    Next
                                                    If blnFindDispIdxTF = True Then Exit For
                                                Next
                                                ' When no later column qualifies, the index is set
                                                ' to ColumnCount. The next value on the line then
                                                ' hits the bound check and ends the line.
                                                If blnFindDispIdxTF = False Then intPasteColIndex = dgvGoods.ColumnCount

                                            End With
                                        Next
                                    End If

                                    intPasteRowIndex += 1
                                    ' Pasting stops at the last grid row. No new rows are added
                                    ' for extra clipboard lines.
                                    If intPasteRowIndex >= dgvGoods.Rows.Count Then
                                        Exit For
                                    End If
                                Next

                            Catch ex As Exception
                                FUNC_REPORT.fnErrorReport(Me.Text, ex)
                            Finally
                                Me.Cursor = Cursors.Default
                            End Try
                        End If
                    End If

                End If

                If e.KeyCode = Keys.I Then
                    Call fnRowInsert()
                End If

                If e.KeyCode = Keys.A Or e.KeyCode = Keys.Enter Then
                    Call fnRowAdd()
                End If

                If e.KeyCode = Keys.D Then
                    ' Deletes the current row through fnRowDelete with the confirmation prompt on.
                    Call fnRowDelete(dgvGoods.CurrentCell.RowIndex)
                End If

                If e.KeyCode = Keys.S Then
                    ' Runs the same path as clicking Save, including validation and confirmation.
                    btnParentSave.PerformClick()
                End If

            Else

                ' Delete or Backspace with no modifier clears only the four free-text columns.
                ' Other selected cells are left unchanged.
                If e.Control = False And e.Alt = False And e.Shift = False Then
                    If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then
                        For Each cel As DataGridViewCell In dgvGoods.SelectedCells   '선택한 게 여러 개일수도..
                            If cel.ReadOnly = False Then     '수정가능한 경우
                                Select Case cel.ColumnIndex
                                    Case EstimateTitle.Index, EtcMemo.Index, TargetName.Index, SchoolNickName.Index
                                        cel.Value = ""
                                End Select
                            End If
                        Next
                    End If
                End If

            End If

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Moves the cursor to a row ready for input. It reuses the new-row placeholder or the first
    ''' row with an empty goods name, and appends a row only when neither exists.
    ''' </summary>
    Public Sub fnRowAdd()
        Dim intAddedRow As Integer = -1

        Try

            For Each row As DataGridViewRow In dgvGoods.Rows
                With row
                    If .IsNewRow = True Then
                        intAddedRow = .Index
                        Exit For
                    End If
                    ' A row with a blank goods name counts as free and is reused instead of adding
                    ' another row.
                    If .Cells(GoodsName.Index).Value Is Nothing OrElse .Cells(GoodsName.Index).Value.ToString = "" Then        '대기인 첫번째 행
                        intAddedRow = .Index
                        Exit For
                    End If
                End With
            Next

            If intAddedRow < 0 Then intAddedRow = dgvGoods.Rows.Add(1)
            ' A reused or added row takes the reserve date of the row above it. Row 0 gets
            ' tomorrow instead.
            If intAddedRow > 0 Then
                dgvGoods.Rows(intAddedRow).Cells(ReserveDate.Index).Value = dgvGoods.Rows(intAddedRow - 1).Cells(ReserveDate.Index).Value
            Else
                dgvGoods.Rows(intAddedRow).Cells(ReserveDate.Index).Value = DF.fnFormatDate(Now.AddDays(1))
            End If
            ' Selects the ReserveDate cell so entry starts with the date.
            DF.fnGridViewCellSelect(dgvGoods, ReserveDate.Index, intAddedRow)
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Removes a grid row and returns True only if it was actually removed. Before removing a row
    ''' with a nonzero EstimateIdx, it queues that row's keys. Setting blnQustionTF to False
    ''' suppresses both prompts.
    ''' </summary>
    Public Function fnRowDelete(intRowIndex As Integer, Optional ByVal blnQustionTF As Boolean = True) As Boolean
        Dim blnDeleteTF As Boolean = False

        Try
            With dgvGoods.Rows(intRowIndex)
                ' The grid's new-row placeholder can't be deleted. The method returns False, with
                ' a message only when prompts are on.
                If .IsNewRow = True Then
                    If blnQustionTF = True Then
                        fnMessageBox(DF.MessageType.MSG_SELECT_GOODS_DELETE, "삭제할 상품을 선택하세요.")
                    End If
                    Return False
                Else
                    If blnQustionTF = True Then
                        If fnMessageBox(DF.MessageType.Question, "선택한 상품을 삭제하시겠습니까?" & vbCrLf & "수주된 상품은 대기로 돌아 갑니다.") = False Then
                            Return False
                        End If
                    End If

                    ' If EstimateIdx is Nothing, no branch runs and the method returns False with
                    ' the row kept.
                    If .Cells(EstimateIdx.Index).Value IsNot Nothing Then
                        ' EstimateIdx 0 means no key to queue, so the row is just removed.
                        If .Cells(EstimateIdx.Index).Value = 0 Then
                            dgvGoods.Rows.RemoveAt(intRowIndex)
                            blnDeleteTF = True
                        Else
                            ' A row with an estimate key but no obtain (ObtainIdx = 0) has its
                            ' company key, DateIdx, EstimateIdx and DetailIdx queued in
                            ' aryDeleteRowEstimate, and is then removed.
                            If .Cells(ObtainIdx.Index).Value = 0 Then       '구매건 대기 견적건 있는경우
                                Call aryDeleteRowEstimate.Add(New Quariza.MyCode("", VAR_COMPANY_KEY, .Cells(DateIdx.Index).Value, .Cells(EstimateIdx.Index).Value, .Cells(DetailIdx.Index).Value))
                                dgvGoods.Rows.RemoveAt(intRowIndex)
                                blnDeleteTF = True
                            Else
                                If .Cells(ObtainIdx.Index).Value > 0 Then
                                    ' An obtained row is removed only if all of these hold:
                                    ' ObtainValidTF is set, OrderTF, PrintLabelTF and OutputTF are
                                    ' all empty, fnGetCloseTime is positive and blnOrderAutoObtain
                                    ' is on. fnGetCloseTime is evaluated only when the earlier
                                    ' checks pass. If any check fails, the row stays and False is
                                    ' returned.
                                    If .Cells(ObtainValidTF.Index).Value <> "" AndAlso
                                            .Cells(OrderTF.Index).Value = "" AndAlso
                                            .Cells(PrintLabelTF.Index).Value = "" AndAlso
                                            .Cells(OutputTF.Index).Value = "" AndAlso
                                            fnGetCloseTime(.Cells(OrderDDay.Index).Value, .Cells(OrderDTime.Index).Value, .Cells(ReserveDate.Index).Value, Now) > 0 AndAlso
                                            blnOrderAutoObtain = True Then
                                        ' Obtained rows are queued with their obtain keys
                                        ' (ObtainDateIdx, ObtainIdx, ObtainDetailIdx) instead of
                                        ' the estimate keys.
                                        Call aryDeleteRowObtain.Add(New Quariza.MyCode("", VAR_COMPANY_KEY, .Cells(ObtainDateIdx.Index).Value, .Cells(ObtainIdx.Index).Value, .Cells(ObtainDetailIdx.Index).Value))
                                        dgvGoods.Rows.RemoveAt(intRowIndex)
                                        blnDeleteTF = True
                                    End If
                                End If
                            End If
                        End If
                    End If

                End If
            End With

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
            ' An exception is reported and treated as not deleted.
            Return False
        Finally

        End Try
        Return blnDeleteTF

    End Function

    ''' <summary>
    ''' Inserts one blank row directly above the current cell's row. Unlike fnRowAdd, it copies no
    ''' reserve date and does not move the selection.
    ''' </summary>
    Public Sub fnRowInsert()

        If dgvGoods.CurrentCell Is Nothing Then Exit Sub
        Dim intInsertRow As Integer = 0

        intInsertRow = dgvGoods.CurrentCell.RowIndex    '선택행 바로위 insert

        dgvGoods.Rows.Insert(intInsertRow, 1)

    End Sub

    ''' <summary>
    ''' Reloads the list through fnUpdateInfoLeft.
    ''' </summary>
    Private Sub btnParentRefresh_Click(sender As Object, e As EventArgs) Handles btnParentRefresh.Click
        '================================================================================================================================================================
        ' [ 조회 ]
        '================================================================================================================================================================
        Call fnUpdateInfoLeft()
    End Sub

    ''' <summary>
    ''' The same reload also runs when the search date changes or Enter is pressed in the keyword
    ''' box.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles dtpSearchDoDate.evDateValueChanged,
                                                            btnSearch.Click,
                                                            txtKeyword.evKeyEnter
        '================================================================================================================================================================
        ' [ 조회 ]
        '================================================================================================================================================================
        Call fnUpdateInfoLeft()
    End Sub


    Private Sub btnParentSave_Click(sender As Object, e As EventArgs) Handles btnParentSave.Click
        '================================================================================================================================================================
        ' [ 저장 ]
        '================================================================================================================================================================
        Dim btnSender As PriviNixButtonTop = btnParentSave
        ' The button is disabled while saving so a second click can't start another save. Each
        ' exit path below re-enables it.
        btnSender.Enabled = False

        ' Validation failure and a declined confirmation both return early after re-enabling the
        ' button.
        If fnDataVelidateSave() = False Then btnSender.Enabled = True : Exit Sub
        Dim blnSaveTF As Boolean = True
        If fnMessageBox(DF.MessageType.Question, "저장 하시겠습니까?") = False Then btnSender.Enabled = True : Exit Sub

        ' The success message appears only when fnSave returns True. It tells the user to check
        ' the status and search again.
        If fnSave() = True Then
            fnMessageBox(DF.MessageType.Information, "저장되었습니다." & vbCrLf & "상태를 확인하고 다시 조회하세요.")
        End If
        btnSender.Enabled = True
    End Sub

End Class
