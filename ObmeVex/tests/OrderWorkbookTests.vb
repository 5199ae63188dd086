Imports NPOI.XSSF.UserModel

''' <summary>
''' 엑셀등록 and 임시저장 불러오기 as a user runs them: a workbook made here is opened in frmEstimateRegByExcel, its
''' columns mapped, one line matched automatically and one by hand, the draft saved; frmOrderExcelList opens it again
''' in 발주등록 (classic), which makes the order (deleted again at the end).
''' </summary>
Public Class OrderWorkbookTests

    ''' <summary>The open-file window: the path typed into its file name box, then 열기.</summary>
    Private Shared Function ChooseFile(strFile As String) As Func(Of Form, Boolean)
        Return Function(frm)
                   ' The first combo box whose text can be typed into serves as the file name box,
                   ' and list-only combo boxes are passed over. AllControls also searches nested
                   ' containers. Without that box or an AcceptButton the function returns False
                   ' and does nothing; it returns True only after typing the path and clicking.
                   Dim cbo = AllControls(frm).OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   If cbo Is Nothing OrElse frm.AcceptButton Is Nothing Then Return False
                   cbo.Text = strFile
                   ' AcceptButton is typed as IButtonControl, so it is cast to Button to call
                   ' PerformClick.
                   DirectCast(frm.AcceptButton, Button).PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>A workbook as an office writes it: the header, then two lines.</summary>
    Private Shared Function MakeWorkbook(dtDay As Date, strHandName As String) As String
        ' Now.Ticks gives each run its own file in the temp folder, so runs do not collide.
        Dim strFile = IO.Path.Combine(IO.Path.GetTempPath(), "발주서_" & Now.Ticks & ".xlsx")
        Dim book As New XSSFWorkbook()
        Dim sheet = book.CreateSheet("발주")
        ' The header row comes first and two goods lines follow. Reading the headers left to right
        ' with 1-based positions, 납품일자 is 1, 상품명 is 2 and 수량 is 5. The mapping assertions below
        ' expect exactly these positions.
        Dim rows = {New Object() {"납품일자", "상품명", "규격", "단위", "수량", "예상단가"},
                    New Object() {dtDay.ToString("yyyy-MM-dd"), "햇양파", "1kg", "kg", 4.0, 2500.0},
                    New Object() {dtDay.ToString("yyyy-MM-dd"), strHandName, "1kg", "kg", 2.0, 32000.0}}
        For intRow = 0 To rows.Length - 1
            Dim row = sheet.CreateRow(intRow)
            For intCol = 0 To rows(intRow).Length - 1
                ' Quantities and prices are Double literals, so they are written as numeric cells.
                ' Everything else, including the yyyy-MM-dd dates, is written as text.
                If TypeOf rows(intRow)(intCol) Is Double Then
                    row.CreateCell(intCol).SetCellValue(CDbl(rows(intRow)(intCol)))
                Else
                    row.CreateCell(intCol).SetCellValue(CStr(rows(intRow)(intCol)))
                End If
            Next
        Next
        ' FileMode.Create overwrites any existing file. The stream closes at End Using, so the
        ' file is complete before the form reads it.
        Using stream As New IO.FileStream(strFile, IO.FileMode.Create)
            book.Write(stream)
        End Using
        Return strFile
    End Function

    ''' <summary>
    ''' Looks up the logged-in company's and member's drafts whose keyword matches the title, saved
    ''' between yesterday and tomorrow. It relies on LogIn having set VAR_COMPANY_KEY and
    ''' VAR_MEMBER_Idx.
    ''' </summary>
    Private Shared Function Drafts(strTitle As String) As DataRow()
        Return DF.fnGetExecProcSELECT(False, VARS_DBCONNECT.ConnectionStringFood, "OrderWorkbookTests", "USP_Do_OrderExcel_SELECT_For_List", New SqlClient.SqlParameter() {
            New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
            New SqlClient.SqlParameter("@Keyword", strTitle), New SqlClient.SqlParameter("@StartDate", Today.AddDays(-1)),
            New SqlClient.SqlParameter("@EndDate", Today.AddDays(1))}).Select()
    End Function

    ''' <summary>
    ''' Passes a date window from yesterday to 60 days ahead with an empty status, and filters on
    ''' the unique title.
    ''' </summary>
    Private Shared Function Orders(strTitle As String) As DataRow()
        Return DF.fnGetExecProcSELECT(False, VARS_DBCONNECT.ConnectionStringFood, "OrderWorkbookTests", "USP_Do_Estimate_SELECT_For_Order", New SqlClient.SqlParameter() {
            New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
            New SqlClient.SqlParameter("@StartDate", Today.AddDays(-1)), New SqlClient.SqlParameter("@EndDate", Today.AddDays(60)),
            New SqlClient.SqlParameter("@EstimateStatus", ""), New SqlClient.SqlParameter("@Keyword", strTitle)}).Select()
    End Function

    <Fact>
    Public Sub ReopenedDraftShowsTheSheetsOrderAmount()
        ' LogIn sets the company key and member index that every procedure call below passes.
        Assert.True(LogIn())
        ' A draft as 저장 writes it: one line of 4 at the sheet's price of 3,000, matched to 햇양파 (2,500) in halves (X 1, D 2).
        Dim P = Function(strName As String, value As Object) New SqlClient.SqlParameter(strName, value)
        ' The returned row carries the new draft's DateIdx and Idx, which the detail insert and
        ' the form both need. TotPrice 12,000 is 4 × 3,000.
        Dim drDraft = DF.fnGetExecProcSELECT(False, VARS_DBCONNECT.ConnectionStringFood, "OrderWorkbookTests", "USP_Do_OrderExcel_INSERT", {
            P("@CompanyKey", VAR_COMPANY_KEY), P("@DateIdx", 0), P("@OrderExcelIdx", 0), P("@DoDate", Now), P("@OrderExcelTitle", "draft " & Now.Ticks),
            P("@EtcMemo", ""), P("@ServingCount", 0), P("@MemberIdx", VAR_MEMBER_Idx), P("@TotPrice", 12000), P("@TotTax", 0), P("@TotCount", 4),
            P("@GroupDiv", "A")}).Rows(0)
        ' GoodsPriceShow holds the sheet's 3,000, and goods 701 is the matched item. UnitExchangeX
        ' 1 and D 2 record the halves.
        DF.fnGetExecProcSELECT(False, VARS_DBCONNECT.ConnectionStringFood, "OrderWorkbookTests", "USP_Do_OrderExcel_Detail_INSERT", {
            P("@CompanyKey", VAR_COMPANY_KEY), P("@DateIdx", drDraft("DateIdx")), P("@OrderExcelIdx", drDraft("Idx")), P("@DetailIdx", 0),
            P("@ReserveDate", Today.AddDays(7)), P("@GoodsPriceShow", 3000), P("@GoodsCount", 4), P("@GoodsIdx", 701), P("@DetailMemo", ""),
            P("@FoodGroup", ""), P("@FoodName", ""), P("@GoodsName", "양파"), P("@GoodsStd", "1kg"), P("@UnitText", "kg"), P("@Nation", ""),
            P("@GoodsCompany", ""), P("@GoodsCode", ""), P("@GoodsMemo", ""), P("@SchoolName", ""), P("@MemberName", ""), P("@UnitExchangeX", 1),
            P("@UnitExchangeD", 2), P("@UnitExchangeText", "/2")})

        ' Reopened, 주문금액 is the sheet's 4 × 3,000, as 적용 showed it.
        Dim frm As New frmEstimateRegByExcel(CInt(drDraft("DateIdx")), CInt(drDraft("Idx")))
        frm.Show()
        ' Expects 4 × 3,000 = 12,000. The goods' own price would give 4 × 2,500 = 10,000 instead.
        Assert.Equal(12000D, CDec(Find(Of Quariza.VistaBox)(frm, "txtStaPriceOrder").fnMoneyValue))
        frm.Close()
    End Sub

    <Fact>
    Public Sub WorkbookIsMatchedSavedAsDraftAndOrdered()
        Assert.True(LogIn())
        ' Steps forward one day at a time while the date falls on 12-25 or 01-01. For example, a
        ' start of 12-25 moves to 12-26.
        Dim dtDay = Today.AddDays(7)
        Do While dtDay.ToString("MM-dd") = "12-25" OrElse dtDay.ToString("MM-dd") = "01-01"
            dtDay = dtDay.AddDays(1)
        Loop
        ' Both the draft and the order are found again by this ticks-based title.
        Dim strTitle = "workbook " & Now.Ticks
        ' A name no draft has matched yet (a matched one is found again by 자동 매칭 next time).
        Dim strHandName = "한우불고기 " & Now.Ticks

        ' 엑셀등록: the open-file window comes up at once; the sheet's columns are mapped by their headers.
        Dim strFile = MakeWorkbook(dtDay, strHandName)
        ' The answer is set up before Show because the open-file window appears while the form
        ' loads.
        Dim lstSeen = OrderTests.Reply(DialogResult.OK, ChooseFile(strFile))
        Dim frm As New frmEstimateRegByExcel("A")
        frm.Show()
        Dim dgvColumn = Find(Of DataGridView)(frm, "dgvColumn")
        ' The mapping cells hold 1-based column positions: 상품명 is the second column, 수량 the fifth
        ' and 납품일자 the first. The seen window texts are the failure message.
        Assert.True("2" = CStr(dgvColumn.Rows(0).Cells("GoodsName").Value), String.Join(" | ", lstSeen))
        Assert.Equal("5", CStr(dgvColumn.Rows(0).Cells("GoodsCount").Value))
        ' Leaving the mapping row (the click on 적용) commits what its cell editor shows.
        dgvColumn.EndEdit()
        Assert.Equal("1", CStr(dgvColumn.Rows(0).Cells("ReserveDate").Value))

        ' 적용 makes the lines; 자동 매칭 finds 햇양파 by its name, 한우불고기 is matched by hand in the goods search.
        Find(Of Button)(frm, "btnSave").PerformClick()
        Dim dgv = Find(Of DataGridView)(frm, "dgvBidDetail")
        ' Only the two data rows become lines. The header row does not, and the grid's new-row
        ' placeholder is not counted.
        Assert.Equal(2, dgv.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        ' An OK is set up before 자동 매칭 is clicked, so a modal window it opens does not block the
        ' run.
        lstSeen = OrderTests.Reply(DialogResult.OK)
        Find(Of Button)(frm, "btnAutoMatching").PerformClick()
        ' 햇양파 is found by name as goods 701, while the ticks-suffixed name finds nothing and stays
        ' at 0.
        Assert.Equal(701, CInt(dgv.Rows(0).Cells("GoodsIdx").Value))
        Assert.Equal(0, CInt(dgv.Rows(1).Cells("GoodsIdx").Value))

        ' The current cell decides which line 수동 매칭 (btnMatching) works on, here the second line.
        dgv.CurrentCell = dgv.Rows(1).Cells("GoodsName")
        ' Until a row named 한우 불고기 is listed, this searches for 불고기 and returns False. It returns
        ' True only after picking that row and clicking OK.
        lstSeen = OrderTests.Reply(DialogResult.OK, Function(f)
                                                        Dim dgvGoods = Find(Of DataGridView)(f, "dgvGoods")
                                                        Dim row = dgvGoods.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CStr(r.Cells("GoodsName").Value) = "한우 불고기")
                                                        If row Is Nothing Then
                                                            Find(Of TextBox)(f, "txtKeyword").Text = "불고기"
                                                            Find(Of Button)(f, "btnSearch").PerformClick()
                                                            Return False
                                                        End If
                                                        dgvGoods.CurrentCell = row.Cells("GoodsName")
                                                        ' The private handler is called by reflection with
                                                        ' the goods grid as sender. If the method is not
                                                        ' found, GetMethod returns Nothing and the call
                                                        ' throws.
                                                        f.GetType.GetMethod("dgvGoods_CurrentCellChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {dgvGoods, EventArgs.Empty})
                                                        Find(Of Button)(f, "btnOK").PerformClick()
                                                        Return True
                                                    End Function, blnPickerTF:=True)
        Find(Of Button)(frm, "btnMatching").PerformClick()
        ' The hand pick gives goods 702, whose own price of 32,000 appears in the order lines
        ' below.
        Assert.True(702 = CInt(dgv.Rows(1).Cells("GoodsIdx").Value), String.Join(" | ", lstSeen))

        ' 저장: the draft and its two matched lines.
        Find(Of TextBox)(frm, "txtOrderExcelTitle").Text = strTitle
        ' btnSave2 saves the draft, and the form closes with OK.
        Find(Of Button)(frm, "btnSave2").PerformClick()
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        frm.Close()
        Dim drDrafts = Drafts(strTitle)
        ' Because the title is unique, exactly one draft should match.
        Assert.Single(drDrafts)
        Dim dtLines = DF.fnGetExecProcSELECT(False, VARS_DBCONNECT.ConnectionStringFood, "OrderWorkbookTests", "USP_Do_OrderExcel_Detail_SELECT", New SqlClient.SqlParameter() {
            New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlClient.SqlParameter("@DateIdx", drDrafts(0)("DateIdx")),
            New SqlClient.SqlParameter("@OrderExcelIdx", drDrafts(0)("OrderExcelIdx")), New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx)})
        ' The lines keep the workbook's order, and BidGoodsName keeps the sheet's names rather
        ' than the matched goods' names.
        Assert.Equal({701, 702}, dtLines.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("GoodsIdx"))).ToArray())
        Assert.Equal({"햇양파", strHandName}, dtLines.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("BidGoodsName"))).ToArray())

        ' 임시저장 불러오기 in 발주등록: the draft picked in the list opens in its editor (OK), its lines become the order.
        Dim frmOrder As New frmEstimateReg
        frmOrder.Show()
        ' The sentinels -1 and "" remain if the editor window is never reached.
        Dim intEditorLines As Integer = -1
        Dim strEditorMatched As String = ""
        ' Two windows are expected: the draft list, then the editor it opens. In the list, the row
        ' whose subitem equals the title is selected and opened. In the editor, the line count and
        ' match counts are read before OK.
        lstSeen = OrderTests.Reply(DialogResult.OK, Function(f)
                                                        If TypeOf f Is frmOrderExcelList Then
                                                            Dim lv = Find(Of ListView)(f, "lvList")
                                                            Dim it = lv.Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Any(Function(s) s.Text = strTitle))
                                                            If it Is Nothing Then Return False
                                                            it.Selected = True
                                                            Find(Of Button)(f, "btnSave2").PerformClick()
                                                        ElseIf TypeOf f Is frmEstimateRegByExcel Then
                                                            intEditorLines = Find(Of DataGridView)(f, "dgvBidDetail").Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)
                                                            strEditorMatched = Find(Of TextBox)(f, "txtStaMatchCount").Text & "/" & Find(Of TextBox)(f, "txtStaMatchCountAll").Text
                                                        End If
                                                        Return True
                                                    End Function, intCount:=2)
        Find(Of Button)(frmOrder, "btnOrderExcelOpen").PerformClick()
        Assert.True(2 = intEditorLines, String.Join(" | ", lstSeen))
        ' 매칭수량 / 전체 of the reopened draft.
        Assert.Equal("2/2", strEditorMatched)
        ' The order lines live in a grid inside the ucGoodsList user control.
        Dim dgvOrder = Find(Of ucGoodsList)(frmOrder, "UcGoodsList1").fnGetDGV
        Assert.Equal(2, dgvOrder.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        Find(Of TextBox)(frmOrder, "txtEstimateTitle").Text = strTitle
        Find(Of Button)(frmOrder, "btnParentSave").PerformClick()
        Dim drOrders = Orders(strTitle)
        Assert.Single(drOrders)
        ' The order's lines: the matched goods at their own prices (4 × 2,500 and 2 × 32,000) on the workbook's day.
        Dim dtOrderLines = DF.fnGetExecProcSELECT(False, VARS_DBCONNECT.ConnectionStringFood, "OrderWorkbookTests", "USP_Do_Estimate_Detail_SELECT", New SqlClient.SqlParameter() {
            New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlClient.SqlParameter("@DateIdx", drOrders(0)("DateIdx")),
            New SqlClient.SqlParameter("@EstimateIdx", drOrders(0)("EstimateIdx"))})
        ' Each line is formatted as goods:count:price, where price is the line total: 4 × 2,500 =
        ' 10,000 and 2 × 32,000 = 64,000. The "0.##" format turns 4.00 into "4". Sorting removes
        ' any dependence on row order.
        Assert.Equal({"701:4:10000", "702:2:64000"}, dtOrderLines.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("GoodsIdx")) & ":" & CDec(r("GoodsCount")).ToString("0.##") & ":" & CDec(r("GoodsPrice")).ToString("0")).OrderBy(Function(x) x).ToArray())
        ' Every line's delivery day is the workbook's 납품일자.
        Assert.All(dtOrderLines.Rows.Cast(Of DataRow), Sub(r) Assert.Equal(dtDay, CDate(r("ReserveDate")).Date))

        ' Selects only this test's order and deselects every other item.
        For Each it As ListViewItem In Find(Of ListView)(frmOrder, "lvList").Items
            it.Selected = it.SubItems.Cast(Of ListViewItem.ListViewSubItem).Any(Function(s) s.Text = strTitle)
        Next
        ' Yes is set up before the delete click.
        OrderTests.Reply(DialogResult.Yes)
        Find(Of Button)(frmOrder, "btnParentDelete").PerformClick()
        ' The deletion leaves no order with this title.
        Assert.Empty(Orders(strTitle))
        frmOrder.Close()
        ' Removes the temp workbook written by MakeWorkbook.
        IO.File.Delete(strFile)
    End Sub

End Class
