' Runs the bid-detail grid of the estimate registration form and loads a chosen Excel workbook
' into the form. Cell edits normalise reservation dates and start goods matching through
' sbMatching or btnMatchingDelete. They also turn a unit-exchange expression into multiplier and
' divisor cells. Whenever those factors or the shown price change, fnUpdateMoney recomputes each
' matched row's converted price and line amount plus the form totals. fnUpdateTopText copies the
' selected row into the comparison boxes at the top, and user edits set the row's ModifyTF flag.
' The Excel side reads a workbook into dsExcelData and lists each of its tables in cboSheet.
Imports Quariza
Imports Quariza.DF

Partial Public Class frmEstimateRegByExcel
    Inherits frm1ShowDialogParent


    ''' <summary>
    ''' Runs two passes after an edit: the first keeps the row's ReserveDate filled and normalised,
    ''' the second reacts to the edited column (memo, goods name, or price/exchange). Exceptions are
    ''' reported through fnErrorReport rather than raised.
    ''' </summary>
    Private Sub dgvBidDetail_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBidDetail.CellEndEdit
        Dim strSearchText As String = ""
        Dim intGoodsIdx As Integer
        Dim dtmReserveDate As DateTime = Now()

        Try
            ' intGoodsIdx holds the column index here and is reused later for the goods index.
            intGoodsIdx = e.ColumnIndex
            Select Case intGoodsIdx
                ' The fallback date is the nearest earlier row holding a valid date, else the
                ' current time, so a new row inherits the date of the row above it.
                Case ReserveDate.Index
                    dtmReserveDate = Now()
                    For intI As Integer = e.RowIndex - 1 To 0 Step -1
                        If IsDate(dgvBidDetail.Rows(intI).Cells(ReserveDate.Index).Value) Then
                            dtmReserveDate = dgvBidDetail.Rows(intI).Cells(ReserveDate.Index).Value
                            Exit For
                        End If
                    Next
                    With dgvBidDetail.Rows(e.RowIndex)
                        If .Cells(e.ColumnIndex).Value IsNot Nothing Then
                            ' Dots become dashes so input such as a dotted year-month-day form is
                            ' accepted by IsDate.
                            .Cells(e.ColumnIndex).Value = .Cells(e.ColumnIndex).Value.ToString.Replace(".", "-")
                            ' Three inputs are tried in order: a full date, whatever fnGetDate
                            ' extracts if it is later than 2000-01-01 (compared as text), or a
                            ' bare day number 1 to 31.
                            If IsDate(.Cells(e.ColumnIndex).Value.ToString) Then
                                dtmReserveDate = fnFormatDate(.Cells(e.ColumnIndex).Value)
                            ElseIf IsDate(fnGetDate(.Cells(e.ColumnIndex).Value)) AndAlso
                                fnGetDate(.Cells(e.ColumnIndex).Value) > "2000-01-01" Then
                                dtmReserveDate = fnFormatDate(fnGetDate(.Cells(e.ColumnIndex).Value))
                            ElseIf IsNumeric(.Cells(e.ColumnIndex).Value) AndAlso .Cells(e.ColumnIndex).Value > 0 AndAlso .Cells(e.ColumnIndex).Value < 32 Then
                                ' A bare day keeps the fallback date's year and month; entering 5
                                ' below a row dated in some month gives the 5th of that month,
                                ' while 31 in a 30-day month fails IsDate and leaves the fallback.
                                If IsDate(dtmReserveDate.ToString("yyyy-MM-") + .Cells(e.ColumnIndex).Value.ToString) Then
                                    dtmReserveDate = dtmReserveDate.ToString("yyyy-MM-") + .Cells(e.ColumnIndex).Value.ToString
                                End If
                            End If
                        End If
                        ' Any input that matched none of the forms is overwritten with the
                        ' fallback date, so the cell never keeps free text.
                        .Cells(e.ColumnIndex).Value = fnFormatDate(dtmReserveDate)
                    End With
                Case Else
                    ' Editing any other column also fills an empty ReserveDate from the nearest
                    ' dated row above, or the current time.
                    If dgvBidDetail.Rows(e.RowIndex).Cells(ReserveDate.Index).Value Is Nothing Then
                        dtmReserveDate = Now()
                        For intI As Integer = e.RowIndex - 1 To 0 Step -1
                            If IsDate(dgvBidDetail.Rows(intI).Cells(ReserveDate.Index).Value) Then
                                dtmReserveDate = dgvBidDetail.Rows(intI).Cells(ReserveDate.Index).Value
                                Exit For
                            End If
                        Next
                        dgvBidDetail.Rows(e.RowIndex).Cells(ReserveDate.Index).Value = fnFormatDate(dtmReserveDate)
                    End If
            End Select

            ' strBeginText is compared with the goods name so that leaving the cell unchanged does
            ' no matching work.
            Select Case e.ColumnIndex
                Case DetailMemo.Index
                    dgvBidDetail.CurrentRow.Cells(ModifyTF.Index).Value = True
                Case GoodsName.Index
                    If dgvBidDetail.CurrentRow.Cells("GoodsName").Value IsNot Nothing AndAlso dgvBidDetail.CurrentRow.Cells("GoodsName").Value.ToString = strBeginText Then
                        Exit Sub
                    ElseIf dgvBidDetail.CurrentRow.Cells("GoodsName").Value Is Nothing Then
                        If dgvBidDetail.CurrentRow.Cells("GoodsIdx").Value > 0 Then
                            btnMatchingDelete.PerformClick()
                        Else
                            dgvBidDetail.CurrentRow.Cells("GoodsName").Value = strBeginText
                        End If
                        Exit Sub
                    ElseIf dgvBidDetail.CurrentRow.Cells("GoodsName").Value.ToString.Length = 0 Then
                        If dgvBidDetail.CurrentRow.Cells("GoodsIdx").Value > 0 Then
                            btnMatchingDelete.PerformClick()
                        Else
                            dgvBidDetail.CurrentRow.Cells("GoodsName").Value = strBeginText
                        End If
                        Exit Sub
                    Else
                        ' The company cells are set to empty strings before matching, since code
                        ' reading them as text would fail on Nothing.
                        If dgvBidDetail.CurrentRow.Cells(CompanyNickName.Index).Value Is Nothing Then
                            dgvBidDetail.CurrentRow.Cells(CompanyNickName.Index).Value = ""
                        End If
                        If dgvBidDetail.CurrentRow.Cells(GoodsCompany.Index).Value Is Nothing Then
                            dgvBidDetail.CurrentRow.Cells(GoodsCompany.Index).Value = ""
                        End If
                        strSearchText = dgvBidDetail.CurrentRow.Cells(GoodsName.Index).Value.ToString()
                        ' sbMatching searches with the typed goods name and fills the row with the
                        ' match.
                        sbMatching(strSearchText)
                        dgvBidDetail.CurrentRow.Cells(ModifyTF.Index).Value = True
                    End If
                ' The shown price and the exchange expression both feed PriceExchange, so editing
                ' either one re-parses both and recomputes money.
                Case BidUnitExchangeText.Index, GoodsPriceShow.Index
                    Dim strText As String = ""
                    Dim strOperator As String = ""
                    Dim strNumber As String = ""
                    Dim intUnitExchangeX As Single = 1
                    Dim intUnitExchangeD As Single = 1
                    Dim strGoodsPriceShow As String = ""
                    intGoodsIdx = dgvBidDetail.CurrentRow.Cells(GoodsIdx.Index).Value
                    ' A missing or non-numeric price becomes 0; otherwise commas are stripped and
                    ' the value is reformatted with separators.
                    If dgvBidDetail.CurrentRow.Cells(GoodsPriceShow.Index).Value Is Nothing OrElse
                        dgvBidDetail.CurrentRow.Cells(GoodsPriceShow.Index).Value Is DBNull.Value OrElse Not IsNumeric(dgvBidDetail.CurrentRow.Cells(GoodsPriceShow.Index).Value.ToString.Replace(",", "")) Then
                        strGoodsPriceShow = 0
                        dgvBidDetail.CurrentRow.Cells(GoodsPriceShow.Index).Value = 0
                    Else
                        strGoodsPriceShow = dgvBidDetail.CurrentRow.Cells(GoodsPriceShow.Index).Value.ToString.Replace(",", "")
                        dgvBidDetail.CurrentRow.Cells(GoodsPriceShow.Index).Value = fnFormatComma(strGoodsPriceShow, 2, False, False)
                    End If
                    If dgvBidDetail.CurrentRow.Cells(BidUnitExchangeText.Index).Value Is Nothing OrElse dgvBidDetail.CurrentRow.Cells(BidUnitExchangeText.Index).Value Is DBNull.Value Then
                        dgvBidDetail.CurrentRow.Cells(BidUnitExchangeText.Index).Value = ""
                        strText = ""
                    Else
                        strText = dgvBidDetail.CurrentRow.Cells(BidUnitExchangeText.Index).Value.ToString
                    End If
                    ' The expression is scanned as numbers separated by operator characters. The
                    ' number after "/" becomes the divisor D and any other number becomes the
                    ' multiplier X. For example, "*12/5" gives X=12 and D=5, and "12" alone gives
                    ' X=12 and D=1.
                    If strText.Length > 0 Then
                        For Each chText As Char In strText.ToCharArray
                            ' Any non-digit is treated as an operator, except the first dot inside
                            ' a number; a second dot in one number therefore acts as a separator.
                            If Not IsNumeric(chText) And (chText <> "." Or (chText = "." And InStr(strNumber, chText) > 0)) Then
                                If strNumber.Length > 0 Then
                                    Select Case strOperator
                                        Case "/"
                                            intUnitExchangeD = strNumber
                                        Case Else
                                            intUnitExchangeX = strNumber
                                    End Select
                                End If
                                strOperator = chText
                                strNumber = ""
                            ElseIf chText = "." And strNumber.Length = 0 Then
                                strNumber = "0."
                            Else
                                strNumber = strNumber + chText
                            End If
                        Next
                        ' The last number has no trailing operator, so it is assigned here after
                        ' the loop.
                        If strNumber.Length > 0 Then
                            Select Case strOperator
                                Case "/"
                                    intUnitExchangeD = strNumber
                                Case Else
                                    intUnitExchangeX = strNumber
                            End Select
                        End If
                        With dgvBidDetail.CurrentRow
                            .Cells(BidUnitExchangeX.Index).Value = intUnitExchangeX
                            .Cells(BidUnitExchangeD.Index).Value = intUnitExchangeD
                        End With

                    Else
                        ' An empty expression resets both factors to 1, leaving the shown price
                        ' unconverted.
                        With dgvBidDetail.CurrentRow
                            .Cells(BidUnitExchangeX.Index).Value = 1
                            .Cells(BidUnitExchangeD.Index).Value = 1
                            intUnitExchangeX = 1
                            intUnitExchangeD = 1
                        End With
                    End If
                    ' Totals and colours are recomputed from every row before the row is marked
                    ' modified.
                    fnUpdateMoney()
                    dgvBidDetail.CurrentRow.Cells(ModifyTF.Index).Value = True
                Case Else
            End Select

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Header clicks have index -1 and are ignored; BeginEdit(False) places the caret without
    ''' selecting the cell text.
    ''' </summary>
    Private Sub dgvBidDetail_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvBidDetail.CellMouseDoubleClick
        If e.ColumnIndex < 0 Or e.RowIndex < 0 Then Exit Sub
        dgvBidDetail.BeginEdit(False)
    End Sub
    ''' <summary>
    ''' Handles Delete and the edit keys while the grid is not editing. Any modifier combination is
    ''' left to default handling.
    ''' </summary>
    Private Sub dgvBidDetail_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvBidDetail.KeyDown
        If dgvBidDetail.CurrentRow Is Nothing Then Exit Sub
        If dgvBidDetail.CurrentRow.Index < 0 Or dgvBidDetail.CurrentCell.ColumnIndex < 0 Then Exit Sub
        If e.Control Or e.Alt Or e.Shift Then Exit Sub
        Select Case e.KeyCode
            ' Navigation and modifier keys are listed only so they fall through to the grid's
            ' default behaviour.
            Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Tab, Keys.ControlKey, Keys.Menu, Keys.Shift, Keys.Control, Keys.Alt, Keys.Escape, Keys.PageUp, Keys.PageDown
            ' On the exchange column, Delete clears the expression and resets the factors to 1/1
            ' before recomputing. On the memo column it clears the memo. On any other column it
            ' unmatches the goods.
            Case Keys.Delete
                If dgvBidDetail.CurrentCell IsNot Nothing Then
                    Select Case dgvBidDetail.CurrentCell.ColumnIndex
                        Case BidUnitExchangeText.Index
                            dgvBidDetail.CurrentCell.Value = ""
                            dgvBidDetail.CurrentRow.Cells(BidUnitExchangeX.Index).Value = 1
                            dgvBidDetail.CurrentRow.Cells(BidUnitExchangeD.Index).Value = 1
                            Call fnUpdateMoney()
                        Case DetailMemo.Index
                            dgvBidDetail.CurrentCell.Value = ""
                        Case Else
                            btnMatchingDelete.PerformClick()
                    End Select
                    dgvBidDetail.CurrentRow.Cells(ModifyTF.Index).Value = True
                Else
                    btnMatchingDelete.PerformClick()
                End If
            ' A read-only cell cannot be edited, so focus moves to the row's GoodsName cell first;
            ' BeginEdit(True) selects its existing text.
            Case Keys.Enter, Keys.Back, Keys.Space, Keys.F2
                If dgvBidDetail.CurrentCell IsNot Nothing AndAlso dgvBidDetail.CurrentCell.ReadOnly Then
                    dgvBidDetail.CurrentCell = dgvBidDetail.Rows(dgvBidDetail.CurrentCell.RowIndex).Cells(GoodsName.Index)
                End If
                dgvBidDetail.BeginEdit(True)
            Case Else
        End Select

    End Sub
    ''' <summary>
    ''' Refreshes the top comparison boxes whenever the selection moves to a real cell.
    ''' </summary>
    Private Sub dgvBidDetail_CurrentCellChanged(sender As Object, e As EventArgs) Handles dgvBidDetail.CurrentCellChanged
        If dgvBidDetail.SelectedCells.Count = 0 Then Exit Sub
        If dgvBidDetail.CurrentCell Is Nothing Then Exit Sub
        Dim intRowIndex As Integer
        Dim intColumnIndex As Integer

        intRowIndex = dgvBidDetail.SelectedCells(0).RowIndex
        intColumnIndex = dgvBidDetail.SelectedCells(0).ColumnIndex

        Try
            If intRowIndex > -1 And intColumnIndex > -1 Then
                With dgvBidDetail.Rows(intRowIndex)
                    Dim strResultText As String = ""
                    Dim intPart As Integer = 0
                    fnUpdateTopText()
                End With
            End If
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Shows the first selected row in the top boxes, with the order side (bid name, memo,
    ''' standard, count and unit, order price with the "원" suffix) beside the matched goods side.
    ''' Mismatches are coloured OrangeRed. A Nothing cell value makes ToString throw, which is
    ''' caught and reported.
    ''' </summary>
    Private Sub fnUpdateTopText()
        If dgvBidDetail.SelectedCells.Count = 0 Then Exit Sub
        Dim intRowIndex As Integer
        Dim intColumnIndex As Integer
        Try
            intRowIndex = dgvBidDetail.SelectedCells(0).RowIndex
            intColumnIndex = dgvBidDetail.SelectedCells(0).ColumnIndex
            If intRowIndex > -1 And intColumnIndex > -1 Then
                With dgvBidDetail.Rows(intRowIndex)
                    Dim strGoodsInfo As String
                    txtBidGoodsName.Text = .Cells(BidGoodsName.Index).Value.ToString
                    strGoodsInfo = .Cells(BidGoodsMemo.Index).Value.ToString
                    txtBidGoodsMemo.Clear()
                    txtBidGoodsMemo.Text = fnFormatEnterReplace(strGoodsInfo).Replace(vbLf, " ")
                    Dim intGoodsIdx As Integer = 0
                    Dim strBidGoodsMemo As String = ""
                    strBidGoodsMemo = fnRemoveSympleGoodsCompany(txtBidGoodsMemo.Text, " ")
                    txtBidGoodsStd.Text = .Cells(BidGoodsStd.Index).Value.ToString
                    ' Count and unit are combined into one string for both sides, so the colour
                    ' check below compares count and unit together.
                    txtUnit.Text = .Cells(GoodsCount.Index).Value & " " & .Cells(Unit.Index).Value.ToString
                    txtPrice.Text = fnFormatComma(CStr(.Cells(GoodsPriceOrder.Index).Value), 2, False, False) + "원"
                    If .Cells(GoodsIdx.Index).Value > 0 Then
                        txtGoodsName.Text = .Cells(GoodsName.Index).Value.ToString
                        txtGoodsInfo.Text = fnFormatEnterReplace(.Cells(GoodsInfo.Index).Value.ToString).Replace(vbLf, " ")
                        txtGoodsStd.Text = .Cells(GoodsStd.Index).Value.ToString
                        txtUnitText.Text = .Cells(GoodsCount.Index).Value & " " & .Cells(UnitText.Index).Value.ToString
                        ' With no exchange expression the plain shown price is displayed;
                        ' otherwise the expression and the converted price are joined by an arrow.
                        If .Cells(BidUnitExchangeText.Index).Value.ToString.Length = 0 Then
                            txtPriceShow.Text = fnFormatComma(CStr(.Cells(GoodsPriceShow.Index).Value), 2, False, False) + "원"
                        Else
                            txtPriceShow.Text = fnFormatComma(CStr(.Cells(BidUnitExchangeText.Index).Value), 2, False, False) + "→" + fnFormatComma(CStr(.Cells(PriceExchange.Index).Value), 2, False, False)
                        End If
                    Else
                        ' An unmatched row clears the goods side, which also makes the unit boxes
                        ' differ and turn OrangeRed.
                        txtGoodsName.Text = ""
                        txtGoodsInfo.Text = ""
                        txtGoodsStd.Text = ""
                        txtUnitText.Text = ""
                        txtPriceShow.Text = ""
                    End If
                    If txtUnit.Text <> txtUnitText.Text Then
                        txtUnit.ForeColor = Color.OrangeRed
                        txtUnitText.ForeColor = Color.OrangeRed
                    Else
                        txtUnit.ForeColor = Color.Black
                        txtUnitText.ForeColor = Color.Black
                    End If
                    ' The price check compares the two cell values as text, so equal amounts
                    ' written differently still count as a mismatch.
                    If .Cells(GoodsPriceOrder.Index).Value.ToString.Length > 0 AndAlso
                        .Cells(GoodsPriceOrder.Index).Value.ToString <> .Cells(PriceExchange.Index).Value.ToString Then
                        txtPrice.ForeColor = Color.OrangeRed
                        txtPriceShow.ForeColor = Color.OrangeRed
                    Else
                        txtPrice.ForeColor = Color.Black
                        txtPriceShow.ForeColor = Color.Black
                    End If
                End With
            End If
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Recomputes every row and the form totals. For matched rows, PriceExchange = GoodsPriceShow ×
    ''' X ÷ D and GoodsPrice = round(PriceExchange × GoodsCount). For example, a price of 1000 with
    ''' "/10" and a count of 3 gives 100 and 300.
    ''' </summary>
    Private Sub fnUpdateMoney()
        Dim intI As Integer
        Dim intGoodsPrice As Double = 0


        Try
            intI = 0
            For Each row As DataGridViewRow In dgvBidDetail.Rows
                ' Only rows with a positive goods index count as matched; intI tallies them for
                ' the match count box.
                If row.Cells(GoodsIdx.Index).Value > 0 Then
                    intI = intI + 1
                    With row
                        .Cells(PriceExchange.Index).Value = (.Cells(GoodsPriceShow.Index).Value * .Cells(BidUnitExchangeX.Index).Value) / .Cells(BidUnitExchangeD.Index).Value
                        ' Math.Round uses banker's rounding by default, so 2.5 becomes 2 and 3.5
                        ' becomes 4.
                        .Cells(GoodsPrice.Index).Value = CInt(Math.Round(.Cells(PriceExchange.Index).Value * .Cells(GoodsCount.Index).Value))
                        ' The total adds the same rounded per-row amounts, so it always equals the
                        ' sum of the GoodsPrice cells.
                        intGoodsPrice = intGoodsPrice + CInt(Math.Round(.Cells(PriceExchange.Index).Value * .Cells(GoodsCount.Index).Value))
                        ' Units are compared case-insensitively, and only when both are present; a
                        ' difference colours UnitText orange and a match restores the default
                        ' colour.
                        If .Cells(Unit.Index).Value.ToString.Length > 0 And .Cells(UnitText.Index).Value.ToString.Length > 0 Then
                            If .Cells(Unit.Index).Value.ToString.ToLower <> .Cells(UnitText.Index).Value.ToString.ToLower Then .Cells(UnitText.Index).Style.ForeColor = Color.Orange Else .Cells(UnitText.Index).Style.ForeColor = Color.Empty
                        End If
                        ' The order price and converted price are compared as numbers through
                        ' fnGetNumber, unlike the text comparison in fnUpdateTopText.
                        If .Cells(GoodsPriceOrder.Index).Value.ToString.Length > 0 Then
                            If fnGetNumber(.Cells(GoodsPriceOrder.Index).Value.ToString, True) <> fnGetNumber(.Cells(PriceExchange.Index).Value.ToString, True) Then .Cells(GoodsPriceOrder.Index).Style.ForeColor = Color.Orange Else .Cells(GoodsPriceOrder.Index).Style.ForeColor = Color.Empty
                        End If
                    End With
                Else
                    ' Unmatched rows are reset to zero prices and 1/1 factors, so stale values
                    ' from an earlier match never reach the total.
                    With row
                        .Cells(GoodsPriceShow.Index).Value = 0
                        .Cells(PriceExchange.Index).Value = 0
                        .Cells(BidUnitExchangeX.Index).Value = 1
                        .Cells(BidUnitExchangeD.Index).Value = 1
                        .Cells(BidUnitExchangeText.Index).Value = ""
                        .Cells(GoodsPrice.Index).Value = 0
                    End With
                End If
            Next
            txtStaMatchCount.Text = fnFormatComma(intI, 2, False, False)
            txtStaPrice.Text = fnFormatComma(intGoodsPrice, 2, False, False)
            ' Against a non-zero order total, the computed total is black when equal, OrangeRed
            ' when higher and DodgerBlue when lower; with no order total it stays black.
            If txtStaPriceOrder.fnMoneyValue <> 0 Then
                If txtStaPriceOrder.fnMoneyValue = txtStaPrice.fnMoneyValue Then
                    txtStaPrice.ForeColor = Color.Black
                ElseIf txtStaPriceOrder.fnMoneyValue < txtStaPrice.fnMoneyValue Then
                    txtStaPrice.ForeColor = Color.OrangeRed
                Else
                    txtStaPrice.ForeColor = Color.DodgerBlue
                End If
            Else
                txtStaPrice.ForeColor = Color.Black
            End If

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Shows the Excel panel on top and goes straight to the file dialog.
    ''' </summary>
    Private Sub btnOpenShow_Click(sender As Object, e As EventArgs) Handles btnOpenShow.Click
        pnlExcel.Visible = True
        pnlExcel.BringToFront()
        btnOpen.PerformClick()
    End Sub
    ''' <summary>
    ''' Exports the lvSample list as a sample workbook layout for the user to fill in.
    ''' </summary>
    Private Sub btnExcelSample_Click(sender As Object, e As EventArgs) Handles btnExcelSample.Click
        fnExcelOutputApp(lvSample, "발주등록엑셀")
    End Sub
    ''' <summary>
    ''' Reads every sheet of the chosen workbook into dsExcelData and offers one cboSheet entry per
    ''' sheet. A cancelled dialog changes nothing.
    ''' </summary>
    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        Dim open1 As OpenFileDialog = New OpenFileDialog
        Dim strFileName As String = ""
        open1.Filter = "엑셀 파일 (*.xls,*.xlsx)|*.xls;*.xlsx|모든 파일 (*.*)|*.*"
        Try
            If open1.ShowDialog() = DialogResult.OK Then
                Me.Cursor = Cursors.WaitCursor
                strFileName = open1.FileName
                ' Only the file name without its folder is kept in strTempFileName.
                strTempFileName = open1.SafeFileName
                cboSheet.Items.Clear()
                ' The sheet list is cleared before loading so entries from an earlier workbook do
                ' not remain.
                dsExcelData = fnExcelInput(strFileName, False, True, "", False)
                txtOrderExcelTitle.Text = fnGetSplit(strFileName, "\"c, -1)
                ' Each MyCode entry uses the table name as both of its values.
                For Each dt As DataTable In dsExcelData.Tables
                    cboSheet.Items.Add(New MyCode(dt.TableName, dt.TableName))
                Next
                ' Selecting the first sheet enables the combo; an empty workbook leaves it in its
                ' previous state.
                If cboSheet.Items.Count > 0 Then
                    cboSheet.Enabled = True
                    cboSheet.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            ' Any load failure is reported as the file being open elsewhere, telling the user to
            ' close the open Excel document and choose again.
            fnMessageBox(MessageType.Critical, "열려있는 엑셀문서를 닫고 선택하세요.")
        Finally
            ' The cursor is restored and the dialog disposed whether loading succeeds, fails or is
            ' cancelled.
            Me.Cursor = Cursors.Default
            open1.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Calls fnPreview with True to show the preview.
    ''' </summary>
    Private Sub btnPreView_Click(sender As Object, e As EventArgs) Handles btnPreView.Click
        fnPreview(True)
    End Sub
End Class
