' Prints the rows of a WinForms ListView as a ruled table on A4 paper, in landscape or portrait.
' Each column's pixel width is scaled so that all columns together fill a fixed table width in
' millimetres. The constructors store the title, dates, header and footer text and the list, then
' compute the page count, fonts, pens and layout origin. sbPrintDocument shows a print preview,
' while sbPriceDocumnetDirect sends the job to the printer, with or without a print dialog. Both
' build a PrintDocument, shift the origin by the printer's hard margins and hook pd_PrintPage.
' pd_PrintPage runs once per page, walks the items with the shared counters currNo, PageLine and
' pageCount, and resets them after the last page so the same instance can print again.
Imports Quariza.DF
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Public Class DF_LIST_PRINT
    ''' <summary>
    ''' Table widths in millimetres: the long side is used in landscape and the short side in
    ''' portrait. Drawing happens with GraphicsUnit.Millimeter, so these are page coordinates.
    ''' </summary>
    Private Const A4_SIDE_LONG As Integer = 257
    Private Const A4_SIDE_SHORT As Integer = 190

    ''' <summary>
    ''' Millimetres per list pixel, set in InintPrint as the table width divided by the summed
    ''' column widths. Example: columns totalling 514 px in landscape give 257 / 514 = 0.5 mm per
    ''' pixel.
    ''' </summary>
    Private sngListToA4Rate As Single = 1         '인쇄 Rate
    Private strTitle As String = ""
    Private strTargetDate As String = ""
    Private strPrintDate As String = ""

    ''' <summary>
    ''' Selects the landscape layout (True) or the portrait one, and is also copied to the
    ''' PrintDocument's Landscape setting.
    ''' </summary>
    Private bWayWidth As Boolean = True            'True in 반듯 False in 종
    Private strHearder As String = ""
    Private strTail As String = ""

    Private lvList As System.Windows.Forms.ListView

    ''' <summary>
    ''' Receives the Boolean flag from the constructor. pd_PrintPage tests it to centre the first
    ''' column instead of left-aligning it.
    ''' </summary>
    Private blnFristColumnCenterTF As String = ""
    ''' <summary>
    ''' When set, the first page also gets a table drawn through DF_PRINT using the strings in
    ''' strAtreeTableHeader.
    ''' </summary>
    Private blnAgreeTableTF As Boolean = False
    Private strAtreeTableHeader As String()

    ''' <summary>
    ''' Set once the hard-margin gaps have been read from the first page of a print run, and cleared
    ''' again after the last page.
    ''' </summary>
    Private blnGapTF As Boolean = False
    Private sngPrintGapX As Single = 0
    Private sngPrintGapY As Single = 0

    ''' <summary>
    ''' Rows per page. Exactly this many ruled rows are drawn on every page, even when fewer items
    ''' remain.
    ''' </summary>
    Private PerLine As Integer = 20       '1페이지당 라인수
    ''' <summary>
    ''' Paging state kept across PrintPage calls: PageLine is the row on the current page, allCount
    ''' the total pages, pageCount the current page number, recNo the index of the last item and
    ''' currNo the next item to print.
    ''' </summary>
    Private PageLine As Integer = 0
    Private allCount As Integer                 '전체페이지
    Private pageCount As Integer = 1            '출력페이지번호
    Private recNo As Integer = 0
    Private currNo As Integer = 0

    Private fnt_Title As Font
    Private fnt_Header As Font
    Private fnt_Contents As Font

    Private pen_Header As Pen                              '표대통선 Pen
    Private pen_Line As Pen                                '표세로선 Pen
    Private pen_Dot As Pen

    ''' <summary>
    ''' strFormatAgin has its Alignment rewritten for every cell in pd_PrintPage. The other formats
    ''' keep the settings made in InintPrint.
    ''' </summary>
    Private strFormatAgin As New System.Drawing.StringFormat
    Private strCenter As New StringFormat   '문자열의 Align
    Private strFar As New StringFormat   '문자열의 Align
    Private strNear As New StringFormat   '문자열의 Align
    Private strAlign As New StringFormat   '문자열의 Align

    ''' <summary>
    ''' XYPOS_X and XYPOS_Y are the top-left corner of the table in millimetres, and the print
    ''' methods rewrite them for the hard margins. sngHeight is the header row plus PerLine rows,
    ''' and sngWidth is the table width.
    ''' </summary>
    Private XYPOS_CENTER As Single = 0
    Private XYPOS_X As Single = 0
    Private XYPOS_Y As Single = 0            '출력위치
    Private intTotalWidth As Integer = 0             '전체Width
    Private sngItemHeight As Single = 8
    Private sngItemHeightHearder As Single = 8
    Private sngHeight As Single = 0
    Private sngWidth As Single = 0
    Private strText As String = ""

    ''' <summary>
    ''' Keeps callers from creating an instance without a list.
    ''' </summary>
    Private Sub New()


    End Sub
    ''' <summary>
    ''' Each shorter overload fills in defaults (empty header, row height 8, first column not
    ''' centred, header height equal to row height, no extra table) and forwards to the full
    ''' constructor.
    ''' </summary>
    Public Sub New(strInTitle As String, _
                    strInTargetDate As String, _
                    strInPrintDate As String, _
                    bInWayWidth As Boolean, _
                    strInTail As String, _
                    lvinListView As ListView, _
                    intPagePerLine As Integer)
        Me.New(strInTitle, strInTargetDate, strInPrintDate, bInWayWidth, strInTail, "", lvinListView, intPagePerLine, 8)
    End Sub

    Public Sub New(strInTitle As String, _
                    strInTargetDate As String, _
                    strInPrintDate As String, _
                    bInWayWidth As Boolean, _
                    strInTail As String, _
                    lvinListView As ListView, _
                    intPagePerLine As Integer, _
                   snItemHigh As Single)
        Me.New(strInTitle, strInTargetDate, strInPrintDate, bInWayWidth, strInTail, "", lvinListView, intPagePerLine, snItemHigh)
    End Sub

    Public Sub New(strInTitle As String, _
                   strInTargetDate As String, _
                   strInPrintDate As String, _
                   bInWayWidth As Boolean, _
                   strInTail As String, _
                   strInHeader As String, _
                   lvinListView As ListView, _
                   intPagePerLine As Integer, _
                   snItemHigh As Single)
        Me.New(strInTitle, strInTargetDate, strInPrintDate, bInWayWidth, strInTail, strInHeader, lvinListView, intPagePerLine, snItemHigh, False, snItemHigh)
    End Sub

    Public Sub New(strInTitle As String, _
                   strInTargetDate As String, _
                   strInPrintDate As String, _
                   bInWayWidth As Boolean, _
                   strInTail As String, _
                   strInHeader As String, _
                   lvinListView As ListView, _
                   intPagePerLine As Integer, _
                   snItemHigh As Single, _
                   FristColumnCenterTF As Boolean, _
                   ItemHighHeader As Single)
        Me.New(strInTitle, strInTargetDate, strInPrintDate, bInWayWidth, strInTail, strInHeader, lvinListView, intPagePerLine, snItemHigh, FristColumnCenterTF, ItemHighHeader, False)

    End Sub

    ''' <summary>
    ''' Full constructor. The list must already hold its columns and items, because InintPrint reads
    ''' them immediately. The column widths are never summed again, while the item count is re-read
    ''' only when a print run finishes.
    ''' </summary>
    Public Sub New(strInTitle As String, _
                     strInTargetDate As String, _
                     strInPrintDate As String, _
                     bInWayWidth As Boolean, _
                     strInTail As String, _
                     strInHeader As String, _
                     lvinListView As ListView, _
                     intPagePerLine As Integer, _
                     snItemHigh As Single, _
                     FristColumnCenterTF As Boolean, _
                     ItemHighHeader As Single, _
                     AgreeTableTF As Boolean, _
                     ParamArray AtreeTableHeader() As String)
        MyBase.New()

        strTitle = strInTitle
        strTargetDate = strInTargetDate
        strPrintDate = strInPrintDate
        bWayWidth = bInWayWidth
        strTail = strInTail
        strHearder = strInHeader
        lvList = lvinListView
        PerLine = intPagePerLine
        sngItemHeight = snItemHigh  'intItemHight
        blnFristColumnCenterTF = FristColumnCenterTF
        sngItemHeightHearder = ItemHighHeader
        blnAgreeTableTF = AgreeTableTF
        strAtreeTableHeader = AtreeTableHeader
        InintPrint()

    End Sub

    ''' <summary>
    ''' Derives the page count, fonts, pens, string formats, scale and origin from the stored
    ''' settings. Any failure is rethrown wrapped, with a tag naming this method.
    ''' </summary>
    Private Sub InintPrint()
        Try
            ' recNo is the last index, not the count. Example with PerLine 20: 45 items give recNo
            ' 44, Floor(2.2) + 1 = 3 pages. 40 items give Floor(1.95) + 1 = 2 pages. No items give
            ' recNo -1 and 0 pages.
            recNo = lvList.Items.Count - 1                       '전체건수
            allCount = Math.Floor(recNo / PerLine) + 1           '전체페이지

            ' If the first font set cannot be created, a second set of regular fonts is tried. If
            ' that also fails, the first exception is rethrown wrapped.
            Try
                '폰트를 설정한다.
                fnt_Title = New Font("바탕체", 20, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Header = New Font("바탕체", 10, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Contents = New Font("돋움체", 8, FontStyle.Regular, GraphicsUnit.Point)
            Catch ex As Exception
                Try
                    '폰트를 설정한다.
                    fnt_Title = New Font("돋움체", 20, FontStyle.Regular, GraphicsUnit.Point)
                    fnt_Header = New Font("돋움체", 10, FontStyle.Regular, GraphicsUnit.Point)
                    fnt_Contents = New Font("돋움체", 8, FontStyle.Regular, GraphicsUnit.Point)
                Catch exa As Exception
                    Throw New Exception("DF_LIST_PRINT:InintPrint:0" & ex.Message & vbCrLf, ex)
                End Try
            End Try

            '펜을 설정
            pen_Header = New Pen(Color.Black, 0.4)
            pen_Header.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid

            pen_Line = New Pen(Color.Black, 0.1)
            pen_Line.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid

            pen_Dot = New Pen(Color.Black, 0.1)
            pen_Dot.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot

            strCenter.Alignment = StringAlignment.Center
            strCenter.LineAlignment = StringAlignment.Center

            strFar.Alignment = StringAlignment.Far
            strFar.LineAlignment = StringAlignment.Center

            strNear.Alignment = StringAlignment.Near
            strNear.LineAlignment = StringAlignment.Center

            strFormatAgin.Alignment = StringAlignment.Center
            strFormatAgin.LineAlignment = StringAlignment.Center

            '전체Width 계산
            For i As Integer = 0 To lvList.Columns.Count - 1
                intTotalWidth += lvList.Columns(i).Width
            Next

            ' Landscape starts the table at 20,25 mm, and portrait at 10,35 mm, leaving more top
            ' room. The height is rows times row height plus the header, e.g. 20 × 8 + 8 = 168 mm.
            If bWayWidth Then                             '반듯이
                '인쇄Rate 계산
                sngListToA4Rate = A4_SIDE_LONG / intTotalWidth

                XYPOS_X = 20                              '출력의 시작x좌표
                XYPOS_Y = 25                              '출력의 시작y좌표
                XYPOS_CENTER = A4_SIDE_LONG / 2 + XYPOS_X
                sngHeight = sngItemHeight * PerLine + sngItemHeightHearder
                sngWidth = A4_SIDE_LONG

            Else                                             '종
                '인쇄Rate 계산
                sngListToA4Rate = A4_SIDE_SHORT / intTotalWidth

                XYPOS_X = 10          '출력의 시작x좌표
                XYPOS_Y = 35
                XYPOS_CENTER = A4_SIDE_SHORT / 2 + XYPOS_X
                sngHeight = sngItemHeight * PerLine + sngItemHeightHearder
                sngWidth = A4_SIDE_SHORT

            End If
        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT:InintPrint:2" & ex.Message & vbCrLf, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a maximised print preview. The preview renders pages by calling pd_PrintPage, and
    ''' printing from the preview reuses the same handler. This works because the counters reset
    ''' after each final page.
    ''' </summary>
    Public Sub sbPrintDocument()

        Dim doc As New PrintDocument()

        AddHandler doc.PrintPage, AddressOf pd_PrintPage
        Dim printDiag As New PrintDialog
        Dim PreViewDiag As PrintPreviewDialog = Nothing
        Dim icoPreview As Icon = Nothing

        Try
            PreViewDiag = New PrintPreviewDialog

            ' strTitle must not be Nothing, or Trim throws and the error is rethrown wrapped.
            doc.DocumentName = strTitle.Trim

            doc.DefaultPageSettings.Landscape = (bWayWidth)
            PreViewDiag.Document = doc

            ' A missing or unreadable icon file is ignored, and the preview keeps its default
            ' icon.
            Try
                icoPreview = New Icon(Application.StartupPath() & "\icon.ico")
                PreViewDiag.Icon = icoPreview
            Catch e As Exception

            End Try

            '귀를 제거
            If bWayWidth Then                             '반듯이
                ' The hard margins are in hundredths of an inch, and × 0.254 turns them into millimetres.
                ' Example: 25 → 6.35 mm, so X becomes 13.65. The result is always taken from the
                ' fixed start values, so repeated calls do not accumulate.
                XYPOS_X = 20 - doc.DefaultPageSettings.HardMarginX * 0.254           '출력의 시작x좌표
                XYPOS_Y = 25 - doc.DefaultPageSettings.HardMarginY * 0.254           '출력의 시작y좌표
            Else
                XYPOS_X = 10 - doc.DefaultPageSettings.HardMarginX * 0.254         '출력의 시작x좌표
                XYPOS_Y = 35 - doc.DefaultPageSettings.HardMarginY * 0.254        '출력의 시작y좌표
            End If

            PreViewDiag.WindowState = System.Windows.Forms.FormWindowState.Maximized

            Dim res As DialogResult
            res = PreViewDiag.ShowDialog
            If res = DialogResult.OK Then


            End If

        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT:sbPrintDocument:0" & ex.Message & vbCrLf, ex)

        Finally
            ' Runs even when ShowDialog throws, so the preview, icon and document are released in
            ' every case.
            If PreViewDiag IsNot Nothing Then PreViewDiag.Dispose()
            If icoPreview IsNot Nothing Then icoPreview.Dispose()
            doc.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Prints straight to the default printer without showing any dialog.
    ''' </summary>
    Public Sub sbPriceDocumnetDirect()
        Me.sbPriceDocumnetDirect(False)

    End Sub
    ''' <summary>
    ''' With isPrintSettingTF True, a PrintDialog bound to the document is shown and printing
    ''' happens only on OK. Otherwise the job goes straight out. Both branches read the margin
    ''' offsets before any dialog opens, so they come from the printer the document starts with.
    ''' </summary>
    Public Sub sbPriceDocumnetDirect(isPrintSettingTF As Boolean)

        Dim doc As New PrintDocument()

        doc.DocumentName = strTitle.Trim

        doc.DefaultPageSettings.Landscape = (bWayWidth)
        Dim printDiag As New PrintDialog
        Dim ps As New PrinterSettings

        AddHandler doc.PrintPage, AddressOf pd_PrintPage

        Try
            If isPrintSettingTF Then
                '귀를 제거
                If bWayWidth Then                             '반듯이
                    XYPOS_X = 20 - doc.DefaultPageSettings.HardMarginX * 0.254           '출력의 시작x좌표
                    XYPOS_Y = 25 - doc.DefaultPageSettings.HardMarginY * 0.254           '출력의 시작y좌표
                Else
                    XYPOS_X = 10 - doc.DefaultPageSettings.HardMarginX * 0.254         '출력의 시작x좌표
                    XYPOS_Y = 35 - doc.DefaultPageSettings.HardMarginY * 0.254        '출력의 시작y좌표
                End If

                printDiag.Document = doc
                If printDiag.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    doc.Print()
                End If
            Else

                If bWayWidth Then                             '반듯이
                    XYPOS_X = 20 - doc.DefaultPageSettings.HardMarginX * 0.254           '출력의 시작x좌표
                    XYPOS_Y = 25 - doc.DefaultPageSettings.HardMarginY * 0.254           '출력의 시작y좌표
                Else
                    XYPOS_X = 10 - doc.DefaultPageSettings.HardMarginX * 0.254         '출력의 시작x좌표
                    XYPOS_Y = 35 - doc.DefaultPageSettings.HardMarginY * 0.254        '출력의 시작y좌표
                End If

                doc.Print()

            End If

        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT:sbPriceDocumnetDirect:0" & ex.Message & vbCrLf, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Handler for PrintDocument.PrintPage. It draws up to PerLine items starting at currNo, draws
    ''' the header and grid on the page's first row, then sets HasMorePages.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)

        Try
            Dim sngXpos As Single = 0
            Dim sngPricewidth As Single = 0
            Dim sngYpos As Single = 0


            ' Reads the hard margins only for the first page of a run.
            If blnGapTF = False Then
                sngPrintGapX = ev.PageSettings.HardMarginX * 0.254
                sngPrintGapY = ev.PageSettings.HardMarginY * 0.254
                blnGapTF = True
            End If

            ' Recomputed because the print methods shift XYPOS_X after InintPrint has set the
            ' centre.
            XYPOS_CENTER = XYPOS_X + sngWidth / 2

            ev.Graphics.PageUnit = GraphicsUnit.Millimeter

            ' Stops when the page is full or when the last item has been drawn.
            While PageLine < PerLine And currNo <= recNo

                '헤더부분
                '타이틀
                If currNo = 0 And PageLine = 0 Then
                    ev.Graphics.DrawString(strTitle, fnt_Title, System.Drawing.Brushes.Black, XYPOS_CENTER, XYPOS_Y - 8.0, strCenter)            '타이틀부분
                    ev.Graphics.DrawString(strTargetDate, fnt_Header, System.Drawing.Brushes.Black, XYPOS_X + sngWidth, XYPOS_Y - 3.0, strFar)
                    ev.Graphics.DrawString(strHearder, fnt_Header, System.Drawing.Brushes.Black, XYPOS_X, XYPOS_Y - 3.0, strNear)       '검사일
                    If blnAgreeTableTF Then
                        ' The extra table is anchored at the table's right edge, 28 mm above its
                        ' top.
                        Dim objDF_PRINT As New DF_PRINT(ev)
                        objDF_PRINT.fnPrintAgreeTable(ev, XYPOS_X + sngWidth, XYPOS_Y - 28, strAtreeTableHeader)

                    End If
                End If

                '내용부분
                Dim brush_Back As SolidBrush                                '배경 Brush
                Dim brush_Fore As SolidBrush                                '글자 Brush
                sngYpos = 0
                sngXpos = 0
                sngPricewidth = 0
                ' A fresh pair of brushes is made for each row and disposed after the column loop.
                brush_Back = New SolidBrush(Color.White)
                brush_Fore = New SolidBrush(Color.Black)

                For i As Integer = 0 To lvList.Columns.Count - 1

                    ' sngXpos here holds the cell width in millimetres, not a position. Example: a
                    ' 120 px column at 0.5 gives 60 mm.
                    sngXpos = lvList.Columns(i).Width * sngListToA4Rate
                    ' Every item needs at least as many subitems as the list has columns, or the
                    ' index throws and the page fails.
                    strText = fnFormatEnterRestore(lvList.Items(currNo).SubItems(i).Text)

                    '전경색과 배경색을 취득
                    brush_Fore.Color = lvList.Items(currNo).SubItems(i).ForeColor
                    ' When the item styles its subitems, the whole row takes the first subitem's
                    ' back colour.
                    If lvList.Items(currNo).UseItemStyleForSubItems Then
                        brush_Back.Color = lvList.Items(currNo).SubItems(0).BackColor
                    Else
                        brush_Back.Color = lvList.Items(currNo).SubItems(i).BackColor
                    End If

                    ' The first column follows the centring flag; the other columns follow their
                    ' own TextAlign, with centring for anything else.
                    If i = 0 Then
                        If blnFristColumnCenterTF Then
                            strFormatAgin.Alignment = StringAlignment.Center
                        Else
                            strFormatAgin.Alignment = StringAlignment.Near
                        End If
                    Else
                        Select Case lvList.Columns(i).TextAlign
                            Case System.Windows.Forms.HorizontalAlignment.Center
                                strFormatAgin.Alignment = StringAlignment.Center
                            Case System.Windows.Forms.HorizontalAlignment.Left
                                strFormatAgin.Alignment = StringAlignment.Near
                            Case System.Windows.Forms.HorizontalAlignment.Right
                                strFormatAgin.Alignment = StringAlignment.Far
                            Case Else
                                strFormatAgin.Alignment = StringAlignment.Center
                        End Select



                    End If


                    ' Zero-width columns draw nothing and do not advance sngPricewidth.
                    If sngXpos > 0 Then
                        ' x is the origin plus the widths of earlier drawn columns; y skips the
                        ' header row. Example: PageLine 2, row 8, header 8, Y 25 gives 25 + 16 + 8
                        ' = 49 mm.
                        Dim rectangle As New System.Drawing.RectangleF(((XYPOS_X) + (sngPricewidth)), (XYPOS_Y + (PageLine * sngItemHeight + sngItemHeightHearder)), sngXpos, sngItemHeight)

                        ' White cells are left unfilled. The fill is inset by 0.1 mm on each side
                        ' so it does not cover the grid lines.
                        If Not brush_Back.Color.ToArgb = Color.White.ToArgb Then
                            ev.Graphics.FillRectangle(brush_Back, rectangle.X + 0.1F, rectangle.Y + 0.1F, rectangle.Width - 0.2F, rectangle.Height - 0.2F)
                        End If

                        ' Multi-line text keeps 8 pt. Otherwise the size depends on the byte count
                        ' in Encoding.Default: wider than bytes × 1.7 mm gives 8 pt, wider than
                        ' bytes × 1.2 gives 7 pt, anything else 6 pt. Example: 10 bytes in a 15 mm
                        ' cell fails 17 but passes 12, so it uses 7 pt.
                        If InStr(strText, vbCrLf) > 0 Then
                            Using fntCell As New System.Drawing.Font("돋움체", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
                                ev.Graphics.DrawString(strText, fntCell, brush_Fore, rectangle, strFormatAgin)
                            End Using
                        ElseIf sngXpos > System.Text.Encoding.Default.GetByteCount(strText) * 1.7 Then
                            Using fntCell As New System.Drawing.Font("돋움체", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
                                ev.Graphics.DrawString(strText, fntCell, brush_Fore, rectangle, strFormatAgin)
                            End Using
                        ElseIf sngXpos > System.Text.Encoding.Default.GetByteCount(strText) * 1.2 Then
                            Using fntCell As New System.Drawing.Font("돋움체", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
                                ev.Graphics.DrawString(strText, fntCell, brush_Fore, rectangle, strFormatAgin)
                            End Using
                        Else
                            Using fntCell As New System.Drawing.Font("돋움체", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
                                ev.Graphics.DrawString(strText, fntCell, brush_Fore, rectangle, strFormatAgin)
                            End Using
                        End If
                        sngPricewidth += sngXpos

                    End If

                Next
                brush_Back.Dispose()
                brush_Fore.Dispose()

                ''각 부분의 높이
                '머리부분
                If PageLine = 0 Then
                    sngXpos = 0
                    sngPricewidth = 0

                    '머리부분의 1줄씩 출력
                    For i As Integer = 0 To lvList.Columns.Count - 1

                        sngXpos = lvList.Columns(i).Width * sngListToA4Rate

                        Dim rectangle As New System.Drawing.RectangleF(((XYPOS_X) + (sngPricewidth)), ((XYPOS_Y) + 0.5), sngXpos, sngItemHeightHearder)

                        If sngXpos > 0 Then

                            sngYpos = 0

                            '문자열을 출력.
                            If (sngXpos > (System.Text.Encoding.Default.GetByteCount(lvList.Columns(i).Text)) * 2) Then
                                ev.Graphics.DrawString(lvList.Columns(i).Text, fnt_Header, System.Drawing.Brushes.Black, rectangle, strCenter)
                            Else
                                Using fntSmall As New System.Drawing.Font(fnt_Header.FontFamily, fnt_Header.Size - 2, fnt_Header.Style)
                                    ev.Graphics.DrawString(lvList.Columns(i).Text, fntSmall, System.Drawing.Brushes.Black, rectangle, strCenter)
                                End Using
                            End If

                            ' Draws the left edge of each drawn column over the full table height;
                            ' the right edge comes from the border rectangle.
                            ev.Graphics.DrawLine(pen_Line, XYPOS_X + sngPricewidth, XYPOS_Y,
                                                           XYPOS_X + sngPricewidth, XYPOS_Y + sngHeight)
                            sngPricewidth += sngXpos

                        End If

                    Next

                    sngYpos = 0

                    ' Two lines mark the header's bottom: one 0.5 mm above it and one exactly on
                    ' it.
                    ev.Graphics.DrawLine(pen_Line, XYPOS_X, XYPOS_Y + sngYpos + sngItemHeightHearder - 0.5F,
                                                   XYPOS_X + sngWidth, XYPOS_Y + sngYpos + sngItemHeightHearder - 0.5F)

                    '행선
                    '머리부분
                    sngYpos += sngItemHeightHearder
                    ev.Graphics.DrawLine(pen_Line, XYPOS_X, XYPOS_Y + sngYpos, XYPOS_X + sngWidth, XYPOS_Y + sngYpos)

                    '내용부분
                    For i As Integer = 1 To PerLine - 1
                        sngYpos += sngItemHeight
                        ev.Graphics.DrawLine(pen_Line, XYPOS_X, XYPOS_Y + sngYpos, XYPOS_X + sngWidth, XYPOS_Y + sngYpos)
                    Next

                    '기줄선
                    ev.Graphics.DrawRectangle(pen_Header, XYPOS_X, XYPOS_Y, sngWidth, sngHeight)


                    'Page번호와 날짜
                    'Page번호
                    ev.Graphics.DrawString(pageCount & " / " & allCount, fnt_Contents, System.Drawing.Brushes.Black, XYPOS_CENTER, XYPOS_Y + sngHeight + 3.0, strCenter)

                    'TitlePage번호
                    ev.Graphics.DrawString(strTail, fnt_Contents, System.Drawing.Brushes.Black, XYPOS_X + sngWidth, XYPOS_Y + sngHeight + 3.0, strFar)

                    '날짜 표시
                    ev.Graphics.DrawString(strPrintDate, fnt_Contents, System.Drawing.Brushes.Black, XYPOS_X, XYPOS_Y + sngHeight + 3.0, strNear)

                End If

                currNo += 1
                PageLine += 1

            End While

            ' If items remain, the handler moves to the next page. Otherwise every counter resets,
            ' and recNo and allCount are re-derived from the list's current item count, so a later
            ' preview or print starts again at item 0.
            If currNo <= recNo Then
                pageCount += 1
                PageLine = 0
                ev.HasMorePages = True

            Else

                ev.HasMorePages = False
                blnGapTF = False
                allCount = 0
                PageLine = 0
                pageCount = 1
                currNo = 0
                recNo = lvList.Items.Count - 1
                allCount = Math.Floor(recNo / PerLine) + 1
            End If

        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT:pd_PrintPage:0" & ex.Message & vbCrLf, ex)
        End Try
    End Sub

End Class
