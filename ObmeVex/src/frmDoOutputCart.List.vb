' Builds the output cart grid for the current company and member by calling a stored procedure
' filtered by the form's checkboxes, date picker and keyword. fnUpdateListDetail walks the
' returned rows in a fixed sort order, skips rows that repeat the previous row's detail key, and
' adds one grid row per row or per merged group when chkSumGoods is checked. It also accumulates
' the footer label totals and hands the grid to fnGridViewSum for summary rows. The DataTable
' dtCart is kept on the form with a DeleteTF flag marking rows folded into an earlier one, and
' their amounts are added into that first row. fnDataUpdateTF is raised for the whole refill and
' always lowered in Finally.
Imports System.Data.SqlClient

Imports Quariza.DF
Imports Quariza.VF
Imports Quariza.SubForm
Partial Public Class frmDoOutputCart
    Inherits frm1MdiChildParentNew

#Region "Variables Init"
#End Region

#Region "Form Global Functions"
    ''' <summary>
    ''' Overrides the parent's refresh hook; the All case has an empty body, so no update flag
    ''' currently changes this form.
    ''' </summary>
    Public Overrides Sub fnFormUpdate(ByVal intUpdateItem As frmMainMDI.UpdateFlage)
        Select Case intUpdateItem
            Case frmMainMDI.UpdateFlage.All
        End Select
    End Sub
#End Region

#Region "Form Etc Functions"
    Private Sub fnUpdateListDetail()
        ' Refreshing before loading finishes would read controls that are not ready yet, so the
        ' call is ignored until blnFormLoadComplete is set.
        If blnFormLoadComplete = False Then Exit Sub

        Dim intRowCount As Integer = 0
        Dim dblGoodsCount As Double = 0
        Dim intGoodsPriceTot As Integer = 0
        Dim intGoodsTax As Integer = 0

        Dim strUpdateKey As String = ""
        Dim strUpdateKey2 As String = ""
        Dim strGoodsNamePre As String = ""
        Dim strGoodsRowMain As String = ""
        Dim drRowSUM As DataRow = Nothing
        Dim intRowIndex As Integer = 0
        Try

            Me.Cursor = Cursors.WaitCursor

            ' Clear List
            dtCart = fnGetExecProcSELECT(Me.Text, "USP_Do_Obtain_Detail_SELECT_FOR_OutputChart_Order",
                                          New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                          New SqlParameter("@MemberIdxOut", VAR_MEMBER_Idx),
                                          fnSetTextFromDataRow(Nothing, chkShowZeroCount),
                                          fnSetTextFromDataRow(Nothing, chkShowZeroPrice),
                                          fnSetTextFromDataRow(Nothing, dtpDate, True),
                                          fnSetTextFromDataRow(Nothing, dtpDate, False),
                                          fnSetTextFromDataRow(Nothing, txtKeyword))

            ' The grid's update flag stays raised while rows are cleared and rebuilt, and the
            ' Finally block lowers it again on success or error.
            dgvGoods.fnDataUpdateTF = True
            dgvGoods.Rows.Clear()

            ' DeleteTF is False for each row that starts a grid row and True for each row merged
            ' into the row above.
            dtCart.Columns.Add("DeleteTF", GetType(System.Boolean))

            intRowIndex = 0
            ' Reserved Date
            If Not dtCart Is Nothing AndAlso dtCart.Rows.Count > 0 Then
                ' The sort puts rows for the same date and goods next to each other, so the merge
                ' below only ever joins consecutive rows; two matching rows separated by a
                ' different one stay on separate grid lines.
                For Each drRow As DataRow In dtCart.Select("", "ReserveDate, GoodsName, GoodsStd, GoodsIdx, DateIdx, ObtainIdx, DetailIdxPre, DetailIdx DESC")
                    ' A row whose DateIdx/ObtainIdx/DetailIdx equals the previous row's, e.g.
                    ' 5/12/3 twice in a row, is skipped entirely: it adds no grid row and is not
                    ' counted in the totals.
                    strUpdateKey = drRow("DateIdx").ToString & "/" & drRow("ObtainIdx").ToString & "/" & drRow("DetailIdx").ToString

                    ' Users without the MemberIn permission see a blank company nickname.
                    If Not VAR_USER_AUTH_MemberIn Then
                        drRow("CompanyNickName") = ""
                    End If

                    If strGoodsNamePre <> strUpdateKey Then
                        strGoodsNamePre = strUpdateKey

                        ' The merge key starts with reserve date and goods index and adds only
                        ' columns that are visible, so hiding a column lets rows that differ only
                        ' in that column merge.
                        strUpdateKey2 = fnFormatDate(drRow("ReserveDate")) & "/" & drRow("GoodsIdx").ToString

                        If SchoolNickName.Visible Then strUpdateKey2 &= "/" & drRow("SchoolNickName")
                        If TargetName.Visible Then strUpdateKey2 &= "/" & drRow("TargetName")
                        If GoodsPriceShow.Visible Or GoodsPriceShowNon.Visible Then strUpdateKey2 &= "/" & drRow("GoodsPriceShow").ToString
                        If DetailMemo.Visible Then strUpdateKey2 &= "/" & drRow("DetailMemo")

                        If ModifyMemo.Visible Then
                            ' The key mirrors the ModifyMemo cell text, so an open modification
                            ' request for a changed date or quantity keeps the row apart from
                            ' unmodified ones.
                            If drRow("ModifyOrderTF") = 0 Then
                                strUpdateKey2 &= "/" & fnGetObtainModifyMemo2(drRow)
                            Else
                                If fnFormatDate(drRow("ReserveDate")) <> fnFormatDate(drRow("ModifyReserveDate")) Then strUpdateKey2 &= "/" & "요청중(->" & fnFormatDate(drRow("ModifyReserveDate")) & ")"
                                If drRow("GoodsCount") <> drRow("ModifyGoodsCount") Then strUpdateKey2 &= "/" & "요청중(수량->" & fnFormatComma(drRow("ModifyGoodsCount"), 2, False, False) & ")"
                            End If

                            If drRow("ClaimIdx") > 0 Then strUpdateKey2 &= "클레임"
                        End If

                        drRow("DeleteTF") = False
                        ' A new grid row is started when summing is off or the key differs from
                        ' the last started row; drRowSUM keeps that row's DataRow so later merged
                        ' rows can add into it.
                        If Not chkSumGoods.Checked OrElse strGoodsRowMain <> strUpdateKey2 Then
                            strGoodsRowMain = strUpdateKey2
                            intRowIndex = dgvGoods.Rows.Add(1)
                            drRowSUM = drRow
                            With dgvGoods.Rows(intRowIndex)
                                ' OrderCount starts at 1 and is incremented each time another
                                ' source row merges into this grid row.
                                .Cells(OrderCount.Index).Value = 1
                                For Each DgvColumn As DataGridViewColumn In dgvGoods.Columns
                                    Select Case DgvColumn.Index
                                        Case ModifyMemo.Index
                                            ' ModifyOrderTF 0 shows the stored memo; otherwise the
                                            ' cell reads as a pending request in orange red, with
                                            ' the new date and quantity added when they differ.
                                            If drRow("ModifyOrderTF") = 0 Then
                                                .Cells(DgvColumn.Name).Value = fnGetObtainModifyMemo2(drRow)
                                            Else
                                                .Cells(DgvColumn.Name).Value = "요청중"
                                                .Cells(DgvColumn.Name).Style.ForeColor = System.Drawing.Color.OrangeRed
                                                If fnFormatDate(drRow("ReserveDate")) <> fnFormatDate(drRow("ModifyReserveDate")) Then .Cells(DgvColumn.Name).Value &= "(->" & fnFormatDate(drRow("ModifyReserveDate")) & ")"
                                                If drRow("GoodsCount") <> drRow("ModifyGoodsCount") Then .Cells(DgvColumn.Name).Value &= "(수량->" & fnFormatComma(drRow("ModifyGoodsCount"), 2, False, False) & ")"
                                            End If
                                            ' A claim is appended after a comma when the cell
                                            ' already has text, or written alone when it is empty.
                                            If drRow("ClaimIdx") > 0 Then
                                                If .Cells(DgvColumn.Name).Value.ToString.Length > 0 Then
                                                    .Cells(DgvColumn.Name).Value &= ",클레임"
                                                Else
                                                    .Cells(DgvColumn.Name).Value = "클레임"
                                                End If
                                                .Cells(DgvColumn.Name).Style.ForeColor = System.Drawing.Color.OrangeRed
                                            End If
                                        Case ReserveDate.Index
                                            .Cells(DgvColumn.Name).Value = fnFormatDate(drRow(DgvColumn.DataPropertyName))
                                        Case RegDate.Index
                                            .Cells(DgvColumn.Name).Value = fnFormatDate(drRow(DgvColumn.DataPropertyName), DateFormat.YYYYMMDDHHNNSSshort)
                                        Case GoodsPriceGap.Index
                                            ' Gap is the unit price difference times quantity,
                                            ' e.g. PriceShow 1,200, GoodsPriceShow 1,000 and
                                            ' GoodsCount 3 give 600.
                                            .Cells(DgvColumn.Index).Value = fnFormatComma((drRow("PriceShow") - drRow("GoodsPriceShow")) * drRow("GoodsCount"), 2, False, False)
                                        Case GoodsPriceShowNon.Index
                                            ' GoodsPriceShow divided by 1.1 with no decimals, e.g.
                                            ' 11,000 shows as 10,000.
                                            .Cells(DgvColumn.Index).Value = fnFormatComma((drRow("GoodsPriceShow") / 1.1), 0, False, False)
                                        Case Else
                                            ' Any other grid column is filled from the data column
                                            ' named by its DataPropertyName; right-aligned columns
                                            ' holding numeric values are comma-formatted, and the
                                            ' rest are shown as plain text.
                                            If dtCart.Columns.Contains(DgvColumn.DataPropertyName) Then
                                                If dgvGoods.Columns(DgvColumn.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight AndAlso IsNumeric(drRow(DgvColumn.DataPropertyName)) Then
                                                    .Cells(DgvColumn.Index).Value = fnFormatComma(drRow(DgvColumn.DataPropertyName), 2, False, False)
                                                Else
                                                    .Cells(DgvColumn.Index).Value = drRow(DgvColumn.DataPropertyName).ToString
                                                End If
                                            End If
                                    End Select
                                Next
                                ' With the Etc permission, price and gap turn blue when PriceShow
                                ' is above GoodsPriceShow and orange red when below; equal prices
                                ' keep the default colour.
                                If VAR_USER_AUTH_Etc Then
                                    If drRow("PriceShow") > drRow("GoodsPriceShow") Then
                                        .Cells(GoodsPriceShow.Name).Style.ForeColor = Color.DodgerBlue
                                        .Cells(GoodsPriceGap.Name).Style.ForeColor = Color.DodgerBlue
                                    End If
                                    If drRow("PriceShow") < drRow("GoodsPriceShow") Then
                                        .Cells(GoodsPriceShow.Name).Style.ForeColor = Color.OrangeRed
                                        .Cells(GoodsPriceGap.Name).Style.ForeColor = Color.OrangeRed
                                    End If
                                End If

                            End With
                        Else
                            With dgvGoods.Rows(intRowIndex)
                                .Cells(OrderCount.Index).Value += 1
                                ' Merging parses the displayed text back with fnFormatInteger,
                                ' adds this row's value and reformats, so the cell always holds
                                ' formatted text rather than a number.
                                .Cells(GoodsCount.Index).Value = fnFormatComma(fnFormatInteger(.Cells(GoodsCount.Index).Value) + drRow("GoodsCount"), 2, False, False)
                                .Cells(GoodsTax.Index).Value = fnFormatComma(fnFormatInteger(.Cells(GoodsTax.Index).Value) + drRow("GoodsTax"), 2, False, False)
                                .Cells(GoodsPrice.Index).Value = fnFormatComma(fnFormatInteger(.Cells(GoodsPrice.Index).Value) + drRow("GoodsPrice"), 2, False, False)
                                .Cells(GoodsPriceTot.Index).Value = fnFormatComma(fnFormatInteger(.Cells(GoodsPriceTot.Index).Value) + drRow("GoodsPriceTot"), 2, False, False)
                                .Cells(GoodsPriceGap.Index).Value = fnFormatComma(fnFormatInteger(.Cells(GoodsPriceGap.Index).Value) + (drRow("PriceShow") - drRow("GoodsPriceShow")) * drRow("GoodsCount"), 2, False, False)
                            End With
                            ' The same amounts are added into the group's first DataRow so dtCart
                            ' reflects the merged totals, and this row is flagged as folded in.
                            drRowSUM("GoodsCount") += drRow("GoodsCount")
                            drRowSUM("GoodsTax") += drRow("GoodsTax")
                            drRowSUM("GoodsPrice") += drRow("GoodsPrice")
                            drRowSUM("GoodsPriceTot") += drRow("GoodsPriceTot")
                            drRow("DeleteTF") = True
                        End If
                        ' Totals count every non-duplicate source row, merged or not, so the count
                        ' label can exceed the number of grid rows.
                        dblGoodsCount += drRow("GoodsCount")
                        intGoodsPriceTot += drRow("GoodsPriceTot")
                        intGoodsTax += drRow("GoodsTax")
                        intRowCount += 1
                    End If
                Next
            End If

            lblText1.Text = "검색 " & fnFormatComma(intRowCount, 2, False, False) & "건"
            lblText2.Text = "수량 " & fnFormatComma(dblGoodsCount, 2, False, False)
            lblText3.Text = "합계 " & fnFormatComma(intGoodsPriceTot, 2, False, False)
            ' Supply amount is the total minus tax, e.g. a total of 110,000 with 10,000 tax shows
            ' 100,000.
            lblText4.Text = "공급금액: " & fnFormatComma(intGoodsPriceTot - intGoodsTax, 2, False, False) & "/부가세:" & fnFormatComma(intGoodsTax, 2, False, False) & ""

            ' Sum
            Dim intSumColumnIdx As Integer() = {GoodsPriceTot.Index, GoodsPrice.Index, GoodsTax.Index, GoodsPriceGap.Index, GoodsCount.Index}
            ' fnGridViewSum gets the grid with the ReserveDate and GoodsName column indexes, the
            ' total, tax, price, gap and quantity columns to sum, and the two labels for its
            ' summary rows.
            fnGridViewSum(dgvGoods, ReserveDate.Index, GoodsName.Index, intSumColumnIdx, "합계", "누계", GoodsName.Index)

        Catch ex As Exception
            ' Any failure while loading or filling is reported with the form title, and the grid
            ' keeps whatever rows were added before the error.
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            dgvGoods.fnDataUpdateTF = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

End Class
