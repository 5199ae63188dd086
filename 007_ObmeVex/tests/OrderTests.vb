''' <summary>
''' 발주등록 in both layouts, the goods search (F3 and picker), partners and the order from a workbook, as a user
''' runs them, against the seeded goods 701-704 and partner 701. Each test makes its own orders on a delivery day
''' a week ahead and removes them again.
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
        Reply(DialogResult.OK, Sub(frm)
                                   If blnStoppedTF Then
                                       Find(Of CheckBox)(frm, "chkProcessTF").Checked = True
                                       Find(Of Button)(frm, "btnSearch").PerformClick()
                                   End If
                                   Dim dgv = Find(Of DataGridView)(frm, "dgvGoods")
                                   lstGoods.AddRange(dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("GoodsName").Value)))
                                   If dgv.Rows.Count > 0 Then
                                       dgv.CurrentCell = dgv.Rows(0).Cells("GoodsStd")
                                       dgv.CurrentCell = dgv.Rows(0).Cells("GoodsName")
                                   End If
                                   Find(Of Button)(frm, "btnOK").PerformClick()
                               End Sub, blnPickerTF:=True)
        Return lstGoods
    End Function

    ''' <summary>
    ''' Session.Answer for windows still on screen, from a watcher thread that hands the answer to the window's own
    ''' thread: under Mono a dialog closed with its result (the picker) stays among the open modal forms, and while
    ''' 발주등록 is up the UI thread's timers hardly tick.
    ''' </summary>
    Private Shared Function Reply(result As DialogResult, Optional act As Action(Of Form) = Nothing, Optional intCount As Integer = 1,
                                  Optional blnPickerTF As Boolean = False) As List(Of String)
        Dim lstSeen As New List(Of String)
        Dim watcher As New Threading.Thread(
            Sub()
                Dim dtEnd = Now.AddSeconds(60)
                Do While intCount > 0 AndAlso Now < dtEnd
                    Threading.Thread.Sleep(200)
                    Dim frm As Form = Nothing
                    Try
                        frm = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not f.IsDisposed AndAlso
                                                                                  (TypeOf f Is frmGoodsSearch) = blnPickerTF)
                    Catch ex As InvalidOperationException
                    End Try
                    If frm Is Nothing Then Continue Do
                    Dim blnDone As Boolean = False
                    frm.Invoke(Sub()
                                   If Not frm.Visible Then Return
                                   Dim fldText = frm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                   lstSeen.Add(frm.Text & ": " & If(fldText?.GetValue(frm), String.Join(" ", frm.Controls.Cast(Of Control).Select(Function(c) c.Text))))
                                   If act IsNot Nothing Then act(frm)
                                   If frm.DialogResult = DialogResult.None Then frm.DialogResult = result
                                   blnDone = True
                               End Sub)
                    If blnDone Then intCount -= 1
                    Threading.Thread.Sleep(300)
                Loop
            End Sub) With {.IsBackground = True}
        watcher.Start()
        Return lstSeen
    End Function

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

    Private Shared Sub SelectOrder(frm As frmEstimateReg, strTitle As String)
        Dim lv = Find(Of ListView)(frm, "lvList")
        For Each it As ListViewItem In lv.Items
            it.Selected = it.SubItems.Cast(Of ListViewItem.ListViewSubItem).Any(Function(s) s.Text = strTitle)
        Next
    End Sub

    <Fact>
    Public Sub ClassicOrderIsSavedAcceptedListedAndDeleted()
        Assert.True(LogIn())
        Dim strTitle = "T7 classic " & Now.Ticks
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
    Public Sub ClassicOrderIsCopiedToAnotherDay()
        Assert.True(LogIn())
        Dim strTitle = "T7 copy " & Now.Ticks
        Dim frm = OpenClassic()
        AddClassicLine(frm, "진간장", "2")
        Find(Of TextBox)(frm, "txtEstimateTitle").Text = strTitle
        Find(Of Button)(frm, "btnParentSave").PerformClick()
        SelectOrder(frm, strTitle)

        ' 발주 복사: the delivery day is picked in frmSelectDate; saving makes a second order.
        Reply(DialogResult.OK, Sub(f) If TypeOf f Is frmSelectDate Then Find(Of DateTimePicker)(f, "dtpDate").Value = DeliveryDay.AddDays(1), intCount:=2)
        Find(Of Button)(frm, "btnCopy").PerformClick()
        Find(Of TextBox)(frm, "txtEstimateTitle").Text = strTitle & " b"
        Find(Of Button)(frm, "btnParentSave").PerformClick()
        Assert.Equal(2, Orders(strTitle).Length)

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
        Assert.Contains(lstSeen, Function(s) s.Contains("중지 상품"))
        frm.Close()
    End Sub

End Class
