' Builds and prints delivery documents for each entry of a target list, showing a print preview
' first. The constructor stores display options and reads the document title from company
' configuration. InintPrint creates fonts and pens and scales the supplied VistaList's columns to
' the page width. fnPrintDocument drives a PrintDocument whose PrintPage handler does the work: on
' the first page of each target it queries the detail rows, fills lvDetail (and appends the same
' rows to lvDetailAll), and loads the store and member rows, then draws as many rows as fit and
' resumes from intDataRowIndex on later pages. Page and target counters are fields shared across
' PrintPage calls, so pages must be requested in order, and the counters return to their start
' after the last target or on an error.
Option Explicit On

Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient
Imports Quariza
Imports System.Threading.Thread
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports LandeTra.Order
Imports LandeTra.ConvertKorea

Public Class clsPrintObtainPrint
    ''' <summary>
    ''' A4 paper sides in millimetres, the page unit the print graphics are switched to.
    ''' </summary>
    Private Const A4_SIDE_LONG As Integer = 297
    Private Const A4_SIDE_SHORT As Integer = 210
    ''' <summary>
    ''' Printable table width and height in millimetres; InintPrint and every PrintPage call set
    ''' them from bInWayWidth, 200 by 267 for portrait.
    ''' </summary>
    Private A4_PRINT_WIDTH As Integer = 0
    Private A4_PRINT_HEIGHT As Single = 0
    ''' <summary>
    ''' Landscape switch; InintPrint sets it False and nothing in this class sets it True, so the
    ''' portrait sizes and offsets are the ones in effect.
    ''' </summary>
    Private bInWayWidth As Boolean = False
    ''' <summary>
    ''' Millimetres per list-column pixel, A4_PRINT_WIDTH divided by the summed lvDetail column
    ''' widths, so the printed columns together span the table width.
    ''' </summary>
    Private sngListToA4Rate As Single = 1.0
    ''' <summary>
    ''' Row heights in millimetres; sngItemHigh is recomputed for each printed row from its wrapped
    ''' text, while sngItemHighHeader is the column header and closing line height.
    ''' </summary>
    Private sngItemHigh As Single = 7
    Private sngItemHighHeader As Single = 6
    Private strDocTitle As String = ""
    Private strTargetDate As String = ""
    Private strTargetTitle As String = ""
    ''' <summary>
    ''' lvDetail is the caller's list, cleared and refilled for each print target and then printed;
    ''' lvDetailAll gets the same rows behind a leading company-title column and is never cleared
    ''' here, so its rows pile up across targets.
    ''' </summary>
    Private lvDetail As VistaList
    Private lvDetailAll As VistaList
    ''' <summary>
    ''' Sum of the rounded amounts of every detail row of the current target, shown in the total
    ''' line on its first page.
    ''' </summary>
    Private intTotal As Int32 = 0
    Private drStoreInfo As DataRow = Nothing
    Private imgLogo As Image
    Private imgDojang As Image
    Private drMemberInfo As DataRow = Nothing
    ''' <summary>
    ''' Print targets; each item is read through MyCode.fnCtype(...).fnCode(n) for the query keys,
    ''' and intPrintAryIndex points at the one being printed.
    ''' </summary>
    Private aryPrintTarget As ArrayList
    Private dtDataTable As DataTable
    Private intPrintAryIndex As Int32 = 0
    Private intStoreIdx As Int32 = 0
    ''' <summary>
    ''' Index of the next lvDetail row to draw; it survives between PrintPage calls, so a page
    ''' continues where the previous one stopped.
    ''' </summary>
    Private intDataRowIndex As Int32 = 0
    Private intPageIndex As Int32 = 1
    Private intPageCount As Int32 '전체인쇄용
    ''' <summary>
    ''' intPageCurrent restarts at 1 for each target, and a value of 1 on entry makes the handler
    ''' reload data; intPageCountAll counts pages over the whole job and tags every record in
    ''' aryFile; intLineCurrent counts rows drawn on the current page, with 0 meaning the column
    ''' header still has to be drawn.
    ''' </summary>
    Private intPageCountAll As Int32
    Private intPageCurrent As Int32
    Private intPageRowCount As Int32 = 30
    Private intLineAll As Int32
    Private intLineCurrent As Int32
    ''' <summary>
    ''' Vertical drawing cursor in millimetres for the current page.
    ''' </summary>
    Private sngPosY As Single
    Private fnt_Title As Font
    Private fnt_Header As Font
    Private fnt_Contents1 As Font
    Private fnt_Contents2 As Font
    Private fnt_Contents3 As Font
    Private fnt As Font
    Private pen_Header As Pen
    Private pen_Line As Pen
    Private pen_Dot As Pen
    Private strCenter As New StringFormat
    Private strFar As New StringFormat
    Private strNear As New StringFormat
    Private strAlign As StringFormat
    ''' <summary>
    ''' Left and top start of the drawing in millimetres after the printer's hard margins are
    ''' subtracted.
    ''' </summary>
    Private XYPOS_CENTER As Single
    Private XYPOS_X As Single
    Private XYPOS_Y As Single
    Private intTotalWidth As Integer
    ''' <summary>
    ''' Usable page height and bottom gap; a row is started only while sngPosY is below sngDanHeight
    ''' minus sngDanGap, which is 277 mm.
    ''' </summary>
    Private sngDanHeight As Single
    Private sngDanGap As Single = 10
    Private strText As String = ""
    Private icon As Icon
    ''' <summary>
    ''' Every primitive drawn on a page is also appended here as a MyCode record carrying its page
    ''' number; nothing in this class clears it.
    ''' </summary>
    Private aryFile As New ArrayList
    Private strOutputDiv As String = ""
    Private strDocMemo As String = ""
    ''' <summary>
    ''' Display options from the constructor: which name, memo, standard and unit fields print, how
    ''' amounts split by tax, whether consecutive rows of the same detail and goods merge, and the
    ''' zero-count and zero-price flags passed to the detail query.
    ''' </summary>
    Private blnValidOnlyTF As Boolean = False
    Private blnGoodsName As Boolean = True
    Private strGoodsMemo As String = "A"
    Private strGoodsStd As String = "A"
    Private strTaxDiv As String = "A"
    Private blnUnit As Boolean = True
    Private blnGoodsCompainTF As Boolean = False
    Private blnShowZeroCount As Boolean = False
    Private blnShowZeroPrice As Boolean = False
    ''' <summary>
    ''' lvList must already have its columns, because InintPrint sizes the whole printout from them.
    ''' </summary>
    Public Sub New(ByVal TargetIcon As Icon, ByVal PrintItem As ArrayList, ByVal lvList As VistaList, ByVal DocMemo As String, ByVal ValidOnlyTF As Boolean, ByVal GoodsName As Boolean, ByVal GoodsMemo As String, ByVal GoodsStd As String, ByVal Unit As Boolean, ByVal TaxDiv As String, ByVal GoodsCompainTF As Boolean, ByVal ShowZeroCount As Boolean, ByVal ShowZeroPrice As Boolean)
        icon = TargetIcon
        aryPrintTarget = PrintItem
        lvDetail = lvList
        strDocMemo = DocMemo
        blnValidOnlyTF = ValidOnlyTF
        strTaxDiv = TaxDiv
        blnGoodsName = GoodsName
        strGoodsMemo = GoodsMemo
        strGoodsStd = GoodsStd
        blnUnit = Unit
        blnGoodsCompainTF = GoodsCompainTF
        blnShowZeroCount = ShowZeroCount
        blnShowZeroPrice = ShowZeroPrice
        Try
            dtDataTable = fnGetExecProcSELECT("", "USP_Company_Cfg_SELECT", New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY))
            ' Each row overwrites strDocTitle, so when the configuration returns several rows, the
            ' NameObtain of the last one wins.
            If 0 < dtDataTable.Rows.Count Then
                For Each drRow As DataRow In dtDataTable.Rows
                    strDocTitle = drRow("NameObtain").ToString
                Next
            End If
        Catch ex As Exception
            ' A failed query is reported rather than thrown, and the Finally block still supplies
            ' the default title, so construction continues.
            FUNC_REPORT.fnErrorReport("clsPrintObtainEstimateAll", ex)
        Finally
            ' A configured title that is empty, blank or never read falls back to the fixed
            ' default title.
            If strDocTitle.Trim.Length = 0 Then
                strDocTitle = "납  품  서"
            End If
        End Try
        ' Runs after the title is settled; it needs lvDetail, which was assigned above.
        InintPrint()
    End Sub

    ''' <summary>
    ''' Creates fonts, pens and alignments once, then copies lvDetail's columns into lvDetailAll
    ''' behind an extra first column and derives the pixel-to-millimetre rate.
    ''' </summary>
    Private Sub InintPrint()
        Try
            ' Font creation has its own handler, so its failure is rethrown with a distinct tag
            ' before the outer handler wraps it again.
            Try
                fnt_Title = New Font("굴림체", 20, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Header = New Font("굴림체", 9, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Contents1 = New Font("굴림체", 8, FontStyle.Regular, GraphicsUnit.Point)
                fnt_Contents2 = New Font("굴림체", 7.5, FontStyle.Regular, GraphicsUnit.Point)
                fnt_Contents3 = New Font("굴림체", 6, FontStyle.Regular, GraphicsUnit.Point)
            Catch ex As Exception
                Throw New Exception("DF_LIST_PRINT2:InintPrint:1" & ex.Message & vbNewLine, ex)
            End Try
            ' Pen widths are in the page unit, which PrintPage sets to millimetres.
            pen_Header = New Pen(Color.Black, 0.4)
            pen_Header.DashStyle = DashStyle.Solid
            pen_Line = New Pen(Color.Black, 0.1)
            pen_Line.DashStyle = DashStyle.Solid
            pen_Dot = New Pen(Color.Black, 0.1)
            pen_Dot.DashStyle = DashStyle.Dot
            ' All three formats centre text vertically and differ only in horizontal alignment;
            ' strAlign is switched between them per column while printing.
            strCenter.Alignment = StringAlignment.Center
            strCenter.LineAlignment = StringAlignment.Center
            strFar.Alignment = StringAlignment.Far
            strFar.LineAlignment = StringAlignment.Center
            strNear.Alignment = StringAlignment.Near
            strNear.LineAlignment = StringAlignment.Center
            strAlign = strCenter
            XYPOS_CENTER = 105
            ' These bound each page: rows start only while sngPosY is below 287 − 10 = 277 mm.
            sngDanHeight = 287
            sngDanGap = 10
            intPageCurrent = 1
            bInWayWidth = False
            sngItemHigh = 7
            sngItemHighHeader = 7
            ' bInWayWidth was just set False, so the portrait branch runs here.
            If bInWayWidth = False Then
                A4_PRINT_WIDTH = 200
                A4_PRINT_HEIGHT = 267
            Else
                A4_PRINT_WIDTH = 267
                A4_PRINT_HEIGHT = 185
            End If
            lvDetailAll = New VistaList
            lvDetailAll.Columns.Add("발주기관", 200)
            ' intTotalWidth accumulates the widths; InintPrint runs once from the constructor, so
            ' it starts from 0.
            For intC As Int32 = 0 To lvDetail.Columns.Count - 1
                intTotalWidth += lvDetail.Columns(intC).Width
                lvDetailAll.Columns.Add(lvDetail.Columns(intC).Text, lvDetail.Columns(intC).Width)
            Next
            ' Example: columns totalling 800 pixels give 200 / 800 = 0.25, so an 80-pixel column
            ' prints 20 mm wide.
            sngListToA4Rate = A4_PRINT_WIDTH / intTotalWidth
        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT2:InintPrint:2" & ex.Message & vbNewLine, ex)
        End Try
    End Sub
    ''' <summary>
    ''' The preview renders every page first, and on OK the same document is printed again. This
    ''' relies on the state reset at the end of the last page. Errors while the preview is open are
    ''' reported.
    ''' </summary>
    Public Sub fnPrintDocument()
        ' The handler is attached once; PrintPreviewDialog renders through the same PrintDocument,
        ' so it calls the handler for every preview page before Print calls it again for the
        ' printer.
        Dim pd As New PrintDocument()
        AddHandler pd.PrintPage, AddressOf Me.pd_PrintPage_Deal
        Dim ps As New System.Drawing.Printing.PrinterSettings
        Dim printPreview As New PrintPreviewDialog
        Try
            ' Resetting the counters here makes the first PrintPage call load the first target,
            ' wherever an earlier run left them.
            intPageCurrent = 1
            intPageCountAll = 1
            pd.DocumentName = "납품서 출력"
            ' bInWayWidth is False after InintPrint, so pages are portrait.
            pd.DefaultPageSettings.Landscape = bInWayWidth
            Try
                printPreview.Document = pd
                Try
                    ' A missing or unreadable icon file is ignored, and the dialog keeps its
                    ' default icon.
                    printPreview.Icon = New Icon(Application.StartupPath & "\icon.ico")
                Catch ex As Exception
                End Try
                printPreview.WindowState = FormWindowState.Maximized
                ' The printer job runs only when the dialog returns OK.
                If printPreview.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    pd.Print()
                End If
            Catch ex As Exception
                ' Errors raised while the preview or the printing runs are reported here and not
                ' rethrown to the caller.
                FUNC_REPORT.fnErrorReport(ex)
            End Try
        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT2:fnPrintDocument:0" & ex.Message & vbNewLine, ex)
        Finally
            ' Released in Finally, so both objects are disposed whether printing succeeded, was
            ' cancelled or failed.
            printPreview.Dispose()
            pd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page. When intPageCurrent is 1 it first loads the current target's rows, store and
    ''' member. It then draws the title block (first page of a target only), the column header, rows
    ''' until the page is full, the closing line if it fits, a frame and the page number, and sets
    ''' HasMorePages for another page, the next target, or the end.
    ''' </summary>
    Private Sub pd_PrintPage_Deal(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim sngItemWidth As Single = 0
        Dim sngPositionX As Single = 0
        Dim blnLineView As Boolean = True
        Dim sngHeaderY As Single = 0
        Dim bitTmp As Bitmap = New Bitmap(1024, 768)
        Dim grpTmp As Graphics = System.Drawing.Graphics.FromImage(bitTmp)
        Dim aryPrint As New ArrayList
        Dim strRow1 As String = ""
        Dim strRow2 As String = ""
        Dim strRow3 As String = ""
        Dim strRow4 As String = ""
        Dim bln1Page As Boolean = False
        ' HardMarginX and HardMarginY are in hundredths of an inch, and multiplying by 0.254
        ' converts them to millimetres; a margin of 25 becomes 6.35 mm.
        Dim sngTotalOffsetX As Single = CType(ev.PageSettings.HardMarginX * 0.254, Single)
        Dim sngTotalOffsetY As Single = CType(ev.PageSettings.HardMarginY * 0.254, Single)
        Dim sizF As New SizeF
        Try
            ' The page graphics start at the hard margin, so subtracting it places the table 5 mm
            ' from the sheet's left edge and 20 mm from its top; with a 6.35 mm margin X becomes
            ' −1.35, which is clamped to 0 below.
            If bInWayWidth = False Then
                XYPOS_X = 5 - sngTotalOffsetX
                XYPOS_Y = 20 - sngTotalOffsetY
                A4_PRINT_WIDTH = 200
                A4_PRINT_HEIGHT = 267
            Else
                XYPOS_X = 15 - sngTotalOffsetX
                XYPOS_Y = 15 - sngTotalOffsetY
                A4_PRINT_WIDTH = 267
                A4_PRINT_HEIGHT = 185
            End If
            If XYPOS_X < 0 Then XYPOS_X = 0
            If XYPOS_Y < 0 Then XYPOS_Y = 0
            ' Each page starts both the cursor and the frame's top at the top offset.
            sngPosY = XYPOS_Y
            sngHeaderY = sngPosY
            ' All coordinates, widths and pen sizes below are in millimetres.
            ev.Graphics.PageUnit = GraphicsUnit.Millimeter
            fnt = fnt_Contents1
            ' The query and list rebuild happen only for the first page of a target; later pages
            ' of the same target reuse the filled lvDetail.
            If intPageCurrent = 1 Then
                ' Query keys come from the current target's codes 0 to 4 and 6; code 3 is also
                ' parsed below as a date for the date and title lines.
                dtDataTable = fnGetExecProcSELECT("", "USP_Do_Obtain_Detail_SELECT_FOR_PrintDetail2",
                New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                New SqlClient.SqlParameter("@StoreIdx", MyCode.fnCtype(aryPrintTarget(intPrintAryIndex)).fnCode(0)),
                New SqlClient.SqlParameter("@MemberIdx", MyCode.fnCtype(aryPrintTarget(intPrintAryIndex)).fnCode(1)),
                New SqlClient.SqlParameter("@TitleIdx", MyCode.fnCtype(aryPrintTarget(intPrintAryIndex)).fnCode(2)),
                New SqlClient.SqlParameter("@StartDate", MyCode.fnCtype(aryPrintTarget(intPrintAryIndex)).fnCode(3)),
                New SqlClient.SqlParameter("@EndDate", MyCode.fnCtype(aryPrintTarget(intPrintAryIndex)).fnCode(4)),
                New SqlClient.SqlParameter("@DayTF", True),
                New SqlClient.SqlParameter("@DetailTitle", MyCode.fnCtype(aryPrintTarget(intPrintAryIndex)).fnCode(6)),
                New SqlClient.SqlParameter("@ValidOnlyTF", blnValidOnlyTF),
                New SqlClient.SqlParameter("@ShowZeroCount", blnShowZeroCount),
                New SqlClient.SqlParameter("@ShowZeroPrice", blnShowZeroPrice),
                New SqlClient.SqlParameter("@MemberCompainTF", True))
                intStoreIdx = MyCode.fnCtype(aryPrintTarget(intPrintAryIndex)).fnCode(0)
                ' Both formats keep the year and the month, each followed by its Korean unit
                ' character; the first also adds the day.
                strTargetDate = CDate(MyCode.fnCtype(aryPrintTarget(intPrintAryIndex)).fnCode(3)).ToString("yyyy년 MM월 dd일")
                strTargetTitle = CDate(MyCode.fnCtype(aryPrintTarget(intPrintAryIndex)).fnCode(3)).ToString("yyyy년 MM월 분")
                lvDetail.Items.Clear()
                ' intRow numbers the list rows, and merged rows do not advance it; strCheck holds
                ' the DetailNo/GoodsIdx key of the last added row.
                Dim intRow As Int32 = 1
                Dim strCheck As String = ""
                intTotal = 0
                If 0 < dtDataTable.Rows.Count Then
                    For Each datN As DataRow In dtDataTable.Rows
                        ' Without that member permission, the nickname is blanked in the data row
                        ' itself, before either list copies it.
                        If VAR_USER_AUTH_MemberIn = False Then datN("MyCompanyNickName") = ""
                        ' A row merges only into the row directly before it, because the key is
                        ' compared with the last added row's key; equal keys with another key
                        ' between them stay separate rows.
                        If strCheck = datN("DetailNo").ToString & "/" & datN("GoodsIdx").ToString And
                        blnGoodsCompainTF = True Then
                            ' Adds this row's quantity and amounts into the last lvDetail row,
                            ' whose cells are 8 quantity, 9 unit price, 10 amount and 11 second
                            ' amount column.
                            With lvDetail.Items(lvDetail.Items.Count - 1)
                                If blnUnit = True Then
                                    .SubItems(8).Text = fnFormatComma(datN("GoodsCountOrg") + DF.fnFormatInteger(.SubItems(8).Text))
                                Else
                                    .SubItems(8).Text = fnFormatComma(datN("GoodsCount") + DF.fnFormatInteger(.SubItems(8).Text))
                                End If
                                ' Tax split: "A" puts every amount in cell 10; "B" puts taxed rows
                                ' in 10 and untaxed rows in 11; any other value keeps the amount
                                ' in 10 and, for taxed rows, adds price / 11 to cell 11, so 11000
                                ' adds 1000.
                                If strTaxDiv = "A" Then
                                    .SubItems(10).Text = fnFormatComma(datN("GoodsPrice") + DF.fnFormatInteger(.SubItems(10).Text))
                                ElseIf strTaxDiv = "B" Then
                                    If datN("GoodsTax") <> 0 Then
                                        .SubItems(10).Text = fnFormatComma(datN("GoodsPrice") + DF.fnFormatInteger(.SubItems(10).Text))
                                    Else
                                        .SubItems(11).Text = fnFormatComma(datN("GoodsPrice") + DF.fnFormatInteger(.SubItems(11).Text))
                                    End If
                                Else
                                    If datN("GoodsTax") <> 0 Then
                                        .SubItems(10).Text = fnFormatComma(datN("GoodsPrice") + DF.fnFormatInteger(.SubItems(10).Text))
                                        .SubItems(11).Text = fnFormatComma((datN("GoodsPrice") / 11) + DF.fnFormatInteger(.SubItems(11).Text))
                                    Else
                                        .SubItems(10).Text = fnFormatComma(datN("GoodsPrice") + DF.fnFormatInteger(.SubItems(10).Text))
                                    End If
                                End If
                                ' The unit price is recomputed from the merged totals: 2 at 3000
                                ' merged with 3 at 4500 gives quantity 5, amount 7500 and unit
                                ' price 7500 / 5 = 1500.
                                .SubItems(9).Text = fnFormatComma(DF.fnFormatInteger(.SubItems(10).Text) / DF.fnFormatInteger(.SubItems(8).Text), 0)
                            End With
                            ' lvDetailAll holds the same cells shifted by one for its leading
                            ' company column, so each index here is one higher than above.
                            With lvDetailAll.Items(lvDetailAll.Items.Count - 1)
                                If blnUnit = True Then
                                    .SubItems(9).Text = fnFormatComma(datN("GoodsCountOrg") + DF.fnFormatInteger(.SubItems(9).Text))
                                Else
                                    .SubItems(9).Text = fnFormatComma(datN("GoodsCount") + DF.fnFormatInteger(.SubItems(9).Text))
                                End If
                                If strTaxDiv = "A" Then
                                    .SubItems(11).Text = fnFormatComma(datN("GoodsPrice") + DF.fnFormatInteger(.SubItems(11).Text))
                                ElseIf strTaxDiv = "B" Then
                                    If datN("GoodsTax") <> 0 Then
                                        .SubItems(11).Text = fnFormatComma(datN("GoodsPrice") + DF.fnFormatInteger(.SubItems(11).Text))
                                    Else
                                        .SubItems(12).Text = fnFormatComma(datN("GoodsPrice") + DF.fnFormatInteger(.SubItems(12).Text))
                                    End If
                                Else
                                    If datN("GoodsTax") <> 0 Then
                                        .SubItems(11).Text = fnFormatComma(datN("GoodsPrice") + DF.fnFormatInteger(.SubItems(11).Text))
                                        .SubItems(12).Text = fnFormatComma((datN("GoodsPrice") / 11) + DF.fnFormatInteger(.SubItems(12).Text))
                                    Else
                                        .SubItems(11).Text = fnFormatComma(datN("GoodsPrice") + DF.fnFormatInteger(.SubItems(11).Text))
                                    End If
                                End If
                                .SubItems(10).Text = fnFormatComma(DF.fnFormatInteger(.SubItems(11).Text) / DF.fnFormatInteger(.SubItems(9).Text), 0)
                                ' In the merge branch the total is added only here, once per data
                                ' row, so the two list updates do not count it twice.
                                intTotal += DF.fnFormatInteger(DF.fnFormatComma(datN("GoodsPrice"), 0))
                            End With

                        Else
                            ' A new key starts a fresh row in both lists and becomes the key later
                            ' rows are compared with.
                            strCheck = datN("DetailNo").ToString & "/" & datN("GoodsIdx").ToString
                            ' The item text is the row number; the cells are added in column
                            ' order, so the order of these Add calls decides which printed column
                            ' shows which field.
                            With lvDetail.Items.Add(fnFormatComma(intRow, 2), 0)
                                .UseItemStyleForSubItems = False
                                .SubItems.Add(datN("MyCompanyNickName").ToString)
                                .SubItems.Add(datN("GoodsCompany").ToString)
                                If blnGoodsName = True Then
                                    .SubItems.Add(datN("GoodsName").ToString)
                                Else
                                    .SubItems.Add(datN("MyGoodsName").ToString)
                                End If
                                ' Memo choice: "A" takes GoodsInfo, "B" MyGoodsInfo, "D" the
                                ' GoodsStd text, and any other value leaves the cell empty.
                                If strGoodsMemo = "A" Then
                                    .SubItems.Add(datN("GoodsInfo").ToString)
                                ElseIf strGoodsMemo = "B" Then
                                    .SubItems.Add(datN("MyGoodsInfo").ToString)
                                ElseIf strGoodsMemo = "D" Then
                                    .SubItems.Add(datN("GoodsStd").ToString)
                                Else
                                    .SubItems.Add("")
                                End If
                                If strGoodsStd = "A" Then
                                    .SubItems.Add(datN("GoodsStd").ToString)
                                ElseIf strGoodsStd = "B" Then
                                    .SubItems.Add(datN("MyGoodsStd").ToString)
                                Else
                                    .SubItems.Add("")
                                End If
                                If blnUnit = True Then
                                    .SubItems.Add(datN("UnitText").ToString)
                                Else
                                    .SubItems.Add(datN("MyUnitText").ToString)
                                End If
                                .SubItems.Add(datN("Nation").ToString)
                                ' With blnUnit the original count and shown price are used;
                                ' otherwise the count comes from GoodsCount and the price is
                                ' scaled by ExchangeD / ExchangeX, so a price of 1000 with 10 and
                                ' 2 gives 5000.
                                If blnUnit = True Then
                                    .SubItems.Add(fnFormatComma(datN("GoodsCountOrg")))
                                    .SubItems.Add(fnFormatComma(datN("GoodsPriceShow"), 0))
                                Else
                                    .SubItems.Add(fnFormatComma(datN("GoodsCount")))
                                    .SubItems.Add(fnFormatComma((datN("GoodsPriceShow") * datN("ExchangeD")) / datN("ExchangeX"), 0))
                                End If
                                If strTaxDiv = "A" Then
                                    .SubItems.Add(fnFormatComma(datN("GoodsPrice"), 0))
                                    .SubItems.Add("")
                                ElseIf strTaxDiv = "B" Then
                                    If datN("GoodsTax") <> 0 Then
                                        .SubItems.Add(fnFormatComma(datN("GoodsPrice"), 0))
                                        .SubItems.Add("")
                                    Else
                                        .SubItems.Add("")
                                        .SubItems.Add(fnFormatComma(datN("GoodsPrice"), 0))
                                    End If
                                Else
                                    If datN("GoodsTax") <> 0 Then
                                        .SubItems.Add(fnFormatComma(datN("GoodsPrice"), 0))
                                        .SubItems.Add(fnFormatComma(datN("GoodsPrice") / 11, 0))
                                    Else
                                        .SubItems.Add(fnFormatComma(datN("GoodsPrice"), 0))
                                        .SubItems.Add("")
                                    End If
                                End If
                                ' A trailing empty cell fills the last column.
                                .SubItems.Add("")
                                intTotal += DF.fnFormatInteger(DF.fnFormatComma(datN("GoodsPrice"), 0))
                            End With

                            ' The same row for lvDetailAll, led by the company title and then the
                            ' row number.
                            With lvDetailAll.Items.Add(datN("CompanyTitle").ToString, 0)
                                .UseItemStyleForSubItems = False
                                .SubItems.Add(fnFormatComma(intRow, 2))
                                .SubItems.Add(datN("MyCompanyNickName").ToString)
                                .SubItems.Add(datN("GoodsCompany").ToString)
                                If blnGoodsName = True Then
                                    .SubItems.Add(datN("GoodsName").ToString)
                                Else
                                    .SubItems.Add(datN("MyGoodsName").ToString)
                                End If
                                If strGoodsMemo = "A" Then
                                    .SubItems.Add(datN("GoodsInfo").ToString)
                                ElseIf strGoodsMemo = "B" Then
                                    .SubItems.Add(datN("MyGoodsInfo").ToString)
                                ElseIf strGoodsMemo = "D" Then
                                    .SubItems.Add(datN("GoodsStd").ToString)
                                Else
                                    .SubItems.Add("")
                                End If
                                If strGoodsStd = "A" Then
                                    .SubItems.Add(datN("GoodsStd").ToString)
                                ElseIf strGoodsStd = "B" Then
                                    .SubItems.Add(datN("MyGoodsStd").ToString)
                                Else
                                    .SubItems.Add("")
                                End If
                                If blnUnit = True Then
                                    .SubItems.Add(datN("UnitText").ToString)
                                Else
                                    .SubItems.Add(datN("MyUnitText").ToString)
                                End If
                                .SubItems.Add(datN("Nation").ToString)
                                If blnUnit = True Then
                                    .SubItems.Add(fnFormatComma(datN("GoodsCountOrg")))
                                    .SubItems.Add(fnFormatComma(datN("GoodsPriceShow"), 0))
                                Else
                                    .SubItems.Add(fnFormatComma(datN("GoodsCount")))
                                    .SubItems.Add(fnFormatComma((datN("GoodsPriceShow") * datN("ExchangeD")) / datN("ExchangeX"), 0))
                                End If
                                If strTaxDiv = "A" Then
                                    .SubItems.Add(fnFormatComma(datN("GoodsPrice"), 0))
                                    .SubItems.Add("")
                                ElseIf strTaxDiv = "B" Then
                                    If datN("GoodsTax") <> 0 Then
                                        .SubItems.Add(fnFormatComma(datN("GoodsPrice"), 0))
                                        .SubItems.Add("")
                                    Else
                                        .SubItems.Add("")
                                        .SubItems.Add(fnFormatComma(datN("GoodsPrice"), 0))
                                    End If
                                Else
                                    If datN("GoodsTax") <> 0 Then
                                        .SubItems.Add(fnFormatComma(datN("GoodsPrice"), 0))
                                        .SubItems.Add(fnFormatComma(datN("GoodsPrice") / 11, 0))
                                    Else
                                        .SubItems.Add(fnFormatComma(datN("GoodsPrice"), 0))
                                        .SubItems.Add("")
                                    End If
                                End If
                                .SubItems.Add("")
                            End With
                            intRow += 1
                        End If
                    Next
                    ' Runs once all rows are built, so it sees the final merged amounts in cells
                    ' 10 and 11; any rows it leaves in lvDetail are printed like the others.
                    mdCommonFunction.fnListViewSum(lvDetail, -1, 1, New Int32() {10, 11}, , "합계", 4)
                End If
                ' Only the first returned row is kept. With no row, drStoreInfo keeps its value
                ' from the previous target; on the first target it stays Nothing, so the title
                ' block's access throws and is reported by the Catch below.
                dtDataTable = fnGetExecProcSELECT("", "USP_Store_SELECT_FOR_Modify", New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlClient.SqlParameter("@StoreIdx", MyCode.fnCtype(aryPrintTarget(intPrintAryIndex)).fnCode(0)))
                For Each datN As DataRow In dtDataTable.Rows
                    drStoreInfo = datN
                    Exit For
                Next
                dtDataTable = fnGetExecProcSELECT("", "USP_Member_SELECT_FOR_Notify2", New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlClient.SqlParameter("@StoreIdx", MyCode.fnCtype(aryPrintTarget(intPrintAryIndex)).fnCode(0)), New SqlClient.SqlParameter("@MemberIdx", MyCode.fnCtype(aryPrintTarget(intPrintAryIndex)).fnCode(1)))
                For Each datN As DataRow In dtDataTable.Rows
                    drMemberInfo = datN
                    Exit For
                Next
                ' Estimated page count: 40 rows with XYPOS_Y at 20 give (29 + 40 × 7 + 14) / (287
                ' − 20 − 10 − 7) = 323 / 250 = 1.29, rounded up to 2.
                intPageCount = Math.Ceiling((29 + (lvDetail.Items.Count * sngItemHigh) + (sngItemHighHeader * 2)) / (sngDanHeight - XYPOS_Y - sngDanGap - sngItemHighHeader))
                ' Page counters restart for this target; intPageCountAll is left alone, so it
                ' keeps counting across targets.
                intLineCurrent = 0
                intPageCurrent = 1
                intLineAll = lvDetail.Items.Count
                intDataRowIndex = 0
            End If
            ' A row is started whenever the cursor is above 277 mm and rows remain; the check is
            ' made before that row's height is known.
            Do While (sngPosY < (sngDanHeight - sngDanGap)) And intDataRowIndex < lvDetail.Items.Count
                ' The title block is drawn only on the first page of a target.
                If intLineCurrent = 0 And intPageCurrent = 1 Then
                    aryPrint.Clear()
                    strRow1 = "M;C;굴림체;20;5;-1;-16777216;"
                    aryPrint.Add(New MyCode("ooooooooooooooooooooooooooooooooooooooooooo", 1.5, strRow1, strDocTitle))
                    ' fnPrintTable receives intPageCountAll and aryFile, matching the records made
                    ' beside the direct draws below.
                    DF_PRINT.fnPrintTable(ev, aryPrint, XYPOS_X + 0, sngPosY + 0, A4_PRINT_WIDTH, 9, pen_Line, False, False, False, , intPageCountAll, aryFile)
                    sngPosY += 11
                    ' If the store has a seal image, it is drawn 18 mm square at the right edge,
                    ' just under the title.
                    imgDojang = fnGetStoreSign(drStoreInfo("StoreIdx"))
                    If imgDojang IsNot Nothing Then
                        Dim rtObjSetX As New RectangleF(XYPOS_X + A4_PRINT_WIDTH - 19, sngPosY + 1, 18, 18)
                        ev.Graphics.DrawImage(imgDojang, rtObjSetX)
                        aryFile.Add(New MyCode("DrawImage", intPageCountAll, imgDojang, rtObjSetX))
                    End If
                    aryPrint.Clear()
                    strRow1 = "M;C;굴림체;10;0;-1;-16777216;" 'align font size lineheight color
                    strRow2 = "M;L;굴림체;10;0;-1;-16777216;" 'align font size lineheight color
                    strRow3 = "M;C;굴림체;10;1;-1;-16777216;" 'align font size lineheight color
                    ' The store block on the right half and the member block on the left half
                    ' share the same top and 39 mm height, so the cursor advances once after both.
                    aryPrint.Add(New MyCode("5|--|-------------", 1, strRow1, "공  급  자", strRow1, "상호", strRow3, drStoreInfo("CompanyTitle").ToString))
                    aryPrint.Add(New MyCode("o|--|------|--|-----", 1, strRow1, "", strRow1, "번호", strRow1, drStoreInfo("CompanyNumber").ToString, strRow1, "성명", strRow1, drStoreInfo("CompanyName").ToString))
                    aryPrint.Add(New MyCode("o|--|-------------", 1, strRow1, "", strRow1, "주소", strRow1, drStoreInfo("Address1").ToString & " " & drStoreInfo("Address2").ToString))
                    aryPrint.Add(New MyCode("o|--|------|--|-----", 1, strRow1, "", strRow1, "업태", strRow1, drStoreInfo("Condition").ToString, strRow1, "종목", strRow1, drStoreInfo("Item").ToString))
                    aryPrint.Add(New MyCode("o|--|------|--|-----", 1, strRow1, "", strRow1, "전화", strRow1, DF.fnFormatPhoneNumber(drStoreInfo("Tel").ToString), strRow1, "팩스", strRow1, DF.fnFormatPhoneNumber(drStoreInfo("Fax").ToString)))

                    DF_PRINT.fnPrintTable(ev, aryPrint, XYPOS_X + A4_PRINT_WIDTH - (A4_PRINT_WIDTH / 2), sngPosY, A4_PRINT_WIDTH / 2, 13 * 3, pen_Line, True, False, True, , intPageCountAll, aryFile)
                    aryPrint.Clear()
                    strRow1 = "M;L;굴림체;10;0;-1;-16777216;" 'align font size lineheight color
                    strRow2 = "M;C;굴림체;12;1;-1;-16777216;" 'align font size lineheight color
                    strRow3 = "M;L;굴림체;13;1;-1;-16777216;" 'align font size lineheight color
                    aryPrint.Add(New MyCode("--------------|--", 2, strRow3, "   " & drMemberInfo("MemberCompanyTitle"), "M;C;굴림체;13;1;-1;-16777216;", "귀하"))
                    aryPrint.Add(New MyCode("---!-------------", 1, strRow1, " 납품일 : ", strRow1, strTargetDate))
                    aryPrint.Add(New MyCode("---!-------------", 2, strRow1, " 계약명 : ", strRow1, strTargetTitle))
                    aryPrint.Add(New MyCode("----------------", 1, strRow2, "  아래와 같이 납품합니다."))
                    DF_PRINT.fnPrintTable(ev, aryPrint, XYPOS_X + 0, sngPosY, A4_PRINT_WIDTH / 2, 13 * 3, pen_Line, True, False, True, , intPageCountAll, aryFile)
                    sngPosY += (13 * 3)
                    aryPrint.Clear()
                    strRow1 = "M;L;굴림체;10;0;-1;-16777216;" 'align font size lineheight color
                    strRow2 = "M;L;굴림체;11;1;-1;-16777216;" 'align font size lineheight color
                    strRow3 = "M;C;굴림체;13;1;-1;-16777216;" 'align font size lineheight color
                    ' The total line shows intTotal through fnFormatNumtoKor and again with comma
                    ' grouping.
                    aryPrint.Add(New MyCode("ooooooo", 1, strRow3, "합계 : " & fnFormatNumtoKor(intTotal) & "원 (￦" & fnFormatComma(intTotal) & ")"))
                    DF_PRINT.fnPrintTable(ev, aryPrint, XYPOS_X + 0, sngPosY, A4_PRINT_WIDTH, 6 + 1, pen_Line, True, False, True, , intPageCountAll, aryFile)
                    sngPosY += 9
                    ' On a target's first page the heavy frame starts below the title block; on
                    ' later pages it starts at the page top.
                    sngHeaderY = sngPosY
                ElseIf intLineCurrent = 0 Then
                    sngHeaderY = sngPosY
                End If
                ' Each page's table opens with the column header.
                If intLineCurrent = 0 Then
                    blnLineView = False
                    sngItemWidth = 0
                    sngPositionX = 0
                    For intC As Int32 = 0 To lvDetail.Columns.Count - 1
                        sngItemWidth = lvDetail.Columns(intC).Width * sngListToA4Rate
                        strText = lvDetail.Columns(intC).Text
                        Dim rtObjSetX As New RectangleF(XYPOS_X + sngPositionX, sngPosY, sngItemWidth, sngItemHighHeader)
                        ' Zero-width columns are skipped and take no horizontal space.
                        If sngItemWidth > 0 Then
                            ' The gray fill is inset 0.1 mm on every side so the borders stay
                            ' visible.
                            ev.Graphics.FillRectangle(Brushes.LightGray, rtObjSetX.X + 0.1F, rtObjSetX.Y + 0.1F, rtObjSetX.Width - 0.2F, rtObjSetX.Height - 0.2F)
                            aryFile.Add(New MyCode("FillRectangle", intPageCountAll, Brushes.LightGray, rtObjSetX.X + 0.1, rtObjSetX.Y + 0.1, rtObjSetX.Width - 0.2, rtObjSetX.Height - 0.2))
                            ev.Graphics.DrawString(strText, fnt_Header, Brushes.Black, rtObjSetX, strCenter)
                            aryFile.Add(New MyCode("DrawString", intPageCountAll, strText, fnt_Header, Brushes.Black, rtObjSetX, strCenter))
                            ev.Graphics.DrawLine(pen_Line, rtObjSetX.X + rtObjSetX.Width, rtObjSetX.Y, rtObjSetX.X + rtObjSetX.Width, rtObjSetX.Y + rtObjSetX.Height)
                            aryFile.Add(New MyCode("DrawLine", intPageCountAll, pen_Line, rtObjSetX.X + rtObjSetX.Width, rtObjSetX.Y, rtObjSetX.X + rtObjSetX.Width, rtObjSetX.Y + rtObjSetX.Height))
                            ev.Graphics.DrawLine(pen_Line, rtObjSetX.X, rtObjSetX.Y + rtObjSetX.Height - 0.4F, rtObjSetX.X + rtObjSetX.Width, rtObjSetX.Y + rtObjSetX.Height - 0.4F)
                            aryFile.Add(New MyCode("DrawLine", intPageCountAll, pen_Line, rtObjSetX.X, rtObjSetX.Y + rtObjSetX.Height - 0.4, rtObjSetX.X + rtObjSetX.Width, rtObjSetX.Y + rtObjSetX.Height - 0.4))
                            ev.Graphics.DrawLine(pen_Line, rtObjSetX.X, rtObjSetX.Y + rtObjSetX.Height, rtObjSetX.X + rtObjSetX.Width, rtObjSetX.Y + rtObjSetX.Height)
                            aryFile.Add(New MyCode("DrawLine", intPageCountAll, pen_Line, rtObjSetX.X, rtObjSetX.Y + rtObjSetX.Height, rtObjSetX.X + rtObjSetX.Width, rtObjSetX.Y + rtObjSetX.Height))
                        End If
                        sngPositionX += sngItemWidth
                    Next
                    sngPosY += sngItemHighHeader
                End If
                sngItemWidth = 0
                sngPositionX = 0
                Dim brsBack As New SolidBrush(System.Drawing.Color.White)
                Dim brsFore As New SolidBrush(System.Drawing.Color.Black)
                ' The row height starts at 6 mm and grows to fit the tallest wrapped cell.
                sngItemHigh = 6
                For intC As Int32 = 0 To lvDetail.Columns.Count - 1
                    sngItemWidth = lvDetail.Columns(intC).Width * sngListToA4Rate

                    If sngItemWidth > 0 Then
                        If intDataRowIndex < lvDetail.Items.Count Then
                            strText = fnFormatEnterRestore(lvDetail.Items(intDataRowIndex).SubItems(intC).Text)
                            sizF = ev.Graphics.MeasureString(strText, fnt)
                            ' Wrapped height is lines needed times line height: text 45 mm wide in
                            ' a 20 mm column with a 3.2 mm line needs ceil(2.25) = 3 lines, so 9.6
                            ' + 0.1 = 9.7 mm.
                            If sngItemHigh < Math.Ceiling(sizF.Width / sngItemWidth) * sizF.Height Then
                                sngItemHigh = Math.Ceiling(sizF.Width / sngItemWidth) * sizF.Height + 0.1
                            End If
                        End If
                    End If
                Next
                If sngItemHigh < 6 Then
                    sngItemHigh = 6
                End If
                If sngItemHigh > 7 Then
                    sngItemHigh = sngItemHigh
                End If
                For intC As Int32 = 0 To lvDetail.Columns.Count - 1
                    sngItemWidth = lvDetail.Columns(intC).Width * sngListToA4Rate
                    If intDataRowIndex < lvDetail.Items.Count Then
                        strText = fnFormatEnterRestore(lvDetail.Items(intDataRowIndex).SubItems(intC).Text)
                        ' The first column is always centred; the rest follow each column's
                        ' TextAlign.
                        If intC = 0 Then
                            strAlign = strCenter
                        Else
                            Select Case lvDetail.Columns(intC).TextAlign
                                Case HorizontalAlignment.Center
                                    strAlign = strCenter
                                Case HorizontalAlignment.Left
                                    strAlign = strNear
                                Case HorizontalAlignment.Right
                                    strAlign = strFar
                            End Select
                        End If
                        ' Rows built here turn UseItemStyleForSubItems off, so each cell's own
                        ' colours apply; a row with it on uses its first cell's colours
                        ' throughout.
                        If lvDetail.Items(intDataRowIndex).UseItemStyleForSubItems = True Then
                            brsBack.Color = lvDetail.Items(intDataRowIndex).SubItems(0).BackColor
                            brsFore.Color = lvDetail.Items(intDataRowIndex).SubItems(0).ForeColor
                        Else
                            brsBack.Color = lvDetail.Items(intDataRowIndex).SubItems(intC).BackColor
                            brsFore.Color = lvDetail.Items(intDataRowIndex).SubItems(intC).ForeColor
                        End If
                    Else
                        strText = ""
                    End If
                    If sngItemWidth > 0 Then
                        Dim rtObjSetX As New RectangleF(XYPOS_X + sngPositionX, sngPosY, sngItemWidth, sngItemHigh)
                        ' Only non-white backgrounds are filled, so plain cells get just their
                        ' text and their right and bottom lines.
                        If brsBack.Color.ToArgb <> Color.White.ToArgb Then
                            ev.Graphics.FillRectangle(brsBack, rtObjSetX.X + 0.1F, rtObjSetX.Y + 0.1F, rtObjSetX.Width - 0.2F, rtObjSetX.Height - 0.2F)
                            aryFile.Add(New MyCode("FillRectangle", intPageCountAll, brsBack, rtObjSetX.X + 0.1, rtObjSetX.Y + 0.1, rtObjSetX.Width - 0.2, rtObjSetX.Height - 0.2))
                        End If
                        ev.Graphics.DrawString(strText, fnt, brsFore, rtObjSetX, strAlign)
                        aryFile.Add(New MyCode("DrawString", intPageCountAll, strText, fnt, brsFore, rtObjSetX, strAlign))
                        ev.Graphics.DrawLine(pen_Line, rtObjSetX.X + rtObjSetX.Width, rtObjSetX.Y, rtObjSetX.X + rtObjSetX.Width, rtObjSetX.Y + rtObjSetX.Height)
                        aryFile.Add(New MyCode("DrawLine", intPageCountAll, pen_Line, rtObjSetX.X + rtObjSetX.Width, rtObjSetX.Y, rtObjSetX.X + rtObjSetX.Width, rtObjSetX.Y + rtObjSetX.Height))
                        ev.Graphics.DrawLine(pen_Line, rtObjSetX.X, rtObjSetX.Y + rtObjSetX.Height, rtObjSetX.X + rtObjSetX.Width, rtObjSetX.Y + rtObjSetX.Height)
                        aryFile.Add(New MyCode("DrawLine", intPageCountAll, pen_Line, rtObjSetX.X, rtObjSetX.Y + rtObjSetX.Height, rtObjSetX.X + rtObjSetX.Width, rtObjSetX.Y + rtObjSetX.Height))
                        sngPositionX += sngItemWidth
                    End If
                Next
                brsBack.Dispose()
                brsFore.Dispose()
                ' The cursor moves down by this row's height before the next row is considered.
                sngPosY += sngItemHigh
                intLineCurrent += 1
                intDataRowIndex += 1
            Loop
            ' The closing line is drawn only once every row is drawn and two header heights still
            ' fit above 277 mm, that is, when the cursor is above 263 mm.
            If intDataRowIndex >= lvDetail.Items.Count _
            And (sngPosY + (sngItemHighHeader * 2) < (sngDanHeight - sngDanGap)) Then
                aryPrint.Clear()
                strRow1 = "M;R;굴림체;9;1;-1;-16777216;"
                strRow2 = "M;L;굴림체;9;1;-1;-16777216;"
                aryPrint.Add(New MyCode("ooooo|ooooooooooooooooooooooooooooooooo", 1, strRow1, "", strRow2, "위와 같이 검수합니다."))
                DF_PRINT.fnPrintTable(ev, aryPrint, XYPOS_X + 0, sngPosY, A4_PRINT_WIDTH, sngItemHighHeader * aryPrint.Count, pen_Line, True, True, False, , intPageCountAll, aryFile)
                sngPosY += (sngItemHighHeader * aryPrint.Count)
                ' bln1Page marks that this target's final page is complete.
                bln1Page = True
            End If
            ' A heavy frame encloses the table from sngHeaderY down to the cursor.
            ev.Graphics.DrawRectangle(pen_Header, XYPOS_X + 0, sngHeaderY, A4_PRINT_WIDTH, sngPosY - sngHeaderY)
            aryFile.Add(New MyCode("DrawRectangle", intPageCountAll, pen_Header, XYPOS_X + 0, sngHeaderY, A4_PRINT_WIDTH, sngPosY - sngHeaderY))
            sngHeaderY = 0
            Dim rtObj As New RectangleF(XYPOS_X, sngPosY, A4_PRINT_WIDTH, 5)
            ' The page number counts within the current target and is centred under the table.
            ev.Graphics.DrawString(intPageCurrent, fnt_Contents1, Brushes.Black, rtObj, strCenter)
            aryFile.Add(New MyCode("DrawString", intPageCountAll, intPageCurrent, fnt_Contents1, Brushes.Black, rtObj, strCenter))
            ' Another page is requested if rows remain, or if all rows are drawn but the closing
            ' line did not fit. In the second case the next call skips the header and row loop, so
            ' that page carries only the closing line, frame and number.
            If intDataRowIndex < lvDetail.Items.Count Or bln1Page = False Then
                intPageCurrent += 1
                intLineCurrent = 0
                ev.HasMorePages = True
                sngPosY = XYPOS_Y
                intPageCountAll += 1
            Else
                ' If another target is pending, the job continues, and intPageCurrent = 1 makes
                ' the next call load that target.
                If intPrintAryIndex + 1 < aryPrintTarget.Count Then
                    ev.HasMorePages = True
                    sngPosY = XYPOS_Y
                    intPageCountAll += 1
                    intPrintAryIndex += 1
                Else
                    ' After the last target the counters return to the first target and page, so
                    ' the next pass over the document starts from the beginning.
                    ev.HasMorePages = False
                    intPageCountAll = 1
                    intPrintAryIndex = 0
                End If
                intPageCount = 1
                intPageCurrent = 1
                intLineCurrent = 0
            End If
        Catch ex As Exception
            ' A failure on any page is reported and ends the job, and the target and page counters
            ' return to their start.
            FUNC_REPORT.fnErrorReport(ex)
            ev.HasMorePages = False
            intPageCountAll = 1
            intPrintAryIndex = 0
            intPageCurrent = 1
        Finally
            grpTmp.Dispose()
            bitTmp.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Holds a string set by callers; nothing else in this class reads it.
    ''' </summary>
    Public Property fnGetOutputDiv() As String
        Get
            Return strOutputDiv
        End Get
        Set(ByVal value As String)
            strOutputDiv = value
        End Set
    End Property
End Class
