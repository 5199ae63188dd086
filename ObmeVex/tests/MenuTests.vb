Imports System.Data.SqlClient
Imports Quariza

''' <summary>
''' The menu and recipe jobs through the program's own forms as the seeded user demo (site 1),
''' against the SQL Server stand-in. Seed (stubs/seed.sql, menus and recipes): meal times 조식/중식/석식, food
''' types 밥/국/반찬, site 1's recipes 흰밥 (백미) and 두부조림 (두부), site 2's public recipe 소불고기.
''' Each test plans its own day and names its own recipes, and clears them first.
''' </summary>
Public Class MenuTests
    Implements IDisposable

    Private Const CompanyKey As String = "0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01"
    Private ReadOnly lstForms As New List(Of Form)

    Public Sub New()
        Assert.True(LogIn())
        ' The synonym dictionary the goods search reads, loaded as frmMainMDI loads it after login.
        DT_SYNONYM = DF.fnGetExecProcSELECT(False, VARS_DBCONNECT.ConnectionStringFood, "test", "USP_Cfg_Synonym_SELECT", New SqlParameter("@CompanyKey", VAR_COMPANY_KEY))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        lstForms.ForEach(Sub(f) f.Dispose())
    End Sub

    Private Function Open(Of T As Form)(frm As T) As T
        lstForms.Add(frm)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>Site 1's menus of that day go, with the orders made from them (test days only).</summary>
    Private Shared Sub ClearDay(dtDay As Date)
        Dim strWhere = "FROM TB_Do_Menu m WHERE m.MemberIdx = 1 AND m.DoDate = '" & dtDay.ToString("yyyy-MM-dd") & "'"
        Query("DELETE o FROM TB_Obtain_Detail o JOIN TB_Estimate_Detail d ON d.CompanyKey = o.CompanyKey AND d.DateIdx = o.EstimateDateIdx AND d.EstimateIdx = o.EstimateIdx WHERE d.MenuIdx IN (SELECT m.MenuIdx " & strWhere & ")")
        Query("DELETE FROM TB_Estimate_Detail WHERE MenuIdx IN (SELECT m.MenuIdx " & strWhere & ")")
        Query("DELETE FROM TB_Do_Menu_DetailRecipe WHERE MenuIdx IN (SELECT m.MenuIdx " & strWhere & ")")
        Query("DELETE FROM TB_Do_Menu_Detail WHERE MenuIdx IN (SELECT m.MenuIdx " & strWhere & ")")
        Query("DELETE m " & strWhere)
    End Sub

    ''' <summary>Site 1's recipes of those names go, with their lines (the names the tests make).</summary>
    Private Shared Sub DeleteRecipes(strLike As String)
        Query("DELETE d FROM TB_Do_Recipe_Detail d JOIN TB_Do_Recipe r ON r.RecipeIdx = d.RecipeIdx WHERE r.MemberIdx = 1 AND r.RecipeName LIKE '" & strLike & "'")
        Query("DELETE FROM TB_Do_Recipe WHERE MemberIdx = 1 AND RecipeName LIKE '" & strLike & "'")
    End Sub

    ''' <summary>Types into a grid cell as a user does: the cell gets focus and the text, and the edit ends.</summary>
    Private Shared Sub Type(dgv As DataGridView, intRow As Integer, strColumn As String, strText As String)
        dgv.CurrentCell = dgv.Rows(intRow).Cells(strColumn)
        dgv.BeginEdit(True)
        dgv.EditingControl.Text = strText
        dgv.EndEdit()
        Application.DoEvents()
    End Sub

    Private Shared Sub ClickOK(frm As Form)
        Find(Of Button)(frm, "btnOK").PerformClick()
    End Sub

    ''' <summary>Writes the rows (cells split by |) to a workbook through the Excel stand-in and opens it in the menu
    ''' workbook screen through 찾아보기: the file dialog takes the file's name; no automatic column guess.</summary>
    Private Function OpenWorkbook(strName As String, strRows As String()) As frmMenuManagerRegExcel
        Dim strFile = IO.Path.Combine(IO.Path.GetTempPath(), strName & ".xlsx")
        Dim objExcel As Object = Activator.CreateInstance(System.Type.GetType("Microsoft.Office.Interop.Excel.Application, Microsoft.Office.Interop.Excel"))
        Dim objBook As Object = objExcel.Workbooks.Add()
        Dim objSheet As Object = objBook.ActiveSheet
        For r As Integer = 0 To strRows.Length - 1
            Dim strCells = strRows(r).Split("|"c)
            For c As Integer = 0 To strCells.Length - 1
                objSheet.Cells(r + 1, c + 1).Value = strCells(c)
            Next
        Next
        objBook.SaveAs(strFile)
        objBook.Close()

        Dim frm = Open(New frmMenuManagerRegExcel)
        AnswerInOrder([Step](DialogResult.OK, Sub(f)
                                                  AllControls(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = strFile
                                                  f.AcceptButton.PerformClick()
                                              End Sub),
                      [Step](DialogResult.No))
        Find(Of Button)(frm, "btnOpen").PerformClick()
        Return frm
    End Function

    ''' <summary>
    ''' 저장 on the menu workbook screen: the first new dish is made in the recipe picker (신규입력), the next ones
    ''' added the same way without asking, then the rows are saved in the background. Returns the texts answered.
    ''' </summary>
    Private Shared Function SaveWorkbook(frm As frmMenuManagerRegExcel) As List(Of String)
        Dim lstSeen = AnswerInOrder([Step](DialogResult.OK, Sub(f)
                                                               Find(Of RadioButton)(f, "rdoNew_TRUE").Checked = True
                                                               ClickOK(f)
                                                           End Sub),
                                    [Step](DialogResult.Yes), [Step](DialogResult.Yes), [Step](DialogResult.No))
        Find(Of Button)(frm, "btnSave").PerformClick()
        Dim dtUntil = Now.AddSeconds(30)
        While frm.DialogResult <> DialogResult.OK AndAlso Now < dtUntil
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return lstSeen
    End Function

    ''' <summary>
    ''' A day's lunch with 흰밥 and 두부조림 planned in 메뉴관리 from the recipes (their ingredient rows come in with
    ''' the goods matched), returned as the open screen.
    ''' </summary>
    Private Function PlanDay(dtDay As Date) As frmMenuManager2
        ClearDay(dtDay)
        Dim frm = Open(New frmMenuManager2)
        Find(Of PriviNixDateTermPicker)(frm, "dtpSearchDoDate").fnSetStartDate = dtDay
        Find(Of PriviNixDateTermPicker)(frm, "dtpSearchDoDate").fnSetEndDate = dtDay
        Dim dgv = Find(Of DataGridView)(frm, "dgvList")
        Find(Of Button)(frm, "btnParentInit").PerformClick()
        Type(dgv, 0, "DoDate", dtDay.ToString("yyyy-MM-dd"))
        Answer(DialogResult.OK, AddressOf ClickOK)
        Type(dgv, 0, "TimeDIvName", "중식")
        Answer(DialogResult.OK, AddressOf ClickOK)
        Type(dgv, 0, "RecipeName", "흰밥")
        Type(dgv, 0, "ServingCount", "100")
        Find(Of Button)(frm, "btnParentInit").PerformClick()
        Answer(DialogResult.OK, AddressOf ClickOK)
        Type(dgv, 1, "RecipeName", "두부조림")
        Return frm
    End Function

    <Fact>
    Public Sub DayMenuWithTwoDishesIsSavedReopenedAndALineDeleted()
        Dim dtDay = Today.AddDays(20)
        Dim frm = PlanDay(dtDay)
        Dim dgv = Find(Of DataGridView)(frm, "dgvList")
        Assert.Equal("쌀", dgv.Rows(0).Cells("BidGoodsName").Value)
        Assert.Equal("두부", dgv.Rows(1).Cells("BidGoodsName").Value)
        ' One more ingredient for 두부조림 (추가 from its ingredient cell copies the dish), matched to goods by hand.
        dgv.CurrentCell = dgv.Rows(1).Cells("BidGoodsName")
        Find(Of Button)(frm, "btnParentInit").PerformClick()
        Type(dgv, 2, "BidGoodsName", "애호박")
        Type(dgv, 2, "GoodsCountOne", "0.1")
        Answer(DialogResult.OK, PickGoods("애호박"))
        Type(dgv, 2, "GoodsName", "애호박")
        Assert.Equal("1개", dgv.Rows(2).Cells("GoodsStd").Value)
        Find(Of Button)(frm, "btnParentSave").PerformClick()

        Dim strDay = dtDay.ToString("yyyy-MM-dd")
        Dim dtSaved = Query("SELECT t.TimeDivName, r.RecipeName, x.BidGoodsName, x.GoodsIdx, md.ServingCount FROM TB_Do_Menu m JOIN TB_Do_Menu_Detail md ON md.MenuIdx = m.MenuIdx JOIN TB_Do_Menu_DetailRecipe x ON x.DetailIdx = md.DetailIdx JOIN TB_Do_Recipe r ON r.RecipeIdx = md.RecipeIdx JOIN TB_Do_Recipe_TimeDiv t ON t.TimeDivIdx = m.TimeDivIdx WHERE m.MemberIdx = 1 AND m.DoDate = '" & strDay & "' ORDER BY x.RecipeDetailIdx")
        Assert.Equal(3, dtSaved.Rows.Count)
        Assert.Equal("중식", dtSaved.Rows(0)("TimeDivName"))
        Assert.Equal("흰밥", dtSaved.Rows(0)("RecipeName"))
        Assert.Equal("두부조림", dtSaved.Rows(1)("RecipeName"))
        Assert.Equal(9103, CInt(dtSaved.Rows(1)("GoodsIdx")))
        Assert.Equal(100D, CDec(dtSaved.Rows(1)("ServingCount")))
        Assert.Equal("두부조림", dtSaved.Rows(2)("RecipeName"))
        Assert.Equal(9104, CInt(dtSaved.Rows(2)("GoodsIdx")))

        ' Reopened: the day comes back from the database; the 두부 line is deleted, the rest stays.
        Dim frmAgain = Open(New frmMenuManager2)
        Find(Of PriviNixDateTermPicker)(frmAgain, "dtpSearchDoDate").fnSetStartDate = dtDay
        Find(Of PriviNixDateTermPicker)(frmAgain, "dtpSearchDoDate").fnSetEndDate = dtDay
        Find(Of Button)(frmAgain, "btnParentRefresh").PerformClick()
        Dim dgvAgain = Find(Of DataGridView)(frmAgain, "dgvList")
        Dim lstDay = dgvAgain.Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells("DoDate").Value) = strDay).ToList
        Assert.Equal({"쌀", "두부", "애호박"}, lstDay.Select(Function(r) CStr(r.Cells("BidGoodsName").Value)))
        For Each dgvRow As DataGridViewRow In dgvAgain.Rows
            dgvRow.Cells("SelectTF").Value = dgvRow Is lstDay(1)
        Next
        Answer(DialogResult.Yes)
        Find(Of Button)(frmAgain, "btnParentDelete").PerformClick()
        Assert.Equal(2, dgvAgain.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells("DoDate").Value) = strDay))
        Assert.Equal("쌀,애호박", Scalar("SELECT GROUP_CONCAT(x.BidGoodsName ORDER BY x.RecipeDetailIdx) FROM TB_Do_Menu m JOIN TB_Do_Menu_DetailRecipe x ON x.MenuIdx = m.MenuIdx WHERE m.MemberIdx = 1 AND m.DoDate = '" & strDay & "'"))
    End Sub

    <Fact>
    Public Sub OrderFromTheMenuMakesTheOrderWithItsLinesAndAcceptsIt()
        Dim dtDay = Today.AddDays(6)
        Dim frm = PlanDay(dtDay)
        Find(Of Button)(frm, "btnParentSave").PerformClick()
        ' The list comes back with the whole month; only this day's rows stay checked.
        Dim dgv = Find(Of DataGridView)(frm, "dgvList")
        For Each dgvRow As DataGridViewRow In dgv.Rows
            dgvRow.Cells("SelectTF").Value = CStr(dgvRow.Cells("DoDate").Value) = dtDay.ToString("yyyy-MM-dd")
        Next
        Dim lstDay = dgv.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells("SelectTF").Value).ToList

        ' 발주량입력: the converted amounts (100 servings x 0.1 / x 0.25) rounded up become the order quantities.
        Answer(DialogResult.Yes)
        Find(Of Button)(frm, "btnInputCount").PerformClick()
        Assert.Equal({"10", "25"}, lstDay.Select(Function(r) r.Cells("GoodsCount").Value.ToString))

        ' 발주등록: the closing-time check and the confirmation, the title in frmEstimateRegTitle.
        Dim lstSeen = AnswerInOrder([Step](DialogResult.Yes),
                                    [Step](DialogResult.OK, Sub(f) Find(Of TextBox)(f, "txtOrderTitle").Text = "점심 " & dtDay.ToString("MMdd")))
        Find(Of Button)(frm, "btnSendOrder").PerformClick()
        Assert.Contains(lstSeen, Function(s) s.Contains("발주 등록 하시겠습니까?"))

        Dim dtOrder = Query("SELECT e.EstimateTitle, e.TotPrice, d.GoodsIdx, d.GoodsCount, o.ObtainIdx FROM TB_Estimate_Detail d JOIN TB_Estimate e ON e.CompanyKey = d.CompanyKey AND e.DateIdx = d.DateIdx AND e.EstimateIdx = d.EstimateIdx JOIN TB_Do_Menu m ON m.MenuIdx = d.MenuIdx LEFT JOIN TB_Obtain_Detail o ON o.CompanyKey = d.CompanyKey AND o.EstimateDateIdx = d.DateIdx AND o.EstimateIdx = d.EstimateIdx AND o.EstimateDetailIdx = d.DetailIdx WHERE m.MemberIdx = 1 AND m.DoDate = '" & dtDay.ToString("yyyy-MM-dd") & "' ORDER BY d.GoodsIdx")
        Assert.Equal(2, dtOrder.Rows.Count)
        Assert.Equal("메뉴발주 점심 " & dtDay.ToString("MMdd"), dtOrder.Rows(0)("EstimateTitle"))
        ' 백미 10 x 38,000 + 두부 25 x 1,800
        Assert.Equal(425000D, CDec(dtOrder.Rows(0)("TotPrice")))
        Assert.Equal(10D, CDec(dtOrder.Rows(0)("GoodsCount")))
        ' The seed company accepts orders automatically.
        Assert.False(IsDBNull(dtOrder.Rows(1)("ObtainIdx")))
        ' The list shows both lines ordered and accepted.
        Assert.Equal({"○", "○"}, dgv.Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells("DoDate").Value) = dtDay.ToString("yyyy-MM-dd")).Select(Function(r) CStr(r.Cells("OrderTF").Value)))

        ' An ordered line is not deleted, with the code's message.
        For Each dgvRow As DataGridViewRow In dgv.Rows
            dgvRow.Cells("SelectTF").Value = CStr(dgvRow.Cells("DoDate").Value) = dtDay.ToString("yyyy-MM-dd") AndAlso CStr(dgvRow.Cells("BidGoodsName").Value) = "두부"
        Next
        lstSeen = AnswerInOrder([Step](DialogResult.Yes), [Step](DialogResult.OK))
        Find(Of Button)(frm, "btnParentDelete").PerformClick()
        Assert.Contains(lstSeen, Function(s) s.Contains("발주된 메뉴는 삭제할 수 없습니다."))
        Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM TB_Do_Menu m JOIN TB_Do_Menu_DetailRecipe x ON x.MenuIdx = m.MenuIdx WHERE m.MemberIdx = 1 AND m.DoDate = '" & dtDay.ToString("yyyy-MM-dd") & "'")))
    End Sub

    ''' <summary>
    ''' Answers the next modal windows one after another, each with its own result and action (as Session.Answer
    ''' does for one); returns the texts of the windows answered. A window that has set its own result (the recipe
    ''' picker saving a new dish by itself) is closing and is left alone.
    ''' </summary>
    Private Shared Function AnswerInOrder(ParamArray steps As Tuple(Of DialogResult, Action(Of Form))()) As List(Of String)
        Dim lstSeen As New List(Of String)
        Dim intStep As Integer = 0
        Dim frmLast As Form = Nothing
        Dim intGeneration = DialogGuard.Generation
        Dim timer As New Timer With {.Interval = 150}
        AddHandler timer.Tick, Sub()
                                   If intGeneration <> DialogGuard.Generation Then timer.Stop() : Return
                                   For Each frm As Form In Application.OpenForms
                                       If frm.Modal AndAlso frm.Visible AndAlso Not frm.IsDisposed AndAlso frm IsNot frmLast AndAlso frm.DialogResult = DialogResult.None Then
                                           lstSeen.Add(DialogGuard.Describe(frm))
                                           frmLast = frm
                                           steps(intStep).Item2?.Invoke(frm)
                                           frm.DialogResult = steps(intStep).Item1
                                           intStep += 1
                                           If intStep = steps.Length Then timer.Stop()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Return lstSeen
    End Function

    Private Shared Function [Step](result As DialogResult, Optional act As Action(Of Form) = Nothing) As Tuple(Of DialogResult, Action(Of Form))
        Return Tuple.Create(result, act)
    End Function

    ''' <summary>Picks the goods of that name in the goods search (frmGoodsSearch) and confirms it.</summary>
    Private Shared Function PickGoods(strGoodsName As String) As Action(Of Form)
        Return Sub(f)
                   Dim dgv = Find(Of DataGridView)(f, "dgvGoods")
                   Dim row = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("GoodsName").Value) = strGoodsName)
                   dgv.CurrentCell = row.Cells("GoodsName")
                   ClickOK(f)
               End Sub
    End Function

    Private Shared Sub SelectText(cbo As ComboBox, strText As String)
        cbo.SelectedIndex = cbo.Items.Cast(Of Object).ToList.FindIndex(Function(o) o.ToString = strText)
    End Sub

    <Fact>
    Public Sub AnotherSitesPublicRecipeIsCopiedToThisSiteWithItsLines()
        DeleteRecipes("소불고기")
        Dim frm = Open(New frmSelectRecipe("소불고기", False, 0, 0, "", Today))
        Find(Of CheckBox)(frm, "chkPublicTF").Checked = True
        Find(Of Button)(frm, "btnSearch").PerformClick()
        Dim lv = Find(Of ListView)(frm, "lvList")
        Assert.Equal("샘플중학교", lv.Items(0).SubItems(3).Text)

        Dim lstSeen = Answer(DialogResult.Yes)
        ClickOK(frm)
        Assert.Contains(lstSeen, Function(s) s.Contains("복사 하시겠습니까?"))
        Dim dtCopy = Query("SELECT r.RecipeIdx, f.FoodDivName, d.BidGoodsName, d.GoodsIdx FROM TB_Do_Recipe r JOIN TB_Do_Recipe_FoodDiv f ON f.FoodDivIdx = r.FoodDivIdx AND f.MemberIdx = 1 JOIN TB_Do_Recipe_Detail d ON d.RecipeIdx = r.RecipeIdx WHERE r.MemberIdx = 1 AND r.RecipeName = '소불고기' ORDER BY d.DetailIdx")
        Assert.Equal(2, dtCopy.Rows.Count)
        Assert.Equal("반찬", dtCopy.Rows(0)("FoodDivName"))
        Assert.Equal(9101, CInt(dtCopy.Rows(0)("GoodsIdx")))
        Assert.Equal(CInt(dtCopy.Rows(0)("RecipeIdx")), frm.fnGetRecipeIdx)
    End Sub

    <Fact>
    Public Sub RecipePickedAfterTheFirstReturnsItsOwnMealTime()
        DeleteRecipes("시간확인 %")
        Dim strStamp = Now.ToString("HHmmssfff")
        Query("INSERT INTO TB_Do_Recipe (CompanyKey, MemberIdx, RecipeName, FoodDivIdx, TimeDivIdx) VALUES ('" & CompanyKey & "', 1, '시간확인 " & strStamp & " 가', 9003, 9001), ('" & CompanyKey & "', 1, '시간확인 " & strStamp & " 나', 9003, 9003)")
        ' The row's meal time is empty (0): the first recipe is selected on opening, the user then picks the other.
        Dim frm = Open(New frmSelectRecipe("시간확인 " & strStamp, False, 0, 0, "", Today))
        Dim lv = Find(Of ListView)(frm, "lvList")
        Assert.Equal(2, lv.Items.Count)
        lv.SelectedItems.Clear()
        lv.Items(1).Selected = True
        ClickOK(frm)
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        Assert.Equal("시간확인 " & strStamp & " 나", frm.fnGetRecipeName)
        Assert.Equal(9003, frm.fnGetTimeDivIdx)
        Assert.Equal("석식", frm.fnGetTimeDIvName)
        DeleteRecipes("시간확인 %")
    End Sub

    <Fact>
    Public Sub PickersTellAListedRowTakenAfterNewEntryIsNotNew()
        ' 신규입력 chosen, then a listed row taken with Enter in the grid (food type) or a double-click (meal time).
        Dim frmFood = Open(New frmSelectFoodDIvName("밥", False, False))
        Find(Of RadioButton)(frmFood, "rdoNew").Checked = True
        frmFood.GetType.GetMethod("dgvGoods_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmFood, {Find(Of DataGridView)(frmFood, "dgvList"), New KeyEventArgs(Keys.Enter)})
        Assert.Equal(DialogResult.OK, frmFood.DialogResult)
        Assert.Equal(9001, frmFood.fnGetFoodDivIdx)
        Assert.False(frmFood.fnGetNewTF)

        Dim frmTime = Open(New frmSelectTimeDIvName("석식", False, False))
        Find(Of RadioButton)(frmTime, "rdoNew_TRUE").Checked = True
        frmTime.GetType.GetMethod("dgvGoods_CellMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmTime, {Find(Of DataGridView)(frmTime, "dgvList"), New DataGridViewCellMouseEventArgs(0, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))})
        Assert.Equal(DialogResult.OK, frmTime.DialogResult)
        Assert.Equal(9003, frmTime.fnGetTimeDivIdx)
        Assert.False(frmTime.fnGetNewTF)
    End Sub

    <Fact>
    Public Sub RecipeLibraryFindsByKeywordWithServingsAndDeletesTheCheckedOne()
        Dim strName = "삭제용 " & Now.ToString("HHmmssfff")
        Query("INSERT INTO TB_Do_Recipe (CompanyKey, MemberIdx, RecipeName, FoodDivIdx, TimeDivIdx) VALUES ('" & CompanyKey & "', 1, '" & strName & "', 9002, 1101)")

        ' A keyword with one match returns it at once, with the servings given.
        Using frmPick As New frmRecipeSelect(Today, 120, "두부조림")
            Assert.Equal(DialogResult.OK, frmPick.ShowDialog())
            Assert.Equal(9002, frmPick.fnGetRecipeIdx)
            Assert.Equal(120, frmPick.fnGetServingCount)
        End Using

        Dim frm = Open(New frmRecipeSelect(Today, 0, ""))
        Find(Of TextBox)(frm, "txtKeyword").Text = strName
        Find(Of Button)(frm, "btnSearch").PerformClick()
        Dim lv = Find(Of ListView)(frm, "lvList")
        Assert.Equal(1, lv.Items.Count)
        lv.Items(0).Selected = True
        lv.Items(0).Checked = True
        Answer(DialogResult.Yes)
        Find(Of Button)(frm, "btnDelete").PerformClick()
        Assert.Equal(0, lv.Items.Count)
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TB_Do_Recipe WHERE RecipeName = '" & strName & "'")))
    End Sub

    <Fact>
    Public Sub RecipePickerReturnsTheDayItWasOpenedFor()
        ' 메뉴관리 opens the picker with its menu's day and takes the day back on OK.
        Using frmPick As New frmRecipeSelect(#2026-09-14#, 80, "두부조림")
            Assert.Equal(DialogResult.OK, frmPick.ShowDialog())
            Assert.Equal(#2026-09-14#, frmPick.fnGetTargetDate.Date)
        End Using
    End Sub

    <Fact>
    Public Sub AnotherSitesPublicRecipeIsNotDeleted()
        Dim strName = "타사 " & Now.ToString("HHmmssfff")
        Query("INSERT INTO TB_Do_Recipe (CompanyKey, MemberIdx, RecipeName, FoodDivIdx, TimeDivIdx, PublicTF) VALUES ('" & CompanyKey & "', 2, '" & strName & "', 9011, 1102, 1)")
        Dim frm = Open(New frmRecipeSelect(Today, 0, ""))
        Find(Of CheckBox)(frm, "chkPublicTF").Checked = True
        Find(Of TextBox)(frm, "txtKeyword").Text = strName
        Find(Of Button)(frm, "btnSearch").PerformClick()
        Dim lv = Find(Of ListView)(frm, "lvList")
        Assert.Equal("타사", lv.Items(0).SubItems(3).Text)
        lv.Items(0).Selected = True
        lv.Items(0).Checked = True
        Dim lstSeen = Answer(DialogResult.Yes, intCount:=2)
        Find(Of Button)(frm, "btnDelete").PerformClick()
        Assert.Contains(lstSeen, Function(s) s.Contains("삭제할 수 없는 정보입니다."))
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TB_Do_Recipe WHERE RecipeName = '" & strName & "'")))
        Query("DELETE FROM TB_Do_Recipe WHERE MemberIdx = 2 AND RecipeName = '" & strName & "'")
    End Sub

    <Fact>
    Public Sub RecipeIsRegisteredWithMatchedGoodsEditedAndAnotherSitesOpensReadOnly()
        DeleteRecipes("두부국 %")
        Dim strName = "두부국 " & Now.ToString("HHmmssfff")
        Dim frm = Open(New frmRecipeReg(0, False))
        Find(Of TextBox)(frm, "txtRecipeName").Text = strName
        SelectText(Find(Of ComboBox)(frm, "cboFoodDivIdx"), "국")
        SelectText(Find(Of ComboBox)(frm, "cboTimeDivIdx"), "중식")
        Dim dgv = Find(Of DataGridView)(frm, "dgvGoods")
        Type(dgv, 0, "BidGoodsName", "두부")
        Answer(DialogResult.OK, PickGoods("두부"))
        Type(dgv, 0, "GoodsName", "두부")
        Assert.Equal("500g", dgv.Rows(0).Cells("GoodsStd").Value)
        Type(dgv, 0, "GoodsCount", "0.2")
        Type(dgv, 1, "BidGoodsName", "호박")
        Answer(DialogResult.OK, PickGoods("애호박"))
        Type(dgv, 1, "GoodsName", "애호박")
        Type(dgv, 1, "GoodsCount", "0.1")
        ClickOK(frm)
        Dim strLines = "SELECT GROUP_CONCAT(CONCAT(d.BidGoodsName, ':', d.GoodsIdx, ':', CAST(d.GoodsCountOne AS DOUBLE)) ORDER BY d.DetailIdx) FROM TB_Do_Recipe r JOIN TB_Do_Recipe_Detail d ON d.RecipeIdx = r.RecipeIdx WHERE r.MemberIdx = 1 AND r.RecipeName = '" & strName & "'"
        Assert.Equal("두부:9103:0.2,호박:9104:0.1", Scalar(strLines))

        ' Edited: the lines saved again replace the old ones.
        Dim intRecipeIdx = CInt(Scalar("SELECT RecipeIdx FROM TB_Do_Recipe WHERE RecipeName = '" & strName & "'"))
        Dim frmEdit = Open(New frmRecipeReg(intRecipeIdx, False))
        Dim dgvEdit = Find(Of DataGridView)(frmEdit, "dgvGoods")
        Assert.Equal("두부", dgvEdit.Rows(0).Cells("BidGoodsName").Value)
        Type(dgvEdit, 0, "GoodsCount", "0.3")
        ClickOK(frmEdit)
        Assert.Equal("두부:9103:0.3,호박:9104:0.1", Scalar(strLines))

        ' Site 2's recipe can be looked at, not saved.
        Dim frmOther = Open(New frmRecipeReg(9011, False))
        Assert.Equal("소불고기", Find(Of TextBox)(frmOther, "txtRecipeName").Text)
        Assert.False(Find(Of Button)(frmOther, "btnOK").Enabled)
    End Sub

    <Fact>
    Public Sub RecipeOpenedShowsTheTotalsOfItsLines()
        ' 흰밥: 쌀 0.1 at the goods' price.
        Dim frm = Open(New frmRecipeReg(9001, False))
        Dim dgv = Find(Of DataGridView)(frm, "dgvGoods")
        Dim dblSum = dgv.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Sum(Function(r) DF.fnFormatInteger(CStr(r.Cells("GoodsPriceSum").Value)))
        Assert.True(dblSum > 0)
        Assert.Equal(dblSum, Find(Of VistaBox)(frm, "txtTotPrice").fnMoneyValue)
        Assert.Equal(0.1, Find(Of VistaBox)(frm, "txtTotCount").fnMoneyValue)
    End Sub

    <Fact>
    Public Sub FoodTypeIsAddedAndDeletedInMenuSettingsAndAMealTimeMadeFromThePicker()
        Query("DELETE FROM TB_Do_Recipe_FoodDiv WHERE MemberIdx = 1 AND FoodDivName LIKE '후식%'")
        Dim strFood = "후식" & Now.ToString("HHmmssfff")
        Dim frm = Open(New frmRecipeDivCfg("FoodDiv"))
        Find(Of TextBox)(frm, "txtFoodDivName").Text = strFood
        Find(Of Button)(frm, "btnFoodDivSave").PerformClick()
        Dim lv = Find(Of ListView)(frm, "lvFoodDiv")
        lv.SelectedItems.Clear()
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TB_Do_Recipe_FoodDiv WHERE MemberIdx = 1 AND FoodDivName = '" & strFood & "'")))
        lv.Items.Cast(Of ListViewItem).First(Function(i) i.Text = strFood).Selected = True
        Answer(DialogResult.Yes)
        Find(Of Button)(frm, "btnFoodDivDelete").PerformClick()
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TB_Do_Recipe_FoodDiv WHERE FoodDivName = '" & strFood & "'")))

        ' A food type in use is refused with the code's message.
        lv.SelectedItems.Clear()
        lv.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "밥").Selected = True
        Dim lstSeen = Answer(DialogResult.Yes, intCount:=2)
        Find(Of Button)(frm, "btnFoodDivDelete").PerformClick()
        Assert.Contains(lstSeen, Function(s) s.Contains("사용된 정보입니다"))

        ' The meal-time picker of the menu grid saves a typed new name at once (auto-save).
        Dim strTime = "간식" & Now.ToString("HHmmssfff")
        Using frmPicker As New frmSelectTimeDIvName(strTime, True, False)
            Assert.Equal(DialogResult.OK, frmPicker.ShowDialog())
            Assert.Equal(strTime, Scalar("SELECT TimeDivName FROM TB_Do_Recipe_TimeDiv WHERE TimeDivIdx = " & frmPicker.fnGetTimeDivIdx))
        End Using
        Query("DELETE FROM TB_Do_Recipe_TimeDiv WHERE TimeDivName = '" & strTime & "'")
    End Sub

    <Fact>
    Public Sub MenuWorkbookIsImportedWithPastedAmountsAsRecipesAndADaysMenu()
        Dim dtDay = Today.AddDays(40)
        ClearDay(dtDay)
        DeleteRecipes("미역국%")
        DeleteRecipes("호박볶음%")
        Dim strStamp = Now.ToString("HHmmssfff")
        Dim strDay = dtDay.ToString("yyyy-MM-dd")
        ' A workbook made by hand (through the Excel stand-in): three ingredient rows of two new dishes, the
        ' amounts still empty.
        Dim frm = OpenWorkbook("menu" & strStamp, {"중식|국|" & strDay & "|미역국" & strStamp & "|미역|건|kg||200",
                                                   "중식|국|" & strDay & "|미역국" & strStamp & "|두부|부침용|모||200",
                                                   "중식|반찬|" & strDay & "|호박볶음" & strStamp & "|애호박||개||200"})
        Dim dgv = Find(Of DataGridView)(frm, "dgvExcel")
        Assert.Equal(3, dgv.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        Dim dgvColumn = Find(Of DataGridView)(frm, "dgvColumn")
        Dim strMapping = {"1", "2", "3", "4", "5", "6", "7", "", "8", "9", ""}
        For j As Integer = 0 To strMapping.Length - 1
            Type(dgvColumn, j, "ExcelColumn", strMapping(j))
        Next
        Assert.Equal("BidGoodsName", dgv.Columns(4).Name)

        ' The amounts pasted from the clipboard into the 1인단량 column (Ctrl+V on the grid).
        Clipboard.SetText("0.005" & vbCrLf & "0.05" & vbCrLf & "0.1")
        dgv.ClearSelection()
        dgv.CurrentCell = dgv.Rows(0).Cells(7)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv, {New KeyEventArgs(Keys.Control Or Keys.V)})
        Assert.Equal("0.1", dgv.Rows(2).Cells(7).Value.ToString)

        Dim lstSeen = SaveWorkbook(frm)
        Assert.Contains(lstSeen, Function(s) s.Contains("저장하시겠습니까?"))

        Dim dtMenu = Query("SELECT r.RecipeName, f.FoodDivName, x.BidGoodsName, CAST(x.GoodsCountOne AS DOUBLE) AS GoodsCountOne, md.ServingCount FROM TB_Do_Menu m JOIN TB_Do_Menu_Detail md ON md.MenuIdx = m.MenuIdx JOIN TB_Do_Menu_DetailRecipe x ON x.DetailIdx = md.DetailIdx JOIN TB_Do_Recipe r ON r.RecipeIdx = md.RecipeIdx LEFT JOIN TB_Do_Recipe_FoodDiv f ON f.FoodDivIdx = r.FoodDivIdx WHERE m.MemberIdx = 1 AND m.DoDate = '" & strDay & "' ORDER BY x.RecipeDetailIdx")
        Assert.Equal(3, dtMenu.Rows.Count)
        Assert.Equal("미역국" & strStamp, dtMenu.Rows(0)("RecipeName"))
        Assert.Equal("국", dtMenu.Rows(0)("FoodDivName"))
        Assert.Equal("두부", dtMenu.Rows(1)("BidGoodsName"))
        Assert.Equal(0.05, CDbl(dtMenu.Rows(1)("GoodsCountOne")))
        Assert.Equal("호박볶음" & strStamp, dtMenu.Rows(2)("RecipeName"))
        Assert.Equal(200D, CDec(dtMenu.Rows(2)("ServingCount")))
    End Sub

    <Fact>
    Public Sub MenuWorkbookDishAtLunchAndDinnerOfOneDayGoesIntoBothMenus()
        Dim dtDay = Today.AddDays(44)
        ClearDay(dtDay)
        DeleteRecipes("콩나물국%")
        Dim strStamp = Now.ToString("HHmmssfff")
        Dim strDay = dtDay.ToString("yyyy-MM-dd")
        ' One dish served at 중식 and at 석식 of the same day.
        Dim frm = OpenWorkbook("menu2" & strStamp, {"중식|국|" & strDay & "|콩나물국" & strStamp & "|콩나물||kg|0.05|200",
                                                    "석식|국|" & strDay & "|콩나물국" & strStamp & "|콩나물||kg|0.05|150"})
        Dim dgvColumn = Find(Of DataGridView)(frm, "dgvColumn")
        Dim strMapping = {"1", "2", "3", "4", "5", "6", "7", "", "8", "9", ""}
        For j As Integer = 0 To strMapping.Length - 1
            Type(dgvColumn, j, "ExcelColumn", strMapping(j))
        Next

        SaveWorkbook(frm)

        ' Each meal's menu holds the dish.
        Dim dtMenu = Query("SELECT t.TimeDivName, r.RecipeName FROM TB_Do_Menu m JOIN TB_Do_Menu_Detail md ON md.MenuIdx = m.MenuIdx JOIN TB_Do_Recipe r ON r.RecipeIdx = md.RecipeIdx JOIN TB_Do_Recipe_TimeDiv t ON t.TimeDivIdx = m.TimeDivIdx WHERE m.MemberIdx = 1 AND m.DoDate = '" & strDay & "' ORDER BY t.OrderNumber")
        Assert.Equal({"중식", "석식"}, dtMenu.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("TimeDivName"))))
        Assert.All(dtMenu.Rows.Cast(Of DataRow), Sub(r) Assert.Equal("콩나물국" & strStamp, r("RecipeName")))
    End Sub

    <Fact>
    Public Sub MenuWorkbookLinesPastedBelowTheSheetGetRowsOfTheirOwn()
        Dim strStamp = Now.ToString("HHmmssfff")
        Dim strDay = Today.AddDays(45).ToString("yyyy-MM-dd")
        Dim frm = OpenWorkbook("menu3" & strStamp, {"중식|국|" & strDay & "|미역국|미역|건|kg||200",
                                                    "중식|밥|" & strDay & "|흰밥|백미||kg||200"})
        Dim dgv = Find(Of DataGridView)(frm, "dgvExcel")

        ' Three amounts copied from Excel (the copy ends in a line break) pasted from the first row: the third
        ' gets a row of its own below the sheet's two.
        Clipboard.SetText("0.01" & vbCrLf & "0.02" & vbCrLf & "0.03" & vbCrLf)
        dgv.ClearSelection()
        dgv.CurrentCell = dgv.Rows(0).Cells(7)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv, {New KeyEventArgs(Keys.Control Or Keys.V)})
        Dim lstRows = dgv.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList
        Assert.Equal({"0.01", "0.02", "0.03"}, lstRows.Select(Function(r) r.Cells(7).Value.ToString))
    End Sub

End Class
