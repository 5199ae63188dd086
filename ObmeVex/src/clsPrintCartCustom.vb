' Lays out the rows of a list view as a report on A4 paper, split across side-by-side columns
' ("dan"), and shows it in a preview dialog. The constructor stores the list, the settings row and
' the store details. InintPrint then turns the settings into fonts, pens, a page size and a
' pixel-to-millimetre scale. fnPrintDocument names the document, attaches pd_PrintPage_Deal to a
' PrintDocument and shows the dialog; each PrintPage call draws as many rows as fit and resumes
' from fields that persist between calls. Every drawing call is also recorded in aryFile under its
' page number and handed to the dialog after the last page, then sbResetPaging clears the paging
' state. fnGetKeyGroup and fnGetKeyPaging build the keys whose changes start a group band or a new
' page.
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Xml.Serialization

Imports Quariza


''' <summary>
''' All layout state is held in fields because the print handler runs once per page and each call
''' must continue from where the previous page stopped.
''' </summary>
Public Class clsPrintCartCustom

    Private Const A4_SIDE_LONG = 297
    Private Const A4_SIDE_SHORT = 210

    ''' <summary>
    ''' Printable width and height in millimetres. They are set from the orientation in InintPrint
    ''' and again at the start of every page: 200 by 267 in portrait, 267 by 185 in landscape.
    ''' </summary>
    Private A4_PRINT_WIDTH As Integer = 0
    Private A4_PRINT_HEIGHT As Single = 0

    Private bInWayWidth As Boolean = False
    ''' <summary>
    ''' Millimetres per list-column pixel, so the printed columns keep their on-screen proportions
    ''' and together fill exactly one dan.
    ''' </summary>
    Private sngListToA4Rate As Single = 1.0#
    ''' <summary>
    ''' Once the y position passes this value, no new row is started in the current dan. InintPrint
    ''' sets it equal to A4_PRINT_HEIGHT.
    ''' </summary>
    Private sngDanHeight As Single = 0
    ''' <summary>
    ''' Heights in millimetres of a data row and of the column-header row. Both defaults are
    ''' overwritten from the settings row in InintPrint.
    ''' </summary>
    Private sngItemHigh As Single = 7.0#
    Private sngItemHighHeader As Single = 6.0#


    Private lvDetail As VistaList

    ''' <summary>
    ''' True once this run has read the printer's hard margins. It is cleared after the last page or
    ''' after an error, so the next run reads them again.
    ''' </summary>
    Private blnGapTF As Boolean = False     'X,Y 출력 여백 구하기
    Private sngPrintGapX As Single = 0
    Private sngPrintGapY As Single = 0

    ''' <summary>
    ''' Index of the next list row to draw. It survives between PrintPage calls, which is how each
    ''' page resumes where the previous one stopped.
    ''' </summary>
    Private intDataRowIndex As Integer = 0
    Private intPageIndex As Integer = 1                 '프린트 페이지번호

    Private intPageCount As Integer                     '전체 페이지수
    ''' <summary>
    ''' Counts every physical page and tags each recorded command in aryFile, while intPageCurrent
    ''' is the printed page number and restarts at 1 after a paging-key break.
    ''' </summary>
    Private intPageCountAll As Integer                  '전체 페이지수
    Private intPageCurrent As Integer                   '현재 페이지번호
    Private intLineCurrent As Integer                   '현재 행수
    Private sngPosY As Single                           '현재 PosY


    ''' <summary>
    ''' Face and base size are replaced from the settings row. When blnSizeFixTF is set, cells keep
    ''' the base size instead of shrinking their text to fit.
    ''' </summary>
    Private strFontName As String = "굴림체"
    Private sngFontSize As Single = 12.0#
    Private blnSizeFixTF As Boolean = False

    Private fnt_Title As Font                   '폰트(Row)
    Private fnt_Header As Font                  '폰트(Row)
    ''' <summary>
    ''' The content fonts are the base size and the base minus 2, 3, 4 and 6 points, with the last
    ''' two never below 6; the "B" fonts are the same sizes in bold.
    ''' </summary>
    Private fnt_Contents1 As Font               '폰트(Row)
    Private fnt_Contents2 As Font               '폰트(Row)
    Private fnt_Contents3 As Font               '폰트(Row)
    Private fnt_Contents4 As Font               '폰트(Row)
    Private fnt_Contents5 As Font               '폰트(Row)
    Private fnt_Contents1B As Font              '폰트(Row)
    Private fnt_Contents2B As Font              '폰트(Row)
    Private fnt_Contents3B As Font              '폰트(Row)
    Private fnt_Contents4B As Font               '폰트(Row)
    Private fnt_Contents5B As Font               '폰트(Row)

    ''' <summary>
    ''' Font chosen for the cell being drawn. It is reset to the base content font at the start of
    ''' every page.
    ''' </summary>
    Private fnt As Font


    Private pen_Header As Pen                   '굵은선
    Private pen_Line As Pen                     '라인
    Private pen_Dot As Pen                      '라인점

    Private strCenter As New StringFormat       'Align
    Private strFar As New StringFormat          'Align
    Private strNear As New StringFormat         'Align
    Private strAlign As StringFormat

    ''' <summary>
    ''' Top-left origin of the page in millimetres, corrected for the printer's hard margin in
    ''' pd_PrintPage_Deal.
    ''' </summary>
    Private XYPOS_CENTER As Single          '문서중앙
    Private XYPOS_X As Single
    Private XYPOS_Y As Single
    ''' <summary>
    ''' Sum of the list column widths in pixels, the denominator of sngListToA4Rate.
    ''' </summary>
    Private intTotalWidth As Integer

    Private strText As String = ""

    Private icon As Icon

    Private dlg As frmPrintPreview
    ''' <summary>
    ''' Each entry names a Graphics method and its arguments, led by intPageCountAll, so the dialog
    ''' can redraw the same pages for file output.
    ''' </summary>
    Private aryFile As New ArrayList                'File출력 내용 Array

    Private strOutputDiv As String = ""                '출력대상(파일, 엑셀)
    ''' <summary>
    ''' Index of the dan being filled, from 0 to intDanCount - 1; it returns to 0 on each new page.
    ''' </summary>
    Private intDanIndex As Integer = 0                  '단수
    Private intDanCount As Integer = 2                  '단수

    Private drPrintCartInfo As DataRow
    Private strStartDate As String = ""
    Private strDocTitle As String = ""

    ''' <summary>
    ''' Last paging key and group key seen. A change in the paging key ends the page, and a change
    ''' in the group key starts a new band.
    ''' </summary>
    Private strKeyPaging As String = ""
    Private strKeyGroup As String = ""

    ''' <summary>
    ''' Running row number shown in columns tagged "NO". It restarts at 1 when the group key or the
    ''' paging key changes.
    ''' </summary>
    Private intNo As Integer = 1

    Private strStoreTitle As String = ""
    Private strStoreTel As String = ""

    ''' <summary>
    ''' Comma-separated approver names for the sign-off boxes beside the title; an empty value draws
    ''' no boxes.
    ''' </summary>
    Private strAgreeName As String

    ''' <summary>
    ''' When True, the footer of each page also shows the time of printing.
    ''' </summary>
    Private blnPrintNowDate As Boolean = True

    Sub New(ByVal TargetIcon As Icon, _
        ByVal lvList As VistaList, _
        ByVal PrintCartInfo As DataRow, _
        ByVal StoreTitle As String, _
        ByVal StoreTel As String)

        ' The inputs are only stored here; every value derived from them is worked out in
        ' InintPrint.
        icon = TargetIcon

        lvDetail = lvList


        ' A failure in these assignments is only reported, and InintPrint still runs afterwards.
        Try
            drPrintCartInfo = PrintCartInfo

            strStoreTitle = StoreTitle
            strStoreTel = StoreTel

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport("clsPrintCartCustom", ex)
        Finally

        End Try
        ' InintPrint is outside the Try, so any exception it throws, wrapped with its own message,
        ' reaches the caller of New.
        InintPrint()
    End Sub

    ''' <summary>
    ''' Reads the settings row into fields and derives everything that stays the same from page to
    ''' page: fonts, pens, alignments, printable size, column scale and the date text used in the
    ''' title. A missing column or a value of the wrong type in the row ends up in the outer Catch
    ''' and is rethrown.
    ''' </summary>
    Private Sub InintPrint()
        Try

            strFontName = drPrintCartInfo("FontName")
            sngFontSize = drPrintCartInfo("FontSize")
            blnSizeFixTF = drPrintCartInfo("SizeFixTF")
            strAgreeName = drPrintCartInfo("AgreeName").ToString
            blnPrintNowDate = drPrintCartInfo("PrintNowDate")
            ' If a font cannot be created with the configured face, the Catch repeats the same
            ' sizes with the default face; a second failure reaches the outer Catch.
            Try
                fnt_Title = New Font(strFontName, 20.0#, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Header = New Font(strFontName, 10.0F, FontStyle.Bold, GraphicsUnit.Point)

                fnt_Contents1 = New Font(strFontName, sngFontSize, FontStyle.Regular, GraphicsUnit.Point)
                fnt_Contents2 = New Font(strFontName, sngFontSize - 2, FontStyle.Regular, GraphicsUnit.Point)
                fnt_Contents3 = New Font(strFontName, sngFontSize - 3, FontStyle.Regular, GraphicsUnit.Point)
                ' Smaller sizes are floored at 6 points. A base of 10 gives 10, 8, 7, 6 and 6; a
                ' base of 14 gives 14, 12, 11, 10 and 8.
                If sngFontSize - 4 < 6 Then
                    fnt_Contents4 = New Font(strFontName, 6, FontStyle.Regular, GraphicsUnit.Point)
                Else
                    fnt_Contents4 = New Font(strFontName, sngFontSize - 4, FontStyle.Regular, GraphicsUnit.Point)
                End If
                If sngFontSize - 6 < 6 Then
                    fnt_Contents5 = New Font(strFontName, 6, FontStyle.Regular, GraphicsUnit.Point)
                Else
                    fnt_Contents5 = New Font(strFontName, sngFontSize - 6, FontStyle.Regular, GraphicsUnit.Point)
                End If

                fnt_Contents1B = New Font(strFontName, sngFontSize, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Contents2B = New Font(strFontName, sngFontSize - 2, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Contents3B = New Font(strFontName, sngFontSize - 3, FontStyle.Bold, GraphicsUnit.Point)
                If sngFontSize - 4 < 6 Then
                    fnt_Contents4B = New Font(strFontName, 6, FontStyle.Bold, GraphicsUnit.Point)
                Else
                    fnt_Contents4B = New Font(strFontName, sngFontSize - 4, FontStyle.Bold, GraphicsUnit.Point)
                End If
                If sngFontSize - 6 < 6 Then
                    fnt_Contents5B = New Font(strFontName, 6, FontStyle.Bold, GraphicsUnit.Point)
                Else
                    fnt_Contents5B = New Font(strFontName, sngFontSize - 6, FontStyle.Bold, GraphicsUnit.Point)
                End If
            Catch ex As Exception
                strFontName = "굴림체"
                fnt_Title = New Font(strFontName, 20.0#, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Header = New Font(strFontName, 10.0F, FontStyle.Bold, GraphicsUnit.Point)

                fnt_Contents1 = New Font(strFontName, sngFontSize, FontStyle.Regular, GraphicsUnit.Point)
                fnt_Contents2 = New Font(strFontName, sngFontSize - 2, FontStyle.Regular, GraphicsUnit.Point)
                fnt_Contents3 = New Font(strFontName, sngFontSize - 3, FontStyle.Regular, GraphicsUnit.Point)
                If sngFontSize - 4 < 6 Then
                    fnt_Contents4 = New Font(strFontName, 6, FontStyle.Regular, GraphicsUnit.Point)
                Else
                    fnt_Contents4 = New Font(strFontName, sngFontSize - 4, FontStyle.Regular, GraphicsUnit.Point)
                End If
                If sngFontSize - 6 < 6 Then
                    fnt_Contents5 = New Font(strFontName, 6, FontStyle.Regular, GraphicsUnit.Point)
                Else
                    fnt_Contents5 = New Font(strFontName, sngFontSize - 6, FontStyle.Regular, GraphicsUnit.Point)
                End If

                fnt_Contents1B = New Font(strFontName, sngFontSize, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Contents2B = New Font(strFontName, sngFontSize - 2, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Contents3B = New Font(strFontName, sngFontSize - 3, FontStyle.Bold, GraphicsUnit.Point)
                If sngFontSize - 4 < 6 Then
                    fnt_Contents4B = New Font(strFontName, 6, FontStyle.Bold, GraphicsUnit.Point)
                Else
                    fnt_Contents4B = New Font(strFontName, sngFontSize - 4, FontStyle.Bold, GraphicsUnit.Point)
                End If
                If sngFontSize - 6 < 6 Then
                    fnt_Contents5B = New Font(strFontName, 6, FontStyle.Bold, GraphicsUnit.Point)
                Else
                    fnt_Contents5B = New Font(strFontName, sngFontSize - 6, FontStyle.Bold, GraphicsUnit.Point)
                End If
            End Try


            ' Pen widths are in the page's graphics unit, which the handler sets to millimetres,
            ' so these are 0.4 mm and 0.1 mm lines.
            pen_Header = New Pen(Color.Black, 0.4F)
            pen_Header.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
            pen_Line = New Pen(Color.Black, 0.1F)
            pen_Line.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
            pen_Dot = New Pen(Color.Black, 0.1F)
            pen_Dot.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot

            strCenter.Alignment = StringAlignment.Center
            strCenter.LineAlignment = StringAlignment.Center
            strFar.Alignment = StringAlignment.Far
            strFar.LineAlignment = StringAlignment.Center
            strNear.Alignment = StringAlignment.Near
            strNear.LineAlignment = StringAlignment.Center
            ' strAlign starts centred and is reassigned for each header and data cell.
            strAlign = strCenter

            intPageCurrent = 1
            bInWayWidth = drPrintCartInfo("WayWidthTF")
            sngItemHigh = drPrintCartInfo("Height")
            sngItemHighHeader = drPrintCartInfo("HeightHeader")
            intDanCount = drPrintCartInfo("Dan")
            ' WayWidthTF False means portrait and True means landscape, matching the Landscape
            ' flag set in fnPrintDocument.
            If bInWayWidth = False Then '세로
                A4_PRINT_WIDTH = 200
                A4_PRINT_HEIGHT = 267.0F
            Else '가로
                A4_PRINT_WIDTH = 267
                A4_PRINT_HEIGHT = 185.0F
            End If
            XYPOS_CENTER = A4_PRINT_WIDTH / 2
            ' Each dan uses the full printable height; the dans sit side by side, not stacked.
            sngDanHeight = A4_PRINT_HEIGHT

            intTotalWidth = 0
            ' Hidden columns have width 0, so they add nothing here and are skipped when drawing.
            For i As Integer = 0 To lvDetail.Columns.Count - 1
                intTotalWidth += lvDetail.Columns(i).Width
            Next
            ' With 200 mm in portrait, 2 dans and columns summing to 500 pixels, the rate is 200 /
            ' 2 / 500 = 0.2, so a 100-pixel column prints 20 mm wide.
            sngListToA4Rate = A4_PRINT_WIDTH / drPrintCartInfo("Dan") / intTotalWidth

            ' The start value begins later than the end value so that the loop narrows them to the
            ' earliest and latest ReserveDate of the items; with no items they keep these initial
            ' values.
            Dim dtmStartDate As Date = "2100-12-31"
            Dim dtmEndDate As Date = "2000-01-01"
            For Each lvi As ListViewItem In lvDetail.Items
                If dtmStartDate > CDate(MyCode.fnCtype(lvi.Tag).fnCode("ReserveDate")) Then
                    dtmStartDate = CDate(MyCode.fnCtype(lvi.Tag).fnCode("ReserveDate"))
                End If
                If dtmEndDate < CDate(MyCode.fnCtype(lvi.Tag).fnCode("ReserveDate")) Then
                    dtmEndDate = CDate(MyCode.fnCtype(lvi.Tag).fnCode("ReserveDate"))
                End If
            Next
            ' When every item falls on the same day, the title shows one full date; otherwise it
            ' shows the start date and the end's month and day. The backslashes make each slash
            ' literal instead of the culture's date separator.
            If dtmStartDate.ToString("yyyyMMdd") = dtmEndDate.ToString("yyyyMMdd") Then
                strStartDate = dtmStartDate.ToString("yyyy년 MM월 dd일")
            Else
                strStartDate = dtmStartDate.ToString("yyyy\/MM\/dd~") & dtmEndDate.ToString("MM\/dd")
            End If
        Catch ex As Exception
            ' The message is prefixed with the method name and step number before the exception is
            ' rethrown to the constructor's caller.
            Throw New Exception("clsPrintCartCustom:InintPrint:2" & ex.Message & vbCrLf & "", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the document and shows the preview, keeping the output target chosen there; pages are
    ''' drawn by pd_PrintPage_Deal, which is attached here for as long as pd exists.
    ''' </summary>
    Public Sub fnPrintDocument()

        Dim pd As New PrintDocument
        AddHandler pd.PrintPage, AddressOf pd_PrintPage_Deal
        Try

            ' Page counters start at 1 for a new run; the other paging fields are those left by
            ' the last sbResetPaging or by the field initialisers.
            intPageCurrent = 1
            intPageCountAll = 1

            ' The title comes from PrintTitleReal when it is set, otherwise from NameCart for
            ' PrintCartIdx 1, 2 or 20, otherwise from NameOutList. "[일자]" becomes the date text
            ' from InintPrint, and " 출력" is added only to the document name. strDocTitle keeps any
            ' "[회사명]" placeholder, which is filled in when the title is drawn.
            If drPrintCartInfo("PrintTitleReal").ToString.Length > 0 Then
                pd.DocumentName = drPrintCartInfo("PrintTitleReal").ToString.Replace("[일자]", strStartDate) & " 출력"
                strDocTitle = drPrintCartInfo("PrintTitleReal").ToString.Replace("[일자]", strStartDate)
            Else
                If drPrintCartInfo("PrintCartIdx") = 1 Or drPrintCartInfo("PrintCartIdx") = 2 Or drPrintCartInfo("PrintCartIdx") = 20 Then
                    pd.DocumentName = drPrintCartInfo("NameCart").ToString.Replace("[일자]", strStartDate) & " 출력"
                    strDocTitle = drPrintCartInfo("NameCart").ToString.Replace("[일자]", strStartDate)
                Else
                    pd.DocumentName = drPrintCartInfo("NameOutList").ToString.Replace("[일자]", strStartDate) & " 출력"
                    strDocTitle = drPrintCartInfo("NameOutList").ToString.Replace("[일자]", strStartDate)
                End If
            End If

            ' The orientation follows WayWidthTF, so the paper matches the printable size chosen
            ' in InintPrint and the handler.
            pd.DefaultPageSettings.Landscape = bInWayWidth

            ' dlg is a field because pd_PrintPage_Deal hands the final page total, the recorded
            ' commands and the margins to it after the last page.
            dlg = New frmPrintPreview(pd.DocumentName, pd, intPageCount)
            dlg.fnSetWidthTF = bInWayWidth

            ' Errors from the preview dialog go to the caller. strOutputDiv changes only when the
            ' dialog returns OK.
            Try

                dlg.fnSetList1(lvDetail, "")

                If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    strOutputDiv = dlg.fnGetOutputDiv
                End If
            Catch ex As Exception
                Throw
            End Try
        Catch ex As Exception
            Throw New Exception("clsPrintCartCustom:fnPrintDocument:0" & ex.Message & vbCrLf & "", ex)
        Finally
            ' The handler is detached and the dialog and document disposed on every exit path, so
            ' each call works with a new PrintDocument and dialog.
            RemoveHandler pd.PrintPage, AddressOf pd_PrintPage_Deal
            If dlg IsNot Nothing Then dlg.Dispose()
            pd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page and sets HasMorePages while list rows remain. Its position across calls is
    ''' kept in intDataRowIndex, intDanIndex, intLineCurrent, intNo, the two keys and the page
    ''' counters; an error or the last page resets them through sbResetPaging.
    ''' </summary>
    Private Sub pd_PrintPage_Deal(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Try

            Dim sngPosX As Single = 0

            Dim sngPosX1 As Single = 0
            Dim rectBounds As RectangleF

            Dim sngEndY As Single = 0
            Dim sngEndYMax As Single = 0

            ' Rows for DF_PRINT.fnPrintTable, rebuilt first for the title table and then for the
            ' sign-off table.
            Dim aryStringData As New ArrayList
            Dim strXYFontSizeAlignStyle As String = ""      '"M"<- X단위mm     'M;C;굴림체;30;5;0<- X;Y;Font;Size;Align;Style
            Dim strXYFontSizeAlign As String = ""
            Dim strXYFontSizeAlignR As String = ""


            ' blnPageEndTF is only assigned here. blnPageNewTF marks a page that ended because the
            ' paging key changed, so the next page number restarts at 1.
            Dim blnPageEndTF As Boolean = False
            Dim blnPageNewTF As Boolean = False

            ' HardMarginX and HardMarginY are in hundredths of an inch, and multiplying by 0.254
            ' gives millimetres, so 25 becomes 6.35 mm. They are read only on the first page of a
            ' run.
            If blnGapTF = False Then
                sngPrintGapX = ev.PageSettings.HardMarginX * 0.254
                sngPrintGapY = ev.PageSettings.HardMarginY * 0.254
                blnGapTF = True
            End If


            Dim szfGraphic As New SizeF

            ' The origin is 5 mm from the left in portrait or 15 mm in landscape, and 15 mm from
            ' the top. Subtracting the hard margin makes these distances count from the sheet
            ' edge, because on a printer the page Graphics origin sits at the hard margin.
            If bInWayWidth = False Then '세로
                XYPOS_X = 5 - sngPrintGapX
                XYPOS_Y = 15 - sngPrintGapY
                A4_PRINT_WIDTH = 200
                A4_PRINT_HEIGHT = 267.0F
            Else '가로
                XYPOS_X = 15 - sngPrintGapX
                XYPOS_Y = 15 - sngPrintGapY
                A4_PRINT_WIDTH = 267
                A4_PRINT_HEIGHT = 185.0F
            End If
            ' sngEndY marks the top of the dan area on this page; each move to the next dan
            ' returns sngPosY to it.
            sngPosY = XYPOS_Y
            sngEndY = sngPosY
            ' Everything below is in millimetres, the same unit as the printable size, row heights
            ' and pen widths.
            ev.Graphics.PageUnit = GraphicsUnit.Millimeter
            fnt = fnt_Contents1
            If intPageCurrent = 1 Then
                Dim intRowCount As Integer = lvDetail.Items.Count
                ' A page estimate made on the first page. In portrait with no hard margin, 7 mm
                ' rows and 100 rows: CInt(9/7 + 100) = 101 and Ceiling((267 - 15 - 15) / 7 + 1) =
                ' 35, so Ceiling(101 / 35) = 3. The 9 mm title counts as rows, and dans are not
                ' counted.
                intPageCount = Math.Ceiling(CInt(9.0# / sngItemHigh + intRowCount) / Math.Ceiling((sngDanHeight - XYPOS_Y - sngEndY) / sngItemHigh + 1))
                intLineCurrent = 0
                blnPageEndTF = False
            End If
            ' Rows are added while the y is above the dan's limit, a dan is left and rows remain.
            ' Rows that do not fit stay in intDataRowIndex for the next page.
            Do While sngPosY < sngDanHeight And intDanIndex < intDanCount And intDataRowIndex < lvDetail.Items.Count
                ' The title is drawn on the first row of the run. When PagingTitleTF is set it is
                ' also drawn at the start of each page that follows a paging break, because the
                ' loop reaches this check with intNo at 1 only at those points.
                If (intLineCurrent = 0 And intPageCurrent = 1 And intDanIndex = 0) _
                    Or (intNo = 1 And drPrintCartInfo("PagingTitleTF")) Then
                    ' Store name and phone are taken from the current row when their flags are
                    ' set, otherwise blanked, so each title shows the store of the first row under
                    ' it.
                    If drPrintCartInfo("PagingStoreTitleTF") = False Then
                        strStoreTitle = ""
                    Else
                        strStoreTitle = MyCode.fnCtype(lvDetail.Items(intDataRowIndex).Tag).fnCode("StoreCompanyTitle")
                    End If
                    If drPrintCartInfo("PagingStoreTelTF") = False Then
                        strStoreTel = ""
                    Else
                        strStoreTel = MyCode.fnCtype(lvDetail.Items(intDataRowIndex).Tag).fnCode("StoreTel")
                    End If
                    aryStringData.Clear()
                    ' These follow the layout noted above: the title is centred at 20 points, the
                    ' store details sit left at 10 points, and the third format is built but not
                    ' passed below.
                    strXYFontSizeAlignStyle = "M;C;" & strFontName & ";20;5;-1;-16777216;"
                    strXYFontSizeAlign = "M;L;" & strFontName & ";10;0;-1;-16777216;"
                    strXYFontSizeAlignR = "M;R;" & strFontName & ";12;0;-1;-16777216;"
                    ' Four variants depending on whether the store title and the phone are
                    ' present. The left cell holds whichever store details exist, and the middle
                    ' cell holds strDocTitle with "[회사명]" replaced by the store title.
                    If strStoreTitle.Length > 0 And strStoreTel.Length > 0 Then
                        aryStringData.Add(New MyCode("oo|oooo|o", _
                                                 New Object() {1.5, _
                                                        strXYFontSizeAlign, _
                                                         strStoreTitle & vbCrLf & "☏ " & Quariza.DF.fnFormatPhoneNumber(strStoreTel, True, False), _
                                                        strXYFontSizeAlignStyle, _
                                                        strDocTitle.Replace("[회사명]", strStoreTitle), _
                                                        strXYFontSizeAlignStyle, _
                                                        ""}))
                    ElseIf strStoreTitle.Length > 0 Then
                        aryStringData.Add(New MyCode("oo|oooo|o", _
                                                 New Object() {1.5, _
                                                        strXYFontSizeAlign, _
                                                         strStoreTitle, _
                                                        strXYFontSizeAlignStyle, _
                                                        strDocTitle.Replace("[회사명]", strStoreTitle), _
                                                        strXYFontSizeAlignStyle, _
                                                        ""}))
                    ElseIf strStoreTel.Length > 0 Then
                        aryStringData.Add(New MyCode("oo|oooo|o", _
                                                 New Object() {1.5, _
                                                         strXYFontSizeAlign, _
                                                         "☏ " & Quariza.DF.fnFormatPhoneNumber(strStoreTel, True, False), _
                                                         strXYFontSizeAlignStyle, _
                                                         strDocTitle.Replace("[회사명]", strStoreTitle), _
                                                         strXYFontSizeAlignStyle, _
                                                         ""}))
                    Else
                        aryStringData.Add(New MyCode("o|ooooo|o", _
                                                 New Object() {1.5, _
                                                         strXYFontSizeAlign, _
                                                         "", _
                                                         strXYFontSizeAlignStyle, _
                                                        strDocTitle.Replace("[회사명]", strStoreTitle), _
                                                         strXYFontSizeAlignStyle, _
                                                         ""}))
                    End If

                    ' Title table across the full printable width, 9 mm high, at the current y.
                    ' The trailing arguments include the sheet number and aryFile, so the table's
                    ' drawing commands are recorded together with the rest.
                    DF_PRINT.fnPrintTable(ev, _
                                    aryStringData, _
                                    XYPOS_X, _
                                    sngPosY, _
                                    A4_PRINT_WIDTH, _
                                    9, _
                                    pen_Line, _
                                    False, False, False, 0, intPageCountAll, aryFile)
                    If strAgreeName.Length > 0 Then
                        aryStringData.Clear()
                        strXYFontSizeAlign = "M;C;" & strFontName & ";10;0;-1;-16777216;"

                        ' One cell per comma-separated name, with the names in the first row and a
                        ' blank second row. Case Else builds six cells from the first six names.
                        Select Case strAgreeName.Split(",").Length
                            Case 1
                                aryStringData.Add(New MyCode("-", New Object() {1, strXYFontSizeAlign, strAgreeName.Split(",")(0)}))
                                aryStringData.Add(New MyCode("-", New Object() {2, strXYFontSizeAlign, ""}))
                            Case 2
                                aryStringData.Add(New MyCode("-|-", New Object() {1, strXYFontSizeAlign, strAgreeName.Split(",")(0), strXYFontSizeAlign, strAgreeName.Split(",")(1)}))
                                aryStringData.Add(New MyCode("-|-", New Object() {2, strXYFontSizeAlign, "", strXYFontSizeAlign, ""}))
                            Case 3
                                aryStringData.Add(New MyCode("-|-|-", New Object() {1, strXYFontSizeAlign, strAgreeName.Split(",")(0), strXYFontSizeAlign, strAgreeName.Split(",")(1), strXYFontSizeAlign, strAgreeName.Split(",")(2)}))
                                aryStringData.Add(New MyCode("-|-|-", New Object() {2, strXYFontSizeAlign, "", strXYFontSizeAlign, "", strXYFontSizeAlign, ""}))
                            Case 4
                                aryStringData.Add(New MyCode("-|-|-|-", New Object() {1, strXYFontSizeAlign, strAgreeName.Split(",")(0), strXYFontSizeAlign, strAgreeName.Split(",")(1), strXYFontSizeAlign, strAgreeName.Split(",")(2), strXYFontSizeAlign, strAgreeName.Split(",")(3)}))
                                aryStringData.Add(New MyCode("-|-|-|-", New Object() {2, strXYFontSizeAlign, "", strXYFontSizeAlign, "", strXYFontSizeAlign, "", strXYFontSizeAlign, ""}))
                            Case 5
                                aryStringData.Add(New MyCode("-|-|-|-|-", New Object() {1, strXYFontSizeAlign, strAgreeName.Split(",")(0), strXYFontSizeAlign, strAgreeName.Split(",")(1), strXYFontSizeAlign, strAgreeName.Split(",")(2), strXYFontSizeAlign, strAgreeName.Split(",")(3), strXYFontSizeAlign, strAgreeName.Split(",")(4)}))
                                aryStringData.Add(New MyCode("-|-|-|-|-", New Object() {2, strXYFontSizeAlign, "", strXYFontSizeAlign, "", strXYFontSizeAlign, "", strXYFontSizeAlign, "", strXYFontSizeAlign, ""}))
                            Case Else
                                aryStringData.Add(New MyCode("-|-|-|-|-|-", New Object() {1, strXYFontSizeAlign, strAgreeName.Split(",")(0), strXYFontSizeAlign, strAgreeName.Split(",")(1), strXYFontSizeAlign, strAgreeName.Split(",")(2), strXYFontSizeAlign, strAgreeName.Split(",")(3), strXYFontSizeAlign, strAgreeName.Split(",")(4), strXYFontSizeAlign, strAgreeName.Split(",")(5)}))
                                aryStringData.Add(New MyCode("-|-|-|-|-|-", New Object() {2, strXYFontSizeAlign, "", strXYFontSizeAlign, "", strXYFontSizeAlign, "", strXYFontSizeAlign, "", strXYFontSizeAlign, "", strXYFontSizeAlign, ""}))
                        End Select

                        ' Each box is 18 mm wide; the table is 18 mm tall, right-aligned to the
                        ' printable width and raised 5 mm. In portrait, three names give a 54 mm
                        ' table starting at XYPOS_X + 146.
                        DF_PRINT.fnPrintTable(ev, _
                                        aryStringData, _
                                        XYPOS_X + A4_PRINT_WIDTH - (18 * strAgreeName.Split(",").Length), _
                                        sngPosY - 5, _
                                        18 * strAgreeName.Split(",").Length, _
                                        18, _
                                        pen_Line, _
                                        True, False, True, 0, intPageCountAll, aryFile)

                    End If
                    ' Rows start 14 mm below the title's top edge. sngEndY records this line so
                    ' that every dan on the page begins below the title.
                    sngPosY += 14
                    sngEndY = sngPosY

                    ' The paging key of the first row becomes the baseline that each following row
                    ' is compared against.
                    If intDataRowIndex = 0 Then
                        strKeyPaging = fnGetKeyPaging(lvDetail.Items(intDataRowIndex).Tag)
                    End If
                Else
                    ' On rows without a title, a y still exactly at 15 mm is moved down 5 mm
                    ' before the row is drawn.
                    If sngPosY = 15 Then
                        sngPosY += 5
                    End If
                End If
                ' sbrHeader (white) is the default cell background; white cells are never filled,
                ' so the default produces no fill command.
                Dim sbrHeader As SolidBrush = New SolidBrush(Color.White)
                Dim sbrHeaderLine As SolidBrush = New SolidBrush(Color.LightGray)
                Dim sbrDefault As SolidBrush = New SolidBrush(Color.Black)
                Dim sbrText As SolidBrush = sbrDefault
                Dim sbrBack As SolidBrush = sbrHeader
                ' The group band and the column header are drawn at the top of each page or dan
                ' (intLineCurrent 0) and wherever the group key changes.
                If intLineCurrent = 0 Or strKeyGroup <> fnGetKeyGroup(lvDetail.Items(intDataRowIndex).Tag) Then

                    If strKeyGroup <> fnGetKeyGroup(lvDetail.Items(intDataRowIndex).Tag) Then
                        intNo = 1
                    End If
                    strKeyGroup = fnGetKeyGroup(lvDetail.Items(intDataRowIndex).Tag)
                    sngPosX = 0
                    sngPosX1 = 0
                    ' An empty group key draws no band and no memo rows, only the column header.
                    If strKeyGroup.Length > 0 Then
                        ' The band needs room for two header heights. If there is not enough, the
                        ' drawing moves to the next dan at sngEndY, or ends the page when no dan
                        ' is left; the row stays in intDataRowIndex for the next page.
                        If (sngPosY + (sngItemHighHeader * 2)) > sngDanHeight Then
                            If (intDanIndex + 1) < intDanCount Then
                                intDanIndex += 1
                                intLineCurrent = 0
                                If sngEndYMax < sngPosY Then
                                    sngEndYMax = sngPosY
                                End If
                                sngPosY = sngEndY
                            Else
                                Exit Do
                            End If
                        End If
                        ' A 5 mm gap separates a new band from the rows above it, but not at the
                        ' top of a dan.
                        If sngEndY <> sngPosY Then
                            sngPosY += 5
                        End If
                        ' Each dan is A4_PRINT_WIDTH / intDanCount wide and starts that far right
                        ' per index. In portrait with 2 dans, each is 100 mm and the second begins
                        ' at XYPOS_X + 100.
                        rectBounds = New RectangleF(XYPOS_X + ((A4_PRINT_WIDTH / intDanCount) * intDanIndex), sngPosY, A4_PRINT_WIDTH / intDanCount, sngItemHigh)
                        ' The gray fill is inset 0.1 mm inside the outline drawn next.
                        ev.Graphics.FillRectangle(sbrHeaderLine, rectBounds.X + 0.1F, rectBounds.Y + 0.1F, rectBounds.Width - 0.2F, rectBounds.Height - 0.2F)
                        aryFile.Add(New MyCode("FillRectangle", _
                            New Object() {intPageCountAll, sbrHeaderLine, rectBounds.X + 0.1F, rectBounds.Y + 0.1F, rectBounds.Width - 0.2F, rectBounds.Height - 0.2F}))
                        ev.Graphics.DrawRectangle(pen_Line, rectBounds.X, rectBounds.Y, rectBounds.Width, rectBounds.Height)
                        aryFile.Add(New MyCode("DrawRectangle", _
                            New Object() {intPageCountAll, pen_Line, rectBounds.X, rectBounds.Y, rectBounds.Width, rectBounds.Height}))
                        ' When the key has tabs, its last tab-separated part is right-aligned and
                        ' the rest is left-aligned, with each tab widened to four spaces. For the
                        ' key "A:B", tab, "C", tab, "D", the band shows "A:B    C" on the left and
                        ' "D" on the right.
                        If strKeyGroup.Split(ControlChars.Tab).Length > 1 Then
                            ev.Graphics.DrawString(strKeyGroup.Replace(vbTab & Quariza.DF.fnGetSplit(strKeyGroup, ControlChars.Tab, -1), "").Replace(vbTab, "    "), fnt_Header, Brushes.Black, rectBounds, strNear)
                            aryFile.Add(New MyCode("DrawString", New Object() {intPageCountAll, strKeyGroup.Replace(vbTab & Quariza.DF.fnGetSplit(strKeyGroup, ControlChars.Tab, -1), "").Replace(vbTab, "    "), fnt_Header, Brushes.Black, rectBounds, strNear}))
                            ev.Graphics.DrawString(Quariza.DF.fnGetSplit(strKeyGroup, ControlChars.Tab, -1), fnt_Header, Brushes.Black, rectBounds, strFar)
                            aryFile.Add(New MyCode("DrawString", New Object() {intPageCountAll, Quariza.DF.fnGetSplit(strKeyGroup, ControlChars.Tab, -1), fnt_Header, Brushes.Black, rectBounds, strFar}))
                        Else
                            ev.Graphics.DrawString(strKeyGroup, fnt_Header, Brushes.Black, rectBounds, strNear)
                            aryFile.Add(New MyCode("DrawString", New Object() {intPageCountAll, strKeyGroup, fnt_Header, Brushes.Black, rectBounds, strNear}))
                        End If
                        sngPosY += sngItemHigh

                        ' Optional memo rows under the band, one row each, drawn only when enabled
                        ' and the group's first row has text.
                        If drPrintCartInfo("DayMemoOutTF") = True Then
                            strText = Quariza.DF.fnFormatEnterRestore(MyCode.fnCtype(lvDetail.Items(intDataRowIndex).Tag).fnCode("DayMemoOut").ToString)
                            If strText.Length > 0 Then
                                rectBounds = New RectangleF(XYPOS_X + ((A4_PRINT_WIDTH / intDanCount) * intDanIndex), sngPosY, A4_PRINT_WIDTH / intDanCount, sngItemHigh)
                                ev.Graphics.DrawRectangle(pen_Line, rectBounds.X, rectBounds.Y, rectBounds.Width, rectBounds.Height)
                                aryFile.Add(New MyCode("DrawRectangle", _
                                    New Object() {intPageCountAll, pen_Line, rectBounds.X, rectBounds.Y, rectBounds.Width, rectBounds.Height}))
                                ev.Graphics.DrawString(strText, fnt_Contents1, Brushes.Black, rectBounds, strNear)
                                aryFile.Add(New MyCode("DrawString", New Object() {intPageCountAll, strText, fnt_Contents1, Brushes.Black, rectBounds, strNear}))
                                sngPosY += sngItemHigh
                            End If
                        End If
                        If drPrintCartInfo("DayMemoInTF") = True Then
                            strText = Quariza.DF.fnFormatEnterRestore(MyCode.fnCtype(lvDetail.Items(intDataRowIndex).Tag).fnCode("DayMemoIn").ToString)
                            If strText.Length > 0 Then
                                rectBounds = New RectangleF(XYPOS_X + ((A4_PRINT_WIDTH / intDanCount) * intDanIndex), sngPosY, A4_PRINT_WIDTH / intDanCount, sngItemHigh)
                                ev.Graphics.DrawRectangle(pen_Line, rectBounds.X, rectBounds.Y, rectBounds.Width, rectBounds.Height)
                                aryFile.Add(New MyCode("DrawRectangle", _
                                    New Object() {intPageCountAll, pen_Line, rectBounds.X, rectBounds.Y, rectBounds.Width, rectBounds.Height}))
                                ev.Graphics.DrawString(strText, fnt_Contents1, Brushes.Black, rectBounds, strNear)
                                aryFile.Add(New MyCode("DrawString", New Object() {intPageCountAll, strText, fnt_Contents1, Brushes.Black, rectBounds, strNear}))
                                sngPosY += sngItemHigh
                            End If
                        End If
                    End If

                    ' With LineTF, the header row gets a left border at the dan's left edge; each
                    ' cell adds its own right border below.
                    If drPrintCartInfo("LineTF") = True Then
                        ev.Graphics.DrawLine(pen_Line, CSng(XYPOS_X + ((A4_PRINT_WIDTH / intDanCount) * intDanIndex)), sngPosY, CSng(XYPOS_X + ((A4_PRINT_WIDTH / intDanCount) * intDanIndex)), sngPosY + sngItemHighHeader)
                        aryFile.Add(New MyCode("DrawLine", _
                            New Object() {intPageCountAll, _
                                          pen_Line, _
                                          CSng(XYPOS_X + ((A4_PRINT_WIDTH / intDanCount) * intDanIndex)), _
                                          sngPosY, _
                                          CSng(XYPOS_X + ((A4_PRINT_WIDTH / intDanCount) * intDanIndex)), _
                                          sngPosY + sngItemHighHeader}))
                    End If

                    ' Column header row. Each visible column is scaled by sngListToA4Rate, and
                    ' sngPosX1 accumulates the offset of the next cell within the dan.
                    For i As Integer = 0 To lvDetail.Columns.Count - 1 '필드결과만큼 루프
                        If lvDetail.Columns(i).Width > 0 Then
                            sngPosX = lvDetail.Columns(i).Width * sngListToA4Rate
                            strText = lvDetail.Columns(i).Text

                            strAlign = strCenter
                            rectBounds = New RectangleF(XYPOS_X + ((A4_PRINT_WIDTH / intDanCount) * intDanIndex) + sngPosX1, sngPosY, sngPosX, sngItemHighHeader)
                            ev.Graphics.DrawLine(pen_Line, rectBounds.X, rectBounds.Y, rectBounds.X + rectBounds.Width, rectBounds.Y)
                            aryFile.Add(New MyCode("DrawLine", _
                                New Object() {intPageCountAll, pen_Line, rectBounds.X, rectBounds.Y, rectBounds.X + rectBounds.Width, rectBounds.Y}))
                            ev.Graphics.DrawString(strText, fnt_Header, Brushes.Black, rectBounds, strAlign)
                            aryFile.Add(New MyCode("DrawString", New Object() {intPageCountAll, strText, fnt_Header, Brushes.Black, rectBounds, strAlign}))
                            If drPrintCartInfo("LineTF") = True Then
                                ev.Graphics.DrawLine(pen_Line, rectBounds.X + rectBounds.Width, rectBounds.Y, rectBounds.X + rectBounds.Width, rectBounds.Y + rectBounds.Height)
                                aryFile.Add(New MyCode("DrawLine", _
                                    New Object() {intPageCountAll, pen_Line, rectBounds.X + rectBounds.Width, rectBounds.Y, rectBounds.X + rectBounds.Width, rectBounds.Y + rectBounds.Height}))
                            End If
                            ' Two bottom rules 0.4 mm apart mark the end of the header row.
                            ev.Graphics.DrawLine(pen_Line, rectBounds.X, rectBounds.Y + rectBounds.Height - 0.4F, rectBounds.X + rectBounds.Width, rectBounds.Y + rectBounds.Height - 0.4F)
                            aryFile.Add(New MyCode("DrawLine", _
                                New Object() {intPageCountAll, pen_Line, rectBounds.X, rectBounds.Y + rectBounds.Height - 0.4F, rectBounds.X + rectBounds.Width, rectBounds.Y + rectBounds.Height - 0.4F}))
                            ev.Graphics.DrawLine(pen_Line, rectBounds.X, rectBounds.Y + rectBounds.Height, rectBounds.X + rectBounds.Width, rectBounds.Y + rectBounds.Height)
                            aryFile.Add(New MyCode("DrawLine", _
                                New Object() {intPageCountAll, pen_Line, rectBounds.X, rectBounds.Y + rectBounds.Height, rectBounds.X + rectBounds.Width, rectBounds.Y + rectBounds.Height}))

                            sngPosX1 += sngPosX
                        End If

                    Next i
                    sngPosY += sngItemHighHeader
                End If
                ' The offsets are reset so the data row starts at the dan's left edge.
                sngPosX = 0
                sngPosX1 = 0

                If drPrintCartInfo("LineTF") = True Then
                    ev.Graphics.DrawLine(pen_Line, CSng(XYPOS_X + ((A4_PRINT_WIDTH / intDanCount) * intDanIndex)), sngPosY, CSng(XYPOS_X + ((A4_PRINT_WIDTH / intDanCount) * intDanIndex)), sngPosY + sngItemHigh)
                    aryFile.Add(New MyCode("DrawLine", _
                                    New Object() {intPageCountAll, _
                                                  pen_Line, _
                                                  CSng(XYPOS_X + ((A4_PRINT_WIDTH / intDanCount) * intDanIndex)), _
                                                  sngPosY, _
                                                  CSng(XYPOS_X + ((A4_PRINT_WIDTH / intDanCount) * intDanIndex)), _
                                                  sngPosY + sngItemHigh}))
                End If
                For i As Integer = 0 To lvDetail.Columns.Count - 1 '필드결과만큼 루프
                    If lvDetail.Columns(i).Width > 0 Then
                        sngPosX = lvDetail.Columns(i).Width * sngListToA4Rate

                        If intDataRowIndex < lvDetail.Items.Count Then
                            ' A column tagged "NO" shows intNo, formatted, instead of the list
                            ' text.
                            If lvDetail.Columns(i).Tag.ToString = "NO" Then
                                strText = Quariza.DF.fnFormatComma(intNo, 2, False, False)
                            Else
                                strText = Quariza.DF.fnFormatEnterRestore(lvDetail.Items(intDataRowIndex).SubItems(i).Text)
                            End If
                            ' The whole row is bold when the row tag's text is "A", and a single
                            ' cell is bold when its column tag's first code is True.
                            If MyCode.fnCtype(lvDetail.Items(intDataRowIndex).Tag).fnText = "A" Or MyCode.fnCtype(lvDetail.Columns(i).Tag).fnCode(0) = True Then

                                fnt = fnt_Contents1B
                                ' Shrink to fit: the single-line width divided by the cell width,
                                ' rounded up, estimates the number of wrapped lines, and that
                                ' count times the line height gives the height needed. A 50 mm
                                ' text in a 20 mm cell with 4.5 mm lines needs 3 × 4.5 = 13.5 mm,
                                ' which is over a 7 mm row, so the next smaller font is measured.
                                ' The fifth size is used without being measured.
                                If blnSizeFixTF = False Then
                                    szfGraphic = ev.Graphics.MeasureString(strText, fnt)
                                    If sngItemHigh < (Math.Ceiling(szfGraphic.Width / sngPosX) * szfGraphic.Height) Then
                                        fnt = fnt_Contents2B
                                        szfGraphic = ev.Graphics.MeasureString(strText, fnt)
                                        If sngItemHigh < (Math.Ceiling(szfGraphic.Width / sngPosX) * szfGraphic.Height) Then
                                            fnt = fnt_Contents3B
                                            szfGraphic = ev.Graphics.MeasureString(strText, fnt)
                                            If sngItemHigh < (Math.Ceiling(szfGraphic.Width / sngPosX) * szfGraphic.Height) Then
                                                fnt = fnt_Contents4B
                                                szfGraphic = ev.Graphics.MeasureString(strText, fnt)
                                                If sngItemHigh < (Math.Ceiling(szfGraphic.Width / sngPosX) * szfGraphic.Height) Then
                                                    fnt = fnt_Contents5B
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                fnt = fnt_Contents1
                                If blnSizeFixTF = False Then
                                    szfGraphic = ev.Graphics.MeasureString(strText, fnt)
                                    If sngItemHigh < (Math.Ceiling(szfGraphic.Width / sngPosX) * szfGraphic.Height) Then
                                        fnt = fnt_Contents2
                                        szfGraphic = ev.Graphics.MeasureString(strText, fnt)
                                        If sngItemHigh < (Math.Ceiling(szfGraphic.Width / sngPosX) * szfGraphic.Height) Then
                                            fnt = fnt_Contents3
                                            szfGraphic = ev.Graphics.MeasureString(strText, fnt)
                                            If sngItemHigh < (Math.Ceiling(szfGraphic.Width / sngPosX) * szfGraphic.Height) Then
                                                fnt = fnt_Contents4
                                                szfGraphic = ev.Graphics.MeasureString(strText, fnt)
                                                If sngItemHigh < (Math.Ceiling(szfGraphic.Width / sngPosX) * szfGraphic.Height) Then
                                                    fnt = fnt_Contents5
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            ' Alignment follows the list column; any other value keeps the
                            ' previous cell's strAlign.
                            Select Case lvDetail.Columns(i).TextAlign
                                Case HorizontalAlignment.Center
                                    strAlign = strCenter
                                Case HorizontalAlignment.Left
                                    strAlign = strNear
                                Case HorizontalAlignment.Right
                                    strAlign = strFar
                            End Select
                        Else
                            strText = ""
                        End If
                        rectBounds = New RectangleF(XYPOS_X + ((A4_PRINT_WIDTH / intDanCount) * intDanIndex) + sngPosX1, sngPosY, sngPosX, sngItemHigh)

                        ' Goods name, standard and unit columns are filled with the row's
                        ' GoodsBackColor, read as ARGB, unless that value is -1.
                        If (lvDetail.Columns(i).Tag.ToString = "GoodsName" Or lvDetail.Columns(i).Tag.ToString = "BidGoodsName" _
                            Or lvDetail.Columns(i).Tag.ToString = "GoodsStd" Or lvDetail.Columns(i).Tag.ToString = "BidGoodsStd" _
                            Or lvDetail.Columns(i).Tag.ToString = "UnitText" Or lvDetail.Columns(i).Tag.ToString = "BidUnit") And MyCode.fnCtype(lvDetail.Items(intDataRowIndex).Tag).fnCode("GoodsBackColor") <> -1 Then
                            sbrBack = New SolidBrush(Color.FromArgb(CInt(MyCode.fnCtype(lvDetail.Items(intDataRowIndex).Tag).fnCode("GoodsBackColor"))))
                        Else
                            sbrBack = sbrHeader
                        End If

                        ' The comparison uses the ARGB value, so a colour exactly equal to white
                        ' draws no fill and records no command.
                        If sbrBack.Color.ToArgb <> Color.White.ToArgb Then
                            ev.Graphics.FillRectangle(sbrBack, rectBounds.X + 0.1F, rectBounds.Y + 0.1F, rectBounds.Width - 0.2F, rectBounds.Height - 0.2F)
                            aryFile.Add(New MyCode("FillRectangle", _
                            New Object() {intPageCountAll, sbrBack, rectBounds.X + 0.1F, rectBounds.Y + 0.1F, rectBounds.Width - 0.2F, rectBounds.Height - 0.2F}))
                        End If

                        ' Goods name columns take their text colour, as ARGB, from the row's
                        ' GoodsColor.
                        If lvDetail.Columns(i).Tag.ToString = "GoodsName" Or lvDetail.Columns(i).Tag.ToString = "BidGoodsName" Then
                            sbrText = New SolidBrush(Color.FromArgb(CInt(MyCode.fnCtype(lvDetail.Items(intDataRowIndex).Tag).fnCode("GoodsColor"))))
                        Else
                            sbrText = sbrDefault
                        End If
                        ev.Graphics.DrawString(strText, fnt, sbrText, rectBounds, strAlign)
                        aryFile.Add(New MyCode("DrawString", New Object() {intPageCountAll, strText, fnt, sbrText, rectBounds, strAlign}))
                        ' With LineTF, each cell draws its right border; every cell draws its
                        ' bottom line.
                        If drPrintCartInfo("LineTF") = True Then
                            ev.Graphics.DrawLine(pen_Line, rectBounds.X + rectBounds.Width, rectBounds.Y, rectBounds.X + rectBounds.Width, rectBounds.Y + rectBounds.Height)
                            aryFile.Add(New MyCode("DrawLine", _
                                New Object() {intPageCountAll, pen_Line, rectBounds.X + rectBounds.Width, rectBounds.Y, rectBounds.X + rectBounds.Width, rectBounds.Y + rectBounds.Height}))
                        End If
                        ev.Graphics.DrawLine(pen_Line, rectBounds.X, rectBounds.Y + rectBounds.Height, rectBounds.X + rectBounds.Width, rectBounds.Y + rectBounds.Height)
                        aryFile.Add(New MyCode("DrawLine", _
                            New Object() {intPageCountAll, pen_Line, rectBounds.X, rectBounds.Y + rectBounds.Height, rectBounds.X + rectBounds.Width, rectBounds.Y + rectBounds.Height}))

                        sngPosX1 += sngPosX
                    End If

                Next i
                ' The row is complete: y moves down one row height and the number, line and data
                ' indexes all advance.
                sngPosY += sngItemHigh
                intNo += 1
                intLineCurrent += 1
                intDataRowIndex += 1


                ' Past the limit with dans remaining, drawing moves to the next dan at sngEndY,
                ' and sngEndYMax keeps the lowest y for the footer. In the last dan, the loop
                ' condition ends the page instead.
                If sngPosY > sngDanHeight And (intDanIndex + 1) < intDanCount Then
                    intDanIndex += 1
                    intLineCurrent = 0
                    If sngEndYMax < sngPosY Then
                        sngEndYMax = sngPosY
                    End If
                    sngPosY = sngEndY
                End If
                ' A change in the paging key ends the page early, restarts the numbering, and
                ' through blnPageNewTF makes the next page number 1.
                If intDataRowIndex < lvDetail.Items.Count Then
                    If strKeyPaging <> fnGetKeyPaging(lvDetail.Items(intDataRowIndex).Tag) Then
                        strKeyPaging = fnGetKeyPaging(lvDetail.Items(intDataRowIndex).Tag)
                        intNo = 1
                        blnPageNewTF = True
                        Exit Do
                    End If
                End If
            Loop

            ' The footer sits 1 mm below the lowest point reached in any dan on this page.
            If sngEndYMax < sngPosY Then
                sngEndYMax = sngPosY
            End If

            sngEndY = 0
            sngPosY += 1
            rectBounds = New RectangleF(XYPOS_X, sngEndYMax + 1, A4_PRINT_WIDTH, 5)
            ' The page number is centred and the optional print time is left-aligned in the same 5
            ' mm strip.
            ev.Graphics.DrawString(CStr(intPageCurrent), fnt_Contents1, Brushes.Black, rectBounds, strCenter)
            aryFile.Add(New MyCode("DrawString", New Object() {intPageCountAll, intPageCurrent, fnt_Contents1, Brushes.Black, rectBounds, strCenter}))
            If blnPrintNowDate Then
                ev.Graphics.DrawString("출력일시:" & Quariza.DF.fnFormatDate(Now, Quariza.DF.DateFormat.fmLongDateTime), fnt_Contents1, Brushes.Black, rectBounds, strNear)
                aryFile.Add(New MyCode("DrawString", New Object() {intPageCountAll, "출력일시:" & Quariza.DF.fnFormatDate(Now, Quariza.DF.DateFormat.fmLongDateTime), fnt_Contents1, Brushes.Black, rectBounds, strNear}))
            End If
            ' More rows remain, so the next page starts at dan 0 from the top. intPageCountAll
            ' keeps counting sheets even when the printed number restarts.
            If intDataRowIndex < lvDetail.Items.Count Then
                intPageCurrent += 1
                intLineCurrent = 0
                intDanIndex = 0
                ev.HasMorePages = True
                sngPosY = XYPOS_Y
                intPageCountAll += 1
                If blnPageNewTF Then
                    intPageCurrent = 1
                End If
            Else
                ' After the last page, the dialog receives the sheet total, the recorded commands
                ' and the margins; the reset then lets another print of the same document start
                ' again from row 0.
                ev.HasMorePages = False
                blnGapTF = False
                dlg.fnSetTotalPage = intPageCountAll
                dlg.fnSetFilePrint = aryFile
                dlg.fnSetPrintGapx(sngPrintGapX, sngPrintGapY)

                sbResetPaging()
            End If

        Catch ex As Exception
            ' Any error is reported and printing stops. The same reset clears the state, so a
            ' later run does not continue from a half-drawn page.
            FUNC_REPORT.fnErrorReport(ex)
            ev.HasMorePages = False
            blnGapTF = False

            sbResetPaging()
        End Try

    End Sub

    ''' <summary>
    ''' Puts the paging state back to its start: after the last page, and after a page that failed, so the next run starts afresh.
    ''' </summary>
    Private Sub sbResetPaging()
        ' These are the starting values of a run. aryFile gets a new list rather than being
        ' cleared, so the list just handed to dlg is left as it was.
        intPageCountAll = 1
        intNo = 1
        intPageCount = 1
        intPageCurrent = 1
        intLineCurrent = 0
        intDataRowIndex = 0
        intDanIndex = 0
        strKeyPaging = ""
        strKeyGroup = ""
        aryFile = New ArrayList
    End Sub

    ''' <summary>
    ''' Builds the band text for a row, and rows with equal text share one band. The result is empty
    ''' when TableUpTF is off, so there are no bands. The text is the car part, a colon, location
    ''' and school parts, then a tab, the company nickname, another tab, and the reserve date with
    ''' test time; trailing tabs are dropped. An error is reported and whatever was built so far is
    ''' returned.
    ''' </summary>
    Private Function fnGetKeyGroup(ByVal codeItem As MyCode) As String
        Dim strResult As String = ""
        Try
            If drPrintCartInfo("TableUpTF") = True Then
                ' Car part: the car number, the driver name when it is not blank, and the
                ' formatted mobile number in parentheses when enabled and present.
                If drPrintCartInfo("TableUpCarNumberTF") = True Then
                    If drPrintCartInfo("TableUpCarNumberTelTF") = True _
                      And codeItem.fnCode("DriverMobile").ToString.Length > 0 Then
                        If codeItem.fnCode("DriverName1").ToString.Trim.Length > 0 Then
                            strResult &= codeItem.fnCode("CarNumber").ToString & " " & _
                                     codeItem.fnCode("DriverName1").ToString & "(" & _
                                     Quariza.DF.fnFormatPhoneNumber(codeItem.fnCode("DriverMobile"), True, False) & ")"
                        Else
                            strResult &= codeItem.fnCode("CarNumber").ToString & "(" & _
                                     Quariza.DF.fnFormatPhoneNumber(codeItem.fnCode("DriverMobile"), True, False) & ")"
                        End If
                    Else
                        If codeItem.fnCode("DriverName1").ToString.Trim.Length > 0 Then
                            strResult &= codeItem.fnCode("CarNumber").ToString & " " & _
                                     codeItem.fnCode("DriverName1").ToString
                        Else
                            strResult &= codeItem.fnCode("CarNumber").ToString
                        End If
                    End If
                End If

                If strResult.Length > 0 Then
                    strResult &= ":"
                End If



                If drPrintCartInfo("TableUpLocationText") = True Then
                    strResult &= codeItem.fnCode("LocationText") & " "
                End If

                If drPrintCartInfo("TableUpSchoolTitleTF") = True Then

                    ' With DayTF the whole string is trimmed; without it, only the title and
                    ' address are trimmed, so an empty DetailTitle leaves a trailing space.
                    If codeItem.fnCode("DayTF") = True Then
                        strResult &= CStr(CStr(codeItem.fnCode("SchoolTitle") & " " & codeItem.fnCode("OutAddress")).TrimEnd & " " & codeItem.fnCode("DetailTitle")).TrimEnd
                    Else
                        strResult &= CStr(codeItem.fnCode("SchoolTitle") & " " & codeItem.fnCode("OutAddress")).TrimEnd & " " & codeItem.fnCode("DetailTitle")
                    End If

                    If drPrintCartInfo("TableUpSchoolTitleTelTF") = True _
                        And codeItem.fnCode("SchoolTitleTel").ToString.Length > 0 Then
                        strResult &= "(" & Quariza.DF.fnFormatPhoneNumber(codeItem.fnCode("SchoolTitleTel"), True, False) & ")"
                    End If

                End If


                ' Removing a trailing colon covers a car part with nothing after it; the tab then
                ' ends the first section.
                If strResult.Length > 0 Then
                    strResult = strResult.TrimEnd(":"c) & vbTab
                End If


                If drPrintCartInfo("TableUpCompanyNickNameTF") = True Then

                    ' The nickname's phone prefers the landline; the mobile is used only when the
                    ' landline is empty.
                    If drPrintCartInfo("TableUpCompanyNickNameTelTF") = True _
                        And (codeItem.fnCode("CompanyNickNameTel").ToString & codeItem.fnCode("CompanyNickNameMobile").ToString).Length > 0 Then
                        If codeItem.fnCode("CompanyNickNameTel").ToString.Length > 0 Then
                            strResult &= codeItem.fnCode("CompanyNickName").ToString & _
                                "(" & Quariza.DF.fnFormatPhoneNumber(codeItem.fnCode("CompanyNickNameTel"), True, False) & ")"
                        Else
                            strResult &= codeItem.fnCode("CompanyNickName").ToString & _
                                "(" & Quariza.DF.fnFormatPhoneNumber(codeItem.fnCode("CompanyNickNameMobile"), True, False) & ")"
                        End If
                    Else
                        strResult &= codeItem.fnCode("CompanyNickName").ToString

                    End If
                End If
                ' Trimming tabs and adding one keeps exactly one tab before the date section, even
                ' when the nickname part added nothing.
                If strResult.Length > 0 Then
                    strResult = strResult.TrimEnd(vbTab) & vbTab
                End If


                If drPrintCartInfo("TableUpReserveDateTF") = True Then
                    strResult &= Quariza.DF.fnFormatDate(CDate(codeItem.fnCode("ReserveDate")))
                End If

                If drPrintCartInfo("TableUpTestTimeTF") = True Then
                    If codeItem.fnCode("TestTime").ToString.Length > 0 Then
                        strResult &= "(" & codeItem.fnCode("TestTime") & ")"
                    End If
                End If


                ' Trailing tabs are dropped so that the band never ends with an empty
                ' right-aligned part.
                strResult = strResult.TrimEnd(vbTab)

            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport("clsPrintCartCustom", ex)
        Finally

        End Try
        Return strResult
    End Function

    ''' <summary>
    ''' Builds the key compared after each row; when it changes, the page ends and numbering
    ''' restarts. The key is empty when PagingTF is off, so there are no forced breaks. Its parts
    ''' are the car number, a tab, the school title (with address and detail when
    ''' PagingDetailDivTF), the member nickname, another tab, the reserve date and the member
    ''' category. An error is reported and the partial key is returned.
    ''' </summary>
    Private Function fnGetKeyPaging(ByVal codeItem As MyCode) As String
        Dim strResult As String = ""
        Try
            If drPrintCartInfo("PagingTF") = True Then

                If drPrintCartInfo("PagingCarNumberTF") = True Then

                    strResult &= codeItem.fnCode("CarNumber").ToString

                End If
                ' The tab separates the car number from the school part; when the car number is
                ' off, the string is empty and no tab is added.
                If strResult.Length > 0 Then
                    strResult = strResult.TrimEnd(vbTab) & vbTab
                End If

                If drPrintCartInfo("PagingSchoolTitleTF") = True Then

                    ' DayTF changes the trimming in the same way as in fnGetKeyGroup, so equal
                    ' rows always give equal keys.
                    If drPrintCartInfo("PagingDetailDivTF") = True Then
                        If codeItem.fnCode("DayTF") = True Then
                            strResult &= CStr(CStr(codeItem.fnCode("SchoolTitle") & " " & codeItem.fnCode("OutAddress")).TrimEnd & " " & codeItem.fnCode("DetailTitle")).TrimEnd
                        Else
                            strResult &= CStr(codeItem.fnCode("SchoolTitle") & " " & codeItem.fnCode("OutAddress")).TrimEnd & " " & codeItem.fnCode("DetailTitle")
                        End If
                    Else
                        strResult &= codeItem.fnCode("SchoolTitle").ToString

                    End If
                End If

                If drPrintCartInfo("PagingMemerInTF") = True Then
                    strResult &= codeItem.fnCode("CompanyNickName").ToString
                End If

                ' One tab before the date section, whatever the earlier parts contributed.
                If strResult.Length > 0 Then
                    strResult = strResult.TrimEnd(vbTab) & vbTab
                End If
                If drPrintCartInfo("PagingReserveDateTF") = True Then
                    strResult &= Quariza.DF.fnFormatDate(CDate(codeItem.fnCode("ReserveDate")))
                End If


                If drPrintCartInfo("PagingMemberCateTF") = True Then
                    strResult &= codeItem.fnCode("MemberCateNameOut").ToString
                End If

                ' Trailing tabs are removed, so a row without a date section gets the same key as
                ' one whose date section is disabled.
                strResult = strResult.TrimEnd(vbTab)

            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport("clsPrintCartCustom", ex)
        Finally

        End Try
        Return strResult
    End Function

    ''' <summary>
    ''' Output target picked in the preview dialog. fnPrintDocument stores it only when the dialog
    ''' returns OK, and it can also be set from outside.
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
