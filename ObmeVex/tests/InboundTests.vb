Imports System.Data.SqlClient
Imports Quariza

''' <summary>
''' 입고 내역 (frmDoOutputCart) as the seeded user demo (shop 1) runs it: the list, a line changed or
''' deleted or asked to be changed (frmDoOutputCartModify), a claim with a photo (frmClaimReg), the three printed
''' documents, the list's export and the supply-confirmation workbook. Each test works on its own received order:
''' month partition 209912 (no seeded document uses it), lines around today, made anew before each test.
''' </summary>
Public Class InboundTests
    Implements IDisposable

    ''' <summary>
    ''' Written into every seeded row and used as a folder in the claim photo's path.
    ''' </summary>
    Private Const CompanyKey As String = "0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01"
    ''' <summary>
    ''' Only used when opening frmClaimReg directly; the SQL strings spell 209912 out, so changing
    ''' the partition means changing them too.
    ''' </summary>
    Private Const TestDateIdx As Integer = 209912
    ''' <summary>
    ''' Holds the claim photo, the PDFs and the exports; created in the constructor.
    ''' </summary>
    Private ReadOnly strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "inbound-tests")
    ''' <summary>
    ''' Every form a test opens is added here so Dispose can close it even when an assertion fails
    ''' first.
    ''' </summary>
    Private ReadOnly lstForms As New List(Of Form)
    ''' <summary>
    ''' The timer of the latest Drive call; disposing it stops the automatic answers.
    ''' </summary>
    Private tmrDrive As Timer

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this reseeds the test order before every test
    ''' and every test sees the same five lines.
    ''' </summary>
    Public Sub New()
        Assert.True(LogIn())
        IO.Directory.CreateDirectory(strDir)
        ' The estimate headers are found through the details that point at the test order, so this
        ' must run before the next statement deletes those details, or the join would match
        ' nothing.
        Query("DELETE e FROM CRM_FoodDB.TB_Estimate e JOIN CRM_FoodDB.TB_Estimate_Detail d ON d.CompanyKey = e.CompanyKey AND d.DateIdx = e.DateIdx AND d.EstimateIdx = e.EstimateIdx WHERE d.OrgObtainDateIdx = 209912")
        Query("DELETE FROM CRM_FoodDB.TB_Estimate_Detail WHERE OrgObtainDateIdx = 209912")
        Query("DELETE FROM CRM_FoodDB.TB_Claim WHERE ObtainDateIdx = 209912")
        Query("DELETE FROM CRM_FoodDB.TB_Obtain_Detail WHERE DateIdx = 209912")
        ' REPLACE leaves exactly one header row whatever a previous run left behind.
        Query("REPLACE INTO CRM_FoodDB.TB_Obtain (CompanyKey, DateIdx, ObtainIdx, MemberIdx, StoreIdx, OrderTitle) VALUES ('" & CompanyKey & "', 209912, 1, 1, 1, '시험 발주')")
        ' 1: in 20 days (may still change); 2 and 3: the same goods two days ago (merge, and past the cutoff);
        ' 4: in 20 days; 5: lowered from 6 to 4, with a claim.
        Query("INSERT INTO CRM_FoodDB.TB_Obtain_Detail (CompanyKey, DateIdx, ObtainIdx, DetailIdx, DetailIdxPre, ReserveDate, GoodsIdx, GoodsCount, GoodsCountOrg, GoodsPriceShow, GoodsPrice, BidModifyDiv, GoodsCountPre, DetailMemo) VALUES " &
              "('" & CompanyKey & "', 209912, 1, 1, 1, CURDATE() + INTERVAL 20 DAY, 901, 10, 10, 2000, 20000, 'A', 0, '시험1')," &
              "('" & CompanyKey & "', 209912, 1, 2, 2, CURDATE() - INTERVAL 2 DAY, 902, 5, 5, 3000, 15000, 'A', 0, '시험2')," &
              "('" & CompanyKey & "', 209912, 1, 3, 3, CURDATE() - INTERVAL 2 DAY, 902, 3, 3, 3000, 9000, 'A', 0, '시험2')," &
              "('" & CompanyKey & "', 209912, 1, 4, 4, CURDATE() + INTERVAL 20 DAY, 903, 2, 2, 7700, 15400, 'A', 0, '시험4')," &
              "('" & CompanyKey & "', 209912, 1, 5, 5, CURDATE() + INTERVAL 21 DAY, 904, 4, 4, 11000, 44000, 'I', 6, '시험5')")
        Query("INSERT INTO CRM_FoodDB.TB_Claim (CompanyKey, DateIdx, ClaimIdx, ObtainDateIdx, ObtainIdx, ObtainDetailIdx, EtcMemo) VALUES ('" & CompanyKey & "', 209912, 1, 209912, 1, 5, '시험 클레임')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped before the forms are disposed, so no tick acts on a disposed form.
        tmrDrive?.Dispose()
        lstForms.ForEach(Sub(f) f.Dispose())
    End Sub

    ''' <summary>The current version of a test line.</summary>
    Private Shared Function Line(intDetailIdxPre As Integer) As DataRow
        ' DetailIdxPre keeps a line's identity across versions, and ValidTF = 1 picks the current
        ' one; Rows(0) throws if the line has no valid version.
        Return Query("SELECT * FROM CRM_FoodDB.TB_Obtain_Detail WHERE DateIdx = 209912 AND DetailIdxPre = " & intDetailIdxPre & " AND ValidTF = 1").Rows(0)
    End Function

    ''' <summary>입고 내역 from the main menu's form, searching the months from two days ago to in three weeks.</summary>
    Private Function OpenList() As frmDoOutputCart
        Dim frm As New frmDoOutputCart
        lstForms.Add(frm)
        frm.Show()
        Dim dtp = Find(Of PriviNixDateTermPicker)(frm, "dtpDate")
        ' From two days ago to 21 days ahead covers every seeded ReserveDate (-2, +20 and +21
        ' days).
        dtp.fnSetStartDate = Today.AddDays(-2)
        dtp.fnSetEndDate = Today.AddDays(21)
        ' The dates take effect only when the search runs, so the refresh click comes after they
        ' are set.
        Find(Of Button)(frm, "btnParentRefresh").PerformClick()
        Return frm
    End Function

    Private Shared Function Rows(frm As frmDoOutputCart) As List(Of DataGridViewRow)
        ' Only rows of partition 209912 are kept, so other documents in the same period never
        ' affect counts. Cells are compared as strings.
        Return Find(Of DataGridView)(frm, "dgvGoods").Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells("DateIdx").Value) = "209912").ToList
    End Function

    Private Shared Sub SelectLine(frm As frmDoOutputCart, intDetailIdx As Integer)
        Dim dgv = Find(Of DataGridView)(frm, "dgvGoods")
        ' Setting CurrentCell selects the line the later buttons act on; First throws if that line
        ' is not listed.
        dgv.CurrentCell = Rows(frm).First(Function(r) CStr(r.Cells("DetailIdx").Value) = intDetailIdx.ToString).Cells("GoodsName")
    End Sub

    ''' <summary>
    ''' Answers the modal windows a job opens, as a user would, until Dispose: a window of type T gets act once
    ''' (posted, so the windows it opens are answered too); a message box gets Yes; a file dialog gets strFile
    ''' typed into its name box and its Open/Save button. Returns the texts of the message boxes.
    ''' </summary>
    Private Function Drive(Of T As Form)(act As Action(Of T), Optional strFile As String = "") As List(Of String)
        Dim lstSeen As New List(Of String)
        Dim lstDone As New List(Of Form)
        ' The timer's ticks keep arriving while a modal window runs its own message loop, so the
        ' window opened by a blocking PerformClick can be answered.
        tmrDrive = New Timer With {.Interval = 200}
        AddHandler tmrDrive.Tick, Sub()
                                      ' The most recently opened modal window not yet handled is
                                      ' answered first. Message boxes are never added to lstDone,
                                      ' because setting DialogResult closes them.
                                      Dim frm = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso Not f.IsDisposed AndAlso Not lstDone.Contains(f))
                                      If frm Is Nothing Then Exit Sub
                                      ' A message box is recognized by its non-public msgbox_text
                                      ' field, whose text is recorded. This check comes before the
                                      ' type test, so even Drive(Of Form) answers message boxes
                                      ' with Yes rather than with act.
                                      Dim fldText = frm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                      If fldText IsNot Nothing Then
                                          lstSeen.Add(CStr(fldText.GetValue(frm)))
                                          frm.DialogResult = DialogResult.Yes
                                      ElseIf frm.GetType.FullName = "System.Windows.Forms.CommonDialog+DialogForm" Then
                                          lstDone.Add(frm)
                                          ' The editable combo of the file dialog is its name box;
                                          ' strFile is typed there and the Save or Open button is
                                          ' clicked after the tick returns.
                                          Dim cbo = AllControls(frm).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                          cbo.Text = strFile
                                          Dim btn = AllControls(frm).OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open")
                                          frm.BeginInvoke(Sub() btn.PerformClick())
                                      ElseIf TypeOf frm Is T Then
                                          lstDone.Add(frm)
                                          ' Posting act lets the tick return, so later ticks can
                                          ' answer the windows act itself opens. lstDone keeps act
                                          ' from running twice while the window is still open.
                                          frm.BeginInvoke(Sub() act(DirectCast(frm, T)))
                                      End If
                                  End Sub
        tmrDrive.Start()
        ' The list fills as ticks run, so callers read it only after the click that opened the
        ' windows has returned.
        Return lstSeen
    End Function

    Private Shared Function PdfPages(strFile As String) As Integer
        ' Opened in import mode only to count the pages.
        Return PdfSharp.Pdf.IO.PdfReader.Open(strFile, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import).PageCount
    End Function

    <Fact>
    Public Sub ListShowsTheReceivedLinesMergedWithChangeAndClaimMarkers()
        Dim frm = OpenList()
        ' Without merging, all five seeded lines are listed.
        Assert.Equal(5, Rows(frm).Count)
        Dim row5 = Rows(frm).First(Function(r) CStr(r.Cells("DetailIdx").Value) = "5")
        Assert.Equal("감소(-2),클레임", row5.Cells("ModifyMemo").Value)

        Find(Of CheckBox)(frm, "chkSumGoods").Checked = True
        Find(Of Button)(frm, "btnParentRefresh").PerformClick()
        Dim rowMerged = Rows(frm).Single(Function(r) CStr(r.Cells("GoodsIdx").Value) = "902")
        Assert.Equal("2", CStr(rowMerged.Cells("OrderCount").Value))
        Assert.Equal("8", rowMerged.Cells("GoodsCount").Value)
    End Sub

    <Fact>
    Public Sub ChangedCountIsANewVersionOfTheLineAndAlertsTheOtherUsers()
        Dim frm = OpenList()
        SelectLine(frm, 1)
        ' Drive is armed before the click, because btnParentInit opens the modify window modally
        ' and does not return until it closes.
        Drive(Of frmDoOutputCartModify)(Sub(f)
                                            Find(Of VistaBox)(f, "txtModifyGoodsCount").fnSetMoneyValue = 12
                                            Find(Of Button)(f, "btnOK").PerformClick()
                                        End Sub)
        Find(Of Button)(frm, "btnParentInit").PerformClick()

        Dim dr = Line(1)
        ' 10 becomes 12 on a line still 20 days out, so the change is applied at once: a new
        ' version marked H and shown as 증가(+2) (12 - 10).
        Assert.Equal(12D, CDec(dr("GoodsCount")))
        Assert.Equal("H", dr("BidModifyDiv"))
        Assert.Equal("증가(+2)", Rows(frm).First(Function(r) CStr(r.Cells("DetailIdxPre").Value) = "1").Cells("ModifyMemo").Value)
        ' The alert is found by its key, partition/order (209912/1), and by a send time within the
        ' last minute, so alerts from earlier runs don't count.
        Assert.Equal(1, Query("SELECT 1 FROM CRM_FoodAdDB.TB_Board_NoteMsg WHERE KeyString = '209912/1' AND NoteMsg LIKE '수주 상품 변경:%' AND SendDate > NOW() - INTERVAL 1 MINUTE LIMIT 1").Rows.Count)
    End Sub

    <Fact>
    Public Sub CountZeroDeletesTheLine()
        Dim frm = OpenList()
        SelectLine(frm, 4)
        Dim lstSeen = Drive(Of frmDoOutputCartModify)(Sub(f)
                                                          Find(Of VistaBox)(f, "txtModifyGoodsCount").fnSetMoneyValue = 0
                                                          Find(Of Button)(f, "btnOK").PerformClick()
                                                      End Sub)
        Find(Of Button)(frm, "btnParentInit").PerformClick()

        ' A count of 0 asks for confirmation, and Drive answers Yes.
        Assert.Contains(lstSeen, Function(s) s.Contains("삭제 처리 하시겠습니까?"))
        ' The line stays as a version marked D with count 0 rather than disappearing.
        Assert.Equal("D", Line(4)("BidModifyDiv"))
        Assert.Equal(0D, CDec(Line(4)("GoodsCount")))
    End Sub

    <Fact>
    Public Sub UnchangedDateAndCountSavesTheMemoOnly()
        Dim frm = OpenList()
        SelectLine(frm, 1)
        Drive(Of frmDoOutputCartModify)(Sub(f)
                                            Find(Of VistaBox)(f, "txtDetailMemo").Text = "문 앞에 두세요"
                                            Find(Of Button)(f, "btnOK").PerformClick()
                                        End Sub)
        Find(Of Button)(frm, "btnParentInit").PerformClick()

        Assert.Equal("문 앞에 두세요", Line(1)("DetailMemo"))
        ' When the date and count are unchanged, DetailIdx stays 1, so no new version was made.
        Assert.Equal(1, CInt(Line(1)("DetailIdx")))
    End Sub

    <Fact>
    Public Sub ChangePastTheCutoffBecomesARequestShownAsPending()
        Dim frm = OpenList()
        SelectLine(frm, 2)
        Dim lstSeen = Drive(Of frmDoOutputCartModify)(Sub(f)
                                                          Find(Of VistaBox)(f, "txtModifyGoodsCount").fnSetMoneyValue = 4
                                                          Find(Of Button)(f, "btnOK").PerformClick()
                                                      End Sub)
        Find(Of Button)(frm, "btnParentInit").PerformClick()

        Assert.Contains(lstSeen, Function(s) s.Contains("마감된 날짜입니다. 수정요청 하시겠습니까?"))
        Assert.Equal(5D, CDec(Line(2)("GoodsCount")))
        Find(Of Button)(frm, "btnParentRefresh").PerformClick()
        ' After a refresh the line shows the pending request with its asked count: 요청중(수량->4).
        Assert.Equal("요청중(수량->4)", Rows(frm).First(Function(r) CStr(r.Cells("DetailIdxPre").Value) = "2").Cells("ModifyMemo").Value)
    End Sub

    <Fact>
    Public Sub ClaimWithAPhotoIsUploadedShownAgainDeletedAndNotSavedAfter()
        Dim strPhoto = IO.Path.Combine(strDir, "claim.png")
        Using bmp As New Bitmap(40, 30)
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.OrangeRed)
            End Using
            ' A 40x30 PNG is written so the upload can be compared byte for byte.
            bmp.Save(strPhoto, Imaging.ImageFormat.Png)
        End Using
        Dim frm = OpenList()
        SelectLine(frm, 1)
        Drive(Of frmClaimReg)(Sub(f)
                                  Find(Of VistaBox)(f, "txtEtcMemo").Text = "포장 파손"
                                  Find(Of Button)(f, "btnFileOpen1").PerformClick()
                                  Find(Of Button)(f, "btnOK").PerformClick()
                              End Sub, strPhoto)
        Find(Of Button)(frm, "btnParentSave").PerformClick()
        ' The timer is stopped so the windows of the reopened form are answered only by the next
        ' Drive.
        tmrDrive.Dispose()

        Dim dr = Query("SELECT * FROM CRM_FoodDB.TB_Claim WHERE ObtainDateIdx = 209912 AND ObtainDetailIdx = 1").Rows(0)
        Assert.Equal("포장 파손", dr("EtcMemo"))
        ' Image1 holds the photo's extension, which is also the extension of the uploaded file's
        ' name.
        Assert.Equal("png", dr("Image1"))
        ' The path is the company key, the first six digits of the claim's DateIdx, and claim_
        ' followed by DateIdx, ClaimIdx and _1 for photo slot 1.
        Dim strUrl = "http://127.0.0.1:14380/service/weldero/claim/" & CompanyKey & "/" & CStr(dr("DateIdx")).Substring(0, 6) & "/claim_" & CStr(dr("DateIdx")) & CStr(dr("ClaimIdx")) & "_1.png"
        Using wc As New Net.WebClient
            Assert.Equal(IO.File.ReadAllBytes(strPhoto), wc.DownloadData(strUrl))
        End Using

        ' Opened again on the same line: the saved claim with its photo, and the delete button.
        Dim frmAgain As New frmClaimReg(0, 0, TestDateIdx, 1, 1)
        lstForms.Add(frmAgain)
        frmAgain.Show()
        Assert.Equal("포장 파손", Find(Of VistaBox)(frmAgain, "txtEtcMemo").Text)
        Assert.NotNull(Find(Of PictureBox)(frmAgain, "picPartImage1").Image)
        Assert.True(Find(Of Button)(frmAgain, "btnDelete").Visible)
        ' Any modal window gets Yes. The same timer keeps running for the btnOK click below, so
        ' lstSeen also collects that click's message.
        Dim lstSeen = Drive(Of Form)(Sub(f) f.DialogResult = DialogResult.Yes)
        Find(Of Button)(frmAgain, "btnDelete").PerformClick()
        Assert.Equal(0, Query("SELECT 1 FROM CRM_FoodDB.TB_Claim WHERE ObtainDateIdx = 209912 AND ObtainDetailIdx = 1").Rows.Count)

        ' 확인 on the form still open: the deleted claim is not saved again, and the form says so.
        Find(Of Button)(frmAgain, "btnOK").PerformClick()
        Assert.Contains(lstSeen, Function(s) s.Contains("삭제된 클레임입니다."))
        Assert.Equal(0, Query("SELECT 1 FROM CRM_FoodDB.TB_Claim WHERE ObtainDateIdx = 209912 AND ObtainDetailIdx = 1").Rows.Count)
    End Sub

    ''' <summary>The document's preview is saved as a PDF (its PDF button) and closed; returns the file.</summary>
    Private Function PreviewToPdf(frm As frmDoOutputCart, strButton As String, strName As String, Optional blnPrintTF As Boolean = False) As String
        Dim strPdf = IO.Path.Combine(strDir, strName)
        ' The old file is removed so the existence check passes only on a file written by this
        ' run.
        IO.File.Delete(strPdf)
        Dim lstSeen = Drive(Of frmPrintPreview)(Sub(f)
                                                    If blnPrintTF Then
                                                        ' 인쇄 with 출력후 창 닫기 off, so the same preview is saved next.
                                                        Find(Of CheckBox)(f, "chkAutoClose").Checked = False
                                                        Find(Of Button)(f, "btnPrint").PerformClick()
                                                    End If
                                                    Find(Of Button)(f, "btnPDF").PerformClick()
                                                    ' The file dialog opened by btnPDF is answered with
                                                    ' strPdf, then Cancel closes the preview so the
                                                    ' button click returns.
                                                    f.DialogResult = DialogResult.Cancel
                                                End Sub, strPdf)
        Find(Of Button)(frm, strButton).PerformClick()
        ' The texts of any message boxes become the failure message.
        Assert.True(IO.File.Exists(strPdf), String.Join("/", lstSeen))
        Return strPdf
    End Function

    <Fact>
    Public Sub ReceivingInspectionSheetPreviewsPrintsAndIsSavedAsPdf()
        ' 인쇄 in the preview prints to the default printer, then the same pages are saved as a PDF.
        Dim dtStart = Now.AddSeconds(-1)
        Dim strPdf = PreviewToPdf(OpenList(), "btnPrintDetail2", "inspection.pdf", blnPrintTF:=True)
        ' The printed job must have as many pages as the saved preview.
        Assert.Equal(PdfPages(strPdf), PdfPages(PrintedPdf(dtStart)))
    End Sub

    <Fact>
    Public Sub TransactionStatementPreviewsAndIsSavedAsPdf()
        Dim strPdf = PreviewToPdf(OpenList(), "btnParentPrint3", "statement.pdf")
        Assert.True(PdfPages(strPdf) >= 1)
    End Sub

    <Fact>
    Public Sub FaxNumberWrittenTwiceInThePreviewIsOneRecipient()
        Dim strCount As String = Nothing
        Drive(Of frmPrintPreview)(Sub(f)
                                      Dim txtFax = Find(Of VistaBox)(f, "txtFax")
                                      txtFax.Text = "02-123-4567" & vbCrLf & "02-123-4567"
                                      ' The Leave handler is invoked directly rather than by
                                      ' moving focus; it recounts the recipients, and two
                                      ' identical numbers must count as 1건.
                                      f.GetType.GetMethod("txtFax_Leave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {txtFax, EventArgs.Empty})
                                      strCount = Find(Of Label)(f, "txtReceiveInfo").Text
                                      f.DialogResult = DialogResult.Cancel
                                  End Sub)
        ' The list is opened after Drive is armed, and the statement button opens the preview.
        Find(Of Button)(OpenList(), "btnParentPrint3").PerformClick()
        Assert.Equal("1건", strCount)
    End Sub

    <Fact>
    Public Sub DeliveryNotePreviewsOnePagePerStoreAndDayAndPrintsToThePdfPrinter()
        Dim dtStart = Now.AddSeconds(-1)
        Dim frm = OpenList()
        Dim intPages As Integer = -1
        Drive(Of PrintPreviewDialog)(Sub(f)
                                         Dim ppc = AllControls(f).OfType(Of PrintPreviewControl).First
                                         ' PreviewPages waits for the first paint, and the first
                                         ' page is saved as an image beside the other outputs.
                                         Dim pages = PreviewPages(f)
                                         intPages = pages.Length
                                         pages(0).Image.Save(IO.Path.Combine(strDir, "delivery-1.png"), Imaging.ImageFormat.Png)
                                         ' Its print button (a stub in Mono's dialog) prints the document to the default printer.
                                         ppc.Document.PrintController = New Printing.StandardPrintController
                                         ppc.Document.Print()
                                         f.DialogResult = DialogResult.Cancel
                                     End Sub)
        Find(Of Button)(frm, "btnParentPrint2").PerformClick()
        ' The test lines fall on three days (-2, +20 and +21), and all belong to store 1, so at
        ' least three pages are expected.
        Dim intDays = Rows(frm).Select(Function(r) CStr(r.Cells("ReserveDate").Value)).Distinct.Count
        Assert.True(intPages >= intDays, intPages & " pages for " & intDays & " days")

        Assert.Equal(intPages, PdfPages(PrintedPdf(dtStart)))
    End Sub

    ''' <summary>The job the printer set up by stubs/printer/setup.sh (cups-pdf) wrote into ~/PDF since dtStart.</summary>
    Private Shared Function PrintedPdf(dtStart As Date) As String
        ' Polls every half second, 60 times (about 30 s), for the first PDF in the folder written
        ' since dtStart.
        Dim strOut = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim strPdf As String = Nothing
        For intWait As Integer = 1 To 60
            strPdf = If(IO.Directory.Exists(strOut), IO.Directory.GetFiles(strOut, "*.pdf").FirstOrDefault(Function(f) IO.File.GetLastWriteTime(f) >= dtStart), Nothing)
            If strPdf IsNot Nothing Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.NotNull(strPdf)
        ' The extra second lets the printer finish writing the file before it is opened.
        Threading.Thread.Sleep(1000)
        Return strPdf
    End Function

    ''' <summary>The pages a print preview rendered, as its control holds them once it first paints (late on a busy machine).</summary>
    Friend Shared Function PreviewPages(frm As Form) As Printing.PreviewPageInfo()
        Dim ppc = AllControls(frm).OfType(Of PrintPreviewControl).First
        ' The field is found by its type rather than its name; it stays Nothing until the control
        ' first paints.
        Dim fld = GetType(PrintPreviewControl).GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).First(Function(x) x.FieldType Is GetType(Printing.PreviewPageInfo()))
        Dim dtUntil = Now.AddSeconds(20)
        ' Messages are pumped for up to 20 seconds so the control can paint; on timeout Nothing is
        ' returned, and the caller's .Length throws.
        Do While fld.GetValue(ppc) Is Nothing AndAlso Now < dtUntil
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return DirectCast(fld.GetValue(ppc), Printing.PreviewPageInfo())
    End Function

    <Fact>
    Public Sub ListPrintsAndExportsToAWorkbook()
        Dim frm = OpenList()
        Dim intPages As Integer = -1
        Drive(Of Form)(Sub(f)
                           If TypeOf f Is PrintPreviewDialog Then
                               intPages = PreviewPages(f).Length
                               f.DialogResult = DialogResult.Cancel
                           Else
                               ' The window before the preview is answered through its btnOk.
                               Find(Of Button)(f, "btnOk").PerformClick()
                           End If
                       End Sub)
        Find(Of Button)(frm, "btnParentPrint").PerformClick()
        Assert.True(intPages >= 1)
        ' Disposing the timer lets the export's Drive run alone, answering every window with
        ' Cancel and the save dialog with strFile.
        tmrDrive.Dispose()

        ' The export is a comma-separated .xls in the Korean code page.
        Dim strFile = IO.Path.Combine(strDir, "inbound.xls")
        IO.File.Delete(strFile)
        Drive(Of Form)(Sub(f) f.DialogResult = DialogResult.Cancel, strFile)
        Find(Of Button)(frm, "btnParentExcel").PerformClick()
        Assert.Contains("시험1", IO.File.ReadAllText(strFile, Text.Encoding.GetEncoding(949)))
    End Sub

    <Fact>
    Public Sub SupplyConfirmationFillsTheTemplateWithTheDaysCounts()
        Dim strFile = IO.Path.Combine(strDir, "supply.xlsx")
        IO.File.Delete(strFile)
        ' The template ships beside the program; under the test host the program's folder is the host's.
        IO.Directory.CreateDirectory(IO.Path.Combine(Application.StartupPath, "EXCEL"))
        ' The template is copied from the test output's EXCEL folder into the host's startup
        ' folder, overwriting any earlier copy.
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EXCEL", "OutputSta.xlsx"), IO.Path.Combine(Application.StartupPath, "EXCEL", "OutputSta.xlsx"), True)
        Dim frm = OpenList()
        Drive(Of Form)(Sub(f) f.DialogResult = DialogResult.Cancel, strFile)
        Find(Of Button)(frm, "btnOutExcel").PerformClick()

        ' The day of line 1 (10 of G901 in 20 days): the template's cell of that day and goods holds the day's sum.
        Dim dtDay = Today.AddDays(20)
        Dim dblSum = Find(Of DataGridView)(frm, "dgvGoods").Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells("GoodsCode").Value) = "G901" AndAlso CDate(r.Cells("ReserveDate").Value).Day = dtDay.Day).Sum(Function(r) CDbl(r.Cells("GoodsCount").Value))
        Assert.True(dblSum >= 10)
        Using fs = IO.File.OpenRead(strFile)
            Dim sheet = New NPOI.XSSF.UserModel.XSSFWorkbook(fs).GetSheetAt(0)
            ' The goods row is the first row whose column A reads G901; empty rows are skipped.
            Dim rowGoods = Enumerable.Range(0, sheet.LastRowNum + 1).Select(Function(i) sheet.GetRow(i)).First(Function(r) r IsNot Nothing AndAlso r.GetCell(0)?.ToString = "G901")
            ' Column C is day 1.
            Assert.Equal(dblSum.ToString, rowGoods.GetCell(1 + dtDay.Day).ToString)
            ' Cell B2 of the first sheet is checked against a fixed company name.
            Assert.Equal("두탑식품 주식회사", sheet.GetRow(1).GetCell(1).ToString)
        End Using
    End Sub

End Class
