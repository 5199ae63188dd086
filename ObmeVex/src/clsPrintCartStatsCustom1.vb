' Prints grouped statement sheets on A4 paper from the rows of a VistaList. Each group gets a
' header block (title, confirmation grid, supplier and receiver tables, optional balance box),
' then its item rows, then a subtotal. The constructor reads layout, font and flag values from a
' cart-settings DataRow through InintPrint. fnPrintDocument hands a PrintDocument to the preview
' dialog, and that dialog's printing calls pd_PrintPage_Deal once per sheet. A group is a run of
' consecutive items that share the member key, store key and reserve date, and a change of group
' ends the sheet. Fields shared across PrintPage calls hold the row, line, dan and page counters,
' the running totals and the vertical cursor. Every drawing call is also logged with its sheet
' number in aryFile, which is handed to the dialog after the last sheet.
Imports System.Data.SqlClient
Imports Quariza
Public Class clsPrintCartStatsCustom1
    Const A4_SIDE_LONG As Integer = 297
    Const A4_SIDE_SHORT As Integer = 210
    ''' <summary>
    ''' Printable area in millimetres: 200 by 267 in portrait, 267 by 185 in landscape. InintPrint
    ''' sets it and the page handler sets it again on every sheet. All tables are fitted to this
    ''' width, and the column scale is computed from it.
    ''' </summary>
    Dim A4_PRINT_WIDTH As Integer = 0 : Dim A4_PRINT_HEIGHT As Single = 0
    Dim bInWayWidth As Boolean = False      '가로출력여부
    ''' <summary>
    ''' Millimetres per list-view pixel, computed as 200 divided by the total column width. For
    ''' example, columns totalling 800 px give 0.25, so a 120 px column prints 30 mm wide. Every
    ''' printed cell width is a column's width times this value.
    ''' </summary>
    Dim sngListToA4Rate As Single = 1       '리스트 단 용지 비율
    ''' <summary>
    ''' Read from the LineTF setting. When it is True and blnBaseMemberInTF is False, the balance
    ''' box is printed and the two party tables narrow to two fifths of the width each.
    ''' </summary>
    Dim blnPrintPrePriceTF As Boolean = True
    ''' <summary>
    ''' Row heights in mm: the first for data rows, the second for the column-header and subtotal
    ''' rows. InintPrint overwrites both defaults from the Height and HeightHeader settings.
    ''' </summary>
    Dim sngItemHigh As Single = 7, sngItemHighHeader As Single = 6    '항목의 높이
    Dim lvDetail As VistaList               '출력할 데이터리스트
    Dim drMemberInfo As DataRow = Nothing  '인쇄거래처정보
    Dim imgDojang As Image                 '출력도장
    ''' <summary>
    ''' Becomes True once the hard-margin offset in sngPrintGapX/Y has been measured on the first
    ''' sheet. It is cleared when the document finishes or fails, so the next run measures the
    ''' printer again.
    ''' </summary>
    Dim blnGapTF As Boolean = False
    Dim sngPrintGapX As Single = 0, sngPrintGapY As Single = 0            '인쇄간격
    ''' <summary>
    ''' Running amount totals for the current group. A collects items whose GoodsTax code is
    ''' non-zero and D collects the rest. Both carry across continuation sheets and are cleared when
    ''' a group ends or a dan band is switched.
    ''' </summary>
    Dim intGoodsTotalA As Double = 0, intGoodsTotalD As Double = 0               '물품소계
    ''' <summary>
    ''' Sum of the quantity column and number of item rows printed in the current group.
    ''' intGoodsCount also feeds the NO column and the item count in the subtotal.
    ''' </summary>
    Dim intGoodsCountSum As Double = 0, intGoodsCount As Double = 0         '물건합계
    Dim strDocTitle As String = ""          '문서의 제목
    ''' <summary>
    ''' Index of the list item being printed. It persists across PrintPage calls and returns to 0
    ''' only after the last sheet.
    ''' </summary>
    Dim intDataRowIndex As Integer = 0  'ListView의 아이템번호(0부터시작)
    Dim intPageIndex As Integer = 1          '페이지 시작번호
    Dim intPageCount As Integer             '해당번호의 총페이지 수
    ''' <summary>
    ''' Sheet number within the whole document, starting at 1. It tags every aryFile record and
    ''' becomes the total page count given to the preview dialog.
    ''' </summary>
    Dim intPageCountAll As Integer          '전체 페이지 번호
    ''' <summary>
    ''' Page number within the current group's statement. It restarts at 1 for each group, and the
    ''' header block is drawn only when it is 1 and intLineCurrent is 0.
    ''' </summary>
    Dim intPageCurrent As Integer           '현재페이지번호
    Dim intPageRowCount As Integer = 30     '한 페이지의 줄수
    Dim intLineAll As Integer             '라인 총수
    ''' <summary>
    ''' Rows drawn in the current table. A value of 0 makes the next loop pass start a table and
    ''' draw its column header row.
    ''' </summary>
    Dim intLineCurrent As Integer           '현재라인번호
    ''' <summary>
    ''' Vertical drawing cursor in mm, shared by pd_PrintPage_Deal, fnPrintEnd and fnPrintSum. Each
    ''' of them draws at this value and then moves it down by what it drew.
    ''' </summary>
    Dim sngPosY As Single                 '라인시작위치 Y
    Dim strFontName As String                  '폰트 글꼴
    Dim sngFontSize As Single = 12    '폰트 사이즈
    Dim blnSizeFixTF As Boolean = False     '사이즈고정 여부
    Dim fnt_Title As Font                    '타이틀 폰트
    Dim fnt_Header As Font                   '헤더 폰트
    Dim fnt_Contents1 As Font                '내용 폰트1 - 기본
    Dim fnt_Contents2 As Font                '내용 폰트2
    Dim fnt_Contents3 As Font                '내용 폰트3
    Dim fnt_Contents4 As Font                '내용 폰트4
    Dim fnt_Contents5 As Font                '내용 폰트5
    Dim fnt_Contents1B As Font               '내용 폰트1 BOLD
    Dim fnt_Contents2B As Font               '내용 폰트2 BOLD
    Dim fnt_Contents3B As Font               '내용 폰트3 BOLD
    Dim fnt_Contents4B As Font               '내용 폰트4 BOLD
    Dim fnt_Contents5B As Font               '내용 폰트5 BOLD
    ''' <summary>
    ''' Font chosen for the current cell by the shrink-to-fit steps; it is reassigned before every
    ''' text draw.
    ''' </summary>
    Dim fnt As Font                          '앞서 정의된 폰트1를 담을 그릇
    Dim pen_Header1 As Pen                     '헤더 펜1 - 두껍게
    Dim pen_Line1 As Pen                       '테이블용 펜1 - 보통
    Dim pen_Dot1 As Pen                        '구분선용 펜1
    Dim pen_Header2 As Pen                     '헤더 펜2 - 두껍게
    Dim pen_Line2 As Pen                       '테이블용 펜2 - 보통
    Dim pen_Dot2 As Pen                        '구분선용 펜2
    Dim strCenter As New StringFormat          '가운데 정렬, 세로 가운데
    Dim strFar As New StringFormat             '오른쪽 정렬, 세로 가운데
    Dim strNear As New StringFormat            '왼쪽 정렬, 세로 가운데
    Dim strAlign As StringFormat             '스트링 정렬을 담을 그릇
    Dim XYPOS_CENTER As Single             '가운데 위치
    Dim XYPOS_X As Single           'X시작점
    Dim XYPOS_Y As Single           'Y시작점
    Dim intTotalWidth As Integer       '리스트뷰의 넓이 총합
    ''' <summary>
    ''' Height of one band in mm, 297 or 148.5. The second copy, or Dan 3's lower table, is drawn
    ''' this far lower. Rows stop once the cursor passes the band bottom minus sngDanGap.
    ''' </summary>
    Dim sngDanHeight As Single '받아올 단 높이
    Dim sngDanGap As Single = 10 '단 간의 간격
    Dim strText As String = "" : Dim intAryIndex As Integer = 0      '그리기 문자 변수, 배열번호
    Dim icon As Icon
    Dim dlg As frmPrintPreview   '미리보기 변수 선언
    ''' <summary>
    ''' Log of drawing calls: each entry is a MyCode holding the operation name, the sheet number
    ''' and the call's arguments. It is given to the preview dialog after the last sheet.
    ''' </summary>
    Dim aryFile As New ArrayList
    Private strOutputDiv As String = ""     '미리보기에서 받아온 결과값
    Dim strDocMemo As String = ""
    Dim drPrintCartInfo As DataRow                  '장바구니 정보
    ''' <summary>
    ''' Dan setting from the cart row. 1 prints one table per sheet. 2 or 4 print two copies of the
    ''' same table half a sheet apart. 3 fills two separate tables one after the other on the same
    ''' sheet.
    ''' </summary>
    Dim intDanDiv As Integer = 0                '단 (1단 2단 3단)
    Dim intDanIndex As Integer = 0              '현재 단 번호
    ''' <summary>
    ''' Number of bands filled in sequence on one sheet. Only Dan 3 sets 2, which lets the page loop
    ''' move to the lower half once the upper one is full.
    ''' </summary>
    Dim intDanCount As Integer = 0              '단의 총 수
    ''' <summary>
    ''' Upper bound of the copy loops. With 1, every drawing is repeated sngDanHeight lower using
    ''' the second (green) pens; with 0, it is drawn once.
    ''' </summary>
    Dim intDualCount As Integer = 0              '단 순서에 따른 인덱스번호
    Dim blnPrintMoney As Boolean = False    '금액인쇄여부
    Dim blnPrintSumTF As Boolean = False
    ''' <summary>
    ''' Read from the WayWidthTF setting. When False, groups are keyed on SchoolMemberIdx, and the
    ''' store stamp and balance box may print. When True, groups are keyed on MemberIdx and the
    ''' store and member tables swap sides.
    ''' </summary>
    Dim blnBaseMemberInTF As Boolean = False            '거래처기준 데이터여부
    ''' <summary>
    ''' Sub-item indexes of the quantity and amount columns. A negative value means the column is
    ''' absent and its totals are skipped.
    ''' </summary>
    Dim intIndexPrintCount As Integer = -1       '주문수량 Col-index번호
    Dim intIndexPrintSum As Integer = -1         '금액 Col-index번호
    ''' <summary>
    ''' Keys of the group being printed. The next item belongs to the same group only when its
    ''' member key, StoreIdx and formatted ReserveDate all equal these three fields.
    ''' </summary>
    Dim intCurrentMemberIdx As Integer = 0      '현재거래처 식별키
    Dim intCurrentStoreIdx As Integer = 0      '현재업체 식별키
    Dim strCurrentDate As String = "" 'yyyy-MM-dd 형태(현재날짜: Pagenation)
    Dim strPrintWhere As String = ""                         '1.인쇄할물품
    Dim blnPrintNowDate As Boolean = True                   '출력일시 인쇄
    Dim blnPrintTaxSum As Boolean = False                    '세금소계
    ''' <summary>
    ''' Date range for the payment lookup. When it runs exactly from 00:00:00 to 23:59:29, the page
    ''' handler replaces it with each group's reserve date.
    ''' </summary>
    Dim dtStartDate As Date
    Dim dtEndDate As Date
    ''' <summary>
    ''' Stores the list, the cart settings and the column indexes, then builds every font, pen and
    ''' layout value at once. The settings row must therefore already hold every column InintPrint
    ''' reads, and any failure there surfaces from this constructor as a wrapped exception.
    ''' </summary>
    Public Sub New(ByVal TargetIcon As Icon, ByVal lvList As VistaList, ByVal PrintCartInfo As DataRow, ByVal StartDate As Date, ByVal EndDate As Date, ByVal PrintWhere As String, ByVal PrintSumTF As Boolean, ByVal IndexPrintCount As Integer, ByVal IndexPrintSum As Integer)
        icon = TargetIcon                     '아이콘 지정
        lvDetail = lvList                     '데이터리스트 지정
        drPrintCartInfo = PrintCartInfo             '장바구니 정보
        dtStartDate = StartDate : dtEndDate = EndDate
        strPrintWhere = PrintWhere          '인쇄내용
        blnPrintSumTF = PrintSumTF
        intIndexPrintCount = IndexPrintCount
        intIndexPrintSum = IndexPrintSum
        InintPrint()        '인쇄 초기값 지정 클래스
    End Sub
    ''' <summary>
    ''' Must complete before printing: the page handler depends on the fonts, pens, string formats,
    ''' band layout and column scale set here.
    ''' </summary>
    Private Sub InintPrint()
        Try
            '글꼴 정보는 장바구니 정보에서 읽어옴
            strFontName = drPrintCartInfo("FontName")
            sngFontSize = drPrintCartInfo("FontSize")
            blnSizeFixTF = drPrintCartInfo("SizeFixTF")
            blnBaseMemberInTF = drPrintCartInfo("WayWidthTF")
            blnPrintNowDate = drPrintCartInfo("PrintNowDate")
            blnPrintTaxSum = drPrintCartInfo("PagingSchoolTitleTF")
            Try
                '폰트 정의 : 타이틀
                fnt_Title = New Font(strFontName, 20, FontStyle.Bold, GraphicsUnit.Point)
                '폰트 정의 : 헤더
                fnt_Header = New Font(strFontName, 10, FontStyle.Bold, GraphicsUnit.Point)
                '폰트 정의 : 내용1
                fnt_Contents1 = New Font(strFontName, sngFontSize, FontStyle.Regular, GraphicsUnit.Point)
                ' Smaller sizes for shrink-to-fit. Only steps 4 and 5 are clamped to 6 pt, so a
                ' base of 12 gives 12, 10, 9, 8 and 6 pt, while a base of 8 gives 8, 6, 5, 6 and 6
                ' pt.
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
                '폰트 정의 : 강조내용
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
                ' If creating any font fails, all fonts are rebuilt with a fixed fallback family.
                ' Only the family name changes; the sizes are computed the same way, so a size
                ' that caused the first failure fails here too and reaches the outer handler.
                strFontName = "굴림체"
                '폰트 정의 : 타이틀
                fnt_Title = New Font(strFontName, 20, FontStyle.Bold, GraphicsUnit.Point)
                '폰트 정의 : 헤더
                fnt_Header = New Font(strFontName, 10, FontStyle.Bold, GraphicsUnit.Point)
                '폰트 정의 : 내용1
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
                '폰트 정의 : 강조내용1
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
            '헤더용 펜1 정의
            pen_Header1 = New Pen(Color.FromArgb(36, 72, 102), 0.4)
            pen_Header1.DashStyle = Drawing2D.DashStyle.Solid
            '라인용 펜1 정의
            pen_Line1 = New Pen(Color.FromArgb(36, 72, 102), 0.1)
            pen_Line1.DashStyle = Drawing2D.DashStyle.Solid
            '구분선용 펜1 정의
            pen_Dot1 = New Pen(Color.FromArgb(36, 72, 102), 0.05)
            pen_Dot1.DashStyle = Drawing2D.DashStyle.Dot
            '헤더용 펜2 정의
            pen_Header2 = New Pen(Color.FromArgb(56, 139, 54), 0.4)
            pen_Header2.DashStyle = Drawing2D.DashStyle.Solid
            '라인용 펜2 정의
            pen_Line2 = New Pen(Color.FromArgb(56, 139, 54), 0.1)
            pen_Line2.DashStyle = Drawing2D.DashStyle.Solid
            '구분선용 펜2 정의
            pen_Dot2 = New Pen(Color.FromArgb(56, 139, 54), 0.05)
            pen_Dot2.DashStyle = Drawing2D.DashStyle.Dot

            '가로세로 정렬 설정
            strCenter.Alignment = StringAlignment.Center
            strCenter.LineAlignment = StringAlignment.Center
            strFar.Alignment = StringAlignment.Far
            strFar.LineAlignment = StringAlignment.Center
            strNear.Alignment = StringAlignment.Near
            strNear.LineAlignment = StringAlignment.Center
            '스트링정렬 기본값 지정
            strAlign = strCenter
            XYPOS_CENTER = 105      '가운데 위치. A4용지의 가운데
            '페이지번호의 시작 번호에따라 번호 다시 매기기
            intPageCurrent = 1

            '-------------------------------------------------주문 장바구니리스트------------------------------------------------
            '단의 수
            intDanIndex = 0                     '단번호 초기화
            '세로 출력
            bInWayWidth = False
            '장바구니 정보에서 기본라인의 행높이를 지정한다
            sngItemHigh = drPrintCartInfo("Height")
            sngItemHighHeader = drPrintCartInfo("HeightHeader")
            intDanDiv = drPrintCartInfo("Dan")
            blnPrintPrePriceTF = drPrintCartInfo("LineTF")
            '단의 수에따른 데이터양 및 구분선위치 조정
            Select Case intDanDiv
                Case 1
                    sngDanHeight = 297              '테이블 1개 높이
                    intDanCount = 1                 '총테이블 수
                    intDualCount = 0
                    sngDanGap = 35
                Case 2, 4
                    sngDanHeight = (297 / 2)              '테이블 1개 높이
                    intDanCount = 1                 '총테이블 수
                    intDualCount = 1
                    sngDanGap = 25
                Case 3
                    sngDanHeight = (297 / 2)  '테이블 1개 높이
                    intDanCount = 2                 '총테이블 수
                    intDualCount = 0
                    sngDanGap = 25
            End Select
            '-----------------------------------------------------------------------------------------------------------------
            'A4 인쇄가능영역 가로: 200 세로: 267
            If bInWayWidth = False Then
                A4_PRINT_WIDTH = 200
                A4_PRINT_HEIGHT = 267
            Else
                A4_PRINT_WIDTH = 267
                A4_PRINT_HEIGHT = 185
            End If
            '리스트뷰의 컬럼넓이 총합
            For i As Integer = 0 To lvDetail.Columns.Count - 1
                intTotalWidth += lvDetail.Columns(i).Width
            Next
            'A4용지로 계산된 리스트뷰 사이즈
            sngListToA4Rate = A4_PRINT_WIDTH / intTotalWidth
        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT2:InintPrint:2" & ex.Message & vbCrLf & "", ex)
        End Try
    End Sub
    ''' <summary>
    ''' 인쇄문서생성 및 출력 함수 //기본형
    ''' </summary>
    Public Sub fnPrintDocument()
        ' Builds the document, attaches the page handler and blocks on the preview dialog;
        ' printing runs inside the dialog through PrintPage. The row, line and band counters are
        ' not reset here. They start from their initial values or from the reset done after the
        ' last sheet of an earlier run.
        Dim pd As New Drawing.Printing.PrintDocument
        '제일 중요한 PrintPage 이벤트 정의. pd_PrintPage에서 출력할 문서 구성
        AddHandler pd.PrintPage, AddressOf pd_PrintPage_Deal

        Try
            '초기 인쇄번호 지정
            intPageCurrent = 1
            '전체 페이지 수는 항상 1번째 표시
            intPageCountAll = 1

            '문서 제목 설정: 출력 문서명과 종이에 인쇄되는 제목
            If drPrintCartInfo("PrintTitleReal").ToString.Length > 0 Then
                pd.DocumentName = drPrintCartInfo("PrintTitleReal").ToString & " 출력"
                strDocTitle = drPrintCartInfo("PrintTitleReal").ToString
            Else
                pd.DocumentName = "거래명세표 출력"
                strDocTitle = "거 래 명 세 표"
            End If
            '출력종이 가로 세로 설정
            pd.DefaultPageSettings.Landscape = bInWayWidth
            '인쇄 출력 창 선언
            dlg = New frmPrintPreview(pd.DocumentName, pd, 0)
            dlg.fnSetWidthTF = bInWayWidth
            '리스트를 미리보기창에 적용
            Try
                dlg.fnSetList1(lvDetail, pd.DocumentName)
                '인쇄창 출력
                If (dlg.ShowDialog() = DialogResult.OK) Then
                    '전달할 결과값이 있다면 strOutputDiv변수에 담아준다
                    strOutputDiv = dlg.fnGetOutputDiv
                End If
            Catch ex As Exception

            Finally
                ' Both objects are disposed whether the dialog returns OK, returns another result
                ' or throws.
                dlg.Dispose()
                pd.Dispose()
            End Try
        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT2:fnPrintDocument:0" & ex.Message & vbCrLf & "", ex)
        End Try
    End Sub
    ''' <summary>
    ''' 페이지별 출력 구성
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="ev">System.Drawing.Printing.PrintPageEventArgs</param>
    ''' <remarks></remarks>
    Private Sub pd_PrintPage_Deal(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        ' Draws one sheet. Fields carry the position in the list between calls, and the loop adds
        ' rows until the cursor reaches the current band's bottom limit. The code after the loop
        ' sets HasMorePages and chooses which counters restart, depending on whether the group
        ' ended.
        Try
            Dim sngWidth As Single = 0              '셀의 넓이
            Dim sngPosX As Single = 0               '셀의 시작위치 X
            Dim rect As RectangleF                  '셀의 그려질 사각영역 지정
            Dim blnHeadTF As Boolean = True         '헤더 출력설정 여부
            Dim sngTmepTitleHeight As Single = 0    '테이블의 시작위치값
            ' blnPagingNext becomes True once the group's last item is drawn. After that, the loop
            ' keeps drawing empty rows until the band is full, and the subtotal is printed after
            ' the loop.
            Dim blnPagingStart As Boolean = False   '이전문서와 이어지는 문서여부
            Dim blnPagingNext As Boolean = False    '다음문서와 이어지는 문서여부
            Dim imgPrintImage As Bitmap = New Bitmap(1024, 768)            '첨부이미지 저장그릇
            Dim g As Graphics = Graphics.FromImage(imgPrintImage)
            Dim aryMyCode As New ArrayList
            '한명의 회원정보 선언
            Dim strMyCode1 As String = "" : Dim strMyCode2 As String = ""
            Dim strMyCode3 As String = "" : Dim strMyCode4 As String = "" : Dim strMyCode5 As String = ""
            ' This local shadows the field of the same name, so the reassignments below only pick
            ' pens for this handler. The fields keep the thick 0.4 mm pens that fnPrintSum uses
            ' for the border.
            Dim pen_Header1 As Pen                  '테이블 라인 펜
            '마진설정이 되어있으면 마이너스 시키고 없으면 마이너스 시키지않는다
            '인쇄간격이 아직 계산되지않은 상황이면 실행(한 문서에서 한번만 계산하면 됨)
            If blnGapTF = False Then
                '실제종이와 마진의 간격거리 구하기
                sngPrintGapX = ev.PageSettings.HardMarginX * 0.254
                sngPrintGapY = ev.PageSettings.HardMarginY * 0.254
                blnGapTF = True
            End If
            Dim HeightRect As New SizeF
            Dim sngPrePrice As Double = mdCommonFunction.fnGetMemberPrice(intCurrentMemberIdx, intCurrentStoreIdx, dtStartDate)
            Dim sngPresentPrice As Integer = mdCommonFunction.fnGetMemberPricePay(intCurrentMemberIdx, intCurrentStoreIdx, dtStartDate, dtEndDate)
            Dim sngOutPrice As Double = 0
            Dim intCntPrice As Integer = 0
            '선언된 A4용지크기를 바탕으로 마진값 구하기
            '0. 용지넓이
            If bInWayWidth = False Then
                '실제 인쇄영역 시작점
                XYPOS_X = 5 - sngPrintGapX
                XYPOS_Y = 5 - sngPrintGapY
                '넓이 200 : 출력영역의 넓이
                A4_PRINT_WIDTH = 200        '출력영역의 넓이
                A4_PRINT_HEIGHT = 267       '출력영역의 높이(길이)
            Else
                '실제 인쇄영역 시작점 
                XYPOS_X = 15 - sngPrintGapX
                XYPOS_Y = 15 - sngPrintGapY
                '넓이 267 : 출력영역의 넓이
                A4_PRINT_WIDTH = 267        '출력영역의 넓이
                A4_PRINT_HEIGHT = 185       '출력영역의 높이(길이)
            End If
            sngPosY = XYPOS_Y        '첫 라인시작위치
            sngTmepTitleHeight = sngPosY
            ' From here on, all coordinates, widths and MeasureString results are in millimetres.
            ev.Graphics.PageUnit = GraphicsUnit.Millimeter      '단위 mm로 설정
            '기본폰트 지정 : 내용 폰트1 - 기본
            fnt = fnt_Contents1
            ' Worked case: Dan 2 with 7 mm rows, a 6 mm header row and no margin. The header block
            ' ends at 5 + 15 + 48 = 68 and the column header row at 74. Rows then end at 81, 88
            ' and so on up to 130, giving eight rows before the cursor passes 123.5.
            Do While sngPosY < ((sngDanHeight * intDanIndex) + sngDanHeight) - sngDanGap
                '-------------------------------------------------
                '인쇄처리시작
                '-------------------------------------------------
                If intLineCurrent = 0 And intPageCurrent = 1 Then '페이지번호가 1번째고, 라인번호가 0번째면...
                    ' Placing the cursor at the band top lets the same code draw the header for
                    ' the upper band or for Dan 3's lower one.
                    sngPosY = XYPOS_Y + (sngDanHeight * intDanIndex)
                    blnPagingStart = False : blnPagingNext = False

                    ' The group's keys come from the MyCode tag of the item at intDataRowIndex,
                    ' which is the group's first item.
                    With DirectCast(lvDetail.Items(intDataRowIndex).Tag, MyCode)
                        '거래처정보 불러오기
                        If (blnBaseMemberInTF = False) Then
                            ' Rows(0) needs at least one row; an empty result throws, and the
                            ' catch at the end of this handler reports it and stops the document.
                            drMemberInfo = fnGetExecProcSELECT("", "USP_Member_SELECT_FOR_Notify2", {
                            New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                            New SqlParameter("@MemberIdx", .fnCode("SchoolMemberIdx")),
                            New SqlParameter("@StoreIdx", .fnCode("StoreIdx"))}).Rows(0)
                            intCurrentMemberIdx = .fnCode("SchoolMemberIdx") : intCurrentStoreIdx = .fnCode("StoreIdx")
                            strCurrentDate = DF.fnFormatDate(.fnCode("ReserveDate"))
                            ' 출력날짜에 따른 입금액 출력
                            If dtStartDate.ToString("HH:mm:ss") = "00:00:00" And dtEndDate.ToString("HH:mm:ss") = "23:59:29" Then
                                dtStartDate = DF.fnFormatDate(.fnCode("ReserveDate"))
                                dtEndDate = DF.fnFormatDate(.fnCode("ReserveDate")) & " 23:59:29"
                            End If
                        Else
                            drMemberInfo = fnGetExecProcSELECT("", "USP_Member_SELECT_FOR_Notify2", {
                            New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                            New SqlParameter("@MemberIdx", .fnCode("MemberIdx")),
                            New SqlParameter("@StoreIdx", .fnCode("StoreIdx"))}).Rows(0)
                            intCurrentMemberIdx = .fnCode("MemberIdx") : intCurrentStoreIdx = .fnCode("StoreIdx")
                            strCurrentDate = DF.fnFormatDate(.fnCode("ReserveDate"))
                            ' 출력날짜에 따른 입금액 출력
                            If dtStartDate.ToString("HH:mm:ss") = "00:00:00" And dtEndDate.ToString("HH:mm:ss") = "23:59:29" Then
                                dtStartDate = DF.fnFormatDate(.fnCode("ReserveDate"))
                                dtEndDate = DF.fnFormatDate(.fnCode("ReserveDate")) & " 23:59:29"

                            End If

                        End If
                    End With

                    ' The previous balance is looked up for the group's reserve date, and payments
                    ' for the date range, which may have just been narrowed. Both values feed the
                    ' balance box.
                    sngPrePrice = mdCommonFunction.fnGetMemberPrice(intCurrentMemberIdx, intCurrentStoreIdx, strCurrentDate)
                    sngPresentPrice = mdCommonFunction.fnGetMemberPricePay(intCurrentMemberIdx, intCurrentStoreIdx, dtStartDate, dtEndDate)
                    sngOutPrice = 0
                    intCntPrice = 0
                    '거래명세서 상단
                    For i As Integer = 0 To intDualCount  '단의 수(1단 0 / 2단 0,1)
                        aryMyCode.Clear()
                        '명세서 제목 폰트스타일지정
                        If i = 0 Then   '첫줄단
                            ' Cell style strings for the title and the confirmation grid; the two
                            ' branches differ only in one numeric field, so each copy keeps its
                            ' own styling.
                            strMyCode1 = "M;R;" & strFontName & ";20;1;-1;-14399386;"
                            strMyCode2 = "M;L;" & strFontName & ";10;0;-1;-14399386;"
                            strMyCode3 = "M;C;" & strFontName & ";10;0;-1;-14399386;"
                            '첫줄에 명세서제목 넣기
                            aryMyCode.Add(New MyCode("ooo|oo", {1, strMyCode1, strDocTitle, strMyCode2, "(공급받는자용)"}))
                            pen_Header1 = pen_Line1
                        Else    '두번째줄단
                            strMyCode1 = "M;R;" & strFontName & ";20;1;-1;-13071562;"
                            strMyCode2 = "M;L;" & strFontName & ";10;0;-1;-13071562;"
                            strMyCode3 = "M;C;" & strFontName & ";10;0;-1;-13071562;"
                            '첫줄에 명세서제목 넣기
                            aryMyCode.Add(New MyCode("ooo|oo", {1, strMyCode1, strDocTitle, strMyCode2, "(공급자용)"}))
                            pen_Header1 = pen_Line2
                        End If
                        '명세서 제목
                        DF_PRINT.fnPrintTable(ev, aryMyCode, XYPOS_X, sngPosY + (i * sngDanHeight), A4_PRINT_WIDTH - 53, 15, pen_Header1, True, True, False, 0, intPageCountAll, aryFile)

                        aryMyCode.Clear()
                        '확인란
                        aryMyCode.Add(New MyCode("3--|2-----|2-----|2-----|2-----", {5, strMyCode3, "확" & vbCrLf & vbCrLf & "인", strMyCode2, "", strMyCode2, "", strMyCode2, "", strMyCode2, ""}))
                        aryMyCode.Add(New MyCode("ooo|------|------|------|------", {5, strMyCode1, "", strMyCode2, "", strMyCode3, "", strMyCode2, "", strMyCode2, "", strMyCode2, "", strMyCode2, ""}))
                        aryMyCode.Add(New MyCode("---|------|------|------|------", {5, strMyCode1, "", strMyCode2, "", strMyCode3, "", strMyCode2, "", strMyCode2, "", strMyCode2, "", strMyCode2, ""}))
                        DF_PRINT.fnPrintTable(ev, aryMyCode, XYPOS_X + A4_PRINT_WIDTH - 53, sngPosY + (i * sngDanHeight), 53, 15, pen_Header1, True, True, True, 0, intPageCountAll, aryFile)
                    Next    '단 수만큼 반복해서 출력
                    ' Moves past the 15 mm title strip before the 48 mm party tables.
                    sngPosY += 15
                    For i As Integer = 0 To intDualCount
                        '공급자 도장 출력
                        If blnBaseMemberInTF = False Then
                            ' The supplier's stamp is fetched by the member row's StoreIdx and
                            ' drawn at 18 by 18 mm, 4 mm below the strip top. Horizontally it
                            ' spans x + 68 to x + 86 mm (200 - 120 - 12 = 68), over the right part
                            ' of the left-hand table. It is logged so the preview can redraw it.
                            imgDojang = fnGetStoreSign(drMemberInfo("StoreIdx"))
                            If imgDojang IsNot Nothing Then
                                Dim rectum As New RectangleF(XYPOS_X + A4_PRINT_WIDTH - (A4_PRINT_WIDTH / 5 * 3) - 12, sngPosY + (i * sngDanHeight) + 4, 18, 18)
                                ev.Graphics.DrawImage(imgDojang, rectum)  '도장 파일 출력
                                aryFile.Add(New MyCode("DrawImage", {intPageCountAll, imgDojang, rectum}))
                            End If

                        End If
                        '라인색지정 첫번째는 파랑, 두번째는 초록
                        If i = 0 Then
                            pen_Header1 = pen_Line1
                        Else
                            pen_Header1 = pen_Line2
                        End If


                        ' Member-keyed layout: the receiver (member) table sits on the right and
                        ' the supplier (store) table on the left. With the balance box, each is 80
                        ' mm wide (two fifths of 200), at x + 80 and at x, leaving x + 160 to x +
                        ' 200 for the box. Without the box, each is 100 mm wide.
                        If blnBaseMemberInTF = False Then
                            aryMyCode.Clear()
                            strMyCode1 = "M;C;" & strFontName & ";10;0;-1;-16777216;"
                            strMyCode2 = "M;C;" & strFontName & ";10;1;-1;-16777216;"
                            strMyCode3 = "M;C;" & strFontName & ";10;1;-1;-16777216;"
                            '첫번째 테이블: 공급받는자(거래처) 정보
                            aryMyCode.Add(New MyCode("6|--|-------------", {1, strMyCode1, "공" & vbCrLf & vbCrLf & "급" & vbCrLf & vbCrLf & "받" & vbCrLf & vbCrLf & "는" & vbCrLf & vbCrLf & "자", strMyCode1, "등록" & vbCrLf & "번호", "M;C;" & strFontName & ";14;1;-1;-16777216;", DF.fnFormatCompanyNO(drMemberInfo("MemberCompaNo").ToString)}))
                            aryMyCode.Add(New MyCode("o|--|-------|--|----", {1, strMyCode1, "", strMyCode1, "상호", strMyCode2, drMemberInfo("MemberCompanyTitle").ToString, strMyCode1, "성명", strMyCode2, drMemberInfo("CompanyOwner").ToString}))
                            aryMyCode.Add(New MyCode("o|--|-------------", {1, strMyCode1, "", strMyCode1, "주소", strMyCode2, drMemberInfo("MemberAddress1").ToString & " " & drMemberInfo("MemberAddress2").ToString}))
                            aryMyCode.Add(New MyCode("o|--|------|--|-----", {1, strMyCode1, "", strMyCode1, "업태", strMyCode2, drMemberInfo("MemberCondition").ToString, strMyCode1, "종목", strMyCode2, drMemberInfo("MemberItem").ToString}))
                            aryMyCode.Add(New MyCode("o|--|------|--|-----", {1, strMyCode1, "", strMyCode1, "전화", strMyCode2, DF.fnFormatPhoneNumber(drMemberInfo("MemberTel").ToString), strMyCode1, "팩스", strMyCode2, DF.fnFormatPhoneNumber(drMemberInfo("MemberFax").ToString)}))
                            aryMyCode.Add(New MyCode("o|--|-------------", {1, strMyCode1, "", strMyCode1, "공급" & vbCrLf & "일자", "M;C;" & strFontName & ";14;1;-1;-16777216;", strCurrentDate}))
                            If blnPrintPrePriceTF = True And blnBaseMemberInTF = False Then
                                DF_PRINT.fnPrintTable(ev, aryMyCode, XYPOS_X + A4_PRINT_WIDTH - (A4_PRINT_WIDTH / 5 * 3), sngPosY + (i * sngDanHeight), A4_PRINT_WIDTH / 5 * 2, 48, pen_Header1, True, True, True, 0, intPageCountAll, aryFile)
                            Else
                                DF_PRINT.fnPrintTable(ev, aryMyCode, XYPOS_X + A4_PRINT_WIDTH - (A4_PRINT_WIDTH / 2), sngPosY + (i * sngDanHeight), A4_PRINT_WIDTH / 2, 48, pen_Header1, True, True, True, 0, intPageCountAll, aryFile)

                            End If

                            aryMyCode.Clear()
                            '두번째 테이블: 공급자(업체) 정보
                            aryMyCode.Add(New MyCode("6|--|-------------", {1, strMyCode1, "공" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "급" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "자", strMyCode1, "등록" & vbCrLf & "번호", "M;C;" & strFontName & ";14;1;-1;-16777216;", DF.fnFormatCompanyNO(drMemberInfo("StoreCompanyNumber").ToString)}))
                            aryMyCode.Add(New MyCode("o|--|-------|--|----", {1, strMyCode1, "", strMyCode1, "상호", strMyCode1, drMemberInfo("StoreCompanyTitle").ToString, strMyCode1, "성명", strMyCode1, drMemberInfo("StoreCompanyName").ToString}))
                            aryMyCode.Add(New MyCode("o|--|-------------", {1, strMyCode1, "", strMyCode1, "주소", strMyCode1, drMemberInfo("StoreAddress1").ToString & " " & drMemberInfo("StoreAddress2").ToString}))
                            aryMyCode.Add(New MyCode("o|--|------|--|-----", {1, strMyCode1, "", strMyCode1, "업태", strMyCode1, drMemberInfo("StoreCondition").ToString, strMyCode1, "종목", strMyCode1, drMemberInfo("StoreItem").ToString}))
                            aryMyCode.Add(New MyCode("o|--|------|--|-----", {1, strMyCode1, "", strMyCode1, "전화", strMyCode1, DF.fnFormatPhoneNumber(drMemberInfo("StoreTel").ToString), strMyCode1, "팩스", strMyCode1, DF.fnFormatPhoneNumber(drMemberInfo("StoreFax").ToString)}))
                            aryMyCode.Add(New MyCode("o|--|-------------", {1, strMyCode1, "", strMyCode1, "계좌" & vbCrLf & "번호", strMyCode1, drMemberInfo("StoreBankAccountText").ToString}))

                            If blnPrintPrePriceTF = True And blnBaseMemberInTF = False Then
                                DF_PRINT.fnPrintTable(ev, aryMyCode, XYPOS_X, sngPosY + (i * sngDanHeight), A4_PRINT_WIDTH / 5 * 2, 48, pen_Header1, True, True, True, 0, intPageCountAll, aryFile)
                            Else
                                DF_PRINT.fnPrintTable(ev, aryMyCode, XYPOS_X, sngPosY + (i * sngDanHeight), A4_PRINT_WIDTH / 2, 48, pen_Header1, True, True, True, 0, intPageCountAll, aryFile)
                            End If
                        Else
                            ' Store-keyed layout: the right table shows the store's details and
                            ' the left one the member's details with bank fields. Inside this
                            ' branch blnBaseMemberInTF is True, so the 100 mm half-width choice
                            ' below is always taken.
                            aryMyCode.Clear()
                            strMyCode1 = "M;C;" & strFontName & ";10;0;-1;-16777216;"
                            strMyCode2 = "M;C;" & strFontName & ";10;1;-1;-16777216;"
                            strMyCode3 = "M;C;" & strFontName & ";10;1;-1;-16777216;"
                            '첫번째 테이블: 업체 정보
                            aryMyCode.Add(New MyCode("6|--|-------------", {1, strMyCode1, "공" & vbCrLf & vbCrLf & "급" & vbCrLf & vbCrLf & "받" & vbCrLf & vbCrLf & "는" & vbCrLf & vbCrLf & "자", strMyCode1, "등록" & vbCrLf & "번호", "M;C;" & strFontName & ";14;1;-1;-16777216;", DF.fnFormatCompanyNO(drMemberInfo("StoreCompanyNumber").ToString)}))
                            aryMyCode.Add(New MyCode("o|--|-------|--|----", {1, strMyCode1, "", strMyCode1, "상호", strMyCode1, drMemberInfo("StoreCompanyTitle").ToString, strMyCode1, "성명", strMyCode1, drMemberInfo("StoreCompanyName").ToString}))
                            aryMyCode.Add(New MyCode("o|--|-------------", {1, strMyCode1, "", strMyCode1, "주소", strMyCode1, drMemberInfo("StoreAddress1").ToString & " " & drMemberInfo("StoreAddress2").ToString}))
                            aryMyCode.Add(New MyCode("o|--|------|--|-----", {1, strMyCode1, "", strMyCode1, "업태", strMyCode1, drMemberInfo("StoreCondition").ToString, strMyCode1, "종목", strMyCode1, drMemberInfo("StoreItem").ToString}))
                            aryMyCode.Add(New MyCode("o|--|------|--|-----", {1, strMyCode1, "", strMyCode1, "전화", strMyCode1, DF.fnFormatPhoneNumber(drMemberInfo("StoreTel").ToString), strMyCode1, "팩스", strMyCode1, DF.fnFormatPhoneNumber(drMemberInfo("StoreFax").ToString)}))
                            aryMyCode.Add(New MyCode("o|--|-------------", {1, strMyCode1, "", strMyCode1, "공급" & vbCrLf & "일자", "M;C;" & strFontName & ";14;1;-1;-16777216;", strCurrentDate}))
                            If blnPrintPrePriceTF = True And blnBaseMemberInTF = False Then
                                DF_PRINT.fnPrintTable(ev, aryMyCode, XYPOS_X + A4_PRINT_WIDTH - (A4_PRINT_WIDTH / 5 * 3), sngPosY + (i * sngDanHeight), A4_PRINT_WIDTH / 5 * 2, 48, pen_Header1, True, True, True, 0, intPageCountAll, aryFile)
                            Else
                                DF_PRINT.fnPrintTable(ev, aryMyCode, XYPOS_X + A4_PRINT_WIDTH - (A4_PRINT_WIDTH / 2), sngPosY + (i * sngDanHeight), A4_PRINT_WIDTH / 2, 48, pen_Header1, True, True, True, 0, intPageCountAll, aryFile)
                            End If

                            aryMyCode.Clear()
                            '두번째 테이블: 거래처 정보
                            aryMyCode.Add(New MyCode("6|--|-------------", {1, strMyCode1, "공" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "급" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "자", strMyCode1, "등록" & vbCrLf & "번호", "M;C;" & strFontName & ";14;1;-1;-16777216;", DF.fnFormatCompanyNO(drMemberInfo("MemberCompaNo").ToString)}))
                            aryMyCode.Add(New MyCode("o|--|-------|--|----", {1, strMyCode1, "", strMyCode1, "상호", strMyCode2, drMemberInfo("MemberCompanyTitle").ToString, strMyCode1, "성명", strMyCode2, drMemberInfo("CompanyOwner").ToString}))
                            aryMyCode.Add(New MyCode("o|--|-------------", {1, strMyCode1, "", strMyCode1, "주소", strMyCode2, drMemberInfo("MemberAddress1").ToString & " " & drMemberInfo("MemberAddress2").ToString}))
                            aryMyCode.Add(New MyCode("o|--|------|--|-----", {1, strMyCode1, "", strMyCode1, "업태", strMyCode2, drMemberInfo("MemberCondition").ToString, strMyCode2, "종목", strMyCode1, drMemberInfo("MemberItem").ToString}))
                            aryMyCode.Add(New MyCode("o|--|------|--|-----", {1, strMyCode1, "", strMyCode1, "전화", strMyCode2, DF.fnFormatPhoneNumber(drMemberInfo("MemberTel").ToString), strMyCode1, "팩스", strMyCode2, DF.fnFormatPhoneNumber(drMemberInfo("MemberFax").ToString)}))
                            aryMyCode.Add(New MyCode("o|--|-------------", {1, strMyCode1, "", strMyCode1, "계좌" & vbCrLf & "번호", strMyCode2, drMemberInfo("BankName").ToString & " " & drMemberInfo("BankCodeAccount").ToString & " " & drMemberInfo("BankCodeName").ToString}))

                            If blnPrintPrePriceTF = True And blnBaseMemberInTF = False Then
                                DF_PRINT.fnPrintTable(ev, aryMyCode, XYPOS_X, sngPosY + (i * sngDanHeight), A4_PRINT_WIDTH / 5 * 2, 48, pen_Header1, True, True, True, 0, intPageCountAll, aryFile)
                            Else
                                DF_PRINT.fnPrintTable(ev, aryMyCode, XYPOS_X, sngPosY + (i * sngDanHeight), A4_PRINT_WIDTH / 2, 48, pen_Header1, True, True, True, 0, intPageCountAll, aryFile)
                            End If

                        End If
                        ' Only on the first copy, the whole list is scanned to count the group's
                        ' items and total its amount column; the second copy reuses these values.
                        ' Any item with matching keys counts, wherever it sits in the list.
                        If i = 0 Then
                            For Each lvItem As ListViewItem In lvDetail.Items
                                With DirectCast(lvItem.Tag, MyCode)
                                    If (blnBaseMemberInTF = False) Then
                                        If intCurrentMemberIdx = .fnCode("SchoolMemberIdx") And intCurrentStoreIdx = .fnCode("StoreIdx") And strCurrentDate = DF.fnFormatDate(.fnCode("ReserveDate")) Then
                                            If intIndexPrintSum >= 0 Then
                                                sngOutPrice += DF.fnFormatInteger(lvItem.SubItems(intIndexPrintSum).Text)
                                            End If
                                            intCntPrice = intCntPrice + 1
                                        End If
                                    Else
                                        If intCurrentMemberIdx = .fnCode("MemberIdx") And intCurrentStoreIdx = .fnCode("StoreIdx") And strCurrentDate = DF.fnFormatDate(.fnCode("ReserveDate")) Then
                                            If intIndexPrintSum >= 0 Then
                                                sngOutPrice += DF.fnFormatInteger(lvItem.SubItems(intIndexPrintSum).Text)
                                            End If
                                            intCntPrice = intCntPrice + 1
                                        End If
                                    End If
                                End With
                            Next
                        End If

                        ' Balance box, 40 mm wide at x + 160: current balance = previous +
                        ' shipped, and amount billed = previous + shipped - paid. For example,
                        ' previous 100,000, shipped 50,000 and paid 30,000 print 150,000 and
                        ' 120,000.
                        If blnPrintPrePriceTF = True And blnBaseMemberInTF = False Then
                            aryMyCode.Clear()
                            strMyCode3 = "M;R;" & strFontName & ";10;1;-1;-16777216;"


                            aryMyCode.Add(New MyCode("--|---", {1, strMyCode1, "전잔액", strMyCode3, DF.fnFormatComma(sngPrePrice)}))
                            aryMyCode.Add(New MyCode("--|---", {1, strMyCode1, "출고액", strMyCode3, DF.fnFormatComma(sngOutPrice)}))
                            aryMyCode.Add(New MyCode("--|---", {1, strMyCode1, "현잔액", strMyCode3, DF.fnFormatComma(sngPrePrice + sngOutPrice)}))
                            aryMyCode.Add(New MyCode("--|---", {1, strMyCode1, "입금액", strMyCode3, DF.fnFormatComma(sngPresentPrice)}))
                            aryMyCode.Add(New MyCode("-----", {1, strMyCode1, "청구금액"}))
                            aryMyCode.Add(New MyCode("-----", {1, "M;R;" & strFontName & ";14;1;-1;-16777216;", DF.fnFormatComma(sngPrePrice + sngOutPrice - sngPresentPrice)}))

                            DF_PRINT.fnPrintTable(ev, aryMyCode, XYPOS_X + A4_PRINT_WIDTH - (A4_PRINT_WIDTH / 5 * 1), sngPosY + (i * sngDanHeight), A4_PRINT_WIDTH / 5 * 1, 48, pen_Header1, True, True, True, 0, intPageCountAll, aryFile)
                        End If
                    Next    '단 수만큼 출력
                    ' After the 48 mm party tables the cursor marks the table top, and the border
                    ' later drawn by fnPrintSum starts from it.
                    sngPosY += 48
                    sngTmepTitleHeight = sngPosY
                    '------------------ 거래명세표 끝--------
                    intPageCount = Math.Ceiling((65.206 + (intCntPrice * sngItemHigh) - sngItemHighHeader - 20) / ((sngDanHeight - 0.5) - XYPOS_Y - sngPrintGapY - sngDanGap - sngItemHighHeader))
                ElseIf intLineCurrent = 0 Then
                    sngTmepTitleHeight = sngPosY
                End If
                ' pbrush1 is recoloured per cell and is also passed to fnPrintEnd as its
                ' background brush.
                Dim pbrush1 As New SolidBrush(Color.White)      '테이블 배경
                Dim pbrush2 As New SolidBrush(Color.Black)      '테이블 글자1
                ' The column header row is drawn at the start of every table (new group,
                ' continuation sheet or Dan 3 lower band). Widths are scaled by sngListToA4Rate,
                ' and zero-width columns are skipped.
                If intLineCurrent = 0 Then '라인번호 0이면
                    blnHeadTF = False    '헤더 출력설정 FALSE로 (컬럼 타이틀 숨기는 기능)
                    sngWidth = 0        '셀넓이 0으로 초기화
                    sngPosX = 0         '셀위치 X 0으로 초기화
                    For i As Integer = 0 To lvDetail.Columns.Count - 1
                        sngWidth = lvDetail.Columns(i).Width * sngListToA4Rate
                        strText = lvDetail.Columns(i).Text
                        If sngWidth > 0 Then
                            For j As Integer = 0 To intDualCount
                                rect = New RectangleF(XYPOS_X + sngPosX, sngPosY + (j * sngDanHeight), sngWidth, sngItemHighHeader)
                                '라인색 지정
                                If j = 0 Then
                                    pbrush1.Color = Color.FromArgb(158, 193, 223)        '머리테마 배경색
                                    pen_Header1 = pen_Line1
                                Else
                                    pbrush1.Color = Color.FromArgb(93, 189, 91)        '머리테마 배경색
                                    pen_Header1 = pen_Line2
                                End If
                                '배경색 칠하기
                                ev.Graphics.FillRectangle(pbrush1, CSng(rect.X + 0.1), CSng(rect.Y + 0.1), CSng(rect.Width - 0.2), CSng(rect.Height - 0.2))
                                ' A new brush is logged because pbrush1 is recoloured for the next
                                ' cell, and the log stores object references rather than colours.
                                aryFile.Add(New MyCode("FillRectangle", {intPageCountAll, New SolidBrush(pbrush1.Color), CSng(rect.X + 0.1), CSng(rect.Y + 0.1), CSng(rect.Width - 0.2), CSng(rect.Height - 0.2)}))
                                '제목항목 그리기
                                ev.Graphics.DrawString(strText, fnt_Header, Brushes.Black, rect, strCenter)
                                aryFile.Add(New MyCode("DrawString", {intPageCountAll, strText, fnt_Header, Brushes.Black, rect, strCenter}))
                                '라인 긋기
                                ev.Graphics.DrawLine(pen_Header1, rect.X + rect.Width, rect.Y, rect.X + rect.Width, rect.Y + rect.Height)
                                aryFile.Add(New MyCode("DrawLine", {intPageCountAll, pen_Header1, rect.X + rect.Width, rect.Y, rect.X + rect.Width, rect.Y + rect.Height}))
                            Next
                        End If
                        '다음열로 넘어갈 위치값 추가
                        sngPosX += sngWidth
                    Next
                    sngPosY += sngItemHighHeader                       '행별 갯수만큼 y위치값 증가
                End If  '------------------------------------------------------------------------------------------------------- 헤드 넣기(제목표시줄)
                sngWidth = 0
                sngPosX = 0
                pen_Header1 = pen_Line1
                ' Totals are updated once per item, before its cells are drawn. They are skipped
                ' for the empty filler rows after a group ends or past the end of the list. An
                ' item with a non-zero GoodsTax code adds its amount to A, otherwise to D.
                If intDataRowIndex < lvDetail.Items.Count And blnPagingNext = False Then
                    If intIndexPrintSum >= 0 Then
                        If DirectCast(lvDetail.Items(intDataRowIndex).Tag, MyCode).fnCode("GoodsTax") <> 0 Then
                            intGoodsTotalA += DF.fnFormatInteger(lvDetail.Items(intDataRowIndex).SubItems(intIndexPrintSum).Text)
                        Else
                            intGoodsTotalD += DF.fnFormatInteger(lvDetail.Items(intDataRowIndex).SubItems(intIndexPrintSum).Text)
                        End If
                    End If
                    If intIndexPrintCount >= 0 Then
                        intGoodsCountSum += DF.fnFormatInteger(lvDetail.Items(intDataRowIndex).SubItems(intIndexPrintCount).Text)
                    End If
                    intGoodsCount += 1
                End If
                For i As Integer = 0 To lvDetail.Columns.Count - 1
                    sngWidth = lvDetail.Columns(i).Width * sngListToA4Rate
                    If intDataRowIndex < lvDetail.Items.Count And blnPagingNext = False Then
                        ' A column whose tag reads NO shows the running item count instead of the
                        ' list text. Numbering therefore restarts at 1 for each statement and
                        ' continues across its pages.
                        Select Case lvDetail.Columns(i).Tag.ToString
                            Case "NO"
                                strText = DF.fnFormatComma(intGoodsCount, 2)
                            Case Else
                                strText = DF.fnFormatEnterRestore(lvDetail.Items(intDataRowIndex).SubItems(i).Text)
                        End Select
                    Else
                        strText = ""
                    End If
                    '줄바꿈 방지
                    strText = strText.Replace(vbCrLf, " ")
                    '스트링 정렬 지정
                    Select Case lvDetail.Columns(i).TextAlign
                        Case HorizontalAlignment.Center
                            strAlign = strCenter
                        Case HorizontalAlignment.Left
                            strAlign = strNear
                        Case HorizontalAlignment.Right
                            strAlign = strFar
                        Case Else
                            strAlign = strNear
                    End Select
                    '넓이가 0 이하인 열은 출력하지 않음
                    If sngWidth > 0 Then
                        For j As Integer = 0 To intDualCount
                            '라인색지정 첫번째는 파랑, 두번째는 초록
                            If j = 0 Then
                                pen_Header1 = pen_Line1
                            Else
                                pen_Header1 = pen_Line2
                            End If
                            '배경색지정 흰색 > 일반 추가 : 2011-07-26
                            If intLineCurrent Mod 2 = 0 Then
                                pbrush1.Color = Color.White
                            Else
                                If j = 0 Then
                                    pbrush1.Color = Color.White
                                    pen_Header1 = pen_Line1
                                Else
                                    pbrush1.Color = Color.White
                                    pen_Header1 = pen_Line2
                                End If
                            End If
                            rect = New RectangleF(XYPOS_X + sngPosX, sngPosY + (j * sngDanHeight), sngWidth, sngItemHigh)
                            '백그라운드 색상이 있을때 색칠하기
                            If pbrush1.Color.ToArgb <> Color.White.ToArgb Then
                                ev.Graphics.FillRectangle(pbrush1, CSng(rect.X + 0.1), CSng(rect.Y + 0.1), CSng(rect.Width - 0.2), CSng(rect.Height - 0.2))
                                aryFile.Add(New MyCode("FillRectangle", {intPageCountAll, pbrush1, CSng(rect.X + 0.1), CSng(rect.Y + 0.1), CSng(rect.Width - 0.2), CSng(rect.Height - 0.2)}))
                            End If
                            '데이터만큼 값 입력 및 글꼴 지정
                            If intDataRowIndex < lvDetail.Items.Count AndAlso (DirectCast(lvDetail.Items(intDataRowIndex).Tag, MyCode).fnText = "A" OrElse DirectCast(lvDetail.Columns(i).Tag, MyCode).fnCode(0) = True) Then
                                'MyCode = TRUE면 Bold처리
                                fnt = fnt_Contents1B
                                ' Unless sizes are fixed, steps down through up to four smaller
                                ' fonts while the estimated wrapped height exceeds the row. The
                                ' estimate is Ceiling(text width / cell width) lines times the
                                ' line height. For example, text 30 mm wide and 4 mm tall in a 20
                                ' mm cell needs 2 x 4 = 8 mm, more than a 7 mm row. The last step
                                ' is taken without checking fit.
                                If blnSizeFixTF = False Then
                                    HeightRect = ev.Graphics.MeasureString(strText, fnt)
                                    If sngItemHigh < Math.Ceiling(HeightRect.Width / sngWidth) * HeightRect.Height Then
                                        fnt = fnt_Contents2B
                                        HeightRect = ev.Graphics.MeasureString(strText, fnt)
                                        If sngItemHigh < Math.Ceiling(HeightRect.Width / sngWidth) * HeightRect.Height Then
                                            fnt = fnt_Contents3B
                                            HeightRect = ev.Graphics.MeasureString(strText, fnt)
                                            If sngItemHigh < Math.Ceiling(HeightRect.Width / sngWidth) * HeightRect.Height Then
                                                fnt = fnt_Contents4B
                                                HeightRect = ev.Graphics.MeasureString(strText, fnt)
                                                If sngItemHigh < Math.Ceiling(HeightRect.Width / sngWidth) * HeightRect.Height Then
                                                    fnt = fnt_Contents5B
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                'MyCode = FALSE면 일반처리
                                fnt = fnt_Contents1
                                ' Same stepping as the bold path, using the regular fonts.
                                If blnSizeFixTF = False Then
                                    HeightRect = ev.Graphics.MeasureString(strText, fnt)
                                    If sngItemHigh < Math.Ceiling(HeightRect.Width / sngWidth) * HeightRect.Height Then
                                        fnt = fnt_Contents2
                                        HeightRect = ev.Graphics.MeasureString(strText, fnt)
                                        If sngItemHigh < Math.Ceiling(HeightRect.Width / sngWidth) * HeightRect.Height Then
                                            fnt = fnt_Contents3
                                            HeightRect = ev.Graphics.MeasureString(strText, fnt)
                                            If sngItemHigh < Math.Ceiling(HeightRect.Width / sngWidth) * HeightRect.Height Then
                                                fnt = fnt_Contents4
                                                HeightRect = ev.Graphics.MeasureString(strText, fnt)
                                                If sngItemHigh < Math.Ceiling(HeightRect.Width / sngWidth) * HeightRect.Height Then
                                                    fnt = fnt_Contents5
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            ev.Graphics.DrawString(strText, fnt, pbrush2, rect, strAlign)
                            aryFile.Add(New MyCode("DrawString", {intPageCountAll, strText, fnt, pbrush2, rect, strAlign}))
                            '라인 긋기
                            ev.Graphics.DrawLine(pen_Header1, rect.X + rect.Width, rect.Y, rect.X + rect.Width, rect.Y + rect.Height)
                            aryFile.Add(New MyCode("DrawLine", {intPageCountAll, pen_Header1, rect.X + rect.Width, rect.Y, rect.X + rect.Width, rect.Y + rect.Height}))
                        Next
                        '다음열로 넘어갈 위치값 추가
                        sngPosX += sngWidth
                    End If
                Next
                '행별 갯수만큼 y위치값 증가
                sngPosY += sngItemHigh
                ' Dotted separator under the row, across the drawn width; sngPosX is now the sum
                ' of the printed column widths.
                For i As Integer = 0 To intDualCount
                    If i = 0 Then
                        ev.Graphics.DrawLine(pen_Dot1, XYPOS_X, sngPosY + (i * sngDanHeight), XYPOS_X + sngPosX, sngPosY + (i * sngDanHeight))
                        aryFile.Add(New MyCode("DrawLine", {intPageCountAll, pen_Dot1, XYPOS_X, sngPosY + (i * sngDanHeight), XYPOS_X + sngPosX, sngPosY + (i * sngDanHeight)}))
                    Else
                        ev.Graphics.DrawLine(pen_Dot2, XYPOS_X, sngPosY + (i * sngDanHeight), XYPOS_X + sngPosX, sngPosY + (i * sngDanHeight))
                        aryFile.Add(New MyCode("DrawLine", {intPageCountAll, pen_Dot2, XYPOS_X, sngPosY + (i * sngDanHeight), XYPOS_X + sngPosX, sngPosY + (i * sngDanHeight)}))
                    End If
                Next
                ' If the next item shares member, store and reserve date, the index advances and
                ' the group continues. Otherwise the index stays on the current item,
                ' blnPagingNext stops further data, and fnPrintEnd writes the end marker once.
                ' fnPrintSum later steps the index onto the next group.
                If intDataRowIndex + 1 < lvDetail.Items.Count Then
                    With DirectCast(lvDetail.Items(intDataRowIndex + 1).Tag, MyCode)
                        If (blnBaseMemberInTF = False) Then
                            If intCurrentMemberIdx = .fnCode("SchoolMemberIdx") And intCurrentStoreIdx = .fnCode("StoreIdx") And strCurrentDate = DF.fnFormatDate(.fnCode("ReserveDate")) Then
                                intDataRowIndex += 1
                            Else
                                If blnPagingNext = False Then
                                    blnPagingNext = True : blnPagingStart = False
                                    Call fnPrintEnd(ev, pbrush1, pbrush2)
                                End If
                            End If
                        Else
                            If intCurrentMemberIdx = .fnCode("MemberIdx") And intCurrentStoreIdx = .fnCode("StoreIdx") And strCurrentDate = DF.fnFormatDate(.fnCode("ReserveDate")) Then
                                intDataRowIndex += 1
                            Else
                                If blnPagingNext = False Then
                                    blnPagingNext = True : blnPagingStart = False
                                    Call fnPrintEnd(ev, pbrush1, pbrush2)
                                End If
                            End If
                        End If
                    End With
                Else
                    ' Last item: the index moves past the end. fnPrintSum then adds one more, so
                    ' it finishes at the item count plus one, which the end test after the loop
                    ' treats as done.
                    intDataRowIndex += 1
                    If blnPagingNext = False Then
                        blnPagingNext = True : blnPagingStart = False
                        Call fnPrintEnd(ev, pbrush1, pbrush2)
                    End If
                End If
                '다음줄 갈 행번호 증가하기
                intLineCurrent += 1
                ' Only Dan 3 has two bands. When the upper band overflows and items remain, its
                ' table is closed by fnPrintSum and the counters restart, so the next pass draws a
                ' fresh header block in the lower band. The totals are cleared even if the same
                ' group continues there.
                If intDanIndex + 1 < intDanCount Then    '현재단이 총 단수보다 적으면
                    If sngPosY > (sngDanHeight * intDanIndex) + sngDanHeight - sngDanGap Then
                        If intDataRowIndex < lvDetail.Items.Count Then
                            Call fnPrintSum(ev, blnPagingNext, sngTmepTitleHeight)
                            intDanIndex += 1
                            intGoodsTotalA = 0 : intGoodsTotalD = 0
                            intGoodsCountSum = 0 : intGoodsCount = 0
                            intPageCount = 1                       '한 페이지의 줄수
                            intPageCurrent = 1                     '전체 안의 현재페이지번호
                            intLineCurrent = 0              '라인 출력 번호 초기화
                        End If
                    End If
                End If
            Loop
            ' Closes the table on this sheet: a subtotal row if the group ended, then the border,
            ' page number, print time and signature line.
            Call fnPrintSum(ev, blnPagingNext, sngTmepTitleHeight)
            If intDataRowIndex < lvDetail.Items.Count Then
                ' The group finished and items remain, so the next sheet starts a new statement:
                ' per-group totals and the page number restart, and the header block is drawn
                ' again.
                If blnPagingNext = True Then
                    ev.HasMorePages = True          '다음장
                    blnPagingNext = False : blnPagingStart = False
                    intGoodsTotalA = 0 : intGoodsTotalD = 0
                    intGoodsCountSum = 0 : intGoodsCount = 0
                    intPageCount = 1                       '한 페이지의 줄수
                    intPageCurrent = 1                     '전체 안의 현재페이지번호
                    intLineCurrent = 0              '라인 출력 번호 초기화

                    intDanIndex = 0
                    '전체 페이지 수는 일(1)씩증가됨
                    intPageCountAll += 1
                Else
                    ' The group continues onto the next sheet as a continuation page; totals keep
                    ' accumulating, and only the page number and line counter change.
                    ev.HasMorePages = True          '다음장
                    intPageCurrent += 1             '페이지 번호 증가
                    intLineCurrent = 0              '라인 출력 번호 초기화

                    intDanIndex = 0
                    '전체 페이지 수는 일(1)씩증가됨
                    intPageCountAll += 1
                End If
            Else
                ' Every item has been printed. The handler gives the dialog the page count,
                ' drawing log, fax details and margin offsets, then resets every counter so
                ' running the document again starts from the first item.
                ev.HasMorePages = False     '종료
                blnGapTF = False
                '미리보기 토탈페이지 설정
                dlg.fnSetTotalPage = intPageCountAll
                '출력 기록 전달
                dlg.fnSetFilePrint = aryFile
                ' drMemberInfo still holds the last group's member row, so the fax number and fax
                ' title come from that group.
                dlg.fnSetFaxNumber(drMemberInfo, strDocMemo)
                dlg.fnSetFaxTitle = "명세서:" & drMemberInfo("MemberCompanyNickName") & "(" & DF.fnFormatDate(Now) & ")"  '첨부제목 지정
                dlg.fnSetPrintGapx(sngPrintGapX, sngPrintGapY)             '인쇄시 약간떨여서 인쇄할경우 인쇄간격 설정
                blnPagingNext = False : blnPagingStart = False
                intGoodsTotalA = 0 : intGoodsTotalD = 0
                intGoodsCountSum = 0 : intGoodsCount = 0
                intPageCount = 1                       '한 페이지의 줄수
                intPageCurrent = 1                     '전체 안의 현재페이지번호
                intLineCurrent = 0              '라인 출력 번호 초기화
                intDanIndex = 0                     '단번호 초기화
                intPageCountAll = 1                 '페이지 번호를 전체출력번호로 바꾸어준다
                intDataRowIndex = 0               '라인 시작번호 초기화
                ' A new list is created rather than clearing this one, because the dialog was just
                ' given the current one.
                aryFile = New ArrayList
            End If
            g.Dispose() : imgPrintImage.Dispose()
        Catch ex As Exception
            '에러메세지 출력화면
            fnErrorReport(ex)
            ' Any failure reports the error and stops further sheets. Only the margin flag is
            ' cleared here; the other counters keep their current values.
            ev.HasMorePages = False     '종료
            blnGapTF = False     '인쇄간격 설정 다시계산
            '미리보기 토탈페이지 설정
            dlg.fnSetTotalPage = intPageCountAll
        End Try
    End Sub
    ''' <summary>
    ''' Draws one filler row whose GoodsName column reads an end-of-list marker, if the cursor is
    ''' still above the band limit. It shares sngPosY and intLineCurrent with the page loop, so the
    ''' loop's remaining empty rows start below it.
    ''' </summary>
    Private Sub fnPrintEnd(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, ByVal clBackColor As SolidBrush, ByVal clForeColor As SolidBrush)
        Dim sngWidth As Single = 0              '셀의 넓이
        Dim sngPosX As Single = 0               '셀의 시작위치 X
        Dim rect As RectangleF                  '셀의 그려질 사각영역 지정

        If sngPosY < (sngDanHeight * intDanIndex) + sngDanHeight - sngDanGap Then
            Dim pen_Header1 As Pen                  '테이블 라인 펜
            ' Counting the row first makes its parity pick the tint: odd lines get light blue in
            ' the first copy and light green in the second.
            intLineCurrent += 1
            For i As Integer = 0 To lvDetail.Columns.Count - 1
                sngWidth = lvDetail.Columns(i).Width * sngListToA4Rate
                '물품명 열에 여백 표시
                Select Case lvDetail.Columns(i).Tag.ToString
                    Case "GoodsName"
                        strText = "====이하여백===="
                    Case Else
                        strText = ""
                End Select
                '스트링 정렬 지정
                strAlign = strCenter

                '넓이가 0 이하인 열은 출력하지 않음
                If sngWidth > 0 Then
                    For j As Integer = 0 To intDualCount
                        '라인색지정 첫번째는 파랑, 두번째는 초록
                        If j = 0 Then
                            pen_Header1 = pen_Line1
                        Else
                            pen_Header1 = pen_Line2
                        End If
                        '배경색지정 흰색 > 일반 추가 : 2011, 7, 26
                        If intLineCurrent Mod 2 = 0 Then
                            clBackColor.Color = Color.White
                        Else
                            If j = 0 Then
                                clBackColor.Color = Color.FromArgb(233, 245, 255)
                            Else
                                clBackColor.Color = Color.FromArgb(232, 255, 231)
                            End If
                        End If
                        rect = New RectangleF(XYPOS_X + sngPosX, sngPosY + (j * sngDanHeight), sngWidth, sngItemHigh)
                        '백그라운드 색상이 있을때 색칠하기
                        If clBackColor.Color.ToArgb <> Color.White.ToArgb Then
                            ev.Graphics.FillRectangle(clBackColor, CSng(rect.X + 0.1), CSng(rect.Y + 0.1), CSng(rect.Width - 0.2), CSng(rect.Height - 0.2))
                            aryFile.Add(New MyCode("FillRectangle", {intPageCountAll, clBackColor, CSng(rect.X + 0.1), CSng(rect.Y + 0.1), CSng(rect.Width - 0.2), CSng(rect.Height - 0.2)}))
                        End If
                        '데이터만큼 값 입력 및 글꼴 지정
                        fnt = fnt_Contents1
                        ev.Graphics.DrawString(strText, fnt, clForeColor, rect, strAlign)
                        aryFile.Add(New MyCode("DrawString", {intPageCountAll, strText, fnt, clForeColor, rect, strAlign}))

                        ev.Graphics.DrawLine(pen_Header1, rect.X + rect.Width, rect.Y, rect.X + rect.Width, rect.Y + rect.Height)
                        aryFile.Add(New MyCode("DrawLine", {intPageCountAll, pen_Header1, rect.X + rect.Width, rect.Y, rect.X + rect.Width, rect.Y + rect.Height}))
                    Next
                    '다음열로 넘어갈 위치값 추가
                    sngPosX += sngWidth
                End If
            Next
            '행별 갯수만큼 y위치값 증가
            sngPosY += sngItemHigh
            For i As Integer = 0 To intDualCount
                If i = 0 Then
                    ev.Graphics.DrawLine(pen_Dot1, XYPOS_X, sngPosY + (i * sngDanHeight), XYPOS_X + sngPosX, sngPosY + (i * sngDanHeight))
                    aryFile.Add(New MyCode("DrawLine", {intPageCountAll, pen_Dot1, XYPOS_X, sngPosY + (i * sngDanHeight), XYPOS_X + sngPosX, sngPosY + (i * sngDanHeight)}))
                Else
                    ev.Graphics.DrawLine(pen_Dot2, XYPOS_X, sngPosY + (i * sngDanHeight), XYPOS_X + sngPosX, sngPosY + (i * sngDanHeight))
                    aryFile.Add(New MyCode("DrawLine", {intPageCountAll, pen_Dot2, XYPOS_X, sngPosY + (i * sngDanHeight), XYPOS_X + sngPosX, sngPosY + (i * sngDanHeight)}))
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Closes a table. When blnPagingTF is True the group has ended, so the index moves to the next
    ''' group's first item and a subtotal row is drawn. The border, page number, print time and
    ''' signature line are always drawn, with sngTmepTitleHeight as the table top.
    ''' </summary>
    Private Sub fnPrintSum(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, ByVal blnPagingTF As Boolean, ByVal sngTmepTitleHeight As Single)
        Dim sngWidth As Single = 0              '셀의 넓이
        Dim sngPosX As Single = 0               '셀의 시작위치 X
        Dim rect As RectangleF                  '셀의 그려질 사각영역 지정
        Dim aryMyCode As New ArrayList   '드로우하기전에 먼저 그릇에 담아보자
        Dim strMyCode1 As String = "" : Dim strMyCode2 As String = "" : Dim strMyCode3 As String = ""
        Dim penLine As Pen                      '테이블 라인 펜
        If blnPagingTF Then
            ' Steps off the group's last item; for the last item in the list this moves the index
            ' to the item count plus one.
            intDataRowIndex += 1
            aryMyCode.Clear()
            strMyCode1 = "M;R;" & strFontName & ";12;1;-1;-16777216;"
            strMyCode2 = "M;L;" & strFontName & ";12;1;-1;-16777216;"
            If blnPrintSumTF Then
                ' VAT is taken as one eleventh of the taxed total, rounded by CInt. For example,
                ' taxed 11,000 and exempt 5,000 print exempt 5,000, taxable 10,000, VAT 1,000 and
                ' total 16,000.
                If blnPrintTaxSum = True Then
                    aryMyCode.Add(New MyCode("ooo|oo|ooo|oo|ooo|ooo|ooo|oo|oooo", {1, strMyCode2, "(" & intGoodsCount & "건)", strMyCode1, "면세:", strMyCode2, DF.fnFormatComma(intGoodsTotalD, 2), strMyCode1, "과세:", strMyCode2, DF.fnFormatComma(intGoodsTotalA - CInt(intGoodsTotalA / 11), 2), strMyCode1, "부가세:", strMyCode2, DF.fnFormatComma(CInt(intGoodsTotalA / 11), 2), strMyCode1, "합계:", strMyCode2, DF.fnFormatComma(intGoodsTotalA + intGoodsTotalD, 2)}))
                Else
                    aryMyCode.Add(New MyCode("ooooo|oooooooooooooooooo|oooooooooooooo", {1, strMyCode1, "", strMyCode2, "소계", strMyCode2, DF.fnFormatComma(intGoodsTotalA + intGoodsTotalD, 2) & "원 " & "(" & intGoodsCount & "건)"}))
                End If
            Else
                ' Without amount printing, only the number of item rows in the group is shown.
                aryMyCode.Add(New MyCode("ooooo|oooooooooooooooooo|oooooooooooooo", {1, strMyCode1, "", strMyCode2, "소계 ", strMyCode2, intGoodsCount & "건"}))
            End If
            For i As Integer = 0 To intDualCount
                If i = 0 Then
                    penLine = pen_Line1
                Else
                    penLine = pen_Line2
                End If
                '가로 폭을 지정한다 x좌표y좌표가로폭세로폭 : A4(210, 297)기준으로 한 값
                DF_PRINT.fnPrintTable(ev, aryMyCode, XYPOS_X, sngPosY + (i * sngDanHeight), A4_PRINT_WIDTH, sngItemHighHeader * aryMyCode.Count, penLine, True, True, False, 0, intPageCountAll, aryFile)
            Next
            sngPosY += (sngItemHighHeader * aryMyCode.Count)  '행별 갯수만큼 y위치값 증가
        End If
        For i As Integer = 0 To intDualCount
            '테두리를 그린다 x좌표y좌표가로폭세로폭 : A4(210, 297)기준으로 한 값
            If i = 0 Then
                ' These are the field pens, 0.4 mm thick, not the local reassigned inside
                ' pd_PrintPage_Deal.
                penLine = pen_Header1
            Else
                penLine = pen_Header2
            End If
            ' Border from the table top to the cursor. In the Dan 2 example, a top at 68 mm and a
            ' cursor at 136 after the subtotal give a 68 mm tall rectangle.
            ev.Graphics.DrawRectangle(penLine, XYPOS_X, sngTmepTitleHeight + (i * sngDanHeight), CSng(A4_PRINT_WIDTH), sngPosY - sngTmepTitleHeight)
            aryFile.Add(New MyCode("DrawRectangle", {intPageCountAll, penLine, XYPOS_X, sngTmepTitleHeight + (i * sngDanHeight), A4_PRINT_WIDTH, sngPosY - sngTmepTitleHeight}))
            '페이지 번호
            rect = New RectangleF(XYPOS_X, sngPosY + (i * sngDanHeight) + 2, A4_PRINT_WIDTH, 5)
            ev.Graphics.DrawString(intPageCurrent, fnt_Contents1, Brushes.Black, rect, strCenter)
            aryFile.Add(New MyCode("DrawString", {intPageCountAll, intPageCurrent, fnt_Contents1, Brushes.Black, rect, strCenter}))
            '출력왼쪽하단에 출력일시 인쇄
            If blnPrintNowDate = True Then
                ev.Graphics.DrawString(strPrintWhere & " 출력일시:" & DF.fnFormatDate(Now, DF.DateFormat.YYMMDD_HHMM), fnt_Contents1, Brushes.Black, rect, strNear)
                aryFile.Add(New MyCode("DrawString", {intPageCountAll, strPrintWhere & " 출력일시:" & DF.fnFormatDate(Now, DF.DateFormat.YYMMDD_HHMM), fnt_Contents1, Brushes.Black, rect, strNear}))
            End If
            ev.Graphics.DrawString("인수자           (인)   ", fnt_Contents1, Brushes.Black, rect, strFar)
            aryFile.Add(New MyCode("DrawString", {intPageCountAll, "인수자           (인)   ", fnt_Contents1, Brushes.Black, rect, strFar}))
        Next  '단의 수만큼
    End Sub
    ''' <summary>
    ''' Holds the result read from the preview dialog when it closes with OK; it stays empty
    ''' otherwise.
    ''' </summary>
    Property fnGetOutputDiv As String
        '라인선택의 결과값을 받아온다
        Get
            Return strOutputDiv
        End Get
        Set(value As String)
            strOutputDiv = value
        End Set
    End Property
End Class
