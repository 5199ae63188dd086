' Manages the rows of the dgvList order grid: adding and defaulting rows, matching each row's bid
' item to a goods record through the frm dialog, recomputing quantities and amounts, and running
' search and save. Rows enter through fnAddNewRow, which applies fnEndUpdateCheckNewRow defaults
' and then copies or blanks every column. sbMatching writes the chosen goods, price and order
' options into rows, and btnInputCount_Click turns exchange quantities into order counts. Both end
' in fnUpdateMoney, which rebuilds every derived column and the total labels from the grid alone.
' Cells are addressed through the column objects' Index, and frm, blnFormLoadComplete and
' strBeginText are form-level fields shared with the rest of the class.
Imports System.Data.SqlClient
Imports System.Math
Imports Quariza


Partial Public Class frmMenuManager2
    Inherits frm1MdiChildParentNew

    ''' <summary>
    ''' Fills Nothing cells of a freshly added row with defaults: 0 for the key columns and the time
    ''' and food division, 1 for both unit exchange factors, and "" for the exchange text. A 1/1
    ''' ratio makes the exchange quantity computed in fnUpdateMoney equal the serving quantity until
    ''' a real ratio is entered. fnAddNewRow calls it right after adding the row and before writing
    ''' the per-column values.
    ''' </summary>
    Private Sub fnEndUpdateCheckNewRow(ByVal dgvRow As DataGridViewRow)
        '기본값이 null인 경우 사용할 Default 값을 입력한다.
        If dgvRow.Cells(TimeDivIdx.Index).Value Is Nothing Then dgvRow.Cells(TimeDivIdx.Index).Value = 0
        If dgvRow.Cells(FoodDivIdx.Index).Value Is Nothing Then dgvRow.Cells(FoodDivIdx.Index).Value = 0
        If dgvRow.Cells(UnitExchangeX.Index).Value Is Nothing Then dgvRow.Cells(UnitExchangeX.Index).Value = 1
        If dgvRow.Cells(UnitExchangeD.Index).Value Is Nothing Then dgvRow.Cells(UnitExchangeD.Index).Value = 1
        If dgvRow.Cells(UnitExchangeText.Index).Value Is Nothing Then dgvRow.Cells(UnitExchangeText.Index).Value = ""
        If dgvRow.Cells(DateIdx.Index).Value Is Nothing Then dgvRow.Cells(DateIdx.Index).Value = 0
        If dgvRow.Cells(MenuIdx.Index).Value Is Nothing Then dgvRow.Cells(MenuIdx.Index).Value = 0
        If dgvRow.Cells(DetailIdx.Index).Value Is Nothing Then dgvRow.Cells(DetailIdx.Index).Value = 0
        If dgvRow.Cells(RecipeIdx.Index).Value Is Nothing Then dgvRow.Cells(RecipeIdx.Index).Value = 0
        If dgvRow.Cells(RecipeDetailIdx.Index).Value Is Nothing Then dgvRow.Cells(RecipeDetailIdx.Index).Value = 0
        If dgvRow.Cells(GoodsIdx.Index).Value Is Nothing Then dgvRow.Cells(GoodsIdx.Index).Value = 0
        If dgvRow.Cells(EstimateDateIdx.Index).Value Is Nothing Then dgvRow.Cells(EstimateDateIdx.Index).Value = 0
        If dgvRow.Cells(EstimateIdx.Index).Value Is Nothing Then dgvRow.Cells(EstimateIdx.Index).Value = 0
        If dgvRow.Cells(EstimateDetailIdx.Index).Value Is Nothing Then dgvRow.Cells(EstimateDetailIdx.Index).Value = 0
    End Sub

    ''' <summary>
    ''' Opens the matching dialog for the current row with strKeyword as search text and acts on how
    ''' it closes. No moves to the row above and Yes to the row below, each reopening the dialog
    ''' through a nested call. OK copies the chosen goods into the current row, and optionally into
    ''' rows with the same bid item, then moves on. Because navigation recurses, each further dialog
    ''' runs inside the call that opened it.
    ''' </summary>
    Private Sub sbMatching(ByVal strKeyword As String)
        ' A selected row is required for the serving date passed to the dialog and for the
        ' write-back in the OK branch.
        If dgvList.CurrentRow Is Nothing OrElse dgvList.CurrentRow.Index < 0 Then MsgBox("매칭 대상 식품을 선택하여 주세요.", vbExclamation) : Exit Sub

        Dim dtDoDate As Date
        Dim strTempBid As String = ""
        Dim strTemp As String = ""
        ' blnSelect records that the change-all question has already been asked, and blnChangeAll
        ' holds its answer. Both start False on every call.
        Dim blnSelect, blnChangeAll As Boolean
        Dim dblTempPrice, dblGoodPrice As Double
        Dim strTempGoodsFood As String = ""
        Dim strTempKeyword As String = strKeyword
        Dim strFirstWord As String = ""
        Dim strLastWord As String = ""
        Dim fltGoodsCount As Single = 0
        Dim intGoodsPrice As Integer = 0
        Dim intShowPrice As Integer = 0

        Try
            ' The cell value is converted to Date implicitly, so a non-date text raises an
            ' exception that is reported by the Catch below.
            dtDoDate = dgvList.CurrentRow.Cells(DoDate.Index).Value
            fltGoodsCount = DF.fnFormatInteger(dgvList.CurrentRow.Cells(GoodsCount.Index).Value)

            '검색어를 연산자를 기준으로 SPLIT 한다.
            strTempKeyword = strTempKeyword.Trim

            '스페이스를 콤마(검색 조건의 구분자)로 변환한다.
            strTempKeyword = strTempKeyword.Replace(" ", ",")

            ' The keyword is split into a first word and the remaining words. With a slash,
            ' everything before the first slash is the first word. For example, " pork belly/fresh
            ' " becomes "pork,belly/fresh", giving the first word "pork,belly" and the rest
            ' "fresh".
            If strTempKeyword.Split("/").Length > 1 Then
                strFirstWord = strTempKeyword.Split("/")(0)
                strLastWord = strTempKeyword.Replace(strFirstWord & "/", "")
                strTempKeyword = strLastWord
            End If
            ' Without a slash, the first comma-separated word becomes the first word, and Replace
            ' removes "word," from the rest. For example, "onion green onion" gives "onion" and
            ' "green,onion"; the final "onion" stays because no comma follows it.
            If strFirstWord.Length = 0 Then
                strFirstWord = strTempKeyword.Split(",")(0)
                strLastWord = strTempKeyword.Replace(strFirstWord & ",", "")
                strTempKeyword = strLastWord
            End If
            ' A single word such as "onion" contains no "onion," to remove, so the rest still
            ' equals the first word. Clearing it keeps the word from being sent twice.
            If strLastWord = strFirstWord Then strTempKeyword = ""

            '중복단어를 제거한 값으로 대입
            strLastWord = ""
            ' Rebuilds the remaining words without empties or repeats, in first-seen order,
            ' checking each against the list built so far. For example, "a,b,,a,b" becomes "a,b"
            ' once the trailing comma is trimmed.
            For Each strTempGoodsFood In strTempKeyword.Split(",")
                If strTempGoodsFood.Length > 0 Then
                    If strLastWord.Split(",").Contains(strTempGoodsFood) = False Then
                        strLastWord = strLastWord & strTempGoodsFood & ","
                    End If
                End If
            Next
            strLastWord = strLastWord.TrimEnd(",")

            '매칭창 띄우기
            frm.fnNew(strLastWord, strFirstWord, dtDoDate, "A")
            ' frm.fnNew has already received the deduplicated words, the first word, the date and
            ' "A". The dialog's result selects the branch.
            Select Case frm.ShowDialog
                Case System.Windows.Forms.DialogResult.No
                    ' The loop body exits after its first pass, so it only steps to the row just
                    ' above; on the first row the range is empty and nothing happens. The next
                    ' keyword is the bid name cut at its first space, then at its first slash:
                    ' "pork belly/fresh" gives "pork".
                    For k As Integer = dgvList.CurrentRow.Index - 1 To 0 Step -1
                        DF.fnGridViewCellSelect(dgvList, GoodsName.Index, k)
                        sbMatching(dgvList.CurrentRow.Cells(BidGoodsName.Index).Value.ToString.Split(" ")(0).Split("/")(0))
                        Exit For
                    Next
                Case System.Windows.Forms.DialogResult.Yes
                    ' Uses the same single-step pattern downward; on the last row nothing happens.
                    For s As Integer = dgvList.CurrentRow.Index + 1 To dgvList.Rows.Count - 1
                        DF.fnGridViewCellSelect(dgvList, GoodsName.Index, s)
                        sbMatching(dgvList.CurrentRow.Cells(BidGoodsName.Index).Value.ToString.Split(" ")(0).Split("/")(0))
                        Exit For
                    Next
                Case System.Windows.Forms.DialogResult.OK
                    Dim row As DataGridViewRow
                    Dim dgvRowCurrent As DataGridViewRow

                    '선정된 식품의 정보를 입력 받는다.
                    row = frm.fnGetGoodsInfo

                    dgvRowCurrent = dgvList.CurrentRow
                    ' GoodsIdx is cleared first so the current row itself never raises the
                    ' change-all question below.
                    dgvRowCurrent.Cells(GoodsIdx.Index).Value = 0
                    ' The row key joins bid name, memo, standard and unit with slashes. An empty
                    ' bid name leaves the key empty, so only the current row can qualify.
                    If dgvRowCurrent.Cells(BidGoodsName.Index).Value.ToString.Length > 0 Then
                        strTempBid = dgvRowCurrent.Cells(BidGoodsName.Index).Value & "/" & dgvRowCurrent.Cells(BidGoodsMemo.Index).Value & "/" & dgvRowCurrent.Cells(BidGoodsStd.Index).Value & "/" & dgvRowCurrent.Cells(Unit.Index).Value
                    Else
                        strTempBid = ""
                    End If
                    dgvRowCurrent = Nothing

                    For ii As Integer = 0 To dgvList.Rows.Count - 1
                        With (dgvList.Rows(ii))
                            strTemp = .Cells(BidGoodsName.Index).Value & "/" & .Cells(BidGoodsMemo.Index).Value & "/" & .Cells(BidGoodsStd.Index).Value & "/" & .Cells(Unit.Index).Value
                            ' AndAlso binds tighter than OrElse, so a row qualifies when it has
                            ' the same non-empty key as the current row, or when it is the current
                            ' row.
                            If strTempBid.Length > 0 AndAlso strTempBid = strTemp OrElse dgvList.CurrentRow.Index = ii Then
                                ' The first qualifying row that is already matched asks the
                                ' question once. blnChangeAll then applies only from that row
                                ' onward; earlier qualifying rows other than the current one stay
                                ' unchanged.
                                If .Cells(GoodsIdx.Index).Value <> 0 Then
                                    If blnSelect = False Then
                                        blnSelect = True
                                        If MsgBox("이미 매칭한 상품을 현재 상품으로 모두 변경하시겠습니까?", vbQuestion + vbYesNo) = vbYes Then
                                            blnChangeAll = True
                                        End If
                                    End If
                                End If

                                ' Without a Yes answer, only the current row receives the chosen
                                ' goods.
                                If blnChangeAll OrElse dgvList.CurrentRow.Index = ii Then
                                    ' An empty bid name is filled with the chosen goods name,
                                    ' which gives the row a non-blank key.
                                    If .Cells(BidGoodsName.Index).Value Is Nothing OrElse .Cells(BidGoodsName.Index).Value.ToString.Length = 0 Then
                                        .Cells(BidGoodsName.Index).Value = row.Cells("GoodsName").Value
                                    End If
                                    .Cells(GoodsName.Index).Value = row.Cells("GoodsName").Value
                                    .Cells(GoodsStd.Index).Value = row.Cells("GoodsStd").Value
                                    .Cells(UnitText.Index).Value = row.Cells("UnitText").Value
                                    .Cells(GoodsIdx.Index).Value = row.Cells("GoodsIdx").Value
                                    ' Whenever the goods change, the exchange ratio is reset to
                                    ' 1/1 and its text is cleared.
                                    .Cells(UnitExchangeText.Index).Value = ""
                                    .Cells(UnitExchangeX.Index).Value = 1
                                    .Cells(UnitExchangeD.Index).Value = 1
                                    .Cells(OrderDDay.Index).Value = row.Cells("OrderDDay").Value
                                    .Cells(OrderDTime.Index).Value = row.Cells("OrderDTime").Value
                                    ' The dialog's boolean becomes the text "가능" (possible) or
                                    ' "불가능" (not possible), which is the same text
                                    ' btnInputCount_Click tests.
                                    If row.Cells("PointOrderTF").Value = True Then
                                        .Cells(PointOrderTF.Index).Value = "가능"
                                    Else
                                        .Cells(PointOrderTF.Index).Value = "불가능"
                                    End If
                                    ' The price comes from frm.fnGetPrice rather than from the
                                    ' goods row, so every updated row gets the same price.
                                    ' fnUpdateMoney below recalculates GoodsPrice for all rows
                                    ' anyway.
                                    intShowPrice = frm.fnGetPrice
                                    .Cells(GoodsPriceShow.Index).Value = intShowPrice
                                    .Cells(GoodsPrice.Index).Value = DF.fnFormatInteger(.Cells(GoodsPriceShow.Index).Value) * DF.fnFormatInteger(.Cells(GoodsCount.Index).Value)
                                End If
                            End If
                        End With
                    Next
                    '금액
                    fnUpdateMoney()
                    ' After a match, the cursor moves to the next row below whose GoodsIdx is 0.
                    ' With chkAutoCall checked the dialog reopens for that row; otherwise its
                    ' GoodsName cell enters edit mode. Already matched rows are skipped, and
                    ' nothing happens when none is left.
                    If frm.chkAutoCall.Checked Then
                        For g As Integer = dgvList.CurrentRow.Index + 1 To dgvList.Rows.Count - 1
                            If dgvList.Rows(g).Cells("GoodsIdx").Value = 0 Then
                                DF.fnGridViewCellSelect(dgvList, GoodsName.Index, g)
                                ' The keyword is built with ToString, which fails on Nothing, so
                                ' an empty bid name is first replaced by "".
                                If dgvList.CurrentRow.Cells(BidGoodsName.Index).Value Is Nothing Then dgvList.CurrentRow.Cells(BidGoodsName.Index).Value = ""
                                sbMatching(dgvList.CurrentRow.Cells(BidGoodsName.Index).Value.ToString.Split(" ")(0).Split("/")(0))
                                Exit For
                            End If
                        Next
                    Else
                        For o As Integer = dgvList.CurrentRow.Index + 1 To dgvList.Rows.Count - 1
                            If dgvList.Rows(o).Cells("GoodsIdx").Value = 0 Then
                                DF.fnGridViewCellSelect(dgvList, GoodsName.Index, o)
                                dgvList.BeginEdit(True)
                                Exit For
                            End If
                        Next
                    End If
            End Select
        Catch ex As Exception
            ' Any error is reported under the form's title, and the method ends; cells already
            ' written keep their new values.
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Handles dgvList.CellBeginEdit and stores the cell's value from before editing in
    ''' strBeginText, or "" for an empty cell. Header events with RowIndex -1 are ignored.
    ''' </summary>
    Private Sub dgvDetail_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvList.CellBeginEdit
        If e.RowIndex < 0 Then Exit Sub
        If dgvList.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is Nothing Then
            strBeginText = ""
        Else
            strBeginText = dgvList.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        End If
    End Sub


    ''' <summary>
    ''' Recalculates every non-new row and the footer labels. Empty numeric cells become 0. The
    ''' inputs are rewritten through DF.fnFormatComma, with 4 as the second argument for
    ''' GoodsCountOne and 2 for the others, before the derived columns are computed from them. It
    ''' runs after matching and after order counts are filled, and it is Public.
    ''' </summary>
    Public Sub fnUpdateMoney()
        Dim intCountMenu, intCountUse As Double
        Dim dblGoodPrice As Double = 0
        Dim dblGoodServingPrice As Double = 0
        Try
            For Each row As DataGridViewRow In dgvList.Rows
                If Not row.IsNewRow Then
                    intCountMenu = 0
                    'null값일경우 0
                    If row.Cells(GoodsCountOne.Index).Value Is Nothing Then row.Cells(GoodsCountOne.Index).Value = 0
                    If row.Cells(ServingCount.Index).Value Is Nothing Then row.Cells(ServingCount.Index).Value = 0
                    If row.Cells(GoodsPriceShowOrg.Index).Value Is Nothing Then row.Cells(GoodsPriceShowOrg.Index).Value = 0
                    If row.Cells(GoodsPriceShow.Index).Value Is Nothing Then row.Cells(GoodsPriceShow.Index).Value = 0
                    If row.Cells(GoodsCount.Index).Value Is Nothing Then row.Cells(GoodsCount.Index).Value = 0
                    ' A DoDate that is not a date takes the search start date; this also covers
                    ' rows created blank by fnAddNewRow, whose DoDate is "".
                    If IsDate(row.Cells(DoDate.Index).Value) = False Then row.Cells(DoDate.Index).Value = DF.fnFormatDate(dtpSearchDoDate.fnGetStartDate)

                    row.Cells(GoodsCountOne.Index).Value = DF.fnFormatComma(row.Cells(GoodsCountOne.Index).Value, 4, False, False)
                    row.Cells(ServingCount.Index).Value = DF.fnFormatComma(row.Cells(ServingCount.Index).Value, 2, False, False)
                    row.Cells(GoodsPriceShowOrg.Index).Value = DF.fnFormatComma(row.Cells(GoodsPriceShowOrg.Index).Value, 2, False, False)
                    row.Cells(GoodsPriceShow.Index).Value = DF.fnFormatComma(row.Cells(GoodsPriceShow.Index).Value, 2, False, False)
                    row.Cells(GoodsCount.Index).Value = DF.fnFormatComma(row.Cells(GoodsCount.Index).Value, 2, False, False)


                    ' Derived columns: GoodsCountServing = GoodsCountOne × ServingCount;
                    ' GoodsPriceOrg = serving × GoodsPriceShowOrg; GoodsCountExchange = serving ×
                    ' UnitExchangeX ÷ UnitExchangeD; GoodsPrice = GoodsCount × GoodsPriceShow. For
                    ' parsed values 2 and 50 the serving quantity is 100, and with X = 1 and D = 2
                    ' the exchange quantity is 50. GoodsPrice uses the order count, so it changes
                    ' only when GoodsCount is filled.
                    row.Cells(GoodsCountServing.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(row.Cells(GoodsCountOne.Index).Value) * DF.fnFormatInteger(row.Cells(ServingCount.Index).Value), 2, False, False)
                    row.Cells(GoodsPriceOrg.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(row.Cells(GoodsCountServing.Index).Value) * DF.fnFormatInteger(row.Cells(GoodsPriceShowOrg.Index).Value), 2, False, False)

                    '교환량
                    row.Cells(GoodsCountExchange.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(row.Cells(GoodsCountServing.Index).Value) * DF.fnFormatInteger(row.Cells(UnitExchangeX.Index).Value) / DF.fnFormatInteger(row.Cells(UnitExchangeD.Index).Value), 2, False, False)
                    '금액
                    row.Cells(GoodsPrice.Index).Value = DF.fnFormatComma(DF.fnFormatInteger(row.Cells(GoodsCount.Index).Value) * DF.fnFormatInteger(row.Cells(GoodsPriceShow.Index).Value), 0, False, False)

                    ' The running total of GoodsPrice is what lblText3 shows.
                    dblGoodPrice = dblGoodPrice + DF.fnFormatInteger(row.Cells(GoodsPrice.Index).Value)
                    dblGoodServingPrice = dblGoodServingPrice + DF.fnFormatInteger(row.Cells(GoodsCountExchange.Index).Value)
                End If
            Next

            ' The count label uses the grid's full Rows.Count, whereas the loop above skips the
            ' new row.
            lblText1.Text = DF.fnFormatComma(dgvList.Rows.Count, 2, False, False) & "건"
            lblText3.Text = DF.fnFormatComma(dblGoodPrice, 2, False, False) & "원"
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
        End Try

    End Sub


    ''' <summary>
    ''' One handler reloads the list for the search button, the refresh button, a changed search
    ''' date and Enter in the keyword box. blnFormLoadComplete stops these events from reloading
    ''' before the form has finished loading.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click, btnParentRefresh.Click, dtpSearchDoDate.evDateValueChanged, txtKeyword.evKeyEnter
        If blnFormLoadComplete = False Then Exit Sub
        fnUpdateListLeft()
    End Sub

    ''' <summary>
    ''' Adds a row based on the current cell: its row is the copy source, and its column decides
    ''' whether the recipe fields follow. Without a current cell, -1 is passed for both, and
    ''' fnAddNewRow builds a blank row.
    ''' </summary>
    Private Sub btnParentInit_Click(sender As Object, e As EventArgs) Handles btnParentInit.Click
        Dim CurRowIdx As Integer = -1
        Dim CurColIdx As Integer = -1
        Dim NewRowIdx As Integer = 0
        If dgvList.CurrentCell Is Nothing = False Then
            CurRowIdx = dgvList.CurrentCell.RowIndex
            CurColIdx = dgvList.CurrentCell.ColumnIndex
        End If
        NewRowIdx = fnAddNewRow(CurRowIdx, CurColIdx)

        ' Focus goes to the same column in the new row.
        DF.fnGridViewCellSelect(dgvList, CurColIdx, NewRowIdx)
        dgvList.Focus()
    End Sub

    ''' <summary>
    ''' Appends one row to dgvList and returns its index. If Rows.Add itself fails, the return value
    ''' stays 0.
    ''' </summary>
    Private Function fnAddNewRow(ByVal intFromIndex As Integer, ByVal intFromColumn As Integer) As Integer
        Dim intRowIdx As Integer = 0
        Try
            intRowIdx = dgvList.Rows.Add(1)
            Dim dgvRow As DataGridViewRow = dgvList.Rows(intRowIdx)
            '필수항목에대해서 기본값 변경
            fnEndUpdateCheckNewRow(dgvList.Rows(intRowIdx))

            ' With a source row, the new row is a copy with its matching data cleared. Goods, bid
            ' and memo texts become "", every index column and GoodsCount become 0, and the
            ' exchange ratio becomes 1/1. All other columns, such as DoDate and the time division,
            ' are copied.
            If intFromIndex >= 0 Then
                For Each column As DataGridViewColumn In dgvList.Columns
                    Select Case column.Index
                        Case SelectTF.Index
                            dgvRow.Cells(column.Index).Value = True
                        Case DetailMemo.Index, UnitExchangeText.Index, GoodsName.Index, GoodsStd.Index, OrderTF.Index, BidGoodsMemo.Index, BidGoodsName.Index, BidGoodsStd.Index, Unit.Index
                            dgvRow.Cells(column.Index).Value = ""
                        Case FoodDIvName.Index
                            ' Food division name, recipe name and recipe index are copied only
                            ' when the current cell was in the bid name, goods name or order count
                            ' column. For example, adding from the GoodsCount cell keeps the same
                            ' recipe name and index; from any other column they are cleared.
                            If intFromColumn = BidGoodsName.Index Or intFromColumn = GoodsName.Index Or intFromColumn = GoodsCount.Index Then
                                dgvRow.Cells(column.Index).Value = dgvList.Rows(intFromIndex).Cells(column.Index).Value
                            Else
                                dgvRow.Cells(column.Index).Value = ""
                            End If
                        Case RecipeName.Index
                            If intFromColumn = BidGoodsName.Index Or intFromColumn = GoodsName.Index Or intFromColumn = GoodsCount.Index Then
                                dgvRow.Cells(column.Index).Value = dgvList.Rows(intFromIndex).Cells(column.Index).Value
                            Else
                                dgvRow.Cells(column.Index).Value = ""
                            End If
                        Case RecipeIdx.Index
                            If intFromColumn = BidGoodsName.Index Or intFromColumn = GoodsName.Index Or intFromColumn = GoodsCount.Index Then
                                dgvRow.Cells(column.Index).Value = dgvList.Rows(intFromIndex).Cells(column.Index).Value
                            Else
                                dgvRow.Cells(column.Index).Value = 0
                            End If
                        Case PointOrderTF.Index
                            dgvRow.Cells(column.Index).Value = "불가능"
                        Case UnitExchangeD.Index, UnitExchangeX.Index
                            dgvRow.Cells(column.Index).Value = 1
                        Case MenuIdx.Index, DetailIdx.Index, DateIdx.Index, EstimateDateIdx.Index, EstimateIdx.Index, EstimateDetailIdx.Index, ObtainDateIdx.Index, ObtainIdx.Index, ObtainDetailIdx.Index, GoodsIdx.Index, RecipeDetailIdx.Index, RecipeDetailIdx2.Index, GoodsCount.Index
                            dgvRow.Cells(column.Index).Value = 0
                        Case Else
                            dgvRow.Cells(column.Index).Value = dgvList.Rows(intFromIndex).Cells(column.Index).Value
                    End Select
                Next
            Else
                ' Without a source row, every column is blank. Text columns, including DoDate
                ' through Case Else, become ""; index and quantity columns become 0; the exchange
                ' factors become 1; the check box is on; and PointOrderTF is "불가능".
                For Each column As DataGridViewColumn In dgvList.Columns
                    Select Case column.Index
                        Case SelectTF.Index
                            dgvRow.Cells(column.Index).Value = True
                        Case FoodDIvName.Index, DetailMemo.Index, RecipeName.Index, UnitExchangeText.Index, GoodsName.Index, BidGoodsMemo.Index, BidGoodsName.Index, BidGoodsStd.Index, Unit.Index
                            dgvRow.Cells(column.Index).Value = ""
                        Case PointOrderTF.Index
                            dgvRow.Cells(column.Index).Value = "불가능"
                        Case UnitExchangeD.Index, UnitExchangeX.Index
                            dgvRow.Cells(column.Index).Value = 1
                        Case MenuIdx.Index, DetailIdx.Index, DateIdx.Index, EstimateDateIdx.Index, EstimateIdx.Index, EstimateDetailIdx.Index, GoodsIdx.Index, RecipeDetailIdx.Index, RecipeDetailIdx2.Index
                            dgvRow.Cells(column.Index).Value = 0
                        Case TimeDivIdx.Index, FoodDivIdx.Index, RecipeIdx.Index
                            dgvRow.Cells(column.Index).Value = 0
                        Case GoodsCount.Index, GoodsCountExchange.Index, GoodsCountOne.Index, ServingCount.Index
                            dgvRow.Cells(column.Index).Value = 0
                        Case Else
                            dgvRow.Cells(column.Index).Value = ""
                    End Select
                Next
            End If


            dgvRow = Nothing

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try
        Return intRowIdx
    End Function

    ''' <summary>
    ''' After confirmation, fills the order count of every checked, visible, non-new row from its
    ''' exchange quantity. Rows marked "가능" take the quantity as is, while the others go through
    ''' Math.Ceiling, which rounds any fraction up (Ceiling(2.3) is 3). Totals are then recomputed.
    ''' </summary>
    Private Sub btnInputCount_Click(sender As Object, e As EventArgs) Handles btnInputCount.Click
        If fnMessageBox(DF.MessageType.Confirm, "선택(체크)된 항목의 발주 수량을 입력하시겠습니까?") = False Then Exit Sub
        Try
            For Each dgvRow As DataGridViewRow In dgvList.Rows
                If dgvRow.IsNewRow = False AndAlso dgvRow.Visible AndAlso dgvRow.Cells(SelectTF.Index).Value = True Then
                    ' An empty exchange quantity becomes 0 so that both the copy and Ceiling
                    ' receive a value.
                    If dgvRow.Cells(GoodsCountExchange.Index).Value Is Nothing Then dgvRow.Cells(GoodsCountExchange.Index).Value = 0
                    If dgvRow.Cells(PointOrderTF.Index).Value IsNot Nothing AndAlso dgvRow.Cells(PointOrderTF.Index).Value.ToString = "가능" Then
                        dgvRow.Cells(GoodsCount.Index).Value = dgvRow.Cells(GoodsCountExchange.Index).Value
                    Else
                        dgvRow.Cells(GoodsCount.Index).Value = Ceiling(DF.fnFormatInteger(dgvRow.Cells(GoodsCountExchange.Index).Value))
                    End If
                End If
            Next
            fnUpdateMoney()
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try

    End Sub

    ''' <summary>
    ''' The save button stays disabled while validating and saving, and it is re-enabled both after
    ''' failed validation and after the save attempt. On success, a message is shown, a log entry is
    ''' written and the list is reloaded; a failed fnSave only re-enables the button.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnParentSave.Click
        With btnParentSave
            .Enabled = False
            If fnDataVelidateMember() = False Then
                .Enabled = True
                Exit Sub
            End If
            '날짜 백업
            Dim dtDoDate As String = dtpSearchDoDate.fnGetStartDate
            If fnSave() Then
                '메세지 출력 및 로그
                DF.fnShowMsg(DF.MessageList.MsgSave)
                FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Insert, dtDoDate & "")
                fnUpdateListLeft()
            End If
            .Enabled = True
        End With
    End Sub

End Class
