Imports System.Reflection
Imports System.Data.SqlClient

''' <summary>
''' 근태관리 (frmAttendReg) and the staff card (frmPhoneBookRegPopup) as a user runs them: each test adds its own
''' staff member through the card, so the shared database keeps other tests' rows.
''' </summary>
Public Class AttendanceTests

    ''' <summary>Adds a staff member through 직원 추가 with an hourly rate; the sheet reloads.</summary>
    Private Shared Sub AddStaff(frm As frmAttendReg, strName As String, dblHourly As Double, Optional dblMonthly As Double = 0, Optional strMobile As String = "")
        ' The callback fills the card before pressing OK. It sets the monthly pay option and
        ' amount only when dblMonthly is above zero, then the name, eight work hours, the hourly
        ' rate, and a health licence end one year from today.
        Answer(DialogResult.OK, Sub(f)
                                    Find(Of PriviNixPhoneValue)(f, "txtMobile").Text = strMobile
                                    If dblMonthly > 0 Then
                                        Find(Of RadioButton)(f, "rdoPayDiv_A").Checked = True
                                        Find(Of VistaBox)(f, "txtDefaultPrice").fnSetMoneyValue = dblMonthly
                                    End If
                                    Find(Of VistaBox)(f, "txtMemberName").Text = strName
                                    Find(Of VistaBox)(f, "txtWorkHour").fnSetMoneyValue = 8
                                    Find(Of VistaBox)(f, "txtDefaultPriceWeek").fnSetMoneyValue = dblHourly
                                    Find(Of DateTimePicker)(f, "dtpHealthLicEnd").Value = Today.AddYears(1)
                                    Find(Of Button)(f, "btnOK").PerformClick()
                                End Sub)
        ' On this screen btnParentInit opens the card, so the answer above has to be arranged
        ' before the click.
        Find(Of Button)(frm, "btnParentInit").PerformClick()
    End Sub

    Private Shared Function OpenSheet(strName As String, dtStart As Date, dtEnd As Date) As frmAttendReg
        ' Every test starts here with its login. The range and keyword are set, but the grid is
        ' not refreshed here.
        Assert.True(LogIn())
        Dim frm As New frmAttendReg
        frm.Show()
        Dim dtp = Find(Of PriviNixDateTermPicker)(frm, "dtpSearchDoDate")
        dtp.fnSetStartDate = dtStart
        dtp.fnSetEndDate = dtEnd
        Find(Of VistaBox)(frm, "txtKeyword").Text = strName
        Return frm
    End Function

    ''' <summary>The sheet of the range, showing only a staff member it adds through the card.</summary>
    Private Shared Function SheetWithNewStaff(strPrefix As String, dtStart As Date, dtEnd As Date, dblHourly As Double, Optional dblMonthly As Double = 0) As frmAttendReg
        ' The name ends in the time down to milliseconds and also serves as the keyword. The sheet
        ' therefore shows only this run's staff member among the rows the shared database keeps.
        Dim strName = strPrefix & Now.ToString("HHmmssfff")
        Dim frm = OpenSheet(strName, dtStart, dtEnd)
        AddStaff(frm, strName, dblHourly, dblMonthly)
        Return frm
    End Function

    ''' <summary>Types a value into a cell as the user does: the value, then the grid's own end-of-edit.</summary>
    Private Shared Sub Edit(frm As frmAttendReg, row As DataGridViewRow, strColumn As String, value As Object)
        row.Cells(strColumn).Value = value
        ' Calls dgvList_CellEndEdit by name, with the row's grid as sender and the cell's column
        ' and row index. Hours and pay are then recalculated as after a user's edit.
        GetType(frmAttendReg).GetMethod("dgvList_CellEndEdit", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm,
            New Object() {row.DataGridView, New DataGridViewCellEventArgs(row.Cells(strColumn).ColumnIndex, row.Index)})
    End Sub

    ''' <summary>The day worked 9 to 18 on the sheet and saved.</summary>
    Private Shared Sub SaveDayNineToSix(frm As frmAttendReg, strDate As String)
        Dim dgv = Find(Of DataGridView)(frm, "dgvList")
        Edit(frm, RowOf(dgv, strDate), "StartTime", "9")
        Edit(frm, RowOf(dgv, strDate), "EndTime", "18")
        Find(Of Button)(frm, "btnParentSave").PerformClick()
    End Sub

    Private Shared Function RowOf(dgv As DataGridView, strDate As String) As DataGridViewRow
        ' First throws if the day has no row. The IsNumeric check keeps out rows whose
        ' PhoneBookIdx isn't a number.
        Return dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("DoDate").Value) = strDate AndAlso IsNumeric(r.Cells("PhoneBookIdx").Value))
    End Function

    <Fact>
    Public Sub StaffCardAddedShownOnTheSheetAndEdited()
        Dim strName = "카드" & Now.ToString("HHmmssfff")
        Dim frm = OpenSheet(strName, #2026-02-02#, #2026-02-02#)
        Dim dgv = Find(Of DataGridView)(frm, "dgvList")
        Dim lstNone = Answer(DialogResult.OK)
        ' With no current cell, btnMemberModify has no staff member to open, and the message it
        ' shows is captured.
        dgv.CurrentCell = Nothing
        Find(Of Button)(frm, "btnMemberModify").PerformClick()
        Assert.Contains(lstNone, Function(s) s.Contains("직원을 선택하세요"))

        ' The mobile number is given so a later step can check that the card reloads it.
        AddStaff(frm, strName, 9860, strMobile:="01099990003")
        Dim row = RowOf(dgv, "2026-02-02")
        Assert.Equal(strName, row.Cells("MemberName").Value)
        ' GoodsPriceShow shows the card's hourly rate with a thousands separator.
        Assert.Equal("9,860", row.Cells("GoodsPriceShow").Value)

        ' The current cell on the member's row tells btnMemberModify whose card to open. The
        ' callback checks the card came back with the saved name and mobile before raising the
        ' rate.
        dgv.CurrentCell = row.Cells("MemberName")
        Answer(DialogResult.OK, Sub(f)
                                    Assert.Equal(strName, Find(Of VistaBox)(f, "txtMemberName").Text)
                                    Assert.Equal("01099990003", Find(Of PriviNixPhoneValue)(f, "txtMobile").Text)
                                    Find(Of VistaBox)(f, "txtDefaultPriceWeek").fnSetMoneyValue = 10030
                                    Find(Of Button)(f, "btnOK").PerformClick()
                                End Sub)
        Find(Of Button)(frm, "btnMemberModify").PerformClick()
        Assert.Equal("10,030", RowOf(dgv, "2026-02-02").Cells("GoodsPriceShow").Value)
        frm.Close()
    End Sub

    <Fact>
    Public Sub HoursForTwoDaysSavedAndTheMonthReloadsWithTheSameTotals()
        Dim frm = SheetWithNewStaff("근태", #2026-03-02#, #2026-03-03#, 10000)
        Dim dgv = Find(Of DataGridView)(frm, "dgvList")
        ' chkAllDateTF is checked for the two-day range and unchecked again before the one-day
        ' copy below.
        Find(Of CheckBox)(frm, "chkAllDateTF").Checked = True

        Edit(frm, RowOf(dgv, "2026-03-02"), "StartTime", "9")
        Edit(frm, RowOf(dgv, "2026-03-02"), "EndTime", "18")
        Edit(frm, RowOf(dgv, "2026-03-03"), "StartTime", "8")
        Edit(frm, RowOf(dgv, "2026-03-03"), "EndTime", "20")
        ' 9 to 18 less the hour's break is 8 basic hours; 8 to 20 is 8 basic and 3 over.
        Assert.Equal("80,000", RowOf(dgv, "2026-03-02").Cells("GoodsPrice").Value)
        Assert.Equal("3", RowOf(dgv, "2026-03-03").Cells("TimeOT").Value)
        Assert.Equal("110,000", RowOf(dgv, "2026-03-03").Cells("GoodsPrice").Value)
        Dim strSum1 = RowOf(dgv, "2026-03-02").Cells("PriceSum").Value
        Dim strSum2 = RowOf(dgv, "2026-03-03").Cells("PriceSum").Value
        ' The month's rates (seed): 9.4 + 1.003 + 4.03 + 8.3 percent on top of the pay.
        Assert.Equal("98,186", strSum1)

        Find(Of Button)(frm, "btnParentSave").PerformClick()

        Find(Of Button)(frm, "btnParentRefresh").PerformClick()
        Assert.Equal("80,000", RowOf(dgv, "2026-03-02").Cells("GoodsPrice").Value)
        ' After the reload, the start time comes back in the form 09:00:00, not as the 9 typed.
        Assert.Equal("09:00:00", RowOf(dgv, "2026-03-02").Cells("StartTime").Value)
        Assert.Equal(strSum1, RowOf(dgv, "2026-03-02").Cells("PriceSum").Value)
        Assert.Equal(strSum2, RowOf(dgv, "2026-03-03").Cells("PriceSum").Value)
        Dim dt = DF.fnGetExecProcSELECT(False, VARS_DBCONNECT.ConnectionStringFood(), "test", "USP_PhoneBook_Attend_SELECT_FOR_Reg",
                                        New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
                                        New SqlParameter("@StartDate", #2026-03-01#), New SqlParameter("@EndDate", #2026-04-01#),
                                        New SqlParameter("@Keyword", Find(Of VistaBox)(frm, "txtKeyword").Text))
        ' The stored rows hold both days' pay: 80,000 + 110,000 = 190,000.
        Assert.Equal(190000.0, dt.Rows.Cast(Of DataRow).Sum(Function(r) CDbl(r("GoodsPrice"))))

        ' 전일 복사 on the next day brings the last worked day's times and pay.
        Dim dtp = Find(Of PriviNixDateTermPicker)(frm, "dtpSearchDoDate")
        dtp.fnSetStartDate = #2026-03-04#
        dtp.fnSetEndDate = #2026-03-04#
        Find(Of CheckBox)(frm, "chkAllDateTF").Checked = False
        Find(Of Button)(frm, "btnParentRefresh").PerformClick()
        ' Yes answers the copy's confirmation. The copied start time comes back as 08:00, taken
        ' from 03-03, the last day worked.
        Answer(DialogResult.Yes)
        Find(Of Button)(frm, "btnCopy").PerformClick()
        Assert.Equal("08:00", RowOf(dgv, "2026-03-04").Cells("StartTime").Value)
        Assert.Equal("110,000", RowOf(dgv, "2026-03-04").Cells("GoodsPrice").Value)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ShiftPastMidnightCountsItsHoursAndReloadsWithThem()
        Dim frm = SheetWithNewStaff("야간", #2026-04-06#, #2026-04-06#, 10000)
        Dim dgv = Find(Of DataGridView)(frm, "dgvList")
        Edit(frm, RowOf(dgv, "2026-04-06"), "StartTime", "18")
        Edit(frm, RowOf(dgv, "2026-04-06"), "EndTime", "2")
        ' 18 to 2 is 8 hours, 7 basic after the break, 4 of them at night (22 to 2).
        Assert.Equal({"8", "7", "4"}, {"TimeTerm", "TimeBasic", "TimeNight"}.Select(Function(c) CStr(RowOf(dgv, "2026-04-06").Cells(c).Value)).ToArray())
        ' Saving and reloading checks that hours across midnight survive the round trip. The
        ' second pair of times is only recalculated, not saved.
        Find(Of Button)(frm, "btnParentSave").PerformClick()
        Find(Of Button)(frm, "btnParentRefresh").PerformClick()
        Assert.Equal("8", RowOf(dgv, "2026-04-06").Cells("TimeTerm").Value)
        Edit(frm, RowOf(dgv, "2026-04-06"), "StartTime", "23")
        Edit(frm, RowOf(dgv, "2026-04-06"), "EndTime", "7")
        ' 23 to 7 is 8 hours, 7 basic after the break, 7 of them at night (23 to 6).
        Assert.Equal({"8", "7", "7"}, {"TimeTerm", "TimeBasic", "TimeNight"}.Select(Function(c) CStr(RowOf(dgv, "2026-04-06").Cells(c).Value)).ToArray())
        frm.Close()
    End Sub

    <Fact>
    Public Sub StartTimeClearedTakesTheDaysHoursAndPayAway()
        Dim frm = SheetWithNewStaff("지움", #2026-04-09#, #2026-04-09#, 10000)
        Dim dgv = Find(Of DataGridView)(frm, "dgvList")
        Edit(frm, RowOf(dgv, "2026-04-09"), "StartTime", "9")
        Edit(frm, RowOf(dgv, "2026-04-09"), "EndTime", "18")
        ' Clearing the start time after a full day empties the end time, the hours and the pay, so
        ' the day counts for nothing.
        Edit(frm, RowOf(dgv, "2026-04-09"), "StartTime", "")
        Assert.Equal({"", "", "", ""}, {"EndTime", "TimeTerm", "TimeBasic", "GoodsPrice"}.Select(Function(c) CStr(RowOf(dgv, "2026-04-09").Cells(c).Value)).ToArray())
        frm.Close()
    End Sub

    <Fact>
    Public Sub FarePastedIntoTheSheetIsAddedToThePay()
        Dim frm = SheetWithNewStaff("교통", #2026-06-03#, #2026-06-03#, 10000)
        Dim dgv = Find(Of DataGridView)(frm, "dgvList")
        Edit(frm, RowOf(dgv, "2026-06-03"), "StartTime", "9")
        Edit(frm, RowOf(dgv, "2026-06-03"), "EndTime", "18")
        ' Only the fare cell is selected, because the paste fills the selected cells. KeyDown is
        ' invoked by reflection with Ctrl+V as the key data.
        dgv.ClearSelection()
        RowOf(dgv, "2026-06-03").Cells("PriceCar").Selected = True
        Clipboard.SetText("5000")
        GetType(frmAttendReg).GetMethod("dgvList_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, New Object() {dgv, New KeyEventArgs(Keys.Control Or Keys.V)})
        ' 8 basic hours at 10,000 and the fare of 5,000.
        Assert.Equal("85,000", RowOf(dgv, "2026-06-03").Cells("GoodsPrice").Value)
        frm.Close()
    End Sub

    <Fact>
    Public Sub OneValuePastedIntoSeveralHourCellsSetsEachAndItsPay()
        Dim frm = SheetWithNewStaff("붙임", #2026-06-01#, #2026-06-02#, 10000)
        Dim dgv = Find(Of DataGridView)(frm, "dgvList")
        Find(Of CheckBox)(frm, "chkAllDateTF").Checked = True
        dgv.ClearSelection()
        ' Both days' basic-hours cells are selected together, so the one clipboard value is pasted
        ' into each of them.
        For Each strDate In {"2026-06-01", "2026-06-02"}
            RowOf(dgv, strDate).Cells("TimeBasic").Selected = True
        Next
        Clipboard.SetText("6")
        GetType(frmAttendReg).GetMethod("dgvList_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, New Object() {dgv, New KeyEventArgs(Keys.Control Or Keys.V)})
        ' 6 basic hours at 10,000 on each day.
        Assert.Equal({"6:60,000", "6:60,000"}, {"2026-06-01", "2026-06-02"}.Select(Function(d) CStr(RowOf(dgv, d).Cells("TimeBasic").Value) & ":" & CStr(RowOf(dgv, d).Cells("GoodsPrice").Value)).ToArray())
        frm.Close()
    End Sub

    <Fact>
    Public Sub TwoSavedDaysDeletedOneAfterTheOther()
        Dim frm = SheetWithNewStaff("삭제", #2026-05-04#, #2026-05-05#, 10000)
        Dim dgv = Find(Of DataGridView)(frm, "dgvList")
        Find(Of CheckBox)(frm, "chkAllDateTF").Checked = True
        Edit(frm, RowOf(dgv, "2026-05-04"), "StartTime", "9")
        Edit(frm, RowOf(dgv, "2026-05-05"), "StartTime", "9")
        Find(Of Button)(frm, "btnParentSave").PerformClick()
        Find(Of Button)(frm, "btnParentRefresh").PerformClick()
        ' Each day is checked and deleted on its own, with its own Yes. The query after the loop
        ' counts May rows with a positive AttendIdx, and there must be none.
        For Each strDate In {"2026-05-04", "2026-05-05"}
            RowOf(dgv, strDate).Cells("SelectTF").Value = True
            Answer(DialogResult.Yes)
            Find(Of Button)(frm, "btnParentDelete").PerformClick()
        Next
        Assert.Equal(0, DF.fnGetExecProcSELECT(False, VARS_DBCONNECT.ConnectionStringFood(), "test", "USP_PhoneBook_Attend_SELECT_FOR_Reg",
                                               New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
                                               New SqlParameter("@StartDate", #2026-05-01#), New SqlParameter("@EndDate", #2026-06-01#),
                                               New SqlParameter("@Keyword", Find(Of VistaBox)(frm, "txtKeyword").Text)).Rows.Cast(Of DataRow).Count(Function(r) CInt(r("AttendIdx")) > 0))
        frm.Close()
    End Sub

    <Fact>
    Public Sub HourlyRateSavedOnTheCardGivesThePayOfSavedDays()
        ' The member is created with an hourly rate of 0, so the saved day's pay can only come
        ' from the rate set on the card afterwards.
        Dim frm = SheetWithNewStaff("시급", #2026-12-14#, #2026-12-14#, 0)
        Dim dgv = Find(Of DataGridView)(frm, "dgvList")
        SaveDayNineToSix(frm, "2026-12-14")

        ' 시급자동계산 (the card's default) locks the sheet's 시급: it follows the card's.
        dgv.CurrentCell = RowOf(dgv, "2026-12-14").Cells("MemberName")
        Answer(DialogResult.OK, Sub(f)
                                    Find(Of RadioButton)(f, "rdoPayDiv_B").Checked = True
                                    Find(Of VistaBox)(f, "txtDefaultPriceWeek").fnSetMoneyValue = 10000
                                    Find(Of Button)(f, "btnOK").PerformClick()
                                End Sub)
        Find(Of Button)(frm, "btnMemberModify").PerformClick()
        Assert.Equal("10,000", RowOf(dgv, "2026-12-14").Cells("GoodsPriceShow").Value)
        ' 8 basic hours at the card's 10,000 gives 80,000.
        Assert.Equal("80,000", RowOf(dgv, "2026-12-14").Cells("GoodsPrice").Value)
        frm.Close()
    End Sub

    <Fact>
    Public Sub LabourTabOfTheProfitAndLossListsTheStaffWithTheirDayAndPay()
        Dim frm = SheetWithNewStaff("노무", #2026-10-05#, #2026-10-05#, 10000)
        Dim strName = Find(Of VistaBox)(frm, "txtKeyword").Text
        ' The day is saved and the sheet closed before the profit and loss opens with the member's
        ' name as keyword.
        SaveDayNineToSix(frm, "2026-10-05")
        frm.Close()

        Dim frmPL As New frmReportsList
        frmPL.Show()
        Dim dtp = Find(Of PriviNixDateTermPicker)(frmPL, "dtpSearchDoDate")
        dtp.fnSetStartDate = #2026-10-01#
        dtp.fnSetEndDate = #2026-10-31#
        Find(Of VistaBox)(frmPL, "txtKeyword").Text = strName
        Find(Of Button)(frmPL, "btnParentRefresh").PerformClick()
        ' With the labour tab shown, making the day's row current lists that day's staff in
        ' dgvAttend, and the first line is checked.
        Find(Of TabControl)(frmPL, "TabControl1").SelectedTab = Find(Of TabPage)(frmPL, "tpAttend")
        Dim dgvList = Find(Of DataGridView)(frmPL, "dgvList")
        dgvList.CurrentCell = dgvList.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("chADoDate").Value) = "2026-10-05").Cells("chADoDate")
        Dim row = Find(Of DataGridView)(frmPL, "dgvAttend").Rows(0)
        Assert.Equal({"2026-10-05", strName, "80,000"}, {row.Cells("attDoDate").Value, row.Cells("attMemberName").Value, row.Cells("attGoodsPrice").Value})
        frmPL.Close()
    End Sub

    <Fact>
    Public Sub MonthlyWageCloseBooksTheRestOfTheSalaryOnTheLastDay()
        Dim frm = SheetWithNewStaff("월급", #2026-09-01#, #2026-09-30#, 10000, 2000000)
        Dim dgv = Find(Of DataGridView)(frm, "dgvList")
        SaveDayNineToSix(frm, "2026-09-01")

        Dim frmPL As New frmReportsList
        frmPL.Show()
        Dim dtp = Find(Of PriviNixDateTermPicker)(frmPL, "dtpSearchDoDate")
        dtp.fnSetStartDate = #2026-09-01#
        dtp.fnSetEndDate = #2026-09-01#
        ' The monthly close button sits on a tab page. Walking up its parents finds that page, and
        ' its TabControl is made to show it before the click. If no TabPage is found, the click
        ' happens with the tab left as it is.
        Dim btnClose = Find(Of Button)(frmPL, "btnDefaultPriceInput")
        Dim ctl As Control = btnClose
        While ctl IsNot Nothing AndAlso Not TypeOf ctl Is TabPage
            ctl = ctl.Parent
        End While
        If ctl IsNot Nothing Then DirectCast(ctl.Parent, TabControl).SelectedTab = DirectCast(ctl, TabPage)
        ' Yes answers the close's confirmation.
        Answer(DialogResult.Yes)
        btnClose.PerformClick()
        frmPL.Close()

        Find(Of Button)(frm, "btnParentRefresh").PerformClick()
        ' After the close, 09-01 carries the 2,000,000 monthly amount in PriceEtc. Its pay is the
        ' 80,000 for 9 to 18 plus that amount: 2,080,000.
        Assert.Equal("2,000,000", RowOf(dgv, "2026-09-01").Cells("PriceEtc").Value)
        Assert.Equal("2,080,000", RowOf(dgv, "2026-09-01").Cells("GoodsPrice").Value)
        frm.Close()
    End Sub

End Class
