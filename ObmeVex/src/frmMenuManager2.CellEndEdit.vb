' Handles the end of a cell edit in the dgvList menu grid, with ADO.NET SqlClient used for one
' stored-procedure lookup. The handler first scans upward from the edited row for the nearest
' earlier date, meal time division, recipe and serving count, and fills blanks in the edited row
' from them. It then works out the row's effective date, prevDate, and acts on the edited column.
' Date columns are normalised. Division and recipe columns open picker dialogs, whose choice can
' spread to related rows or pull the recipe's ingredient rows from the database. Quantity, serving
' count and unit-exchange columns are reformatted before fnUpdateMoney recalculates. Goods names
' are either cleared or passed to sbMatching.
Imports LandeTra.sbDateTime
Imports LandeTra.sbString
Imports Quariza.DF
Imports LandeTra.sbDevExpress
Imports LandeTra.sbStimulsoft
Imports ObmeVex.mdCommonVar
Imports ObmeVex.mdGlobalVars
Imports ObmeVex.mdCommonFunction
Imports ObmeVex.mdAdoData
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataGridViewColumn

Partial Public Class frmMenuManager2
    Inherits ObmeVex.frm1MdiChildParentNew

    ''' <summary>
    ''' Grid CellEndEdit handler. Each step reads and writes cells of the current dgvList rows in
    ''' place, so the order matters: fill-down runs before column handling, and column handling
    ''' relies on prevDate from the fill-down pass.
    ''' </summary>
    Private Sub dgvList_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvList.CellEndEdit
        ' While blnBeginEditTF is set, the handler returns at once and none of the fill-down or
        ' column logic runs.
        If blnBeginEditTF Then
            Exit Sub
        End If

        ' A negative row index, such as a header cell, has no data row to work on.
        If e.RowIndex < 0 Then Exit Sub

        ' The literal date acts as a "not found yet" marker. Later branches compare against it to
        ' decide whether an earlier row supplied a date or a fallback is needed.
        Dim prevDate As DateTime = "2010-01-01"
        ' A value of -1 in this and the other -1 indexes means no earlier row supplied that value.
        ' If nothing is found, the -1 and empty-string defaults are what the fill-down steps
        ' write.
        Dim preServingCount As Integer = -1
        Dim preTimeDivName As String = ""
        Dim preTimeDivIdx As Integer = -1
        Dim preRecipeName As String = ""
        Dim preRecipeIdx As Integer = -1
        Dim preFoodDIvName As String = ""
        Dim preFoodDivIdx As Integer = -1

        Dim dataText As String = ""
        Dim matchingText As String = ""

        Try
            '선택한 행 이전값을 보고 없으면 최대 의 날짜를 찾는다
            '그날짜가 없으면 검색날짜로 한다.

            If dgvList.Rows(e.RowIndex).Cells(e.ColumnIndex).Value IsNot Nothing Then
                ' dataText keeps the edited cell's text as it was when the handler started. The
                ' dialogs use it as their search seed, and serving-count propagation copies it to
                ' other rows.
                dataText = dgvList.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString
            End If

            '☆ 현재날짜(prevDate)를 구한다.
            '이전행에서 입력한 날짜를 찾는다. 
            Dim preRow As DataGridViewRow
            ' Walks upward from the row just above the edited one. Each carried value is only
            ' taken while it still holds its marker, so each one comes from the nearest earlier
            ' row that has it. For example, if the edited row is 5, row 4 has a recipe but no
            ' date, and row 2 has a date, the recipe comes from row 4 and the date from row 2.
            For iRow As Integer = e.RowIndex - 1 To 0 Step -1
                preRow = dgvList.Rows(iRow)

                If prevDate = "2010-01-01" Then
                    If IsDate(preRow.Cells(DoDate.Index).Value) = True Then
                        prevDate = preRow.Cells(DoDate.Index).Value
                    End If
                End If

                '- 식사시간구분명 체크
                If preTimeDivIdx = -1 Then
                    ' Only a positive TimeDivIdx counts. Rows with nothing or zero there are
                    ' passed over and the search keeps going upward.
                    If (preRow.Cells(TimeDivIdx.Index).Value IsNot Nothing) AndAlso (preRow.Cells(TimeDivIdx.Index).Value > 0) Then
                        preTimeDivName = preRow.Cells(TimeDIvName.Index).Value
                        preTimeDivIdx = preRow.Cells(TimeDivIdx.Index).Value

                    End If
                End If

                '- 요리명 체크
                If preRecipeIdx = -1 Then
                    ' Recipe name, recipe index and food division are taken together from the same
                    ' row, so the four values always stay consistent with each other.
                    If (preRow.Cells(RecipeIdx.Index).Value IsNot Nothing) AndAlso (preRow.Cells(RecipeIdx.Index).Value > 0) Then
                        preRecipeName = preRow.Cells(RecipeName.Index).Value
                        preRecipeIdx = preRow.Cells(RecipeIdx.Index).Value
                        preFoodDIvName = preRow.Cells(FoodDIvName.Index).Value
                        preFoodDivIdx = preRow.Cells(FoodDivIdx.Index).Value

                    End If
                End If

                '- 식수 체크
                If preServingCount = -1 Then
                    ' Commas are stripped before the numeric test, so a count shown as "1,200"
                    ' qualifies because "1200" is numeric. The cell value itself is then passed to
                    ' fnFormatInteger.
                    If (preRow.Cells(ServingCount.Index).Value IsNot Nothing) AndAlso (IsNumeric(preRow.Cells(ServingCount.Index).Value.ToString.Replace(",", ""))) Then
                        preServingCount = fnFormatInteger(preRow.Cells(ServingCount.Index).Value)
                    End If
                End If

                preRow = Nothing
            Next

            With dgvList.Rows(e.RowIndex)
                ' First pass: settles the row's date. Editing DoDate rewrites it from the typed
                ' text. Editing any other column falls back to the carried or search date.
                Select Case e.ColumnIndex
                    Case DoDate.Index

                        If .Cells(e.ColumnIndex).Value IsNot Nothing Then
                            ' Dotted input is turned into hyphenated form before IsDate is tried,
                            ' so both separators are accepted.
                            .Cells(e.ColumnIndex).Value = .Cells(e.ColumnIndex).Value.ToString.Replace(".", "-")

                            If IsDate(.Cells(e.ColumnIndex).Value.ToString) = True Then
                                prevDate = fnFormatDate(.Cells(e.ColumnIndex).Value)
                            Else

                                ' When plain IsDate fails, fnGetDate is tried. Its result is only
                                ' accepted if it is a date later than the literal lower bound.
                                If IsDate(fnGetDate(.Cells(e.ColumnIndex).Value)) AndAlso fnGetDate(.Cells(e.ColumnIndex).Value) > "2000-01-01" Then
                                    prevDate = fnFormatDate(fnGetDate(.Cells(e.ColumnIndex).Value))
                                Else

                                    ' A bare number from 1 to 31 is read as a day of the month
                                    ' shown by dtpSearchDoDate's start date. For example, typing 7
                                    ' becomes that year and month followed by "-7". IsDate rejects
                                    ' days past the month's end, such as 31 in a 30-day month, and
                                    ' then prevDate keeps the date carried from earlier rows.
                                    If IsNumeric(.Cells(e.ColumnIndex).Value) Then
                                        If (.Cells(e.ColumnIndex).Value) > 0 Then
                                            If (.Cells(e.ColumnIndex).Value) < 32 Then
                                                If IsDate(dtpSearchDoDate.fnGetStartDate().ToString("yyyy-MM-") & .Cells(e.ColumnIndex).Value.ToString) Then
                                                    prevDate = dtpSearchDoDate.fnGetStartDate().ToString("yyyy-MM-") & .Cells(e.ColumnIndex).Value.ToString
                                                End If

                                            End If

                                        End If
                                    End If
                                End If
                            End If
                        End If

                        ' Whatever path was taken, DoDate is rewritten through fnFormatDate, and
                        ' ReserveDate is set to the same date so the two start out equal.
                        .Cells(e.ColumnIndex).Value = fnFormatDate(prevDate)
                        .Cells(ReserveDate.Index).Value = fnFormatDate(prevDate)

                    Case Else
                        ' For columns other than DoDate, a missing carried date falls back to the
                        ' start of the search period.
                        If prevDate = "2010-01-01" Then
                            prevDate = dtpSearchDoDate.fnGetStartDate()
                        End If

                        ' A blank DoDate is filled in. A valid existing DoDate takes priority and
                        ' becomes prevDate, which the ReserveDate fallback and the recipe detail
                        ' query use later.
                        If (.Cells(DoDate.Index).Value Is Nothing) OrElse (.Cells(DoDate.Index).Value = "") Then
                            .Cells(DoDate.Index).Value = fnFormatDate(prevDate)
                        Else
                            If IsDate(.Cells(DoDate.Index).Value) = True Then
                                prevDate = .Cells(DoDate.Index).Value
                            End If
                        End If

                        '배달일 체크
                        If IsDate(.Cells(ReserveDate.Index).Value) = False Then
                            .Cells(ReserveDate.Index).Value = fnFormatDate(prevDate)
                        End If
                End Select

                Select Case e.ColumnIndex
                    ' Time division fill-down is skipped when the user is editing the date or the
                    ' division itself, so a deliberate edit is not overwritten by the carried
                    ' value.
                    Case DoDate.Index, TimeDIvName.Index
                    Case Else
                        If .Cells(TimeDIvName.Index).Value Is Nothing Then
                            .Cells(TimeDIvName.Index).Value = preTimeDivName
                            .Cells(TimeDivIdx.Index).Value = preTimeDivIdx

                        End If
                End Select

                '요리명 체크
                Select Case e.ColumnIndex
                    ' Recipe fill-down is also skipped for the recipe column, because the recipe
                    ' dialog below supplies those four cells.
                    Case DoDate.Index, TimeDIvName.Index, RecipeName.Index
                    Case Else
                        '- 요리명 체크

                        If .Cells(RecipeName.Index).Value Is Nothing Then
                            .Cells(RecipeName.Index).Value = preRecipeName
                            .Cells(RecipeIdx.Index).Value = preRecipeIdx
                            .Cells(FoodDIvName.Index).Value = preFoodDIvName
                            .Cells(FoodDivIdx.Index).Value = preFoodDivIdx

                        End If
                End Select

                '식수 체크
                Select Case e.ColumnIndex
                    ' The serving count is only filled down when another column is edited and the
                    ' cell is still empty.
                    Case ServingCount.Index
                    Case Else
                        '- 식수 체크
                        If .Cells(ServingCount.Index).Value Is Nothing Then

                            .Cells(ServingCount.Index).Value = preServingCount
                        End If
                End Select

            End With

            ' Runs once the fill-down has completed the row and before the column-specific
            ' handling below.
            Call fnEndUpdateCheckNewRow(dgvList.Rows(e.RowIndex))

            With dgvList.Rows(e.RowIndex)
                Select Case e.ColumnIndex
                    Case ReserveDate.Index
                        ' ReserveDate goes through the same parsing ladder as DoDate, but on a
                        ' working string. Only the final result is written back.
                        dataText = .Cells(e.ColumnIndex).Value.ToString.Replace(".", "-")

                        If IsDate(dataText) = False Then
                            If IsDate(fnGetDate(dataText)) AndAlso fnGetDate(dataText) > "2000-01-01" Then
                                dataText = fnFormatDate(fnGetDate(dataText))
                            Else
                                If IsNumeric(dataText) Then
                                    If CInt(dataText) > 0 Then
                                        If CInt(dataText) < 32 Then
                                            If IsDate(dtpSearchDoDate.fnGetStartDate().ToString("yyyy-MM-") & dataText) Then
                                                dataText = dtpSearchDoDate.fnGetStartDate().ToString("yyyy-MM-") & dataText
                                            End If

                                        End If

                                    End If
                                End If
                            End If
                        End If

                        '- 날짜 체크
                        If IsDate(dataText) Then
                            .Cells(e.ColumnIndex).Value = fnFormatDate(dataText)
                        Else
                            ' Text that still is not a date after every attempt is replaced by the
                            ' row's effective date.
                            .Cells(e.ColumnIndex).Value = fnFormatDate(prevDate)
                        End If

                    Case TimeDIvName.Index
                        '- 식사시간구분명 체크
                        Using frm As New frmSelectTimeDIvName(dataText, False, False)
                        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                            dataText = frm.fnGetTimeDIvName()
                            ' The current row's RecipeIdx text becomes the key that decides which
                            ' rows below share the new division.
                            matchingText = .Cells(RecipeIdx.Index).Value.ToString

                            .Cells(e.ColumnIndex).Value = dataText
                            .Cells(TimeDivIdx.Index).Value = frm.fnGetTimeDivIdx()

                            '단순 변경이 아니면
                            If ((strBeginText <> dataText)) Then
                                .Cells(MenuIdx.Index).Value = 0
                            End If

                            ' Starts at the edited row and moves down through consecutive rows
                            ' with the same positive RecipeIdx. It stops at the first row whose
                            ' RecipeIdx text differs. For example, with RecipeIdx values 12, 12,
                            ' 12, 15 starting at the edited row, the first three rows are updated
                            ' and the loop ends at 15.
                            For iRow As Integer = .Index To dgvList.Rows.Count - 1
                                '체인지 요리명
                                If dgvList.Rows(iRow).IsNewRow Then Continue For

                                If (dgvList.Rows(iRow).Cells(RecipeIdx.Index).Value > 0) AndAlso dgvList.Rows(iRow).Cells(RecipeIdx.Index).Value.ToString = matchingText Then
                                    dgvList.Rows(iRow).Cells(e.ColumnIndex).Value = dataText
                                    dgvList.Rows(iRow).Cells(TimeDivIdx.Index).Value = frm.fnGetTimeDivIdx()

                                    '단순 변경이 아니면
                                    If ((strBeginText <> dataText)) Then
                                        dgvList.Rows(iRow).Cells(MenuIdx.Index).Value = 0
                                    End If

                                Else
                                    If dgvList.Rows(iRow).Cells(RecipeIdx.Index).Value.ToString <> matchingText Then

                                        Exit For
                                    End If
                                End If
                            Next

                        Else
                            ' Cancelling the dialog restores the text held in strBeginText, so the
                            ' typed search text is not left in the cell.
                            .Cells(e.ColumnIndex).Value = strBeginText
                            Exit Select
                        End If
                        End Using

                    Case FoodDIvName.Index
                        '- 식품구분명 체크
                        Using frm As New frmSelectFoodDIvName(dataText, False, False)
                        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                            dataText = frm.fnGetFoodDivName()
                            matchingText = .Cells(RecipeIdx.Index).Value.ToString

                            .Cells(e.ColumnIndex).Value = dataText
                            .Cells(FoodDivIdx.Index).Value = frm.fnGetFoodDivIdx()

                            ' Unlike the time-division spread, this loop visits every row in the
                            ' grid, not just the following block. Any row with the same positive
                            ' RecipeIdx gets the new food division.
                            For Each frmRow As DataGridViewRow In dgvList.Rows
                                If frmRow.IsNewRow Then Continue For

                                If (frmRow.Cells(RecipeIdx.Index).Value > 0) AndAlso frmRow.Cells(RecipeIdx.Index).Value.ToString = matchingText Then
                                    frmRow.Cells(e.ColumnIndex).Value = dataText
                                    frmRow.Cells(FoodDivIdx.Index).Value = frm.fnGetFoodDivIdx()
                                End If
                            Next

                        Else
                            .Cells(e.ColumnIndex).Value = strBeginText
                            Exit Select
                        End If
                        End Using

                    Case RecipeName.Index
                        ' Besides the typed text, the recipe picker receives the row's time
                        ' division index and DoDate.
                        Using frm As New frmSelectRecipe(dataText, False, 0, .Cells(TimeDivIdx.Index).Value, "", .Cells(DoDate.Index).Value)

                        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                            '병합 현재행에 내역을 먼저입력하고 이후에 매칭되는 것을 한다.

                            matchingText = .Cells(RecipeIdx.Index).Value.ToString
                            dataText = frm.fnGetRecipeName()

                            .Cells(e.ColumnIndex).Value = dataText
                            .Cells(RecipeIdx.Index).Value = frm.fnGetRecipeIdx()
                            .Cells(RecipeName.Index).Value = frm.fnGetRecipeName()
                            .Cells(FoodDivIdx.Index).Value = frm.fnGetFoodDivIdx()
                            .Cells(FoodDIvName.Index).Value = frm.fnGetFoodDIvName()

                            '식사시간구분 코드
                            If (.Cells(TimeDivIdx.Index).Value Is Nothing) OrElse (CInt(.Cells(TimeDivIdx.Index).Value) = 0) Then
                                .Cells(TimeDivIdx.Index).Value = frm.fnGetTimeDivIdx
                                .Cells(TimeDIvName.Index).Value = frm.fnGetTimeDIvName
                            End If

                            '낙찰상품이 비어있으면 요리에 대한 식자채 자료를 받는다.
                            If (.Cells(BidGoodsName.Index).Value Is Nothing) OrElse (.Cells(BidGoodsName.Index).Value.ToString.Length = 0) Then

                                '체크해서 자동으로 들어갈 요리가 화면에 존재하면 넘어간다.
                                Dim blnCheckRun As Boolean = False

                                ' Looks for another visible row with the same recipe index and the
                                ' same formatted date. If one exists, that recipe's ingredients
                                ' are taken to be on screen already, and the load is skipped.
                                For Each dgvRow As DataGridViewRow In dgvList.Rows
                                    If dgvRow.Visible Then
                                        If dgvRow.Cells(RecipeIdx.Index).Value IsNot Nothing Then
                                            If (dgvRow.Cells(RecipeIdx.Index).Value = frm.fnGetRecipeIdx) Then
                                                '같은 요리가 있고
                                                If (fnFormatDate(dgvRow.Cells(DoDate.Index).Value) = fnFormatDate(.Cells(DoDate.Index).Value)) Then
                                                    '같은 날짜인데
                                                    If (.Index <> dgvRow.Index) Then
                                                        '이미 요리가 들어가 있다는 의미
                                                        blnCheckRun = True
                                                        Exit For
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                Next

                                ' The ingredient query is scoped by company key, recipe index and
                                ' the effective date prevDate worked out above.
                                If blnCheckRun = False Then
                                    '식자재 정보 조회
                                    dtDataTable = fnGetExecProcSELECT(Text, "USP_Do_Recipe_Detail_SELECT",
                                                                         New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                                         New SqlParameter("@RecipeIdx", frm.fnGetRecipeIdx),
                                                                         New SqlParameter("@TargetDate", prevDate))

                                    ' rowIdx is the grid row that receives the current ingredient.
                                    ' The first ingredient overwrites the edited row itself.
                                    Dim rowIdx As Integer = e.RowIndex

                                    ' Each returned ingredient fills one grid row. Recipe, time
                                    ' division and goods details are copied, and numeric values go
                                    ' through fnFormatComma with two decimals.
                                    For Each frmRow As DataRow In dtDataTable.Rows
                                        With dgvList.Rows(rowIdx)
                                            .Cells(e.ColumnIndex).Value = dataText
                                            .Cells(RecipeIdx.Index).Value = frm.fnGetRecipeIdx()
                                            .Cells(FoodDivIdx.Index).Value = frmRow("FoodDivIdx")
                                            .Cells(FoodDIvName.Index).Value = frmRow("FoodDIvName").ToString

                                            '식사시간구분 코드
                                            If (.Cells(TimeDivIdx.Index).Value Is Nothing) OrElse (CInt(.Cells(TimeDivIdx.Index).Value) = 0) Then
                                                .Cells(TimeDivIdx.Index).Value = frm.fnGetTimeDivIdx
                                                .Cells(TimeDIvName.Index).Value = frm.fnGetTimeDIvName
                                            End If

                                            .Cells(GoodsCountOne.Index).Value = fnFormatComma(frmRow("GoodsCountOne"), 2, False, False)
                                            .Cells(RecipeDetailIdx2.Index).Value = frmRow("RecipeDetailIdx2")
                                            .Cells(BidGoodsName.Index).Value = frmRow("BidGoodsName").ToString
                                            .Cells(BidGoodsMemo.Index).Value = frmRow("BidGoodsMemo").ToString
                                            .Cells(BidGoodsStd.Index).Value = frmRow("BidGoodsStd").ToString

                                            .Cells(Unit.Index).Value = frmRow("Unit").ToString
                                            .Cells(GoodsIdx.Index).Value = frmRow("GoodsIdx").ToString
                                            .Cells(GoodsName.Index).Value = frmRow("GoodsName").ToString
                                            .Cells(GoodsStd.Index).Value = frmRow("GoodsStd").ToString
                                            .Cells(UnitText.Index).Value = frmRow("UnitText").ToString
                                            .Cells(GoodsPriceShow.Index).Value = fnFormatComma(frmRow("GoodsPriceShow"), 2, False, False)

                                            ' The database flag is shown as Korean text meaning
                                            ' "available" or "unavailable" instead of a boolean.
                                            If frmRow("PointOrderTF") = True Then
                                                .Cells(PointOrderTF.Index).Value = "가능"
                                            Else
                                                .Cells(PointOrderTF.Index).Value = "불가능"
                                            End If

                                            .Cells(UnitExchangeD.Index).Value = frmRow("UnitExchangeD")
                                            .Cells(UnitExchangeX.Index).Value = frmRow("UnitExchangeX")
                                            .Cells(UnitExchangeText.Index).Value = frmRow("UnitExchangeText").ToString
                                            .Cells(OrderDDay.Index).Value = frmRow("OrderDDay").ToString
                                            .Cells(OrderDTime.Index).Value = frmRow("OrderDTime").ToString

                                            ' A freshly loaded ingredient is not tied to any
                                            ' estimate or obtain record, so all six link indexes
                                            ' start at 0.
                                            .Cells(EstimateDateIdx.Index).Value = 0
                                            .Cells(EstimateIdx.Index).Value = 0
                                            .Cells(EstimateDetailIdx.Index).Value = 0

                                            .Cells(ObtainDateIdx.Index).Value = 0
                                            .Cells(ObtainIdx.Index).Value = 0
                                            .Cells(ObtainDetailIdx.Index).Value = 0


                                        End With

                                        ' A new row is only added while ingredients remain. For
                                        ' example, with three ingredients and the edited row at
                                        ' 10, rows are added after the first and second
                                        ' ingredients, provided fnAddNewRow returns 11 and then
                                        ' 12. After the third, 13 is not less than 13, so no extra
                                        ' row is added.
                                        If rowIdx + 1 < e.RowIndex + dtDataTable.Rows.Count Then
                                            '자동 새행을 추가한다.

                                            rowIdx = fnAddNewRow(e.RowIndex, e.ColumnIndex)

                                        End If
                                    Next

                                End If

                            End If

                            ' Totals are recalculated after any confirmed recipe choice, whether
                            ' or not ingredients were loaded.
                            fnUpdateMoney()

                        Else
                            .Cells(e.ColumnIndex).Value = strBeginText
                        End If
                        End Using

                    ' An emptied quantity or original-price cell becomes 0 before recalculation,
                    ' so fnUpdateMoney never sees a missing value there.
                    Case GoodsCountOne.Index, GoodsPriceShowOrg.Index
                        '수량
                        If .Cells(e.ColumnIndex).Value Is Nothing Then
                            .Cells(e.ColumnIndex).Value = 0
                        End If

                        fnUpdateMoney()
                    Case ServingCount.Index
                        '식수

                        If .Cells(e.ColumnIndex).Value Is Nothing Then
                            .Cells(e.ColumnIndex).Value = 0
                        End If

                        ' The key joins date, time division index and recipe index with "/". Rows
                        ' that match all three share one serving count.
                        matchingText = .Cells(DoDate.Index).Value & "/" & .Cells(TimeDivIdx.Index).Value & "/" & .Cells(RecipeIdx.Index).Value

                        ' The edited cell is reformatted through fnGetNumber and fnFormatComma
                        ' with two decimals.
                        .Cells(e.ColumnIndex).Value = fnFormatComma(fnGetNumber(.Cells(e.ColumnIndex).Value, False), 2, False, False)

                        For Each frmRow As DataGridViewRow In dgvList.Rows
                            ' Empty serving counts in other rows become 0 first. That makes them
                            ' take part in the zero test below.
                            If frmRow.Cells(ServingCount.Index).Value Is Nothing Then
                                frmRow.Cells(ServingCount.Index).Value = 0
                            End If

                            ' A row takes the typed value, dataText as captured at the start, if
                            ' it has the same key or if its count is still 0. Unset rows anywhere
                            ' in the grid therefore pick up the latest entered count.
                            If matchingText = frmRow.Cells(DoDate.Index).Value & "/" & frmRow.Cells(TimeDivIdx.Index).Value & "/" & frmRow.Cells(RecipeIdx.Index).Value OrElse fnFormatInteger(frmRow.Cells(ServingCount.Index).Value) = 0 Then
                                frmRow.Cells(e.ColumnIndex).Value = fnFormatComma(fnFormatInteger(dataText), 2, False, False)
                            End If
                        Next

                        fnUpdateMoney()

                    Case GoodsCount.Index
                        '수량
                        If .Cells(e.ColumnIndex).Value Is Nothing Then
                            .Cells(e.ColumnIndex).Value = 0
                        End If

                        ' The quantity is normalised to a two-decimal formatted number before
                        ' totals are recalculated.
                        .Cells(e.ColumnIndex).Value = fnFormatComma(fnGetNumber(.Cells(e.ColumnIndex).Value, False), 2, False, False)

                        Call fnUpdateMoney()
                    Case UnitExchangeText.Index
                        '변환금액 계산
                        Dim strUnitExchange As String = ""

                        '문자형
                        Dim strChar As String = ""
                        '숫자형
                        Dim strNum As String = ""

                        '숫자 형
                        Dim x As Single = 1
                        Dim d As Single = 1

                        With dgvList.Rows(e.RowIndex)

                            ' A missing or DBNull exchange text is stored as an empty string, and
                            ' the row falls back to 1 and 1 below.
                            If .Cells(UnitExchangeText.Index).Value Is Nothing OrElse .Cells(UnitExchangeText.Index).Value Is DBNull.Value Then
                                .Cells(UnitExchangeText.Index).Value = ""
                                strUnitExchange = ""
                            Else
                                strUnitExchange = .Cells(UnitExchangeText.Index).Value.ToString
                            End If

                            If strUnitExchange.Length > 0 Then
                                ' Characters are scanned one at a time. Digits, and the first dot
                                ' of a number, build strNum. Any other character ends the current
                                ' number. That number goes to d if the previous separator was "/",
                                ' and otherwise to x. For example, "2/3" gives x 2 and d 3, and
                                ' "0.5kg" gives x 0.5 and d 1.
                                For Each kCode As Char In strUnitExchange.ToCharArray
                                    '숫자가 아닌 것을 체크해서 문자형에 추가
                                    If Not IsNumeric(kCode) And (kCode <> "." Or (kCode = "." And InStr(strNum, kCode) > 0)) Then
                                        '문자

                                        If strNum.Length > 0 Then
                                            '처음 숫자
                                            If strChar = "/" Then
                                                '두번째 숫자
                                                d = strNum
                                            Else
                                                x = strNum
                                            End If
                                        End If

                                        ' The separator that ends a number becomes strChar, so
                                        ' only a number that directly follows "/" is read as the
                                        ' divisor. A second dot inside a number also acts as a
                                        ' separator.
                                        strChar = kCode
                                        strNum = ""

                                    Else
                                        '숫자
                                        '숫자형에 기존에 값에 덧붙힘

                                        If kCode = "." And strNum.Length = 0 Then
                                            '처음 입력시에 소수점을 입력하면
                                            strNum = "0."
                                        Else
                                            ' A number that starts with a dot gets a leading zero,
                                            ' so ".5" is stored as "0.5" before it is assigned to
                                            ' x or d.
                                            strNum = strNum & kCode
                                        End If


                                    End If
                                Next

                                '- 마지막 숫자 적용
                                If strNum.Length > 0 Then
                                    ' The number at the end of the text has no trailing separator,
                                    ' so it is assigned here using the same "/" rule.
                                    If strChar = "/" Then
                                        '두번째 숫자
                                        d = strNum
                                    Else
                                        x = strNum
                                    End If
                                End If


                                ' The parsed factors are written to the row, and fnUpdateMoney
                                ' uses them in the recalculation that follows.
                                .Cells(UnitExchangeX.Index).Value = x
                                .Cells(UnitExchangeD.Index).Value = d
                            Else
                                .Cells(UnitExchangeX.Index).Value = 1
                                .Cells(UnitExchangeD.Index).Value = 1
                            End If

                            Call fnUpdateMoney()
                        End With
                    Case GoodsName.Index
                        With dgvList.Rows(e.RowIndex)
                            '검색명 확인후 조회를 한다.

                            If .Cells(GoodsName.Index).Value Is Nothing Then
                                ' An empty goods cell becomes an empty string, so the comparisons
                                ' and length test below do not run on Nothing.
                                .Cells(GoodsName.Index).Value = ""
                            End If

                            ' An unchanged goods name ends the whole handler, with no search and
                            ' no recalculation.
                            If .Cells(GoodsName.Index).Value = strBeginText Then
                                Exit Sub
                            End If

                            '검색하고자 하는 상품명이 없으면
                            If .Cells(GoodsName.Index).Value.ToString.Length = 0 Then
                                ' Clearing the name only unmatches the goods if goods were
                                ' matched, meaning GoodsIdx is positive, and the user confirms the
                                ' question. Otherwise the previous name is restored.
                                If (.Cells(GoodsIdx.Index).Value > 0) AndAlso fnMessageBox(MessageType.Question, "매칭된 상품을 삭제하사겠습니까?") Then
                                    .Cells(GoodsName.Index).Value = ""
                                    .Cells(GoodsStd.Index).Value = ""
                                    .Cells(UnitText.Index).Value = ""
                                    .Cells(GoodsPriceShow.Index).Value = 0
                                    ' Every goods-derived cell is reset. The unit exchange goes
                                    ' back to 1 over 1 and point ordering to "unavailable", so the
                                    ' row is unmatched.
                                    .Cells(GoodsIdx.Index).Value = 0

                                    .Cells(UnitExchangeText.Index).Value = ""
                                    .Cells(UnitExchangeX.Index).Value = 1
                                    .Cells(UnitExchangeD.Index).Value = 1

                                    .Cells(PointOrderTF.Index).Value = "불가능"

                                    '내부처리는 숫자로 입력
                                    .Cells(OrderDDay.Index).Value = 0

                                    '화면에 보여줄 문자로 입력
                                    .Cells(OrderDTime.Index).Value = ""

                                    .Cells(GoodsPrice.Index).Value = 0

                                Else
                                    .Cells(GoodsName.Index).Value = strBeginText
                                    '값이 없으면 이벤트 종료
                                End If

                                ' After clearing or restoring the name, the handler ends, so no
                                ' goods search runs for an empty name.
                                Exit Sub

                            End If

                            ' A changed, non-empty goods name is handed to sbMatching as the
                            ' search text.
                            Call sbMatching(.Cells(GoodsName.Index).Value.ToString)

                        End With

                End Select


            End With

        Catch ex As Exception
            ' Any exception raised while handling the edit is passed to fnErrorReport along with
            ' the form's caption instead of being thrown out of the event.
            FUNC_REPORT.fnErrorReport(Text, ex)

        Finally
        End Try
    End Sub

End Class
