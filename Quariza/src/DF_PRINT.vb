' Draws report elements onto a printed page: tables built from a ListView or from coded text rows,
' aligned strings, framed text, cut lines, sign-off boxes and a small bar chart. The constructor
' takes the page's PrintPageEventArgs, switches its Graphics to millimetres and builds the fonts,
' pens and StringFormats that the instance methods draw with and the getters hand out. Each
' instance method also takes its own PrintPageEventArgs and draws on that, but the millimetre unit
' is set only on the Graphics given to the constructor. The shared fnPrintTable needs no instance:
' it lays out a table from an ArrayList of MyCode rows in two passes, backgrounds first and then
' lines and text, and logs every drawing call into aryFile. Every method rethrows a failure as a
' new Exception whose message starts with the class and method name, with the original kept as the
' inner exception.
Imports System.Drawing.Printing

''' <summary>
''' The parameterless constructor is private, so an instance can only be made with a
''' PrintPageEventArgs, which guarantees that the fonts and pens below are built before any instance
''' method runs.
''' </summary>
Public Class DF_PRINT

#Region "변수 및 enum"
    '작은 상하기준선 사이 거리
    Public Const A4_SIDE_LONG As Integer = 257

    '작은 상하기준선 사이 거리
    Public Const A4_SIDE_SHORT As Integer = 190


    '제조
    Private fnt_Title As Font
    '이름
    Private fnt_Header As Font
    '값
    Private fnt_Contents As Font
    '값
    Private fnt_ContentsSmall As Font


    '눙껌한 선
    Private pen_Header As Pen
    '가는선
    Private pen_Line As Pen
    '점선
    Private pen_Dot As Pen

    '중앙
    Private strCenter As New StringFormat
    '오른쪽
    Private strFar As New StringFormat
    '왼쪽
    Private strNear As New StringFormat

    '정렬
    Private strAlign As New StringFormat

    ''' <summary>
    ''' Holds the event args passed to the constructor, which InintPrint uses to set the page unit.
    ''' The drawing methods declare their own ev parameter, which hides this field inside them.
    ''' </summary>
    Private ev As Printing.PrintPageEventArgs

    ''' <summary>
    ''' Six image slots, 0 to 5. fnPrintLevelGraph draws slots 0 to 3 as the bars of its chart, so
    ''' those slots must hold images before it runs.
    ''' </summary>
    Private GraphImage(5) As Image

#End Region


    ''' <summary>
    ''' Must run after ev is assigned, because its first step reads ev.Graphics. A null ev fails
    ''' here and surfaces as the wrapped exception below.
    ''' </summary>
    Private Sub InintPrint()
        Try

            ' From here on, coordinates and pen widths on this Graphics are millimetres.
            ' A4_SIDE_LONG and A4_SIDE_SHORT, and all the offsets in the drawing methods such as
            ' 0.5, 6 or 15, are therefore millimetre values, while font sizes stay in points
            ' because each Font names GraphicsUnit.Point.
            ev.Graphics.PageUnit = GraphicsUnit.Millimeter

            '폰트 설장
            fnt_Title = New Font("굴림", 20, FontStyle.Bold, GraphicsUnit.Point)
            ' Header and contents share the same size and differ only in weight. The small
            ' contents font is two points smaller.
            fnt_Header = New Font("굴림", 9, FontStyle.Bold, GraphicsUnit.Point)
            fnt_Contents = New Font("굴림", 9, FontStyle.Regular, GraphicsUnit.Point)
            fnt_ContentsSmall = New Font("굴림", 7, FontStyle.Regular, GraphicsUnit.Point)

            '펜설정
            pen_Header = New Pen(Color.Black, 0.4)
            ' The header pen is four times as thick as the line pen (0.4 mm against 0.1 mm). It is
            ' used for bold table borders and is returned by fnGetPan_Hearder.
            pen_Header.DashStyle = Drawing2D.DashStyle.Solid

            pen_Line = New Pen(Color.Black, 0.1)
            pen_Line.DashStyle = Drawing2D.DashStyle.Solid

            pen_Dot = New Pen(Color.Black, 0.1)
            ' The dot pen is the same thickness as the line pen and differs only in dash style.
            ' fnPrintCutLine draws with it.
            pen_Dot.DashStyle = Drawing2D.DashStyle.Dot

            ' All three shared formats centre text vertically and differ only in horizontal
            ' placement. Callers that need top or bottom placement build their own StringFormat
            ' instead.
            strCenter.Alignment = StringAlignment.Center
            strCenter.LineAlignment = StringAlignment.Center

            strFar.Alignment = StringAlignment.Far
            strFar.LineAlignment = StringAlignment.Center

            strNear.Alignment = StringAlignment.Near
            strNear.LineAlignment = StringAlignment.Center
        Catch ex As Exception
            ' Failures while building fonts or pens, including a null ev, are rethrown with this
            ' prefix and the original exception kept as the inner one.
            Throw New Exception("DF_PRINT:InintPrint:0" & ex.Message & vbNewLine, ex)
        End Try
    End Sub


    ''' <summary>
    ''' 기본생성자
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub New()

    End Sub


    ''' <summary>
    ''' EventArgs 설정
    ''' </summary>
    ''' <param name="inEv"></param>
    ''' <remarks></remarks>
    Sub New(ByVal inEv As Printing.PrintPageEventArgs)
        ' The field must be set before InintPrint is called, because InintPrint reads ev.Graphics.
        ev = inEv
        ' Builds the shared fonts, pens and formats once per instance. Reusing an instance for a
        ' later page keeps these objects, but the page unit was set only on this ev's Graphics.
        Call InintPrint()
    End Sub

#Region "프린트 - 이벤트 아규먼트를 입려받는다 파라매타이기 때문"

    ''' <summary>
    ''' 테이블 인쇄
    ''' </summary>
    ''' <param name="ev"></param>
    ''' <param name="lvList"></param>
    ''' <param name="sngStartX"></param>
    ''' <param name="sngStartY"></param>
    ''' <param name="sngWidth"></param>
    ''' <param name="sngRowHigh"></param>
    ''' <param name="strFirstColumnAgin"></param>
    ''' <remarks></remarks>
    Sub fnPrintTable(ByVal ev As Printing.PrintPageEventArgs,
                     ByVal lvList As Quariza.VistaList,
                     ByVal sngStartX As Single, _
                     ByVal sngStartY As Single, _
                     ByVal sngWidth As Single, _
                     ByVal sngRowHigh As Single, _
                     ByVal strFirstColumnAgin As StringAlignment,
                     Optional sngFontSizePlus As Single = 0,
                     Optional isBlodOutLineTF As Boolean = True)


        '사이즈 체크
        If lvList.Items.Count = 0 Then Exit Sub


        ' The column widths and the running x offset are recomputed for each column of the header
        ' and again for each data row.
        Dim sngColumeWidth As Single = 0
        Dim sngColumeWidthAll As Single = 0

        Dim sngHeight As Single
        Dim sngRowHeight As Single
        Dim sngRowWidth As Single
        Dim strText As String = ""

        Dim sngWidth_Rate As Single = 1


        Dim intWidthTotal As Integer = 0
        Dim sngContentImageHeight As Single = 0
        Dim strTitle As String = ""
        Dim strim As New StringFormat

        '길이 총 길이 계산
        For i As Integer = 0 To lvList.Columns.Count - 1

            ' The ListView's on-screen column widths are summed so that each column keeps its
            ' share of the printed width.
            intWidthTotal = intWidthTotal + lvList.Columns(i).Width

        Next

        ' Worked example: columns of 100, 200 and 100 give a total of 400. With sngWidth 190 the
        ' rate is 0.475, so the printed columns are 47.5, 95 and 47.5 wide.
        sngWidth_Rate = sngWidth / intWidthTotal

        Try

            '한줄만 그리므로 
            sngHeight = sngRowHigh * (lvList.Items.Count + 1)
            ' The table is (item count + 1) rows tall, one header row plus one per item. For
            ' example, 3 items with sngRowHigh 6 give a height of 24.
            sngContentImageHeight = sngStartY
            sngColumeWidth = 0
            sngColumeWidthAll = 0

            '헤더
            For i As Integer = 0 To lvList.Columns.Count - 1

                ' A column with width 0 in the ListView scales to 0, is skipped by the test below
                ' and adds nothing to the x offset, so it disappears from the print.
                sngColumeWidth = lvList.Columns(i).Width * sngWidth_Rate
                strTitle = lvList.Columns(i).Text

                If sngColumeWidth > 0 Then
                    '사각만들기
                    Dim rect As New RectangleF(sngStartX + sngColumeWidthAll, sngStartY, sngColumeWidth, sngRowHigh)

                    '폰트 크기 맞추어서 그리기
                    If sngColumeWidth > System.Text.Encoding.Default.GetByteCount(strTitle) * 1.7 And sngRowHigh >= 5 Then
                        ' Header font size is chosen by comparing the column width with the
                        ' title's byte count under the system default encoding, so characters that
                        ' take more bytes count as wider. Example: a 10-byte title gives
                        ' thresholds of 17 and 12. A width of 20 with rows at least 5 high uses
                        ' 8pt, a width of 15 uses 7pt, and anything narrower uses 6pt, each plus
                        ' sngFontSizePlus.
                        Using fnt As New Font("굴림", 8 + sngFontSizePlus, FontStyle.Bold, GraphicsUnit.Point)
                            ev.Graphics.DrawString(strTitle, fnt, Brushes.Black, rect, strCenter)
                        End Using
                    ElseIf sngColumeWidth > System.Text.Encoding.Default.GetByteCount(strTitle) * 1.2 Then
                        Using fnt As New Font("굴림", 7 + sngFontSizePlus, FontStyle.Bold, GraphicsUnit.Point)
                            ev.Graphics.DrawString(strTitle, fnt, Brushes.Black, rect, strCenter)
                        End Using
                    Else
                        Using fnt As New Font("굴림", 6 + sngFontSizePlus, FontStyle.Bold, GraphicsUnit.Point)
                            ev.Graphics.DrawString(strTitle, fnt, Brushes.Black, rect, strCenter)
                        End Using
                    End If

                    ' Each column's right-edge divider runs the full table height, through the
                    ' header and all data rows. The last one coincides with the outer border.
                    ev.Graphics.DrawLine(pen_Line, sngStartX + sngColumeWidthAll + sngColumeWidth, sngStartY, sngStartX + sngColumeWidthAll + sngColumeWidth, sngStartY + sngHeight)
                End If

                ' The running x offset advances by the scaled width, so each column starts where
                ' the previous one ended.
                sngColumeWidthAll = sngColumeWidthAll + sngColumeWidth

            Next

            '데이타 부분

            sngContentImageHeight = 0

            '위에 줄 긋기
            ev.Graphics.DrawLine(pen_Line, sngStartX, sngStartY + sngRowHigh - 0.5F, sngStartX + sngWidth, sngStartY + sngRowHigh - 0.5F)

            ' Draws a rule under every data row except the last. Together with the line just
            ' above, which sits 0.5 higher, this leaves a pair of lines under the header. The
            ' bottom edge comes from the border rectangle.
            For i As Integer = 0 To lvList.Items.Count - 1


                sngContentImageHeight = sngContentImageHeight + sngRowHigh

                ev.Graphics.DrawLine(pen_Line, sngStartX, sngStartY + sngContentImageHeight, sngStartX + sngWidth, sngStartY + sngContentImageHeight)

            Next

            '테두리
            If isBlodOutLineTF Then
                ' The bold header pen is used by default. Passing isBlodOutLineTF as False draws
                ' the border with the thin line pen.
                ev.Graphics.DrawRectangle(pen_Header, sngStartX, sngStartY, sngWidth, sngHeight)
            Else
                ev.Graphics.DrawRectangle(pen_Line, sngStartX, sngStartY, sngWidth, sngHeight)
            End If


            '값
            Dim sb As New SolidBrush(Color.Black)
            ' A single StringFormat is reused for every cell. Only Alignment changes per cell, and
            ' vertical centring stays fixed.
            strim.LineAlignment = StringAlignment.Center

            ' Each item's row position comes from its Index, not from loop order. Each item must
            ' have at least as many SubItems as there are columns, or the read below fails and the
            ' failure is wrapped.
            For Each lvListitem As ListViewItem In lvList.Items

                sngColumeWidth = 0
                sngColumeWidthAll = 0

                '데이타
                For i As Integer = 0 To lvList.Columns.Count - 1

                    sngColumeWidth = lvList.Columns(i).Width * sngWidth_Rate
                    strText = lvListitem.SubItems(i).Text
                    ' Each cell is drawn in its own sub-item's ForeColor, taken from the ListView.
                    sb.Color = lvListitem.SubItems(i).ForeColor

                    '첫번째 컬럼 정렬
                    If i = 0 Then
                        ' The first column ignores its ListView alignment and uses the caller's
                        ' strFirstColumnAgin. Every other column maps the column's TextAlign, and
                        ' any value not listed is centred.
                        strim.Alignment = strFirstColumnAgin
                    Else
                        Select Case lvList.Columns(i).TextAlign
                            Case Windows.Forms.HorizontalAlignment.Center
                                strim.Alignment = StringAlignment.Center
                            Case Windows.Forms.HorizontalAlignment.Left
                                strim.Alignment = StringAlignment.Near
                            Case Windows.Forms.HorizontalAlignment.Right
                                strim.Alignment = StringAlignment.Far
                            Case Else
                                strim.Alignment = StringAlignment.Center
                        End Select
                    End If

                    '값 그려주기
                    If sngColumeWidth > 0 Then

                        '사각만들기
                        Dim rect As New RectangleF(sngStartX + sngColumeWidthAll, sngStartY + (lvListitem.Index + 1) * sngRowHigh, sngColumeWidth, sngRowHigh)

                        '폰트 바이트 1개당 폰트 사이즈 법칙을 상수 1.7 곱한다 이것은 경험치임
                        '폰트 크기 맞추어서 그리기
                        If sngColumeWidth > System.Text.Encoding.Default.GetByteCount(strText) * 1.7 And sngRowHigh >= 5 Then
                            ' The data cells use the same width-against-bytes test as the header,
                            ' but step down 8, 6 and 5 points in a different font. The smallest
                            ' size is chosen when the column is no wider than 1.2 times the byte
                            ' count.
                            Using fnt As New Font("돋움체", 8 + sngFontSizePlus, FontStyle.Regular, GraphicsUnit.Point)
                                ev.Graphics.DrawString(strText, fnt, sb, rect, strim)
                            End Using
                        ElseIf sngColumeWidth > System.Text.Encoding.Default.GetByteCount(strText) * 1.2 Then
                            Using fnt As New Font("돋움체", 6 + sngFontSizePlus, FontStyle.Regular, GraphicsUnit.Point)
                                ev.Graphics.DrawString(strText, fnt, sb, rect, strim)
                            End Using
                        Else

                            '성명확인서인경우 2줄인경우가 있어서 이부분 수정함
                            Using fnt As New Font("돋움체", 5 + sngFontSizePlus, FontStyle.Regular, GraphicsUnit.Point)
                                ev.Graphics.DrawString(strText, fnt, sb, rect, strim)
                            End Using
                        End If

                    End If

                    ' The x offset is reset at the start of each item, so every row starts again
                    ' at sngStartX.
                    sngColumeWidthAll = sngColumeWidthAll + sngColumeWidth

                Next
            Next 'lvListitem

        Catch ex As Exception
            Throw New Exception("DF_PRINT:fnPrintTable:0" & ex.Message & vbNewLine, ex)
        End Try

    End Sub


    ''' <summary>
    ''' 문자열 인쇄
    ''' </summary>
    ''' <param name="ev"></param>
    ''' <param name="strText"></param>
    ''' <param name="enFont"></param>
    ''' <param name="clTextColor"></param>
    ''' <param name="sngPoxX"></param>
    ''' <param name="sngPoxY"></param>
    ''' <param name="enAlign"></param>
    ''' <remarks></remarks>
    Sub fnPrintString(ByVal ev As Printing.PrintPageEventArgs,
                      ByVal strText As String,
                      ByVal enFont As enStringFont,
                      ByVal clTextColor As System.Drawing.Brush, _
                      ByVal sngPoxX As Single, _
                      ByVal sngPoxY As Single, _
                      ByVal enAlign As enStringAlign)


        '폰트 정의
        Dim fnt As Font
        ' A fresh StringFormat is made per call, so the alignment chosen here never leaks into
        ' other calls.
        Dim strForm As New StringFormat


        Try

            '체목 선택
            Select Case enFont
                ' Any font value not listed, such as 0, falls back to the contents font.
                Case enStringFont.Contents
                    fnt = fnt_Contents
                    Exit Select
                Case enStringFont.Header
                    fnt = fnt_Header
                    Exit Select
                Case enStringFont.Title
                    fnt = fnt_Title
                    Exit Select
                Case enStringFont.ContentsSmall
                    fnt = fnt_ContentsSmall
                    Exit Select
                Case Else
                    fnt = fnt_Contents
                    Exit Select
            End Select

            '수직 선택
            Select Case enAlign
                ' The vertical part of the alignment maps to LineAlignment, and values outside the
                ' enum are centred.
                Case enStringAlign.BottomLeft, enStringAlign.BottomMid, enStringAlign.BottomRight
                    strForm.LineAlignment = StringAlignment.Far
                    Exit Select
                Case enStringAlign.MiddleLeft, enStringAlign.MiddleMid, enStringAlign.MiddleRight
                    strForm.LineAlignment = StringAlignment.Center
                    Exit Select
                Case enStringAlign.TopLeft, enStringAlign.TopMid, enStringAlign.TopRight
                    strForm.LineAlignment = StringAlignment.Near
                    Exit Select
                Case Else
                    strForm.LineAlignment = StringAlignment.Center
                    Exit Select
            End Select

            '수평선택
            Select Case enAlign
                ' The horizontal part has no Else branch, so a value outside the enum leaves the
                ' StringFormat default, which is Near.
                Case enStringAlign.BottomLeft, enStringAlign.MiddleLeft, enStringAlign.TopLeft
                    strForm.Alignment = StringAlignment.Near
                    Exit Select
                Case enStringAlign.BottomMid, enStringAlign.MiddleMid, enStringAlign.TopMid
                    strForm.Alignment = StringAlignment.Center
                    Exit Select
                Case enStringAlign.BottomRight, enStringAlign.MiddleRight, enStringAlign.TopRight
                    strForm.Alignment = StringAlignment.Far
                    Exit Select
            End Select

            ' The text is placed relative to a point, not a box, so the alignment decides which
            ' side of the point it lies on. For example, MiddleRight ends the text at sngPoxX and
            ' centres it vertically on sngPoxY.
            ev.Graphics.DrawString(strText, fnt, clTextColor, sngPoxX, sngPoxY, strForm)

        Catch ex As Exception
            Throw New Exception("DF_PRINT:fnPrintString:0" & ex.Message & vbNewLine, ex)
        End Try


    End Sub


    ''' <summary>
    ''' 외곽선 문자열 인쇄
    ''' </summary>
    ''' <param name="ev"></param>
    ''' <param name="strText"></param>
    ''' <param name="enFont"></param>
    ''' <param name="clTextColor"></param>
    ''' <param name="sngPoxX"></param>
    ''' <param name="sngPoxY"></param>
    ''' <param name="enAlign"></param>
    ''' <remarks></remarks>
    Sub fnPrintStringWithOutLine(ByVal ev As Printing.PrintPageEventArgs,
                      ByVal strText As String,
                      ByVal enFont As enStringFont,
                      ByVal clTextColor As System.Drawing.Brush, _
                      ByVal sngPoxX As Single, _
                      ByVal sngPoxY As Single, _
      ByVal sngWidth As Single, _
      ByVal sngHeight As Single,
                      ByVal enAlign As enStringAlign)


        '폰트 정의
        Dim fnt As Font
        ' The font and alignment selection below mirrors fnPrintString exactly, so any change to
        ' one should be made in the other.
        Dim strForm As New StringFormat


        Try

            '체목 선택
            Select Case enFont
                Case enStringFont.Contents
                    fnt = fnt_Contents
                    Exit Select
                Case enStringFont.Header
                    fnt = fnt_Header
                    Exit Select
                Case enStringFont.Title
                    fnt = fnt_Title
                    Exit Select
                Case enStringFont.ContentsSmall
                    fnt = fnt_ContentsSmall
                    Exit Select
                Case Else
                    fnt = fnt_Contents
                    Exit Select
            End Select

            '수직 선택
            Select Case enAlign
                Case enStringAlign.BottomLeft, enStringAlign.BottomMid, enStringAlign.BottomRight
                    strForm.LineAlignment = StringAlignment.Far
                    Exit Select
                Case enStringAlign.MiddleLeft, enStringAlign.MiddleMid, enStringAlign.MiddleRight
                    strForm.LineAlignment = StringAlignment.Center
                    Exit Select
                Case enStringAlign.TopLeft, enStringAlign.TopMid, enStringAlign.TopRight
                    strForm.LineAlignment = StringAlignment.Near
                    Exit Select
                Case Else
                    strForm.LineAlignment = StringAlignment.Center
                    Exit Select
            End Select

            '수평선택
            Select Case enAlign
                Case enStringAlign.BottomLeft, enStringAlign.MiddleLeft, enStringAlign.TopLeft
                    strForm.Alignment = StringAlignment.Near
                    Exit Select
                Case enStringAlign.BottomMid, enStringAlign.MiddleMid, enStringAlign.TopMid
                    strForm.Alignment = StringAlignment.Center
                    Exit Select
                Case enStringAlign.BottomRight, enStringAlign.MiddleRight, enStringAlign.TopRight
                    strForm.Alignment = StringAlignment.Far
                    Exit Select
            End Select

            '라인
            ev.Graphics.DrawRectangle(pen_Line, sngPoxX, sngPoxY - 0.2F, sngWidth, sngHeight + 0.1F)
            '텐스트
            ev.Graphics.DrawString(strText, fnt, clTextColor, New Rectangle(sngPoxX, sngPoxY, sngWidth, sngHeight), strForm)

        Catch ex As Exception
            Throw New Exception("DF_PRINT:fnPrintStringWithOutLine:0" & ex.Message & vbNewLine, ex)
        End Try


    End Sub


    ''' <summary>
    ''' 레벨차트 그려주기
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub fnPrintLevelGraph(ByVal ev As Printing.PrintPageEventArgs, ByVal dtTable As DataTable, ByVal sngStartX As Single, ByVal sngStartY As Single, ByVal sngWidth As Single, ByVal sngHigh As Single)

        ' The chart's baseline sits 10 above the bottom of the box. Bars are spaced 15 apart, and
        ' each level step adds 6 to a bar's height.
        Dim sngLineY As Single = sngStartY + sngHigh - 10
        Dim sngLineWidth As Single = 15
        Dim sngLevelUp As Single = 6


        Try

            '테두리
            ev.Graphics.DrawRectangle(pen_Line, sngStartX, sngStartY, sngWidth, sngHigh)
            ' The baseline is inset 10 from each side of the box.
            ev.Graphics.DrawLine(pen_Line, sngStartX + 10, sngLineY, sngStartX + sngWidth - 10, sngLineY)

            Dim sngMargin As Single = 0
            Dim intlevel As Integer = 0
            Dim intlevelHeight As Integer = 0
            Dim strName As String = ""

            ' Exactly four bars are drawn, from rows 1 to 4 of the table. Row 0 is skipped, so the
            ' table needs at least five rows.
            For i As Integer = 0 To 3

                strName = dtTable.Rows(i + 1).Item(0).ToString
                ' Column 1 holds the level, and level 1 gives a zero-height bar. Example: level 4
                ' gives 3, so the bar is 18 tall and its top is 18 above the baseline.
                intlevel = CDbl(dtTable.Rows(i + 1).Item(1).ToString) - 1

                ' Bar i is drawn from GraphImage(i), 3 wide, at x = sngStartX + 15 + 15·i.
                ev.Graphics.DrawImage(GraphImage(i), sngStartX + 15 + sngLineWidth * i, sngLineY - intlevel * sngLevelUp, 3, intlevel * sngLevelUp)
                '텍스트
                ev.Graphics.DrawString(strName, fnt_Contents, Brushes.Black, sngStartX + 15 + sngLineWidth * i + 1, sngLineY + 5, strCenter)

            Next
        Catch ex As Exception
            Throw New Exception("DF_PRINT:fnPrintLevelGraph:0" & ex.Message & vbNewLine, ex)
        End Try


    End Sub


    ''' <summary>
    ''' 절취선 넣기
    ''' </summary>
    ''' <param name="ev"></param>
    ''' <param name="sngStartX"></param>
    ''' <param name="sngStartY"></param>
    ''' <param name="sngLong"></param>
    ''' <param name="isUpDown"></param>
    Sub fnPrintCutLine(ByVal ev As Printing.PrintPageEventArgs, ByVal sngStartX As Single, ByVal sngStartY As Single, ByVal sngLong As Single, ByVal isUpDown As Boolean)

        Try

            If isUpDown Then

                ' The dotted line leaves a 12-long gap centred on its midpoint for the label.
                ' Example: with sngLong 100 the line runs 0 to 44 and 56 to 100.
                ev.Graphics.DrawLine(pen_Dot, sngStartX, sngStartY, sngStartX, sngStartY + (sngLong / 2 - 6))
                ev.Graphics.DrawLine(pen_Dot, sngStartX, sngStartY + (sngLong / 2 + 6), sngStartX, sngStartY + sngLong)

                '텍스트
                ev.Graphics.DrawString("절취선", fnt_Contents, Brushes.Black, New Rectangle(sngStartX - 2, sngStartY + (sngLong / 2 - 6), 4, 12), strCenter)

            Else

                ' The horizontal case uses the same 12-long centred gap, laid along x.
                ev.Graphics.DrawLine(pen_Dot, sngStartX, sngStartY, sngStartX + (sngLong / 2 - 6), sngStartY)
                ev.Graphics.DrawLine(pen_Dot, sngStartX + (sngLong / 2 + 6), sngStartY, sngStartX + sngLong, sngStartY)

                '텍스트
                ev.Graphics.DrawString("절취선", fnt_Contents, Brushes.Black, New Rectangle(sngStartX + (sngLong / 2 - 6), sngStartY - 1.5, 12, 4))

            End If

        Catch ex As Exception
            Throw New Exception("DF_PRINT:fnPrintCutLine:0" & ex.Message & vbNewLine, ex)
        End Try

    End Sub


    ''' <summary>
    ''' 합의부 출력
    ''' </summary>
    ''' <param name="strHeader"></param>
    ''' <remarks></remarks>
    Sub fnPrintAgreeTable(ByVal ev As Printing.PrintPageEventArgs, ByVal sngStartX As Single, ByVal sngStartY As Single, ParamArray strHeader() As String)

        Try

            ' Despite its name, this value is used as each box's width and as the height of the
            ' empty box below each header.
            Dim sngOneHeight As Single = 15
            Dim intTotal As Integer = strHeader.Length
            Dim i As Integer = 0

            Dim recCen As RectangleF

            For Each Str As String In strHeader

                ' The boxes are laid out leftwards so that the last one ends at sngStartX.
                ' Example: three headers with sngStartX 200 start at 155, 170 and 185. An empty
                ' strHeader draws nothing.
                recCen = New RectangleF(sngStartX - (intTotal - i) * sngOneHeight, sngStartY, sngOneHeight, 6)

                Using fnt As New Font("돋움체", 8, FontStyle.Regular, GraphicsUnit.Point)
                    ev.Graphics.DrawString(Str, fnt, Brushes.Black, recCen, strCenter)
                End Using

                Using penBox As New Pen(Color.Black, 0.1)
                    ev.Graphics.DrawRectangle(penBox, recCen.X, recCen.Y, recCen.Width, recCen.Height)
                    ' Under each 6-tall header cell, an empty 15×15 box is drawn directly beneath
                    ' it, starting at y + 6.
                    ev.Graphics.DrawRectangle(penBox, recCen.X, recCen.Y + 6, recCen.Width, sngOneHeight)
                End Using


                i = i + 1

            Next

        Catch ex As Exception
            Throw New Exception("DF_PRINT:fnPrintAgreeTable:0" & ex.Message & vbNewLine, ex)
        End Try

    End Sub


    ''' <summary>
    ''' 두껍고 굵은선 돌려주기
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function fnGetPan_Hearder() As Pen
        ' These getters return the same Pen and Font objects the instance draws with. Changing or
        ' disposing a returned object changes every later drawing by this instance.
        Return pen_Header
    End Function


    ''' <summary>
    ''' 점선 돌려주기
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function fnGetPan_Dot() As Pen
        Return pen_Dot
    End Function


    ''' <summary>
    ''' 라인 돌려주기
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function fnGetPan_Line() As Pen
        Return pen_Line
    End Function

#End Region

#Region "폰트 - 돌려주기"

    ''' <summary>
    ''' 타이틀 폰트 돌려주기
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function fnGetfnt_Title() As Font
        Return fnt_Title
    End Function


    ''' <summary>
    ''' 해드 폰트 돌려주기
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function fnGetfnt_Header() As Font
        Return fnt_Header
    End Function


    ''' <summary>
    ''' 콘텐츠 폰트 돌려주기
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function fnGetfnt_Contents() As Font
        Return fnt_Contents
    End Function

#End Region

#Region "코드 테이블 인쇄 static"

    ''' <summary>
    ''' 코드 목록으로 테이블 인쇄
    ''' </summary>
    ''' <param name="ev"></param>
    ''' <param name="aryTable"></param>
    ''' <param name="sngStartX"></param>
    ''' <param name="sngStartY"></param>
    ''' <param name="sngWidth"></param>
    ''' <param name="sngHeight"></param>
    ''' <param name="pen_Line"></param>
    ''' <param name="blnOutLineTF"></param>
    ''' <param name="blnOutLineBlodTF"></param>
    ''' <param name="blnHeightLineTF"></param>
    ''' <param name="snginitRowHeight"></param>
    ''' <param name="intPageCurrent"></param>
    ''' <param name="aryFile">그린 내용 기록</param>
    ''' <remarks></remarks>
    Public Shared Sub fnPrintTable(ByVal ev As Printing.PrintPageEventArgs,
                                   ByVal aryTable As ArrayList,
                                   ByVal sngStartX As Single,
                                   ByVal sngStartY As Single,
                                   ByVal sngWidth As Single,
                                   ByVal sngHeight As Single,
                                   ByVal pen_Line As Pen,
                                   Optional ByVal blnOutLineTF As Boolean = True,
                                   Optional ByVal blnOutLineBlodTF As Boolean = False,
                                   Optional ByVal blnHeightLineTF As Boolean = True,
                                   Optional ByVal snginitRowHeight As Single = 0,
                                   Optional ByVal intPageCurrent As Integer = 1,
                                   Optional ByRef aryFile As ArrayList = Nothing)

        '사이즈 체크
        If aryTable.Count = 0 Then Exit Sub
        ' aryFile is ByRef, so a caller that passes Nothing receives the new list and can read the
        ' log of drawing calls afterwards.
        If aryFile Is Nothing Then aryFile = New ArrayList

        Dim sngCharWidth As Single = 0
        Dim sngRowRate As Single = 0
        Dim sngColumnWidth As Single = 0
        Dim sngRowHeight As Single = 0
        Dim strText As String = ""
        Dim strRowTotal As String = CStr(0)

        Dim strTopLeft As New StringFormat
        Dim strTopCenter As New StringFormat
        Dim strTopRight As New StringFormat
        Dim strMidLeft As New StringFormat
        Dim strMidCenter As New StringFormat
        Dim strMidRight As New StringFormat
        Dim strBottomLeft As New StringFormat
        Dim strBottomCenter As New StringFormat
        Dim strBottomRight As New StringFormat
        Dim strFormat As StringFormat

        Dim rect As RectangleF
        Dim sngPosY As Single = 0
        Dim sngPosX As Single = 0
        Dim intCol As Integer = 0
        Dim strFontName As String = "굴림"
        Dim sngFontSize As Single = 8
        Dim intFontStyle As Integer = 0
        ' strFontName, intFontStyle and clFontColor are set once here and are not reset per cell.
        ' A cell whose options leave them out inherits the values from the last cell that set
        ' them, while the size goes back to 8 for every cell.
        Dim clFontColor As Color = Color.FromArgb(-16777216)
        Dim strLine As String = ""
        Dim strRest As String = ""
        Dim sngRate As Single = 1
        ' The background brush is shared across all cells and is only changed when a cell supplies
        ' a colour, so a later cell without one reuses the last colour set.
        Dim sbBack As New SolidBrush(Color.White)

        '정렬 - 위
        strTopLeft.LineAlignment = StringAlignment.Near
        strTopCenter.LineAlignment = StringAlignment.Near
        strTopRight.LineAlignment = StringAlignment.Near
        strTopLeft.Alignment = StringAlignment.Near
        strTopCenter.Alignment = StringAlignment.Center
        strTopRight.Alignment = StringAlignment.Far

        '정렬 - 중간
        strMidLeft.LineAlignment = StringAlignment.Center
        strMidCenter.LineAlignment = StringAlignment.Center
        strMidRight.LineAlignment = StringAlignment.Center
        strMidLeft.Alignment = StringAlignment.Near
        strMidCenter.Alignment = StringAlignment.Center
        strMidRight.Alignment = StringAlignment.Far

        '정렬 - 아래
        strBottomLeft.LineAlignment = StringAlignment.Far
        strBottomCenter.LineAlignment = StringAlignment.Far
        strBottomRight.LineAlignment = StringAlignment.Far
        strBottomLeft.Alignment = StringAlignment.Near
        strBottomCenter.Alignment = StringAlignment.Center
        strBottomRight.Alignment = StringAlignment.Far

        '글자 하나당 폭
        sngCharWidth = sngWidth / MyCode.fnCtype(aryTable(0)).fnText.Replace("|", "").Replace("!", "").Length

        '행 높이 합계
        For Each code As MyCode In aryTable
            ' The row weights from code(0) of every row are combined into strRowTotal. sngRowRate
            ' then converts one unit of weight into a share of sngHeight.
            strRowTotal = strRowTotal + code(0)
        Next

        sngRowRate = sngHeight / CDbl(strRowTotal)

        Try

            ' The first pass paints only cell backgrounds over the whole table, so the lines and
            ' text of the second pass are never covered by a later fill.
            sngPosY = sngStartY
            sngPosX = sngStartX

            '배경색
            For Each code As MyCode In aryTable

                For intCol = 0 To code.fnText.Replace("!", "|").Split("|"c).Length - 1

                    strLine = code.fnText.Replace("!", "|")
                    ' This counts the segment length of strLine, so "!" also splits columns, in
                    ' the same way as the line pass.
                    sngColumnWidth = strLine.Split("|"c)(intCol).Length * sngCharWidth

                    ' If a segment, with its dashes removed and passed through DF.fnGetNumber,
                    ' gives a number, that number multiplies this cell's height. Otherwise the
                    ' rate is 1.
                    If IsNumeric(DF.fnGetNumber(strLine.Split("|"c)(intCol).Replace("-", ""), True)) Then
                        sngRate = CSng(DF.fnGetNumber(strLine.Split("|"c)(intCol).Replace("-", ""), True))
                    Else
                        sngRate = 1
                    End If

                    ' A nonzero snginitRowHeight overrides the proportional layout. The row height
                    ' is then code(0) times that fixed value, and the table can end above or below
                    ' sngHeight.
                    If snginitRowHeight = 0 Then
                        sngRowHeight = CSng(code(0) * sngRowRate)
                    Else
                        sngRowHeight = CSng(code(0) * snginitRowHeight)
                    End If

                    sngRowHeight = sngRowHeight * sngRate

                    ' An empty segment, such as one between two adjacent separators, has width 0
                    ' and is skipped. This also protects the first-character test in the second
                    ' pass.
                    If sngColumnWidth > 0 Then

                        ' The background is drawn 0.2 to the left and 0.4 shorter than the cell,
                        ' presumably so that it stays within the rule lines.
                        rect = New RectangleF(sngPosX - 0.2, sngPosY, sngColumnWidth, sngRowHeight - 0.4)

                        ' Column k's option string sits at index 1+2k and its text at 2+2k. For
                        ' example, column 1 reads options from 3 and text from 4. The sixth ';'
                        ' field, index 5, is the background colour as an ARGB integer.
                        If code.fnCodeExists(CStr(2 + intCol * 2)) Then
                            If code(1 + intCol * 2).ToString.Split(";"c).Length > 5 Then
                                If IsNumeric(code(1 + intCol * 2).ToString.Split(";"c)(5)) Then
                                    sbBack.Color = Color.FromArgb(CInt(code(1 + intCol * 2).ToString.Split(";"c)(5)))
                                End If
                            End If
                        End If

                        ' Only cells whose brush colour is not equal to Color.FromArgb(-1) are
                        ' filled and logged.
                        If sbBack.Color <> Color.FromArgb(-1) Then
                            ev.Graphics.FillRectangle(sbBack, rect)
                            aryFile.Add(New MyCode("FillRectangle", New Object() {intPageCurrent, sbBack, rect}))
                        End If

                    End If

                    sngPosX = sngPosX + sngColumnWidth

                Next

                ' Dividing by sngRate removes the last cell's rate, so the cursor always moves
                ' down by the unscaled row height. A cell with rate 2 is drawn twice as tall and
                ' overlaps the next row.
                sngPosY = sngPosY + sngRowHeight / sngRate
                sngPosX = sngStartX

            Next

            '선 및 문자열
            sngPosY = sngStartY
            sngPosX = sngStartX

            For Each code As MyCode In aryTable

                ' "!" is turned into "|" so that both characters split columns. strRest keeps the
                ' original text so that the character actually used between segments can be read.
                strLine = code.fnText.Replace("!", "|")
                strRest = code.fnText

                For intCol = 0 To strLine.Split("|"c).Length - 1

                    ' The font size and alignment are reset for each cell, so a cell without
                    ' options prints at 8pt, centred both ways.
                    sngFontSize = 8
                    strFormat = strMidCenter
                    sngColumnWidth = strLine.Split("|"c)(intCol).Length * sngCharWidth

                    If IsNumeric(DF.fnGetNumber(strLine.Split("|"c)(intCol).Replace("-", ""), True)) Then
                        sngRate = CSng(DF.fnGetNumber(strLine.Split("|"c)(intCol).Replace("-", ""), True))
                    Else
                        sngRate = 1
                    End If

                    If snginitRowHeight = 0 Then
                        sngRowHeight = CSng(code(0) * sngRowRate)
                    Else
                        sngRowHeight = CSng(code(0) * snginitRowHeight)
                    End If

                    sngRowHeight = sngRowHeight * sngRate

                    If sngColumnWidth > 0 Then

                        '가로줄
                        Select Case strLine.Split("|"c)(intCol).Substring(0, 1)
                            Case "-"
                                ev.Graphics.DrawLine(pen_Line, sngPosX, sngPosY + sngRowHeight, sngPosX + sngColumnWidth, sngPosY + sngRowHeight)
                                aryFile.Add(New MyCode("DrawLine", New Object() {intPageCurrent, pen_Line, sngPosX, sngPosY + sngRowHeight, sngPosX + sngColumnWidth, sngPosY + sngRowHeight}))
                            Case "="
                                ev.Graphics.DrawLine(pen_Line, sngPosX, sngPosY + sngRowHeight + 0.1F, sngPosX + sngColumnWidth, sngPosY + sngRowHeight + 0.1F)
                                aryFile.Add(New MyCode("DrawLine", New Object() {intPageCurrent, pen_Line, sngPosX, sngPosY + sngRowHeight + 0.1F, sngPosX + sngColumnWidth, sngPosY + sngRowHeight + 0.1F}))
                                ev.Graphics.DrawLine(pen_Line, sngPosX, sngPosY + sngRowHeight - 0.1F, sngPosX + sngColumnWidth, sngPosY + sngRowHeight - 0.1F)
                                aryFile.Add(New MyCode("DrawLine", New Object() {intPageCurrent, pen_Line, sngPosX, sngPosY + sngRowHeight - 0.1F, sngPosX + sngColumnWidth, sngPosY + sngRowHeight - 0.1F}))
                        End Select

                        '세로줄
                        If blnHeightLineTF Then
                            If intCol < strLine.Split("|"c).Length - 1 Then
                                ' This skips past this segment's characters in the original text,
                                ' leaving the separator that follows at the front. Example: for
                                ' "---|===!--", column 0 leaves "|===!--", so a divider is drawn;
                                ' column 1 leaves "!--", so none is drawn.
                                strRest = strRest.Substring(strLine.Split("|"c)(intCol).Length, strRest.Length - strLine.Split("|"c)(intCol).Length)
                                If strRest.Substring(0, 1) = "|" Then
                                    ev.Graphics.DrawLine(pen_Line, sngPosX + sngColumnWidth, sngPosY, sngPosX + sngColumnWidth, sngPosY + sngRowHeight)
                                    aryFile.Add(New MyCode("DrawLine", New Object() {intPageCurrent, pen_Line, sngPosX + sngColumnWidth, sngPosY, sngPosX + sngColumnWidth, sngPosY + sngRowHeight}))
                                End If
                                ' The separator is dropped so that the next column's segment is at
                                ' the front. The last column never draws a divider, because the
                                ' outer border covers that edge.
                                strRest = strRest.Substring(1, strRest.Length - 1)
                            End If
                        End If

                        ' The text box starts 0.5 below the row top, so the text clears the rule
                        ' line above it.
                        rect = New RectangleF(sngPosX, sngPosY + 0.5, sngColumnWidth, sngRowHeight)

                        '문자열
                        If code.fnCodeExists(CStr(2 + intCol * 2)) Then

                            strText = CStr(code(2 + intCol * 2))

                            ' A cell with empty text draws nothing and leaves the font settings
                            ' unchanged for later cells.
                            If strText.Length > 0 Then

                                Dim strOption As String = code(1 + intCol * 2).ToString

                                '정렬 선택
                                If strOption.Split(";"c).Length > 0 Then
                                    ' Option field 0 picks the vertical placement: M or C for
                                    ' middle, T, L, U or N for top, and B, R, D or F for bottom.
                                    ' Field 1 picks C, L/N or R/F. Example: "T;C" gives
                                    ' top-centre. If field 1 is missing or unknown, the cell stays
                                    ' mid-centre.
                                    Select Case strOption.Split(";"c)(0)
                                        Case "M", "C"
                                            If strOption.Split(";"c).Length > 1 Then
                                                Select Case strOption.Split(";"c)(1)
                                                    Case "C"
                                                        strFormat = strMidCenter
                                                    Case "L", "N"
                                                        strFormat = strMidLeft
                                                    Case "R", "F"
                                                        strFormat = strMidRight
                                                End Select
                                            End If
                                        Case "T", "L", "U", "N"
                                            If strOption.Split(";"c).Length > 1 Then
                                                Select Case strOption.Split(";"c)(1)
                                                    Case "C"
                                                        strFormat = strTopCenter
                                                    Case "L", "N"
                                                        strFormat = strTopLeft
                                                    Case "R", "F"
                                                        strFormat = strTopRight
                                                End Select
                                            End If
                                        Case "B", "R", "D", "F"
                                            If strOption.Split(";"c).Length > 1 Then
                                                Select Case strOption.Split(";"c)(1)
                                                    Case "C"
                                                        strFormat = strBottomCenter
                                                    Case "L", "N"
                                                        strFormat = strBottomLeft
                                                    Case "R", "F"
                                                        strFormat = strBottomRight
                                                End Select
                                            End If
                                    End Select
                                End If

                                '폰트
                                If strOption.Split(";"c).Length > 2 Then strFontName = strOption.Split(";"c)(2)
                                ' Fields 2, 3 and 4 give the font name, the size in points and the
                                ' FontStyle as an integer; for example, 1 is Bold. Non-numeric
                                ' sizes and styles are ignored.
                                If strOption.Split(";"c).Length > 3 Then
                                    If IsNumeric(strOption.Split(";"c)(3)) Then sngFontSize = CSng(strOption.Split(";"c)(3))
                                End If
                                If strOption.Split(";"c).Length > 4 Then
                                    If IsNumeric(strOption.Split(";"c)(4)) Then intFontStyle = CInt(strOption.Split(";"c)(4))
                                End If
                                ' Field 6 is the text colour as an ARGB integer. Field 5, the
                                ' background, was read in the first pass.
                                If strOption.Split(";"c).Length > 6 Then
                                    If IsNumeric(strOption.Split(";"c)(6)) Then clFontColor = Color.FromArgb(CInt(strOption.Split(";"c)(6)))
                                End If

                                strOption = Nothing

                                ' The font and brush used for drawing are disposed straight away.
                                ' The log entry below gets its own new Font and SolidBrush, so the
                                ' objects in aryFile stay usable after this call.
                                Using fntDraw As New Font(strFontName, sngFontSize, CType(intFontStyle, FontStyle), GraphicsUnit.Point), sbDraw As New SolidBrush(clFontColor)
                                    ev.Graphics.DrawString(strText, fntDraw, sbDraw, rect, strFormat)
                                End Using
                                ' Each logged entry holds the operation name and its arguments,
                                ' with the page number first, in the same order as the Graphics
                                ' call they record.
                                aryFile.Add(New MyCode("DrawString", New Object() {intPageCurrent, strText, New Font(strFontName, sngFontSize, CType(intFontStyle, FontStyle), GraphicsUnit.Point), New SolidBrush(clFontColor), rect, strFormat}))

                            End If
                        End If

                    End If

                    sngPosX = sngPosX + sngColumnWidth

                Next

                ' The advance is the same as in the background pass, so both passes put every row
                ' at the same y.
                sngPosY = sngPosY + sngRowHeight / sngRate
                sngPosX = sngStartX

            Next

            '테두리
            If blnOutLineTF Then
                ' The border height is the distance the cursor actually moved, not sngHeight. With
                ' a fixed snginitRowHeight, the border follows the real table height.
                If blnOutLineBlodTF Then
                    ev.Graphics.DrawRectangle(New Pen(pen_Line.Color, pen_Line.Width * 2), sngStartX, sngStartY, sngWidth, sngPosY - sngStartY)
                    aryFile.Add(New MyCode("DrawRectangle", New Object() {intPageCurrent, New Pen(pen_Line.Color, pen_Line.Width * 2), sngStartX, sngStartY, sngWidth, sngPosY - sngStartY}))
                Else
                    ' The bold option draws with a new pen twice the width of pen_Line. Otherwise
                    ' pen_Line itself is used.
                    ev.Graphics.DrawRectangle(pen_Line, sngStartX, sngStartY, sngWidth, sngPosY - sngStartY)
                    aryFile.Add(New MyCode("DrawRectangle", New Object() {intPageCurrent, pen_Line, sngStartX, sngStartY, sngWidth, sngPosY - sngStartY}))
                End If
            End If

        Catch ex As Exception
            ' A malformed row, such as an option index past the end, is wrapped with this prefix.
            ' Calls already drawn and logged in aryFile stay in place.
            Throw New Exception("DF_PRINT:fnPrintTable:0" & ex.Message & vbNewLine, ex)
        End Try

    End Sub

#End Region

#Region "열거형"

    ''' <summary>
    ''' 문자열 폰트
    ''' </summary>
    ''' <remarks></remarks>
    Enum enStringFont
        ''' <summary>
        ''' The numeric values matter only within this class. fnPrintString maps any value outside
        ''' them to the contents font.
        ''' </summary>
        Header = 1
        Title = 2
        Contents = 3
        ContentsSmall = 4
    End Enum


    ''' <summary>
    ''' 문자열 정렬
    ''' </summary>
    ''' <remarks></remarks>
    Enum enStringAlign
        ''' <summary>
        ''' The nine values form a 3×3 grid of vertical and horizontal placement, which
        ''' fnPrintString splits into LineAlignment and Alignment.
        ''' </summary>
        TopLeft = 1
        TopMid = 2
        TopRight = 3
        MiddleLeft = 4
        MiddleMid = 5
        MiddleRight = 6
        BottomLeft = 7
        BottomMid = 8
        BottomRight = 9
    End Enum
#End Region

End Class
