Imports System.Reflection
Imports System.Data.SqlClient

''' <summary>
''' 매출관리 (frmPayment) and 마감 입력 (frmReportsCloseReg) as a user runs them. Each test enters its own sale on
''' a day of April 2026 for a seeded customer and deletes it at the end.
''' </summary>
Public Class AccountingTests

    ''' <summary>
    ''' Puts a value into a cell and then runs the form's own end-of-edit handler, so the screen
    ''' recalculates as if the user had typed it. The handler is found by reflection as the one
    ''' non-public instance method whose name ends in _CellEndEdit. Single throws when a form has no
    ''' such handler or more than one, so this helper only serves forms with exactly one. The sender
    ''' is the row's own grid, and the event arguments carry the cell's column and row index.
    ''' </summary>
    Private Shared Sub Edit(frm As Form, row As DataGridViewRow, strColumn As String, value As Object)
        row.Cells(strColumn).Value = value
        frm.GetType.GetMethods(BindingFlags.NonPublic Or BindingFlags.Instance).Single(Function(m) m.Name.EndsWith("_CellEndEdit")).Invoke(frm,
            New Object() {row.DataGridView, New DataGridViewCellEventArgs(row.Cells(strColumn).ColumnIndex, row.Index)})
    End Sub

    ''' <summary>Opens a screen as its menu does and sets its date range.</summary>
    Private Shared Function Open(Of T As {Form, New})(strPicker As String, dtStart As Date, dtEnd As Date) As T
        ' The New constraint lets each screen be created here directly. Show runs its Load before
        ' the date-term picker is looked up and given the start and end dates. Nothing here
        ' presses refresh, so callers click the screen's refresh button themselves after this
        ' returns.
        Dim frm As New T
        frm.Show()
        Dim dtp = Find(Of PriviNixDateTermPicker)(frm, strPicker)
        dtp.fnSetStartDate = dtStart
        dtp.fnSetEndDate = dtEnd
        Return frm
    End Function

    Private Shared Function OpenSales() As frmPayment
        ' The sales screen is filtered to the seeded customer by keyword and to the tax-included
        ' option rdoTax_A before its refresh loads the grid. A test can check rdoTax_B between two
        ' calls of Sell, and the second sale is then entered with the other option.
        Dim frm = Open(Of frmPayment)("dtpSearchDoDate", #2026-04-01#, #2026-04-01#)
        Find(Of VistaBox)(frm, "txtKeyword").Text = "샘플초교"
        Find(Of RadioButton)(frm, "rdoTax_A").Checked = True
        Find(Of Button)(frm, "btnParentRefresh").PerformClick()
        Return frm
    End Function

    Private Shared Function RowOf(dgv As DataGridView, strDate As String, blnSaved As Boolean) As DataGridViewRow
        ' Returns the first row of the given day, matched on the DoDate text. When blnSaved is
        ' True, that row's OutputIdx must be positive; when it is False, it must be zero or less.
        ' Nothing comes back when no row matches, and the tests assert against that. Sell fills an
        ' unsaved day row and returns the saved one.
        Return dgv.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CStr(r.Cells("DoDate").Value) = strDate AndAlso (CInt(r.Cells("OutputIdx").Value) > 0) = blnSaved)
    End Function

    ''' <summary>Enters 100 meals at 3,300 (tax included) on the day and saves; returns the saved row.</summary>
    Private Shared Function Sell(frm As frmPayment, strDate As String, Optional strTarget As String = "학생") As DataGridViewRow
        Dim dgv = Find(Of DataGridView)(frm, "dgvList")
        Dim row = RowOf(dgv, strDate, False)
        ' TargetName is set directly without the end-of-edit handler, while count and price go
        ' through Edit so the row's amounts are recalculated. For 100 meals at 3,300 with tax
        ' included, the test expects 330,000 in all, of which 30,000 is tax (330,000 / 11).
        row.Cells("TargetName").Value = strTarget
        Edit(frm, row, "GoodsCount", "100")
        Edit(frm, row, "GoodsPriceShow", "3300")
        ' Only the row just filled is checked, so the save touches no other row the grid shows.
        For Each r As DataGridViewRow In dgv.Rows
            r.Cells("SelectTF").Value = (r Is row)
        Next
        Find(Of Button)(frm, "btnParentSave").PerformClick()
        ' After the save, the same day is looked up again as a saved row. Nothing here means the
        ' save produced no row with a positive OutputIdx.
        Return RowOf(dgv, strDate, True)
    End Function

    Private Shared Sub DeleteSale(frm As frmPayment, strDate As String)
        Dim dgv = Find(Of DataGridView)(frm, "dgvList")
        For Each r As DataGridViewRow In dgv.Rows
            ' Every saved row of the day is checked and every other row unchecked, so a day sold
            ' twice loses both sales.
            r.Cells("SelectTF").Value = (CStr(r.Cells("DoDate").Value) = strDate AndAlso CInt(r.Cells("OutputIdx").Value) > 0)
        Next
        ' The answer is arranged before the click, because the delete asks for confirmation while
        ' the click is still running.
        Answer(DialogResult.Yes)
        Find(Of Button)(frm, "btnParentDelete").PerformClick()
    End Sub

    <Fact>
    Public Sub SaleWithTaxSavedListedAndDeleted()
        Assert.True(LogIn())
        Dim frm = OpenSales()
        Dim row = Sell(frm, "2026-04-06")
        Assert.NotNull(row)
        ' The saved row shows the amounts with thousands separators: 330,000 in total and 30,000
        ' tax. TaxDiv reads 포함 for the tax-included option picked in OpenSales.
        Assert.Equal("330,000", row.Cells("GoodsPrice").Value)
        Assert.Equal("30,000", row.Cells("GoodsTax").Value)
        Assert.Equal("포함", row.Cells("TaxDiv").Value)

        DeleteSale(frm, "2026-04-06")
        ' Refreshing reloads the grid, so a Nothing here shows the sale is gone from the list as
        ' reloaded and not just removed from the grid.
        Find(Of Button)(frm, "btnParentRefresh").PerformClick()
        Assert.Null(RowOf(Find(Of DataGridView)(frm, "dgvList"), "2026-04-06", True))
        frm.Close()
    End Sub

    <Fact>
    Public Sub ClosingOfASiteWithoutBusinessEntityIsRefusedWithTheCodesMessage()
        ' This login belongs to a site with no business entity set, and that is the case the
        ' closing refuses.
        Assert.True(LogIn("nostore"))
        Dim frmSales = OpenSales()
        Assert.NotNull(Sell(frmSales, "2026-04-07"))

        ' The close screen takes the date range in its constructor. Every row it lists is checked,
        ' so the closing is attempted for all of them.
        Dim frm As New frmReportsCloseReg(#2026-04-07#, #2026-04-07#)
        frm.Show()
        For Each r As DataGridViewRow In Find(Of DataGridView)(frm, "dgvList").Rows
            r.Cells("SelectTF").Value = True
        Next
        ' The returned list collects the message texts seen while OK answers them. One of them has
        ' to say that no business entity is set (사업자가 설정되지 않았습니다).
        Dim lstSeen = Answer(DialogResult.OK)
        Find(Of Button)(frm, "btnOK").PerformClick()
        Assert.Contains(lstSeen, Function(s) s.Contains("사업자가 설정되지 않았습니다"))
        frm.Close()

        ' The sale is removed even though the closing was refused, so the day is free for the next
        ' run.
        DeleteSale(frmSales, "2026-04-07")
        frmSales.Close()
    End Sub

    ''' <summary>Closes the sales of 샘플초교 in 마감입력 from the first day to the last, dated the first.</summary>
    Private Sub CloseSchoolSales(dtFrom As Date, dtTo As Date)
        Dim frm As New frmReportsCloseReg(dtFrom, dtTo)
        frm.Show()
        ' The closing date is set to dtFrom, which is why lines from later days of the range are
        ' found under the first day afterwards.
        Find(Of DateTimePicker)(frm, "dtpDoDate").Value = dtFrom
        For Each r As DataGridViewRow In Find(Of DataGridView)(frm, "dgvList").Rows
            ' Only rows of the seeded customer are checked, so other sales the shared database
            ' holds for these days stay open. A DialogResult of OK after the Yes shows the close
            ' went through.
            r.Cells("SelectTF").Value = CStr(r.Cells("CompanyNickName").Value) = "샘플초교"
        Next
        Answer(DialogResult.Yes)
        Find(Of Button)(frm, "btnOK").PerformClick()
        Assert.Equal(DialogResult.OK, frm.DialogResult)
    End Sub

    ''' <summary>The lines of the P&amp;L's close list dated the given day.</summary>
    Private Shared Function ClosingLines(dgvClose As DataGridView, strDay As String) As List(Of DataGridViewRow)
        ' Skips the grid's new row and lines with no date, then matches the date by prefix. A day
        ' string such as 2026-04-08 therefore also matches a cell whose text goes on past the
        ' date.
        Return dgvClose.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow AndAlso r.Cells("FDoDate").Value IsNot Nothing AndAlso CStr(r.Cells("FDoDate").Value).StartsWith(strDay)).ToList
    End Function

    <Fact>
    Public Sub SalesClosedShownInTheProfitAndLossAndTheClosingDeleted()
        Assert.True(LogIn())
        Dim frmSales = OpenSales()
        Assert.NotNull(Sell(frmSales, "2026-04-08"))
        ' The second sale is entered with rdoTax_B, so its 3,300 has the tax added on top. That
        ' gives 100 × 3,300 = 330,000 supply plus 33,000 tax, 363,000 in all, against 300,000 +
        ' 30,000 = 330,000 for the first sale.
        Find(Of RadioButton)(frmSales, "rdoTax_B").Checked = True
        Assert.NotNull(Sell(frmSales, "2026-04-09", "교직원"))

        ' Both days are closed in one closing dated 04-08, so both lines are looked for under that
        ' day below.
        CloseSchoolSales(#2026-04-08#, #2026-04-09#)

        Dim frmPL = Open(Of frmReportsList)("dtpSearchDoDate", #2026-04-01#, #2026-04-01#)
        Find(Of Button)(frmPL, "btnParentRefresh").PerformClick()
        Dim dgvList = Find(Of DataGridView)(frmPL, "dgvList")
        ' First throws if the profit-and-loss list has no row for the day, so a missing day fails
        ' here and not at the amount check.
        Dim rowDay = dgvList.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("chADoDate").Value) = "2026-04-08")
        Assert.Equal("330,000", rowDay.Cells("chAPriceSell").Value)
        Dim dgvClose = Find(Of DataGridView)(frmPL, "dgvClose")
        Dim lstClose = ClosingLines(dgvClose, "2026-04-08")
        ' Each line of the closing shows its own sale: supply amount, tax, total and the price entered (교직원's with the tax on top).
        Assert.Equal({"330000 33000 363000 3300", "300000 30000 330000 3300"},
                     lstClose.Select(Function(r) String.Join(" ", {"FGoodsTaxNonOut", "FGoodsTaxOut", "FGoodsPriceOut", "FGoodsPriceShow"}.Select(Function(c) CDec(r.Cells(c).Value)))))
        ' Only that day's closing lines are checked for deletion. Contains compares the row
        ' objects themselves, not their values.
        For Each r As DataGridViewRow In dgvClose.Rows
            r.Cells("FSelectTF").Value = lstClose.Contains(r)
        Next
        ' The 마감 tab, where the close list and its 삭제 are.
        Dim btnDelete = Find(Of Button)(frmPL, "btnDeleteF")
        Find(Of TabControl)(frmPL, "TabControl1").SelectedTab = Find(Of TabPage)(frmPL, "tpClose")
        Answer(DialogResult.Yes)
        btnDelete.PerformClick()
        ' The close list is inspected right after the delete, without another refresh, and no line
        ' dated that day may remain in it.
        Assert.DoesNotContain(dgvClose.Rows.Cast(Of DataGridViewRow), Function(r) r.Cells("FDoDate").Value IsNot Nothing AndAlso CStr(r.Cells("FDoDate").Value).StartsWith("2026-04-08"))
        frmPL.Close()

        ' The sales grid is reloaded before the deletes, so its rows reflect the database after
        ' the close and its removal.
        Find(Of Button)(frmSales, "btnParentRefresh").PerformClick()
        DeleteSale(frmSales, "2026-04-08")
        DeleteSale(frmSales, "2026-04-09")
        frmSales.Close()
    End Sub

    <Fact>
    Public Sub ClosingWhoseOutputIsAlreadyGoneIsNotReportedDeleted()
        Assert.True(LogIn())
        Dim frmSales = OpenSales()
        Assert.NotNull(Sell(frmSales, "2026-04-10"))
        CloseSchoolSales(#2026-04-10#, #2026-04-10#)

        Dim frmPL = Open(Of frmReportsList)("dtpSearchDoDate", #2026-04-01#, #2026-04-01#)
        Find(Of Button)(frmPL, "btnParentRefresh").PerformClick()
        Dim dgvClose = Find(Of DataGridView)(frmPL, "dgvClose")
        Dim lstClose = ClosingLines(dgvClose, "2026-04-10")
        ' At least one closing line is needed to act on; otherwise the rest would pass with
        ' nothing deleted.
        Assert.NotEmpty(lstClose)
        ' Another user deletes the closing first, so the output this list still shows is gone.
        For Each r In lstClose
            ' Each closing line's output is removed straight through the stored procedure, keyed
            ' by the company and the line's FOutputDateIdx and FOutputIdx. Meanwhile the grid
            ' keeps showing those lines unchanged.
            DF.fnGetExecProcDataRow(False, VARS_DBCONNECT.ConnectionStringFood(), "test", "USP_Do_Output_DELETE", New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                    New SqlParameter("@DateIdx", r.Cells("FOutputDateIdx").Value), New SqlParameter("@OutputIdx", r.Cells("FOutputIdx").Value))
        Next
        For Each r As DataGridViewRow In dgvClose.Rows
            r.Cells("FSelectTF").Value = lstClose.Contains(r)
        Next
        Dim btnDelete = Find(Of Button)(frmPL, "btnDeleteF")
        Find(Of TabControl)(frmPL, "TabControl1").SelectedTab = Find(Of TabPage)(frmPL, "tpClose")
        ' Two Yes answers are arranged for this delete. The texts seen must include 삭제할 수 없습니다,
        ' the message that the lines cannot be deleted.
        Dim lstSeen = Answer(DialogResult.Yes, intCount:=2)
        btnDelete.PerformClick()
        Assert.Contains(lstSeen, Function(s) s.Contains("삭제할 수 없습니다"))
        frmPL.Close()

        Find(Of Button)(frmSales, "btnParentRefresh").PerformClick()
        ' DeleteSale selects rows by the grid's OutputIdx, so the refresh first shows what remains
        ' of the sale.
        DeleteSale(frmSales, "2026-04-10")
        frmSales.Close()
    End Sub

    ''' <summary>Picks the first line of a search or list dialog and presses its OK.</summary>
    Private Shared Sub PickFirst(f As Form)
        Dim dgv = Find(Of DataGridView)(f, "dgvList")
        ' The current cell is set to the first visible cell of the first row, since a DataGridView
        ' refuses an invisible cell as current. Row 0 has to exist or this throws.
        dgv.CurrentCell = dgv.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        Find(Of Button)(f, "btnOK").PerformClick()
    End Sub

    <Fact>
    Public Sub ExpenseWithAccountSearchAndReceiptTypeSavedAutoFilledAndDeleted()
        Assert.True(LogIn())
        ' The payee name ends in the time down to milliseconds, which sets each run's rows apart
        ' from earlier ones in the shared database. The keyword then keeps the grid to this run's
        ' rows.
        Dim strPayee = "상회" & Now.ToString("HHmmssfff")
        Dim frm = Open(Of frmPayReg)("dtpDate", #2026-05-01#, #2026-05-01#)
        Find(Of VistaBox)(frm, "txtKeyword").Text = strPayee
        Find(Of Button)(frm, "btnParentRefresh").PerformClick()
        Dim dgv = Find(Of DataGridView)(frm, "dgvList")

        Find(Of Button)(frm, "btnParentInit").PerformClick()
        ' btnParentInit appends the blank row, so it is the grid's last row.
        Dim row = dgv.Rows(dgv.Rows.Count - 1)
        row.Cells("DoDate").Value = "2026-05-11"
        Edit(frm, row, "PayCompany", strPayee)
        ' PickFirst answers the account search that the next edit opens by taking its first line.
        ' For the partial name 소모품, that line is 소모품비.
        Answer(DialogResult.OK, AddressOf PickFirst)
        Edit(frm, row, "AccountName", "소모품")
        Assert.Equal("소모품비", row.Cells("AccountName").Value)
        ' One entry of the type list matches, so the list answers by itself.
        Edit(frm, row, "ReceiptDivText", "세금계산서")
        Assert.Equal("E", row.Cells("ReceiptDiv").Value)
        ' 11,000 entered with tax included gives 1,000 tax: 11,000 / 11.
        Edit(frm, row, "GoodsPrice", "11000")
        Assert.Equal("1,000", row.Cells("GoodsTax").Value)
        ' The save is answered twice with Yes. One of the messages has to report one entry entered
        ' (1건의 정보가 입력되었습니다).
        Dim lstSeen = Answer(DialogResult.Yes, Nothing, 2)
        Find(Of Button)(frm, "btnParentSave").PerformClick()
        Assert.Contains(lstSeen, Function(s) s.Contains("1건의 정보가 입력되었습니다"))
        ' Single requires exactly one row for the payee after the save, so a duplicate or a lost
        ' row fails here. The type and account are then read from the row as reloaded.
        row = dgv.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("PayCompany").Value) = strPayee)
        Assert.Equal("세금계산서", row.Cells("ReceiptDivText").Value)
        Assert.Equal("소모품비", row.Cells("AccountName").Value)

        ' The same payee again takes the account last used for it.
        Find(Of Button)(frm, "btnParentInit").PerformClick()
        Dim rowNew = dgv.Rows(dgv.Rows.Count - 1)
        Edit(frm, rowNew, "PayCompany", strPayee)
        Assert.Equal("소모품비", rowNew.Cells("AccountName").Value)
        ' This row only serves to see the account filled in, and it is removed unsaved so the
        ' delete below meets only the saved one.
        dgv.Rows.Remove(rowNew)

        For Each r As DataGridViewRow In dgv.Rows
            r.Cells("SelectTF").Value = CStr(r.Cells("PayCompany").Value) = strPayee
        Next
        Answer(DialogResult.Yes, Nothing, 2)
        Find(Of Button)(frm, "btnParentDelete").PerformClick()
        Assert.DoesNotContain(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("PayCompany").Value) = strPayee)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ExpenseTaxFollowsTheReceiptTypeOnANewRow()
        Assert.True(LogIn())
        Dim frm = Open(Of frmPayReg)("dtpDate", #2026-05-01#, #2026-05-01#)
        Dim dgv = Find(Of DataGridView)(frm, "dgvList")
        Find(Of Button)(frm, "btnParentInit").PerformClick()
        Dim row = dgv.Rows(dgv.Rows.Count - 1)
        ' No receipt type picked yet: the total takes the default 기타, which carries tax.
        Edit(frm, row, "GoodsPrice", "11000")
        Assert.Equal("G", row.Cells("ReceiptDiv").Value)
        Assert.Equal("1,000", row.Cells("GoodsTax").Value)
        ' 계산서 carries none; a card receipt carries it again.
        Answer(DialogResult.OK, Sub(f)
                                    Dim dgvList = Find(Of DataGridView)(f, "dgvList")
                                    dgvList.CurrentCell = dgvList.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Target").Value) = "계산서").Cells("Target")
                                    Find(Of Button)(f, "btnOK").PerformClick()
                                End Sub)
        Edit(frm, row, "ReceiptDivText", "계산서")
        Assert.Equal("F", row.Cells("ReceiptDiv").Value)
        ' The tax is compared as a number read back through fnFormatInteger, not as the shown
        ' text.
        Assert.Equal(0.0, DF.fnFormatInteger(CStr(row.Cells("GoodsTax").Value)))
        ' No answer is arranged for 신용카드, so this edit relies on the type being settled without a
        ' dialog.
        Edit(frm, row, "ReceiptDivText", "신용카드")
        Assert.Equal("D", row.Cells("ReceiptDiv").Value)
        Assert.Equal("1,000", row.Cells("GoodsTax").Value)
        ' The row is removed without a save, so none of it reaches the database.
        dgv.Rows.Remove(row)
        frm.Close()
    End Sub

    <Fact>
    Public Sub BudgetMonthSavedAndReloadedWithItsGroupAndFormulaRows()
        Assert.True(LogIn())
        ' The range June to July gives the grid one column per month, named dt_ followed by the
        ' month's first day as yyyyMMdd.
        Dim frm = Open(Of frmBudgetReg)("dtpSearchDoDate", #2026-06-01#, #2026-07-01#)
        Find(Of Button)(frm, "btnParentRefresh").PerformClick()
        Dim dgv = Find(Of DataGridView)(frm, "dgvGoods")
        ' rowOf returns the first line of an account name and throws if the account is missing.
        Dim rowOf = Function(strName As String) dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("AccountName").Value) = strName)
        Assert.True(dgv.Columns.Contains("dt_20260601") AndAlso dgv.Columns.Contains("dt_20260701"))

        Edit(frm, rowOf("소모품비"), "dt_20260601", "50000")
        Edit(frm, rowOf("수도광열비"), "dt_20260601", "20000")
        Dim lstSeen = Answer(DialogResult.Yes, Nothing, 2)
        Find(Of Button)(frm, "btnParentSave").PerformClick()
        Assert.Contains(lstSeen, Function(s) s.Contains("저장되었습니다"))

        Find(Of Button)(frm, "btnParentRefresh").PerformClick()
        Assert.Equal("50,000", rowOf("소모품비").Cells("dt_20260601").Value)
        ' 경비합계 is a formula row: after the reload it shows 50,000 + 20,000 = 70,000 from the two
        ' accounts entered.
        Assert.Equal("70,000", rowOf("경비합계").Cells("dt_20260601").Value)

        ' Both amounts are set back to 0 and saved, so the next run starts from the same June
        ' budget.
        Edit(frm, rowOf("소모품비"), "dt_20260601", "0")
        Edit(frm, rowOf("수도광열비"), "dt_20260601", "0")
        Answer(DialogResult.Yes, Nothing, 2)
        Find(Of Button)(frm, "btnParentSave").PerformClick()
        frm.Close()
    End Sub

    ''' <summary>Answers the next goods search: searches 쌀 and takes it.</summary>
    Private Sub PickRiceInTheGoodsSearch()
        Answer(DialogResult.OK, Sub(f)
                                    Find(Of VistaBox)(f, "txtKeyword").Text = "쌀"
                                    ' The search button's handler is invoked through reflection,
                                    ' with the dialog itself as sender.
                                    f.GetType.GetMethod("btnSearch_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {f, EventArgs.Empty})
                                    Dim dgvGoods = Find(Of DataGridView)(f, "dgvGoods")
                                    ' The loop pumps the message queue for up to ten seconds until
                                    ' a line named 쌀 is listed. If it is still missing after that,
                                    ' First below throws.
                                    Dim dtEnd = Now.AddSeconds(10)
                                    While Not dgvGoods.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells("GoodsName").Value) = "쌀") AndAlso Now < dtEnd
                                        Application.DoEvents()
                                    End While
                                    dgvGoods.CurrentCell = dgvGoods.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("GoodsName").Value) = "쌀").Cells("GoodsName")
                                    Find(Of Button)(f, "btnOK").PerformClick()
                                End Sub)
    End Sub

    <Fact>
    Public Sub StockCountEnteredThroughTheGoodsSearchAndSaved()
        Assert.True(LogIn())
        Dim frm = Open(Of frmRealStockReg)("dtpDate", #2026-07-01#, #2026-07-01#)
        Find(Of Button)(frm, "btnParentRefresh").PerformClick()
        Dim dgv = Find(Of DataGridView)(frm, "dgvList")
        ' The answer is set before btnParentInit, which opens the goods search for the new row, so
        ' the row comes back holding 쌀.
        PickRiceInTheGoodsSearch()
        Find(Of Button)(frm, "btnParentInit").PerformClick()
        Dim row = dgv.Rows(dgv.Rows.Count - 1)
        Assert.Equal("쌀", row.Cells("GoodsName").Value)
        Edit(frm, row, "GoodsCount", "3")
        ' 3 at 52,000 each gives 156,000 in GoodsPrice after the save.
        Edit(frm, row, "GoodsPriceShow", "52000")
        row.Cells("SelectTF").Value = True
        Dim lstSeen = Answer(DialogResult.Yes, Nothing, 2)
        Find(Of Button)(frm, "btnParentSave").PerformClick()
        Assert.Contains(lstSeen, Function(s) s.Contains("1건의 정보가 변경되었습니다"))
        row = dgv.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("GoodsName").Value) = "쌀")
        Assert.Equal("156,000", row.Cells("GoodsPrice").Value)
        ' A positive StockIdx marks the count as stored.
        Assert.True(CInt(row.Cells("StockIdx").Value) > 0)

        row.Cells("SelectTF").Value = True
        Answer(DialogResult.Yes, Nothing, 2)
        Find(Of Button)(frm, "btnParentDelete").PerformClick()
        Assert.DoesNotContain(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("GoodsName").Value) = "쌀")
        frm.Close()
    End Sub

    <Fact>
    Public Sub StockCountIsDeletedBesideACheckedUnsavedRow()
        Assert.True(LogIn())
        Dim frm = Open(Of frmRealStockReg)("dtpDate", #2026-07-02#, #2026-07-02#)
        Find(Of Button)(frm, "btnParentRefresh").PerformClick()
        Dim dgv = Find(Of DataGridView)(frm, "dgvList")
        PickRiceInTheGoodsSearch()
        Find(Of Button)(frm, "btnParentInit").PerformClick()
        Dim row = dgv.Rows(dgv.Rows.Count - 1)
        Edit(frm, row, "GoodsCount", "3")
        Edit(frm, row, "GoodsPriceShow", "52000")
        row.Cells("SelectTF").Value = True
        Answer(DialogResult.Yes, Nothing, 2)
        Find(Of Button)(frm, "btnParentSave").PerformClick()
        row = dgv.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("GoodsName").Value) = "쌀")
        ' The saved row is checked again so the delete below includes it.
        row.Cells("SelectTF").Value = True

        ' A row added with its goods search cancelled stays, checked and never saved, beside the saved one.
        Answer(DialogResult.Cancel)
        Find(Of Button)(frm, "btnParentInit").PerformClick()
        Assert.True(CBool(dgv.Rows(dgv.Rows.Count - 1).Cells("SelectTF").Value))
        Dim lstSeen = Answer(DialogResult.Yes, Nothing, 2)
        Find(Of Button)(frm, "btnParentDelete").PerformClick()
        ' The message reports one entry changed, so the checked unsaved row is not counted among
        ' the deleted.
        Assert.Contains(lstSeen, Function(s) s.Contains("1건의 정보가 변경되었습니다"))
        Assert.DoesNotContain(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("GoodsName").Value) = "쌀")
        frm.Close()
    End Sub

    <Fact>
    Public Sub ProfitAndLossAddsTheStockCountsThatEndAndStartOnOneDay()
        Assert.True(LogIn())
        Dim strWhere = " FROM TB_Do_Menu_Stock WHERE MemberIdx = 1 AND EtcMemo = 'P&L same day'"
        ' Rows left by an earlier run with this memo are removed first, and again at the end, so
        ' the inserts always start from the same state.
        Query("DELETE" & strWhere)
        ' One count's period ends on 08-15 (50,000 that day) and the next one's starts on it (20,000 taken off).
        Query("INSERT INTO TB_Do_Menu_Stock (DateIdx, CompanyKey, MemberIdx, StartDate, EndDate, GoodsIdx, GoodsCount, GoodsPrice, EtcMemo) VALUES " &
              "(20260801, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1, '2026-08-01', '2026-08-16', 1101, 1, 50000, 'P&L same day'), " &
              "(20260815, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1, '2026-08-15', '2026-09-01', 1101, 1, 20000, 'P&L same day')")
        Dim frmPL = Open(Of frmReportsList)("dtpSearchDoDate", #2026-08-01#, #2026-08-01#)
        Find(Of Button)(frmPL, "btnParentRefresh").PerformClick()
        Dim rowDay = Find(Of DataGridView)(frmPL, "dgvList").Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("chADoDate").Value) = "2026-08-15")
        ' The 08-15 row must show 50,000 − 20,000 = 30,000.
        Assert.Equal("30,000", rowDay.Cells("chAStockPrice").Value)
        frmPL.Close()
        Query("DELETE" & strWhere)
    End Sub

    <Fact>
    Public Sub PurchaseLedgerListsTheMonthWithItsRunningBalance()
        Assert.True(LogIn())
        Dim frm = Open(Of frmMoneyInput)("dtpDate", #2026-12-01#, #2026-12-01#)
        Find(Of Button)(frm, "btnParentRefresh").PerformClick()
        ' The expected lines are read straight from the stored procedure for December, given as
        ' the first of the month and the first of the next.
        Dim dt = DF.fnGetExecProcSELECT(False, VARS_DBCONNECT.ConnectionStringFood(), "test", "USP_Do_SELECT_FOR_MoneyListDoPay",
                                        New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
                                        New SqlParameter("@StartDate", #2026-12-01#), New SqlParameter("@EndDate", #2027-01-01#))
        ' Lines with no payment, no price and a GoodsIdx of 2 or less are left out of the
        ' expectation.
        Dim lstRows = dt.Select("PayPrice<>0 OR GoodsPrice<>0 OR GoodsIdx>2")
        Dim dgv = Find(Of DataGridView)(frm, "dgvDetail")
        ' Every line of the month is listed (besides the sum rows the screen adds), and the running balance ends at
        ' the month's deliveries less its payments, the carried balance included.
        Assert.True(dgv.Rows.Count >= lstRows.Length)
        ' The expected balance sums each line's GoodsPrice less its PayPrice. It is compared with
        ' the last row's chrTotal read back as a number.
        Assert.Equal(lstRows.Sum(Function(r) CDbl(r("GoodsPrice")) - CDbl(r("PayPrice"))),
                     DF.fnFormatInteger(CStr(dgv.Rows(dgv.Rows.Count - 1).Cells("chrTotal").Value)))
        frm.Close()
    End Sub

End Class
