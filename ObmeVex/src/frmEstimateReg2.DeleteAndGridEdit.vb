' Cancels obtained product lines, checks the goods grid before save and cancel, sets up and closes
' the form, and controls what a grid edit may change. A cell edit starts in the begin-edit
' handler, which keeps the old text in strBeginText. The end-edit handler then either keeps the
' new value and runs a recalculation helper, or restores strBeginText, depending on whether the
' row is new, a saved obtain line still open, or a locked one. Rows ticked in SelectTF are the
' ones the validators inspect and from which fnDelete picks its cancellations. The range in
' dtDateStart and dtDateEnd is set from the date grid or the picker, and it also seeds new rows
' and empty reserve dates.
Imports Quariza
Imports System.Data.SqlClient
Partial Public Class frmEstimateReg2
    Inherits frm1MdiChildParentNew

    ''' <summary>
    ''' Collects every visible, selected row that already has an obtain line (ObtainIdx above 0) and
    ''' whose OrderTF, OutputTF and PrintLabelTF are empty while ObtainValidTF is not. Each such row
    ''' adds one detail entry to ArrP, and each distinct date/obtain pair adds one header entry to
    ''' ArrPTot. Returns True once the calls finish, including when no row qualified; any exception
    ''' is reported and the result stays False.
    ''' </summary>
    Private Function fnDelete() As Boolean
        fnDelete = False
        Dim MyRow As DataRow = Nothing
        Dim ArrP As New ArrayList                    '수주 취소
        Dim ArrPTot As New ArrayList
        Dim ArrPKey As String = ""
        Dim intDeleteCount As Integer = 0
        Dim intSelectCount As Integer = 0
        ' htWithOutKey serves only as a seen-set of "date/obtain" keys, so ArrPTot gets one entry
        ' per obtain header.
        Dim htWithOutKey As New Hashtable
        Dim WithOutKey As String = ""

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Rows with GoodsIdx Nothing and hidden rows are skipped in this pass.
            For Each dgRow As DataGridViewRow In dgvGoods.Rows
                If dgRow.Cells(GoodsIdx.Index).Value IsNot Nothing AndAlso dgRow.Visible = True Then
                    If dgRow.Cells(SelectTF.Index).Value = True AndAlso dgRow.Visible = True AndAlso dgRow.Cells(ObtainIdx.Index).Value > 0 AndAlso
                       (dgRow.Cells(OrderTF.Index).Value = "" And
                       dgRow.Cells(OutputTF.Index).Value = "" And
                       dgRow.Cells(ObtainValidTF.Index).Value <> "" And
                       dgRow.Cells(PrintLabelTF.Index).Value = "") Then
                        ' Two rows with the same obtain date and ObtainIdx 15 but different
                        ' ObtainDetailIdxPre both build the key "<date>/15", so ArrP gets two
                        ' entries and ArrPTot gets one.
                        ArrPKey = dgRow.Cells(ObtainDateIdx.Index).Value.ToString & "/" & dgRow.Cells(ObtainIdx.Index).Value.ToString
                        If htWithOutKey.ContainsKey(ArrPKey) = False Then
                            ArrPTot.Add(New MyCode("", VAR_COMPANY_KEY, dgRow.Cells(ObtainDateIdx.Index).Value, dgRow.Cells(ObtainIdx.Index).Value))
                            htWithOutKey.Add(ArrPKey, New MyCode("", dgRow.Cells(ObtainDateIdx.Index).Value, dgRow.Cells(ObtainIdx.Index).Value))
                        End If
                        ' The MyCode values after the empty first one follow the parameter order
                        ' of the detail procedure: company, date, obtain index, previous detail
                        ' index, then False and True for @DeleteNextTF and @FirstDeleteTF.
                        ArrP.Add(New MyCode("", VAR_COMPANY_KEY, dgRow.Cells(ObtainDateIdx.Index).Value, dgRow.Cells(ObtainIdx.Index).Value, dgRow.Cells(ObtainDetailIdxPre.Index).Value, False, True))
                    End If
                End If
            Next
            If ArrP.Count > 0 Then
                ' Details are deleted first and header totals updated second, so the totals call
                ' runs after the lines are gone; both calls are skipped when nothing qualified.
                Call fnGetExecProcScalar(Me.Text, ArrP, "USP_Do_Obtain_Detail_DELETE", New System.Data.SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New System.Data.SqlClient.SqlParameter("@DateIdx", 0), New System.Data.SqlClient.SqlParameter("@ObtainIdx", 0), New System.Data.SqlClient.SqlParameter("@DetailIdxPre", 0), New System.Data.SqlClient.SqlParameter("@DeleteNextTF", False), New System.Data.SqlClient.SqlParameter("@FirstDeleteTF", True))
                Call fnGetExecProcScalar(Me.Text, ArrPTot, "USP_Do_Obtain_UPDATE_FOR_Tot", New System.Data.SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New System.Data.SqlClient.SqlParameter("@DateIdx", 0), New System.Data.SqlClient.SqlParameter("@ObtainIdx", 0))
            End If

            If ArrP.Count > 0 Then
                ' The log entry records how many detail lines were cancelled.
                Call fnAddWorking(Me.Text, WorkingLogDiv.Insert, "웹수주취소:" & ArrP.Count & "/" & WithOutKey)
            End If
            fnDelete = True
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Works in two passes. First it requires something to save: a selected visible product row, or
    ''' a pending entry in aryDeleteRowEstimate or aryDeleteRowObtain. Then it checks each selected
    ''' visible row in grid order; the first failure selects the offending cell, shows a message and
    ''' returns False. The second pass also writes into the grid, filling in the member and company
    ''' cells of rows that lack them.
    ''' </summary>
    Private Function fnDataVelidateSave() As Boolean
        fnDataVelidateSave = True
        Dim intIdx As Integer = 0
        Dim blnChkF As Boolean = False
        For Each dgRow As DataGridViewRow In dgvGoods.Rows
            If dgRow.Cells(GoodsIdx.Index).Value IsNot Nothing AndAlso dgRow.Visible = True Then
                If dgRow.Cells(SelectTF.Index).Value = True Then
                    blnChkF = True
                    Exit For
                End If
            End If
        Next
        ' Pending deleted rows count as work to save even when no row is selected.
        If aryDeleteRowEstimate.Count > 0 Then
            blnChkF = True
        End If
        If aryDeleteRowObtain.Count > 0 Then
            blnChkF = True
        End If
        If blnChkF = False Then
            Call fnMessageBox(MessageType.Exclamation, "등록할 상품을 확인하세요. 선택된 상품이 없습니다.")
            Return False
        End If
        For Each dgRow As DataGridViewRow In dgvGoods.Rows
            If dgRow.Cells(GoodsIdx.Index).Value IsNot Nothing AndAlso dgRow.Visible = True Then
                If dgRow.Cells(SelectTF.Index).Value = True Then
                    ' A row keeps its own member only when CompanyNickNameOut is set and
                    ' MemberOutIdx is set and not 0; otherwise both cells are overwritten with the
                    ' logged-in member and company.
                    If dgRow.Cells(CompanyNickNameOut.Index).Value IsNot Nothing AndAlso dgRow.Cells(MemberOutIdx.Index).Value IsNot Nothing AndAlso dgRow.Cells(MemberOutIdx.Index).Value <> 0 Then
                        '담당사원이 선택되어 있으면
                    Else
                        dgRow.Cells(MemberOutIdx.Index).Value = VAR_MEMBER_Idx
                        dgRow.Cells(CompanyNickNameOut.Index).Value = VAR_COMPANY_TITLE
                    End If
                    ' GoodsIdx 0 means the typed product name was never matched to a product, so
                    ' focus goes to the name cell.
                    If DF.fnFormatInteger(dgRow.Cells(GoodsIdx.Index).Value) = 0 Then
                        Call fnGridViewCellSelect(dgvGoods, dgRow.Cells(GoodsName.Index))
                        Call fnMessageBox(MessageType.Exclamation, "상품을 매칭하세요.")
                        Return False
                    End If
                    ' A count of 0 is rejected only on rows with EstimateIdx 0; rows with a
                    ' nonzero EstimateIdx may keep 0.
                    If dgRow.Cells(GoodsCount.Index).Value = 0 AndAlso dgRow.Cells(EstimateIdx.Index).Value = 0 Then
                        Call fnGridViewCellSelect(dgvGoods, dgRow.Cells(GoodsCount.Index))
                        Call fnMessageBox(MessageType.Exclamation, "수량을 확인하세요.")
                        Return False
                    End If
                    ' Only products whose PointOrderTF is not "○" go through the fractional-count
                    ' check below.
                    If dgRow.Cells(PointOrderTF.Index).Value.ToString <> "○" Then
                        If DF.fnFormatInteger(dgRow.Cells(GoodsCount.Index).Value) <> CInt(DF.fnFormatInteger(dgRow.Cells(GoodsCount.Index).Value)) Then
                            Call fnGridViewCellSelect(dgvGoods, dgRow.Cells(GoodsCount.Index))
                            Call fnMessageBox(MessageType.Exclamation, "소수점 발주가 불가능한 상품입니다.")
                            Return False
                        End If
                    End If
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Allows a cancel only when at least one selected visible row has ObtainIdx above 0 and no
    ''' selected visible row has a non-empty OutputTF. The OutputTF loop runs regardless of the
    ''' first result, so such a row stops the cancel even when a valid row is also selected.
    ''' </summary>
    Private Function fnDataVelidateDelete() As Boolean
        fnDataVelidateDelete = True
        Dim blnChkF As Boolean = False
        For Each dgRow As DataGridViewRow In dgvGoods.Rows
            If dgRow.Cells(GoodsIdx.Index).Value IsNot Nothing AndAlso dgRow.Visible = True Then
                If dgRow.Cells(SelectTF.Index).Value = True Then
                    ' ObtainIdx above 0 marks a row already saved as an obtain line; new rows
                    ' start at 0.
                    If dgRow.Cells(ObtainIdx.Index).Value > 0 Then
                        blnChkF = True
                        Exit For
                    End If
                End If
            End If
        Next
        For Each dgRow As DataGridViewRow In dgvGoods.Rows
            ' A selected, visible row holding a product with OutputTF set blocks the whole
            ' cancellation.
            If dgRow.Cells(OutputTF.Index).Value IsNot Nothing AndAlso dgRow.Cells(GoodsIdx.Index).Value IsNot Nothing AndAlso dgRow.Visible = True AndAlso dgRow.Cells(SelectTF.Index).Value = True Then
                If dgRow.Cells(OutputTF.Index).Value <> "" Then
                    Call fnMessageBox(MessageType.Exclamation, "취소할 상품을 확인하세요. 선택된 상품이 없습니다.")
                    Return False
                End If
            End If
        Next

        If blnChkF = False Then
            Call fnMessageBox(MessageType.Exclamation, "취소할 상품을 확인하세요. 선택된 상품이 없습니다.")
            Return False
        End If
    End Function



    ''' <summary>
    ''' The splitter position is stored only once blnFormLoadComplete is set, so a form closed
    ''' before load ran does not overwrite the saved value.
    ''' </summary>
    Private Sub frmEstimateReg2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If blnFormLoadComplete = False Then Exit Sub
        Call fnSetSplitPosition(Me.Name, Splitter1)
    End Sub



    ''' <summary>
    ''' Fills the status filter, restores the grid sizes and the splitter, and sets the search range
    ''' from now to seven days ahead. It then reads the company's order settings into form fields,
    ''' loads the left-hand info and clears blnModifyTF.
    ''' </summary>
    Private Sub frmLoad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The first item has an empty code and acts as the heading; A, B and C are the selectable
        ' statuses.
        Call fnSetComboMenual(cboEstimateStatus, New MyCode("수주상태", ""),
                        New MyCode("등록", "A"), New MyCode("미등록", "B"), New MyCode("반려", "C"))

        Call fnListSizeLoad(dgvGoods, Me.Name)
        Splitter1.SplitPosition = fnGetSplitPosition(Me.Name, Splitter1)


        dtpSearchDoDate.fnSetMonthStart = Now
        dtpSearchDoDate.fnSetMonthEnd = Now.AddDays(7)


        ' The flag is set before the database call, so the splitter position is still saved on
        ' close even if reading the settings fails.
        blnFormLoadComplete = True
        Try
            Dim dtRow As DataRow = Nothing
            dtRow = fnGetExecProcDataRow(Me.Text, "USP_Company_SELECT_FOR_OrderCloseTime", New System.Data.SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New System.Data.SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx))
            dtOrderCloseTime = dtRow.Item("OrderCloseTime")
            blnJobSatTF = dtRow.Item("JobSatTF")
            blnJobSunTF = dtRow.Item("JobSunTF")
            blnCheckSatTF = dtRow.Item("CheckSatTF")
            blnCheckSunTF = dtRow.Item("CheckSunTF")
            blnOrderSatTF = dtRow.Item("OrderSatTF")
            blnOrderSunTF = dtRow.Item("OrderSunTF")
            blnOrderAfterTF = dtRow.Item("OrderAfterTF")
            blnOrderAutoObtain = dtRow.Item("OrderAutoObtain")

            dtRow = fnGetExecProcDataRow(Me.Text, "USP_Goods_SELECT_FOR_OrderSearchAllCount", New System.Data.SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New System.Data.SqlClient.SqlParameter("@MemberIdxOut", VAR_MEMBER_Idx), New System.Data.SqlClient.SqlParameter("@TargetDate", Now))

            Call fnUpdateInfoLeft()
            ' Cleared last, after the initial data load, so the form starts out unmodified.
            blnModifyTF = False
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Turns the chosen date row into the range dtDateStart to dtDateEnd and reloads through
    ''' fnUpdateInfo. Changes raised while dgvDate is being filled (fnDataUpdateTF) or with no
    ''' current cell are ignored.
    ''' </summary>
    Private Sub dgvMember_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDate.CurrentCellChanged
        If dgvDate.fnDataUpdateTF = True Then Exit Sub
        If dgvDate.CurrentCell Is Nothing = True Then Exit Sub
        Try
            Dim dgRow As DataGridViewRow = dgvDate.Rows(dgvDate.CurrentCell.RowIndex)
            If IsDate(dgRow.Cells(memReserveDate.Index).Value) = True Then
                dtDateStart = CDate(dgRow.Cells(memReserveDate.Index).Value)
                ' The end is built by appending the time as text, so the cell must hold a date
                ' with no time part. A value that parses as a day gives a range from its midnight
                ' to 23:59:55, and strSelect keeps the cell text.
                dtDateEnd = CDate(dgRow.Cells(memReserveDate.Index).Value & " 23:59:55")
                strSelect = dgRow.Cells(memReserveDate.Index).Value.ToString
            Else

                ' A row whose cell is not a date falls back to the picker's range and clears
                ' strSelect.
                dtDateStart = dtpSearchDoDate.fnGetStartDate
                dtDateEnd = dtpSearchDoDate.fnGetEndDate
                strSelect = ""
            End If
            dgRow = Nothing
            Call fnUpdateInfo()
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the cell's text before editing so CellEndEdit and fnEndUpdateSchoolName can restore or
    ''' compare it; an empty cell gives an empty string.
    ''' </summary>
    Private Sub dgvBidDetail_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvGoods.CellBeginEdit
        If dgvGoods.Rows(e.RowIndex).Cells(e.ColumnIndex).Value IsNot Nothing Then
            strBeginText = dgvGoods.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString
        Else
            strBeginText = ""
        End If
    End Sub

    ''' <summary>
    ''' Gives a new row the values the rest of the form relies on. EstimateIdx and ObtainIdx 0 mark
    ''' it as unsaved, ObtainValidTF "○" with an empty OutputTF leaves it editable, and SelectTF
    ''' True puts it in the next save. The member, company and OrgReserveDate come from the current
    ''' login and dtDateStart.
    ''' </summary>
    Private Sub dgvGoods_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvGoods.RowsAdded
        Try
            With dgvGoods.Rows(e.RowIndex)
                .Cells(EstimateIdx.Index).Value = 0
                .Cells(ObtainIdx.Index).Value = 0                              '주차 수주 입력 idx
                .Cells(ObtainValidTF.Index).Value = "○"                '검증체크
                .Cells(OutputTF.Index).Value = ""                 '인쇄
                .Cells(SelectTF.Index).Value = True
                .Cells(MemberOutIdx.Index).Value = VAR_MEMBER_Idx
                .Cells(CompanyNickNameOut.Index).Value = VAR_COMPANY_TITLE
                .Cells(OrgReserveDate.Index).Value = dtDateStart
                .Cells(ObtainStatus.Index).Value = ""
                .Cells(EstimateTitle.Index).Value = ""          '수주제목
                .Cells(EtcMemo.Index).Value = ""                '기타메모
                .Cells(SchoolNickName.Index).Value = ""         '학교명
                .Cells(TargetName.Index).Value = ""             '학급명
                .Cells(DetailIdx.Index).Value = 0
                .Cells(DocTF.Index).Value = True             '서류
                .Cells(RequestTF.Index).Value = True
            End With
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub

    Private Sub dgvGoods_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvGoods.UserAddedRow
        ' Mono's grid raises no RowsAdded for a line typed into the last row, so that line (above the new last row) gets
        ' the same starting values here; where RowsAdded already gave them, nothing changes.
        If e.Row.Index > 0 AndAlso dgvGoods.Rows(e.Row.Index - 1).Cells(EstimateIdx.Index).Value Is Nothing Then
            Call dgvGoods_RowsAdded(dgvGoods, New System.Windows.Forms.DataGridViewRowsAddedEventArgs(e.Row.Index - 1, 1))
        End If
    End Sub


    ''' <summary>
    ''' Decides after each edit whether the new value stays. Rows without EstimateIdx never got
    ''' their defaults and are reverted at once. A first step keeps ReserveDate filled. A second
    ''' step applies rules by row state: a saved obtain line that is not valid or has OutputTF set
    ''' reverts every column but SelectTF; a valid saved line accepts only SelectTF, ReserveDate and
    ''' GoodsCount; a new row accepts a wider set, and anything else reverts to strBeginText.
    ''' </summary>
    Private Sub dgvBidDetail_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGoods.CellEndEdit
        Dim dtyyyy As DateTime = dtDateStart
        Dim Key As String = ""
        Try
            ' The column index goes to the error report so a failure can be traced to the edited
            ' column.
            Key = e.ColumnIndex
            With dgvGoods.Rows(e.RowIndex)
                If .Cells(EstimateIdx.Index).Value Is Nothing Then
                    .Cells(e.ColumnIndex).Value = strBeginText
                    Exit Sub
                End If
                Select Case e.ColumnIndex
                    Case ReserveDate.Index
                        Call fnEndUpdateReservDate()
                        .Cells(SelectTF.Index).Value = True
                    Case Else
                        ' Any other column edited on a row without a reserve date copies the
                        ' nearest date found above it, walking upward; if none is found, dtyyyy
                        ' keeps dtDateStart. For example, editing row 5 while row 4 is empty and
                        ' row 3 is dated gives row 3's date.
                        If .Cells(ReserveDate.Index).Value Is Nothing Then
                            For intIdx As Integer = e.RowIndex - 1 To 0 Step -1
                                If IsDate(dgvGoods.Rows(intIdx).Cells(ReserveDate.Index).Value) Then
                                    dtyyyy = dgvGoods.Rows(intIdx).Cells(ReserveDate.Index).Value
                                    Exit For
                                End If
                            Next
                            .Cells(ReserveDate.Index).Value = DF.fnFormatDate(dtyyyy)
                        End If

                End Select
                If .Cells(ObtainIdx.Index).Value > 0 Then
                    ' Not valid, or OutputTF set: the saved line is locked, and only the selection
                    ' tick may change.
                    If .Cells(ObtainValidTF.Index).Value = "" OrElse .Cells(OutputTF.Index).Value <> "" Then
                        If e.ColumnIndex <> SelectTF.Index Then
                            .Cells(e.ColumnIndex).Value = strBeginText
                        End If
                    Else
                        Select Case e.ColumnIndex
                            Case SelectTF.Index
                            Case ReserveDate.Index
                                Call fnEndUpdateReservDate()
                                .Cells(SelectTF.Index).Value = True
                            Case GoodsCount.Index
                                Call fnEndUpdateGoodsPriceShow()
                                .Cells(SelectTF.Index).Value = True
                            Case Else
                                .Cells(e.ColumnIndex).Value = strBeginText
                        End Select
                    End If
                Else
                    Select Case e.ColumnIndex
                        Case SelectTF.Index, ReserveDate.Index
                        ' Typing a product name on a new row runs the matching step and selects
                        ' the row for saving.
                        Case GoodsName.Index
                            Call fnEndUpdateGoodsName()
                            .Cells(SelectTF.Index).Value = True
                        Case GoodsCount.Index
                            Call fnEndUpdateGoodsPriceShow()
                            .Cells(SelectTF.Index).Value = True
                        Case TargetName.Index, EstimateTitle.Index, EtcMemo.Index, SchoolNickName.Index
                            .Cells(SelectTF.Index).Value = True
                        ' Bid text and unit columns keep the typed value with no further step.
                        Case BidGoodsName.Index, BidGoodsStd.Index, BidGoodsMemo.Index, Unit.Index

                        Case GoodsPriceOrder.Index
                            .Cells(e.ColumnIndex).Value = DF.fnFormatComma(.Cells(e.ColumnIndex).Value, 2, False, False)
                        Case Else
                            .Cells(e.ColumnIndex).Value = strBeginText
                    End Select


                End If
            End With
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex, Key)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Recomputes the amount, tax and tax-free amount of the current row from its shown price and
    ''' count, so it must run while the edited row is the grid's current row, as it is inside
    ''' CellEndEdit. An empty, DBNull or non-numeric price or count (commas are ignored in the test)
    ''' is written back as 0 and used as 0.
    ''' </summary>
    Private Sub fnEndUpdateGoodsPriceShow()
        Dim Key As String = ""
        Dim strCompanyNickName As String = ""
        Dim dblGoodsPriceOrder As Double = 0
        Dim intGoodsCount As Double = 0
        Dim strGoodsIdx As String = ""
        Dim sngUnitExchangeX As Single = 1
        Dim sngUnitExchangeD As Single = 1
        Dim intGoodsIdx As Integer = dgvGoods.CurrentRow.Cells(GoodsIdx.Index).Value
        Try
            With dgvGoods.CurrentRow
                If .Cells(GoodsPriceShow.Index).Value Is Nothing OrElse .Cells(GoodsPriceShow.Index).Value Is System.DBNull.Value OrElse _
                   IsNumeric(.Cells(GoodsPriceShow.Index).Value.ToString.Replace(",", "")) = False Then
                    dblGoodsPriceOrder = 0
                    .Cells(GoodsPriceShow.Index).Value = 0

                Else
                    dblGoodsPriceOrder = DF.fnFormatInteger(.Cells(GoodsPriceShow.Index).Value)          '입고가격
                    .Cells(GoodsPriceShow.Index).Value = DF.fnFormatComma(dblGoodsPriceOrder, 2, False, False)
                End If
                If .Cells(GoodsCount.Index).Value Is Nothing OrElse .Cells(GoodsCount.Index).Value Is System.DBNull.Value OrElse _
                   IsNumeric(.Cells(GoodsCount.Index).Value.ToString.Replace(",", "")) = False Then
                    intGoodsCount = 0
                    .Cells(GoodsCount.Index).Value = 0
                Else
                    intGoodsCount = DF.fnFormatInteger(.Cells(GoodsCount.Index).Value)          '입고수량
                    .Cells(GoodsCount.Index).Value = DF.fnFormatComma(intGoodsCount, 2, False, False)
                End If
                ' Both conversion factors are reset to 1 on every call, so the count is used
                ' unchanged and the amount is count times price.
                .Cells(UnitExchangeX.Index).Value = 1             '환산수량
                .Cells(UnitExchangeD.Index).Value = 1             '환산단가
                sngUnitExchangeX = 1
                sngUnitExchangeD = 1
                .Cells(GoodsCount.Index).Value = DF.fnFormatComma(intGoodsCount * sngUnitExchangeX / sngUnitExchangeD, 2, False, False) '입고수량
                .Cells(GoodsPrice.Index).Value = DF.fnFormatComma(intGoodsCount * sngUnitExchangeX / sngUnitExchangeD * dblGoodsPriceOrder, 2, False, False)
                ' With TaxDiv "A", the tax is amount divided by 11: a count of 3 at price 1100
                ' gives amount 3300, tax 300 and GoodsPriceNon 3000. Any other TaxDiv gives tax 0,
                ' and GoodsPriceNon equals the amount.
                If .Cells(TaxDiv.Index).Value = "A" Then                                        '입고부가세
                    .Cells(GoodsTax.Index).Value = DF.fnFormatComma(intGoodsCount * sngUnitExchangeX / sngUnitExchangeD * dblGoodsPriceOrder / 11, 0, False, False)
                Else
                    .Cells(GoodsTax.Index).Value = "0"
                End If
                .Cells(GoodsPriceNon.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(.Cells(GoodsPrice.Index).Value) - DF.fnFormatInteger(.Cells(GoodsTax.Index).Value), 2, False, False)
            End With
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Unlinks the school from the current row when its name is cleared. Both cells reset only if
    ''' the edit began with some text and SchoolIdx was above 0, so clearing an already empty or
    ''' never-linked name changes nothing. It compares against strBeginText, so it depends on the
    ''' begin-edit handler of the same edit.
    ''' </summary>
    Private Sub fnEndUpdateSchoolName()
        Dim strSchool As String = ""
        Try
            With dgvGoods.CurrentRow
                ' A missing SchoolIdx becomes 0 first, so the later comparison with 0 has a number
                ' to work on.
                If .Cells(SchoolIdx.Index).Value Is Nothing Or .Cells(SchoolIdx.Index).Value Is System.DBNull.Value Then .Cells(SchoolIdx.Index).Value = 0
                If .Cells(SchoolNickName.Index).Value Is Nothing OrElse .Cells(SchoolNickName.Index).Value Is System.DBNull.Value = True Then
                Else
                    strSchool = .Cells(SchoolNickName.Index).Value
                End If

                If strSchool.Length = 0 Then
                    If strBeginText.Length > 0 And .Cells(SchoolIdx.Index).Value > 0 Then
                        .Cells(SchoolNickName.Index).Value = ""
                        .Cells(SchoolIdx.Index).Value = 0
                    End If
                Else
                End If
            End With
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub

End Class
