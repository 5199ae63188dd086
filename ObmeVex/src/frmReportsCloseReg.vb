' Loads sales-close rows for a date range and keyword, lets the user check and adjust them in a
' grid, and saves the checked rows as output, tax invoice and close records. The constructor
' stores the range, Load copies it into the picker, restores the saved sum option and runs the
' first query. fnUpdateInfo rebuilds the grid, optionally adding summary rows that are linked to
' data rows through the OrderKey cell. CellEndEdit recalculates amounts and those summary rows.
' The save button runs fnDataVelidateMember and then fnSave, which writes the new record ids back
' into hidden grid cells so a later save can find and delete them.
Imports System.Data.SqlClient
Imports Quariza
Imports Quariza.DF
Imports Quariza.DF_Combo
Public Class frmReportsCloseReg
    Inherits ObmeVex.frm1ShowDialogParent
    ''' <summary>
    ''' The range is only kept in fields here; Load later pushes it into the date picker once the
    ''' designer controls exist.
    ''' </summary>
    Public Sub New(ByVal StartDate As Date, ByVal EndDate As Date)
        InitializeComponent()   '<- 디자인 관련 메서드로, 필수적으로 붙어 있어야 합니다.


        ' dtStartDate and dtEndDate carry the range from the constructor to Load, and fnUpdateInfo
        ' overwrites them from the picker on every refresh.
        dtStartDate = StartDate
        dtEndDate = EndDate

    End Sub
    ''' <summary>
    ''' Clears and refills the grid from USP_Do_Menu_Sell_SELECT_FOR_Close2, adds summary rows when
    ''' chkSumTF is checked, and then recalculates the selected sum; the grid flag is cleared in
    ''' Finally even if the query or the fill throws.
    ''' </summary>
    Private Sub fnUpdateInfo()
        Try
            dgvList.fnDataUpdateTF = True
            Me.dgvList.Rows.Clear()
            ' Re-reads the range from the picker so the fields always match the query that was
            ' just run.
            dtStartDate = dtpDate.fnGetStartDate
            dtEndDate = dtpDate.fnGetEndDate
            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_Menu_Sell_SELECT_FOR_Close2", _
                                              New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                              New SqlParameter("@MemberIdx", VAR_MEMBER_Idx), _
                                              New SqlParameter("@StartDate", dtpDate.fnGetStartDate), _
                                              New SqlParameter("@EndDate", dtpDate.fnGetEndDate), _
                                              New SqlParameter("@Keyword", txtKeyword.Text))
            ' On an empty result the grid stays cleared and fnUpdateMoney is not called, so lblSum
            ' keeps the text from the previous load.
            If dtDataTable.Rows.Count > 0 Then
                Dim strNewKey As String = ""
                Dim strKey As String = ""
                Dim intMemberIdx As Integer = 0
                Dim intRow As Integer = 0
                Dim intCompanyKey As Integer = 0
                For Each drw As DataRow In dtDataTable.Rows
                    If intMemberIdx = 0 Or intMemberIdx = drw("MemberIdx") Then
                        intMemberIdx = drw("MemberIdx")
                    Else
                        intMemberIdx = drw("MemberIdx")
                        intCompanyKey = 0
                    End If
                    ' Only the previous key is compared, so a run of consecutive rows with the
                    ' same five values becomes one grid row, while a repeat after a different key
                    ' gets its own row, e.g. keys K1, K1, K2, K1 give three rows.
                    strKey = drw("TimeDivIdx") & "/" & drw("TargetName") & "/" & drw("MemberIdx") & "/" & drw("TaxDiv") & "/" & drw("GoodsPriceShow")
                    If strNewKey <> strKey Then
                        strNewKey = strKey
                        ' Rows.Add returns the index of the new row, which the With block below
                        ' fills column by column.
                        intRow = dgvList.Rows.Add(1)
                        With dgvList.Rows(intRow)
                            For Each dtc As DataGridViewColumn In dgvList.Columns
                                Select Case dtc.Index
                                    Case SelectTF.Index
                                        .Cells(dtc.Index).Value = False
                                    Case GoodsPriceNon.Index
                                        ' Shows the amount without tax, e.g. GoodsPrice 11,000 and
                                        ' GoodsTax 1,000 give 10,000.
                                        .Cells(dtc.Index).Value = fnFormatComma(drw("GoodsPrice") - drw("GoodsTax"), 2)
                                    Case TaxDivText.Index
                                        ' TaxDiv "A" is shown as tax included, "B" as tax not
                                        ' included, and any other value, including empty, as tax
                                        ' exempt.
                                        Select Case drw("TaxDiv").ToString
                                            Case "A"
                                                .Cells(dtc.Index).Value = "포함"
                                            Case "B"
                                                .Cells(dtc.Index).Value = "미포함"
                                            Case Else
                                                .Cells(dtc.Index).Value = "면세"
                                        End Select
                                    Case EtcMemo.Index
                                        ' Every row's memo gets the queried range as text, and
                                        ' fnSave later passes this memo to the output and tax
                                        ' headers.
                                        .Cells(dtc.Index).Value = fnFormatDate(dtpDate.fnGetStartDate) & "~" & fnFormatDate(dtpDate.fnGetEndDate)
                                    Case Else
                                        ' Other columns are filled only when the result has a
                                        ' column of the same DataPropertyName, otherwise the cell
                                        ' is left empty. Right alignment is used as the sign of a
                                        ' numeric column, so only right-aligned cells holding a
                                        ' numeric value get comma formatting.
                                        If dtDataTable.Columns.Contains(dtc.DataPropertyName) Then
                                            If dgvList.Columns(dtc.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight AndAlso IsNumeric(drw(dtc.DataPropertyName)) Then
                                                .Cells(dtc.Index).Value = fnFormatComma(drw(dtc.DataPropertyName), 2)
                                            Else
                                                .Cells(dtc.Index).Value = drw(dtc.DataPropertyName).ToString
                                            End If
                                        End If
                                End Select
                            Next
                            ' Every data row gets its MemberIdx as OrderKey, which the summary
                            ' pass below relies on to tell data rows from the rows fnGridViewSum
                            ' adds.
                            .Cells(OrderKey.Index).Value = drw("MemberIdx").ToString
                        End With
                    End If
                Next

                If chkSumTF.Checked Then
                    Dim intSumIndexs() As Integer = {GoodsCount.Index, GoodsPrice.Index, GoodsTax.Index, GoodsPriceNon.Index}

                    ' Sums count, gross, tax and net into summary rows grouped on CompanyNickName.
                    fnGridViewSum(dgvList, CompanyNickName.Index, CompanyNickName.Index, intSumIndexs, "합계", "누계", TargetName.Index)

                    Dim strTmpKey As String = ""
                    For Each dgr As DataGridViewRow In Me.dgvList.Rows
                        If dgr.Cells(OrderKey.Index).Value Is Nothing Then
                            If Me.dgvList.Rows.Count - 1 <> dgr.Index Then
                                dgr.Cells(OrderKey.Index).Value = strTmpKey
                            Else
                                dgr.Cells(OrderKey.Index).Value = ""
                            End If
                            For Each dgc As DataGridViewColumn In dgvList.Columns
                                ' Summary rows are locked except for the check box, so amount
                                ' edits in CellEndEdit only ever come from data rows.
                                If dgc.Index <> SelectTF.Index Then dgr.Cells(dgc.Index).ReadOnly = True
                            Next
                        Else
                            strTmpKey = dgr.Cells(OrderKey.Index).Value.ToString
                        End If
                    Next
                End If
                ' Refreshes lblSum for the freshly loaded rows, all of which start unchecked.
                fnUpdateMoney()
            End If
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally
            dgvList.fnDataUpdateTF = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Saves in three passes over the checked, visible rows. First it deletes earlier outputs, then
    ''' it creates output and tax headers plus tax items per row. Last it batch-inserts output
    ''' details, recomputes header totals and writes the close records. It returns True only when
    ''' nothing throws; a procedure that reports a non-positive Idx is handled per row and is not
    ''' treated as a failure.
    ''' </summary>
    Private Function fnSave() As Boolean
        fnSave = False
        Dim drwData As DataRow = Nothing
        Dim aryOutputDetail As New ArrayList
        Dim aryDate As New ArrayList
        Dim aryTaxDate As New ArrayList
        Dim aryTaxDetail As New ArrayList
        Dim tblList As New Hashtable
        Dim tblTax As New Hashtable
        Dim strKey As String = ""
        Dim strTaxKey As String = ""
        Dim strTaxDiv As String = ""
        Dim intDateIdx As Integer = 0
        Dim intOutputIdx As Integer = 0
        Dim intTaxDateIdx As Integer = 0
        Dim intTaxIdx As Integer = 0

        Try
            Me.Cursor = Cursors.WaitCursor

            '이미 출고 정보가 등록되어있는 경우 삭제 처리


            For Each drRow As DataGridViewRow In dgvList.Rows
                ' Only rows that already carry an OutputIdx from an earlier save take part in the
                ' delete pass.
                If Not drRow.IsNewRow AndAlso drRow.Visible AndAlso drRow.Cells(SelectTF.Index).Value = True AndAlso drRow.Cells(OutputIdx.Index).Value > 0 Then
                    strKey = drRow.Cells(OutputDateIdx.Index).Value.ToString & "/" & drRow.Cells(OutputIdx.Index).Value.ToString
                    If Not tblList.ContainsKey(strKey) Then
                        ' Each DateIdx/OutputIdx pair is deleted once and its result cached in
                        ' tblList; rows sharing the pair reuse the cached Idx instead of calling
                        ' delete again.
                        drwData = fnGetExecProcDataRow(Me.Text, "USP_Do_Output_DELETE", _
                                                   New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                                   New SqlParameter("@DateIdx", drRow.Cells(OutputDateIdx.Index).Value), _
                                                   New SqlParameter("@OutputIdx", drRow.Cells(OutputIdx.Index).Value))
                        tblList.Add(strKey, New MyCode("", drwData("Idx")))
                        ' A negative result unchecks this row and, through the cache, every later
                        ' row with the same output, so the insert pass below skips them all. For
                        ' example, two rows on output 5/12 whose delete returns -1 both end up
                        ' unchecked.
                        If drwData("Idx") < 0 Then
                            drRow.Cells(SelectTF.Index).Value = False
                        End If
                    Else
                        If MyCode.fnCtype(tblList(strKey)).fnCode(0) < 0 Then
                            drRow.Cells(SelectTF.Index).Value = False
                        End If
                    End If
                End If
            Next
            ' The table is reused below with a different key shape, MemberIdx/StoreIdx, so the
            ' delete entries must go first.
            tblList.Clear()
            '출고 정보 입력 및 수정 처리
            For Each drRow As DataGridViewRow In dgvList.Rows
                ' The MemberIdx check leaves out summary rows, which carry no MemberIdx.
                If Not drRow.IsNewRow AndAlso drRow.Visible AndAlso drRow.Cells(SelectTF.Index).Value = True AndAlso drRow.Cells(MemberIdx.Index).Value IsNot Nothing Then
                    ' A StoreIdx of 0 is rewritten in the cell as -1, so the key and every later
                    ' parameter for this row use -1.
                    If drRow.Cells(StoreIdx.Index).Value = 0 Then drRow.Cells(StoreIdx.Index).Value = -1

                    ' One output header is created per MemberIdx/StoreIdx pair, with zero totals
                    ' that USP_Do_Output_UPDATE_FOR_Tot fills in after the details exist.
                    strKey = drRow.Cells(MemberIdx.Index).Value.ToString & "/" & drRow.Cells(StoreIdx.Index).Value.ToString
                    If Not tblList.ContainsKey(strKey) Then
                        drwData = fnGetExecProcDataRow(Me.Text, "USP_Do_Output_INSERT", _
                                                      New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                      New SqlParameter("@DoDate", fnFormatDate(dtpDate.fnGetEndDate)), _
                                      New SqlParameter("@StoreIdx", drRow.Cells(StoreIdx.Index).Value), _
                                      New SqlParameter("@TotPrice", 0), _
                                      New SqlParameter("@TotTax", 0), _
                                      New SqlParameter("@TotCount", 0), _
                                      New SqlParameter("@EtcMemo", drRow.Cells(EtcMemo.Index).Value.ToString), _
                                      New SqlParameter("@MemberIdx", drRow.Cells(MemberIdx.Index).Value), _
                                      New SqlParameter("@DayTF", False), _
                                      New SqlParameter("@UserIdx", VAR_USER_Idx), _
                                      New SqlParameter("@PlaceIdx", -1), _
                                      New SqlParameter("@OutAddress", ""))
                        If drwData("Idx") > 0 Then
                            intDateIdx = drwData("DateIdx")
                            intOutputIdx = drwData("Idx")
                            aryTaxDetail.Add(New MyCode("", VAR_COMPANY_KEY, intDateIdx, intOutputIdx))
                        Else
                            intDateIdx = 0
                            intOutputIdx = 0
                        End If
                        tblList.Add(strKey, New MyCode("", intDateIdx, intOutputIdx))
                    Else
                        intDateIdx = MyCode.fnCtype(tblList(strKey)).fnCode(0)
                        intOutputIdx = MyCode.fnCtype(tblList(strKey)).fnCode(1)
                    End If
                    ' Writing the ids back to the row lets the delete pass of a later save remove
                    ' this output.
                    drRow.Cells(OutputDateIdx.Index).Value = intDateIdx
                    drRow.Cells(OutputIdx.Index).Value = intOutputIdx
                    ' The invoice type comes from the tax amount alone, not from the TaxDiv
                    ' column: any nonzero tax gives "A" and zero gives "D".
                    If drRow.Cells(GoodsTax.Index).Value <> 0 Then
                        strTaxDiv = "A"
                    Else
                        strTaxDiv = "D"
                    End If
                    ' Because the type is part of the key, one member/store pair can get two
                    ' invoices, e.g. rows with tax 1,000 and 0 for member 7, store 3 give keys
                    ' 7/3/A and 7/3/D.
                    strTaxKey = drRow.Cells(MemberIdx.Index).Value.ToString & "/" & drRow.Cells(StoreIdx.Index).Value.ToString & "/" & strTaxDiv
                    If Not tblTax.ContainsKey(strTaxKey) Then
                        ' The invoice header is dated from dtpDoDate rather than the range picker
                        ' and starts with zero totals that USP_Tax_UPDATE_FOR_Tot fills in later.
                        drwData = fnGetExecProcDataRow(Me.Text, "USP_Tax_INSERT", _
                                                      New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                      New SqlParameter("@TaxDiv", strTaxDiv), _
                                      New SqlParameter("@DoDate", dtpDoDate.Value), _
                                      New SqlParameter("@PriceTotal", 0), _
                                      New SqlParameter("@PriceTax", 0), _
                                      New SqlParameter("@EtcMemo", drRow.Cells(EtcMemo.Index).Value.ToString), _
                                      New SqlParameter("@MemberIdx", drRow.Cells(MemberIdx.Index).Value), _
                                      New SqlParameter("@TaxInOut", "O"), _
                                      New SqlParameter("@StoreIdx", drRow.Cells(StoreIdx.Index).Value), _
                                      New SqlParameter("@ESeroTF", True), _
                                      New SqlParameter("@ReceiptTF", False))
                        If drwData("Idx") > 0 Then
                            intTaxDateIdx = drwData("DateIdx")
                            intTaxIdx = drwData("Idx")
                            aryTaxDate.Add(New MyCode("", VAR_COMPANY_KEY, intTaxDateIdx, intTaxIdx))
                        Else
                            ' A failed header caches 0/0, and the item insert below still runs
                            ' with those zero keys for each row of that invoice.
                            intTaxDateIdx = 0
                            intTaxIdx = 0
                        End If
                        tblTax.Add(strTaxKey, New MyCode("", intTaxDateIdx, intTaxIdx))
                    Else
                        intTaxDateIdx = MyCode.fnCtype(tblTax(strTaxKey)).fnCode(0)
                        intTaxIdx = MyCode.fnCtype(tblTax(strTaxKey)).fnCode(1)
                    End If
                    ' Gives the memo a string value, since it is passed both to the tax item and
                    ' to the queued output detail.
                    If drRow.Cells(DetailMemo.Index).Value Is Nothing Then drRow.Cells(DetailMemo.Index).Value = ""

                    ' Tax items are inserted one row at a time, unlike the output details, which
                    ' are batched below.
                    drwData = fnGetExecProcDataRow(Me.Text, "USP_Tax_Item_INSERT", _
                                  New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                  New SqlParameter("@DateIdx", intTaxDateIdx), _
                                  New SqlParameter("@TaxIdx", intTaxIdx), _
                                  New SqlParameter("@ItemDate", dtpDoDate.Value), _
                                  New SqlParameter("@ItemName", drRow.Cells(ItemName.Index).Value.ToString), _
                                  New SqlParameter("@ItemCount", fnFormatInteger(drRow.Cells(GoodsCount.Index).Value)), _
                                  New SqlParameter("@ItemPrice", fnFormatInteger(drRow.Cells(GoodsPriceShow.Index).Value)), _
                                  New SqlParameter("@PriceSum", fnFormatInteger(drRow.Cells(GoodsPrice.Index).Value)), _
                                  New SqlParameter("@PriceTax", fnFormatInteger(drRow.Cells(GoodsTax.Index).Value)), _
                                  New SqlParameter("@ItemMemo", drRow.Cells(DetailMemo.Index).Value))
                    If drwData("Idx") > 0 Then
                        drRow.Cells(TaxDateIdx.Index).Value = intTaxDateIdx
                        drRow.Cells(TaxIdx.Index).Value = intTaxIdx
                        drRow.Cells(TaxDetailIdx.Index).Value = drwData("Idx")
                    End If
                    ' Entries hold the company key and the output ids, then count, unit price,
                    ' gross, tax, -4 and memo in the same order as the parameters of
                    ' USP_Do_Output_Detail_INSERT. The grid row is stored last as fnCode(9) so the
                    ' result can be written back to it.
                    If intOutputIdx > 0 Then aryOutputDetail.Add(New MyCode("", VAR_COMPANY_KEY, intDateIdx, intOutputIdx, _
                                                                            fnFormatInteger(drRow.Cells(GoodsCount.Index).Value), _
                                                                            fnFormatInteger(drRow.Cells(GoodsPriceShow.Index).Value), _
                                                                            fnFormatInteger(drRow.Cells(GoodsPrice.Index).Value), _
                                                                            fnFormatInteger(drRow.Cells(GoodsTax.Index).Value), -4, _
                                                                             drRow.Cells(DetailMemo.Index).Value, drRow))
                End If
            Next

            '출고 상세 내역 입력 및 계산서 상세 내역 입력
            If aryOutputDetail.Count > 0 Then
                '출고 디테일 처리
                fnGetExecProcScalar(Me.Text, aryOutputDetail, "USP_Do_Output_Detail_INSERT", _
                    New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                    New SqlParameter("@DateIdx", 0), _
                    New SqlParameter("@OutputIdx", 0), _
                    New SqlParameter("@GoodsCount", 0), _
                    New SqlParameter("@GoodsPriceShow", 0), _
                    New SqlParameter("@GoodsPrice", 0), _
                    New SqlParameter("@GoodsTax", 0), _
                    New SqlParameter("@GoodsIdx", 0), _
                    New SqlParameter("@DetailMemo", ""))
                ' Header totals are recomputed only after the details are inserted, and
                ' aryTaxDetail holds one entry per output header created above. Both total updates
                ' sit inside the detail branch, so if no detail was queued the tax headers keep
                ' their zero totals.
                fnGetExecProcScalar(Me.Text, aryTaxDetail, "USP_Do_Output_UPDATE_FOR_Tot", _
                                New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                New SqlParameter("@DateIdx", 0), _
                                New SqlParameter("@OutputIdx", 0))
                ' The tax items were already inserted row by row, so the invoice totals can be
                ' recomputed at this point.
                fnGetExecProcScalar(Me.Text, aryTaxDate, "USP_Tax_UPDATE_FOR_Tot", _
                                New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                New SqlParameter("@DateIdx", 0), _
                                New SqlParameter("@TaxIdx", 0))


                ' After the batch call each entry's fnText is read as the new detail Idx. Only
                ' entries with a positive id update the row's OutputDetailIdx and get a close
                ' record.
                For Each mdcRow As MyCode In aryOutputDetail
                    If fnFormatInteger(mdcRow.fnText) > 0 Then
                        DirectCast(mdcRow.fnCode(9), DataGridViewRow).Cells(OutputDetailIdx.Index).Value = fnFormatInteger(mdcRow.fnText)
                        ' The values are in the same order as the fifteen parameters of
                        ' USP_Do_Menu_SellClose_INSERT, linking each close record to its output,
                        ' output detail, invoice and invoice item ids.
                        aryDate.Add(New MyCode("", VAR_COMPANY_KEY, fnFormatDate(dtpDoDate.Value), _
                                               DirectCast(mdcRow.fnCode(9), DataGridViewRow).Cells(TimeDivIdx.Index).Value, _
                                               DirectCast(mdcRow.fnCode(9), DataGridViewRow).Cells(TargetName.Index).Value, _
                                               fnFormatInteger(DirectCast(mdcRow.fnCode(9), DataGridViewRow).Cells(GoodsCount.Index).Value), _
                                               fnFormatInteger(DirectCast(mdcRow.fnCode(9), DataGridViewRow).Cells(GoodsPrice.Index).Value), _
                                               fnFormatInteger(DirectCast(mdcRow.fnCode(9), DataGridViewRow).Cells(GoodsTax.Index).Value), _
                                               DirectCast(mdcRow.fnCode(9), DataGridViewRow).Cells(TaxDiv.Index).Value, _
                                               VAR_MEMBER_Idx, fnFormatInteger(mdcRow.fnCode(1)), fnFormatInteger(mdcRow.fnCode(2)), _
                                               fnFormatInteger(mdcRow.fnText), _
                                               fnFormatInteger(DirectCast(mdcRow.fnCode(9), DataGridViewRow).Cells(TaxDateIdx.Index).Value), _
                                               fnFormatInteger(DirectCast(mdcRow.fnCode(9), DataGridViewRow).Cells(TaxIdx.Index).Value), _
                                               fnFormatInteger(DirectCast(mdcRow.fnCode(9), DataGridViewRow).Cells(TaxDetailIdx.Index).Value)))
                    End If
                Next
                ' No close records are written when every detail insert returned a non-positive
                ' id.
                If aryDate.Count > 0 Then
                    fnGetExecProcScalar(Me.Text, aryDate, "USP_Do_Menu_SellClose_INSERT", _
                        New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                        New SqlParameter("@DoDate", fnFormatDate(dtpDate.fnGetEndDate)), _
                        New SqlParameter("@TimeDivIdx", 0), _
                        New SqlParameter("@TargetName", ""), _
                        New SqlParameter("@GoodsCount", 0), _
                        New SqlParameter("@GoodsPrice", 0), _
                        New SqlParameter("@GoodsTax", 0), _
                        New SqlParameter("@TaxDiv", ""), _
                        New SqlParameter("@RegMemberIdx", VAR_MEMBER_Idx), _
                        New SqlParameter("@OutputDateIdx", 0), _
                        New SqlParameter("@OutputIdx", 0), _
                        New SqlParameter("@OutputDetailIdx", 0), _
                        New SqlParameter("@TaxDateIdx", 0), _
                        New SqlParameter("@TaxIdx", 0), _
                        New SqlParameter("@TaxDetailIdx", 0))
                End If
            End If
            ' Only reached when no call threw; per-row failures above only leave ids at 0 or rows
            ' unchecked.
            fnSave = True
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
            fnMessageBox(MessageType.Critical, "저장중 오류가 발생하였습니다. 다시 저장하세요.")
            fnSave = False
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Checks the checked data rows before saving and stops at the first bad row, selecting the
    ''' offending cell. Only after the loop does it report an empty selection or a missing store, so
    ''' a row error is shown before either of those. It ends with a yes/no confirmation.
    ''' </summary>
    Private Function fnDataVelidateMember() As Boolean
        Dim blnUseTF As Boolean = False
        Dim blnNoChargeTF As Boolean = False
        For Each dgr As DataGridViewRow In dgvList.Rows
            If Not dgr.IsNewRow Then
                If dgr.Cells(MemberIdx.Index).Value IsNot Nothing AndAlso _
                   DF.fnFormatInteger(dgr.Cells(MemberIdx.Index).Value) > 0 AndAlso _
                    dgr.Cells(SelectTF.Index).Value = True Then
                    blnUseTF = True
                    If dgr.Cells(StoreIdx.Index).Value = 0 Then blnNoChargeTF = True
                    ' Nonzero tax must be within 100 of 10% of the net amount. For example, net
                    ' 10,000 with tax 1,150 differs by 150 and is rejected, while tax 1,080
                    ' differs by 80 and passes; zero tax is never checked.
                    If DF.fnFormatInteger(dgr.Cells(GoodsTax.Index).Value) <> 0 AndAlso Math.Abs(DF.fnFormatInteger(dgr.Cells(GoodsPriceNon.Index).Value) * 0.1 - DF.fnFormatInteger(dgr.Cells(GoodsTax.Index).Value)) > 100 Then
                        fnMessageBox(MessageType.Critical, "부가세 금액이 맞지 않습니다.")
                        fnGridViewCellSelect(dgvList, dgr.Cells(GoodsTax.Index))
                        Return False
                    End If
                    ' A non-empty SendTF marks an invoice that was already issued, and such a row
                    ' blocks the whole save.
                    If dgr.Cells(SendTF.Index).Value <> "" Then
                        fnMessageBox(MessageType.Critical, "계산서가 발행된 정보입니다.")
                        fnGridViewCellSelect(dgvList, dgr.Cells(SelectTF.Index))
                        Return False
                    End If
                End If
            End If
        Next
        If Not blnUseTF Then
            fnMessageBox(Quariza.DF.MessageType.Critical, "저장할 마감을 체크하세요.")
            Return False
        End If
        ' Any checked row with StoreIdx 0 blocks the save, because no business is set up for it.
        If blnNoChargeTF Then
            fnMessageBox(Quariza.DF.MessageType.Critical, "사업자가 설정되지 않았습니다. 본사에 문의 하세요.")
            Return False
        End If
        If Not fnMessageBox(MessageType.Question, "저장하시겠습니까?") Then Return False
        Return True
    End Function
    Private blnBeginEditTF As Boolean = False
    Private dtStartDate As Date
    Private dtEndDate As Date

    ''' <summary>
    ''' The picker dates are set before blnFormLoadComplete becomes True, so any evDateValueChanged
    ''' they raise is ignored by btnSearch_Click, and the grid is loaded once by the explicit
    ''' fnUpdateInfo at the end.
    ''' </summary>
    Private Sub frmLoad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        dtpDate.fnSetStartDate = dtStartDate
        dtpDate.fnSetEndDate = dtEndDate

        ' The first combo entry has an empty code, and "A" and "B" separate rows before and after
        ' closing.
        fnSetComboMenual(Me.cboProcess, New MyCode("마감여부", ""), New MyCode("마감전", "A"), New MyCode("마감완료", "B"))

        '설정파일 로드 및 적용
        Dim strCfg As String = fnGetFormCfg(Me.Name)
        ' Config item 0 holds the sum option; FormClosing writes it back in the same position.
        fnSetFormCfgItem(strCfg, 0, chkSumTF)    '    합계 표시 설정
        fnListSizeLoad(dgvList, Me.Name)
        blnFormLoadComplete = True
        fnUpdateInfo()
    End Sub
    ''' <summary>
    ''' Skips saving when Load did not finish, so a half-loaded form does not overwrite the stored
    ''' option with its default.
    ''' </summary>
    Private Sub frmReportsCloseReg_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If blnFormLoadComplete = False Then Exit Sub
        Dim strCfg As String = ""
        strCfg &= chkSumTF.Checked & ","
        fnSetFormCfg(Me.Name, strCfg)
    End Sub

    ''' <summary>
    ''' Adds up the gross amount of checked data rows only, leaving out summary rows, e.g. checked
    ''' rows of 11,000 and 5,500 show 16,500. The label text is also written into the work log on
    ''' save.
    ''' </summary>
    Public Sub fnUpdateMoney()
        Dim dbSum As Double = 0
        Try
            For Each dvr As DataGridViewRow In Me.dgvList.Rows
                If Not dvr.IsNewRow AndAlso dvr.Cells(MemberIdx.Index).Value IsNot Nothing AndAlso DF.fnFormatInteger(dvr.Cells(MemberIdx.Index).Value) > 0 AndAlso dvr.Cells(SelectTF.Index).Value = True Then
                    dbSum += DF.fnFormatInteger(dvr.Cells(GoodsPrice.Index).Value)
                End If
            Next
            lblSum.Text = "선택금액:" & fnFormatComma(dbSum, 2)
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Recalculates an edited row's amounts from count and unit price according to TaxDiv. When
    ''' count or unit price changed, it also refreshes the group subtotal row that shares the row's
    ''' OrderKey and the grand total row with the empty OrderKey.
    ''' </summary>
    Private Sub dgvPlace_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvList.CellEndEdit
        If blnBeginEditTF Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        Dim strCode As String = ""
        Dim dtNow As Date = Now
        Dim dbCodeSum As Double = 0
        Dim blnCellChangeTF As Boolean = False
        Dim strEditKey As String = ""
        Dim tblChangeList As New Hashtable
        Try
            dtNow = Now.AddDays(1)
            Select Case e.ColumnIndex
                Case GoodsCount.Index, GoodsPriceShow.Index
                    With Me.dgvList.Rows(e.RowIndex)
                        ' An emptied cell counts as 0, and the unit price is defaulted as well so
                        ' the product below always has two values.
                        If .Cells(e.ColumnIndex).Value Is Nothing Then .Cells(e.ColumnIndex).Value = 0
                        If .Cells(GoodsPriceShow.Index).Value Is Nothing Then .Cells(GoodsPriceShow.Index).Value = 0
                        ' The cells hold comma-formatted text, which is why every later read goes
                        ' back through fnFormatInteger.
                        .Cells(GoodsCount.Index).Value = fnFormatComma(fnFormatInteger(.Cells(GoodsCount.Index).Value), 2)
                        .Cells(GoodsPriceShow.Index).Value = fnFormatComma(fnFormatInteger(.Cells(GoodsPriceShow.Index).Value), 2)
                        Select Case .Cells(TaxDiv.Index).Value.ToString
                            ' With "A" the unit price includes tax: count 2 at 5,500 gives gross
                            ' 11,000, tax 11,000/11 = 1,000 and net 10,000.
                            Case "A"
                                .Cells(GoodsPrice.Index).Value = fnFormatComma(fnFormatInteger(.Cells(GoodsCount.Index).Value) * fnFormatInteger(.Cells(GoodsPriceShow.Index).Value), 2)
                                .Cells(GoodsTax.Index).Value = fnFormatComma(fnFormatInteger(.Cells(GoodsCount.Index).Value) * fnFormatInteger(.Cells(GoodsPriceShow.Index).Value) / 11, 0)
                                .Cells(GoodsPriceNon.Index).Value = fnFormatComma(fnFormatInteger(.Cells(GoodsPrice.Index).Value) - fnFormatInteger(.Cells(GoodsTax.Index).Value), 2)
                            ' With "B" the unit price excludes tax: count 2 at 5,000 gives net
                            ' 10,000, tax 1,000 and gross 11,000.
                            Case "B"
                                .Cells(GoodsPriceNon.Index).Value = fnFormatComma(fnFormatInteger(.Cells(GoodsCount.Index).Value) * fnFormatInteger(.Cells(GoodsPriceShow.Index).Value), 2)
                                .Cells(GoodsTax.Index).Value = fnFormatComma(fnFormatInteger(.Cells(GoodsPriceNon.Index).Value) * 0.1, 2)
                                .Cells(GoodsPrice.Index).Value = fnFormatComma(fnFormatInteger(.Cells(GoodsPriceNon.Index).Value) + fnFormatInteger(.Cells(GoodsTax.Index).Value), 2)
                            ' Any other TaxDiv is tax exempt, so net and gross both equal count
                            ' times unit price.
                            Case Else
                                .Cells(GoodsTax.Index).Value = "0"
                                .Cells(GoodsPriceNon.Index).Value = fnFormatComma(fnFormatInteger(.Cells(GoodsCount.Index).Value) * fnFormatInteger(.Cells(GoodsPriceShow.Index).Value), 2)
                                .Cells(GoodsPrice.Index).Value = fnFormatComma(fnFormatInteger(.Cells(GoodsPriceNon.Index).Value) + fnFormatInteger(.Cells(GoodsTax.Index).Value), 2)
                        End Select
                        ' The edited row's OrderKey picks which subtotal row is refreshed below.
                        strEditKey = .Cells(OrderKey.Index).Value.ToString
                        blnCellChangeTF = True
                        fnUpdateMoney()
                    End With
                ' Editing net or tax directly only rebuilds gross and the selected sum;
                ' blnCellChangeTF stays False, so the subtotals are not refreshed.
                Case GoodsPriceNon.Index, GoodsTax.Index
                    With Me.dgvList.Rows(e.RowIndex)
                        .Cells(GoodsPrice.Index).Value = fnFormatComma(fnFormatInteger(.Cells(GoodsPriceNon.Index).Value) + fnFormatInteger(.Cells(GoodsTax.Index).Value), 2)
                        fnUpdateMoney()
                    End With
            End Select

            If blnCellChangeTF Then
                If Not tblChangeList.ContainsKey(strEditKey) Then
                    tblChangeList.Add(strEditKey, strEditKey)
                End If
                ' The four slots hold count, gross, tax and net in that order, in both the group
                ' pass and the grand total pass.
                Dim arrTotal(3) As Double

                For Each strChangeKey As String In tblChangeList.Keys
                    '합계 구하기
                    For Each dgr As DataGridViewRow In Me.dgvList.Rows
                        If dgr.Cells(MemberIdx.Index).Value IsNot Nothing AndAlso DF.fnFormatInteger(dgr.Cells(MemberIdx.Index).Value) > 0 Then
                            ' Adds up every data row in the edited row's group, then writes the
                            ' totals into the first summary row with the same key and resets the
                            ' slots.
                            If strChangeKey = dgr.Cells(OrderKey.Index).Value Then
                                arrTotal(0) += fnFormatInteger(dgr.Cells(GoodsCount.Index).Value)
                                arrTotal(1) += fnFormatInteger(dgr.Cells(GoodsPrice.Index).Value)
                                arrTotal(2) += fnFormatInteger(dgr.Cells(GoodsTax.Index).Value)
                                arrTotal(3) += fnFormatInteger(dgr.Cells(GoodsPriceNon.Index).Value)
                            End If
                        End If
                    Next
                    '합계행 누계 출력
                    For Each dgr As DataGridViewRow In Me.dgvList.Rows
                        If dgr.Cells(MemberIdx.Index).Value Is Nothing OrElse DF.fnFormatInteger(dgr.Cells(MemberIdx.Index).Value) = 0 Then
                            If strChangeKey = dgr.Cells(OrderKey.Index).Value Then
                                dgr.Cells(GoodsCount.Index).Value = fnFormatComma(arrTotal(0), 2)
                                dgr.Cells(GoodsPrice.Index).Value = fnFormatComma(arrTotal(1), 2)
                                dgr.Cells(GoodsTax.Index).Value = fnFormatComma(arrTotal(2), 2)
                                dgr.Cells(GoodsPriceNon.Index).Value = fnFormatComma(arrTotal(3), 2)
                                arrTotal = {0, 0, 0, 0}
                                Exit For
                            End If
                        End If
                    Next
                Next
                '전체 누계 출력
                arrTotal = {0, 0, 0, 0}
                For Each dgr As DataGridViewRow In Me.dgvList.Rows
                    If dgr.Cells(MemberIdx.Index).Value IsNot Nothing AndAlso DF.fnFormatInteger(dgr.Cells(MemberIdx.Index).Value) > 0 Then
                        If dgr.Cells(OrderKey.Index).Value <> "" Then
                            arrTotal(0) += fnFormatInteger(dgr.Cells(GoodsCount.Index).Value)
                            arrTotal(1) += fnFormatInteger(dgr.Cells(GoodsPrice.Index).Value)
                            arrTotal(2) += fnFormatInteger(dgr.Cells(GoodsTax.Index).Value)
                            arrTotal(3) += fnFormatInteger(dgr.Cells(GoodsPriceNon.Index).Value)
                        End If
                    End If
                Next
                For Each dgr As DataGridViewRow In Me.dgvList.Rows
                    If dgr.Cells(MemberIdx.Index).Value Is Nothing OrElse DF.fnFormatInteger(dgr.Cells(MemberIdx.Index).Value) = 0 Then
                        If dgr.Cells(OrderKey.Index).Value = "" Then
                            dgr.Cells(GoodsCount.Index).Value = fnFormatComma(arrTotal(0), 2)
                            dgr.Cells(GoodsPrice.Index).Value = fnFormatComma(arrTotal(1), 2)
                            dgr.Cells(GoodsTax.Index).Value = fnFormatComma(arrTotal(2), 2)
                            dgr.Cells(GoodsPriceNon.Index).Value = fnFormatComma(arrTotal(3), 2)
                            Exit For
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub


    ''' <summary>
    ''' Handles both the search button and a picker date change; the guard stops queries while Load
    ''' is still setting the picker.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click, dtpDate.evDateValueChanged
        If blnFormLoadComplete = False Then Exit Sub
        fnUpdateInfo()
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The button stays disabled through validation and saving so a second click cannot start
        ' another save; it is re-enabled when validation fails or the save returns False.
        With btnOK
            .Enabled = False
            If fnDataVelidateMember() = False Then
                .Enabled = True
                Exit Sub
            End If
            If fnSave() Then
                Dim logWhere As String
                ' The log entry records the range, the company title and the selected sum text
                ' from lblSum.
                logWhere = dtpDate.fnGetStartDate & "/" & dtpDate.fnGetEndDate & "/" & VAR_COMPANY_TITLE & "/" & lblSum.Text

                fnShowMsg(MessageList.MsgSave)
                fnAddWorking(Me.Text, WorkingLogDiv.Insert, logWhere + "")
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
            .Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' Inserts a copy of the current row just below it, checked and with all ids and amounts
    ''' zeroed. Because MemberIdx, StoreIdx, TaxDiv and OrderKey are copied, the new row joins the
    ''' same group and saves under the same member/store pair. With OutputIdx at 0 it is skipped by
    ''' the delete pass.
    ''' </summary>
    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        If Me.dgvList.CurrentCell Is Nothing Then
            fnMessageBox(MessageType.Critical, "거래처를 선텍하세요.")
            Exit Sub
        End If
        Try
            Dim intRow As Integer = Me.dgvList.CurrentCell.RowIndex + 1
            ' Despite its name, intCol holds the index of the source row that is copied.
            Dim intCol As Integer = Me.dgvList.CurrentCell.RowIndex
            ' The current cell is cleared before the insert so that no pending edit is attached to
            ' a row that shifts down.
            Me.dgvList.CurrentCell = Nothing
            Me.dgvList.Rows.Insert(intRow, 1)
            With Me.dgvList.Rows(intRow)
                For Each dgc As DataGridViewColumn In Me.dgvList.Columns
                    Select Case dgc.Index
                        Case SelectTF.Index
                            .Cells(dgc.Name).Value = True
                        Case OutputDateIdx.Index, OutputIdx.Index, OutputDetailIdx.Index, GoodsCount.Index, GoodsPriceShow.Index, GoodsPriceNon.Index, GoodsPrice.Index, GoodsTax.Index
                            ' Zeroed amounts stay at 0 until count or unit price is edited, at
                            ' which point CellEndEdit computes them using the copied TaxDiv.
                            .Cells(dgc.Name).Value = 0
                        Case Else
                            .Cells(dgc.Name).Value = Me.dgvList.Rows(intCol).Cells(dgc.Name).Value
                    End Select
                Next
            End With
            ' Moves the selection to the new row's TargetName cell so it can be edited right away.
            fnGridViewCellSelect(dgvList, TargetName.Index, intRow)
            dgvList.Focus()
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub
End Class
