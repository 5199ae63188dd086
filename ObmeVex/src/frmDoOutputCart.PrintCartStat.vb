' Prints a cart statistics report from the rows of dtCart. Two stored procedures supply the print
' settings: one returns a configuration row and the other the list of columns. From these it
' builds an in-memory VistaList whose columns come from the column settings, then walks dtCart in
' a sort order chosen by the configuration. Rows the print check accepts become list items, and
' when the configuration asks for it, consecutive rows sharing a member/date/goods key are merged
' into one item by summing its count and price cells. The finished list, the configuration row and
' the dtpDate range go to clsPrintCartStatsCustom for printing.
Imports Quariza
Imports Quariza.DF

Partial Public Class frmDoOutputCart
    Inherits frm1MdiChildParentNew

    Private Sub fnPrintCartStat(intPrintCartIdx As Integer, blnAllTF As Boolean)

        ' The grid only gates the print: an empty dgvGoods stops here with an info message, but
        ' the printed rows come from dtCart.
        If dgvGoods.Rows.Count = 0 Then
            fnMessageBox(MessageType.Info, "인쇄할 항목을 체크하세요.")
            Exit Sub
        End If

        Dim listView As New Quariza.VistaList()
        Dim objCol As System.Windows.Forms.ColumnHeader

        Dim al As New ArrayList


        ' strModify and obj are declared outside the row loop, so they keep their last value from
        ' one row to the next.
        Dim dt As DataTable, dr As DataRow, dt2 As DataTable, intCount As Integer = 0, intCount2 As Integer = 1, strModify As String = "", strTitle As String = "", blnVisibleVat As Boolean = False

        Dim blnWayTitle As Boolean = False, blnIDShow As Boolean = False
        Dim strCodePre As String = "", strCode As String = ""
        ' These hold SubItems positions of the count and price columns in an item. They stay -1
        ' until a column of that kind is met and are never reset, which is sound because every
        ' item is built from the same column layout.
        Dim intSumIdx As Integer = -1, intSumIdxOrg As Integer = -1, intPriceIdx As Integer = -1, intVatIdx As Integer = -1, intPriceSumIdx As Integer = -1
        Dim intPriceTotIdx As Integer = -1, intBuySumIdx As Integer = -1

        Try
            Me.Cursor = Cursors.WaitCursor

            ' The configuration row (dr) decides the grouping, the merge mode and OrderDiv. If no
            ' row comes back, dt.Rows(0) throws and the Catch below reports the error.
            dt = fnGetExecProcSELECT(Me.Text, "USP_Cfg_PrintCartInfo_SELECT", New System.Data.SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New System.Data.SqlClient.SqlParameter("@PrintCartIdx", intPrintCartIdx))

            dr = dt.Rows(0)

            dt2 = fnGetExecProcSELECT(Me.Text, "USP_Cfg_PrintCart_SELECT", New System.Data.SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New System.Data.SqlClient.SqlParameter("@PrintCartIdx", intPrintCartIdx))

            ' Only columns with UseTF=1 are printed, in the order dt2 returns them. The same
            ' filter is reused below, so column positions here match the subitem positions built
            ' per row.
            For Each row As DataRow In dt2.Select("UseTF=1", "")
                objCol = New System.Windows.Forms.ColumnHeader
                objCol.Text = row("PrintTitleReal")
                ' The Tag carries the field name and bold flag for each column.
                objCol.Tag = New MyCode(row("FieldName").ToString, row("BoldTF"))
                objCol.Width = CInt(row("Width"))
                ' An Align of 3 means right, 2 means centre, and any other value, null included,
                ' falls to left.
                Select Case row("Align")
                    Case 3
                        objCol.TextAlign = HorizontalAlignment.Right
                    Case 2
                        objCol.TextAlign = HorizontalAlignment.Center
                    Case Else
                        objCol.TextAlign = HorizontalAlignment.Left
                End Select
                listView.Columns.Add(objCol)

            Next
            ' BeginUpdate is matched by EndUpdate in the Finally block, so it runs even on the
            ' early Exit Sub or on an exception.
            listView.BeginUpdate()
            listView.Items.Clear()

            blnWayTitle = dr("WayWidthTF")
            ' blnIDShow switches on merging of rows with equal keys (see strCode below).
            blnIDShow = If(dr("CountWayDiv") = "B", True, False)

            Dim strSort As String = ""
            Dim obj As Object

            ' The first sort keys group rows either by school (SchoolTitle, SchoolMemberIdx,
            ' address, detail, DayTF) or by company (CompanyNickName, MemberIdx). ReserveDate
            ' follows so that dates are in order inside a group.
            If blnWayTitle = False Then
                strSort = "SchoolTitle, SchoolMemberIdx, OutAddress, DetailTitle, DayTF, ReserveDate"
            Else
                strSort = "CompanyNickName, MemberIdx, ReserveDate"
            End If

            ' When merging, goods keys come straight after the date, so that rows with the same
            ' goods on the same date sit next to each other. For example, with no WayWidthTF and
            ' OrderDiv "B" the result is "SchoolTitle, SchoolMemberIdx, OutAddress, DetailTitle,
            ' DayTF, ReserveDate, GoodsName, GoodsStd, GoodsIdx, SchoolNickName, SchoolIdx".
            If blnIDShow = True Then
                strSort = strSort & ", GoodsName, GoodsStd, GoodsIdx"

                obj = dr("OrderDiv")
                If obj = "B" Then
                    strSort = strSort & ", SchoolNickName, SchoolIdx"

                ElseIf obj = "C" Then
                    If blnWayTitle = False Then
                        strSort = strSort & ", CompanyNickName, MemberIdx"

                    Else
                        strSort = strSort & ", SchoolTitle, SchoolMemberIdx, OutAddress, DetailTitle, DayTF"

                    End If
                End If
            Else

                ' Without merging, OrderDiv decides what sorts before the goods keys: "A" sorts by
                ' goods only, "B" by school nickname and then goods, and "C" by the opposite
                ' grouping and then goods. Any other value leaves the goods keys out of the sort.
                obj = dr("OrderDiv")
                If obj = "A" Then
                    strSort = strSort & ", GoodsName, GoodsStd, GoodsIdx"

                ElseIf obj = "B" Then
                    strSort = strSort & ", SchoolNickName, SchoolIdx, GoodsName, GoodsStd, GoodsIdx"

                ElseIf obj = "C" Then
                    If blnWayTitle = False Then
                        strSort = strSort & ", CompanyNickName, MemberIdx, GoodsName, GoodsStd, GoodsIdx"

                    Else
                        strSort = strSort & ", SchoolTitle, SchoolMemberIdx, OutAddress, DetailTitle, DayTF, GoodsName, GoodsStd, GoodsIdx"

                    End If
                End If
            End If

            For Each row As DataRow In dtCart.Select("1=1", strSort)

                ' fnPrintCartCheckTF decides per row, with blnAllTF passed through, whether the
                ' row is printed. Rows it rejects add nothing.
                If fnPrintCartCheckTF(row("OrgDateIdx"), row("OrgDoIdx"), row("OrgDetailIdx"), row, blnAllTF) Then
                    If VAR_USER_AUTH_MemberIn = False Then
                        ' Without the MemberIn right the company name is blanked in the dtCart row
                        ' itself, so the change stays in that table after printing.
                        row("CompanyNickName") = ""

                    End If
                    ' The merge key is member/date/goods, for example "12/2024-05-01/345". The
                    ' member part is SchoolMemberIdx or MemberIdx depending on the grouping, and
                    ' ReserveDate is joined in its default string form.
                    If blnWayTitle = False Then
                        strCode = row("SchoolMemberIdx").ToString & "/" & row("ReserveDate") & "/" & row("GoodsIdx")
                    Else
                        strCode = row("MemberIdx").ToString & "/" & row("ReserveDate") & "/" & row("GoodsIdx")
                    End If

                    ' A new item starts for every row when merging is off, or when the key differs
                    ' from the previous printed row's key. Only consecutive rows with equal keys
                    ' merge into one item.
                    If blnIDShow = False OrElse strCodePre <> strCode Then
                        strCodePre = strCode
                        intCount = 0

                        ' The Print* totals are kept in the row held by the item's Tag. They use
                        ' sale figures for school grouping and buy figures for company grouping,
                        ' and merged rows add to them below.
                        If blnWayTitle = False Then
                            row("PrintGoodsPriceTot") = row("GoodsPriceTot")
                            row("PrintGoodsTax") = row("GoodsTax")
                        Else
                            row("PrintGoodsPriceTot") = row("BuyGoodsPriceTot")
                            row("PrintGoodsTax") = row("BuyGoodsTax")
                        End If
                        row("PrintGoodsCount") = row("GoodsCount")

                        ' The first used column becomes the item text (SubItems(0)), blank when
                        ' its field is "NO".
                        If dt2.Select("UseTF=1", "")(0)("FieldName") = "NO" Then
                            strTitle = ""
                        Else
                            strTitle = row.Item(dt2.Select("UseTF=1", "")(0)("FieldName")).ToString
                        End If

                        With listView.Items.Add(strTitle, 0)
                            .Tag = New MyCode("", row)

                            For Each row2 As DataRow In dt2.Select("UseTF=1", "")


                                ' Skipping intCount 0 leaves the first column as the item text, so
                                ' the column at position k becomes SubItems(k). That is why
                                ' intCount can be stored directly as a SubItems index.
                                If intCount > 0 Then
                                    obj = row2("FieldName")

                                    If obj = "NO" Then
                                        .SubItems.Add("")

                                    ElseIf obj = "SchoolTitle" Then
                                        ' School name, address and detail are joined with spaces,
                                        ' and TrimEnd after each join drops the trailing space
                                        ' when a later part is empty.
                                        .SubItems.Add(CStr(CStr(row("SchoolTitle") & " " & row("OutAddress")).TrimEnd & " " & row("DetailTitle")).TrimEnd)

                                    ElseIf obj = "ReserveDate" Then
                                        .SubItems.Add(fnFormatDate(row.Item(row2("FieldName")), DateFormat.YYYY_01))

                                    ElseIf obj = "RegDate" Then
                                        .SubItems.Add(fnFormatDate(row.Item(row2("FieldName")), DateFormat.YYYY_MM_DD))

                                    ElseIf obj = "GoodsCount" Then
                                        intSumIdx = intCount

                                        ' A row that is not valid shows a fixed label in
                                        ' orange-red instead of a count. Its index is still
                                        ' recorded so that later merges target this cell.
                                        If row("ValidTF") = True Then
                                            .SubItems.Add(fnFormatComma(row("GoodsCount"), 2))

                                        Else
                                            .SubItems.Add("변경").ForeColor = Color.OrangeRed

                                        End If
                                    ElseIf obj = "GoodsPriceShow" OrElse obj = "GoodsPriceTot" OrElse obj = "GoodsTax" OrElse obj = "GoodsPrice" Then
                                        .SubItems.Add(fnFormatComma(row.Item(row2("FieldName")), 2))
                                        blnVisibleVat = True

                                        If row2("FieldName") = "GoodsPriceTot" Then
                                            intPriceSumIdx = intCount
                                        End If
                                        If row2("FieldName") = "GoodsTax" Then
                                            intVatIdx = intCount
                                        End If
                                        If row2("FieldName") = "GoodsPrice" Then
                                            intPriceIdx = intCount
                                        End If


                                    ElseIf obj = "PriceBuy" Then
                                        ' Buy amount is count × PriceBuy × (100 − DiscountRate) /
                                        ' 100, shown with 0 decimals. For example, 3 × 1000 × 90 /
                                        ' 100 = 2700.
                                        .SubItems.Add(fnFormatComma((row("GoodsCount") * row("PriceBuy") * (100 - row("DiscountRate"))) / 100, 0))

                                    ElseIf obj = "BidGoodsCount" Then
                                        intSumIdxOrg = intCount

                                        If row("ValidTF") = True Then
                                            .SubItems.Add(fnFormatComma(row("GoodsCountOrg"), 2))
                                        Else
                                            .SubItems.Add("변경")
                                        End If

                                    ElseIf obj = "BidModifyText" Then

                                        ' Valid rows describe their change relative to the
                                        ' previous state (the Pre fields and BidModifyDiv); rows
                                        ' that are not valid describe it relative to the next
                                        ' state (the Next fields and BidModifyDivNext).
                                        If row("ValidTF") = True Then
                                            Select Case row("BidModifyDiv").ToString
                                                Case "A"
                                                    strModify = ""

                                                Case "B"
                                                    strModify = "추가"

                                                Case "C"
                                                    ' The "dd" pattern prints the day of the month; the
                                                    ' other characters in the format are literal text.
                                                    strModify = "이동(" & CDate(row("ReserveDatePre")).ToString("dd일에서)")

                                                Case "D"
                                                    strModify = "삭제"

                                                Case "E"
                                                    strModify = "오류02"

                                                Case "F"
                                                    strModify = "오류03"

                                                Case "G"
                                                    strModify = "오류04"

                                                Case "H"
                                                    strModify = "증가(+" & fnFormatComma(row("GoodsCount") - row("GoodsCountPre"), 2) & ")"
                                                Case "I"
                                                    strModify = "감소(" & fnFormatComma(row("GoodsCount") - row("GoodsCountPre"), 2) & ")"

                                                Case "J"
                                                    strModify = "오류05"

                                                Case "K"
                                                    strModify = "오류06"

                                                Case "L"
                                                    strModify = "변경(←" & row("CompanyNickNamePre").ToString & " " & row("GoodsNamePre").ToString & ")"

                                                Case "M"
                                                    strModify = "부분이동 " & row("ModifyMemo").ToString

                                                Case "O"
                                                    strModify = "선입(" & CDate(row("DocDate")).ToString("dd일에서)")

                                            End Select


                                        Else
                                            ' A code that matches no Case leaves strModify holding
                                            ' the text of the last row that set it.
                                            Select Case row("BidModifyDivNext").ToString
                                                Case "A"
                                                    strModify = ""

                                                Case "B"
                                                    strModify = "추가"

                                                Case "C"
                                                    strModify = "이동(" & CDate(row("ReserveDateNext")).ToString("dd일로)")

                                                Case "D"
                                                    strModify = "삭제"

                                                Case "E"
                                                    strModify = "오류02"

                                                Case "F"
                                                    strModify = "오류03"

                                                Case "G"
                                                    strModify = "오류04"

                                                Case "H"
                                                    strModify = "증가(+" & fnFormatComma(row("GoodsCountNext") - row("GoodsCount"), 2) & ")"
                                                Case "I"
                                                    strModify = "감소(" & fnFormatComma(row("GoodsCountNext") - row("GoodsCount"), 2) & ")"

                                                Case "J"
                                                    strModify = "오류05"

                                                Case "K"
                                                    strModify = "오류06"

                                                Case "L"
                                                    strModify = "변경"

                                                Case "M"
                                                    strModify = "부분이동 " & row("ModifyMemo").ToString

                                                Case "O"
                                                    strModify = "선입(" & CDate(row("DocDate")).ToString("dd일에서)")

                                            End Select

                                        End If

                                        .SubItems.Add(strModify)


                                    Else
                                        ' Any other field is printed as its raw string, and an
                                        ' empty FieldName gives a blank cell.
                                        If row2("FieldName").ToString.Length > 0 Then
                                            .SubItems.Add(row.Item(row2("FieldName")).ToString)
                                        Else
                                            .SubItems.Add("")
                                        End If

                                    End If
                                End If
                                ' intCount also advances for the skipped first column, keeping
                                ' positions aligned with SubItems indexes.
                                intCount += 1
                            Next
                        End With

                    Else
                        ' A merged row updates the last item added. Each cell is read back with
                        ' fnFormatInteger, the row's value is added, and the cell is reformatted.
                        ' Counts are added only for valid rows, since a row that is not valid
                        ' shows a label instead of a number; price cells are always added.
                        With listView.Items(listView.Items.Count - 1)
                            If intSumIdxOrg >= 0 AndAlso row("ValidTF") = True Then
                                .SubItems(intSumIdxOrg).Text = fnFormatComma(fnFormatInteger(.SubItems(intSumIdxOrg).Text) + row("GoodsCountOrg"), 2)

                            End If
                            If intSumIdx >= 0 AndAlso row("ValidTF") = True Then
                                .SubItems(intSumIdx).Text = fnFormatComma(fnFormatInteger(.SubItems(intSumIdx).Text) + row("GoodsCount"), 2)

                            End If
                            If intPriceIdx >= 0 Then
                                .SubItems(intPriceIdx).Text = fnFormatComma(fnFormatInteger(.SubItems(intPriceIdx).Text) + row("GoodsPrice"), 2)

                            End If
                            If intPriceSumIdx >= 0 Then
                                .SubItems(intPriceSumIdx).Text = fnFormatComma(fnFormatInteger(.SubItems(intPriceSumIdx).Text) + row("GoodsPriceTot"), 2)

                            End If
                            If intVatIdx >= 0 Then
                                .SubItems(intVatIdx).Text = fnFormatComma(fnFormatInteger(.SubItems(intVatIdx).Text) + row("GoodsTax"), 2)

                            End If
                            ' The running Print* totals in the item's Tag follow the same sale/buy
                            ' choice as at item creation.
                            If blnWayTitle = False Then
                                With MyCode.fnCtype(.Tag)
                                    .fnCode("PrintGoodsPriceTot") = (.fnCode("PrintGoodsPriceTot") + row("GoodsPriceTot"))
                                    .fnCode("PrintGoodsTax") = (.fnCode("PrintGoodsTax") + row("GoodsTax"))
                                End With
                            Else
                                With MyCode.fnCtype(.Tag)
                                    .fnCode("PrintGoodsPriceTot") = (.fnCode("PrintGoodsPriceTot") + row("BuyGoodsPriceTot"))
                                    .fnCode("PrintGoodsTax") = (.fnCode("PrintGoodsTax") + row("BuyGoodsTax"))
                                End With
                            End If

                            With MyCode.fnCtype(.Tag)
                                .fnCode("PrintGoodsCount") = .fnCode("PrintGoodsCount") + row("GoodsCount")
                            End With

                        End With
                    End If

                    al.Add(New MyCode("", VAR_COMPANY_KEY, row("OrgDateIdx"), row("OrgDoIdx"), row("OrgDetailIdx"), True))

                End If
            Next
            intBuySumIdx = intSumIdx
            intPriceTotIdx = intPriceSumIdx

            Me.Cursor = Cursors.Default

            ' Rows can all be rejected by the print check even when the grid had rows, so the
            ' check is repeated on the built list. The Finally block still restores the cursor and
            ' calls EndUpdate after this Exit Sub.
            If listView.Items.Count = 0 Then

                fnMessageBox(MessageType.Info, "인쇄할 항목을 체크하세요.")
                Exit Sub
            End If


            ' The print job receives the configuration row, for report settings, and the start and
            ' end of the date picker range.
            Dim objOutput As New clsPrintCartStatsCustom(Me.Icon, listView, dr, dtpDate.fnGetStartDate, dtpDate.fnGetEndDate, "")

            objOutput.fnPrintDocument()

        Catch ex As Exception
            ' Any failure, from the procedures, missing columns or casts, is reported here rather
            ' than rethrown.
            FUNC_REPORT.fnErrorReport(Me.Text, ex)

        Finally
            Me.Cursor = Cursors.Default
            listView.EndUpdate()

        End Try

    End Sub

End Class
