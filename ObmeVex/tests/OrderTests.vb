''' <summary>
''' 발주등록 in both layouts, the goods search (F3 and picker) and partners, as a user runs them, against the
''' seeded goods 701-704 and partner 701. Each test makes its own orders on a delivery day a week ahead (the
''' classic ones are deleted again; the new layout's stay, accepted).
''' </summary>
Public Class OrderTests

    ''' <summary>A week ahead, past the seeded holidays: every ordering rule lets it through.</summary>
    Private Shared ReadOnly DeliveryDay As Date = NextOpenDay(Today.AddDays(7))

    Private Shared Function NextOpenDay(dt As Date) As Date
        Do While dt.ToString("MM-dd") = "12-25" OrElse dt.ToString("MM-dd") = "01-01"
            dt = dt.AddDays(1)
        Loop
        Return dt
    End Function

    ''' <summary>Types into a grid cell as a user does: the editor takes the text and the control's own end-of-edit
    ''' handler runs (run here when Mono's grid does not raise CellEndEdit, as for its new row).</summary>
    Private Shared Sub TypeInto(owner As Control, strHandler As String, row As DataGridViewRow, strColumn As String, strText As String)
        Dim dgv = row.DataGridView
        Dim intRow = row.Index
        Dim intEnded = 0
        Dim handler As DataGridViewCellEventHandler = Sub(s, e) intEnded += 1
        AddHandler dgv.CellEndEdit, handler
        dgv.CurrentCell = row.Cells(strColumn)
        dgv.BeginEdit(True)
        dgv.EditingControl.Text = strText
        dgv.NotifyCurrentCellDirty(True)
        dgv.EndEdit()
        RemoveHandler dgv.CellEndEdit, handler
        If intEnded = 0 Then
            owner.GetType.GetMethod(strHandler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(owner,
                New Object() {dgv, New DataGridViewCellEventArgs(dgv.Columns(strColumn).Index, intRow)})
        End If
    End Sub

    ''' <summary>Answers the goods picker the next line's name opens: OK on the first goods found (stopped goods
    ''' included when asked). Returns the goods it listed.</summary>
    Private Shared Function PickFirstGoods(Optional blnStoppedTF As Boolean = False) As List(Of String)
        Dim lstGoods As New List(Of String)
        Dim blnSearched As Boolean = Not blnStoppedTF
        Reply(DialogResult.OK, Function(frm)
                                   If Not blnSearched Then
                                       Find(Of CheckBox)(frm, "chkProcessTF").Checked = True
                                       Find(Of Button)(frm, "btnSearch").PerformClick()
                                       blnSearched = True
                                   End If
                                   Dim dgv = Find(Of DataGridView)(frm, "dgvGoods")
                                   If dgv.Rows.Count = 0 Then Return False
                                   ' The click on the first goods (Mono raises no CurrentCellChanged for the cell already current).
                                   dgv.CurrentCell = dgv.Rows(0).Cells("GoodsName")
                                   frm.GetType.GetMethod("dgvGoods_CurrentCellChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, New Object() {dgv, EventArgs.Empty})
                                   If DirectCast(frm, frmGoodsSearch).fnGetGoodsIdx = 0 Then Return False
                                   lstGoods.AddRange(dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("GoodsName").Value)))
                                   Find(Of Button)(frm, "btnOK").PerformClick()
                                   Return True
                               End Function, blnPickerTF:=True)
        Return lstGoods
    End Function

    ''' <summary>
    ''' Session.Answer for windows still on screen, from a watcher thread that hands the answer to the window's own
    ''' thread: under Mono a dialog closed with its result (the picker) stays among the open modal forms, and while
    ''' 발주등록 is up the UI thread's timers hardly tick. The watcher ends with the test (DialogGuard); a hand-over that
    ''' is not taken within 5 s is made again, and an act that throws counts as not done.
    ''' </summary>
    Friend Shared Function Reply(result As DialogResult, Optional act As Func(Of Form, Boolean) = Nothing, Optional intCount As Integer = 1,
                                  Optional blnPickerTF As Boolean = False) As List(Of String)
        Dim lstSeen As New List(Of String)
        Dim intGeneration = DialogGuard.Generation
        Dim watcher As New Threading.Thread(
            Sub()
                Do While intCount > 0 AndAlso intGeneration = DialogGuard.Generation
                    Threading.Thread.Sleep(200)
                    Dim frm As Form = Nothing
                    Try
                        frm = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not f.IsDisposed AndAlso
                                                                                  (TypeOf f Is frmGoodsSearch) = blnPickerTF)
                    Catch ex As InvalidOperationException
                    End Try
                    If frm Is Nothing Then Continue Do
                    Dim blnDone As Boolean = False
                    Dim ar = frm.BeginInvoke(Sub()
                                                 If Not frm.Visible OrElse intGeneration <> DialogGuard.Generation Then Return
                                                 lstSeen.Add(DialogGuard.Describe(frm))
                                                 Try
                                                     If act IsNot Nothing AndAlso Not act(frm) Then Return
                                                 Catch ex As Exception
                                                     lstSeen.Add(ex.Message)
                                                     Return
                                                 End Try
                                                 If frm.DialogResult = DialogResult.None Then frm.DialogResult = result
                                                 blnDone = True
                                             End Sub)
                    If Not ar.AsyncWaitHandle.WaitOne(5000) Then Continue Do
                    If blnDone Then intCount -= 1
                    Threading.Thread.Sleep(300)
                Loop
            End Sub) With {.IsBackground = True}
        watcher.Start()
        Return lstSeen
    End Function

    ''' <summary>A click on one of Quariza's small picture buttons (a UserControl: no PerformClick).</summary>
    Private Shared Sub ClickMini(btn As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(btn, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>발주처: the partner search from 발주등록 for "한빛", the seeded partner picked.</summary>
    Private Shared Sub PickPartner(frm As frmEstimateReg)
        Find(Of TextBox)(frm, "txtCompanyNickName").Text = "한빛"
        Reply(DialogResult.OK, Function(f)
                                   Find(Of Button)(f, "btnSelect").PerformClick()
                                   Return True
                               End Function)
        ClickMini(Find(Of Control)(frm, "btnMember"))
    End Sub

    ''' <summary>The member's orders of this month as 발주등록 lists them (title, status).</summary>
    Private Shared Function Orders(strTitle As String) As DataRow()
        Dim dt = DF.fnGetExecProcSELECT(False, VARS_DBCONNECT.ConnectionStringFood, "OrderTests", "USP_Do_Estimate_SELECT_For_Order", New SqlClient.SqlParameter() {
            New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
            New SqlClient.SqlParameter("@StartDate", Today.AddDays(-1)), New SqlClient.SqlParameter("@EndDate", Today.AddDays(60)),
            New SqlClient.SqlParameter("@EstimateStatus", ""), New SqlClient.SqlParameter("@Keyword", strTitle)})
        Return dt.Select()
    End Function

    Private Shared Function OpenClassic() As frmEstimateReg
        Dim frm As New frmEstimateReg
        frm.Show()
        Return frm
    End Function

    ''' <summary>Enters one line (goods by name through the picker, count, delivery day) on 발주등록 (classic).</summary>
    Private Shared Sub AddClassicLine(frm As frmEstimateReg, strGoods As String, strCount As String, Optional blnStoppedTF As Boolean = False)
        Dim uc = Find(Of ucGoodsList)(frm, "UcGoodsList1")
        Dim dgv = uc.fnGetDGV
        Dim intRow = dgv.Rows.Count - 1
        ' The first cell typed into makes the grid's new row a line; the picker then fills it and its day.
        TypeInto(uc, "dgvPlace_CellEndEdit", dgv.Rows(intRow), "ReserveDate", DeliveryDay.ToString("yyyy-MM-dd"))
        Dim lstSeen = PickFirstGoods(blnStoppedTF)
        TypeInto(uc, "dgvPlace_CellEndEdit", dgv.Rows(intRow), "GoodsName", strGoods)
        Dim row = dgv.Rows(intRow)
        Assert.True(CInt(row.Cells("GoodsIdx").Value) > 0, "picker: " & String.Join(" | ", lstSeen))
        TypeInto(uc, "dgvPlace_CellEndEdit", row, "ReserveDate", DeliveryDay.ToString("yyyy-MM-dd"))
        TypeInto(uc, "dgvPlace_CellEndEdit", row, "GoodsCount", strCount)
    End Sub

    ''' <summary>Logs in, saves a one-line order of the title on 발주등록 (classic) and selects it in the list.</summary>
    Private Shared Function SavedClassicOrder(strTitle As String, strGoods As String, strCount As String) As frmEstimateReg
        Assert.True(LogIn())
        Dim frm = OpenClassic()
        AddClassicLine(frm, strGoods, strCount)
        Find(Of TextBox)(frm, "txtEstimateTitle").Text = strTitle
        Find(Of Button)(frm, "btnParentSave").PerformClick()
        SelectOrder(frm, strTitle)
        Return frm
    End Function

    Private Shared Sub SelectOrder(frm As frmEstimateReg, strTitle As String)
        Dim lv = Find(Of ListView)(frm, "lvList")
        For Each it As ListViewItem In lv.Items
            it.Selected = it.SubItems.Cast(Of ListViewItem.ListViewSubItem).Any(Function(s) s.Text = strTitle)
        Next
    End Sub

    <Fact>
    Public Sub ClassicOrderIsSavedAcceptedListedAndDeleted()
        Assert.True(LogIn())
        Dim strTitle = "classic " & Now.Ticks
        Dim frm = OpenClassic()
        AddClassicLine(frm, "햇양파", "4")
        Assert.Equal("10,000", Find(Of ucGoodsList)(frm, "UcGoodsList1").fnGetDGV.Rows(0).Cells("GoodsPriceSum").Value)
        Find(Of TextBox)(frm, "txtEstimateTitle").Text = strTitle
        Find(Of Button)(frm, "btnParentSave").PerformClick()

        ' The company accepts orders itself: the order is saved and confirmed (확인) at once.
        Dim rows = Orders(strTitle)
        Assert.Single(rows)
        Assert.Equal("B", rows(0)("EstimateStatus"))

        SelectOrder(frm, strTitle)
        Assert.Equal(1, Find(Of ucGoodsList)(frm, "UcGoodsList1").fnGetDGV.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        Reply(DialogResult.Yes, intCount:=1)
        Find(Of Button)(frm, "btnParentDelete").PerformClick()
        Assert.Empty(Orders(strTitle))
        frm.Close()
    End Sub

    <Fact>
    Public Sub ClassicOrderLinesArePrintedAndExported()
        Dim strTitle = "print " & Now.Ticks
        Dim frm = SavedClassicOrder(strTitle, "햇양파", "4")

        ' 출력: the print settings (OK), then the preview of the order's lines.
        Dim intPages = -1
        Reply(DialogResult.Cancel, Function(f)
                                       If TypeOf f Is PrintPreviewDialog Then intPages = InboundTests.PreviewPages(f).Length Else Find(Of Button)(f, "btnOk").PerformClick()
                                       Return True
                                   End Function, intCount:=2)
        Find(Of Button)(frm, "btnParentPrint").PerformClick()
        Assert.True(intPages >= 1)

        ' 엑셀: the lines go to the file named in the save dialog, comma-separated in the Korean code page; no
        ' program here opens .xls files, which the code tells in a message box.
        Dim strFile = IO.Path.Combine(IO.Path.GetTempPath(), "order-lines.xls")
        IO.File.Delete(strFile)
        Reply(DialogResult.OK, Function(f)
                                   If f.GetType.FullName <> "System.Windows.Forms.CommonDialog+DialogForm" Then Return True
                                   AllControls(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = strFile
                                   AllControls(f).OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
                                   Return True
                               End Function, intCount:=2)
        Find(Of Button)(frm, "btnParentExcel").PerformClick()
        Assert.Contains("햇양파", IO.File.ReadAllText(strFile, Text.Encoding.GetEncoding(949)))
        Reply(DialogResult.Yes)
        Find(Of Button)(frm, "btnParentDelete").PerformClick()
        frm.Close()
    End Sub

    <Fact>
    Public Sub ClassicOrderLineWhoseNameIsClearedIsDeletedOnSave()
        Assert.True(LogIn())
        Dim strTitle = "cleared " & Now.Ticks
        Dim frm = OpenClassic()
        AddClassicLine(frm, "햇양파", "4")
        AddClassicLine(frm, "진간장", "2")
        Find(Of TextBox)(frm, "txtEstimateTitle").Text = strTitle
        Find(Of Button)(frm, "btnParentSave").PerformClick()
        SelectOrder(frm, strTitle)
        Dim uc = Find(Of ucGoodsList)(frm, "UcGoodsList1")
        Dim dgv = uc.fnGetDGV
        Assert.Equal(2, dgv.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))

        ' The first line's name cleared and 삭제 confirmed: the line goes, and the save deletes it from the order.
        Reply(DialogResult.Yes)
        TypeInto(uc, "dgvPlace_CellEndEdit", dgv.Rows(0), "GoodsName", "")
        Assert.Equal(1, dgv.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        Find(Of Button)(frm, "btnParentSave").PerformClick()
        Assert.Equal("703", CStr(StandInDb.Scalar("SELECT GROUP_CONCAT(d.GoodsIdx) FROM TB_Estimate e JOIN TB_Estimate_Detail d ON d.CompanyKey = e.CompanyKey AND d.DateIdx = e.DateIdx AND d.EstimateIdx = e.EstimateIdx WHERE e.EstimateTitle = '" & strTitle & "'")))
        frm.Close()
        frm = OpenClassic()
        SelectOrder(frm, strTitle)
        Reply(DialogResult.Yes)
        Find(Of Button)(frm, "btnParentDelete").PerformClick()
        Assert.Empty(Orders(strTitle))
        frm.Close()
    End Sub

    <Fact>
    Public Sub ClassicOrderIsCopiedToAnotherDay()
        Dim strTitle = "copy " & Now.Ticks
        Dim frm = SavedClassicOrder(strTitle, "진간장", "2")

        ' 발주 복사: the delivery day is picked in frmSelectDate; saving makes a second order.
        Reply(DialogResult.OK, Function(f)
                                   If TypeOf f Is frmSelectDate Then Find(Of DateTimePicker)(f, "dtpDate").Value = NextOpenDay(DeliveryDay.AddDays(1))
                                   Return True
                               End Function, intCount:=2)
        Find(Of Button)(frm, "btnCopy").PerformClick()
        Find(Of TextBox)(frm, "txtEstimateTitle").Text = strTitle & " b"
        Find(Of Button)(frm, "btnParentSave").PerformClick()
        ' Both orders stand confirmed (확인): saving the copy leaves the original's acceptance alone.
        Assert.Equal({"B", "B"}, Orders(strTitle).Select(Function(r) CStr(r("EstimateStatus"))).ToArray())

        For Each strEach In {strTitle, strTitle & " b"}
            SelectOrder(frm, strEach)
            Reply(DialogResult.Yes)
            Find(Of Button)(frm, "btnParentDelete").PerformClick()
        Next
        Assert.Empty(Orders(strTitle))
        frm.Close()
    End Sub

    <Fact>
    Public Sub StoppedGoodsAreRefusedWithTheCodesMessage()
        Assert.True(LogIn())
        Dim frm = OpenClassic()
        ' 쪽파 is stopped (Process B): the price check (the table-valued parameter call) marks the line.
        AddClassicLine(frm, "쪽파", "1", True)
        Dim lstSeen = Reply(DialogResult.OK)
        Find(Of Button)(frm, "btnParentSave").PerformClick()
        Reply(DialogResult.No)
        frm.Close()
        Assert.Contains(lstSeen, Function(s) s.Contains("중지 상품"))
    End Sub

    <Fact>
    Public Sub ClassicOrderRefusedOnClosingStaysOpenWithItsLine()
        Assert.True(LogIn())
        Dim frm = OpenClassic()
        ' A count of 0 is refused by the save; closing asks to save (Yes), the refusal is shown and the window stays.
        AddClassicLine(frm, "햇양파", "0")
        Dim lstSeen = Reply(DialogResult.Yes, intCount:=2)
        frm.Close()
        Assert.Contains(lstSeen, Function(s) s.Contains("수량을 0일수 없습니다"))
        Assert.False(frm.IsDisposed)
        Assert.Equal(1, Find(Of ucGoodsList)(frm, "UcGoodsList1").fnGetDGV.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        Reply(DialogResult.No)
        frm.Close()
    End Sub

    <Fact>
    Public Sub PartnerIsFoundPickedAndRegisteredWithItsMap()
        Assert.True(LogIn())
        ' 발주처: the partner search from 발주등록 finds the seeded partner and hands it back.
        Dim frm = OpenClassic()
        PickPartner(frm)
        Assert.Equal("한빛식자재", Find(Of TextBox)(frm, "txtCompanyNickName").Text)
        Reply(DialogResult.No)
        frm.Close()

        ' A new partner with its address and meal time; the map opens on that address.
        Dim strName = "거래처 " & Now.Ticks
        Dim frmReg As New frmMemberRegPopup(0)
        frmReg.Show()
        Find(Of TextBox)(frmReg, "txtCompanyNickname").Text = strName
        Find(Of TextBox)(frmReg, "txtAddress1").Text = "서울특별시 중구 세종대로 110"
        Find(Of ListView)(frmReg, "lvTimeDiv").Items(0).Checked = True
        Find(Of Button)(frmReg, "btnOK").PerformClick()
        Assert.Equal(DialogResult.OK, frmReg.DialogResult)
        Dim dt = DF.fnGetExecProcSELECT(False, VARS_DBCONNECT.ConnectionStringFood, "OrderTests", "USP_Member_Agency_SELECT", New SqlClient.SqlParameter() {
            New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
            New SqlClient.SqlParameter("@Process", ""), New SqlClient.SqlParameter("@Keyword", strName)})
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("서울특별시 중구 세종대로 110", dt.Rows(0)("Address1"))

        ClickMini(Find(Of Control)(frmReg, "btnMap"))
        Dim frmMapOpen = Application.OpenForms.OfType(Of frmMap).Single()
        Assert.Equal("서울특별시 중구 세종대로 110 ", frmMapOpen.GetType.GetField("strAddress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frmMapOpen))
        frmMapOpen.Close()
        frmReg.Close()
    End Sub

    <Fact>
    Public Sub OrderForAPartnerIsListedReopenedAndDeleted()
        Assert.True(LogIn())
        Dim strTitle = "partner " & Now.Ticks
        Dim frm = OpenClassic()
        PickPartner(frm)
        AddClassicLine(frm, "햇양파", "4")
        Find(Of TextBox)(frm, "txtEstimateTitle").Text = strTitle
        Find(Of Button)(frm, "btnParentSave").PerformClick()

        ' Saved under the partner, the order stays in 발주등록's list, opens there with its line and is deleted.
        SelectOrder(frm, strTitle)
        Assert.Equal(1, Find(Of ListView)(frm, "lvList").SelectedItems.Count)
        Assert.Equal(1, Find(Of ucGoodsList)(frm, "UcGoodsList1").fnGetDGV.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        Reply(DialogResult.Yes)
        Find(Of Button)(frm, "btnParentDelete").PerformClick()
        Assert.Equal(0, StandInDb.Query("SELECT 1 FROM TB_Estimate WHERE MemberIdx = 701 AND EstimateTitle = '" & strTitle & "'").Rows.Count)
        frm.Close()
    End Sub

    <Fact>
    Public Sub GoodsQuickSearchFindsGoodsAndShowsThePictureRegisteredForThem()
        Assert.True(LogIn())
        Dim strPicture = IO.Path.Combine(IO.Path.GetTempPath, "goods-picture.png")
        Using bmp As New Drawing.Bitmap(40, 30)
            Drawing.Graphics.FromImage(bmp).Clear(Drawing.Color.OrangeRed)
            bmp.Save(strPicture, Drawing.Imaging.ImageFormat.Png)
        End Using
        If IO.Directory.Exists("Image") Then IO.Directory.Delete("Image", True)

        ' 상품 빠른조회 (F3) as the main window opens it (modeless, without the OK button), for the delivery day; 햇양파
        ' found and picked.
        Dim OpenOnOnion = Function()
                              Dim frmSearch As New frmGoodsSearch("", Now, 100000, "", False, False, False, False, False, Nothing, "")
                              frmSearch.Show()
                              Find(Of DateTimePicker)(frmSearch, "dtpDate").Value = DeliveryDay
                              Find(Of TextBox)(frmSearch, "txtKeyword").Text = "양파"
                              Find(Of Button)(frmSearch, "btnSearch").PerformClick()
                              Dim dgvGoods = Find(Of DataGridView)(frmSearch, "dgvGoods")
                              dgvGoods.CurrentCell = dgvGoods.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("GoodsName").Value) = "햇양파").Cells("GoodsName")
                              frmSearch.GetType.GetMethod("dgvGoods_CurrentCellChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmSearch, New Object() {dgvGoods, EventArgs.Empty})
                              Return frmSearch
                          End Function
        Dim frm = OpenOnOnion()
        ' Open for ordering on that day: the name keeps the grid's colour (only closed goods get CloseColor).
        Assert.True(IsDBNull(Find(Of DataGridView)(frm, "dgvGoods").CurrentRow.Cells("CloseColor").Value))

        ' 사진 등록 from the first picture's menu: the file chosen, 저장 answered, the upload to the file host.
        Dim pic = Find(Of PictureBox)(frm, "picPartImage1")
        ' (Mono's menu learns the control it opened on from the right click only; here it is told, as that click does.)
        GetType(ContextMenuStrip).GetMethod("SetSourceControl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pic.ContextMenuStrip, {pic})
        pic.ContextMenuStrip.Show(pic, Drawing.Point.Empty)
        Dim lstSeen = Reply(DialogResult.Yes, Function(f)
                                    If TypeOf f Is Quariza.frmUploadFile Then Return False
                                    If f.GetType.FullName <> "System.Windows.Forms.CommonDialog+DialogForm" Then Return True
                                    AllControls(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = strPicture
                                    AllControls(f).OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                                    Return True
                                End Function, intCount:=2)
        DirectCast(pic.ContextMenuStrip.Items("mnuPicReg"), ToolStripMenuItem).PerformClick()
        pic.ContextMenuStrip.Close()
        Assert.True(CStr(Find(Of DataGridView)(frm, "dgvGoods").CurrentRow.Cells("Image1").Value).EndsWith("/Goods_701_1.jpg"), String.Join(" | ", lstSeen))
        frm.Close()

        ' Found again, the picture comes from the file host.
        IO.Directory.Delete("Image", True)
        frm = OpenOnOnion()
        pic = Find(Of PictureBox)(frm, "picPartImage1")
        Dim dtEnd = Now.AddSeconds(15)
        Do While pic.Image Is Nothing AndAlso Now < dtEnd
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Assert.NotNull(pic.Image)
        frm.Close()
    End Sub

    ''' <summary>Opens 발주등록 (new layout), enters one line of 한우 (count 3, title given) and saves it.</summary>
    Private Shared Function OpenNewLayoutWithSavedLine(strTitle As String) As frmEstimateReg2
        Dim frm As New frmEstimateReg2
        frm.Show()
        Dim dgv = Find(Of DataGridView)(frm, "dgvGoods")
        ' A line typed into the grid's last row: the first value makes it a line (Mono's grid drops it), typed again.
        Dim intRow = dgv.Rows.Count - 1
        For intTimes = 1 To 2
            TypeInto(frm, "dgvBidDetail_CellEndEdit", dgv.Rows(intRow), "ReserveDate", DeliveryDay.ToString("yyyy-MM-dd"))
        Next
        Dim row = dgv.Rows(intRow)
        PickFirstGoods()
        TypeInto(frm, "dgvBidDetail_CellEndEdit", row, "GoodsName", "한우")
        Assert.Equal(702, CInt(row.Cells("GoodsIdx").Value))
        TypeInto(frm, "dgvBidDetail_CellEndEdit", row, "GoodsCount", "3")
        TypeInto(frm, "dgvBidDetail_CellEndEdit", row, "EstimateTitle", strTitle)
        Dim lstSeen = Reply(DialogResult.Yes, intCount:=2)
        Find(Of Button)(frm, "btnParentSave").PerformClick()
        Assert.Contains(lstSeen, Function(s) s.Contains("저장되었습니다"))
        Return frm
    End Function

    ''' <summary>Types a new count into the listed line of the title, ticks it alone and saves.</summary>
    Private Shared Sub SaveChangedCount(frm As frmEstimateReg2, strTitle As String, strCount As String)
        Dim line = ListedLine(frm, strTitle)
        TypeInto(frm, "dgvBidDetail_CellEndEdit", line, "GoodsCount", strCount)
        SelectOnly(line)
        Reply(DialogResult.Yes, intCount:=2)
        Find(Of Button)(frm, "btnParentSave").PerformClick()
    End Sub

    ''' <summary>Lists again and shows the delivery day; returns the line of the title (Nothing when gone).</summary>
    Private Shared Function ListedLine(frm As frmEstimateReg2, strTitle As String) As DataGridViewRow
        ClickMini(Find(Of Control)(frm, "btnSearch"))
        Dim dgvDate = Find(Of DataGridView)(frm, "dgvDate")
        dgvDate.CurrentCell = dgvDate.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("memReserveDate").Value) = DeliveryDay.ToString("yyyy-MM-dd")).Cells("memReserveDate")
        Return Find(Of DataGridView)(frm, "dgvGoods").Rows.Cast(Of DataGridViewRow).SingleOrDefault(Function(r) Not r.IsNewRow AndAlso CStr(r.Cells("EstimateTitle").Value) = strTitle)
    End Function

    ''' <summary>Ticks 선택 on the one line only.</summary>
    Private Shared Sub SelectOnly(line As DataGridViewRow)
        For Each r As DataGridViewRow In line.DataGridView.Rows
            If Not r.IsNewRow Then r.Cells("SelectTF").Value = (r Is line)
        Next
    End Sub

    <Fact>
    Public Sub NewLayoutOrderIsSavedAcceptedAndItsCountChanged()
        Assert.True(LogIn())
        Dim strTitle = "new " & Now.Ticks
        Dim frm = OpenNewLayoutWithSavedLine(strTitle)

        ' Listed again: the line is accepted (완료) at once, the company accepting its orders itself.
        Assert.Equal("완료", ListedLine(frm, strTitle).Cells("ObtainStatus").Value)

        ' A changed count before the cut-off writes a new version of the accepted line.
        SaveChangedCount(frm, strTitle, "5")
        Dim line = ListedLine(frm, strTitle)
        Assert.Equal("5", CStr(line.Cells("GoodsCount").Value))
        Assert.Equal("수량증가", CStr(line.Cells("ModifyText").Value))
        frm.Close()
    End Sub

    ''' <summary>The company's auto-accept setting (set) or the count of its change requests (DoDiv K), on the
    ''' stand-in's MariaDB (its text SQL takes no parameters: the key is the program's own).</summary>
    Private Shared Function CompanySql(strSql As String) As Object
        Return StandInDb.Query(strSql.Replace("@CompanyKey", "'" & VAR_COMPANY_KEY & "'")).Rows.Cast(Of DataRow).Select(Function(r) r(0)).FirstOrDefault()
    End Function

    <Fact>
    Public Sub NewLayoutChangeIsRequestedWhenTheCompanyDoesNotAccept()
        Assert.True(LogIn())
        Dim strTitle = "new req " & Now.Ticks
        Dim frm = OpenNewLayoutWithSavedLine(strTitle)
        frm.Close()
        Const strRequests = "SELECT COUNT(*) FROM CRM_FoodDB.TB_Estimate WHERE CompanyKey = @CompanyKey AND DoDiv = 'K' AND EstimateTitle = '수정발주'"
        Dim intRequests = CInt(CompanySql(strRequests))

        ' The company no longer accepts orders itself: a changed count of the accepted line becomes a change request.
        CompanySql("UPDATE CRM_FoodDB.TB_Company SET OrderAutoObtain = 0 WHERE CompanyKey = @CompanyKey")
        Try
            frm = New frmEstimateReg2
            frm.Show()
            SaveChangedCount(frm, strTitle, "5")
            Assert.Equal(intRequests + 1, CInt(CompanySql(strRequests)))
            Assert.Equal("3", CStr(ListedLine(frm, strTitle).Cells("GoodsCount").Value))
            frm.Close()
        Finally
            CompanySql("UPDATE CRM_FoodDB.TB_Company SET OrderAutoObtain = 1 WHERE CompanyKey = @CompanyKey")
        End Try
    End Sub

    <Fact>
    Public Sub ClassicOrderTakesTheLinesOfRecipes()
        Assert.True(LogIn())
        Dim frm = OpenClassic()
        ' 레시피발주: 흰밥 and 두부조림 ticked for 30 servings; their ingredients come in as lines, per serving × 30 (두부 in
        ' halves, which its goods allow).
        Reply(DialogResult.OK, Function(f)
                                   Dim lv = Find(Of ListView)(f, "lvList")
                                   For Each it As ListViewItem In lv.Items
                                       it.Checked = it.SubItems.Cast(Of ListViewItem.ListViewSubItem).Any(Function(x) x.Text = "흰밥" OrElse x.Text = "두부조림")
                                   Next
                                   Find(Of Quariza.VistaBox)(f, "txtServingCount").fnSetMoneyValue = 30
                                   Find(Of DateTimePicker)(f, "dtpTargetDate").Value = DeliveryDay
                                   Return lv.CheckedItems.Count = 2
                               End Function)
        Find(Of Button)(frm, "btnRecipeReg").PerformClick()
        Dim lines = Find(Of ucGoodsList)(frm, "UcGoodsList1").fnGetDGV.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList()
        Assert.Equal({"백미 3", "두부 7.5"}, lines.Select(Function(r) r.Cells("GoodsName").Value & " " & r.Cells("GoodsCount").Value).ToArray())

        ' Saved as an order of two lines for the delivery day, then deleted again.
        Dim strTitle = "recipe " & Now.Ticks
        Find(Of TextBox)(frm, "txtEstimateTitle").Text = strTitle
        Find(Of Button)(frm, "btnParentSave").PerformClick()
        Assert.Single(Orders(strTitle))
        ' The lines get keys of the order's own, not the recipe lines'.
        Assert.Equal("1,2", StandInDb.Scalar("SELECT GROUP_CONCAT(d.DetailIdx ORDER BY d.DetailIdx) FROM TB_Estimate e JOIN TB_Estimate_Detail d ON d.CompanyKey = e.CompanyKey AND d.DateIdx = e.DateIdx AND d.EstimateIdx = e.EstimateIdx WHERE e.EstimateTitle = '" & strTitle & "'"))
        SelectOrder(frm, strTitle)
        Assert.Equal(2, Find(Of ucGoodsList)(frm, "UcGoodsList1").fnGetDGV.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        Reply(DialogResult.Yes)
        Find(Of Button)(frm, "btnParentDelete").PerformClick()
        Assert.Empty(Orders(strTitle))
        frm.Close()
    End Sub

End Class
