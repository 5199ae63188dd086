' Holds the part of the Excel order-registration dialog that loads a saved order, checks an
' imported sheet and writes the order back through stored procedures. fnUpdateInfo reads the
' header and detail rows for the current intDateIdx and intOrderExcelIdx, rebuilds dgvBidDetail
' and fills the summary boxes. fnDataVelidate checks and normalises the raw sheet grid dgvExcel
' before its rows are used. fnSave then sends the header totals shown by fnUpdateInfo and every
' dgvBidDetail row, and stores the keys it gets back in the same two fields. The two
' fnSaveGoodsPara helpers turn dgvExcel cells into SqlParameter entries on a caller's list.
Imports Quariza.DF
Imports Quariza.DB
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class frmEstimateRegByExcel
    Inherits frm1ShowDialogParent


    ''' <summary>
    ''' Reloads the order named by intDateIdx and intOrderExcelIdx, or clears the input panel when
    ''' no order is selected, then rebuilds the detail grid and its summary counters.
    ''' </summary>
    Private Sub fnUpdateInfo()
        Dim intDetailCount As Integer = 0
        Dim intMatchCount As Integer = 0
        Dim fltCount As Double = 0
        Dim intPriceOrder As Double = 0

        ' A zero order index means a new, empty order, so the panel is reset and both keys are
        ' zeroed without querying.
        If intOrderExcelIdx = 0 Then
            fnSetTextInit(pnlInput, True, False, False)
            intDateIdx = 0


            Exit Sub
        End If
        Try
            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_OrderExcel_SELECT_FOR_Modify", New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlParameter("@DateIdx", intDateIdx), New SqlParameter("@OrderExcelIdx", intOrderExcelIdx), New SqlParameter("@MemberIdx", VAR_MEMBER_Idx))


            ' With several header rows, each one overwrites the panel in turn and the last row's
            ' GroupDiv is the one kept.
            If dtDataTable.Rows.Count > 0 Then
                For Each drRow As DataRow In dtDataTable.Rows
                    fnSetTextFromDataRow(drRow, pnlInputInfo)

                    strGroupDiv = drRow("GroupDiv")
                Next
            Else
                ' When the order is not found, the keys are zeroed and the recursive call takes
                ' the first branch and clears the panel. Execution then comes back here and runs
                ' the detail query with both keys at zero.
                intOrderExcelIdx = 0
                intDateIdx = 0
                fnUpdateInfo()
            End If
            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_OrderExcel_Detail_SELECT", New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlParameter("@DateIdx", intDateIdx), New SqlParameter("@OrderExcelIdx", intOrderExcelIdx), New SqlParameter("@MemberIdx", VAR_MEMBER_Idx))

            Dim intPriceSum As Double = 0
            Dim intRowIdx As Integer = 0

            ' The grid is cleared first, so rows from a previous load never stay behind.
            dgvBidDetail.Rows.Clear()
            For Each drTemp As DataRow In dtDataTable.Rows
                intRowIdx = dgvBidDetail.Rows.Add(1)

                With dgvBidDetail.Rows(intRowIdx)
                    For Each dgvTemp As DataGridViewColumn In dgvBidDetail.Columns
                        Select Case dgvTemp.Index
                            Case BidNO.Index
                                ' Row numbers are shown 1-based, so the first added row, at index
                                ' 0, shows 1.
                                dgvBidDetail.Rows(intRowIdx).Cells(dgvTemp.Index).Value = intRowIdx + 1
                            Case ReserveDate.Index
                                dgvBidDetail.Rows(intRowIdx).Cells(dgvTemp.Index).Value = fnFormatDate(CDate(drTemp(dgvTemp.DataPropertyName)))
                            Case MatchTF.Index
                                ' Any GoodsIdx above zero counts as a matched goods and adds one
                                ' to intMatchCount.
                                If drTemp("GoodsIdx") > 0 Then
                                    dgvBidDetail.Rows(intRowIdx).Cells(dgvTemp.Index).Value = "매칭"
                                    intMatchCount = intMatchCount + 1
                                Else
                                    dgvBidDetail.Rows(intRowIdx).Cells(dgvTemp.Index).Value = ""
                                End If

                            Case PriceExchange.Index
                                ' Unit price after exchange is GoodsPriceShow times
                                ' BidUnitExchangeX divided by BidUnitExchangeD, so price 1000 with
                                ' X 1 and D 2 shows 500.
                                dgvBidDetail.Rows(intRowIdx).Cells(dgvTemp.Index).Value = drTemp("GoodsPriceShow") * drTemp("BidUnitExchangeX") / drTemp("BidUnitExchangeD")
                            Case GoodsPrice.Index
                                .Cells(dgvTemp.Index).Value = drTemp("GoodsCount") * drTemp("GoodsPriceShow") * drTemp("BidUnitExchangeX") / drTemp("BidUnitExchangeD")
                            Case PointOrderTF.Index
                                If CBool(drTemp("PointOrderTF")) Then
                                    .Cells(dgvTemp.Index).Value = "○"
                                Else
                                    .Cells(dgvTemp.Index).Value = "X"
                                End If
                            Case Else
                                ' Every other column is filled from the DataRow field named by its
                                ' DataPropertyName, so each such grid column needs a matching
                                ' field in the query result.
                                dgvBidDetail.Rows(intRowIdx).Cells(dgvTemp.Index).Value = drTemp(dgvTemp.DataPropertyName).ToString
                        End Select
                    Next
                End With
                ' This total uses count times exchanged price, matching the GoodsPrice column.
                ' For count 3, price 1000, X 1 and D 2, 1500 is added here.
                intPriceSum = intPriceSum + (drTemp("GoodsCount") * drTemp("GoodsPriceShow") * drTemp("BidUnitExchangeX") / drTemp("BidUnitExchangeD"))
                intDetailCount = intDetailCount + 1
                ' GoodsCount is summed as a Double, so fractional quantities such as 1.5 and 2.5
                ' total 4.
                fltCount = fltCount + drTemp("GoodsCount")
                ' 주문금액 is the sheet's count times its order price, as 적용 fills it, kept as a
                ' Double so fractional amounts are not rounded.
                intPriceOrder = intPriceOrder + (drTemp("GoodsCount") * drTemp("GoodsPriceOrder"))
            Next
            txtStaGoodsCount.fnSetMoneyValue = intDetailCount
            ' These totals are the ones fnSave reads back as @TotCount and @TotPrice, so the grid
            ' must be loaded here before saving.
            txtStaCountSum.fnSetMoneyValue = fltCount
            txtStaPriceOrder.fnSetMoneyValue = intPriceOrder
            ' 매칭수량 / 전체, as 적용 and the matching fill them.
            txtStaMatchCount.fnSetMoneyValue = intMatchCount
            txtStaMatchCountAll.fnSetMoneyValue = intDetailCount
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Checks the imported sheet grid and returns False at the first problem after showing a
    ''' message and selecting the offending cell. On success, price, count and date cells are left
    ''' in normalised form.
    ''' </summary>
    Private Function fnDataVelidate() As Boolean
        Dim blnReturn As Boolean = True
        Dim blnColumnTF As Boolean = False
        Dim dgvColumn As DataGridViewTextBoxColumn
        Dim strColumnDefault As String = ""
        Dim strColumnDataType As String = ""

        Try
            Cursor = Cursors.WaitCursor

            blnAutoSaveTFMember = False
            blnAutoSaveTFMemberQst = False
            blnAutoSaveTFSchool = False
            blnAutoSaveTFSchoolQst = False

            ' Each expected column missing from the sheet is added hidden and tagged "ADD", so
            ' later lookups by column name find a cell instead of failing.
            For Each strTemp As String In strColumnIdx
                If Not dgvExcel.Columns.Contains(strTemp) Then
                    dgvColumn = New DataGridViewTextBoxColumn
                    dgvColumn.Name = strTemp
                    dgvColumn.Visible = False
                    dgvColumn.Tag = "ADD"
                    dgvExcel.Columns.Add(dgvColumn)
                End If
            Next
            ' GoodsName is required in every layout. A normal sheet also needs ReserveDate and
            ' GoodsCount, while a day-table sheet needs at least one day column instead.
            If dgvExcel.Columns.Contains("GoodsName") = False Then
                fnMessageBox(gsMessageType.Exclamation, "상품명은 반드시 포함되어야 합니다.")
                Return False
            End If
            If blnDayTableTF = False Then
                If dgvExcel.Columns.Contains("ReserveDate") = False Then
                    fnMessageBox(gsMessageType.Exclamation, "납품일자는 반드시 포함되어야 합니다.")
                    Return False
                End If
                If dgvExcel.Columns.Contains("GoodsCount") = False Then
                    fnMessageBox(gsMessageType.Exclamation, "수량은 반드시 포함되어야 합니다.")
                    Return False
                End If
            Else
                blnColumnTF = False
                For intCol = 0 To dgvExcel.Columns.Count - 1
                    ' A day column is one whose name before the first underscore is "day", so
                    ' "day_3" counts while "day_XXX" and "dayX" do not.
                    If dgvExcel.Columns(intCol).Name.Split("_")(0) = "day" And dgvExcel.Columns(intCol).Name <> "day_XXX" Then
                        blnColumnTF = True
                        Exit For
                    End If
                Next

                If blnColumnTF = False Then
                    fnMessageBox(gsMessageType.Exclamation, "납품일자는 반드시 포함되어야 합니다.")
                    Return False
                End If
            End If


            ' This cleanup pass covers every real row, not just the checked range, and turns empty
            ' price or count cells into "" so ToString calls later never meet Nothing.
            For Each dgvRow As DataGridViewRow In dgvExcel.Rows
                If dgvRow.IsNewRow = False Then
                    If dgvExcel.Columns.Contains("GoodsPriceOrder") Then
                        If dgvRow.Cells("GoodsPriceOrder").Value Is Nothing Then
                            dgvRow.Cells("GoodsPriceOrder").Value = ""
                        Else
                            ' Commas, the 원 suffix, spaces and 할인 are stripped, so "1,200원"
                            ' becomes "1200".
                            dgvRow.Cells("GoodsPriceOrder").Value = dgvRow.Cells("GoodsPriceOrder").Value.ToString.Replace(",", "").Replace("원", "").Replace(" ", "").Replace("할인", "")
                        End If
                    End If
                    If blnDayTableTF = False Then
                        If dgvExcel.Columns.Contains("GoodsCount") Then
                            If dgvRow.Cells("GoodsCount").Value Is Nothing Then
                                dgvRow.Cells("GoodsCount").Value = ""
                            Else
                                ' Counts are cleaned only in the normal layout, because a
                                ' day-table sheet holds its quantities in the day columns.
                                dgvRow.Cells("GoodsCount").Value = dgvRow.Cells("GoodsCount").Value.ToString.Replace(",", "")
                            End If
                        End If
                    End If
                End If
            Next


            ' Only rows from one past intHeaderRowFrom up to and including intHeaderRowTo are
            ' checked. If intHeaderRowTo is not past intHeaderRowFrom, no row is checked.
            For intRow As Integer = intHeaderRowFrom + 1 To intHeaderRowTo
                With dgvExcel.Rows(intRow)
                    If .IsNewRow = False Then
                        If .Cells("GoodsName").Value Is Nothing OrElse .Cells("GoodsName").Value.ToString.Length = 0 Then
                            fnMessageBox(gsMessageType.Exclamation, "상품명을 확인하세요.")
                            fnGridViewCellSelect(dgvExcel, .Cells("GoodsName"))
                            Return False
                        End If
                        If blnDayTableTF = False Then
                            If .Cells("ReserveDate").Value Is Nothing Then
                                fnMessageBox(gsMessageType.Exclamation, "납품일자를 확인하세요. 날짜형식으로 입력해야합니다.")
                                fnGridViewCellSelect(dgvExcel, .Cells("ReserveDate"))
                                Return False
                            End If
                            strColumnDataType = .Cells("ReserveDate").Value.ToString
                            ' Text that is not yet a date has its dots and the 년 and 월 markers
                            ' turned into dashes and 일 into a space, then is tried again.
                            If Not IsDate(strColumnDataType) Then
                                strColumnDataType = strColumnDataType.Replace(".", "-")
                                strColumnDataType = strColumnDataType.Replace("년", "-")
                                strColumnDataType = strColumnDataType.Replace("월", "-")
                                strColumnDataType = strColumnDataType.Replace("일", " ")
                            End If
                            If Not IsDate(strColumnDataType) Then
                                ' fnGetDate is the last attempt at parsing, used only after the
                                ' character replacements fail.
                                strColumnDataType = fnGetDate(strColumnDataType)
                            End If
                            ' A value that still does not parse, or that falls before the
                            ' CDate("01-01-01") threshold, is rejected.
                            If Not IsDate(strColumnDataType) OrElse CDate(strColumnDataType) < CDate("01-01-01") Then
                                fnMessageBox(gsMessageType.Exclamation, "납품일자를 확인하세요. 날짜형식으로 입력해야합니다." & vbCrLf & "날짜형식 : yyyy-MM-dd HH:mm:ss")
                                fnGridViewCellSelect(dgvExcel, .Cells("ReserveDate"))
                                Return False
                            End If
                            ' Accepted dates are written back in fnFormatDate form, so later steps
                            ' see one format.
                            .Cells("ReserveDate").Value = fnFormatDate(CDate(strColumnDataType))
                            ' A count cleaned to "" fails IsNumeric, so a blank quantity is caught
                            ' here.
                            If .Cells("GoodsCount").Value Is Nothing OrElse IsNumeric(.Cells("GoodsCount").Value) = False Then
                                fnMessageBox(gsMessageType.Exclamation, "수량을 확인하세요. 숫자형으로 입력해야합니다.")
                                fnGridViewCellSelect(dgvExcel, .Cells("GoodsCount"))
                                Return False
                            End If
                        End If
                        If dgvExcel.Columns.Contains("GoodsPriceOrder") Then
                            ' When the sheet has a price column, a blank price, cleaned to "",
                            ' also stops validation.
                            If .Cells("GoodsPriceOrder").Value Is Nothing OrElse IsNumeric(.Cells("GoodsPriceOrder").Value) = False Then
                                fnMessageBox(gsMessageType.Exclamation, "발주단가를 확인하세요. 숫자형으로 입력해야합니다.")
                                fnGridViewCellSelect(dgvExcel, .Cells("GoodsPriceOrder"))
                                Return False
                            End If
                        End If
                    End If
                End With
            Next

            If blnReturn = False Then Return False

        Catch ex As Exception
            ' Any exception is reported and treated as a failed check.
            fnErrorReport(Me.Text, ex)
            blnReturn = False
            Return False
        Finally
            Cursor = Cursors.Default
        End Try
        Return blnReturn

    End Function
    ''' <summary>
    ''' Resets the same four auto-save flags as fnDataVelidate and, with no other check, returns
    ''' True unless an exception is reported.
    ''' </summary>
    Private Function fnDataVelidateSave() As Boolean
        Dim blnReturn As Boolean = True
        Dim strColumnDefault As String = ""
        Dim strColumnDataType As String = ""

        Try
            Cursor = Cursors.WaitCursor

            blnAutoSaveTFMember = False
            blnAutoSaveTFMemberQst = False
            blnAutoSaveTFSchool = False
            blnAutoSaveTFSchoolQst = False

            If blnReturn = False Then Return False

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
            blnReturn = False
            Return False
        Finally
            Cursor = Cursors.Default
        End Try
        Return blnReturn

    End Function
    ''' <summary>
    ''' Saves the header first and, only when the procedure returns a positive Idx, saves all detail
    ''' rows under the keys it returned. Returns True only when both steps run without an exception.
    ''' </summary>
    Private Function fnSave() As Boolean
        Dim blnReturn As Boolean = False
        Dim drReturn As DataRow = Nothing
        Try
            Cursor = Cursors.WaitCursor

            ' The totals come from the summary boxes filled by fnUpdateInfo. @TotTax is always
            ' sent as 0.
            drReturn = fnGetExecProcDataRow(Me.Text, "USP_Do_OrderExcel_INSERT", New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlParameter("@DateIdx", intDateIdx), New SqlParameter("@OrderExcelIdx", intOrderExcelIdx), New SqlParameter("@DoDate", dtpDoDate.Value), fnSetTextFromDataRow(Nothing, txtOrderExcelTitle), fnSetTextFromDataRow(Nothing, txtEtcMemo), fnSetTextFromDataRow(Nothing, txtServingCount), New SqlParameter("@MemberIdx", VAR_MEMBER_Idx), New SqlParameter("@TotPrice", txtStaPriceOrder.fnMoneyValue), New SqlParameter("@TotTax", 0), New SqlParameter("@TotCount", txtStaCountSum.fnMoneyValue), New SqlParameter("@GroupDiv", strGroupDiv))

            ' The returned DateIdx and Idx replace the form's keys, so the detail rows and any
            ' later save use the stored record.
            If drReturn("Idx") > 0 Then
                intDateIdx = drReturn("DateIdx")
                intOrderExcelIdx = drReturn("Idx")

                Dim aryParameter As New ArrayList
                aryParameter.Clear()

                For Each dgvItem As DataGridViewRow In dgvBidDetail.Rows
                    If dgvItem.IsNewRow = False Then
                        ' After the leading empty string, this call passes 23 values in the same
                        ' order as the 23 named parameters passed with the procedure below. A
                        ' field added to one list belongs at the same position in the other. The
                        ' GoodsPriceOrder cell sits where @GoodsPriceShow is named.
                        aryParameter.Add(New Quariza.MyCode("", VAR_COMPANY_KEY, intDateIdx, intOrderExcelIdx, dgvItem.Cells(Me.DetailIdx.Index).Value, dgvItem.Cells(Me.ReserveDate.Index).Value, fnFormatInteger(dgvItem.Cells(Me.GoodsPriceOrder.Index).Value), fnGetNumber(dgvItem.Cells(Me.GoodsCount.Index).Value, False), dgvItem.Cells(Me.GoodsIdx.Index).Value, dgvItem.Cells(Me.DetailMemo.Index).Value, dgvItem.Cells(Me.FoodGroup.Index).Value, dgvItem.Cells(Me.FoodName.Index).Value, dgvItem.Cells(Me.BidGoodsName.Index).Value, dgvItem.Cells(Me.BidGoodsStd.Index).Value, dgvItem.Cells(Me.Unit.Index).Value, dgvItem.Cells(Me.BidNation.Index).Value, dgvItem.Cells(Me.BidGoodsCompany.Index).Value, dgvItem.Cells(Me.GoodsCode.Index).Value, dgvItem.Cells(Me.BidGoodsMemo.Index).Value, dgvItem.Cells(Me.SchoolName.Index).Value, dgvItem.Cells(Me.MemberName.Index).Value, dgvItem.Cells(Me.BidUnitExchangeX.Index).Value, dgvItem.Cells(Me.BidUnitExchangeD.Index).Value, dgvItem.Cells(Me.BidUnitExchangeText.Index).Value))
                    End If
                Next
                ' All rows collected above go through one call. The named parameters carry fixed
                ' placeholder values alongside the per-row list.
                fnGetExecProcScalar(Me.Text, aryParameter, "USP_Do_OrderExcel_Detail_INSERT", New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlParameter("@DateIdx", 0), New SqlParameter("@OrderExcelIdx", 0), New SqlParameter("@DetailIdx", 0), New SqlParameter("@ReserveDate", Now), New SqlParameter("@GoodsPriceShow", 0.01), New SqlParameter("@GoodsCount", 0.01), New SqlParameter("@GoodsIdx", 0), New SqlParameter("@DetailMemo", ""), New SqlParameter("@FoodGroup", ""), New SqlParameter("@FoodName", ""), New SqlParameter("@GoodsName", ""), New SqlParameter("@GoodsStd", ""), New SqlParameter("@UnitText", ""), New SqlParameter("@Nation", ""), New SqlParameter("@GoodsCompany", ""), New SqlParameter("@GoodsCode", ""), New SqlParameter("@GoodsMemo", ""), New SqlParameter("@SchoolName", ""), New SqlParameter("@MemberName", ""), New SqlParameter("@UnitExchangeX", 0.001), New SqlParameter("@UnitExchangeD", 0.001), New SqlParameter("@UnitExchangeText", ""))

                blnReturn = True
            Else
                ' A non-positive Idx means the header was refused, and the procedure's
                ' ErrorMessage column is shown instead of saving details.
                fnMessageBox(gsMessageType.Exclamation, drReturn("ErrorMessage"))
            End If
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
            ' After an exception the header may already be stored, and its new keys may already be
            ' in the form's fields.
            fnMessageBox(gsMessageType.Exclamation, "저장중 오류가 발생하였습니다. 다시 저장하세요.")
            blnReturn = False
        Finally
            Cursor = Cursors.Default
        End Try
        Return blnReturn

    End Function


    ''' <summary>
    ''' Appends an "@" plus column-name parameter taken from the row's trimmed cell text, or from
    ''' fnGetNumber when strType is "N". Nothing is added when the column is absent from dgvExcel or
    ''' the cell is Nothing.
    ''' </summary>
    Private Function fnSaveGoodsPara(ByVal aryParameter As ArrayList, ByVal dgvItem As DataGridViewRow, ByVal strColmnName As String, Optional ByVal strType As String = "") As Boolean
        Try
            If dgvExcel.Columns.Contains(strColmnName) Then
                If Not dgvItem.Cells(strColmnName).Value Is Nothing Then
                    If strType = "N" Then
                        aryParameter.Add(New SqlParameter("@" & strColmnName, fnGetNumber(dgvItem.Cells(strColmnName).Value.ToString.Trim, True)))
                    Else
                        aryParameter.Add(New SqlParameter("@" & strColmnName, dgvItem.Cells(strColmnName).Value.ToString.Trim))
                    End If
                End If
            End If
        Catch ex As Exception
            fnErrorReport(Me.Text, ex, strColmnName)
        Finally
        End Try

        ' The result is True even when an exception was reported, so a caller cannot tell from it
        ' whether the parameter was added.
        Return True
    End Function
    ''' <summary>
    ''' Maps a cell's text to an index through aryIdx and appends it as a parameter named by
    ''' strColumnIdx, a name that here hides the class's own strColumnIdx.
    ''' </summary>
    Private Function fnSaveGoodsParaCode(ByVal aryParameter As ArrayList, ByVal dgvItem As DataGridViewRow, ByVal strColmnName As String, ByVal strColumnIdx As String, Optional ByVal objDefault As Object = Nothing) As Boolean
        Try
            If dgvExcel.Columns.Contains(strColmnName) Then
                If Not dgvItem.Cells(strColmnName).Value Is Nothing Then
                    ' Keys are the column name, a colon and the cell value, so column Unit with
                    ' value kg is looked up as "Unit:kg".
                    If aryIdx.ContainsKey(strColmnName & ":" & dgvItem.Cells(strColmnName).Value) Then
                        aryParameter.Add(New SqlParameter("@" & strColumnIdx, aryIdx(strColmnName & ":" & dgvItem.Cells(strColmnName).Value)))
                    Else
                        If Not objDefault Is Nothing Then
                            aryParameter.Add(New SqlParameter("@" & strColumnIdx, objDefault))
                        End If
                    End If
                Else
                    ' An empty cell or an unknown value falls back to objDefault when one is
                    ' given. Without a default, or when the column is absent, no parameter is
                    ' added.
                    If Not objDefault Is Nothing Then
                        aryParameter.Add(New SqlParameter("@" & strColumnIdx, objDefault))
                    End If
                End If
            End If
        Catch ex As Exception
            fnErrorReport(Me.Text, ex, strColmnName)
        Finally
        End Try

        Return True
    End Function

End Class
