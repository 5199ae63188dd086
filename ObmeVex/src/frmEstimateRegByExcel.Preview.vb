' Turns a pasted spreadsheet grid (dgvExcel) into bid detail rows, using a one-row mapping grid
' (dgvColumn) that says which spreadsheet columns feed each field. fnPreview renames and relabels
' the spreadsheet columns, builds merged columns, and finds the data block. It stores that block
' in the shared fields intHeaderRowFrom and intHeaderRowTo and sets blnDayTableTF when a day range
' is mapped. btnDelete reruns the preview, removes the selected rows and shifts the two row
' indexes to match. btnSave then reads only the rows after intHeaderRowFrom up to intHeaderRowTo
' through fnGetGirdValue and fills dgvBidDetail, so fnPreview must have run first.
Imports System.Data.OleDb
Imports Quariza
Imports ObmeVex.FR_BID_MAIN
Imports ObmeVex.FormControls
Partial Public Class frmEstimateRegByExcel
    Inherits frm1ShowDialogParent


    '#################################################
#Region "TO WelderoDBInput"

    ''' <summary>
    ''' Each cell in dgvColumn row 0 holds one of three kinds of mapping. "a~b" is an inclusive
    ''' 1-based range of day columns, a plain number is a single source column, and a comma list
    ''' joins several columns. The loop below handles each kind, then detects and highlights the
    ''' data rows.
    ''' </summary>
    Private Sub fnPreview(blnSaveTF As Boolean)
        Try
            Dim columnName As String
            Dim columnKey As String
            Dim columnDate As String
            Dim columnFromTo As String
            Dim columnDayValue As String
            Dim dayString As DateTime
            Dim inti, intj As Integer

            ' Columns tagged "ADD" are merged columns built by an earlier preview. The loop runs
            ' backwards so that a removal does not shift columns it has not yet visited.
            For inti = dgvExcel.Columns.Count - 1 To 0 Step -1
                If (dgvExcel.Columns(inti).Tag Is Nothing = False AndAlso dgvExcel.Columns(inti).Tag.ToString = "ADD") Then
                    dgvExcel.Columns.RemoveAt(inti)
                End If
            Next
            ' Every remaining column goes back to an unmapped state. For example, the third column
            ' gets header 3 and name "COL:3". The "COL" prefix is what later code checks to tell
            ' unmapped columns from mapped ones.
            For inti = 0 To dgvExcel.Columns.Count - 1
                dgvExcel.Columns(inti).HeaderText = inti + 1
                dgvExcel.Columns(inti).Name = "COL:" & inti + 1
                dgvExcel.Columns(inti).Tag = ""
            Next
            columnName = ""
            columnKey = ""
            columnDate = ""
            columnFromTo = ""
            columnDayValue = ""
            ' 2000-01-01 is the "no date parsed" marker that the check further down compares
            ' against.
            dayString = "2000-01-01"
            blnDayTableTF = False
            dtpTartgetMonth.Visible = False
            For inti = 0 To dgvColumn.ColumnCount - 1
                ' An empty mapping splits into a single piece on both "~" and ",". It therefore
                ' reaches the single-column branch, fails IsNumeric and changes nothing.
                If dgvColumn.Rows(0).Cells(inti).Value Is Nothing Then dgvColumn.Rows(0).Cells(inti).Value = ""
                columnFromTo = CStr(dgvColumn.Rows(0).Cells(inti).Value)
                ' The day-table branch is taken only when both ends are numbers and from <= to.
                ' For example, "5~35" sets blnDayTableTF and shows the target-month picker.
                If columnFromTo.Split("~").Length = 2 Then
                    If IsNumeric(columnFromTo.Split("~")(0)) = True AndAlso IsNumeric(columnFromTo.Split("~")(1)) = True Then
                        If CInt(columnFromTo.Split("~")(0)) <= CInt(columnFromTo.Split("~")(1)) Then
                            '>>>>>일별 목록표
                            blnDayTableTF = True
                            dtpTartgetMonth.Visible = True
                            ' The range is converted to 0-based indexes and its upper end is
                            ' clipped to the last existing column. So "5~35" on a 20-column sheet
                            ' covers indexes 4 to 19.
                            For intj = CInt(columnFromTo.Split("~")(0)) - 1 To Math.Min(CInt(columnFromTo.Split("~")(1)) - 1, dgvExcel.Columns.Count - 1)
                                dayString = "2000-01-01"
                                ' Day labels are read from the header row found by an earlier
                                ' preview. Without a valid header row, every column in the range
                                ' gets the placeholder name "day_XXX".
                                If intHeaderRowFrom >= 0 AndAlso intHeaderRowFrom < dgvExcel.Rows.Count Then
                                    columnDayValue = dgvExcel.Rows(intHeaderRowFrom).Cells(intj).Value.ToString
                                    ' Slashes, dots and the Korean year/month/day markers are all
                                    ' turned into dashes, so the different spellings can be parsed
                                    ' as one date format.
                                    columnDayValue = columnDayValue.Replace("/", "-").Replace("년", "-").Replace("월", "-").Replace("일", "-").Replace(".", "-")
                                    ' A label longer than five characters is parsed as a full
                                    ' date. A shorter label is combined with the year and month
                                    ' picked in dtpTartgetMonth, using the piece that
                                    ' DF.fnGetSplit returns.
                                    If columnDayValue.Length > 5 Then
                                        If IsDate(columnDayValue) = True Then
                                            dayString = CDate(columnDayValue)
                                        End If
                                    Else
                                        If IsDate(dtpTartgetMonth.Value.ToString("yyyy-MM-") & DF.fnGetSplit(columnDayValue, "-", -1)) = True Then
                                            dayString = dtpTartgetMonth.Value.ToString("yyyy-MM-") & DF.fnGetSplit(columnDayValue, "-", -1)
                                        End If
                                    End If

                                    ' Only a date later than the marker counts as parsed. The
                                    ' marker string is converted to a Date for the comparison.
                                    If dayString > "2000-01-01" Then
                                        ' The header shows the 1-based column number and the
                                        ' month/day. The name holds the full yyyy-MM-dd date,
                                        ' which btnSave later splits off after "_" and parses.
                                        dgvExcel.Columns(intj).HeaderText = "(" & intj + 1 & ")" & dayString.ToString("M\/d")
                                        dgvExcel.Columns(intj).Name = "day_" & dayString.ToString("yyyy-MM-dd")
                                    Else
                                        dgvExcel.Columns(intj).HeaderText = "(" & intj + 1 & ")"
                                        dgvExcel.Columns(intj).Name = "day_XXX"
                                    End If
                                Else
                                    dgvExcel.Columns(intj).HeaderText = "(" & intj + 1 & ")"
                                    dgvExcel.Columns(intj).Name = "day_XXX"
                                End If
                            Next
                        End If
                    End If
                Else
                    ' This branch is reached when the mapping is not a valid range. No comma means
                    ' a single source column.
                    If columnFromTo.Split(",").Length = 1 Then
                        '>>>>>단일 컬럼
                        columnDate = columnFromTo.Trim
                        If IsNumeric(columnDate) = True Then
                            If CInt(columnDate) - 1 < dgvExcel.Columns.Count Then
                                ' A column is renamed only while it still has its "COL:" name, so
                                ' when two fields point at the same column, the first mapping
                                ' wins.
                                If dgvExcel.Columns(CInt(columnDate) - 1).Name.Split(":")(0) = "COL" Then
                                    dgvExcel.Columns(CInt(columnDate) - 1).HeaderText = "(" & CInt(columnDate) & ")" & dgvColumn.Columns(inti).HeaderText
                                    ' The column takes the field's DataPropertyName, so later
                                    ' lookups by field name such as "GoodsName" or "GoodsCount"
                                    ' find this source column.
                                    dgvExcel.Columns(CInt(columnDate) - 1).Name = dgvColumn.Columns(inti).DataPropertyName
                                End If
                            End If
                        End If
                    Else
                        '>>>>>QW 2회이상 합치기  숫자,숫자 숫자,숫자.숫자
                        columnName = dgvColumn.Columns(inti).DataPropertyName
                        ' A comma list needs a new column to hold the joined text. It is tagged
                        ' "ADD" so that the next preview removes it before rebuilding.
                        If dgvExcel.Columns.Contains(columnName) = False Then
                            Dim neweditColumn As New DataGridViewTextBoxColumn
                            neweditColumn.Name = columnName
                            neweditColumn.HeaderText = dgvColumn.Columns(inti).HeaderText
                            neweditColumn.Tag = "ADD"
                            dgvExcel.Columns.Add(neweditColumn)
                        End If
                        ' For each real row, the text of the listed source cells is joined with
                        ' single spaces in the listed order. Null cells are skipped.
                        For Each rowValue As DataGridViewRow In dgvExcel.Rows
                            If rowValue.IsNewRow = False Then
                                columnDayValue = ""
                                For Each columnValues As String In columnFromTo.Split(",")
                                    columnDate = columnValues
                                    columnDate = columnDate.Trim

                                    If IsNumeric(columnDate) = True Then
                                        If CInt(columnDate) - 1 < dgvExcel.Columns.Count Then
                                            ' The source columns get a header that names the
                                            ' field, but they keep their "COL:" name. As a result
                                            ' they stay autosized and are never highlighted.
                                            dgvExcel.Columns(CInt(columnDate) - 1).HeaderText = "(" & CInt(columnDate) & ")" & dgvColumn.Columns(inti).HeaderText
                                            If rowValue.Cells(CInt(columnDate) - 1).Value IsNot Nothing Then
                                                columnDayValue = columnDayValue & " " & rowValue.Cells(CInt(columnDate) - 1).Value.ToString
                                                columnDayValue = columnDayValue.Trim
                                            End If
                                        End If
                                    End If
                                Next
                                ' Each Replace pass turns pairs of spaces into one. For example, a
                                ' run of four spaces becomes two after one pass and one after the
                                ' next, so the eight passes shrink long runs down to one space.
                                columnDayValue = columnDayValue.Replace("  ", " ").Replace("  ", " ").Replace("  ", " ").Replace("  ", " ")
                                columnDayValue = columnDayValue.Replace("  ", " ").Replace("  ", " ").Replace("  ", " ").Replace("  ", " ")
                                rowValue.Cells(columnName).Value = columnDayValue.Trim
                            End If
                        Next
                    End If
                End If

                ' Builds a pipe-separated record of every mapping in column order, for example
                ' "3|5~35|1,2|".
                columnKey = columnKey & columnFromTo & "|"
            Next
            ' Unit text is centred, count and order price are right-aligned, and every other
            ' column is left-aligned.
            For Each columnValue As DataGridViewColumn In dgvExcel.Columns
                Select Case columnValue.Name
                    Case "UnitText"
                        columnValue.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case "GoodsCount", "GoodsPriceOrder"
                        columnValue.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case Else
                        columnValue.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End Select

                ' Mapped and added columns get a fixed width of 80 and unmapped columns size to
                ' their content. Day columns are then narrowed to 40, which overrides the 80.
                If columnValue.Name.Split(":")(0) <> "COL" Then
                    columnValue.Width = 80

                Else
                    columnValue.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                End If
                If columnValue.Name.Split("_")(0) = "day" Then
                    columnValue.Width = 40
                End If
            Next
            ' The first data row is found only when goods names are mapped. The search differs
            ' depending on whether a count column exists.
            If dgvExcel.Columns.Contains("GoodsName") = True Then
                If dgvExcel.Columns.Contains("GoodsCount") = True Then
                    '>>>>>단일품목
                    For inti = 0 To dgvExcel.Rows.Count - 1
                        If dgvExcel.Rows(inti).IsNewRow = False Then
                            ' In the single-item layout, the first row with a name and a numeric
                            ' count is the first data row. intHeaderRowFrom is set to the row just
                            ' above it, so if data starts at row 3, intHeaderRowFrom becomes 2.
                            If dgvExcel.Rows(inti).Cells("GoodsName").Value.ToString.Length > 0 And IsNumeric(DF.fnGetNumber(dgvExcel.Rows(inti).Cells("GoodsCount").Value.ToString, True)) = True Then
                                intHeaderRowFrom = inti - 1
                                Exit For
                            End If
                        End If
                    Next
                Else
                    ' Without a count column, the start of the first mapping (dgvColumn column 0)
                    ' is used as a probe column.
                    columnFromTo = CStr(dgvColumn.Rows(0).Cells(0).Value)
                    If IsNumeric(columnFromTo.Split("~")(0)) = True AndAlso CInt(columnFromTo.Split("~")(0)) <= dgvExcel.Columns.Count Then
                        'GoodsName일수도 GoodsCount일수도 있다.
                        For inti = 0 To dgvExcel.Rows.Count - 1
                            If dgvExcel.Rows(inti).IsNewRow = False Then
                                ' In that case, the first row with a name and a date or number in
                                ' the probe column becomes intHeaderRowFrom itself. That row is
                                ' treated as the header, and the data starts below it.
                                If dgvExcel.Rows(inti).Cells("GoodsName").Value.ToString.Length > 0 And (IsDate(dgvExcel.Rows(inti).Cells(CInt(columnFromTo.Split("~")(0)) - 1).Value.ToString) = True Or IsNumeric(dgvExcel.Rows(inti).Cells(CInt(columnFromTo.Split("~")(0)) - 1).Value.ToString) = True) Then
                                    intHeaderRowFrom = inti
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                End If
            End If
            ' intHeaderRowTo starts equal to intHeaderRowFrom, which means zero data rows until
            ' the loops below extend it.
            intHeaderRowTo = intHeaderRowFrom
            If dgvExcel.Columns.Contains("GoodsName") = True And (dgvExcel.Columns.Contains("GoodsCount") = True Or blnDayTableTF = True) Then
                '>>>>>지정범위에서 있으면 정상 업으면 중지
                If dgvExcel.Columns.Contains("GoodsCount") = True Then
                    '>>>>>GoodsName,GoodsCount 만 있는 경우
                    For inti = intHeaderRowFrom + 1 To dgvExcel.Rows.Count - 1
                        If dgvExcel.Rows(inti).IsNewRow = False Then
                            If dgvExcel.Rows(inti).Cells("GoodsName").Value.ToString.Length = 0 Or dgvExcel.Rows(inti).Cells("GoodsCount").Value.ToString.Length = 0 Then
                                Exit For
                            End If
                        Else
                            Exit For
                        End If
                        intHeaderRowTo = inti
                    Next
                Else
                    ' In a day table only the name must be filled, because quantities sit in the
                    ' day columns.
                    For inti = intHeaderRowFrom + 1 To dgvExcel.Rows.Count - 1
                        If dgvExcel.Rows(inti).IsNewRow = False Then
                            If dgvExcel.Rows(inti).Cells("GoodsName").Value.ToString.Length = 0 Then
                                Exit For
                            End If
                        Else
                            Exit For
                        End If
                        intHeaderRowTo = inti
                    Next
                End If
                ' In mapped and added columns, the rows after intHeaderRowFrom up to
                ' intHeaderRowTo are painted light blue and all other rows white. Unmapped "COL:"
                ' columns are painted white throughout.
                For inti = 0 To dgvExcel.Columns.Count - 1
                    If dgvExcel.Columns(inti).Name.Split(":")(0) <> "COL" Then
                        For intj = 0 To dgvExcel.Rows.Count - 1
                            If dgvExcel.Rows(intj).IsNewRow = False Then
                                If intj <= intHeaderRowFrom Or intj > intHeaderRowTo Then
                                    dgvExcel.Rows(intj).Cells(inti).Style.BackColor = Color.White
                                Else
                                    dgvExcel.Rows(intj).Cells(inti).Style.BackColor = Color.LightBlue
                                End If
                            End If
                        Next
                    Else
                        For intj = 0 To dgvExcel.Rows.Count - 1
                            If dgvExcel.Rows(intj).IsNewRow = False Then
                                dgvExcel.Rows(intj).Cells(inti).Style.BackColor = Color.White
                            End If
                        Next
                    End If
                Next
            End If

        Catch ex As Exception
            ' Any exception is passed to the shared error report. The grid keeps whatever renaming
            ' was done before the failure.
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' The preview is rerun first so that the column names and both row indexes match the current
    ''' mapping. It runs before the confirmation question, so it still happens if the user declines.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        fnPreview(True)

        Dim inti, startRow, endRow As Integer
        Dim partialTF, allTF As Boolean
        ' These start values let the loop find the lowest and highest selected row. With no
        ' selected cells the delete loop runs zero times. Selecting cells in rows 4 and 7 deletes
        ' the whole span 4 to 7, including the unselected rows between them.
        startRow = 999999999
        endRow = 0
        partialTF = False
        allTF = False
        Try
            If mdCommonFunction.fnMessageBox(DF.MessageType.Question, "선택한 행을 삭제하시겠습니까?") = False Then Return

            For inti = 0 To dgvExcel.SelectedCells.Count - 1
                If startRow > dgvExcel.SelectedCells(inti).RowIndex Then startRow = dgvExcel.SelectedCells(inti).RowIndex
                If endRow < dgvExcel.SelectedCells(inti).RowIndex Then endRow = dgvExcel.SelectedCells(inti).RowIndex
            Next
            ' Rows are removed from the bottom up so that lower indexes stay valid while deleting.
            For inti = endRow To startRow Step -1
                If dgvExcel.Rows(inti).IsNewRow = False Then
                    dgvExcel.Rows.RemoveAt(inti)
                    ' Both row indexes are shifted so they keep pointing at the same rows. For
                    ' example, with a block of 2 to 10, deleting row 5 gives 2 to 9, and deleting
                    ' row 1 gives 1 to 9.
                    If inti <= intHeaderRowFrom Then intHeaderRowFrom -= 1
                    If inti <= intHeaderRowTo Then intHeaderRowTo -= 1
                End If
            Next
            ' The count is intHeaderRowTo minus intHeaderRowFrom, which equals the number of rows
            ' in the detected data block.
            lblCount.Text = "*입력건수 : " & DF.fnFormatComma((intHeaderRowTo - intHeaderRowFrom), 2, False, False) & "건"

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Stops before doing anything else when fnDataVelidate rejects the input.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If fnDataVelidate() = False Then Return
        Dim rowIndex, cnt, recordCnt As Integer
        Dim countSum As Double
        Dim priceSum As Double
        cnt = 0
        recordCnt = 0
        countSum = 0
        priceSum = 0
        Try
            ' dgvBidDetail is rebuilt from scratch on every save, so earlier results are
            ' discarded.
            dgvBidDetail.Rows.Clear()
            ' Only the rows after intHeaderRowFrom up to intHeaderRowTo are read, which is the
            ' same block the preview highlights.
            For inti As Integer = 0 To intHeaderRowTo
                If inti > intHeaderRowFrom AndAlso dgvExcel.Rows(inti).IsNewRow = False Then
                    ' Without a day table, each source row with a nonzero count becomes one detail
                    ' row, and recordCnt and cnt rise together.
                    If blnDayTableTF = False Then
                        '>>>>>수량이 있을때
                        If DF.fnGetNumber(fnGetGirdValue("GoodsCount", inti, ""), True) <> 0 Then
                            recordCnt += 1
                            rowIndex = dgvBidDetail.Rows.Add(1)
                            With dgvBidDetail.Rows(rowIndex)
                                ' Before the mapped values are written, each detail cell gets a
                                ' default: ModifyTF true, the unit exchange columns 1, the index
                                ' columns 0 and other cells an empty string.
                                For Each columnValue As DataGridViewColumn In dgvBidDetail.Columns
                                    Select Case columnValue.Index
                                        Case .Cells(columnValue.Index).Value = False
                                            'PASS
                                        Case ModifyTF.Index
                                            .Cells(columnValue.Index).Value = True
                                        Case BidUnitExchangeD.Index, BidUnitExchangeX.Index
                                            .Cells(columnValue.Index).Value = 1
                                        Case GoodsIdx.Index, DetailIdx.Index
                                            .Cells(columnValue.Index).Value = 0
                                        Case Else
                                            .Cells(columnValue.Index).Value = ""
                                    End Select
                                Next
                                ' BidNO is the 1-based position of the row in dgvBidDetail.
                                .Cells(BidNO.Index).Value = rowIndex + 1
                                .Cells(ReserveDate.Index).Value = DF.fnFormatDate(fnGetGirdValue("ReserveDate", inti, ""))
                                '2020-01-02 수정
                                If (CType(.Cells(ReserveDate.Index).Value, Date) < Now.AddMonths(-1)) AndAlso Now.Month = 12 Then
                                    If CType(.Cells(ReserveDate.Index).Value, Date).Month < 3 Then
                                        .Cells(ReserveDate.Index).Value = DF.fnFormatDate(CType(.Cells(ReserveDate.Index).Value, Date).AddYears(1))
                                    End If
                                End If

                                .Cells(GoodsCode.Index).Value = fnGetGirdValue("GoodsCode", inti, "")
                                .Cells(BidGoodsName.Index).Value = fnGetGirdValue("GoodsName", inti, "")
                                .Cells(BidGoodsStd.Index).Value = fnGetGirdValue("GoodsStd", inti, "")
                                .Cells(Unit.Index).Value = fnGetGirdValue("UnitText", inti, "")
                                ' Count and order price are reduced to numbers with DF.fnGetNumber
                                ' and then formatted with DF.fnFormatComma before being stored as
                                ' text.
                                .Cells(GoodsCount.Index).Value = DF.fnFormatComma(DF.fnGetNumber(fnGetGirdValue("GoodsCount", inti, ""), True), 2, False, False)
                                .Cells(GoodsPriceOrder.Index).Value = DF.fnFormatComma(DF.fnGetNumber(fnGetGirdValue("GoodsPriceOrder", inti, ""), True), 2, False, False)
                                .Cells(BidGoodsMemo.Index).Value = fnGetGirdValue("GoodsMemo", inti, "")
                                .Cells(BidNation.Index).Value = fnGetGirdValue("Nation", inti, "")
                                .Cells(SchoolName.Index).Value = fnGetGirdValue("SchoolName", inti, "")
                                .Cells(BidGoodsCompany.Index).Value = fnGetGirdValue("GoodsCompany", inti, "")
                                .Cells(FoodGroup.Index).Value = fnGetGirdValue("FoodGroup", inti, "")
                                .Cells(FoodName.Index).Value = fnGetGirdValue("FoodName", inti, "")
                                .Cells(DetailMemo.Index).Value = fnGetGirdValue("DetailMemo", inti, "")
                                .Cells(MemberName.Index).Value = fnGetGirdValue("MemberName", inti, "")
                                .Cells(GoodsPriceShow.Index).Value = 0
                                .Cells(GoodsPrice.Index).Value = 0
                                ' countSum adds up the quantities and priceSum adds up order price
                                ' times quantity. For example, a count of 3 at 1500 adds 3 and
                                ' 4500.
                                If IsNumeric(DF.fnGetNumber(fnGetGirdValue("GoodsCount", inti, ""), True)) = True Then
                                    countSum += CDbl(DF.fnGetNumber(fnGetGirdValue("GoodsCount", inti, ""), True))
                                    If IsNumeric(DF.fnGetNumber(fnGetGirdValue("GoodsPriceOrder", inti, ""), True)) = True Then
                                        priceSum += CDbl(DF.fnGetNumber(fnGetGirdValue("GoodsPriceOrder", inti, ""), True)) * CDbl(DF.fnGetNumber(fnGetGirdValue("GoodsCount", inti, ""), True))
                                    End If
                                End If

                                cnt += 1
                            End With
                        End If
                    Else
                        ' In a day table, recordCnt counts source rows, even rows with no nonzero
                        ' day, while cnt counts the detail rows produced.
                        recordCnt += 1
                        For Each columnValue As DataGridViewColumn In dgvExcel.Columns
                            ' Only columns named "day_" plus a parseable date take part, so
                            ' "day_XXX" columns are skipped. The cell must also reduce to a
                            ' number.
                            If columnValue.Name.Split("_")(0) = "day" AndAlso IsDate(columnValue.Name.Split("_")(1)) = True AndAlso IsNumeric(DF.fnGetNumber(dgvExcel.Rows(inti).Cells(columnValue.Name).Value.ToString, True)) = True Then
                                ' Each nonzero day cell becomes its own detail row. A row with 2
                                ' under one day and 5 under another yields two rows, with counts 2
                                ' and 5.
                                If DF.fnGetNumber(dgvExcel.Rows(inti).Cells(columnValue.Name).Value.ToString, True) <> 0 Then
                                    rowIndex = dgvBidDetail.Rows.Add(1)
                                    With dgvBidDetail.Rows(rowIndex)
                                        For Each columnValue2 As DataGridViewColumn In dgvBidDetail.Columns
                                            Select Case columnValue2.Index
                                                Case .Cells(columnValue2.Index).Value = False
                                                    'PASS
                                                Case ModifyTF.Index
                                                    .Cells(columnValue2.Index).Value = True
                                                Case BidUnitExchangeD.Index, BidUnitExchangeX.Index
                                                    .Cells(columnValue2.Index).Value = 1
                                                Case GoodsIdx.Index, DetailIdx.Index
                                                    .Cells(columnValue2.Index).Value = 0
                                                Case Else
                                                    .Cells(columnValue2.Index).Value = ""
                                            End Select
                                        Next
                                        ' In this mode BidNO comes from a mapped "BidNo" field
                                        ' rather than from the row position.
                                        .Cells(BidNO.Index).Value = fnGetGirdValue("BidNo", inti, "")
                                        ' The reserve date is the date stored in the day column's
                                        ' name, not a value from a cell.
                                        .Cells(ReserveDate.Index).Value = DF.fnFormatDate(CDate(columnValue.Name.Split("_")(1)))
                                        .Cells(BidGoodsName.Index).Value = fnGetGirdValue("GoodsName", inti, "")
                                        .Cells(BidGoodsStd.Index).Value = fnGetGirdValue("GoodsStd", inti, "")
                                        .Cells(Unit.Index).Value = fnGetGirdValue("UnitText", inti, "")
                                        .Cells(GoodsCount.Index).Value = DF.fnFormatComma(DF.fnGetNumber(dgvExcel.Rows(inti).Cells(columnValue.Name).Value.ToString, True), 2, False, False)
                                        .Cells(GoodsPriceOrder.Index).Value = DF.fnFormatComma(DF.fnGetNumber(fnGetGirdValue("GoodsPriceOrder", inti, ""), True), 2, False, False)
                                        .Cells(BidGoodsMemo.Index).Value = fnGetGirdValue("GoodsMemo", inti, "")
                                        .Cells(BidNation.Index).Value = fnGetGirdValue("Nation", inti, "")
                                        .Cells(SchoolName.Index).Value = fnGetGirdValue("SchoolName", inti, "")
                                        .Cells(BidGoodsCompany.Index).Value = fnGetGirdValue("GoodsCompany", inti, "")
                                        .Cells(FoodGroup.Index).Value = fnGetGirdValue("FoodGroup", inti, "")
                                        .Cells(FoodName.Index).Value = fnGetGirdValue("FoodName", inti, "")
                                        .Cells(DetailMemo.Index).Value = fnGetGirdValue("DetailMemo", inti, "")
                                        .Cells(MemberName.Index).Value = fnGetGirdValue("MemberName", inti, "")
                                        .Cells(GoodsPriceShow.Index).Value = 0
                                        .Cells(GoodsPrice.Index).Value = 0
                                        If IsNumeric(DF.fnGetNumber(dgvExcel.Rows(inti).Cells(columnValue.Name).Value.ToString, True)) = True Then
                                            countSum += CDbl(DF.fnGetNumber(dgvExcel.Rows(inti).Cells(columnValue.Name).Value.ToString, True))
                                            If IsNumeric(DF.fnGetNumber(fnGetGirdValue("GoodsPriceOrder", inti, ""), True)) = True Then
                                                priceSum += CDbl(DF.fnGetNumber(fnGetGirdValue("GoodsPriceOrder", inti, ""), True)) * CDbl(DF.fnGetNumber(dgvExcel.Rows(inti).Cells(columnValue.Name).Value.ToString, True))
                                            End If
                                        End If
                                        cnt += 1
                                    End With
                                End If
                            End If
                        Next
                    End If

                End If
            Next
            ' The spreadsheet panel is hidden and the totals are shown only when at least one
            ' detail row was produced. Otherwise the user gets an information message and the
            ' panel stays open.
            If cnt > 0 Then
                pnlExcel.Visible = False
                txtStaGoodsCount.fnSetMoneyValue = recordCnt
                txtStaCountSum.fnSetMoneyValue = countSum
                txtStaPriceOrder.fnSetMoneyValue = priceSum
                txtStaMatchCountAll.fnSetMoneyValue = cnt
            Else
                mdCommonFunction.fnMessageBox(DF.MessageType.Information, "입력할 자료가 없습니다.")
            End If
            ' Each optional detail column is shown only when the matching field was mapped in the
            ' spreadsheet grid. This runs whether or not any rows were produced.
            GoodsCode.Visible = dgvExcel.Columns.Contains("GoodsCode")
            FoodGroup.Visible = dgvExcel.Columns.Contains("FoodGroup")
            FoodName.Visible = dgvExcel.Columns.Contains("FoodName")
            SchoolName.Visible = dgvExcel.Columns.Contains("SchoolName")
            MemberName.Visible = dgvExcel.Columns.Contains("MemberName")
            BidGoodsMemo.Visible = dgvExcel.Columns.Contains("GoodsMemo")
            BidNation.Visible = dgvExcel.Columns.Contains("Nation")
            BidGoodsCompany.Visible = dgvExcel.Columns.Contains("GoodsCompany")

        Catch ex As Exception
            ' An exception is passed to the shared error report, and dgvBidDetail keeps the rows
            ' added before the failure.
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub

End Class
