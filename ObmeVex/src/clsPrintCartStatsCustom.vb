' Prints statements from the rows of a VistaList, drawing in millimetres on A4 through a
' PrintDocument that fnPrintDocument opens in a preview dialog. The constructor reads layout and
' option columns from a settings DataRow and builds the fonts, pens and list-to-paper scale once.
' pd_PrintPage_Deal then runs once per sheet and carries the row, line, band, page and total
' counters in fields between calls. Rows sharing a member/store key (optionally also the date and
' title) make one statement, which opens with title, party and balance tables, runs over as many
' pages as it needs, and is closed by fnPrintEnd and fnPrintSum. Each direct drawing call is also
' logged in aryFile with its job page number, and that log goes to the dialog after the last
' sheet.
Imports System.Drawing.Printing
Imports Quariza

''' <summary>
''' Keeps all per-run paging state in instance fields, so one instance serves one print run at a
''' time; sbResetPaging puts that state back to its start after the last sheet or after a failed
''' one.
''' </summary>
Public Class clsPrintCartStatsCustom
    '속성 설정 ========================================================
    Private Const A4_SIDE_LONG As Integer = 297
    Private Const A4_SIDE_SHORT As Integer = 210
    ''' <summary>
    ''' Usable print width in mm: 210 - 12 = 198 in portrait, 297 - 30 = 267 in landscape. It is set
    ''' in InintPrint and set again at the top of each sheet.
    ''' </summary>
    Private A4_PRINT_WIDTH As Integer = 0        'A4 용지 가로
    ''' <summary>
    ''' Usable print height: 297 - 30 = 267 in portrait, 210 - 25 = 185 in landscape.
    ''' </summary>
    Private A4_PRINT_HEIGHT As Single = 0        'A4 용지 세로

    ''' <summary>
    ''' Chooses the landscape geometry. InintPrint sets it to False and nothing in this class sets
    ''' it to True, so the portrait branches are the ones taken.
    ''' </summary>
    Private bInWayWidth As Boolean = False
    ''' <summary>
    ''' Millimetres per list pixel, so each printed column keeps its on-screen share of the print
    ''' width. For example, columns summing to 990 pixels give 198 / 990 = 0.2, so a 100-pixel
    ''' column prints 20 mm wide.
    ''' </summary>
    Private sngListToA4Rate As Single = 1

    ''' <summary>
    ''' Read from the LineTF column. When True under the member-grouped layout, the two party tables
    ''' shrink to two fifths of the width each, a balance table fills the last fifth, and the seal
    ''' moves 17 mm further left.
    ''' </summary>
    Private blnPrintPrePriceTF As Boolean = True
    ''' <summary>
    ''' Item row height in mm; the default is replaced by the Height setting column.
    ''' </summary>
    Private sngItemHigh As Single = 7
    ''' <summary>
    ''' Column-header and subtotal row height in mm; the default is replaced by the HeightHeader
    ''' setting column.
    ''' </summary>
    Private sngItemHighHeader As Single = 6

    ''' <summary>
    ''' Source of the printed rows. Each item's Tag is read as a MyCode holding member, store, date,
    ''' price, tax and count codes, and each column's Width, Text, TextAlign and Tag shape the
    ''' printed table.
    ''' </summary>
    Private lvDetail As VistaList
    ''' <summary>
    ''' Party details for the current statement. They are fetched when the statement's header is
    ''' drawn and reused on its later pages and for the fax details after the last sheet.
    ''' </summary>
    Private drMemberInfo As DataRow = Nothing
    Private imgDojang As Image
    ''' <summary>
    ''' Set once the printer's hard margins have been read, so they are read on the first sheet of a
    ''' run only. It is cleared when the run ends or fails.
    ''' </summary>
    Private blnGapTF As Boolean = False
    ''' <summary>
    ''' Hard margins converted to mm. They are subtracted from the drawing origin so that offsets
    ''' count from the paper edge.
    ''' </summary>
    Private sngPrintGapX As Single = 0.0F
    Private sngPrintGapY As Single = 0.0F

    ''' <summary>
    ''' Running totals of the current statement: the taxed amount (rows whose PrintGoodsTax is
    ''' non-zero), the untaxed amount, the summed quantity and the row number. They are cleared when
    ''' a statement or a band ends.
    ''' </summary>
    Private intGoodsTotalA As Double = 0
    Private intGoodsTotalD As Double = 0
    Private intGoodsCountSum As Double = 0
    Private intGoodsCount As Double = 0

    Private strDocTitle As String = ""

    ''' <summary>
    ''' Index in lvDetail.Items of the next row to print. It survives between PrintPage calls, and
    ''' both pd_PrintPage_Deal and fnPrintSum move it forward.
    ''' </summary>
    Private intDataRowIndex As Integer = 0
    Private intPageIndex As Integer = 1

    ''' <summary>
    ''' Estimated page count of the current statement, computed when the statement's header is drawn
    ''' and set back to 1 on reset.
    ''' </summary>
    Private intPageCount As Integer
    ''' <summary>
    ''' Job-wide sheet number that tags every aryFile entry. It starts at 1 and rises by one for
    ''' each further sheet.
    ''' </summary>
    Private intPageCountAll As Integer
    ''' <summary>
    ''' Page number within the current statement, printed in the footer. While it is 1 and no line
    ''' has been drawn, the next pass draws a full statement header.
    ''' </summary>
    Private intPageCurrent As Integer

    Private intPageRowCount As Integer = 30

    Private intLineAll As Integer
    ''' <summary>
    ''' Lines drawn on the current sheet or band. At 0 the column header row is drawn first, and
    ''' fnPrintEnd uses its parity to shade the end-marker row.
    ''' </summary>
    Private intLineCurrent As Integer

    ''' <summary>
    ''' Vertical pen position in mm. fnPrintEnd and fnPrintSum both read it and move it down.
    ''' </summary>
    Private sngPosY As Single
    Private strFontName As String
    Private sngFontSize As Single = 12
    ''' <summary>
    ''' From the SizeFixTF column. When True, cell text keeps the base content font and is not
    ''' stepped down to fit its cell.
    ''' </summary>
    Private blnSizeFixTF As Boolean = False

    Private fnt_Title As Font
    Private fnt_Header As Font

    ''' <summary>
    ''' Content fonts step down from the configured size: size, size-2, size-3, size-4 and size-6,
    ''' with the last two floored at 6 pt. For example, size 9 gives 9, 7, 6, 6 and 6 pt. The B
    ''' fields are the bold twins used for emphasised cells.
    ''' </summary>
    Private fnt_Contents1 As Font
    Private fnt_Contents2 As Font
    Private fnt_Contents3 As Font
    Private fnt_Contents4 As Font
    Private fnt_Contents5 As Font

    Private fnt_Contents1B As Font
    Private fnt_Contents2B As Font
    Private fnt_Contents3B As Font
    Private fnt_Contents4B As Font
    Private fnt_Contents5B As Font

    ''' <summary>
    ''' Font chosen for the last cell drawn. It is a shared field, and fnPrintEnd assigns it as
    ''' well.
    ''' </summary>
    Private fnt As Font

    ''' <summary>
    ''' The 1 pens (blue) draw the first copy and the 2 pens (green) draw the second copy in
    ''' two-copy layouts. Their widths are in mm: 0.4 for the outer border, 0.1 for cell lines and
    ''' 0.05 dotted for row separators.
    ''' </summary>
    Private pen_Header1 As Pen
    Private pen_Line1 As Pen
    Private pen_Dot1 As Pen
    Private pen_Header2 As Pen
    Private pen_Line2 As Pen
    Private pen_Dot2 As Pen
    ''' <summary>
    ''' Shared formats for centre, right and left alignment, each centred vertically. strAlign
    ''' points at one of them for the cell being drawn.
    ''' </summary>
    Private strCenter As New StringFormat()
    Private strFar As New StringFormat()
    Private strNear As New StringFormat()
    Private strAlign As StringFormat

    ''' <summary>
    ''' Half of the 210 mm short side.
    ''' </summary>
    Private XYPOS_CENTER As Single = 105
    ''' <summary>
    ''' Top-left corner of the printable block in mm after the hard margin is taken off, recomputed
    ''' on every sheet.
    ''' </summary>
    Private XYPOS_X As Single
    Private XYPOS_Y As Single


    ''' <summary>
    ''' Sum of all list column widths in pixels, hidden zero-width columns included. It is the
    ''' divisor of sngListToA4Rate.
    ''' </summary>
    Private intTotalWidth As Integer
    ''' <summary>
    ''' Height of one band in mm: 297 for a full-page band, 148.5 for half-page bands. A second copy
    ''' is drawn exactly one band height lower.
    ''' </summary>
    Private sngDanHeight As Single
    ''' <summary>
    ''' Bottom reserve of a band. Rows stop once sngPosY passes the band bottom minus this gap,
    ''' which leaves room for the subtotal and footer.
    ''' </summary>
    Private sngDanGap As Single = 10
    Private strText As String = ""
    Private intAryIndex As Integer = 0

    Private icon As Icon
    Private dlg As frmPrintPreview

    'fax 관련 변수
    Private aryFile As New ArrayList
    ''' <summary>
    ''' Output choice read back from the preview dialog when it closes with OK; exposed through
    ''' fnGetOutputDiv.
    ''' </summary>
    Private strOutputDiv As String = ""
    Private strDocMemo As String = ""
    ''' <summary>
    ''' Settings row supplying the font, sizes, band layout, row heights and the option flags read
    ''' in InintPrint and fnPrintDocument.
    ''' </summary>
    Private drPrintCartInfo As DataRow
    ''' <summary>
    ''' Band layout from the Dan column. 1 is one full-page band; 2 or 4 is one half-page band with
    ''' a copy in the lower half; 3 is two independent half-page bands stacked.
    ''' </summary>
    Private intDanDiv As Integer = 0
    ''' <summary>
    ''' Band being filled, counted from 0. Its rows run from sngDanHeight * intDanIndex down to that
    ''' band's bottom minus sngDanGap.
    ''' </summary>
    Private intDanIndex As Integer = 0
    ''' <summary>
    ''' Number of independent bands per sheet; only layout 3 sets 2.
    ''' </summary>
    Private intDanCount As Integer = 0
    ''' <summary>
    ''' Highest copy index. Each drawing loop runs from 0 to this value, so 1 draws everything
    ''' twice, with the second copy offset down by sngDanHeight.
    ''' </summary>
    Private intDualCount As Integer = 0
    Private blnPrintMoney As Boolean = False
    ''' <summary>
    ''' From OptionTF1. Together with VAR_USER_AUTH_ShowOrg it makes the subtotal show amounts
    ''' instead of only a row count.
    ''' </summary>
    Private blnPrintSumTF As Boolean = False

    ''' <summary>
    ''' Read from the WayWidthTF column. When False, statements group by SchoolMemberIdx, the member
    ''' table sits on the right and the store table on the left, with seal and balance table. When
    ''' True, grouping uses MemberIdx, the tables swap sides and neither seal nor balance table is
    ''' drawn.
    ''' </summary>
    Private blnBaseMemberInTF As Boolean = False

    ''' <summary>
    ''' Member and store of the statement being printed. Together with the date and title below,
    ''' they form the key each row is compared against.
    ''' </summary>
    Private intCurrentMemberIdx As Integer = 0
    Private intCurrentStoreIdx As Integer = 0

    ''' <summary>
    ''' Formatted ReserveDate of the statement's first row. It is appended to the key when
    ''' blnPagingReserveDateTF is set, and it is printed as the supply date.
    ''' </summary>
    Private strCurrentDate As String = ""
    ''' <summary>
    ''' OutAddress and DetailTitle of the statement's first row; empty in the MemberIdx layout.
    ''' </summary>
    Private strCurrentTitle As String = ""
    ''' <summary>
    ''' Text printed before the print timestamp in the footer.
    ''' </summary>
    Private strPrintWhere As String = ""
    ''' <summary>
    ''' From PagingReserveDateTF: a change of ReserveDate starts a new statement.
    ''' </summary>
    Private blnPagingReserveDateTF As Boolean = False
    ''' <summary>
    ''' From PagingCarNumberTF: a change of OutAddress plus DetailTitle starts a new statement, and
    ''' the title is appended to the member's name.
    ''' </summary>
    Private blnPagingDetailTitleTF As Boolean = False

    ''' <summary>
    ''' From PrintNowDate: the footer shows the print time after strPrintWhere.
    ''' </summary>
    Private blnPrintNowDate As Boolean = True
    ''' <summary>
    ''' From PagingSchoolTitleTF: the subtotal is split into untaxed, taxed supply, VAT and total.
    ''' </summary>
    Private blnPrintTaxSum As Boolean = False
    ''' <summary>
    ''' Period used for the balance and payment lookups. A whole-day range is narrowed to each
    ''' statement's ReserveDate when its header is drawn.
    ''' </summary>
    Private dtStartDate As Date
    Private dtEndDate As Date

    ''' <summary>
    ''' Stores the list, settings row and period, then prepares fonts, pens and the scale at once.
    ''' The settings row must therefore already hold every column InintPrint reads, and any failure
    ''' there surfaces from the constructor wrapped in a new exception.
    ''' </summary>
    Public Sub New(ByVal TargetIcon As Icon, ByVal lvList As VistaList, ByVal PrintCartInfo As DataRow, ByVal StartDate As Date, ByVal EndDate As Date, ByVal PrintWhere As String)
        icon = TargetIcon
        lvDetail = lvList

        drPrintCartInfo = PrintCartInfo
        dtStartDate = StartDate
        dtEndDate = EndDate
        strPrintWhere = PrintWhere

        Call InintPrint()
    End Sub

    Private Sub InintPrint()

        Try

            ' Columns are read by name and converted to the field types. A missing column, or a
            ' DBNull that cannot convert, throws and is rethrown at the end with the
            ' DF_LIST_PRINT2 prefix.
            strFontName = drPrintCartInfo.Item("FontName")
            sngFontSize = drPrintCartInfo.Item("FontSize")
            blnSizeFixTF = drPrintCartInfo.Item("SizeFixTF")
            blnBaseMemberInTF = drPrintCartInfo.Item("WayWidthTF")
            blnPrintNowDate = drPrintCartInfo.Item("PrintNowDate")
            blnPrintTaxSum = drPrintCartInfo.Item("PagingSchoolTitleTF")
            blnPrintSumTF = drPrintCartInfo.Item("OptionTF1")
            blnPagingReserveDateTF = drPrintCartInfo.Item("PagingReserveDateTF")
            blnPagingDetailTitleTF = drPrintCartInfo.Item("PagingCarNumberTF")

            ' If any font fails to build, every font is rebuilt with the font name 굴림체. The sizes
            ' stay the configured ones, so the retry helps only with the name. A configured size
            ' of 3 or less makes size-3 non-positive, and the retry throws as well.
            Try
                fnt_Title = New Font(strFontName, 20, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Header = New Font(strFontName, 10, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Contents1 = New Font(strFontName, sngFontSize, FontStyle.Regular, GraphicsUnit.Point)
                fnt_Contents2 = New Font(strFontName, sngFontSize - 2, FontStyle.Regular, GraphicsUnit.Point)
                fnt_Contents3 = New Font(strFontName, sngFontSize - 3, FontStyle.Regular, GraphicsUnit.Point)
                ' Floors the size-4 font at 6 pt. For example, size 9 gives 5, which is raised to
                ' 6; size 12 gives 8.
                If (sngFontSize - 4) < 6 Then
                    fnt_Contents4 = New Font(strFontName, 6, FontStyle.Regular, GraphicsUnit.Point)
                Else
                    fnt_Contents4 = New Font(strFontName, sngFontSize - 4, FontStyle.Regular, GraphicsUnit.Point)
                End If
                ' Same 6 pt floor for size-6: size 10 gives 4, raised to 6; size 14 gives 8.
                If (sngFontSize - 6) < 6 Then
                    fnt_Contents5 = New Font(strFontName, 6, FontStyle.Regular, GraphicsUnit.Point)
                Else
                    fnt_Contents5 = New Font(strFontName, sngFontSize - 6, FontStyle.Regular, GraphicsUnit.Point)
                End If

                fnt_Contents1B = New Font(strFontName, sngFontSize, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Contents2B = New Font(strFontName, sngFontSize - 2, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Contents3B = New Font(strFontName, sngFontSize - 3, FontStyle.Bold, GraphicsUnit.Point)
                If (sngFontSize - 4) < 6 Then
                    fnt_Contents4B = New Font(strFontName, 6, FontStyle.Bold, GraphicsUnit.Point)
                Else
                    fnt_Contents4B = New Font(strFontName, sngFontSize - 4, FontStyle.Bold, GraphicsUnit.Point)
                End If
                If (sngFontSize - 6) < 6 Then
                    fnt_Contents5B = New Font(strFontName, 6, FontStyle.Bold, GraphicsUnit.Point)
                Else
                    fnt_Contents5B = New Font(strFontName, sngFontSize - 6, FontStyle.Bold, GraphicsUnit.Point)
                End If


            Catch ex As Exception
                strFontName = "굴림체"
                fnt_Title = New Font(strFontName, 20, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Header = New Font(strFontName, 10, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Contents1 = New Font(strFontName, sngFontSize, FontStyle.Regular, GraphicsUnit.Point)
                fnt_Contents2 = New Font(strFontName, sngFontSize - 2, FontStyle.Regular, GraphicsUnit.Point)
                fnt_Contents3 = New Font(strFontName, sngFontSize - 3, FontStyle.Regular, GraphicsUnit.Point)
                If (sngFontSize - 4) < 6 Then
                    fnt_Contents4 = New Font(strFontName, 6, FontStyle.Regular, GraphicsUnit.Point)
                Else
                    fnt_Contents4 = New Font(strFontName, sngFontSize - 4, FontStyle.Regular, GraphicsUnit.Point)
                End If
                If (sngFontSize - 6) < 6 Then
                    fnt_Contents5 = New Font(strFontName, 6, FontStyle.Regular, GraphicsUnit.Point)
                Else
                    fnt_Contents5 = New Font(strFontName, sngFontSize - 6, FontStyle.Regular, GraphicsUnit.Point)
                End If

                fnt_Contents1B = New Font(strFontName, sngFontSize, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Contents2B = New Font(strFontName, sngFontSize - 2, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Contents3B = New Font(strFontName, sngFontSize - 3, FontStyle.Bold, GraphicsUnit.Point)
                If (sngFontSize - 4) < 6 Then
                    fnt_Contents4B = New Font(strFontName, 6, FontStyle.Bold, GraphicsUnit.Point)
                Else
                    fnt_Contents4B = New Font(strFontName, sngFontSize - 4, FontStyle.Bold, GraphicsUnit.Point)
                End If
                If (sngFontSize - 6) < 6 Then
                    fnt_Contents5B = New Font(strFontName, 6, FontStyle.Bold, GraphicsUnit.Point)
                Else
                    fnt_Contents5B = New Font(strFontName, sngFontSize - 6, FontStyle.Bold, GraphicsUnit.Point)
                End If
            End Try


            ' Pens for the first copy, blue: a solid border, solid cell lines and a thin dotted
            ' row separator.
            pen_Header1 = New Pen(Color.FromArgb(36, 72, 102), 0.4)
            pen_Header1.DashStyle = Drawing2D.DashStyle.Solid
            pen_Line1 = New Pen(Color.FromArgb(36, 72, 102), 0.1)
            pen_Line1.DashStyle = Drawing2D.DashStyle.Solid
            pen_Dot1 = New Pen(Color.FromArgb(36, 72, 102), 0.05)
            pen_Dot1.DashStyle = Drawing2D.DashStyle.Dot


            ' Matching green pens for the second copy.
            pen_Header2 = New Pen(Color.FromArgb(56, 139, 54), 0.4)
            pen_Header2.DashStyle = Drawing2D.DashStyle.Solid
            pen_Line2 = New Pen(Color.FromArgb(56, 139, 54), 0.1)
            pen_Line2.DashStyle = Drawing2D.DashStyle.Solid
            pen_Dot2 = New Pen(Color.FromArgb(56, 139, 54), 0.05)
            pen_Dot2.DashStyle = Drawing2D.DashStyle.Dot

            strCenter.Alignment = StringAlignment.Center
            strCenter.LineAlignment = StringAlignment.Center
            strFar.Alignment = StringAlignment.Far
            strFar.LineAlignment = StringAlignment.Center
            strNear.Alignment = StringAlignment.Near
            strNear.LineAlignment = StringAlignment.Center

            strAlign = strCenter

            XYPOS_CENTER = 105

            ' A run starts at statement page 1, in the first band, in portrait.
            intPageCurrent = 1
            intDanIndex = 0
            bInWayWidth = False
            ' Row heights from the settings override the field defaults of 7 and 6 mm.
            sngItemHigh = drPrintCartInfo.Item("Height")
            sngItemHighHeader = drPrintCartInfo.Item("HeightHeader")

            intDanDiv = drPrintCartInfo.Item("Dan")

            blnPrintPrePriceTF = drPrintCartInfo.Item("LineTF")

            ' Band geometry per layout. Layout 1 lets rows run to 297 - 35 = 262 mm. Layout 3
            ' stops the upper band at 148.5 - 25 = 123.5 mm and the lower band at 297 - 25 = 272
            ' mm. Layouts 2 and 4 stop at 123.5 mm and repeat each drawing at +148.5 mm.
            Select Case intDanDiv
                Case 1
                    sngDanHeight = 297
                    intDanCount = 1
                    intDualCount = 0
                    sngDanGap = 35
                Case 2, 4
                    sngDanHeight = 148.5
                    intDanCount = 1
                    intDualCount = 1
                    sngDanGap = 25
                Case 3
                    sngDanHeight = 148.5
                    intDanCount = 2
                    intDualCount = 0
                    sngDanGap = 25
            End Select

            ' Portrait takes 12 mm off the short side for the width and 30 mm off the long side
            ' for the height; landscape swaps the sides.
            If bInWayWidth = False Then
                A4_PRINT_WIDTH = A4_SIDE_SHORT - 12
                A4_PRINT_HEIGHT = A4_SIDE_LONG - 30
            Else
                A4_PRINT_WIDTH = A4_SIDE_LONG - 30
                A4_PRINT_HEIGHT = A4_SIDE_SHORT - 25
            End If

            ' Column widths are accumulated into a field that is never cleared, so this sum is
            ' correct only because InintPrint runs once per instance.
            For intRowIdx As Integer = 0 To lvDetail.Columns.Count - 1
                intTotalWidth += lvDetail.Columns(intRowIdx).Width
            Next

            ' Visual Basic's / gives a floating result here. For example, 198 mm over 1,100 pixels
            ' gives 0.18 mm per pixel.
            sngListToA4Rate = A4_PRINT_WIDTH / intTotalWidth
        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT2:InintPrint:2" & ex.Message & vbCrLf & "", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the print job and shows it in the preview dialog, which drives printing and so calls
    ''' pd_PrintPage_Deal once per sheet. The document name and the printed title come from
    ''' PrintTitleReal, or a default statement title when that is empty. However the dialog ends,
    ''' the handler is detached and the dialog and document are disposed.
    ''' </summary>
    Public Sub fnPrintDocument()
        Dim pd As New System.Drawing.Printing.PrintDocument
        AddHandler pd.PrintPage, AddressOf pd_PrintPage_Deal
        Try

            ' Page counters start at 1 before the dialog renders anything.
            intPageCurrent = 1
            intPageCountAll = 1

            If drPrintCartInfo.Item("PrintTitleReal").ToString.Length > 0 Then
                pd.DocumentName = drPrintCartInfo.Item("PrintTitleReal").ToString & " 출력"
                strDocTitle = drPrintCartInfo.Item("PrintTitleReal").ToString
            Else
                pd.DocumentName = "거래명세표 출력"
                strDocTitle = "거 래 명 세 표"
            End If

            ' bInWayWidth is False here, so the job is set to portrait.
            pd.DefaultPageSettings.Landscape = bInWayWidth ' 용지방향 : 가로


            ' The dialog is kept in a field because the page handler writes the page total,
            ' drawing log and fax details into it after the last sheet.
            dlg = New frmPrintPreview(pd.DocumentName, pd, 0)
            dlg.fnSetWidthTF = bInWayWidth
            Try
                dlg.fnSetList1(lvDetail, pd.DocumentName)
                ' Only an OK result records the output choice; any other result leaves the
                ' previous value in strOutputDiv.
                If dlg.ShowDialog = DialogResult.OK Then
                    strOutputDiv = dlg.fnGetOutputDiv
                End If
            Catch ex As Exception
                Throw
            End Try

        Catch ex As Exception

            Throw New Exception("DF_LIST_PRINT2:fnPrintDocument:0" & ex.Message & vbCrLf & "", ex)
        Finally
            ' Runs on success and on failure, so the handler does not stay attached to a disposed
            ' document.
            RemoveHandler pd.PrintPage, AddressOf pd_PrintPage_Deal
            If dlg IsNot Nothing Then dlg.Dispose()
            pd.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Draws one sheet. It fills the current band row by row until sngPosY reaches the band limit,
    ''' and it draws a statement header whenever no line has been drawn yet and the statement page
    ''' is 1. It then uses the row index and blnMakeLastLine to decide whether another sheet follows
    ''' and whether that sheet continues the statement or starts the next one. All progress lives in
    ''' fields, so calls must arrive in sheet order within one run.
    ''' </summary>
    Private Sub pd_PrintPage_Deal(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim sngTempRowHigh As Single = 0.0
        Dim sngTempColumnWidth As Single = 0.0
        Dim rect As RectangleF
        Dim blnMakeHeader As Boolean = True
        Dim sngTemp As Single = 0.0
        Dim blnMakeLastLine As Boolean = False
        Dim blnMakeLastSum As Boolean = False

        Dim img As New Bitmap(1024, 768)
        Dim g As Graphics = Graphics.FromImage(img)
        Dim aryMakeText As New ArrayList
        Dim objRow As System.Windows.Forms.ListViewItem
        Dim strTemp1 As String = ""
        Dim strTemp2 As String = ""
        Dim strTemp3 As String = ""
        Dim strTemp4 As String = ""
        Dim strTemp5 As String = ""

        Dim NeedEndLine As Boolean = False

        Dim strGroup1 As String = ""
        Dim strGroup2 As String = ""
        Dim penMaker As Pen

        Try

            ' Hard margins come in hundredths of an inch, and multiplying by 0.254 gives mm: 25
            ' becomes 6.35 mm. They are read on the first sheet of a run only.
            If blnGapTF = False Then
                sngPrintGapX = (ev.PageSettings.HardMarginX) * 0.254
                sngPrintGapY = (ev.PageSettings.HardMarginY) * 0.254
                blnGapTF = True
            End If
            Dim sizfPrice As New SizeF
            ' Balances are looked up with the stored member and store. A new statement looks them
            ' up again once it has set its own member and store.
            Dim dblMemberTotalPrice As Double = fnGetMemberPrice(intCurrentMemberIdx, intCurrentStoreIdx, dtStartDate)
            Dim intMemberTotalPricePay As Integer = fnGetMemberPricePay(intCurrentMemberIdx, intCurrentStoreIdx, dtStartDate, dtEndDate)
            Dim dblPrintTotalPrice As Double = 0.0
            Dim intPrintTotalCount As Integer = 0
            ' The origin is moved back by the hard margin, so the block starts 5 mm (portrait) or
            ' 15 mm (landscape) from the paper edge.
            If bInWayWidth = False Then
                XYPOS_X = 5 - sngPrintGapX
                XYPOS_Y = 5 - sngPrintGapY

                A4_PRINT_WIDTH = A4_SIDE_SHORT - 12
                A4_PRINT_HEIGHT = A4_SIDE_LONG - 30
            Else
                XYPOS_X = 15 - sngPrintGapX
                XYPOS_Y = 15 - sngPrintGapY

                A4_PRINT_WIDTH = A4_SIDE_LONG - 30
                A4_PRINT_HEIGHT = A4_SIDE_SHORT - 25
            End If

            ' sngTemp marks the top of the item table. fnPrintSum draws the outer border from
            ' there down to sngPosY.
            sngPosY = XYPOS_Y
            sngTemp = sngPosY
            ' From here on, coordinates and MeasureString results are in millimetres.
            ev.Graphics.PageUnit = GraphicsUnit.Millimeter
            fnt = fnt_Contents1

            ' Loops while the pen is above this band's limit: band bottom sngDanHeight *
            ' (intDanIndex + 1) minus sngDanGap, e.g. 262 mm in layout 1.
            While sngPosY < sngDanHeight + (sngDanHeight * intDanIndex) - sngDanGap

                ' Start of a statement: fetch its parties, draw the title, party and balance
                ' tables, and total the statement's rows.
                If intLineCurrent = 0 And intPageCurrent = 1 Then

                    ' Moves the pen to the top of the current band, which puts the lower band of
                    ' layout 3 148.5 mm further down.
                    sngPosY = XYPOS_Y + (sngDanHeight * intDanIndex)

                    blnMakeLastLine = False
                    blnMakeLastSum = False

                    ' The parties come from the row at intDataRowIndex, which is the first row of
                    ' the group being started.
                    Dim mcSource As MyCode = MyCode.fnCtype(lvDetail.Items(intDataRowIndex).Tag)
                    If blnBaseMemberInTF = False Then

                        ' Rows(0) needs the procedure to return at least one row. An empty result
                        ' throws, and the outer handler reports the error and ends the job.
                        drMemberInfo = fnGetExecProcSELECT("", "USP_Member_SELECT_FOR_Notify2", New System.Data.SqlClient.SqlParameter() _
                                             {New System.Data.SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                              New System.Data.SqlClient.SqlParameter("@MemberIdx", mcSource.fnCode("SchoolMemberIdx")),
                                              New System.Data.SqlClient.SqlParameter("@StoreIdx", mcSource.fnCode("StoreIdx"))}).Rows(0)
                        intCurrentMemberIdx = mcSource.fnCode("SchoolMemberIdx")
                        intCurrentStoreIdx = mcSource.fnCode("StoreIdx")
                        strCurrentDate = DF.fnFormatDate(mcSource.fnCode("ReserveDate"))
                        strCurrentTitle = mcSource.fnCode("OutAddress").ToString & " " & mcSource.fnCode("DetailTitle").ToString

                        ' A range from 00:00:00 to 23:59:29 is replaced by this row's ReserveDate
                        ' day, ending at 23:59:29, so the balances refer to the statement's own
                        ' day.
                        If dtStartDate.ToString("HH:mm:ss") = "00:00:00" And dtEndDate.ToString("HH:mm:ss") = "23:59:29" Then
                            dtStartDate = DF.fnFormatDate(mcSource.fnCode("ReserveDate"))
                            dtEndDate = DF.fnFormatDate(mcSource.fnCode("ReserveDate")) & " 23:59:29"
                        End If
                    Else
                        ' Same lookup keyed by MemberIdx instead of SchoolMemberIdx.
                        drMemberInfo = fnGetExecProcSELECT("", "USP_Member_SELECT_FOR_Notify2", New System.Data.SqlClient.SqlParameter() _
                                                        {New System.Data.SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                         New System.Data.SqlClient.SqlParameter("@MemberIdx", mcSource.fnCode("MemberIdx")),
                                                         New System.Data.SqlClient.SqlParameter("@StoreIdx", mcSource.fnCode("StoreIdx"))}).Rows(0)
                        intCurrentMemberIdx = mcSource.fnCode("MemberIdx")
                        intCurrentStoreIdx = mcSource.fnCode("StoreIdx")
                        strCurrentDate = DF.fnFormatDate(mcSource.fnCode("ReserveDate"))
                        ' This layout has no title, so the title part of the group key is empty.
                        strCurrentTitle = ""
                        If dtStartDate.ToString("HH:mm:ss") = "00:00:00" And dtEndDate.ToString("HH:mm:ss") = "23:59:29" Then
                            dtStartDate = DF.fnFormatDate(mcSource.fnCode("ReserveDate"))
                            dtEndDate = DF.fnFormatDate(mcSource.fnCode("ReserveDate")) & " 23:59:29"
                        End If
                    End If

                    mcSource = Nothing

                    ' Opening balance as of the period start and payments within the period. The
                    ' printed amount and row count are rebuilt for this statement further down.
                    dblMemberTotalPrice = fnGetMemberPrice(intCurrentMemberIdx, intCurrentStoreIdx, dtStartDate)
                    intMemberTotalPricePay = fnGetMemberPricePay(intCurrentMemberIdx, intCurrentStoreIdx, dtStartDate, dtEndDate)
                    dblPrintTotalPrice = 0.0
                    intPrintTotalCount = 0
                    ' One pass per copy. Copy 0 is drawn in blue with the recipient-copy label;
                    ' copy 1 is drawn one band lower in green with the supplier-copy label.
                    For intMakePageIndex As Integer = 0 To intDualCount
                        aryMakeText.Clear()
                        If intMakePageIndex = 0 Then

                            strTemp1 = "M;R;" & strFontName & ";20;1;-1;-14399386;"
                            strTemp2 = "M;L;" & strFontName & ";10;0;-1;-14399386;"
                            strTemp3 = "M;C;" & strFontName & ";10;0;-1;-14399386;"

                            aryMakeText.Add(New MyCode("ooo|oo", 1, strTemp1, strDocTitle, strTemp2, "(공급받는자용)"))

                            penMaker = pen_Line1
                        Else

                            strTemp1 = "M;R;" & strFontName & ";20;1;-1;-13071562;"
                            strTemp2 = "M;L;" & strFontName & ";10;0;-1;-13071562;"
                            strTemp3 = "M;C;" & strFontName & ";10;0;-1;-13071562;"

                            aryMakeText.Add(New MyCode("ooo|oo", 1, strTemp1, strDocTitle, strTemp2, "(공급자용)"))
                            penMaker = pen_Line2
                        End If


                        ' The title table fills the width less 53 mm and is 15 mm tall. A 53 mm
                        ' box to its right holds the approval cells.
                        DF_PRINT.fnPrintTable(ev, aryMakeText, XYPOS_X, sngPosY + (intMakePageIndex * sngDanHeight),
                                              A4_PRINT_WIDTH - 53, 15, penMaker, True, True, False, 0, intPageCountAll, aryFile)
                        aryMakeText.Clear()
                        aryMakeText.Add(New MyCode("3--|2-----|2-----|2-----|2-----", 5, strTemp3, "확" & vbCrLf & vbCrLf & "인", strTemp2, "", strTemp2, "", strTemp2, "", strTemp2, ""))
                        aryMakeText.Add(New MyCode("ooo|------|------|------|------", 5, strTemp1, "", strTemp2, "", strTemp3, "", strTemp2, "", strTemp2, "", strTemp2, "", strTemp2, ""))
                        aryMakeText.Add(New MyCode("---|------|------|------|------", 5, strTemp1, "", strTemp2, "", strTemp3, "", strTemp2, "", strTemp2, "", strTemp2, "", strTemp2, ""))

                        DF_PRINT.fnPrintTable(ev, aryMakeText, XYPOS_X + A4_PRINT_WIDTH - 53, sngPosY + (intMakePageIndex * sngDanHeight),
                                              53, 15, penMaker, True, True, True, 0, intPageCountAll, aryFile)
                    Next
                    ' Moves the pen below the 15 mm title row.
                    sngPosY += 15
                    For intMakePageIndex As Integer = 0 To intDualCount
                        If blnBaseMemberInTF = False Then

                            ' The store's seal image, if there is one, is drawn 18 x 18 mm over
                            ' the store table. At 198 mm it sits at X + 67.2 with the balance
                            ' table and at X + 84.2 without it.
                            imgDojang = fnGetStoreSign(drMemberInfo("StoreIdx"))
                            If imgDojang IsNot Nothing Then
                                If blnPrintPrePriceTF Then
                                    Dim rectImg As RectangleF = New RectangleF(XYPOS_X + A4_PRINT_WIDTH - (A4_PRINT_WIDTH / 5 * 3) - 12, sngPosY + (intMakePageIndex * sngDanHeight) + 4, 18, 18)
                                    ev.Graphics.DrawImage(imgDojang, rectImg)
                                    aryFile.Add(New MyCode("DrawImage", intPageCountAll, imgDojang, rectImg))

                                Else
                                    Dim rectImg As RectangleF = New RectangleF(XYPOS_X + A4_PRINT_WIDTH - (A4_PRINT_WIDTH / 5 * 3) + 5, sngPosY + (intMakePageIndex * sngDanHeight) + 4, 18, 18)
                                    ev.Graphics.DrawImage(imgDojang, rectImg)
                                    aryFile.Add(New MyCode("DrawImage", intPageCountAll, imgDojang, rectImg))
                                End If


                            End If

                        End If
                        If intMakePageIndex = 0 Then
                            penMaker = pen_Line1
                        Else
                            penMaker = pen_Line2
                        End If
                        ' Member-grouped layout: the member table goes on the right and the store
                        ' table with its bank account goes on the left. The member name carries
                        ' the detail title when statements split by title.
                        If blnBaseMemberInTF = False Then
                            aryMakeText.Clear()
                            strTemp1 = "M;C;" & strFontName & ";10;0;-1;-16777216;"
                            strTemp2 = "M;C;" & strFontName & ";10;1;-1;-16777216;"
                            strTemp3 = "M;C;" & strFontName & ";10;1;-1;-16777216;"

                            aryMakeText.Add(New MyCode("6|--|-------------", 1, strTemp1, "공" & vbCrLf & vbCrLf & "급" & vbCrLf & vbCrLf & "받" & vbCrLf & vbCrLf & "는" & vbCrLf & vbCrLf & "자", strTemp1, "등록" & vbCrLf & "번호",
                             "M;C;" & strFontName & ";14;1;-1;-16777216;", DF.fnFormatCompanyNO(drMemberInfo("MemberCompaNo").ToString())))
                            If blnPagingDetailTitleTF Then
                                aryMakeText.Add(New MyCode("o|--|-------|--|----", 1, strTemp1, "", strTemp1, "상호", strTemp2, drMemberInfo("MemberCompanyTitle").ToString & " " & strCurrentTitle, strTemp1, "성명", strTemp2, drMemberInfo("CompanyOwner").ToString))
                            Else
                                aryMakeText.Add(New MyCode("o|--|-------|--|----", 1, strTemp1, "", strTemp1, "상호", strTemp2, drMemberInfo("MemberCompanyTitle").ToString, strTemp1, "성명", strTemp2, drMemberInfo("CompanyOwner").ToString))

                            End If

                            aryMakeText.Add(New MyCode("o|--|-------------", 1, strTemp1, "", strTemp1, "주소", strTemp2, drMemberInfo("MemberAddress1").ToString & " " & drMemberInfo("MemberAddress2").ToString))

                            aryMakeText.Add(New MyCode("o|--|------|--|-----", 1, strTemp1, "", strTemp1, "업태", strTemp2, drMemberInfo("MemberCondition").ToString, strTemp1, "종목", strTemp2, drMemberInfo("MemberItem").ToString))

                            aryMakeText.Add(New MyCode("o|--|------|--|-----", 1, strTemp1, "", strTemp1, "전화", strTemp2, DF.fnFormatPhoneNumber(drMemberInfo("MemberTel").ToString, True, False), strTemp1, "팩스", strTemp2, DF.fnFormatPhoneNumber(drMemberInfo("MemberFax").ToString, True, False)))
                            If blnPagingReserveDateTF Then
                                aryMakeText.Add(New MyCode("o|--|-------------", 1, strTemp1, "", strTemp1, "공급" & vbCrLf & "일자", "M;C;" & strFontName & ";14;1;-1;-16777216;", strCurrentDate))
                            Else
                                aryMakeText.Add(New MyCode("o|--|-------------", 1, strTemp1, "", strTemp1, "공급" & vbCrLf & "일자", "M;C;" & strFontName & ";14;1;-1;-16777216;", ""))

                            End If


                            ' With the balance table, each party table is two fifths of the width
                            ' (79.2 of 198 mm); otherwise each is half (99 mm). Both are 48 mm
                            ' tall.
                            If blnPrintPrePriceTF And blnBaseMemberInTF = False Then
                                DF_PRINT.fnPrintTable(ev, aryMakeText, CType(XYPOS_X + A4_PRINT_WIDTH - (A4_PRINT_WIDTH / 5 * 3), Single), sngPosY + (intMakePageIndex * sngDanHeight), CType(A4_PRINT_WIDTH / 5 * 2, Single), 48, penMaker, True, True, True, 0, intPageCountAll, aryFile)
                            Else
                                DF_PRINT.fnPrintTable(ev, aryMakeText, CType(XYPOS_X + A4_PRINT_WIDTH - (A4_PRINT_WIDTH / 2), Single), sngPosY + (intMakePageIndex * sngDanHeight), CType(A4_PRINT_WIDTH / 2, Single), 48, penMaker, True, True, True, 0, intPageCountAll, aryFile)


                            End If


                            aryMakeText.Clear()

                            aryMakeText.Add(New MyCode("6|--|-------------", 1, strTemp1, "공" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "급" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "자", strTemp1, "등록" & vbCrLf & "번호",
                                                       "M;C;" & strFontName & ";14;1;-1;-16777216;", DF.fnFormatCompanyNO(drMemberInfo("StoreCompanyNumber").ToString())))


                            aryMakeText.Add(New MyCode("o|--|-------|--|----", 1, strTemp1, "", strTemp1, "상호", strTemp1, drMemberInfo("StoreCompanyTitle").ToString, strTemp1, "성명", strTemp1, drMemberInfo("StoreCompanyName").ToString))

                            aryMakeText.Add(New MyCode("o|--|-------------", 1, strTemp1, "", strTemp1, "주소", strTemp1, drMemberInfo("StoreAddress1").ToString & " " & drMemberInfo("StoreAddress2").ToString))

                            aryMakeText.Add(New MyCode("o|--|------|--|-----", 1, strTemp1, "", strTemp1, "업태", strTemp1, drMemberInfo("StoreCondition").ToString, strTemp1, "종목", strTemp1, drMemberInfo("StoreItem").ToString))

                            aryMakeText.Add(New MyCode("o|--|------|--|-----", 1, strTemp1, "", strTemp1, "전화", strTemp1, DF.fnFormatPhoneNumber(drMemberInfo("StoreTel").ToString, True, False), strTemp1, "팩스", strTemp1, DF.fnFormatPhoneNumber(drMemberInfo("StoreFax").ToString, True, False)))
                            aryMakeText.Add(New MyCode("o|--|-------------", 1, strTemp1, "", strTemp1, "계좌" & vbCrLf & "번호", strTemp1, drMemberInfo("StoreBankAccountText").ToString))
                            If blnPrintPrePriceTF And blnBaseMemberInTF = False Then

                                DF_PRINT.fnPrintTable(ev, aryMakeText, XYPOS_X, sngPosY + (intMakePageIndex * sngDanHeight), CType(A4_PRINT_WIDTH / 5 * 2, Single), 48, penMaker, True, True, True, 0, intPageCountAll, aryFile)
                            Else
                                DF_PRINT.fnPrintTable(ev, aryMakeText, XYPOS_X, sngPosY + (intMakePageIndex * sngDanHeight), CType(A4_PRINT_WIDTH / 2, Single), 48, penMaker, True, True, True, 0, intPageCountAll, aryFile)
                            End If
                        Else
                            ' MemberIdx layout: the store details go on the right, and the member
                            ' details with bank name and account go on the left.
                            aryMakeText.Clear()
                            strTemp1 = "M;C;" & strFontName & ";10;0;-1;-16777216;"
                            strTemp2 = "M;C;" & strFontName & ";10;1;-1;-16777216;"
                            strTemp3 = "M;C;" & strFontName & ";10;1;-1;-16777216;"

                            aryMakeText.Add(New MyCode("6|--|-------------", 1, strTemp1, "공" & vbCrLf & vbCrLf & "급" & vbCrLf & vbCrLf & "받" & vbCrLf & vbCrLf & "는" & vbCrLf & vbCrLf & "자", strTemp1, "등록" & vbCrLf & "번호",
                             "M;C;" & strFontName & ";14;1;-1;-16777216;", DF.fnFormatCompanyNO(drMemberInfo("StoreCompanyNumber").ToString())))
                            aryMakeText.Add(New MyCode("o|--|-------|--|----", 1, strTemp1, "", strTemp1, "상호", strTemp1, drMemberInfo("StoreCompanyTitle").ToString, strTemp1, "성명", strTemp1, drMemberInfo("StoreCompanyName").ToString))

                            aryMakeText.Add(New MyCode("o|--|-------------", 1, strTemp1, "", strTemp1, "주소", strTemp1, drMemberInfo("StoreAddress1").ToString & " " & drMemberInfo("StoreAddress2").ToString))

                            aryMakeText.Add(New MyCode("o|--|------|--|-----", 1, strTemp1, "", strTemp1, "업태", strTemp1, drMemberInfo("StoreCondition").ToString, strTemp1, "종목", strTemp1, drMemberInfo("StoreItem").ToString))

                            aryMakeText.Add(New MyCode("o|--|------|--|-----", 1, strTemp1, "", strTemp1, "전화", strTemp1, DF.fnFormatPhoneNumber(drMemberInfo("StoreTel").ToString, True, False), strTemp1, "팩스", strTemp1, DF.fnFormatPhoneNumber(drMemberInfo("StoreFax").ToString, True, False)))

                            If blnPagingReserveDateTF Then
                                aryMakeText.Add(New MyCode("o|--|-------------", 1, strTemp1, "", strTemp1, "공급" & vbCrLf & "일자", "M;C;" & strFontName & ";14;1;-1;-16777216;", strCurrentDate))
                            Else
                                aryMakeText.Add(New MyCode("o|--|-------------", 1, strTemp1, "", strTemp1, "공급" & vbCrLf & "일자", "M;C;" & strFontName & ";14;1;-1;-16777216;", ""))

                            End If


                            ' Inside this branch blnBaseMemberInTF is True, so the half-width
                            ' placement is the one taken.
                            If blnPrintPrePriceTF And blnBaseMemberInTF = False Then
                                DF_PRINT.fnPrintTable(ev, aryMakeText, CType(XYPOS_X + A4_PRINT_WIDTH - (A4_PRINT_WIDTH / 5 * 3), Single), sngPosY + (intMakePageIndex * sngDanHeight), CType(A4_PRINT_WIDTH / 5 * 2, Single), 48, penMaker, True, True, True, 0, intPageCountAll, aryFile)
                            Else
                                DF_PRINT.fnPrintTable(ev, aryMakeText, CType(XYPOS_X + A4_PRINT_WIDTH - (A4_PRINT_WIDTH / 2), Single), sngPosY + (intMakePageIndex * sngDanHeight), CType(A4_PRINT_WIDTH / 2, Single), 48, penMaker, True, True, True, 0, intPageCountAll, aryFile)
                            End If
                            aryMakeText.Clear()

                            aryMakeText.Add(New MyCode("6|--|-------------", 1, strTemp1, "공" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "급" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "자", strTemp1, "등록" & vbCrLf & "번호",
                                                 "M;C;" & strFontName & ";14;1;-1;-16777216;", DF.fnFormatCompanyNO(drMemberInfo("MemberCompaNo").ToString())))
                            aryMakeText.Add(New MyCode("o|--|-------|--|----", 1, strTemp1, "", strTemp1, "상호", strTemp2, drMemberInfo("MemberCompanyTitle").ToString, strTemp1, "성명", strTemp2, drMemberInfo("CompanyOwner").ToString))
                            aryMakeText.Add(New MyCode("o|--|-------------", 1, strTemp1, "", strTemp1, "주소", strTemp2, drMemberInfo("MemberAddress1").ToString & " " & drMemberInfo("MemberAddress2").ToString))
                            aryMakeText.Add(New MyCode("o|--|------|--|-----", 1, strTemp1, "", strTemp1, "업태", strTemp2, drMemberInfo("MemberCondition").ToString, strTemp2, "종목", strTemp1, drMemberInfo("MemberItem").ToString))
                            aryMakeText.Add(New MyCode("o|--|------|--|-----", 1, strTemp1, "", strTemp1, "전화", strTemp2, DF.fnFormatPhoneNumber(drMemberInfo("MemberTel").ToString, True, False), strTemp1, "팩스", strTemp2, DF.fnFormatPhoneNumber(drMemberInfo("MemberFax").ToString, True, False)))
                            aryMakeText.Add(New MyCode("o|--|-------------", 1, strTemp1, "", strTemp1, "계좌" & vbCrLf & "번호", strTemp2, drMemberInfo("BankName").ToString & " " & drMemberInfo("BankCodeAccount").ToString & " " & drMemberInfo("BankCodeName").ToString))

                            If blnPrintPrePriceTF And blnBaseMemberInTF = False Then

                                DF_PRINT.fnPrintTable(ev, aryMakeText, XYPOS_X, sngPosY + (intMakePageIndex * sngDanHeight), CType(A4_PRINT_WIDTH / 5 * 2, Single), 48, penMaker, True, True, True, 0, intPageCountAll, aryFile)
                            Else
                                DF_PRINT.fnPrintTable(ev, aryMakeText, XYPOS_X, sngPosY + (intMakePageIndex * sngDanHeight), CType(A4_PRINT_WIDTH / 2, Single), 48, penMaker, True, True, True, 0, intPageCountAll, aryFile)
                            End If

                        End If

                        ' The statement's printed amount and row count are summed once, on the
                        ' first copy, over every list row whose key matches. Matching rows need
                        ' not be adjacent to the current run.
                        If intMakePageIndex = 0 Then
                            For Each itmRow As System.Windows.Forms.ListViewItem In lvDetail.Items
                                Dim mcCurrent As MyCode = MyCode.fnCtype(itmRow.Tag)

                                ' Keys are joined with slashes: member/store, plus the date and
                                ' the title when those splits are on. For example, member 12 at
                                ' store 3 gives 12/3.
                                strGroup1 = intCurrentMemberIdx & "/" & intCurrentStoreIdx
                                If blnBaseMemberInTF = False Then
                                    strGroup2 = mcCurrent.fnCode("SchoolMemberIdx") & "/" & mcCurrent.fnCode("StoreIdx")
                                Else
                                    strGroup2 = mcCurrent.fnCode("MemberIdx") & "/" & mcCurrent.fnCode("StoreIdx")
                                End If

                                If blnPagingReserveDateTF Then
                                    strGroup1 = strGroup1 & "/" & strCurrentDate
                                    strGroup2 = strGroup2 & "/" & DF.fnFormatDate(mcCurrent.fnCode("ReserveDate"))
                                End If

                                If blnPagingDetailTitleTF Then
                                    strGroup1 = strGroup1 & "/" & strCurrentTitle
                                    strGroup2 = strGroup2 & "/" & mcCurrent.fnCode("OutAddress").ToString & " " & mcCurrent.fnCode("DetailTitle").ToString
                                End If
                                ' Both branches add the same way; only the key built above
                                ' differs.
                                If blnBaseMemberInTF = False Then
                                    If strGroup1 = strGroup2 Then
                                        dblPrintTotalPrice = dblPrintTotalPrice + mcCurrent.fnCode("PrintGoodsPriceTot")
                                        intPrintTotalCount = intPrintTotalCount + 1
                                    End If
                                Else
                                    If strGroup1 = strGroup2 Then
                                        dblPrintTotalPrice = dblPrintTotalPrice + mcCurrent.fnCode("PrintGoodsPriceTot")
                                        intPrintTotalCount = intPrintTotalCount + 1
                                    End If
                                End If

                                mcCurrent = Nothing
                            Next

                        End If
                        ' Balance table at the right edge, one fifth of the width (39.6 of 198 mm)
                        ' and 48 mm tall.
                        If blnPrintPrePriceTF And blnBaseMemberInTF = False Then
                            aryMakeText.Clear()

                            strTemp4 = "M;R;" & strFontName & ";10;1;-1;-16777216;"
                            ' Without the org-display right, the same labels print with empty
                            ' amounts.
                            If VAR_USER_AUTH_ShowOrg Then
                                aryMakeText.Add(New MyCode("--|---", 1, strTemp1, "전잔액", strTemp4, DF.fnFormatComma(dblMemberTotalPrice, 0, False, False)))
                                aryMakeText.Add(New MyCode("--|---", 1, strTemp1, "출고액", strTemp4, DF.fnFormatComma(dblPrintTotalPrice, 0, False, False)))
                                ' Current balance is opening plus this statement, and the billed
                                ' amount is current minus payments: 100,000 + 25,000 - 30,000 =
                                ' 95,000.
                                aryMakeText.Add(New MyCode("--|---", 1, strTemp1, "현잔액", strTemp4, DF.fnFormatComma(dblMemberTotalPrice + dblPrintTotalPrice, 0, False, False)))
                                aryMakeText.Add(New MyCode("--|---", 1, strTemp1, "입금액", strTemp4, DF.fnFormatComma(intMemberTotalPricePay, 0, False, False)))
                                aryMakeText.Add(New MyCode("-----", 1, strTemp1, "청구금액"))
                                aryMakeText.Add(New MyCode("-----", 1, "M;R;" & strFontName & ";14;1;-1;-16777216;", DF.fnFormatComma(dblMemberTotalPrice + dblPrintTotalPrice - intMemberTotalPricePay, 0, False, False)))
                            Else
                                aryMakeText.Add(New MyCode("--|---", 1, strTemp1, "전잔액", strTemp4, ""))
                                aryMakeText.Add(New MyCode("--|---", 1, strTemp1, "출고액", strTemp4, ""))
                                aryMakeText.Add(New MyCode("--|---", 1, strTemp1, "현잔액", strTemp4, ""))
                                aryMakeText.Add(New MyCode("--|---", 1, strTemp1, "입금액", strTemp4, ""))
                                aryMakeText.Add(New MyCode("-----", 1, strTemp1, "청구금액"))
                                aryMakeText.Add(New MyCode("-----", 1, "M;R;" & strFontName & ";14;1;-1;-16777216;", ""))

                            End If

                            DF_PRINT.fnPrintTable(ev, aryMakeText, CType(XYPOS_X + A4_PRINT_WIDTH - (A4_PRINT_WIDTH / 5), Single), sngPosY + (intMakePageIndex * sngDanHeight), CType(A4_PRINT_WIDTH / 5, Single), 48, penMaker, True, True, True, 0, intPageCountAll, aryFile)


                        End If
                    Next

                    ' The item table starts below the 48 mm party tables, and sngTemp records that
                    ' top.
                    sngPosY += 48
                    sngTemp = sngPosY

                    ' Statement page estimate. For example, 40 rows at 7 mm, a 6 mm header, a 297
                    ' mm band, Y = 5, no gap and a 35 mm reserve give (65.206 + 280 - 6 - 20) /
                    ' (297 - 0.5 - 5 - 0 - 35 - 6) = 319.206 / 250.5, which is 1.27 and rounds up
                    ' to 2.
                    intPageCount = Math.Ceiling((65.206 + (intPrintTotalCount * sngItemHigh) - sngItemHighHeader - 20) / (sngDanHeight - 0.5 - XYPOS_Y - sngPrintGapY - sngDanGap - sngItemHighHeader))

                ElseIf intLineCurrent = 0 Then

                    ' Continuation sheet of the same statement: the item table starts at the sheet
                    ' top, with no party tables.
                    sngTemp = sngPosY

                End If


                ' brushEdge is recoloured for each cell and copy, and fnPrintEnd recolours the
                ' same brush.
                Dim brushEdge = New SolidBrush(Color.White)
                Dim brushText = New SolidBrush(Color.Black)

                ' Column header row at the start of each sheet or band.
                If intLineCurrent = 0 Then
                    blnMakeHeader = False
                    sngTempColumnWidth = 0
                    sngTempRowHigh = 0
                    ' Zero-width columns are skipped and add nothing to x, so hidden list columns
                    ' disappear from the print. sngTempRowHigh is the running x offset.
                    For intColumn As Integer = 0 To lvDetail.Columns.Count - 1
                        sngTempColumnWidth = lvDetail.Columns(intColumn).Width * sngListToA4Rate
                        strText = lvDetail.Columns(intColumn).Text
                        If sngTempColumnWidth > 0 Then
                            For intMakePageIndex As Integer = 0 To intDualCount

                                rect = New RectangleF(XYPOS_X + sngTempRowHigh, sngPosY + (intMakePageIndex * sngDanHeight), sngTempColumnWidth, sngItemHighHeader)
                                If intMakePageIndex = 0 Then
                                    brushEdge.Color = Color.FromArgb(158, 193, 223)
                                    penMaker = pen_Line1
                                Else
                                    brushEdge.Color = Color.FromArgb(93, 189, 91)
                                    penMaker = pen_Line2

                                End If
                                ' The fill is inset 0.1 mm on every side so it does not cover grid
                                ' lines. Only each cell's right edge gets a line; fnPrintSum draws
                                ' the outer border.
                                ev.Graphics.FillRectangle(brushEdge, CType(rect.X + 0.1, Single), CType(rect.Y + 0.1, Single), CType(rect.Width - 0.2, Single), CType(rect.Height - 0.2, Single))
                                ' The log gets a new brush holding the colour, because brushEdge
                                ' itself is recoloured for the next cell.
                                aryFile.Add(New MyCode("FillRectangle", intPageCountAll, New SolidBrush(brushEdge.Color), rect.X + 0.1, rect.Y + 0.1, rect.Width - 0.2, rect.Height - 0.2))
                                ev.Graphics.DrawString(strText, fnt_Header, Brushes.Black, rect, strCenter)
                                aryFile.Add(New MyCode("DrawString", intPageCountAll, strText, fnt_Header, Brushes.Black, rect, strCenter))
                                ev.Graphics.DrawLine(penMaker, rect.X + rect.Width, rect.Y, rect.X + rect.Width, rect.Y + rect.Height)
                                aryFile.Add(New MyCode("DrawLine", intPageCountAll, penMaker, rect.X + rect.Width, rect.Y, rect.X + rect.Width, rect.Y + rect.Height))
                            Next
                        End If

                        sngTempRowHigh += sngTempColumnWidth
                    Next
                    ' The pen moves down by the header height, 6 mm by default.
                    sngPosY += sngItemHighHeader
                End If


                ' Item row: x starts again at the left edge, and the first copy's pen is the
                ' default.
                sngTempColumnWidth = 0
                sngTempRowHigh = 0
                penMaker = pen_Line1
                ' Totals advance once per data row drawn. After blnMakeLastLine is set, the
                ' remaining lines of the band are blank and add nothing.
                If intDataRowIndex < lvDetail.Items.Count And Not blnMakeLastLine Then
                    ' A non-zero PrintGoodsTax adds the amount to the taxed total; zero adds it to
                    ' the untaxed total.
                    If MyCode.fnCtype(lvDetail.Items(intDataRowIndex).Tag).fnCode("PrintGoodsTax") <> 0 Then
                        intGoodsTotalA = intGoodsTotalA + MyCode.fnCtype(lvDetail.Items(intDataRowIndex).Tag).fnCode("PrintGoodsPriceTot")
                    Else
                        intGoodsTotalD = intGoodsTotalD + MyCode.fnCtype(lvDetail.Items(intDataRowIndex).Tag).fnCode("PrintGoodsPriceTot")

                    End If

                    intGoodsCountSum = intGoodsCountSum + MyCode.fnCtype(lvDetail.Items(intDataRowIndex).Tag).fnCode("PrintGoodsCount")
                    intGoodsCount = intGoodsCount + 1
                End If
                Dim strColumnTag As String = ""
                For intColumn As Integer = 0 To lvDetail.Columns.Count - 1
                    sngTempColumnWidth = lvDetail.Columns(intColumn).Width * sngListToA4Rate
                    ' The NO column prints the running row number within the statement. Other
                    ' columns print their sub-item text after DF.fnFormatEnterRestore, and line
                    ' breaks become spaces so each cell prints as one line of text.
                    If intDataRowIndex < lvDetail.Items.Count And Not blnMakeLastLine Then
                        strColumnTag = lvDetail.Columns(intColumn).Tag.ToString

                        Select Case strColumnTag
                            Case "NO"
                                strText = DF.fnFormatComma(intGoodsCount, 2, False, False)
                            Case Else
                                strText = DF.fnFormatEnterRestore(lvDetail.Items(intDataRowIndex).SubItems(intColumn).Text)
                        End Select
                    Else
                        strText = ""
                    End If
                    strText = strText.Replace(vbCrLf, " ")
                    ' The cell alignment follows the list column's TextAlign, and any other value
                    ' falls back to left.
                    Select Case lvDetail.Columns(intColumn).TextAlign
                        Case HorizontalAlignment.Center
                            strAlign = strCenter
                        Case HorizontalAlignment.Left
                            strAlign = strNear
                        Case HorizontalAlignment.Right
                            strAlign = strFar
                        Case Else
                            strAlign = strNear
                    End Select


                    If sngTempColumnWidth > 0 Then

                        For intMakePageIndex As Integer = 0 To intDualCount


                            If intMakePageIndex = 0 Then
                                penMaker = pen_Line1
                            Else
                                penMaker = pen_Line2
                            End If
                            ' Item rows are left unfilled: every branch here picks white, and the
                            ' fill below runs only for a non-white colour.
                            If intLineCurrent Mod 2 = 0 Then
                                brushEdge.Color = Color.White
                            Else
                                If intMakePageIndex = 0 Then
                                    brushEdge.Color = Color.White
                                    penMaker = pen_Line1
                                Else
                                    brushEdge.Color = Color.White
                                    penMaker = pen_Line2

                                End If

                            End If
                            rect = New RectangleF(XYPOS_X + sngTempRowHigh, sngPosY + (intMakePageIndex * sngDanHeight), sngTempColumnWidth, sngItemHigh)
                            If brushEdge.Color.ToArgb() <> Color.White.ToArgb() Then
                                ev.Graphics.FillRectangle(brushEdge, CType(rect.X + 0.1, Single), CType(rect.Y + 0.1, Single), CType(rect.Width - 0.2, Single), CType(rect.Height - 0.2, Single))
                                aryFile.Add(New MyCode("FillRectangle", intPageCountAll, brushEdge, rect.X + 0.1, rect.Y + 0.1, rect.Width - 0.2, rect.Height - 0.2))
                            End If
                            ' Bold is used when the row's MyCode text is A or the column's first
                            ' code is True. This reads each row and column Tag through
                            ' MyCode.fnCtype, while the NO test above reads the column Tag as
                            ' text.
                            If intDataRowIndex < lvDetail.Items.Count AndAlso (MyCode.fnCtype(lvDetail.Items(intDataRowIndex).Tag).fnText = "A" OrElse MyCode.fnCtype(lvDetail.Columns(intColumn).Tag).fnCode(0) = True) Then
                                fnt = fnt_Contents1B
                                ' Unless sizes are fixed, the font steps down until the text fits,
                                ' meaning ceiling(text width / cell width) lines times line height
                                ' is at most the row height. For example, 60 mm of text in a 25 mm
                                ' cell at a 4.5 mm line height needs 3 lines, 13.5 mm, which
                                ' exceeds 7, so the next smaller font is tried. The smallest font
                                ' is used without a further check.
                                If blnSizeFixTF = False Then
                                    sizfPrice = ev.Graphics.MeasureString(strText, fnt)
                                    If sngItemHigh < Math.Ceiling((sizfPrice.Width / sngTempColumnWidth)) * sizfPrice.Height Then
                                        fnt = fnt_Contents2B
                                        sizfPrice = ev.Graphics.MeasureString(strText, fnt)
                                        If sngItemHigh < Math.Ceiling((sizfPrice.Width / sngTempColumnWidth)) * sizfPrice.Height Then
                                            fnt = fnt_Contents3B
                                            sizfPrice = ev.Graphics.MeasureString(strText, fnt)
                                            If sngItemHigh < Math.Ceiling((sizfPrice.Width / sngTempColumnWidth)) * sizfPrice.Height Then
                                                fnt = fnt_Contents4B
                                                sizfPrice = ev.Graphics.MeasureString(strText, fnt)
                                                If sngItemHigh < Math.Ceiling((sizfPrice.Width / sngTempColumnWidth)) * sizfPrice.Height Then
                                                    fnt = fnt_Contents5B
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                ' Same step-down with the regular fonts.
                                fnt = fnt_Contents1
                                If blnSizeFixTF = False Then
                                    sizfPrice = ev.Graphics.MeasureString(strText, fnt)
                                    If sngItemHigh < Math.Ceiling((sizfPrice.Width / sngTempColumnWidth)) * sizfPrice.Height Then
                                        fnt = fnt_Contents2
                                        sizfPrice = ev.Graphics.MeasureString(strText, fnt)
                                        If sngItemHigh < Math.Ceiling((sizfPrice.Width / sngTempColumnWidth)) * sizfPrice.Height Then
                                            fnt = fnt_Contents3
                                            sizfPrice = ev.Graphics.MeasureString(strText, fnt)
                                            If sngItemHigh < Math.Ceiling((sizfPrice.Width / sngTempColumnWidth)) * sizfPrice.Height Then
                                                fnt = fnt_Contents4
                                                sizfPrice = ev.Graphics.MeasureString(strText, fnt)
                                                If sngItemHigh < Math.Ceiling((sizfPrice.Width / sngTempColumnWidth)) * sizfPrice.Height Then
                                                    fnt = fnt_Contents5
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            ' Each copy is drawn at the same x and sngDanHeight lower for copy 1,
                            ' then logged with the job sheet number.
                            ev.Graphics.DrawString(strText, fnt, brushText, rect, strAlign)
                            aryFile.Add(New MyCode("DrawString", intPageCountAll, strText, fnt, brushText, rect, strAlign))
                            ev.Graphics.DrawLine(penMaker, rect.X + rect.Width, rect.Y, rect.X + rect.Width, rect.Y + rect.Height)
                            aryFile.Add(New MyCode("DrawLine", intPageCountAll, penMaker, rect.X + rect.Width, rect.Y, rect.X + rect.Width, rect.Y + rect.Height))
                        Next

                        sngTempRowHigh += sngTempColumnWidth
                    End If

                Next

                ' Advances one row, then draws the dotted separator across the combined width of
                ' the drawn columns.
                sngPosY += sngItemHigh

                For intMakePageIndex As Integer = 0 To intDualCount

                    If intMakePageIndex = 0 Then
                        ev.Graphics.DrawLine(pen_Dot1, XYPOS_X, sngPosY + (intMakePageIndex * sngDanHeight), XYPOS_X + sngTempRowHigh, sngPosY + (intMakePageIndex * sngDanHeight))
                        aryFile.Add(New MyCode("DrawLine", intPageCountAll, pen_Dot1, XYPOS_X, sngPosY + (intMakePageIndex * sngDanHeight), XYPOS_X + sngTempRowHigh, sngPosY + (intMakePageIndex * sngDanHeight)))
                    Else
                        ev.Graphics.DrawLine(pen_Dot2, XYPOS_X, sngPosY + (intMakePageIndex * sngDanHeight), XYPOS_X + sngTempRowHigh, sngPosY + (intMakePageIndex * sngDanHeight))
                        aryFile.Add(New MyCode("DrawLine", intPageCountAll, pen_Dot2, XYPOS_X, sngPosY + (intMakePageIndex * sngDanHeight), XYPOS_X + sngTempRowHigh, sngPosY + (intMakePageIndex * sngDanHeight)))

                    End If
                Next

                ' Looks ahead at the next row. If its key matches, that row becomes the next to
                ' print. Otherwise this statement ends here: the end marker is drawn, and
                ' intDataRowIndex stays on the last row until fnPrintSum steps past it.
                If intDataRowIndex + 1 < lvDetail.Items.Count Then
                    Dim mcCurrent As MyCode = MyCode.fnCtype(lvDetail.Items(intDataRowIndex + 1).Tag)
                    NeedEndLine = False
                    strGroup1 = intCurrentMemberIdx & "/" & intCurrentStoreIdx
                    If blnBaseMemberInTF = False Then
                        strGroup2 = mcCurrent.fnCode("SchoolMemberIdx") & "/" & mcCurrent.fnCode("StoreIdx")
                    Else
                        strGroup2 = mcCurrent.fnCode("MemberIdx") & "/" & mcCurrent.fnCode("StoreIdx")
                    End If

                    If blnPagingReserveDateTF Then
                        strGroup1 = strGroup1 & "/" & strCurrentDate
                        strGroup2 = strGroup2 & "/" & DF.fnFormatDate(mcCurrent.fnCode("ReserveDate"))
                    End If

                    If blnPagingDetailTitleTF Then
                        strGroup1 = strGroup1 & "/" & strCurrentTitle
                        strGroup2 = strGroup2 & "/" & mcCurrent.fnCode("OutAddress").ToString & " " & mcCurrent.fnCode("DetailTitle").ToString
                    End If

                    If strGroup1 = strGroup2 Then
                        intDataRowIndex += 1
                    Else
                        If blnMakeLastLine = False Then
                            blnMakeLastLine = True
                            blnMakeLastSum = False

                            fnPrintEnd(ev, brushEdge, brushText)
                        End If
                    End If
                    mcCurrent = Nothing

                Else
                    ' Last row of the list: the index moves past it and the statement ends.
                    ' fnPrintSum then adds one more, leaving the index above Count, and the checks
                    ' below treat that as finished.
                    intDataRowIndex += 1
                    If blnMakeLastLine = False Then
                        blnMakeLastLine = True
                        blnMakeLastSum = False

                        fnPrintEnd(ev, brushEdge, brushText)
                    End If
                End If


                ' Counted after the row is drawn, so the next pass through the loop skips the
                ' header.
                intLineCurrent += 1

                ' Only layout 3 has a second band. When the upper band is full and rows remain,
                ' the band is closed with fnPrintSum. The lower band then starts at statement page
                ' 1 with cleared totals and draws a full header, even if the same statement
                ' continues.
                If intDanIndex + 1 < intDanCount Then

                    If sngPosY > sngDanHeight + (sngDanHeight * intDanIndex) - sngDanGap Then

                        If intDataRowIndex < lvDetail.Items.Count Then
                            fnPrintSum(ev, blnMakeLastLine, sngTemp)
                            intDanIndex += 1
                            intGoodsTotalA = 0
                            intGoodsTotalD = 0
                            intGoodsCountSum = 0
                            intGoodsCount = 0
                            intPageCount = 1
                            intPageCurrent = 1
                            intLineCurrent = 0

                        End If
                    End If
                End If


            End While
            ' Closes the band or sheet: a subtotal if the statement ended, then the border, page
            ' number and footer.
            fnPrintSum(ev, blnMakeLastLine, sngTemp)

            ' When rows remain, the next sheet either starts the next statement at page 1 with
            ' cleared totals, if this one ended, or continues this statement at the next page
            ' number.
            If intDataRowIndex < lvDetail.Items.Count Then
                If blnMakeLastLine Then
                    ev.HasMorePages = True
                    blnMakeLastLine = False
                    blnMakeLastSum = False


                    intGoodsTotalA = 0
                    intGoodsTotalD = 0
                    intGoodsCountSum = 0
                    intGoodsCount = 0
                    intPageCount = 1
                    intPageCurrent = 1
                    intLineCurrent = 0
                    intDanIndex = 0
                    intPageCountAll += 1
                Else
                    ev.HasMorePages = True
                    intPageCurrent += 1
                    intLineCurrent = 0
                    intDanIndex = 0
                    intPageCountAll += 1
                End If
            Else
                ' Last sheet: the job page total, the drawing log, and the fax number and title
                ' from the last statement's party row go to the dialog. Paging state is then reset
                ' so a later run starts from the first row.
                ev.HasMorePages = False
                blnGapTF = False
                dlg.fnSetTotalPage = intPageCountAll
                dlg.fnSetFilePrint = aryFile
                dlg.fnSetFaxNumber(drMemberInfo, strDocMemo)
                dlg.fnSetFaxTitle = "명세서:" & drMemberInfo("MemberCompanyNickName") & "(" & DF.fnFormatDate(Now) & ")"
                dlg.fnSetPrintGapx(sngPrintGapX, sngPrintGapY)


                blnMakeLastLine = False
                blnMakeLastSum = False

                sbResetPaging()
            End If

        Catch ex As Exception
            ' Any failure is reported, the job stops and the state is reset, so a later run starts
            ' from the first row.
            Call FUNC_REPORT.fnErrorReport(ex)


            ev.HasMorePages = False

            blnGapTF = False
            dlg.fnSetTotalPage = intPageCountAll

            sbResetPaging()
        Finally
            ' The scratch bitmap and its Graphics are disposed on every path.
            g.Dispose()
            img.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Puts the paging state back to its start: after the last page, and after a page that failed, so the next run starts afresh.
    ''' </summary>
    Private Sub sbResetPaging()
        intGoodsTotalA = 0
        intGoodsTotalD = 0
        intGoodsCountSum = 0
        intGoodsCount = 0
        intPageCount = 1
        intPageCurrent = 1
        intLineCurrent = 0
        intDanIndex = 0

        ' Replacing aryFile rather than clearing it leaves the list already handed to the dialog
        ' unchanged.
        intPageCountAll = 1
        intDataRowIndex = 0
        aryFile = New ArrayList
    End Sub

    ''' <summary>
    ''' Draws the end-marker row after a statement's last item, but only if the band still has room;
    ''' the marker text goes in the GoodsName column only. It increments intLineCurrent first, so an
    ''' odd count gets light blue for the first copy or light green for the second, and an even
    ''' count stays white.
    ''' </summary>
    Private Sub fnPrintEnd(ev As PrintPageEventArgs, ByVal clBackColor As SolidBrush, ByVal clForeColor As SolidBrush)
        Dim sngTempColumnWidth As Single = 0.0
        Dim sngTempRowHigh As Single = 0.0
        Dim rect As RectangleF

        If sngPosY < sngDanHeight + (sngDanHeight * intDanIndex) - sngDanGap Then
            Dim penMaker As Pen
            intLineCurrent += 1
            For intColumn As Integer = 0 To lvDetail.Columns.Count - 1
                sngTempColumnWidth = lvDetail.Columns(intColumn).Width * sngListToA4Rate
                Dim strColumnTag As String = lvDetail.Columns(intColumn).Tag.ToString
                Select Case strColumnTag
                    Case "GoodsName"
                        strText = "====이하여백===="

                    Case Else
                        strText = ""

                End Select
                strAlign = strCenter
                If sngTempColumnWidth > 0 Then

                    For intMakePageIndex As Integer = 0 To intDualCount
                        If intMakePageIndex = 0 Then
                            penMaker = pen_Line1
                        Else
                            penMaker = pen_Line2

                        End If

                        If intLineCurrent Mod 2 = 0 Then
                            clBackColor.Color = Color.White
                        Else
                            If intMakePageIndex = 0 Then
                                clBackColor.Color = Color.FromArgb(233, 245, 255)
                            Else
                                clBackColor.Color = Color.FromArgb(232, 255, 231)
                            End If
                        End If
                        ' Same cell geometry as an item row, so the marker lines up with the
                        ' columns above it.
                        rect = New RectangleF(XYPOS_X + sngTempRowHigh, sngPosY + (intMakePageIndex * sngDanHeight), sngTempColumnWidth, sngItemHigh)

                        If clBackColor.Color.ToArgb() <> Color.White.ToArgb() Then
                            ev.Graphics.FillRectangle(clBackColor, CType(rect.X + 0.1, Single), CType(rect.Y + 0.1, Single), CType(rect.Width - 0.2, Single), CType(rect.Height - 0.2, Single))
                            aryFile.Add(New MyCode("FillRectangle", intPageCountAll, New SolidBrush(clBackColor.Color), rect.X + 0.1, rect.Y + 0.1, rect.Width - 0.2, rect.Height - 0.2))
                        End If
                        fnt = fnt_Contents1
                        ev.Graphics.DrawString(strText, fnt, clForeColor, rect, strAlign)
                        aryFile.Add(New MyCode("DrawString", intPageCountAll, strText, fnt, clForeColor, rect, strAlign))
                        ev.Graphics.DrawLine(penMaker, rect.X + rect.Width, rect.Y, rect.X + rect.Width, rect.Y + rect.Height)
                        aryFile.Add(New MyCode("DrawLine", intPageCountAll, penMaker, rect.X + rect.Width, rect.Y, rect.X + rect.Width, rect.Y + rect.Height))

                    Next

                    sngTempRowHigh += sngTempColumnWidth
                End If

            Next

            ' Advances one row and draws the dotted separator, matching an item row.
            sngPosY += sngItemHigh

            For intMakePageIndex As Integer = 0 To intDualCount

                If intMakePageIndex = 0 Then
                    ev.Graphics.DrawLine(pen_Dot1, XYPOS_X, sngPosY + (intMakePageIndex * sngDanHeight), XYPOS_X + sngTempRowHigh, sngPosY + (intMakePageIndex * sngDanHeight))
                    aryFile.Add(New MyCode("DrawLine", intPageCountAll, pen_Dot1, XYPOS_X, sngPosY + (intMakePageIndex * sngDanHeight), XYPOS_X + sngTempRowHigh, sngPosY + (intMakePageIndex * sngDanHeight)))
                Else
                    ev.Graphics.DrawLine(pen_Dot2, XYPOS_X, sngPosY + (intMakePageIndex * sngDanHeight), XYPOS_X + sngTempRowHigh, sngPosY + (intMakePageIndex * sngDanHeight))
                    aryFile.Add(New MyCode("DrawLine", intPageCountAll, pen_Dot2, XYPOS_X, sngPosY + (intMakePageIndex * sngDanHeight), XYPOS_X + sngTempRowHigh, sngPosY + (intMakePageIndex * sngDanHeight)))

                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Closes a sheet or band. With blnPagingTF (the statement ended), it first steps
    ''' intDataRowIndex past the statement's last row and draws a one-row subtotal table. Then, for
    ''' each copy, it outlines from sngTmepTitleHeight down to sngPosY and writes the footer 2 mm
    ''' below.
    ''' </summary>
    Private Sub fnPrintSum(ev As PrintPageEventArgs, ByVal blnPagingTF As Boolean, ByVal sngTmepTitleHeight As Single)
        Dim sngTempColumnWidth As Single = 0.0
        Dim sngTempRowHigh As Single = 0.0
        Dim penMaker As Pen
        Dim rect As RectangleF
        Dim aryMakeText As New ArrayList

        Dim strTemp1 As String = ""
        Dim strTemp_Low1 As String = ""
        Dim strTemp_Low2 As String = ""

        If blnPagingTF Then

            intDataRowIndex = intDataRowIndex + 1

            aryMakeText.Clear()
            strTemp1 = "M;R;" & strFontName & ";12;1;-1;-16777216;"
            strTemp_Low1 = "M;L;" & strFontName & ";12;1;-1;-16777216;"

            ' Amounts need both the org-display right and OptionTF1; otherwise only the row count
            ' is printed.
            If VAR_USER_AUTH_ShowOrg And blnPrintSumTF Then
                If blnPrintTaxSum Then
                    ' VAT is CInt(taxed / 11) and the supply amount is taxed minus VAT. A taxed
                    ' total of 110,000 gives VAT 10,000 and supply 100,000; 1,000 gives 90.9,
                    ' rounded to 91, and supply 909. The total is taxed plus untaxed.
                    aryMakeText.Add(New MyCode("ooo|oo|ooo|oo|ooo|ooo|ooo|oo|oooo", 1, strTemp_Low1, "(" & intGoodsCount & "건)", strTemp1, "면세:", strTemp_Low1, DF.fnFormatComma(intGoodsTotalD, 2, False, False), strTemp1, "과세:", strTemp_Low1, DF.fnFormatComma(intGoodsTotalA - CInt(intGoodsTotalA / 11), 2, False, False), strTemp1, "부가세:", strTemp_Low1, DF.fnFormatComma(CInt(intGoodsTotalA / 11), 2, False, False), strTemp1, "합계:", strTemp_Low1, DF.fnFormatComma(intGoodsTotalA + intGoodsTotalD, 2, False, False)))

                Else
                    aryMakeText.Add(New MyCode("ooooo|oooooooooooooooooo|oooooooooooooo", 1, strTemp1, "", strTemp_Low1, "소계", strTemp_Low1, DF.fnFormatComma(intGoodsTotalA + intGoodsTotalD, 2, False, False) & "원 " & "(" & intGoodsCount & "건)"))
                End If
            Else
                aryMakeText.Add(New MyCode("ooooo|oooooooooooooooooo|oooooooooooooo", 1, strTemp1, "", strTemp_Low1, "소계 ", strTemp_Low1, intGoodsCount & "건"))
            End If

            For intMakePageIndex As Integer = 0 To intDualCount

                If intMakePageIndex = 0 Then
                    penMaker = pen_Line1
                Else
                    penMaker = pen_Line2
                End If
                ' The table height is the header row height times the number of table rows, which
                ' is one here.
                DF_PRINT.fnPrintTable(ev, aryMakeText, XYPOS_X, sngPosY + (intMakePageIndex * sngDanHeight), A4_PRINT_WIDTH, sngItemHighHeader * aryMakeText.Count, penMaker, True, True, False, 0, intPageCountAll, aryFile)
            Next
            ' The border and footer below start under the subtotal row.
            sngPosY += (sngItemHighHeader * aryMakeText.Count)
        End If
        For intMakePageIndex As Integer = 0 To intDualCount

            If intMakePageIndex = 0 Then
                penMaker = pen_Header1
            Else
                penMaker = pen_Header2
            End If

            ' Outer border from the item table top down to the pen: a top at 68 mm and a pen at
            ' 250 mm give 182 mm. For copy 1 the top moves down a band and the height stays the
            ' same.
            ev.Graphics.DrawRectangle(penMaker, XYPOS_X, sngTmepTitleHeight + (intMakePageIndex * sngDanHeight), A4_PRINT_WIDTH, sngPosY - sngTmepTitleHeight)
            aryFile.Add(New MyCode("DrawRectangle", intPageCountAll, penMaker, XYPOS_X, sngTmepTitleHeight + (intMakePageIndex * sngDanHeight), A4_PRINT_WIDTH, sngPosY - sngTmepTitleHeight))

            ' A 5 mm footer strip 2 mm below the border.
            rect = New RectangleF(XYPOS_X, sngPosY + (intMakePageIndex * sngDanHeight) + 2, A4_PRINT_WIDTH, 5)
            ' The statement page number is centred; the optional print time is left-aligned and
            ' the receiver signature field right-aligned in the same strip.
            ev.Graphics.DrawString(intPageCurrent, fnt_Contents1, Brushes.Black, rect, strCenter)
            aryFile.Add(New MyCode("DrawString", intPageCountAll, intPageCurrent, fnt_Contents1, Brushes.Black, rect, strCenter))

            If blnPrintNowDate Then
                ev.Graphics.DrawString(strPrintWhere & " 출력일시:" & DF.fnFormatDate(Now, DF.DateFormat.f2), fnt_Contents1, Brushes.Black, rect, strNear)
                aryFile.Add(New MyCode("DrawString", intPageCountAll, strPrintWhere & " 출력일시:" & DF.fnFormatDate(Now, DF.DateFormat.f2), fnt_Contents1, Brushes.Black, rect, strNear))
            End If

            ev.Graphics.DrawString("인수자           (인)   ", fnt_Contents1, Brushes.Black, rect, strFar)
            aryFile.Add(New MyCode("DrawString", intPageCountAll, "인수자           (인)   ", fnt_Contents1, Brushes.Black, rect, strFar))

        Next
    End Sub
    ''' <summary>
    ''' Output choice recorded when the preview dialog closed with OK; it can also be set directly.
    ''' </summary>
    Public Property fnGetOutputDiv As String

        Get
            fnGetOutputDiv = strOutputDiv

        End Get
        Set(ByVal value As String)
            strOutputDiv = value

        End Set
    End Property

End Class
