' Prints Korean tax invoices (세금계산서) or plain invoices (계산서) on A4 paper in portrait, one record
' per page, with all coordinates in millimetres. Callers queue stTaxInfo records with
' fnAddContents, set the copy target, the tax mode and the 비고 target through the properties, and
' then call either sbPrintDocument (preview, then print on OK) or sbPriceDocumnetDirect (print at
' once). Both paths attach pd_PrintPage, which takes the record at intIndex and draws one or two
' copies of the form: the grid comes from sbPrintTable, the fixed captions from sbPrintTableLabel
' and the record's values from sbPrintTableContents. intIndex and blnGapTF are the only state kept
' between PrintPage calls, and both are reset after the last record so the next run starts again
' at the first record. The constructor must run InintPrint first, because every drawing method
' uses the fonts, pens and StringFormats it creates.
Imports System.Drawing.Font
Imports System.Drawing.Printing

Public Class DF_PRINT_TAXPAPER
    Private Const A4_SIDE_LONG As Integer = 257 '세로
    Private Const A4_SIDE_SHORT As Integer = 190 '가로

    'Print Area
    Private sngListToA4Rate As Single = 1.0 '추출List전체를 A4로 나누는 비율
    ''' <summary>
    ''' True once the hard printer margins of the current run have been read into sngPrintGapX/Y;
    ''' pd_PrintPage clears it again at the end of a run or when there is nothing to print.
    ''' </summary>
    Private blnGapTF As Boolean = False
    Private sngPrintGapX As Single = 0 'frmPrinterOption에서 인쇄영역 조정후 사용할것
    Private sngPrintGapY As Single = 0 'frmPrinterOption에서 인쇄영역 조정후 사용할것


    'Print Font
    Private fnt_Title As Font
    ''' <summary>
    ''' Labels are drawn in fnt_Title and fnt_Contents; every value is drawn in fnt_Contents.
    ''' </summary>
    Private fnt_Header As Font
    Private fnt_Contents As Font
    ''' <summary>
    ''' pen_Header and pen_Line are shared and are recoloured by each sbPrintTable call, so all grid
    ''' lines take the colour of the copy being drawn.
    ''' </summary>
    Private pen_Header As Pen
    Private pen_Line As Pen
    Private pen_Dot As Pen

    'Print Align
    Private strCenter As New StringFormat
    ''' <summary>
    ''' Each StringFormat centres vertically; strCenter, strFar and strNear differ only in
    ''' horizontal alignment. When a point is given instead of a rectangle, strCenter centres the
    ''' text on that point.
    ''' </summary>
    Private strFar As New StringFormat
    Private strNear As New StringFormat
    Private strAlign As New StringFormat

    'Print Location
    Private XYPOS_CENTER As Single = 0
    Private XYPOS_X As Single = 0
    Private XYPOS_Y As Single = 0
    ''' <summary>
    ''' Height in mm of each of the four party rows (등록번호, 상호, 주소, 업태); together they span 32 mm,
    ''' from 9 mm to 41 mm below the top of the form.
    ''' </summary>
    Private LEN_ItemHigh As Single = 8

    '세금계산서/계산서 구분
    Private isTaxPaper As Boolean = True

    ''' <summary>
    ''' Read on every page: 1 draws only the top copy, 2 only the bottom copy, 3 both. Set it before
    ''' printing starts.
    ''' </summary>
    Private intTarget As Integer = 3 '1 : 공급받는자용 , 2 : 공급자용 , 3 : 공급받는자 및 공급자용
    ''' <summary>
    ''' Uses the same 1/2/3 scheme, but only decides which of the drawn copies also show the
    ''' record's Bigo text.
    ''' </summary>
    Private intTargetBigo As Integer = 3 '1 : 공급받는자용 , 2 : 공급자용 , 3: 공급받는자 및 공급자용

    ''' <summary>
    ''' Queue of stTaxInfo records, one page each, in the order they were added. intIndex is the
    ''' page cursor across PrintPage events.
    ''' </summary>
    Private aryContents As New ArrayList
    Private intIndex As Integer = 0


    ''' <summary>
    ''' One invoice. Amount fields are strings that are printed as given, apart from the padding
    ''' pd_PrintPage applies. Each TaxItems entry is a string of at least eight '|'-separated
    ''' fields: date, item, spec, quantity, unit price, supply amount, tax, note.
    ''' </summary>
    Public Structure stTaxInfo

        Dim BookNumberGun As String 'BOOK 번호(권)
        Dim BookNumberHo As String 'BOOK 번호(호)
        Dim BookNumberSerial As String 'BOOK 번호(번호)

        Dim RightCompanyNumber As String '사업자번호(공급자)
        Dim RightCompanyName As String '상호(공급자)
        Dim RightCompanyNameOwner As String '성명(공급자)
        Dim RightCompanyAddress As String '사업장주소(공급자)
        Dim RightCompanyService As String '업태(공급자)
        Dim RightCompanyServiceItem As String '종목(공급자)

        Dim LeftCompanyNumber As String '사업자번호(공급받는자)
        Dim LeftCompanyName As String '상호(공급받는자)
        Dim LeftCompanyNameOwner As String '성명(공급받는자)
        Dim LeftCompanyAddress As String '사업장주소(공급받는자)
        Dim LeftCompanyService As String '업태(공급받는자)
        Dim LeftCompanyServiceItem As String '종목(공급자받는자)

        Dim PubDate As String '작성-년월일
        Dim PayTF As String '결재정보

        Dim Bigo As String '공란

        Dim imgDojang As Image '도장이미지

        Dim TotalPrice As String '총금액-공급가
        Dim TaxPrice As String '총금액-세금

        Dim TotalTotal As String '총금액

        Dim TaxItems As ArrayList

    End Structure

    ''' <summary>
    ''' Sets the invoice or plain-invoice mode, then builds the drawing resources; fnSetTaxTF can
    ''' still change the mode before printing.
    ''' </summary>
    Public Sub New(isInTaxPaper As Boolean)
        isTaxPaper = isInTaxPaper
        Call InintPrint()
    End Sub

    ''' <summary>
    ''' Font sizes are in points. Pen widths are in page units, and pd_PrintPage switches those to
    ''' millimetres before drawing, so the widths act as 0.4, 0.2 and 0.1 mm.
    ''' </summary>
    Private Sub InintPrint()


        Try
            fnt_Title = New Font("돋움체", 20, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
            fnt_Header = New Font("돋움체", 10, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
            fnt_Contents = New Font("돋움체", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)


            pen_Header = New Pen(Color.Black, 0.4)
            pen_Header.DashStyle = Drawing2D.DashStyle.Solid
            pen_Line = New Pen(Color.Black, 0.2)
            pen_Line.DashStyle = Drawing2D.DashStyle.Solid
            pen_Dot = New Pen(Color.Black, 0.1)
            pen_Dot.DashStyle = Drawing2D.DashStyle.Dot

            strCenter.Alignment = StringAlignment.Center
            strCenter.LineAlignment = StringAlignment.Center
            strFar.Alignment = StringAlignment.Far
            strFar.LineAlignment = StringAlignment.Center
            strNear.Alignment = StringAlignment.Near
            strNear.LineAlignment = StringAlignment.Center

        Catch ex As Exception
            ' Failures are wrapped with a class:method tag and the original exception kept as the
            ' inner exception; every method below follows the same pattern.
            Throw New Exception("DF_PRINT_TAXPAPER:InintPrint:0" & ex.Message & vbCrLf + "", ex)
        End Try

    End Sub

    ''' <summary>
    ''' PrintPreviewDialog renders every page through pd_PrintPage. Because the last page resets
    ''' intIndex to 0, pd.Print afterwards starts again from the first record.
    ''' </summary>
    Public Sub sbPrintDocument()
        Dim pd As New PrintDocument
        AddHandler pd.PrintPage, AddressOf Me.pd_PrintPage

        '사용자의 뷰설정
        Dim printpreview As New PrintPreviewDialog
        ' Kept outside the Try so the Finally block can dispose of it when it was loaded.
        Dim icoPreview As Icon = Nothing
        Try
            pd.DocumentName = "세금계산서 출력"
            pd.DefaultPageSettings.Landscape = False ' landscape mode

            printpreview.Document = pd
            Dim dr As DialogResult
            ' A missing or unreadable icon file is ignored; the preview opens with its default
            ' icon.
            Try
                icoPreview = New Icon(Application.StartupPath & "\icon.ico")
                printpreview.Icon = icoPreview
            Catch ex As Exception

            End Try
            printpreview.WindowState = FormWindowState.Maximized
            dr = printpreview.ShowDialog()
            ' The document goes to the printer only when the dialog returns OK; any other result
            ' only closes the preview.
            If dr = DialogResult.OK Then
                pd.Print()
            End If
        Catch ex As Exception
            Throw New Exception("DF_PRINT_TAXPAPER:sbPrintDocument:0" & ex.Message & vbCrLf + "", ex)
        Finally
            printpreview.Dispose()
            If icoPreview IsNot Nothing Then icoPreview.Dispose()
            pd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Sends the queued records to the default printer with no preview, using the same page handler
    ''' and page settings as sbPrintDocument.
    ''' </summary>
    Public Sub sbPriceDocumnetDirect()

        Dim pd As New PrintDocument
        pd.DocumentName = "세금계산서 출력"
        pd.DefaultPageSettings.Landscape = False ' landscape mode
        AddHandler pd.PrintPage, AddressOf Me.pd_PrintPage

        Try
            pd.Print()
        Catch ex As Exception
            Throw New Exception("DF_PRINT_TAXPAPER:sbPriceDocumnetDirect:0" & ex.Message & vbCrLf + "", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one record per call and tells the print engine whether another page follows. Copies
    ''' sit at fixed origins: X 20 mm, with Y 15 mm for the receiver copy (blue) and Y 155 mm for
    ''' the supplier copy (orange-red). That leaves 140 mm between the two tops for a form 119.5 mm
    ''' tall.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs) '프린트 문서 이벤트 사용

        Try

            ' With nothing queued, a blank page is produced and the run ends.
            If aryContents.Count = 0 Then
                ev.HasMorePages = False
                blnGapTF = False
                Exit Sub
            End If

            Dim sng_RectWidth As Single = 0
            Dim sng_RectHeight As Single = 0
            Dim sng_RectStartLocation As Single = 0

            ' Unboxing the ArrayList item gives a copy of the structure, so the padding below
            ' changes only this page's copy, never the queued record.
            Dim srtContents As stTaxInfo = aryContents.Item(intIndex)

            '인쇄영역시작점 보정
            If blnGapTF = False Then
                ' HardMarginX/Y are given in hundredths of an inch, and 1/100 inch is 0.254 mm.
                ' For example, 25 becomes 6.35 mm. The values are read only on the first page of a
                ' run.
                sngPrintGapX = CSng(ev.PageSettings.HardMarginX * 0.254) 'hardmarginX에는 단위가 인치단위로 계산되어있음으로 0.254 mm로 변환해주어야함.
                sngPrintGapY = CSng(ev.PageSettings.HardMarginY * 0.254)
                blnGapTF = True
            End If

            With ev.Graphics


                ' Every coordinate, size and pen width from here on is in millimetres.
                .PageUnit = GraphicsUnit.Millimeter


                ' Right-justifies each value to the number of boxes it is spread over: 7 serial
                ' cells, 11 supply-amount digits (백억 to 일) and 10 tax digits (십억 to 일). For
                ' example, "1234500" becomes "    1234500". Longer values keep only their last
                ' characters.
                srtContents.BookNumberSerial = Right("       " & srtContents.BookNumberSerial, 7)
                srtContents.TotalPrice = Right("           " & srtContents.TotalPrice, 11)
                srtContents.TaxPrice = Right("           " & srtContents.TaxPrice, 10)

                If intTarget = 1 Or intTarget = 3 Then
                    '공급받는자
                    Call sbPrintTable(ev, 20, 15, Color.DodgerBlue, srtContents)
                    ' Labels are drawn 0.5 mm below the grid origin; the grid and the values use
                    ' the copy's own origin.
                    Call sbPrintTableLabel(ev, 20, 15.5, True)
                    Call sbPrintTableContents(ev, 20, 15, True, srtContents)
                End If

                If intTarget = 2 Or intTarget = 3 Then
                    '공급자용
                    Call sbPrintTable(ev, 20, 155, Color.OrangeRed, srtContents)
                    Call sbPrintTableLabel(ev, 20, 155.5, False)
                    Call sbPrintTableContents(ev, 20, 155, False, srtContents)
                End If

                ' Advances the cursor while records remain. After the last record, the cursor and
                ' the margin flag are reset so a later preview or print starts again from the
                ' first record.
                If intIndex + 1 < aryContents.Count Then
                    intIndex += 1
                    ev.HasMorePages = True
                Else
                    ev.HasMorePages = False
                    blnGapTF = False
                    intIndex = 0
                End If

            End With
        Catch ex As Exception
            Throw New Exception("DF_PRINT_TAXPAPER:pd_PrintPage:0" & ex.Message & vbCrLf + "", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Draws the grid of one copy: a 153 x 119.5 mm frame, then horizontal rules walked down with
    ''' sng_Y, then vertical bars through sbDrowLineTopToBottom, all measured from sngStartX/Y.
    ''' Offsets must stay matched to the label and value positions in the two methods that follow.
    ''' </summary>
    Private Sub sbPrintTable(ev As Printing.PrintPageEventArgs, sngStartX As Single, sngStartY As Single, LineColor As Color, stContents As stTaxInfo)

        Dim sng_RectWidth As Single = 153
        Dim sng_RectHeight As Single = 119.5


        Dim sng_X As Single = sngStartX
        Dim sng_Y As Single = sngStartY

        Try

            ' Recolours the shared pens, which sbDrowLineTopToBottom also uses, so this must come
            ' before any line is drawn.
            pen_Header.Color = LineColor
            pen_Line.Color = LineColor


            sng_Y = sngStartY

            '도장
            Try
                ' The stamp is drawn before the lines so the grid lies on top of it. Any failure,
                ' for example a Nothing image, is swallowed so that a record without a stamp still
                ' prints.
                ev.Graphics.DrawImage(stContents.imgDojang, sng_X + 59, sng_Y + 9 + 3, 22, 22)
            Catch ex As Exception
            End Try


            '외각       
            ev.Graphics.DrawRectangle(pen_Header, sngStartX, sngStartY, sng_RectWidth, sng_RectHeight)
            ' The two 4.5 mm header rows. The first rule starts at 110 mm so it only splits the
            ' book-number block on the right; the second rule at 9 mm closes the header.
            sng_Y = sng_Y + 4.5
            ev.Graphics.DrawLine(pen_Line, sngStartX + 110, sng_Y, sngStartX + sng_RectWidth, sng_Y)
            sng_Y = sng_Y + 4.5
            ev.Graphics.DrawLine(pen_Line, sngStartX, sng_Y, sngStartX + sng_RectWidth, sng_Y)

            '라인 -사업자번호 ,사업분야 
            sng_Y = sng_Y + LEN_ItemHigh
            ' Each party rule is drawn as two pieces, 4.5–76 and 80.5–153, leaving the vertical
            ' party-name label columns unbroken.
            ev.Graphics.DrawLine(pen_Line, sngStartX + 4.5F, sng_Y, sngStartX + 76, sng_Y)
            ev.Graphics.DrawLine(pen_Line, sngStartX + 80.5F, sng_Y, sngStartX + sng_RectWidth, sng_Y)

            '라인 -상호 ,사업장주소
            sng_Y = sng_Y + LEN_ItemHigh
            ev.Graphics.DrawLine(pen_Line, sngStartX + 4.5F, sng_Y, sngStartX + 76, sng_Y)
            ev.Graphics.DrawLine(pen_Line, sngStartX + 80.5F, sng_Y, sngStartX + sng_RectWidth, sng_Y)

            '라인 -성명, 업태
            sng_Y = sng_Y + LEN_ItemHigh
            ev.Graphics.DrawLine(pen_Line, sngStartX + 4.5F, sng_Y, sngStartX + 76, sng_Y)
            ev.Graphics.DrawLine(pen_Line, sngStartX + 80.5F, sng_Y, sngStartX + sng_RectWidth, sng_Y)

            '라인 - 작성
            sng_Y = sng_Y + LEN_ItemHigh
            ' The rule at 41 mm starts the date and amount block. The rules at 45.5 and 50 mm
            ' break at 73–75 mm, leaving a 2 mm strip between the supply-amount digits and the tax
            ' digits.
            ev.Graphics.DrawLine(pen_Line, sngStartX, sng_Y, sngStartX + sng_RectWidth, sng_Y)
            sng_Y = sng_Y + 4.5
            ev.Graphics.DrawLine(pen_Line, sngStartX, sng_Y, sngStartX + 73, sng_Y)
            ev.Graphics.DrawLine(pen_Line, sngStartX + 75, sng_Y, sngStartX + sng_RectWidth, sng_Y)

            sng_Y = sng_Y + 4.5
            ev.Graphics.DrawLine(pen_Line, sngStartX, sng_Y, sngStartX + 73, sng_Y)
            ' A plain invoice has no tax digits, so its 비고 area keeps this row undivided.
            If isTaxPaper = True Then ev.Graphics.DrawLine(pen_Line, sngStartX + 75, sng_Y, sngStartX + 116.5F, sng_Y)

            '품목영역
            sng_Y = sng_Y + 7
            ' Item header row between 57 and 63 mm, followed by six item rows of 7.5 mm that end
            ' at 108 mm; sbPrintTableContents steps its rows by the same 7.5 mm.
            ev.Graphics.DrawLine(pen_Line, sngStartX, sng_Y, sngStartX + sng_RectWidth, sng_Y)
            sng_Y = sng_Y + 6
            ev.Graphics.DrawLine(pen_Line, sngStartX, sng_Y, sngStartX + sng_RectWidth, sng_Y)

            sng_Y = sng_Y + 7.5
            ev.Graphics.DrawLine(pen_Line, sngStartX, sng_Y, sngStartX + sng_RectWidth, sng_Y)
            sng_Y = sng_Y + 7.5
            ev.Graphics.DrawLine(pen_Line, sngStartX, sng_Y, sngStartX + sng_RectWidth, sng_Y)
            sng_Y = sng_Y + 7.5
            ev.Graphics.DrawLine(pen_Line, sngStartX, sng_Y, sngStartX + sng_RectWidth, sng_Y)
            sng_Y = sng_Y + 7.5
            ev.Graphics.DrawLine(pen_Line, sngStartX, sng_Y, sngStartX + sng_RectWidth, sng_Y)
            sng_Y = sng_Y + 7.5
            ev.Graphics.DrawLine(pen_Line, sngStartX, sng_Y, sngStartX + sng_RectWidth, sng_Y)
            sng_Y = sng_Y + 7.5
            ev.Graphics.DrawLine(pen_Line, sngStartX, sng_Y, sngStartX + sng_RectWidth, sng_Y)

            '합계
            sng_Y = sng_Y + 4
            ' Splits the payment block at 112 mm into a caption row and a value row, only across
            ' the five payment cells (0–118.5 mm).
            ev.Graphics.DrawLine(pen_Line, sngStartX, sng_Y, sngStartX + 118.5F, sng_Y)

            '-----------------------------------------------------------------------------------
            'Bar 구간 LeftTop 부터

            sng_X = sngStartX
            sng_Y = sngStartY

            '년
            sng_X = sng_X + 4.5
            ' Bar at 4.5 mm from 9 to 41 mm, separating the left party-name column.
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 9, 32)


            '월
            sng_X = sngStartX + 10.5
            ' Item column bars from 57 to 108 mm, at 10.5, 47, 57.5, 70.5, 90.5 and 118.5 mm, plus
            ' 140 mm in tax mode. These are the same offsets the item loop uses, shifted by its
            ' 0.5 mm inset.
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 57, 51)

            '일
            sng_X = sng_X + 36.5
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 57, 51)

            '품목
            sng_X = sng_X + 10.5
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 57, 51)

            '규격
            sng_X = sng_X + 13
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 57, 51)

            '수량
            sng_X = sng_X + 20
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 57, 51)

            '단가
            sng_X = sng_X + 28
            ' The bar at 118.5 mm runs 62.5 mm, down to the bottom of the frame at 119.5 mm, so it
            ' also fences off the "이 금액을 함" cell beside the payment block.
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 57, 62.5)

            If isTaxPaper = True Then
                '세액
                sng_X = sng_X + 21.5
                Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 57, 51)
            End If

            '-----------------------------------------------------------------------------------
            'Bar 구간 RightTop 부터

            sng_X = sngStartX
            '공급자
            sng_X = sng_X + 16.5
            ' Bars at 16.5, 76, 80.5 and 92.5 mm through the four party rows. The 76–80.5 pair
            ' bounds the right party's vertical name column.
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 9, LEN_ItemHigh * 4)

            '공급받는자
            sng_X = sng_X + 59.5
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 9, LEN_ItemHigh * 4)

            '성명
            sng_X = sng_X + 4.5
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 9, LEN_ItemHigh * 4)

            '종목
            sng_X = sng_X + 12
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 9, LEN_ItemHigh * 4)

            '-----------------------------------------------------------------------------------
            'Bar 구간 RightBottom 부터
            sng_X = sngStartX
            '종사업장번호
            sng_X = sng_X + 49.5
            ' Short bars in the 상호 row, at 17–25 mm, enclose the 성/명 caption cell on each side
            ' (49.5–52.5 and 125.5–128.5).
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 17, LEN_ItemHigh)
            sng_X = sng_X + 3
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 17, 8)
            sng_X = sngStartX
            sng_X = sng_X + 125.5
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 17, LEN_ItemHigh)
            sng_X = sng_X + 3
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 17, LEN_ItemHigh)

            '-----------------------------------------------------------------------------------
            'Bar 구간 LeftBottom 부터
            sng_X = sngStartX
            '업태
            sng_X = sng_X + 41.5
            ' Short bars in the 업태 row, at 33–41 mm, enclose the 종/목 caption cell (41.5–44.5 and
            ' 116.5–119.5).
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 33, LEN_ItemHigh)
            sng_X = sng_X + 3
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 33, LEN_ItemHigh)
            sng_X = sngStartX
            sng_X = sng_X + 116.5
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 33, LEN_ItemHigh)
            sng_X = sng_X + 3
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 33, LEN_ItemHigh)

            '-----------------------------------------------------------------------------------
            '상단
            '책번호- 
            sng_X = sngStartX
            ' The book-number block spans 110–153 mm, which is 43 mm. Its top row is split at 3/7
            ' of that width: 110 + 43 / 7 × 3 ≈ 128.43 mm, between the 권 and 호 cells.
            sng_X = sng_X + 110
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y, 4.5)
            sng_X = sng_X + (sng_RectWidth - 110) / 7 * 3
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y, 4.5)

            sng_X = sngStartX + 110
            ' The second row gets seven bars, about 6.14 mm apart. Together with the frame edge
            ' they make seven cells, one for each character of the 7-character padded serial.
            For i As Integer = 0 To 6
                Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 4.5, 4.5)
                sng_X = sng_X + (sng_RectWidth - 110) / 7
            Next


            '-----------------------------------------------------------------------------------
            '작성부분

            '년
            sng_X = sngStartX
            sng_X = sng_X + 20
            ' Bars at 20, 73 and 75 mm, plus 116.5 in tax mode, from 41 to 57 mm, separating the
            ' date, supply-amount, tax and 비고 areas.
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 41, 16)

            '월
            sng_X = sng_X + 53
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 41, 16)

            '일
            sng_X = sng_X + 2
            Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 41, 16)


            If isTaxPaper = True Then
                '공급가액
                sng_X = sng_X + 41.5
                Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 41, 16)
            End If


            '-----------------------------------------------------------------------------------
            '작성부분

            sng_X = sngStartX + 20 + 5.5
            ' Eleven bars starting at 25.5 mm, 47.5 / 11 ≈ 4.318 mm apart, so that 20–25.5 is the
            ' blank-count cell and 25.5–73 holds the 11 digit cells of the padded TotalPrice.
            For i As Integer = 0 To 10
                Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 41 + 4.5, 11.5)
                sng_X = sng_X + 4.3181818181818181818181818181818
            Next

            If isTaxPaper = True Then
                sng_X = sngStartX + 20 + 53 + 2
                ' Nine bars after 75 mm, 41.5 / 10 = 4.15 mm apart, giving 10 digit cells from 75
                ' to 116.5 mm for the padded TaxPrice.
                For i As Integer = 0 To 8
                    sng_X = sng_X + 4.15
                    Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 41 + 4.5, 11.5)
                Next
            End If

            '-----------------------------------------------------------------------------------
            '결재
            sng_X = sngStartX
            ' Bars at 23.7, 47.4, 71.1 and 94.8 mm from 108 mm to the bottom edge, making five
            ' 23.7 mm payment cells that end at 118.5 mm.
            For i As Integer = 0 To 3
                sng_X = sng_X + 23.7
                Call sbDrowLineTopToBottom(ev, sng_X, sng_Y + 93 + 15, 11.5)
            Next


        Catch ex As Exception
            Throw New Exception("DF_PRINT_TAXPAPER:sbPrintTable:0" & ex.Message & vbCrLf + "", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Draws the fixed captions of one copy, in blue for the top copy and red for the bottom one.
    ''' Text is centred on points placed at the middle of the cells that sbPrintTable draws, so a
    ''' change to a cell there needs the matching change here.
    ''' </summary>
    Private Sub sbPrintTableLabel(ev As Printing.PrintPageEventArgs, sngStartX As Single, sngStartY As Single, isTop As Boolean)
        '출력 라벨

        Dim sng_RectWidth As Single = 153
        Dim sng_RectHeight As Single = 112

        Dim sng_X As Single = sngStartX
        Dim sng_Y As Single = sngStartY
        Dim LeftTopTF As Brush = IIf(isTop = True, Brushes.Blue, Brushes.Red)
        Try

            sng_Y = sngStartY

            sng_X = sngStartX
            ev.Graphics.DrawString("[별지 제11호 서식]", fnt_Contents, LeftTopTF, sng_X, sng_Y - 4.5 + 2.5, strNear)
            If isTaxPaper = True Then
                ' Plain-invoice mode prints a spaced title in place of 세금계산서; both are centred at
                ' 35 mm.
                ev.Graphics.DrawString("세금계산서", fnt_Title, LeftTopTF, sng_X + 35, sng_Y + 4.5 + .5, strCenter)
            Else
                ev.Graphics.DrawString("계  산  서", fnt_Title, LeftTopTF, sng_X + 35, sng_Y + 4.5 + .5, strCenter)
            End If
            ev.Graphics.DrawString("(    )", fnt_Title, LeftTopTF, sng_X + 80, sng_Y + 4.5 + .5, strCenter)
            ' The copy name inside the brackets depends on isTop, not on intTarget, so the top
            ' copy always reads 공급받는자 and the bottom one 공 급 자.
            ev.Graphics.DrawString(IIf(isTop, "공급받는자", "공 급 자"), fnt_Contents, LeftTopTF, sng_X + 80, sng_Y + 2.5, strCenter)
            ev.Graphics.DrawString("보 관 용", fnt_Contents, LeftTopTF, sng_X + 80, sng_Y + 4 + 2.5, strCenter)

            ' Captions for the book-number block; 권 and 호 sit at the right-hand ends of their two
            ' cells.
            ev.Graphics.DrawString("책번호", fnt_Contents, LeftTopTF, sng_X + 103, sng_Y + 2.25, strCenter)
            ev.Graphics.DrawString("일련번호", fnt_Contents, LeftTopTF, sng_X + 103, sng_Y + 4.5 + 2.25, strCenter)
            ev.Graphics.DrawString("권", fnt_Contents, LeftTopTF, sng_X + 123, sng_Y + 2.25, strCenter)
            ev.Graphics.DrawString("호", fnt_Contents, LeftTopTF, sng_X + 150, sng_Y + 2.25, strCenter)

            '공급받는자,공급자
            ev.Graphics.DrawString("공", fnt_Contents, LeftTopTF, sng_X + 2.25, sng_Y + 17, strCenter)
            ev.Graphics.DrawString("급", fnt_Contents, LeftTopTF, sng_X + 2.25, sng_Y + 25, strCenter)
            ev.Graphics.DrawString("자", fnt_Contents, LeftTopTF, sng_X + 2.25, sng_Y + 33, strCenter)

            ev.Graphics.DrawString("공", fnt_Contents, LeftTopTF, sng_X + 80.5 - 2.25, sng_Y + 17, strCenter)
            ev.Graphics.DrawString("급", fnt_Contents, LeftTopTF, sng_X + 80.5 - 2.25, sng_Y + 21, strCenter)
            ev.Graphics.DrawString("받", fnt_Contents, LeftTopTF, sng_X + 80.5 - 2.25, sng_Y + 25, strCenter)
            ev.Graphics.DrawString("는", fnt_Contents, LeftTopTF, sng_X + 80.5 - 2.25, sng_Y + 29, strCenter)
            ev.Graphics.DrawString("자", fnt_Contents, LeftTopTF, sng_X + 80.5 - 2.25, sng_Y + 33, strCenter)

            '사업자번호(공급자,공급받는자)
            ev.Graphics.DrawString("등록번호", fnt_Contents, LeftTopTF, sng_X + 4.5 + 6, sng_Y + 9 + 4, strCenter)
            ev.Graphics.DrawString("등록번호", fnt_Contents, LeftTopTF, sng_X + 81 + 6, sng_Y + 9 + 4, strCenter)

            '사업자번호(공급자,공급받는자)
            ev.Graphics.DrawString("상  호", fnt_Contents, LeftTopTF, sng_X + 4.5 + 6, sng_Y + 17 + 2, strCenter)
            ev.Graphics.DrawString("상  호", fnt_Contents, LeftTopTF, sng_X + 81 + 6, sng_Y + 17 + 2, strCenter)
            ev.Graphics.DrawString("성", fnt_Contents, LeftTopTF, sng_X + 49 + 2.25, sng_Y + 17 + 2, strCenter)
            ev.Graphics.DrawString("성", fnt_Contents, LeftTopTF, sng_X + 125 + 2.25, sng_Y + 17 + 2, strCenter)
            ev.Graphics.DrawString("(법인명)", fnt_Contents, LeftTopTF, sng_X + 4.5 + 6, sng_Y + 17 + 6, strCenter)
            ev.Graphics.DrawString("(법인명)", fnt_Contents, LeftTopTF, sng_X + 81 + 6, sng_Y + 17 + 6, strCenter)
            ev.Graphics.DrawString("명", fnt_Contents, LeftTopTF, sng_X + 49 + 2.25, sng_Y + 17 + 6, strCenter)
            ev.Graphics.DrawString("명", fnt_Contents, LeftTopTF, sng_X + 125 + 2.25, sng_Y + 17 + 6, strCenter)

            '사업자번호(공급자,공급받는자)
            ev.Graphics.DrawString("사업장", fnt_Contents, LeftTopTF, sng_X + 4.5 + 6, sng_Y + 25 + 2, strCenter)
            ev.Graphics.DrawString("사업장", fnt_Contents, LeftTopTF, sng_X + 81 + 6, sng_Y + 25 + 2, strCenter)
            ev.Graphics.DrawString("주 소", fnt_Contents, LeftTopTF, sng_X + 4.5 + 6, sng_Y + 25 + 6, strCenter)
            ev.Graphics.DrawString("주 소", fnt_Contents, LeftTopTF, sng_X + 81 + 6, sng_Y + 25 + 6, strCenter)

            '업태
            ev.Graphics.DrawString("업 태", fnt_Contents, LeftTopTF, sng_X + 4.5 + 6, sng_Y + 33 + 4, strCenter)
            ev.Graphics.DrawString("업 태", fnt_Contents, LeftTopTF, sng_X + 81 + 6, sng_Y + 33 + 4, strCenter)            '우측업태
            ev.Graphics.DrawString("종", fnt_Contents, LeftTopTF, sng_X + 41 + 2.25, sng_Y + 33 + 2, strCenter)
            ev.Graphics.DrawString("종", fnt_Contents, LeftTopTF, sng_X + 116 + 2.25, sng_Y + 33 + 2, strCenter)
            ev.Graphics.DrawString("목", fnt_Contents, LeftTopTF, sng_X + 41 + 2.25, sng_Y + 33 + 6, strCenter)
            ev.Graphics.DrawString("목", fnt_Contents, LeftTopTF, sng_X + 116 + 2.25, sng_Y + 33 + 6, strCenter)

            '-----------------------------------------------------------------------------------
            sng_Y = sngStartY + 41

            ' Caption row of the date and amount block, at 41 mm. In plain-invoice mode 비고 moves
            ' left and is near-aligned, because the tax area is not drawn.
            ev.Graphics.DrawString("작  성", fnt_Contents, LeftTopTF, sng_X + 10, sng_Y + 2.25, strCenter)
            ev.Graphics.DrawString("공   급   가   액", fnt_Contents, LeftTopTF, sng_X + 20 + 26.5, sng_Y + 2.25, strCenter)
            If isTaxPaper = True Then
                ev.Graphics.DrawString("세       액", fnt_Contents, LeftTopTF, sng_X + 75 + 20.75, sng_Y + 2.25, strCenter)
                ev.Graphics.DrawString("비       고", fnt_Contents, LeftTopTF, sng_X + 116.5 + 17.25, sng_Y + 2.25, strCenter)
            Else
                ev.Graphics.DrawString("비       고", fnt_Contents, LeftTopTF, sng_X + 90 + 20.75, sng_Y + 2.25, strNear)
            End If

            sng_Y = sng_Y + 4.5
            ev.Graphics.DrawString("년 월 일", fnt_Contents, LeftTopTF, sng_X + 10, sng_Y + 2.25, strCenter)
            ev.Graphics.DrawString("공란", fnt_Contents, LeftTopTF, sng_X + 20 + 2.75, sng_Y + 2.25, strCenter)
            ' Each digit caption is centred in its digit cell at 25.5 + k × 47.5/11 + half a cell.
            ' For k = 2 (억) that is 25.5 + 8.636 + 2.159 ≈ 36.3 mm.
            ev.Graphics.DrawString("백", fnt_Contents, LeftTopTF, sng_X + 25.5 + 0 + 2.159090909090909, sng_Y + 2.25, strCenter)
            ev.Graphics.DrawString("십", fnt_Contents, LeftTopTF, sng_X + 25.5 + 4.318181818181818 + 2.159090909090909, sng_Y + 2.25, strCenter)
            ev.Graphics.DrawString("억", fnt_Contents, LeftTopTF, sng_X + 25.5 + 8.636363636363637 + 2.159090909090909, sng_Y + 2.25, strCenter)
            ev.Graphics.DrawString("천", fnt_Contents, LeftTopTF, sng_X + 25.5 + 12.954545454545455 + 2.159090909090909, sng_Y + 2.25, strCenter)
            ev.Graphics.DrawString("백", fnt_Contents, LeftTopTF, sng_X + 25.5 + 17.272727272727273 + 2.159090909090909, sng_Y + 2.25, strCenter)
            ev.Graphics.DrawString("십", fnt_Contents, LeftTopTF, sng_X + 25.5 + 21.590909090909093 + 2.159090909090909, sng_Y + 2.25, strCenter)
            ev.Graphics.DrawString("만", fnt_Contents, LeftTopTF, sng_X + 25.5 + 25.90909090909091 + 2.159090909090909, sng_Y + 2.25, strCenter)
            ev.Graphics.DrawString("천", fnt_Contents, LeftTopTF, sng_X + 25.5 + 30.227272727272727 + 2.159090909090909, sng_Y + 2.25, strCenter)
            ev.Graphics.DrawString("백", fnt_Contents, LeftTopTF, sng_X + 25.5 + 34.54545454545455 + 2.159090909090909, sng_Y + 2.25, strCenter)
            ev.Graphics.DrawString("십", fnt_Contents, LeftTopTF, sng_X + 25.5 + 38.86363636363637 + 2.159090909090909, sng_Y + 2.25, strCenter)
            ev.Graphics.DrawString("일", fnt_Contents, LeftTopTF, sng_X + 25.5 + 43.18181818181819 + 2.159090909090909, sng_Y + 2.25, strCenter)

            If isTaxPaper = True Then

                ' Tax digit captions use the same scheme with 4.15 mm cells starting at 75 mm. For
                ' example, 만 (k = 5) lands at 75 + 20.75 + 2.075 ≈ 97.8 mm.
                ev.Graphics.DrawString("십", fnt_Contents, LeftTopTF, sng_X + 75 + 0 + 2.075, sng_Y + 2.25, strCenter)
                ev.Graphics.DrawString("억", fnt_Contents, LeftTopTF, sng_X + 75 + 4.15 + 2.075, sng_Y + 2.25, strCenter)
                ev.Graphics.DrawString("천", fnt_Contents, LeftTopTF, sng_X + 75 + 8.3 + 2.075, sng_Y + 2.25, strCenter)
                ev.Graphics.DrawString("백", fnt_Contents, LeftTopTF, sng_X + 75 + 12.450000000000001 + 2.075, sng_Y + 2.25, strCenter)
                ev.Graphics.DrawString("십", fnt_Contents, LeftTopTF, sng_X + 75 + 16.6 + 2.075, sng_Y + 2.25, strCenter)
                ev.Graphics.DrawString("만", fnt_Contents, LeftTopTF, sng_X + 75 + 20.75 + 2.075, sng_Y + 2.25, strCenter)
                ev.Graphics.DrawString("천", fnt_Contents, LeftTopTF, sng_X + 75 + 24.900000000000002 + 2.075, sng_Y + 2.25, strCenter)
                ev.Graphics.DrawString("백", fnt_Contents, LeftTopTF, sng_X + 75 + 29.050000000000004 + 2.075, sng_Y + 2.25, strCenter)
                ev.Graphics.DrawString("십", fnt_Contents, LeftTopTF, sng_X + 75 + 33.2 + 2.075, sng_Y + 2.25, strCenter)
                ev.Graphics.DrawString("일", fnt_Contents, LeftTopTF, sng_X + 75 + 37.35 + 2.075, sng_Y + 2.25, strCenter)

            End If


            sng_Y = sng_Y + 11.5
            ' Item header row at 57 mm (41 + 4.5 + 11.5). Each caption sits at a column's left bar
            ' plus half its width, for example 품목 at 10.5 + 18.25 for the 10.5–47 column.
            ev.Graphics.DrawString("월 일", fnt_Contents, LeftTopTF, sng_X + 5.25, sng_Y + 3, strCenter)
            ev.Graphics.DrawString("품      목", fnt_Contents, LeftTopTF, sng_X + 10.5 + 18.25, sng_Y + 3, strCenter)
            ev.Graphics.DrawString("규 격", fnt_Contents, LeftTopTF, sng_X + 47 + 5.25, sng_Y + 3, strCenter)
            ev.Graphics.DrawString("수  량", fnt_Contents, LeftTopTF, sng_X + 57.5 + 6.5, sng_Y + 3, strCenter)
            ev.Graphics.DrawString("단  가", fnt_Contents, LeftTopTF, sng_X + 74.5 + 10, sng_Y + 3, strCenter)
            ev.Graphics.DrawString("공급가액", fnt_Contents, LeftTopTF, sng_X + 90.5 + 14, sng_Y + 3, strCenter)

            If isTaxPaper = True Then
                ev.Graphics.DrawString("세  액", fnt_Contents, LeftTopTF, sng_X + 118.5 + 10.75, sng_Y + 3, strCenter)
                ev.Graphics.DrawString("비 고", fnt_Contents, LeftTopTF, sng_X + 140 + 6.25, sng_Y + 3, strCenter)
            Else
                ev.Graphics.DrawString("비    고", fnt_Contents, LeftTopTF, sng_X + 118.5 + 10.75, sng_Y + 3, strNear)
            End If

            '-----------------------------------------------------------------------------------
            '결재

            sng_Y = sng_Y + 51.0

            ' Payment captions at 108 mm (57 + 51), one centred in each 23.7 mm cell. The wider
            ' cell to their right holds the "이 금액을 함" sentence, whose gap is filled by PayTF.
            ev.Graphics.DrawString("합계금액", fnt_Contents, LeftTopTF, sng_X + 0 + 11.85, sng_Y + 2, strCenter)
            ev.Graphics.DrawString("현    금", fnt_Contents, LeftTopTF, sng_X + 23.7 + 11.85, sng_Y + 2, strCenter)
            ev.Graphics.DrawString("수    표", fnt_Contents, LeftTopTF, sng_X + 47.4 + 11.85, sng_Y + 2, strCenter)
            ev.Graphics.DrawString("어    음", fnt_Contents, LeftTopTF, sng_X + 71.1 + 11.85, sng_Y + 2, strCenter)
            ev.Graphics.DrawString("외상미수금", fnt_Contents, LeftTopTF, sng_X + 94.8 + 11.85, sng_Y + 2, strCenter)
            ev.Graphics.DrawString("이 금액을     함", fnt_Contents, LeftTopTF, sng_X + 118.5 + 17, sng_Y + 4, strCenter)
        Catch ex As Exception
            Throw New Exception("DF_PRINT_TAXPAPER:sbPrintTableLabel:0" & ex.Message & vbCrLf + "", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Draws the record's values in black inside rectangles that match the grid cells. Rectangle
    ''' takes whole numbers, so each new rectangle's position and size are rounded to whole
    ''' millimetres before it becomes a RectangleF; later changes to rct.X and rct.Y stay
    ''' fractional.
    ''' </summary>
    Private Sub sbPrintTableContents(ev As Printing.PrintPageEventArgs, sngStartX As Single, sngStartY As Single, isTop As Boolean, stContents As stTaxInfo)
        '출력 라벨

        Dim sng_RectWidth As Single = 153
        Dim sng_RectHeight As Single = 112

        Dim sng_X As Single = sngStartX
        Dim sng_Y As Single = sngStartY

        Dim LeftTopTF As Brush = Brushes.Black

        Dim rct As RectangleF

        Try

            ' Every value is inset 0.5 mm from the copy's left edge.
            sng_X = sngStartX + 0.5
            sng_Y = sngStartY

            '헤더
            '책번호
            rct = New Rectangle(sng_X + 110 - 0.5, sng_Y + 0.6, 10, 4)
            ev.Graphics.DrawString(stContents.BookNumberGun, fnt_Contents, Brushes.Black, rct, strFar)

            rct = New Rectangle(sng_X + 110 + 18 - 0.5, sng_Y + 0.6, 18, 4)
            ev.Graphics.DrawString(stContents.BookNumberHo, fnt_Contents, Brushes.Black, rct, strFar)

            ' The serial is spread one character per cell over the 43 mm second row; pd_PrintPage
            ' padded it to 7 characters, so each character gets about 6.14 mm.
            Call fnPrintTextPerGap(ev, stContents.BookNumberSerial, sng_X + 110 - 0.5, sng_Y + 5, 43, 4.5)

            '사업자번호
            rct = New Rectangle(sng_X + 4.5 + 12, sng_Y + 9, 60, LEN_ItemHigh)
            ' Each Left* value goes in the left party block and the matching Right* value in the
            ' same cell shifted 76 mm into the right block.
            ev.Graphics.DrawString(stContents.LeftCompanyNumber, fnt_Contents, Brushes.Black, rct, strCenter)
            rct.X = rct.X + 76
            ev.Graphics.DrawString(stContents.RightCompanyNumber, fnt_Contents, Brushes.Black, rct, strCenter)

            '상호
            rct = New Rectangle(sng_X + 4.5 + 12, sng_Y + 9 + LEN_ItemHigh * 1, 33, LEN_ItemHigh)
            ev.Graphics.DrawString(stContents.LeftCompanyName, fnt_Contents, Brushes.Black, rct, strCenter)
            rct.X = rct.X + 76
            ev.Graphics.DrawString(stContents.RightCompanyName, fnt_Contents, Brushes.Black, rct, strCenter)

            '성명
            rct = New Rectangle(sng_X + 49.5 + 3, sng_Y + 9 + LEN_ItemHigh * 1, 25, LEN_ItemHigh)
            ev.Graphics.DrawString(stContents.LeftCompanyNameOwner, fnt_Contents, Brushes.Black, rct, strCenter)
            rct.X = rct.X + 76
            ev.Graphics.DrawString(stContents.RightCompanyNameOwner, fnt_Contents, Brushes.Black, rct, strCenter)

            '주소
            rct = New Rectangle(sng_X + 4.5 + 12, sng_Y + 9 + LEN_ItemHigh * 2, 60, LEN_ItemHigh)
            ' Addresses are near-aligned in a 60 mm cell, since the 주소 row is the only party row
            ' with no inner bars.
            ev.Graphics.DrawString(stContents.LeftCompanyAddress, fnt_Contents, Brushes.Black, rct, strNear)
            rct.X = rct.X + 76
            ev.Graphics.DrawString(stContents.RightCompanyAddress, fnt_Contents, Brushes.Black, rct, strNear)

            '업태
            rct = New Rectangle(sng_X + 4.5 + 12, sng_Y + 9 + LEN_ItemHigh * 3, 25, LEN_ItemHigh)
            ev.Graphics.DrawString(stContents.LeftCompanyService, fnt_Contents, Brushes.Black, rct, strCenter)
            rct.X = rct.X + 76
            ev.Graphics.DrawString(stContents.RightCompanyService, fnt_Contents, Brushes.Black, rct, strCenter)

            '종목
            rct = New Rectangle(sng_X + 41.5 + 3, sng_Y + 9 + LEN_ItemHigh * 3, 30, LEN_ItemHigh)
            ev.Graphics.DrawString(stContents.LeftCompanyServiceItem, fnt_Contents, Brushes.Black, rct, strCenter)
            rct.X = rct.X + 76
            ev.Graphics.DrawString(stContents.RightCompanyServiceItem, fnt_Contents, Brushes.Black, rct, strCenter)

            '작성일
            rct = New Rectangle(sng_X, sng_Y + 9 + LEN_ItemHigh * 5 + 0.5, 20, LEN_ItemHigh - 1)
            ' Date text is centred in the 20 mm cell under 년 월 일.
            ev.Graphics.DrawString(stContents.PubDate, fnt_Contents, Brushes.Black, rct, strCenter)

            rct = New Rectangle(sng_X + 20, sng_Y + 9 + LEN_ItemHigh * 5 + 0.5, 6, LEN_ItemHigh - 1)
            ' Number of unused leading digit boxes: 11 minus the trimmed length of the padded
            ' amount. For "    1234500" that is 11 − 7 = 4, printed in the 공란 cell.
            ev.Graphics.DrawString(11 - stContents.TotalPrice.ToString.Trim.Length, fnt_Contents, Brushes.Black, rct, strCenter)
            ' Prints the 11-character padded amount one character per 47.5/11 mm cell, so its last
            ' digit lands in the 일 box.
            Call fnPrintTextPerGap(ev, stContents.TotalPrice, sng_X + 20 + 5.5 - 0.2, sng_Y + 9 + LEN_ItemHigh * 5 + 0.5, 47.5, 7)


            If isTaxPaper = True Then
                '세금(총)
                Call fnPrintTextPerGap(ev, stContents.TaxPrice, sng_X + 20 + 53 + 2 - 0.2, sng_Y + 9 + LEN_ItemHigh * 5 + 0.5, 41.5, 7)
            End If

            '비고
            If intTargetBigo = 3 OrElse (intTargetBigo = 1 And isTop = True) Or (intTargetBigo = 2 And isTop = False) Then
                '세금계산서/계산서 구분
                If isTaxPaper = True Then
                    rct = New Rectangle(sng_X + 140, sng_Y + 9 + LEN_ItemHigh * 5 + 0.5, 20, LEN_ItemHigh - 1)
                Else
                    ' In plain-invoice mode the note gets a larger 70 × 13 mm box that starts at
                    ' 80.5 mm and rises 4 mm, covering the area the tax digits would use.
                    rct = New Rectangle(sng_X + 80, sng_Y + 9 + LEN_ItemHigh * 5 - 4, 70, LEN_ItemHigh + 5)
                End If
                ev.Graphics.DrawString(stContents.Bigo, fnt_Contents, Brushes.Black, rct, strNear)
            End If


            '-----------------------------------------------------------------------------------
            '세금계산서 Contents 부분 
            sng_Y = sngStartY + 9 + LEN_ItemHigh * 4 + 9 + 7 + 7 - 1

            ' First item row at 63 mm below the top of the copy, which is the item header's lower
            ' rule at 63 mm; each loop pass moves down one 7.5 mm grid row.
            rct = New Rectangle(sng_X, sng_Y, 10, LEN_ItemHigh - 0.5)

            For Each strIte As String In stContents.TaxItems
                rct.X = sng_X
                rct.Width = 10 '일자(월/일)
                ' Each field is found by splitting the entry on '|'. An entry with fewer than
                ' eight fields raises IndexOutOfRangeException, which the Catch wraps. The tax
                ' field is read only in tax mode, but the note field is always read.
                ev.Graphics.DrawString(strIte.Split("|")(0).Trim, fnt_Contents, Brushes.Black, rct, strCenter)

                rct.X = rct.X + 10.5
                rct.Width = 36 '품목
                ev.Graphics.DrawString(strIte.Split("|")(1), fnt_Contents, Brushes.Black, rct, strNear)

                rct.X = rct.X + 36.5
                rct.Width = 10 '규격
                ev.Graphics.DrawString(strIte.Split("|")(2), fnt_Contents, Brushes.Black, rct, strCenter)

                rct.X = rct.X + 10.5
                rct.Width = 12.5 '수량
                ev.Graphics.DrawString(strIte.Split("|")(3), fnt_Contents, Brushes.Black, rct, strFar)

                rct.X = rct.X + 13
                rct.Width = 19.5 '단가
                ev.Graphics.DrawString(strIte.Split("|")(4), fnt_Contents, Brushes.Black, rct, strFar)

                rct.X = rct.X + 20
                rct.Width = 27.5 '공급가액
                ev.Graphics.DrawString(strIte.Split("|")(5), fnt_Contents, Brushes.Black, rct, strFar)

                rct.X = rct.X + 28
                rct.Width = 21 '세액
                ' In plain-invoice mode the tax column is skipped, but the X offset still advances
                ' so the note keeps its place.
                If isTaxPaper = True Then ev.Graphics.DrawString(strIte.Split("|")(6), fnt_Contents, Brushes.Black, rct, strFar)

                rct.X = rct.X + 20.5
                rct.Width = 21 '비고
                ev.Graphics.DrawString(strIte.Split("|")(7), fnt_Contents, Brushes.Black, rct, strFar)


                rct.Y = rct.Y + 7.5
            Next

            '합계
            sng_Y = sngStartY + 9 + LEN_ItemHigh * 4 + 9 + 7 + 7 - 1 + 45 + 5
            rct = New Rectangle(sng_X, sng_Y, 24, 4)
            ev.Graphics.DrawString(DF.fnFormatComma(stContents.TotalTotal, 2, False, False), fnt_Contents, Brushes.Black, rct, strFar)


            ' PayTF is right-aligned in a 20 mm box at about 124.5 mm, so it fills the blank
            ' between 이 금액을 and 함.
            rct = New Rectangle(sng_X + 124, sng_Y - 3, 20, 6)
            '결재정보
            ev.Graphics.DrawString(stContents.PayTF, fnt_Contents, Brushes.Black, rct, strFar)


        Catch ex As Exception
            Throw New Exception("DF_PRINT_TAXPAPER:sbPrintTableContents:0" & ex.Message & vbCrLf + "", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Draws a vertical line of sngLength mm downward from the given point, with the shared
    ''' pen_Line as last recoloured by sbPrintTable.
    ''' </summary>
    Private Sub sbDrowLineTopToBottom(ev As Printing.PrintPageEventArgs, sngStartX As Single, sngStartY As Single, sngLength As Single)
        ev.Graphics.DrawLine(pen_Line, sngStartX, sngStartY, sngStartX, sngStartY + sngLength)
    End Sub

    ''' <summary>
    ''' Draws the same vertical segment as sbDrowLineTopToBottom, with the same pen.
    ''' </summary>
    Private Sub sbDrowLineLeftToRight(ev As Printing.PrintPageEventArgs, sngStartX As Single, sngStartY As Single, sngLength As Single)
        ev.Graphics.DrawLine(pen_Line, sngStartX, sngStartY, sngStartX, sngStartY + sngLength)
    End Sub

    ''' <summary>
    ''' Spreads strText evenly over sngWidth: each character is centred in a cell of sngWidth /
    ''' Length, and the cell moves right by that width each time. The first cell's width is rounded
    ''' by Rectangle, but the step stays exact. Every caller passes a string that pd_PrintPage
    ''' padded to 7, 10 or 11 characters.
    ''' </summary>
    Private Sub fnPrintTextPerGap(ev As Printing.PrintPageEventArgs, strText As String, sngStartX As Single, sngStartY As Single, sngWidth As Single, sngHeight As Single)
        Try
            Dim rect As RectangleF
            rect = New Rectangle(sngStartX, sngStartY, sngWidth / strText.Length, sngHeight)
            For i As Integer = 0 To strText.Length - 1

                ev.Graphics.DrawString(strText.Chars(i).ToString(), fnt_Contents, Brushes.Black, rect, strCenter)

                rect.X = rect.X + sngWidth / strText.Length
            Next

        Catch ex As Exception
            Throw New Exception("DF_PRINT_TAXPAPER:fnPrintTextPerGap:0" & ex.Message & vbCrLf + "", ex)
        End Try


    End Sub

    ''' <summary>
    ''' Copy selector read by pd_PrintPage on every page: 1 top copy, 2 bottom copy, 3 both. Values
    ''' outside 1–3 draw no copy.
    ''' </summary>
    Property fnSetTarget As Integer
        Get
            Return intTarget
        End Get

        Set(value As Integer)
            intTarget = value
        End Set
    End Property

    ''' <summary>
    ''' Switches between tax-invoice and plain-invoice layouts for all records of the next run; the
    ''' grid, the labels and the values all check this flag.
    ''' </summary>
    Property fnSetTaxTF As Boolean
        Get
            Return isTaxPaper
        End Get

        Set(value As Boolean)
            isTaxPaper = value
        End Set
    End Property

    ''' <summary>
    ''' Appends one record, which becomes one page. Records stay queued across print runs.
    ''' </summary>
    Public Sub fnAddContents(pstContests As stTaxInfo)
        aryContents.Add(pstContests)
    End Sub

    ''' <summary>
    ''' Selects which drawn copies show the record's Bigo text, using the same 1/2/3 values as
    ''' fnSetTarget.
    ''' </summary>
    Property fnSetTargetBigo As Integer
        Get
            Return intTargetBigo
        End Get
        Set(value As Integer)
            intTargetBigo = value
        End Set
    End Property


End Class
