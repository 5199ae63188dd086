Imports System.Drawing.Printing
Imports System.IO
Imports System.Net
Imports System.Windows.Forms
Imports LandeTra
Imports Xunit

''' <summary>
''' Quariza's grid dialogs, column layout, list and label printing, address search and upload, driven as ObmeVex's
''' screens drive them, on the Xvfb display against the stand-ins (stubs/start.sh, stubs/file-server/start.sh,
''' stubs/printer/setup.sh).
''' </summary>
Public Class GridPrintUploadTests

    ''' <summary>
    ''' Company key used as the layout test's company and as the upload test's first remote folder,
    ''' so a layout saved in one round is found again under the same key.
    ''' </summary>
    Private Const CompanyKey As String = "0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01"

    ''' <summary>
    ''' A VistaGrid whose keys and header clicks the test makes, as the user does.
    ''' </summary>
    Private Class UserGrid
        Inherits Quariza.VistaGrid

        ''' <summary>
        ''' Calls the grid's protected OnKeyDown directly, so the grid's own shortcut handling runs
        ''' without the control needing keyboard focus or a window message.
        ''' </summary>
        Public Sub PressKeys(ByVal keyData As Keys)
            OnKeyDown(New KeyEventArgs(keyData))
        End Sub

        ''' <summary>
        ''' A row index of -1 marks the header row in DataGridView; the point (5, 5) and one left
        ''' click stand in for the mouse, so the grid's header-click handling runs as if the header
        ''' were clicked.
        ''' </summary>
        Public Sub ClickHeader(ByVal intColumnIndex As Integer)
            OnColumnHeaderMouseClick(New DataGridViewCellMouseEventArgs(intColumnIndex, -1, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
        End Sub
    End Class

    ''' <summary>
    ''' Answers the windows a job opens: every 100 ms each visible form not yet answered is offered to the
    ''' handler, which gives back what to do with it (Nothing: not its form).
    ''' </summary>
    Private NotInheritable Class DialogAnswerer
        Implements IDisposable

        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread, and only while a message loop is pumping.
        ''' A modal ShowDialog or preview opened by the job under test keeps it ticking.
        ''' </summary>
        Private WithEvents tmrWatch As New Timer With {.Interval = 100}
        ''' <summary>
        ''' Given each unanswered visible form; returns Nothing for a form it leaves alone,
        ''' otherwise the action to run on that form.
        ''' </summary>
        Private ReadOnly fnAnswer As Func(Of Form, Action)
        ''' <summary>
        ''' Keeps each form from being answered twice: the form stays visible until its queued
        ''' answer has run, which can be several ticks later.
        ''' </summary>
        Private ReadOnly lstAnswered As New List(Of Form)

        ''' <summary>
        ''' Starts watching at once, so the windows opened by the call made inside the Using block
        ''' are already caught.
        ''' </summary>
        Public Sub New(ByVal answer As Func(Of Form, Action))
            fnAnswer = answer
            tmrWatch.Start()
        End Sub

        Private Sub tmrWatch_Tick(sender As Object, e As EventArgs) Handles tmrWatch.Tick
            ' Takes a snapshot with ToList because an answer can open or close forms, and changing
            ' OpenForms while enumerating it would throw.
            For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                ' Forms that are created but not yet shown are skipped until a later tick finds
                ' them visible.
                If frm.Visible AndAlso Not lstAnswered.Contains(frm) Then
                    Dim actAnswer As Action = fnAnswer(frm)
                    If actAnswer IsNot Nothing Then
                        ' Recorded before the answer is queued, so the next tick skips this form
                        ' even if BeginInvoke has not yet run the answer.
                        lstAnswered.Add(frm)
                        ' From the message loop, not from the tick: a message box the answer opens would end the process.
                        frm.BeginInvoke(actAnswer)
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' Stops the watching only; forms still open are not closed here.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            tmrWatch.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' Find with searchAllChildren set to True also looks inside nested panels and group boxes.
    ''' Index 0 throws when nothing has that name, and the cast throws on a control of another type.
    ''' </summary>
    Private Shared Function fnControl(Of T As Control)(ByVal frm As Form, ByVal strName As String) As T
        Return CType(frm.Controls.Find(strName, True)(0), T)
    End Function

    ''' <summary>
    ''' Builds a grid with four columns whose names are also the DataTable column names fnGoods
    ''' makes. Name and unit are made editable so the replace dialog can change them; price keeps
    ''' the default read-only setting.
    ''' </summary>
    Private Shared Function fnGoodsGrid(ByVal frmHost As Form) As UserGrid
        Dim dgv As New UserGrid With {.Name = "dgvGoods", .Dock = DockStyle.Fill, .AutoGenerateColumns = False}
        frmHost.Controls.Add(dgv)
        dgv.fnSetColumnSizeSaveXMLTF = False
        dgv.fnColumnsAddCheckBox("SelectTF", "선택")
        dgv.fnColumnsAddTextBox("GoodsName", "품명", 150, pReadOnly:=False)
        dgv.fnColumnsAddTextBox("Unit", "단위", 80, pReadOnly:=False)
        dgv.fnColumnsAddTextBox("Price", "단가", 100)
        Return dgv
    End Function

    ''' <summary>
    ''' Row i gets name aryNames(i Mod 4), with " i" appended from the fifth row on, unit "kg" for
    ''' even i and "box" for odd i, and price (i+1)*100 as text. For example, i = 5 gives "무 5",
    ''' "box", "600".
    ''' </summary>
    Private Shared Function fnGoods(ByVal intCount As Integer) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("SelectTF", GetType(Boolean))
        dt.Columns.Add("GoodsName")
        dt.Columns.Add("Unit")
        dt.Columns.Add("Price")
        Dim aryNames As String() = {"배추", "무", "양파", "배추김치"}
        For i As Integer = 0 To intCount - 1
            dt.Rows.Add(False, aryNames(i Mod 4) & If(i < 4, "", " " & i.ToString), If(i Mod 2 = 0, "kg", "box"), ((i + 1) * 100).ToString)
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Skips the grid's empty new-entry row, whose name cell has no value to turn into text. With
    ''' blnVisibleOnly False it also returns rows the filter has hidden, in grid order.
    ''' </summary>
    Private Shared Function fnNames(ByVal dgv As DataGridView, ByVal blnVisibleOnly As Boolean) As String()
        Return dgv.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow AndAlso (r.Visible OrElse Not blnVisibleOnly)).Select(Function(r) r.Cells("GoodsName").Value.ToString).ToArray()
    End Function

    <Fact>
    Public Sub GridIsSearchedFilteredAndReplacedThroughItsDialogs()
        Using frmHost As New Form With {.Name = "frmGoodsSearch", .Size = New Size(600, 300)}
            Dim dgv As UserGrid = fnGoodsGrid(frmHost)
            dgv.fnUseFilterTF = True
            dgv.DataSource = fnGoods(4)
            frmHost.Show()

            ' Ctrl+F: "다음" moves the cursor to the next cell holding the keyword.
            dgv.PressKeys(Keys.Control Or Keys.F)
            ' frmFind is the dialog the Ctrl+F press just opened; the test relies on it being
            ' shown without blocking.
            fnControl(Of TextBox)(dgv.frmFind, "txtKeyword").Text = "양파"
            fnControl(Of Button)(dgv.frmFind, "btnNext").PerformClick()
            ' Row 2 is 양파 in the four rows fnGoods(4) makes.
            Assert.Equal(2, dgv.CurrentCell.RowIndex)
            Assert.Equal(dgv.Columns("GoodsName").Index, dgv.CurrentCell.ColumnIndex)
            dgv.frmFind.Close()

            ' A click on the unit header opens its value filter: "box" unticked leaves the kg rows.
            dgv.ClickHeader(dgv.Columns("Unit").Index)
            ' Single also checks that exactly one filter window was opened by the header click.
            Dim frmFilter As Quariza.frmVistaGridFilter = Application.OpenForms.OfType(Of Quariza.frmVistaGridFilter)().Single()
            ' Rows 1 and 3 (무 and 배추김치) carry "box", so unticking it should leave only the two kg
            ' rows visible.
            fnControl(Of ListView)(frmFilter, "lvList").Items.Cast(Of ListViewItem)().Single(Function(item) item.Text = "box").Checked = False
            fnControl(Of Button)(frmFilter, "btnOK").PerformClick()
            Assert.Equal({"배추", "양파"}, fnNames(dgv, True))

            ' Ctrl+H: "배추" becomes "알배추" in the ticked name column, hidden rows too; the count is told in a box.
            Using New DialogAnswerer(Function(frm) If(frm.Modal AndAlso frm.GetType().Name = "MessageBoxForm", Sub() frm.DialogResult = DialogResult.OK, Nothing))
                dgv.PressKeys(Keys.Control Or Keys.H)
                ' The replace dialog lists the grid's columns in dgvSize; only the column ticked
                ' in its SelectTF cell takes part in the replace.
                Dim dgvColumns As DataGridView = fnControl(Of DataGridView)(dgv.frmReplace, "dgvSize")
                dgvColumns.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells("ColumnName").Value = "GoodsName").Cells("SelectTF").Value = True
                fnControl(Of TextBox)(dgv.frmReplace, "txtFrom").Text = "배추"
                fnControl(Of TextBox)(dgv.frmReplace, "txtTo").Text = "알배추"
                fnControl(Of Button)(dgv.frmReplace, "btnReplace").PerformClick()
            End Using
            ' 배추김치 had been hidden by the box filter and is still changed. It becomes 알배추김치, so
            ' the replace works on part of a cell's text, not only on whole values.
            Assert.Equal({"알배추", "무", "양파", "알배추김치"}, fnNames(dgv, False))
        End Using
    End Sub

    <Fact>
    Public Sub ValueUntickedAfterAKeywordSearchInTheFilterLeavesTheOtherFound()
        Using frmHost As New Form With {.Name = "frmGoodsSearch", .Size = New Size(600, 300)}
            Dim dgv As UserGrid = fnGoodsGrid(frmHost)
            dgv.fnUseFilterTF = True
            dgv.AllowUserToAddRows = False
            ' Sorting on Price DESC shows the rows as 배추김치, 양파, 무, 배추. Price is a text column, but
            ' these four prices sort the same as text and as numbers. With no new-entry row, every
            ' grid row is a data row.
            dgv.DataSource = New DataView(fnGoods(4), "", "Price DESC", DataViewRowState.CurrentRows)
            frmHost.Show()

            ' The name filter searched for "배추" lists 배추 and 배추김치; unticking 배추 keeps 배추김치.
            dgv.ClickHeader(dgv.Columns("GoodsName").Index)
            Dim frmFilter As Quariza.frmVistaGridFilter = Application.OpenForms.OfType(Of Quariza.frmVistaGridFilter)().Single()
            fnControl(Of TextBox)(frmFilter, "txtKeyword").Text = "배추"
            ' The search button is a composite control; the click goes to its inner button, found
            ' by name, which is what runs the keyword search.
            CType(fnControl(Of Control)(frmFilter, "btnSearch").Controls.Find("btnHiddenButton", True)(0), Button).PerformClick()
            ' Single matches the exact text "배추", so 배추김치 stays ticked.
            fnControl(Of ListView)(frmFilter, "lvList").Items.Cast(Of ListViewItem)().Single(Function(item) item.Text = "배추").Checked = False
            fnControl(Of Button)(frmFilter, "btnOK").PerformClick()
            ' 무 and 양파 were not listed by the keyword search and end up hidden as well; of the two
            ' values found, only the one left ticked stays visible.
            Assert.Equal({"배추김치"}, fnNames(dgv, True))
        End Using
    End Sub

    <Fact>
    Public Sub MiniButtonPressedOnceRaisesOneClick()
        Using frmHost As New Form
            Dim btn As New UserMiniButton
            frmHost.Controls.Add(btn)
            frmHost.Show()
            Dim intClicks As Integer = 0
            AddHandler btn.Click, Sub() intClicks += 1
            ' Press raises mouse-down, click and mouse-up in turn. Exactly one click is expected,
            ' so the button must not raise another Click of its own from the mouse-down or
            ' mouse-up.
            btn.Press()
            Assert.Equal(1, intClicks)
        End Using
    End Sub

    ''' <summary>
    ''' A mini button (the grid filter's search, the address and company look-ups) pressed by the user.
    ''' </summary>
    Private Class UserMiniButton
        Inherits Quariza.PriviNixButtonMini

        ''' <summary>
        ''' Raises the events in the order a real press produces them, all with the same left-button
        ''' arguments at (5, 5).
        ''' </summary>
        Public Sub Press()
            Dim mea As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
            OnMouseDown(mea)
            OnClick(mea)
            OnMouseUp(mea)
        End Sub
    End Class

    <Fact>
    Public Sub CalendarDayOfThePreviousMonthClickedIsTheSelectedDate()
        Using frmHost As New Form With {.Size = New Size(800, 600)}
            Dim calMonth As New Quariza.PriviNixCalendar With {.Dock = DockStyle.Fill}
            frmHost.Controls.Add(calMonth)
            frmHost.Show()
            ' February 2023 starts on a Wednesday: its first row shows 29, 30 and 31 January.
            calMonth.fnSetDate = New Date(2023, 2, 15)
            ' Each day label sits two levels below its day control; the day control's fnGetDate
            ' says which date it shows, so the label for 31 January is the one in February's first
            ' row.
            Dim lblDay = calMonth.Controls.Find("lblDays", True).Single(Function(l) CType(l.Parent.Parent, Quariza.PriviNixCalendarDay).fnGetDate = New Date(2023, 1, 31))
            ' OnClick is protected on Control, so it is called through reflection on the label
            ' itself. The calendar has to carry a click on a day's label over to that day, even
            ' when the day belongs to the previous month.
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lblDay, {EventArgs.Empty})
            Assert.Equal(New Date(2023, 1, 31), calMonth.fnSetDate)
        End Using
    End Sub

    <Fact>
    Public Sub BoundColumnsAreEachShownInTheirOwnFormat()
        Using frmHost As New Form
            Dim dgv As New UserGrid With {.AutoGenerateColumns = False}
            frmHost.Controls.Add(dgv)
            dgv.fnSetColumnSizeSaveXMLTF = False
            dgv.fnColumnsAddTextBox("Qty", "수량", 80, pTextFormat:=Quariza.VistaGrid.Format.NUM_INT)
            dgv.fnColumnsAddTextBox("Mobile", "휴대폰", 100, pTextFormat:=Quariza.VistaGrid.Format.STR_TEL_Hide)
            dgv.fnColumnsAddTextBox("RegDate", "등록일시", 140, pTextFormat:=Quariza.VistaGrid.Format.DATE_yyyyMMddHHmmss)
            Dim dt As New DataTable
            dt.Columns.Add("Qty", GetType(Integer))
            dt.Columns.Add("Mobile")
            dt.Columns.Add("RegDate", GetType(Date))
            dt.Rows.Add(1234567, "01012345678", New Date(2024, 3, 5, 14, 30, 15))
            dgv.DataSource = dt
            frmHost.Show()
            ' FormattedValue goes through the column's formatting: the integer 1234567 gets
            ' thousands separators and no decimals.
            Assert.Equal("1,234,567", dgv.Rows(0).Cells("Qty").FormattedValue)
            ' Read from Value rather than FormattedValue: the masked text is expected in the cell
            ' itself. 01012345678 is grouped 3-4-4 with the middle group replaced by stars.
            Assert.Equal("010-****-5678", dgv.Rows(0).Cells("Mobile").Value)
            ' The expected text comes from the same culture-dependent Date.ToString, so the
            ' assertion holds on any machine culture.
            Assert.Equal(New Date(2024, 3, 5, 14, 30, 15).ToString, dgv.Rows(0).Cells("RegDate").FormattedValue)
        End Using
    End Sub

    <Fact>
    Public Sub ColumnLayoutSavedInItsDialogIsRestoredOnTheNextLoad()
        ' ObmeVex's fnListSizeLoad: the layout of the company, user and member keys for this form and grid.
        Dim strConnection As String = VARS_DBCONNECT.ConnectionStringFood()
        ' Both rounds use the same form name, grid name and keys, because the stored layout is
        ' looked up by them.
        Using frmHost As New Form With {.Name = "frmQuarizaLayoutTest"}
            Dim dgv As UserGrid = fnGoodsGrid(frmHost)
            frmHost.Show()
            ' Loads any stored layout for this form, grid, company and user keys before the user
            ' changes anything.
            dgv.fnInitListViewColumnSizeDB(frmHost.Name, strConnection, CompanyKey, "1", "1", "")

            ' The menu's "컬럼설정" opens frmVistaListSize; the user widens the name, hides the unit, saves.
            Using New DialogAnswerer(Function(frm) If(TypeOf frm IsNot Quariza.frmVistaListSize, Nothing,
                Sub()
                    ' Runs inside the modal column dialog: it widens the 품명 row to 222 and sets
                    ' the show flag on every row, false only for 단위.
                    Dim dgvColumns As DataGridView = fnControl(Of DataGridView)(frm, "dgvColumns")
                    For Each dgvRow As DataGridViewRow In dgvColumns.Rows
                        If dgvRow.Cells("colHeaderText").Value = "품명" Then dgvRow.Cells("colColumnWidth").Value = 222
                        dgvRow.Cells("colShowTF").Value = dgvRow.Cells("colHeaderText").Value <> "단위"
                    Next
                    fnControl(Of Button)(frm, "btnSave").PerformClick()
                End Sub))
                ' The test relies on this click returning only after the modal dialog it opens has
                ' been saved and closed, so the layout is stored before the first host form is
                ' disposed.
                dgv.ContextMenuStrip.Items.Cast(Of ToolStripItem)().Single(Function(item) item.Text = "컬럼설정").PerformClick()
            End Using
        End Using

        Using frmHost As New Form With {.Name = "frmQuarizaLayoutTest"}
            Dim dgv As UserGrid = fnGoodsGrid(frmHost)
            frmHost.Show()
            ' A new grid built the same way and given the same keys must pick up the width and
            ' hidden column saved in the first round.
            dgv.fnInitListViewColumnSizeDB(frmHost.Name, strConnection, CompanyKey, "1", "1", "")
            Assert.Equal(222, dgv.Columns("GoodsName").Width)
            Assert.False(dgv.Columns("Unit").Visible)
            ' Price was left ticked in the dialog, so only the unit column is hidden.
            Assert.True(dgv.Columns("Price").Visible)
        End Using
    End Sub

    ''' <summary>
    ''' Prints 120 goods (or intRows) as ObmeVex's list screens do: the settings dialog, answered by fnSettings and accepted, then the
    ''' preview, whose pages are counted by printing its document once more through a preview controller.
    ''' </summary>
    Private Shared Function fnPreviewPages(ByVal fnSettings As Action(Of Form), ByRef intPageCount As Integer, Optional ByVal intRows As Integer = 120) As Integer
        ' The host form's name is passed to the print object as its first argument.
        Using frmHost As New Form With {.Name = "frmPayment"}
            Dim dgv As UserGrid = fnGoodsGrid(frmHost)
            dgv.DataSource = fnGoods(intRows)
            frmHost.Show()

            ' Passes True after the subtitle and True after the two size values; the test reads
            ' only the page counts that come out of this object.
            Dim prnGrid As New Quariza.DF_DATAGRID_PRINT2(frmHost.Name, dgv, "식자재 목록", "기준일 : 2026년12월1일~2026년12월15일", "", "", "", True, "", "", "출력일:2026년 12월 15일", 6.0F, 7.0F, True, "", 1, 0, "-1", "", "")
            Dim intPages As Integer = 0
            ' Two windows are answered in turn: the print settings dialog, set up by the caller's
            ' fnSettings and then accepted, and after it the preview.
            Using New DialogAnswerer(Function(frm)
                                         If TypeOf frm Is Quariza.frmPrintConfig Then
                                             Return Sub()
                                                        fnSettings(frm)
                                                        fnControl(Of Button)(frm, "btnOk").PerformClick()
                                                    End Sub
                                         End If
                                         If TypeOf frm IsNot PrintPreviewDialog Then Return Nothing
                                         Return Sub()
                                                    ' Points the preview's own document at a fresh
                                                    ' PreviewPrintController and prints it once more.
                                                    ' The second run has to start over from the first
                                                    ' page, which a document that keeps its row position
                                                    ' between runs would not do.
                                                    Dim pd As PrintDocument = CType(frm, PrintPreviewDialog).Document
                                                    Dim ppc As New PreviewPrintController
                                                    pd.PrintController = ppc
                                                    pd.Print()
                                                    ' GetPreviewPageInfo has one entry for each page the
                                                    ' second run produced.
                                                    intPages = ppc.GetPreviewPageInfo().Length
                                                    frm.Close()
                                                End Sub
                                     End Function)
                ' Returns once the preview has been closed by the answer above.
                prnGrid.fnPrintDocument(True)
            End Using
            ' The total the print object itself worked out, read after printing; the tests expect
            ' it to equal the pages actually produced.
            intPageCount = prnGrid.fnGetPageCount
            Return intPages
        End Using
    End Function

    <Fact>
    Public Sub GridPrintedThroughItsSettingsDialogPreviewsEveryPage()
        ' All rows, not only the ticked ones: 120 rows of 6 mm on landscape A4 under a title block make five
        ' pages, each numbered "n / 5".
        Dim intPageCount As Integer
        ' The settings dialog is told to print all rows. None of fnGoods' rows are ticked in
        ' SelectTF.
        Dim intPages As Integer = fnPreviewPages(Sub(frm) fnControl(Of RadioButton)(frm, "rdoAll").Checked = True, intPageCount)
        Assert.Equal(5, intPages)
        Assert.Equal(5, intPageCount)
    End Sub

    ''' <summary>
    ''' With AllowUserToAddRows left on, 110 data rows sit in a grid of 111 rows. Counting the
    ''' new-entry row would push one line onto a fifth page, so this case gives 4 only if that row
    ''' is left out.
    ''' </summary>
    <Theory>
    <InlineData(112, 5)>
    <InlineData(110, 4)>
    Public Sub GridPrintTotalIsThePageCountPrinted(ByVal intRows As Integer, ByVal intExpected As Integer)
        ' Every page repeats the column header, and the grid's empty new-entry row is no printed row: 112 rows take
        ' two lines of a fifth page, 110 rows fill four pages exactly.
        Dim intPageCount As Integer
        Dim intPages As Integer = fnPreviewPages(Sub(frm) fnControl(Of RadioButton)(frm, "rdoAll").Checked = True, intPageCount, intRows)
        Assert.Equal(intExpected, intPages)
        Assert.Equal(intExpected, intPageCount)
    End Sub

    <Fact>
    Public Sub PageRangeChosenInTheSettingsDialogPrintsOnlyThosePages()
        ' Pages 2 to 3 of the five: the pages before are laid out and dropped, the printing stops after page 3.
        Dim intPageCount As Integer
        ' Both radio buttons are set, then the range goes from 2 to 3.
        Dim intPages As Integer = fnPreviewPages(Sub(frm)
                                                     fnControl(Of RadioButton)(frm, "rdoAll").Checked = True
                                                     fnControl(Of RadioButton)(frm, "rdoPageSome").Checked = True
                                                     fnControl(Of NumericUpDown)(frm, "nudPageTo").Value = 3
                                                     fnControl(Of NumericUpDown)(frm, "nudPageFrom").Value = 2
                                                 End Sub, intPageCount)
        ' Only pages 2 and 3 reach the preview, while the total stays 5, so the page labels keep
        ' counting the whole document.
        Assert.Equal(2, intPages)
        Assert.Equal(5, intPageCount)
    End Sub

    <Fact>
    Public Sub LabelsPreviewOnOneSheetOnceTheSheetHasSlots()
        ' README's example: two labels, the sheet chosen in frmLabelPrint, then the preview.
        Dim aryLabels As New ArrayList
        ' Each label is a MyCode holding a layout text followed by its lines; both labels share
        ' the same layout text.
        aryLabels.Add(New Quariza.MyCode("2,C,B,12:1,L,N,9", "홍길동 귀하", "서울시 중구 세종대로 110"))
        aryLabels.Add(New Quariza.MyCode("2,C,B,12:1,L,N,9", "김영희 귀하", "서울시 종로구 사직로 161"))
        ' Set by the label dialog's answer when its first OK, with a 250-wide label, is refused.
        Dim blnRefused As Boolean = False
        Dim intPages As Integer = 0
        Using New DialogAnswerer(Function(frm)
                                     If frm.Modal AndAlso frm.GetType().Name = "MessageBoxForm" Then Return Sub() frm.DialogResult = DialogResult.OK
                                     If TypeOf frm Is Quariza.frmLabelPrint Then
                                         Return Sub()
                                                    ' A label wider than the sheet leaves it no slot: OK must refuse it, and one it
                                                    ' took is taken back here, as its preview would never end.
                                                    fnControl(Of TextBox)(frm, "txtSizeWidth").Text = "250"
                                                    fnControl(Of Button)(frm, "btnOK").PerformClick()
                                                    ' After a refused OK the dialog's result is anything
                                                    ' but OK and the dialog stays open, so the same
                                                    ' answer can correct the width and press OK again.
                                                    blnRefused = frm.DialogResult <> DialogResult.OK
                                                    ' In a single-line If, every statement after Then,
                                                    ' the colon-joined Return included, runs only when
                                                    ' the condition holds, so the answer stops only
                                                    ' after an accepted OK.
                                                    If Not blnRefused Then frm.DialogResult = DialogResult.Cancel : Return
                                                    fnControl(Of TextBox)(frm, "txtSizeWidth").Text = "32"
                                                    fnControl(Of Button)(frm, "btnOK").PerformClick()
                                                End Sub
                                     End If
                                     If TypeOf frm IsNot PrintPreviewDialog Then Return Nothing
                                     Return Sub()
                                                Dim ppc As New PreviewPrintController
                                                CType(frm, PrintPreviewDialog).Document.PrintController = ppc
                                                CType(frm, PrintPreviewDialog).Document.Print()
                                                intPages = ppc.GetPreviewPageInfo().Length
                                                frm.Close()
                                            End Sub
                                 End Function)
            ' Call is needed to use a method of a New expression as a statement. The print blocks
            ' until the dialogs and preview opened here are answered.
            Call New Quariza.DF_DM_Label(aryLabels).fnPrintDocument()
        End Using
        Assert.True(blnRefused)
        ' Both labels are expected on a single preview page once the sheet has room for them.
        Assert.Equal(1, intPages)
    End Sub

    <Fact>
    Public Sub LabelSizeClearedToZeroIsRefused()
        ' Once the sheet's layout is shown, the user clears the label width: OK must refuse the zero size.
        Using frmLabel As New Quariza.frmLabelPrint
            Using New DialogAnswerer(Function(frm)
                                         If frm.Modal AndAlso frm.GetType().Name = "MessageBoxForm" Then Return Sub() frm.DialogResult = DialogResult.OK
                                         If frm IsNot frmLabel Then Return Nothing
                                         Return Sub()
                                                    fnControl(Of TextBox)(frm, "txtSizeWidth").Text = "0"
                                                    fnControl(Of Button)(frm, "btnOK").PerformClick()
                                                    ' A refused OK leaves the dialog open; setting
                                                    ' Cancel closes it, so ShowDialog returns Cancel
                                                    ' instead of never returning. An accepted zero size
                                                    ' keeps OK and fails the assertion.
                                                    If frm.DialogResult <> DialogResult.OK Then frm.DialogResult = DialogResult.Cancel
                                                End Sub
                                     End Function)
                Assert.Equal(DialogResult.Cancel, frmLabel.ShowDialog())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AddressFoundByRoadNameFillsThePickedZipAndAddress()
        ' As ObmeVex's partner and phone-book cards open it (road-name addresses), answered as the user does.
        Using frmZip As New Quariza.frmZipRoad(VARS_DBCONNECT.ConnectionStringVitamin, "두탑Order", "", "", True, Nothing)
            Using New DialogAnswerer(Function(frm)
                                         If frm.Modal AndAlso frm.GetType().Name = "MessageBoxForm" Then Return Sub() frm.DialogResult = DialogResult.OK
                                         If frm IsNot frmZip Then Return Nothing
                                         Return Sub()
                                                    fnControl(Of TextBox)(frm, "txtKeyword").Text = "세종대로"
                                                    fnControl(Of Button)(frm, "btnSearch").PerformClick()
                                                    ' FirstOrDefault lets a search without the expected
                                                    ' postal code cancel the dialog, so the test fails
                                                    ' on the result instead of waiting on an open
                                                    ' window.
                                                    Dim lvItem As ListViewItem = fnControl(Of ListView)(frm, "lvZip").Items.Cast(Of ListViewItem)().FirstOrDefault(Function(item) item.Text = "04524")
                                                    If lvItem Is Nothing Then frm.DialogResult = DialogResult.Cancel : Return
                                                    ' The picked row gives the postal code and first
                                                    ' address line; the detail line is typed in before
                                                    ' OK.
                                                    lvItem.Selected = True
                                                    fnControl(Of TextBox)(frm, "txtAddress2").Text = "3층"
                                                    fnControl(Of Button)(frm, "btnOk").PerformClick()
                                                End Sub
                                     End Function)
                Assert.Equal(DialogResult.OK, frmZip.ShowDialog())
            End Using
            ' The getters give what was picked in the closed dialog.
            Assert.Equal("04524", frmZip.fnGetZip)
            Assert.Equal("서울특별시 중구 세종대로 110", frmZip.fnGetAddress1)
            Assert.Equal("3층", frmZip.fnGetAddress2)
        End Using
    End Sub

    <Fact>
    Public Sub PictureUploadedThroughTheUploadDialogIsListedAndServed()
        ' A fresh GUID in the file name keeps one run's upload from meeting an earlier run's file
        ' in the same server folder.
        Dim strLocal As String = Path.Combine(Path.GetTempPath(), "Goods_" & Guid.NewGuid.ToString("N") & ".jpg")
        ' 50,000 bytes of fixed content, compared byte for byte after the round trip; it is not a
        ' real picture.
        Dim bytPicture As Byte() = Enumerable.Range(0, 50000).Select(Function(i) CByte(i Mod 251)).ToArray()
        File.WriteAllBytes(strLocal, bytPicture)
        ' The remote path sits below the base folder given to the upload dialog: company key, then
        ' folder 4, then the file name.
        Dim strRemote As String = CompanyKey & "/4/" & Path.GetFileName(strLocal)

        ' As frmGoodsSearch saves a product picture: the list of (local file, {server path, done}).
        Dim aryFiles As New ArrayList From {New Quariza.MyCode(strLocal, {strRemote, False, ""})}
        Dim frmUpload As New Quariza.frmUploadFile(aryFiles, VARS_DBCONNECT.ftpHostNameWEB, VARS_DBCONNECT.ftpUserNameWEB, VARS_DBCONNECT.ftpPasswordWEB, VARS_DBCONNECT.ftpPortWEB, "/service/weldero/goods/", "A")
        ' No answerer is running, so the dialog has to upload its files and close with OK by
        ' itself.
        Assert.Equal(DialogResult.OK, frmUpload.ShowDialog())
        ' fnCtype gives back the array stored in the item; its done flag has to have been set to
        ' True by the dialog.
        Assert.True(CBool(Quariza.MyCode.fnCtype(aryFiles(0))(1)))

        ' Lists the target folder over FTP with the same host, port and credentials; ListDirectory
        ' returns bare file names, so Contains on the whole text is enough.
        Dim ftpList As FtpWebRequest = CType(WebRequest.Create("ftp://" & VARS_DBCONNECT.ftpHostNameWEB & ":" & VARS_DBCONNECT.ftpPortWEB & "/service/weldero/goods/" & CompanyKey & "/4/"), FtpWebRequest)
        ftpList.Method = WebRequestMethods.Ftp.ListDirectory
        ftpList.Credentials = New NetworkCredential(VARS_DBCONNECT.ftpUserNameWEB, VARS_DBCONNECT.ftpPasswordWEB)
        Using rdrList As New StreamReader(ftpList.GetResponse().GetResponseStream())
            Assert.Contains(Path.GetFileName(strLocal), rdrList.ReadToEnd())
        End Using

        ' The web host serves the same folder; the screens read pictures back through DF_WEB_DOWNLOADER.
        Dim strBack As String = strLocal & ".back"
        ' Fetches the file through the local web host, which serves the same folder the FTP upload
        ' wrote to.
        Call New Quariza.DF_WEB_DOWNLOADER().fnDownLoad(strBack, "http://127.0.0.1:14380/service/weldero/goods/" & strRemote)
        ' Assert.Equal on two byte arrays compares their length and every element.
        Assert.Equal(bytPicture, File.ReadAllBytes(strBack))
    End Sub

    <Fact>
    Public Sub ListWithTwoHeaderRowsIsExportedWhole()
        ' A list exported as frmPrintPreview's Excel button does it, here with two header rows: 매출_1월 has a part on the second row, 비고 has none.
        Dim lvList As New ListView
        lvList.Columns.Add("매출_1월", 100)
        lvList.Columns.Add("비고", 100)
        lvList.Items.Add(New ListViewItem({"1,000", "완료"}))
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "List_" & Guid.NewGuid.ToString("N") & ".xls")
        Try
            ' The last argument asks for two header rows; the call returns True when the file was
            ' written.
            Assert.True(DF.fnExcelOutputHtml(lvList, strFile, "매출", 2))
            ' The export is read back as code page 949. Finding the 비고 column's data cell shows
            ' that a column with no second-row header part neither drops nor shifts the data row.
            Assert.Contains("<td>완료</td>", System.Text.Encoding.GetEncoding(949).GetString(File.ReadAllBytes(strFile)))
        Finally
            ' Runs even when an assertion fails, so no temporary file is left behind.
            File.Delete(strFile)
        End Try
    End Sub

    <Fact>
    Public Sub GridSavedByTheExcelButtonReportsTheSave()
        ' A screen's 엑셀 button: the grid goes to the file named in the save window (no program opens it here).
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "Grid_" & Guid.NewGuid.ToString("N") & ".csv")
        Using frmHost As New Form
            Dim dgv As UserGrid = fnGoodsGrid(frmHost)
            dgv.DataSource = fnGoods(2)
            frmHost.Show()
            Using New DialogAnswerer(Function(frm)
                                         If frm.Modal AndAlso frm.GetType().Name = "MessageBoxForm" Then Return Sub() frm.DialogResult = DialogResult.OK
                                         ' The save window is recognised by an editable combo box
                                         ' and an accept button rather than by its class, and only
                                         ' message boxes are answered before it.
                                         Dim cboName As ComboBox = frm.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                         If cboName Is Nothing OrElse frm.AcceptButton Is Nothing Then Return Nothing
                                         Return Sub()
                                                    ' Typing the full path into the name box and
                                                    ' pressing the accept button saves without any
                                                    ' folder browsing.
                                                    cboName.Text = strFile
                                                    DirectCast(frm.AcceptButton, Button).PerformClick()
                                                End Sub
                                     End Function)
                ' Returns True once the save has been reported.
                Assert.True(DF.fnExcelOutput(dgv, "품목"))
            End Using
        End Using
        ' The export writes its cells inside double quotes, so the second row's name 무 appears
        ' quoted in the code page 949 text.
        Assert.Contains("""무""", System.Text.Encoding.GetEncoding(949).GetString(File.ReadAllBytes(strFile)))
        File.Delete(strFile)
    End Sub

    <Fact>
    Public Sub WorkbookSheetAfterOneEndingInEmptyRowsIsReadWhole()
        ' A workbook import: the first sheet ends with 150 empty rows, the second starts with 60 before its data.
        Dim book As New NPOI.XSSF.UserModel.XSSFWorkbook()
        Dim sheet1 = book.CreateSheet("첫장")
        sheet1.CreateRow(0).CreateCell(0).SetCellValue("햇양파")
        ' Rows 1 to 150 each have one empty cell, so the first sheet ends in 150 rows that exist
        ' but hold nothing.
        For intRow As Integer = 1 To 150
            sheet1.CreateRow(intRow).CreateCell(0)
        Next
        Dim sheet2 = book.CreateSheet("둘째장")
        For intRow As Integer = 0 To 59
            sheet2.CreateRow(intRow).CreateCell(0)
        Next
        ' The second sheet's only value sits after 60 empty rows.
        sheet2.CreateRow(60).CreateCell(0).SetCellValue("깐마늘")
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "Book_" & Guid.NewGuid.ToString("N") & ".xlsx")
        Using stream As New FileStream(strFile, FileMode.Create)
            book.Write(stream)
        End Using
        ' The DataSet is expected to have one table per sheet, named after the sheet.
        Dim ds As DataSet = DF.fnExcelInputApp(strFile)
        ' Deleted before the assertions, which read only the DataSet already filled from the file.
        File.Delete(strFile)
        ' Checks every row's first column, so the value may be found whatever row index it ends up
        ' on; a missing table would fail the test with an exception.
        Assert.Contains("깐마늘", ds.Tables("둘째장").Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString))
    End Sub

End Class
