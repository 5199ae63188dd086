''' <summary>
''' Prints the rows of a DataGridView as an A4 table measured in millimetres, with a title, optional
''' header text, a column header row, page numbers and a footer. The constructors chain down to the
''' widest overload, which stores the settings and calls InintPrint to work out the row and page
''' counts, fonts, pens, alignment formats and the grid-to-paper width ratio. sbPrintDocument
''' (preview) and sbPriceDocumnetDirect (direct print) each build a PrintDocument wired to
''' pd_PrintPage and move the start position in by the printer's hard margins. pd_PrintPage runs
''' once per page and keeps its place between calls in currNo, PageLine and pageCount. After the
''' last page it resets them, so the same instance can preview or print again.
''' </summary>
Public Class DF_DATAGRID_PRINT
    ''' <summary>
    ''' Table widths in millimetres: the long side is used in landscape and the short side in
    ''' portrait, and all visible columns are scaled to fill exactly this width.
    ''' </summary>
    Const A4_SIDE_LONG = 257
    Const A4_SIDE_SHORT = 190

    ''' <summary>
    ''' Factor that turns grid pixel widths into millimetres, set in InintPrint as table width
    ''' divided by total visible column width; for example, 514 px of visible columns in landscape
    ''' gives 257 / 514 = 0.5, so a 100 px column prints 50 mm wide.
    ''' </summary>
    Private sngListToA4Rate As Single = 1

    Private strTitle As String = ""         '제목
    Private strTargetDate As String = ""    '대상날짜
    Private strPrintDate As String = ""     '출력날짜
    Private bWayWidth As Boolean = True     '방향 TRUE=가로
    Private strHearder As String = ""       '출력머리말 #추가
    Private strTail As String = ""          '출력꼬리말
    ''' <summary>
    ''' Declared as String but assigned a Boolean by the constructor, and read back through CBool in
    ''' pd_PrintPage.
    ''' </summary>
    Private blnFristColumnCenterTF As String = ""          '첫번째 컬럼 중앙정렬 여부
    Private blnAgreeTableTF As Boolean = False     '출력 내용 합치기 여부

    ''' <summary>
    ''' Set on the first page of a print job so the hard margins are read only once per job, and
    ''' cleared after the last page.
    ''' </summary>
    Private blnGapTF As Boolean = False     '프린트 간격 설정
    ''' <summary>
    ''' Hard margins come in hundredths of an inch, and multiplying by 0.254 gives millimetres, so
    ''' 25 becomes 6.35 mm.
    ''' </summary>
    Private sngPrintGapX As Single = 0      '좌우 간격
    Private sngPrintGapY As Single = 0      '상하 간격

    ''' <summary>
    ''' PerLine is the fixed number of row slots drawn on every page. PageLine counts rows already
    ''' printed on the current page, recNo is the last row index to print and currNo is the next
    ''' grid row to look at.
    ''' </summary>
    Private PerLine As Integer = 20         '한페이지당 출력갯수
    Private PageLine As Integer = 0         '한페이지의 출력라인 수
    Private allCount As Integer             '전체 페이지수
    Private pageCount As Integer = 1        '페이지카운트
    Private recNo As Integer = 0            '전체 리스트 수
    Private currNo As Integer = 0           '출력되는 갯수

    Private fnt_Title As Font               '제목 폰트
    Private fnt_Header As Font              '머리말 폰트
    Private fnt_Contents As Font            '내용 폰트
    Private pen_Header As Pen               '머리말 선
    Private pen_Line As Pen
    Private pen_Dot As Pen

    ''' <summary>
    ''' Shared by every data cell; its horizontal alignment is set again for each cell just before
    ''' drawing, and its vertical alignment stays centred.
    ''' </summary>
    Private strFormatAgin As New StringFormat         '출력순서 변경
    Private strCenter As New StringFormat             '중앙 정렬
    Private strFar As New StringFormat                '오른쪽 정렬
    Private strNear As New StringFormat               '왼쪽 정렬
    Private strAlign As New StringFormat              '기타
    ''' <summary>
    ''' Table origin in millimetres. InintPrint sets paper positions, and the print entry points
    ''' replace X and Y with values reduced by the hard margins because drawing coordinates start at
    ''' the printable area's corner.
    ''' </summary>
    Private XYPOS_CENTER As Single = 0      '중앙
    Private XYPOS_X As Single = 0           '시작위치 X
    Private XYPOS_Y As Single = 0           '시작위치 Y
    Private intTotalWidth As Integer = 0    '전체 길이
    ''' <summary>
    ''' Heights in millimetres: one data row, the column header row, and the full table (header plus
    ''' PerLine rows), which sets the length of the vertical grid lines and the outer frame.
    ''' </summary>
    Private sngItemHeight As Single = 8     '최소 높이
    Private sngItemHeightHearder As Single = 8   '헤더 높이
    Private sngHeight As Single = 0         '전체 높이
    Private sngWidth As Single = 0          '전체 길이

    Private strText As String = ""

    Private intHeaderRowCount As Integer = 1          '  헤더 행 갯수

    ''' <summary>
    ''' Kept private so an instance can only be made through the overloads that supply a grid.
    ''' </summary>
    Private Sub New() '클라스 생성

    End Sub

    ''' <summary>
    ''' Shortest overload: no header text and 8 mm rows.
    ''' </summary>
    Sub New(ByVal strInTitle As String, ByVal strInTargetDate As String, ByVal strInPrintDate As String, _
            ByVal bInWayWidth As Boolean, ByVal strInTail As String, ByVal TailImage As Image, _
            ByVal ListItem As DataGridView, ByVal intPagePerLine As Integer)
        Me.New(strInTitle, strInTargetDate, strInPrintDate, bInWayWidth, strInTail, TailImage, _
               "", ListItem, intPagePerLine, 8) '클라스 생성
    End Sub

    ''' <summary>
    ''' Same as the shortest overload, but with a chosen row height.
    ''' </summary>
    Sub New(ByVal strInTitle As String, ByVal strInTargetDate As String, ByVal strInPrintDate As String, _
    ByVal bInWayWidth As Boolean, ByVal strInTail As String, ByVal TailImage As Image, _
    ByVal ListItem As DataGridView, ByVal intPagePerLine As Integer, ByVal snItemHigh As Single)
        Me.New(strInTitle, strInTargetDate, strInPrintDate, bInWayWidth, strInTail, TailImage, _
               "", ListItem, intPagePerLine, snItemHigh) '클라스 생성
    End Sub

    ''' <summary>
    ''' Adds header text. The header row height starts equal to the data row height, and the first
    ''' column is left-aligned.
    ''' </summary>
    Sub New(ByVal strInTitle As String, ByVal strInTargetDate As String, ByVal strInPrintDate As String, _
ByVal bInWayWidth As Boolean, ByVal strInTail As String, ByVal TailImage As Image, _
ByVal strInHeader As String, ByVal ListItem As DataGridView, ByVal intPagePerLine As Integer, ByVal snItemHigh As Single)
        Me.New(strInTitle, strInTargetDate, strInPrintDate, bInWayWidth, strInTail, TailImage, _
               strInHeader, ListItem, intPagePerLine, snItemHigh, False, snItemHigh) '클라스 생성
    End Sub

    ''' <summary>
    ''' Adds first-column centring and a separate header height. It turns off the agreement table
    ''' and uses one header row.
    ''' </summary>
    Sub New(ByVal strInTitle As String, ByVal strInTargetDate As String, ByVal strInPrintDate As String, _
ByVal bInWayWidth As Boolean, ByVal strInTail As String, ByVal TailImage As Image, _
ByVal strInHeader As String, ByVal ListItem As DataGridView, ByVal intPagePerLine As Integer, ByVal snItemHigh As Single, ByVal FristColumnCenterTF As Boolean, ByVal ItemHighHeader As Single)
        Me.New(strInTitle, strInTargetDate, strInPrintDate, bInWayWidth, strInTail, TailImage, _
               strInHeader, ListItem, intPagePerLine, snItemHigh, FristColumnCenterTF, ItemHighHeader, False, 1) '클라스 생성
    End Sub

    ''' <summary>
    ''' Widest overload, which every other constructor ends in. A header row count above 1 turns on
    ''' grouped headers split at "_", and the ParamArray strings are passed on to DF_PRINT only when
    ''' AgreeTableTF is True.
    ''' </summary>
    Sub New(ByVal strInTitle As String, ByVal strInTargetDate As String, ByVal strInPrintDate As String, _
ByVal bInWayWidth As Boolean, ByVal strInTail As String, ByVal TailImage As Image, _
ByVal strInHeader As String, ByVal ListItem As DataGridView, ByVal intPagePerLine As Integer, _
ByVal snItemHigh As Single, ByVal FristColumnCenterTF As Boolean, ByVal ItemHighHeader As Single, _
ByVal AgreeTableTF As Boolean, ByVal pintHeaderRowCount As Integer, ByVal ParamArray AtreeTableHeader As String())

        strTitle = strInTitle
        strTargetDate = strInTargetDate
        strPrintDate = strInPrintDate
        bWayWidth = bInWayWidth
        strTail = strInTail
        strHearder = strInHeader    '#추가

        dgvList = ListItem
        PerLine = intPagePerLine

        sngItemHeight = snItemHigh
        blnFristColumnCenterTF = FristColumnCenterTF
        sngItemHeightHearder = ItemHighHeader

        blnAgreeTableTF = AgreeTableTF
        strAtreeTableHeader = AtreeTableHeader
        imgTail = TailImage

        intHeaderRowCount = pintHeaderRowCount

        ' Must run last, because it reads the grid, PerLine and both row heights stored above.
        Call InintPrint()

    End Sub

    ''' <summary>
    ''' Optional small image drawn in the footer near the right edge, on every page.
    ''' </summary>
    Private imgTail As Image
    Private dgvList As DataGridView
    Private strAtreeTableHeader() As String

    ''' <summary>
    ''' Derives every value pd_PrintPage needs from the grid and the stored settings; any failure is
    ''' rethrown with this method's tag.
    ''' </summary>
    Private Sub InintPrint()
        Try
            ' Last row index to print; the new-entry placeholder row, when shown, is left out.
            recNo = dgvList.Rows.Count - 1
            If dgvList.NewRowIndex >= 0 Then recNo -= 1

            ' Page count from the last row index; for example, 45 data rows give recNo 44, and
            ' with 20 per page that is floor(2.2) + 1 = 3 pages, while exactly 40 rows give recNo
            ' 39 and floor(1.95) + 1 = 2.
            allCount = Math.Floor(recNo / PerLine) + 1


            ' If the preferred bold fonts cannot be created, it tries regular fonts of the other
            ' family; if that fails too, the first error is rethrown.
            Try
                fnt_Title = New Font("바탕체", 20, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Header = New Font("바탕체", 10, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Contents = New Font("돋움체", 8, FontStyle.Regular, GraphicsUnit.Point)
            Catch ex As Exception
                Try
                    fnt_Title = New Font("돋움체", 20, FontStyle.Regular, GraphicsUnit.Point)
                    fnt_Header = New Font("돋움체", 10, FontStyle.Regular, GraphicsUnit.Point)
                    fnt_Contents = New Font("돋움체", 8, FontStyle.Regular, GraphicsUnit.Point)
                Catch ex2 As Exception

                    Throw New Exception("DF_DATAGRID_PRINT:InintPrint:0" & ex.Message & vbCrLf, ex)
                End Try
            End Try


            ' Pen widths are in millimetres because pd_PrintPage switches the page unit before
            ' drawing, giving a 0.4 mm frame and 0.1 mm grid lines.
            pen_Header = New Pen(Color.Black, 0.4)
            pen_Header.DashStyle = Drawing2D.DashStyle.Solid

            pen_Line = New Pen(Color.Black, 0.1)
            pen_Line.DashStyle = Drawing2D.DashStyle.Solid

            pen_Dot = New Pen(Color.Black, 0.1)
            pen_Dot.DashStyle = Drawing2D.DashStyle.Dot

            strCenter.Alignment = StringAlignment.Center
            strCenter.LineAlignment = StringAlignment.Center

            strFar.Alignment = StringAlignment.Far
            strFar.LineAlignment = StringAlignment.Center

            strNear.Alignment = StringAlignment.Near
            strNear.LineAlignment = StringAlignment.Center
            strFormatAgin.Alignment = StringAlignment.Center
            strFormatAgin.LineAlignment = StringAlignment.Center

            ' Only visible columns count toward the width being scaled, matching the columns
            ' pd_PrintPage draws.
            For i As Integer = 0 To dgvList.Columns.Count - 1
                If dgvList.Columns(i).Visible Then
                    intTotalWidth += dgvList.Columns(i).Width
                End If
            Next

            If dgvList.Rows.Count > 0 Then
                ' When the grid's header is taller or shorter than its first row, the printed
                ' header height is scaled in the same ratio, replacing the ItemHighHeader
                ' argument; for example, a 44 px header over 22 px rows with 8 mm rows gives 16
                ' mm. An empty grid keeps the argument.
                If dgvList.ColumnHeadersHeight = dgvList.Rows(0).Height Then

                Else
                    sngItemHeightHearder = sngItemHeight * dgvList.ColumnHeadersHeight / dgvList.Rows(0).Height

                End If

            End If

            ' Landscape layout; with 8 mm rows, 20 rows and an 8 mm header, the table is 8 * 20 +
            ' 8 = 168 mm tall. XYPOS_CENTER here is half of 257 plus the left offset, and
            ' pd_PrintPage recomputes it anyway.
            If bWayWidth Then
                sngListToA4Rate = A4_SIDE_LONG / intTotalWidth

                XYPOS_X = 20
                XYPOS_Y = 25
                XYPOS_CENTER = 128.5 + XYPOS_X
                sngHeight = sngItemHeight * PerLine + sngItemHeightHearder
                sngWidth = A4_SIDE_LONG

            Else
                sngListToA4Rate = A4_SIDE_SHORT / intTotalWidth

                XYPOS_X = 10
                XYPOS_Y = 35
                XYPOS_CENTER = 95 + XYPOS_X
                sngHeight = sngItemHeight * PerLine + sngItemHeightHearder
                sngWidth = A4_SIDE_SHORT


            End If

        Catch ex As Exception
            Throw New Exception("DF_DATAGRID_PRINT:InintPrint:2" & ex.Message & vbCrLf, ex)
        End Try

    End Sub

    ''' <summary>
    ''' 리스트 출력 : 설정 변경 및 출력화면 출력
    ''' </summary>
    Sub sbPrintDocument()
        ' Opens a maximised print preview; printing from the preview window sends pages through
        ' the same pd_PrintPage handler.
        Dim pd As New Printing.PrintDocument
        AddHandler pd.PrintPage, AddressOf pd_PrintPage  '프린트 Handle 준비

        Dim pDialog As New PrintDialog
        Try
            Dim pdView As New PrintPreviewDialog
            Dim icoView As System.Drawing.Icon = Nothing
            pd.DocumentName = strTitle.Trim
            ' Page orientation follows the same flag that picked the table width in InintPrint.
            pd.DefaultPageSettings.Landscape = bWayWidth

            pdView.Document = pd
            Try

                ' The window icon is loaded from the application folder, and any failure is
                ' ignored so the preview still opens.
                icoView = New System.Drawing.Icon(Application.StartupPath & "\icon.ico")
                pdView.Icon = icoView
            Catch ex As Exception

            End Try

            ' Moves the origin in by the hard margin so the table lands at 20/25 mm (landscape) or
            ' 10/35 mm (portrait) from the paper edge; for example, a HardMarginX of 25 gives 20 -
            ' 6.35 = 13.65 mm.
            If bWayWidth Then
                XYPOS_X = CDbl(20) - (pd.DefaultPageSettings.HardMarginX * 0.254)
                XYPOS_Y = CDbl(25) - (pd.DefaultPageSettings.HardMarginY * 0.254)
            Else
                XYPOS_X = CDbl(10) - (pd.DefaultPageSettings.HardMarginX * 0.254)
                XYPOS_Y = CDbl(35) - (pd.DefaultPageSettings.HardMarginY * 0.254)

            End If

            pdView.WindowState = FormWindowState.Maximized
            ' The preview renders every page through pd_PrintPage, and the state reset after the
            ' last page lets a later print from the preview start again at row 0.
            Dim result As DialogResult = pdView.ShowDialog
            If result = Windows.Forms.DialogResult.OK Then
            End If
            ' The preview and the icon are disposed here only on the normal path.
            pdView.Dispose()
            If icoView IsNot Nothing Then icoView.Dispose()
        Catch ex As Exception
            Throw New Exception("DF_DATAGRID_PRINT:sbPrintDocument:1" & ex.Message & vbCrLf, ex)
        End Try

    End Sub

    ''' <summary> 바로 출력: 설정창 디폴트가 프린트 설정</summary>
    Sub sbPriceDocumnetDirect()
        ' Prints straight to the default printer without a dialog.
        sbPriceDocumnetDirect(False)
    End Sub

    ''' <summary> 바로 출력 : 설정 선택</summary>
    Sub sbPriceDocumnetDirect(ByVal isPrintSettingTF As Boolean)
        Dim pd As New Printing.PrintDocument
        pd.DocumentName = strTitle.Trim
        pd.DefaultPageSettings.Landscape = bWayWidth

        Dim pDialog As New PrintDialog
        Dim pSet As New Printing.PrinterSettings()
        AddHandler pd.PrintPage, AddressOf pd_PrintPage  '프린트 Handle 준비

        Try

            ' With the dialog, margins are taken from the document's page settings before the
            ' dialog is shown, and nothing prints unless the user confirms.
            If isPrintSettingTF Then
                pDialog.Document = pd

                If bWayWidth Then
                    XYPOS_X = CDbl(20) - (pd.DefaultPageSettings.HardMarginX * 0.254)
                    XYPOS_Y = CDbl(25) - (pd.DefaultPageSettings.HardMarginY * 0.254)
                Else
                    XYPOS_X = CDbl(10) - (pd.DefaultPageSettings.HardMarginX * 0.254)
                    XYPOS_Y = CDbl(35) - (pd.DefaultPageSettings.HardMarginY * 0.254)
                End If

                If pDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    pd.Print()
                End If
            Else

                If bWayWidth Then
                    XYPOS_X = CDbl(20) - (pd.DefaultPageSettings.HardMarginX * 0.254)
                    XYPOS_Y = CDbl(25) - (pd.DefaultPageSettings.HardMarginY * 0.254)
                Else
                    XYPOS_X = CDbl(10) - (pd.DefaultPageSettings.HardMarginX * 0.254)
                    XYPOS_Y = CDbl(35) - (pd.DefaultPageSettings.HardMarginY * 0.254)

                End If

                ' No dialog: prints at once to the printer in the document's default settings.
                pd.Print()
            End If

        Catch ex As Exception

            Throw New Exception("DF_DATAGRID_PRINT:sbPriceDocumnetDirect:1" & ex.Message & vbCrLf, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Draws one page. It prints up to PerLine grid rows starting at currNo, then draws the header,
    ''' grid lines, frame and footer once per page, and sets HasMorePages from whether rows remain.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Try
            Dim sngTemp As Single = 0              '한칸의 가로값
            Dim sngTempWidth As Single = 0         '현재까지의 길이
            Dim sngTempHeight As Single = 0        '현재까지의 세로 길이

            If Not blnGapTF Then
                sngPrintGapX = ev.PageSettings.HardMarginX * 0.254
                sngPrintGapY = ev.PageSettings.HardMarginY * 0.254
                blnGapTF = True
            End If


            ' Horizontal centre of the table, used for the title and the page number.
            XYPOS_CENTER = XYPOS_X + sngWidth / 2

            ' From here on, coordinates, sizes and pen widths are in millimetres, while font sizes
            ' stay in points.
            ev.Graphics.PageUnit = GraphicsUnit.Millimeter


            ' currNo moves past every row, but PageLine counts only real rows, so the new-entry
            ' row never uses a slot.
            Do While PageLine < PerLine And currNo <= recNo
                If Not dgvList.Rows(currNo).IsNewRow Then
                    Dim r As RectangleF
                    If currNo = 0 And PageLine = 0 Then
                        '제목 출력 
                        ev.Graphics.DrawString(strTitle, fnt_Title, Brushes.Black, XYPOS_CENTER, XYPOS_Y - 8, strCenter)
                        '대상자
                        ev.Graphics.DrawString(strTargetDate, fnt_Header, Brushes.Black, _
                                               (XYPOS_X + sngWidth), (XYPOS_Y - 3), strFar)
                        '머리말
                        ev.Graphics.DrawString(strHearder, fnt_Header, Brushes.Black, XYPOS_X, _
                                               (XYPOS_Y - 3), strNear)


                        ' The agreement table is anchored at the table's right edge, 28 mm above
                        ' its top.
                        If blnAgreeTableTF Then
                            Dim prt As New DF_PRINT(ev)
                            prt.fnPrintAgreeTable(ev, (XYPOS_X + sngWidth), (XYPOS_Y - 28), strAtreeTableHeader)
                        End If


                    End If

                    sngTempHeight = 0
                    sngTemp = 0
                    sngTempWidth = 0

                    ' As used below, brushText carries the cell background used for the fill and
                    ' brushBack is the black text brush.
                    Dim brushText As New SolidBrush(Color.White)
                    Dim brushBack As New SolidBrush(Color.Black)
                    For i As Integer = 0 To dgvList.Columns.Count - 1

                        If dgvList.Columns(i).Visible Then

                            ' Column width on paper in millimetres.
                            sngTemp = dgvList.Columns(i).Width * sngListToA4Rate

                            Select Case dgvList.Columns(i).CellType.Name
                                Case "DataGridViewTextBoxCell"
                                Case "DataGridViewImageCell"
                            End Select

                            ' An empty cell prints as an empty string.
                            If dgvList.Rows(currNo).Cells(i).Value Is Nothing Then
                                strText = ""
                            Else
                                strText = dgvList.Rows(currNo).Cells(i).Value.ToString()
                                strText = DF.fnFormatEnterRestore(strText)
                            End If
                            brushBack.Color = Color.Black
                            ' The fill colour comes from the cell's inherited style, so row and
                            ' column styles count as well.
                            brushText.Color = dgvList.Rows(currNo).Cells(i).InheritedStyle.BackColor

                            ' The first column ignores the grid's alignment and is either centred
                            ' or left-aligned as set at construction; the other columns map the
                            ' grid's left, centre and right to Near, Center and Far.
                            If i = 0 Then
                                If CBool(blnFristColumnCenterTF) Then
                                    strFormatAgin.Alignment = StringAlignment.Center
                                Else
                                    strFormatAgin.Alignment = StringAlignment.Near
                                End If
                            Else

                                Select Case dgvList.Rows(currNo).Cells(i).InheritedStyle.Alignment
                                    Case DataGridViewContentAlignment.TopCenter, _
                                      DataGridViewContentAlignment.MiddleCenter, _
                                     DataGridViewContentAlignment.BottomCenter
                                        strFormatAgin.Alignment = StringAlignment.Center
                                    Case DataGridViewContentAlignment.TopRight, _
                                     DataGridViewContentAlignment.MiddleRight, _
                                     DataGridViewContentAlignment.BottomRight
                                        strFormatAgin.Alignment = StringAlignment.Far
                                    Case DataGridViewContentAlignment.BottomLeft, _
                                     DataGridViewContentAlignment.MiddleLeft, _
                                     DataGridViewContentAlignment.TopLeft
                                        strFormatAgin.Alignment = StringAlignment.Near
                                    Case Else
                                        strFormatAgin.Alignment = StringAlignment.Center
                                End Select

                            End If

                            If sngTemp > 0 Then
                                ' Cell box below the header; for example, the fourth row on a page
                                ' (PageLine 3) with 8 mm rows, a 16 mm header and Y 25 starts at
                                ' 25 + 16 + 24 = 65 mm.
                                r = New RectangleF(XYPOS_X + sngTempWidth, XYPOS_Y + _
                                 (PageLine * sngItemHeight + sngItemHeightHearder), sngTemp, sngItemHeight)

                                ' White backgrounds are not filled. Coloured ones are inset by 0.1
                                ' mm on each side so the grid lines stay visible.
                                If brushText.Color.ToArgb <> Color.White.ToArgb Then
                                    ev.Graphics.FillRectangle(brushText, r.X + 0.1F, r.Y + 0.1F, r.Width - 0.2F, r.Height - 0.2F)

                                End If


                                Select Case dgvList.Columns(i).CellType.Name
                                    Case "DataGridViewTextBoxCell"
                                        ' Text with line breaks is always drawn at 8 pt and wraps
                                        ' inside the cell box.
                                        If InStr(strText, vbCrLf) > 0 Then
                                            Using fntCell As New Font("돋움체", 8, FontStyle.Regular, GraphicsUnit.Point)
                                                ev.Graphics.DrawString(strText, fntCell, brushBack, r, strFormatAgin)
                                            End Using
                                        Else
                                            ' Font size is chosen from cell width against the
                                            ' text's byte count in the default encoding, so
                                            ' double-byte characters count twice; for 10 bytes, a
                                            ' 30 mm cell (over 17) gets 8 pt, a 15 mm cell (over
                                            ' 12) gets 7 pt and a 10 mm cell gets 6 pt.
                                            If sngTemp > System.Text.Encoding.Default.GetByteCount(strText) * 1.7 Then
                                                Using fntCell As New Font("돋움체", 8, FontStyle.Regular, GraphicsUnit.Point)
                                                    ev.Graphics.DrawString(strText, fntCell, brushBack, r, strFormatAgin)
                                                End Using
                                            ElseIf sngTemp > System.Text.Encoding.Default.GetByteCount(strText) * 1.2 Then
                                                Using fntCell As New Font("돋움체", 7, FontStyle.Regular, GraphicsUnit.Point)
                                                    ev.Graphics.DrawString(strText, fntCell, brushBack, r, strFormatAgin)
                                                End Using
                                            Else
                                                Using fntCell As New Font("돋움체", 6, FontStyle.Regular, GraphicsUnit.Point)
                                                    ev.Graphics.DrawString(strText, fntCell, brushBack, r, strFormatAgin)
                                                End Using

                                            End If

                                        End If

                                    Case "DataGridViewImageCell"
                                        If dgvList.Rows(currNo).Cells(i).Value IsNot Nothing Then
                                            ' Images are drawn at their own physical size, 2 mm in
                                            ' from the cell's top-left corner, and are not scaled
                                            ' to the cell.
                                            ev.Graphics.DrawImage(CType(dgvList.Rows(currNo).Cells(i).Value, Image), r.X + 2, r.Y + 2)
                                        End If
                                End Select

                                ' Only visible columns with a positive width move the next cell to
                                ' the right.
                                sngTempWidth += sngTemp

                            End If
                        End If


                    Next
                    brushText.Dispose()
                    brushBack.Dispose()

                    ' The header, grid lines, frame and footer are drawn once per page, right
                    ' after that page's first row.
                    If PageLine = 0 Then
                        Dim sngTempWidthSum As Single = 0


                        ' 해더출력
                        sngTemp = 0
                        sngTempWidth = 0
                        ' Holds the prefix before "_" of the current group, so the spanning label
                        ' is drawn only at a group's first column.
                        Dim StrPrevGroup As String = ""
                        For j As Integer = 0 To dgvList.Columns.Count - 1

                            sngTemp = dgvList.Columns(j).Width * sngListToA4Rate
                            strText = dgvList.Columns(j).HeaderText


                            If dgvList.Columns(j).Visible Then
                                If intHeaderRowCount > 1 Then
                                    ' A header with no "_" takes the full header height, because
                                    ' setting the span sum to its own width selects the
                                    ' full-height box below.
                                    If strText.Split("_").Length = 1 Then
                                        sngTempWidthSum = sngTemp

                                    Else
                                        ' At a new group, the widths of the following columns are
                                        ' added while their prefix matches; for example,
                                        ' "Score_Math" and "Score_Eng" at 40 mm each give 80 mm,
                                        ' and "Score" is centred across that width in the top half
                                        ' of the header.
                                        If StrPrevGroup <> strText.Split("_")(0) Then

                                            StrPrevGroup = strText.Split("_")(0)
                                            sngTempWidthSum = sngTemp

                                            For k As Integer = j + 1 To dgvList.Columns.Count - 1
                                                If StrPrevGroup = dgvList.Columns(k).HeaderText.Split("_")(0) Then
                                                    sngTempWidthSum += dgvList.Columns(k).Width * sngListToA4Rate
                                                Else
                                                    Exit For
                                                End If

                                            Next

                                            ' A group of one column draws no top-half label, so it
                                            ' falls through to the full-height box with only its
                                            ' last segment shown.
                                            If sngTemp = sngTempWidthSum Then
                                            Else
                                                r = New RectangleF(XYPOS_X + sngTempWidth, XYPOS_Y, _
                      sngTempWidthSum, sngItemHeightHearder / 2)
                                                If sngTempWidthSum > 0 Then
                                                    ' The group label drops by 2 pt unless the span is
                                                    ' more than twice its byte count, then gets a left
                                                    ' divider and a rule under the top half.
                                                    If sngTempWidthSum > System.Text.Encoding.Default.GetByteCount(StrPrevGroup) * 2 Then
                                                        ev.Graphics.DrawString(StrPrevGroup, fnt_Header, Brushes.Black, r, strCenter)
                                                    Else
                                                        Using fntGroup As New Font(fnt_Header.FontFamily, fnt_Header.Size - 2, fnt_Header.Style)
                                                            ev.Graphics.DrawString(StrPrevGroup, fntGroup, Brushes.Black, r, strCenter)
                                                        End Using
                                                    End If

                                                    ev.Graphics.DrawLine(pen_Line, XYPOS_X + sngTempWidth, XYPOS_Y, XYPOS_X + sngTempWidth, _
                                                          XYPOS_Y + r.Height)
                                                    ev.Graphics.DrawLine(pen_Line, r.X, r.Y + r.Height, r.X + r.Width, _
                                                         r.Y + r.Height)
                                                End If


                                            End If

                                        End If

                                    End If

                                    ' Full-height box when the column's width equals the current
                                    ' span, otherwise the lower half under a group label.
                                    If sngTemp = sngTempWidthSum Then
                                        r = New RectangleF(XYPOS_X + sngTempWidth, XYPOS_Y, sngTemp, sngItemHeightHearder)

                                    Else
                                        r = New RectangleF(XYPOS_X + sngTempWidth, XYPOS_Y _
                                                                                   + (sngItemHeightHearder / 2), _
                            sngTemp, sngItemHeightHearder / 2)

                                    End If
                                    If sngTemp > 0 Then
                                        ' Only the text after the last "_" is printed as the
                                        ' column's own label, and it is shrunk by 2 pt unless the
                                        ' width is more than four times its byte count.
                                        strText = strText.Split("_")(strText.Split("_").Length - 1)
                                        If sngTemp > System.Text.Encoding.Default.GetByteCount(strText) * 4 Then
                                            ev.Graphics.DrawString(strText, fnt_Header, Brushes.Black, r, strCenter)
                                        Else
                                            Using fntHeaderSmall As New Font(fnt_Header.FontFamily, fnt_Header.Size - 2, fnt_Header.Style)
                                                ev.Graphics.DrawString(strText, fntHeaderSmall, Brushes.Black, r, strCenter)
                                            End Using
                                        End If
                                        ' Vertical divider from the label top to the table bottom,
                                        ' plus a double rule 0.4 mm apart under the label.
                                        ev.Graphics.DrawLine(pen_Line, XYPOS_X + sngTempWidth, r.Y, XYPOS_X + sngTempWidth, _
                                                 XYPOS_Y + sngHeight)
                                        ev.Graphics.DrawLine(pen_Line, r.X, r.Y + r.Height - 0.4F, r.X + r.Width, _
                            r.Y + r.Height - 0.4F)
                                        ev.Graphics.DrawLine(pen_Line, r.X, r.Y + r.Height, r.X + r.Width, _
                              r.Y + r.Height)

                                    End If

                                    sngTempWidth += sngTemp
                                Else

                                    ' Single-row header: the box sits 0.5 mm lower, and the text
                                    ' switches to regular 3 pt smaller unless the width is more
                                    ' than twice its byte count.
                                    r = New RectangleF(XYPOS_X + sngTempWidth, XYPOS_Y + 0.5, sngTemp, sngItemHeightHearder)
                                    If sngTemp > 0 Then
                                        sngTempHeight = 0
                                        strText = dgvList.Columns(j).HeaderText
                                        If sngTemp > System.Text.Encoding.Default.GetByteCount(strText) * 2 Then
                                            ev.Graphics.DrawString(strText, fnt_Header, Brushes.Black, r, strCenter)
                                        Else
                                            Using fntHeaderSmall As New Font(fnt_Header.FontFamily, fnt_Header.Size - 3, FontStyle.Regular)
                                                ev.Graphics.DrawString(strText, fntHeaderSmall, Brushes.Black, r, strCenter)
                                            End Using
                                        End If

                                        ' Draws the vertical divider at the column's left edge
                                        ' down the whole table; the right edge comes from the next
                                        ' column or the frame.
                                        ev.Graphics.DrawLine(pen_Line, XYPOS_X + sngTempWidth, XYPOS_Y, XYPOS_X + sngTempWidth, _
                                                 XYPOS_Y + sngHeight)

                                        sngTempWidth += sngTemp
                                    End If

                                End If
                            End If


                        Next

                        '기본라인출력 

                        sngTempHeight = 0

                        ' Draws a double rule under the header, 0.5 mm apart, then a line under
                        ' every row slot except the last, whose bottom is the frame.
                        ev.Graphics.DrawLine(pen_Line, XYPOS_X, XYPOS_Y + sngTempHeight + sngItemHeightHearder - 0.5F, XYPOS_X + _
                                             sngWidth, XYPOS_Y + sngTempHeight + sngItemHeightHearder - 0.5F)
                        sngTempHeight += sngItemHeightHearder

                        ev.Graphics.DrawLine(pen_Line, XYPOS_X, XYPOS_Y + sngTempHeight, XYPOS_X + sngWidth, XYPOS_Y + sngTempHeight)


                        ' Rules are drawn for all PerLine slots even when the page has fewer rows,
                        ' so every page has the same grid.
                        For j As Integer = 1 To PerLine - 1
                            sngTempHeight += sngItemHeight
                            ev.Graphics.DrawLine(pen_Line, XYPOS_X, XYPOS_Y + sngTempHeight, XYPOS_X + sngWidth, XYPOS_Y + sngTempHeight)

                        Next

                        ' Draws the heavier outer frame around the header and all row slots.
                        ev.Graphics.DrawRectangle(pen_Header, XYPOS_X, XYPOS_Y, sngWidth, sngHeight)

                        ' 페이지 출력 
                        ev.Graphics.DrawString(pageCount & " / " & allCount, fnt_Contents, Brushes.Black _
                                               , XYPOS_CENTER, (XYPOS_Y + sngHeight + 3), strCenter)

                        ' The footer line is 3 mm below the frame: the page number in the centre,
                        ' the print date at the left and the tail text at the right, with the
                        ' optional 10 x 5 mm image 18 mm in from the right edge.
                        If imgTail IsNot Nothing Then
                            r = New RectangleF(XYPOS_X + sngWidth - 18, (XYPOS_Y + sngHeight + 0.5), 10, 5)
                            ev.Graphics.DrawImage(imgTail, r)
                        End If
                        ev.Graphics.DrawString(strTail, fnt_Contents, Brushes.Black _
                                       , (XYPOS_X + sngWidth), (XYPOS_Y + sngHeight + 3), strFar)

                        ev.Graphics.DrawString(strPrintDate, fnt_Contents, Brushes.Black _
                                               , XYPOS_X, (XYPOS_Y + sngHeight + 3), strNear)
                    End If

                    PageLine += 1
                End If
                currNo += 1

            Loop


            ' When rows remain, the next call starts a new page; resetting PageLine makes it draw
            ' the header again.
            If currNo <= recNo Then
                pageCount += 1
                PageLine = 0
                ev.HasMorePages = True
            Else
                ' When the job ends, the position state is reset and the row and page counts are
                ' read again from the grid, so the next preview or print starts at row 0 and
                ' includes rows added since.
                ev.HasMorePages = False
                blnGapTF = False
                allCount = 0
                PageLine = 0
                pageCount = 1
                currNo = 0
                recNo = dgvList.Rows.Count - 1
                If dgvList.NewRowIndex >= 0 Then recNo -= 1

                allCount = Math.Floor(recNo / PerLine) + 1
            End If

        Catch ex As Exception
            ' Any drawing error is rethrown with this tag and the original exception kept as the
            ' inner exception.
            Throw New Exception("DF_DATAGRID_PRINT:RealPrint:1" & ex.Message & vbCrLf, ex)

        End Try
    End Sub

End Class
