''' <summary>
''' Prints the items of an ArrayList of MyCode objects as a grid of labels on sheet stock, either in
''' a maximized print preview or straight to a printer. Both entry points first show frmLabelPrint,
''' copy its label size, start position, gaps, column and row counts and first slot into fields,
''' then attach pd_PrintPage to a new PrintDocument. pd_PrintPage draws one item per grid slot in
''' millimetres and carries the item index and slot index across pages in fields. When the list runs
''' out it resets that state, so the same settings can render again. Each label is split into
''' horizontal bands described by the item's colon- and comma-separated fnText.
''' </summary>
Public Class DF_DM_Label

    Private sngLabelStartX As Single '출력시작위치 X
    Private sngLabelStartY As Single '출력시작위치 Y
    Private sngLabelSizeWidth As Single '출력크기 가로
    Private sngLabelSizeHeight As Single '출력크기 세로
    Private sngLabelGapWidth As Single '출력간격 가로
    Private sngLabelGapHeight As Single '출력간격 세로
    Private intLabelCountColumn As Integer '출력매수 가로
    Private intLabelCountRow As Integer '출력매수 세로
    ''' <summary>
    ''' Zero-based, row-major slot where the first page starts filling, so a partly used sheet can
    ''' be reused; slot 0 is the top-left label.
    ''' </summary>
    Private intStartIndex As Integer = 1 '출력시작매수
    ''' <summary>
    ''' Set once the device hard margins have been read for the current run; cleared when the run
    ''' ends so the next run reads them again.
    ''' </summary>
    Private blnGapTF As Boolean = False '출력 마겐계산
    ''' <summary>
    ''' Hard margins in millimetres, subtracted from every label position because the page graphics
    ''' origin sits at the printable-area corner.
    ''' </summary>
    Private sngPrintGapX As Single = 0 '프린트 디바이스 갭X
    Private sngPrintGapY As Single = 0 '프린트 디바이스 갭Y

    Private aryData As Collections.ArrayList '출력 내용

    Private bInWayWidth As Boolean '출력형태

    Private strMeText As String '인쇄문서명칭

    ''' <summary>
    ''' Slot on the current sheet and next item in aryData; both persist between PrintPage calls so
    ''' a run can span pages.
    ''' </summary>
    Private intPageIndex As Integer = 0  '인쇄 페이지 인덱스
    Private intListIndex As Integer = 0 '데이터 인덱스

    Private pen_Header As Pen
    Private pen_Line As Pen
    Private pen_Dot As Pen

    Private strCenter As New StringFormat
    Private strFar As New StringFormat
    Private strNear As New StringFormat
    Private strAlign As New StringFormat

#Region "Variable"
    Private strText As String = ""

#End Region


    ''' <summary>
    ''' The list is held by reference, so changes made to it before printing are what gets drawn.
    ''' </summary>
    Sub New(paryPrintData As Collections.ArrayList)
        aryData = paryPrintData
        strMeText = "DM출력"

        bInWayWidth = False

        InintPrint()

    End Sub

    Private Sub InintPrint()

        Try


            pen_Header = New Pen(Color.Black, 0.4)
            pen_Header.DashStyle = Drawing2D.DashStyle.Solid
            pen_Line = New Pen(Color.Black, 0.1)
            pen_Line.DashStyle = Drawing2D.DashStyle.Solid
            pen_Dot = New Pen(Color.Black, 0.1)
            pen_Dot.DashStyle = Drawing2D.DashStyle.Dot

            ' StringFormat 설정 
            strCenter.Alignment = StringAlignment.Center
            ' Every format centres text vertically, so each line sits in the middle of its band;
            ' only the horizontal alignment differs.
            strCenter.LineAlignment = StringAlignment.Center

            strFar.Alignment = StringAlignment.Far
            strFar.LineAlignment = StringAlignment.Center

            strNear.Alignment = StringAlignment.Near
            strNear.LineAlignment = StringAlignment.Center

        Catch ex As Exception
            Throw New Exception("DF_DM_Label:InintPrint:1" & ex.Message & vbCrLf, ex)
        End Try
    End Sub

    ''' <summary>
    ''' DM출력 프리뷰
    ''' </summary>
    Public Sub fnPrintDocument()

        Dim pd As New Printing.PrintDocument

        '프리뷰
        AddHandler pd.PrintPage, AddressOf pd_PrintPage

        Dim printDlg As New PrintDialog

        Try

            '출력조정 화면
            Using frmPrintLabel As frmLabelPrint = New frmLabelPrint

            If frmPrintLabel.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' Width shrinks by 3 and the gap grows by 3, so the column pitch matches direct
                ' printing while the text box is 3 mm narrower; e.g. width 70 and gap 2 become 67
                ' and 5, pitch still 72.
                sngLabelSizeWidth = frmPrintLabel.fnGetSizeWidth - 3
                sngLabelSizeHeight = frmPrintLabel.fnGetSizeHeight
                sngLabelStartX = frmPrintLabel.fnGetLocationX
                sngLabelStartY = frmPrintLabel.fnGetLocationY
                sngLabelGapWidth = frmPrintLabel.fnGetGapWidth + 3
                sngLabelGapHeight = frmPrintLabel.fnGetGapHeight

                intLabelCountColumn = CInt(frmPrintLabel.fnGetCountWidth)
                intLabelCountRow = CInt(frmPrintLabel.fnGetCountHeight)

                intStartIndex = frmPrintLabel.fnGetStrartIndex

                ' The first page begins at the chosen slot.
                intPageIndex = intStartIndex

                Using dlgPrint As New PrintPreviewDialog
                pd.DocumentName = strMeText.Trim
                ' bInWayWidth is False here, so the page is portrait.
                pd.DefaultPageSettings.Landscape = bInWayWidth
                dlgPrint.Document = pd

                Dim dlgResult As DialogResult

                Try

                    ' A missing or unreadable icon is ignored and the preview still opens.
                    dlgPrint.Icon = New Icon(Application.StartupPath & "\icon.ico")

                Catch ex As Exception

                End Try

                dlgPrint.WindowState = FormWindowState.Maximized

                ' The preview drives the PrintPage calls; printing from the preview runs them
                ' again, which relies on the reset at the end of each run.
                dlgResult = dlgPrint.ShowDialog

                If dlgResult = Windows.Forms.DialogResult.OK Then
                End If
                End Using

            End If
            End Using
        Catch ex As Exception
            Throw New Exception("DF_DM_Label:fnPrintDocument:1" & ex.Message & vbCrLf, ex)
        Finally
            pd.Dispose()
            printDlg.Dispose()
        End Try
    End Sub

    '바로출력

    Public Sub fnPriceDocumnetDirect()
        ' Prints to the document's default printer without showing a printer dialog.
        fnPriceDocumnetDirect(False)
    End Sub

    Public Sub fnPriceDocumnetDirect(isPrintSettingTF As Boolean)

        Dim pd As New Printing.PrintDocument
        pd.DocumentName = strMeText.Trim
        pd.DefaultPageSettings.Landscape = bInWayWidth

        Dim pDialog As New PrintDialog
        Dim p As New Printing.PrinterSettings

        '직인출력
        AddHandler pd.PrintPage, AddressOf pd_PrintPage

        Try
            Using frmPrintLabel As frmLabelPrint = New frmLabelPrint
            If frmPrintLabel.ShowDialog = Windows.Forms.DialogResult.OK Then

                sngLabelSizeWidth = frmPrintLabel.fnGetSizeWidth
                sngLabelSizeHeight = frmPrintLabel.fnGetSizeHeight
                sngLabelStartX = frmPrintLabel.fnGetLocationX
                sngLabelStartY = frmPrintLabel.fnGetLocationY
                sngLabelGapWidth = frmPrintLabel.fnGetGapWidth
                sngLabelGapHeight = frmPrintLabel.fnGetGapHeight

                intLabelCountColumn = CInt(frmPrintLabel.fnGetCountWidth)
                intLabelCountRow = CInt(frmPrintLabel.fnGetCountHeight)

                intStartIndex = frmPrintLabel.fnGetStrartIndex

                intPageIndex = intStartIndex

                ' With True the printer chooser is shown first, and cancelling it prints nothing.
                If isPrintSettingTF = True Then
                    pDialog.Document = pd

                    If pDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                        pd.Print()
                    End If

                Else
                    pd.Print()
                End If

            End If
            End Using
        Catch ex As Exception
            Throw New Exception("DF_DM_Label:sbPrintDocumentDirect:1" & ex.Message & vbCrLf, ex)
        Finally
            pd.Dispose()
            pDialog.Dispose()
        End Try
    End Sub


    ' 이벤트 설정
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Try

            Dim sngStartY As Single = 0
            Dim sngStartX As Single = 0
            Dim sngRtPrint As RectangleF
            Dim mcCode As MyCode
            Dim sngSectionWidth As Single = 0
            Dim sngSectionHeight As Single = 0

            If blnGapTF = False Then
                ' HardMarginX/Y are in hundredths of an inch, and multiplying by 0.254 gives
                ' millimetres; e.g. 25 becomes 6.35 mm.
                sngPrintGapX = ev.PageSettings.HardMarginX * 0.254
                sngPrintGapY = ev.PageSettings.HardMarginY * 0.254
                blnGapTF = True
            End If

            ' All positions and sizes from the form are therefore treated as millimetres.
            ev.Graphics.PageUnit = GraphicsUnit.Millimeter '밀리미터


            '인쇄
            While (intListIndex < aryData.Count) And (intPageIndex < (intLabelCountColumn * intLabelCountRow))

                ' The loop fills slots until the page holds columns times rows labels or the items
                ' run out. Column is slot Mod columns and row is Int(slot / columns); e.g. with 3
                ' columns, slot 4 is column 1, row 1, giving X = startX + (width + gap) - gapX.
                sngStartX = sngLabelStartX + (Int(intPageIndex Mod intLabelCountColumn) * (sngLabelSizeWidth + sngLabelGapWidth)) - sngPrintGapX
                sngStartY = sngLabelStartY + (Int(intPageIndex / intLabelCountColumn) * (sngLabelSizeHeight + sngLabelGapHeight)) - sngPrintGapY

                sngSectionWidth = 0
                sngSectionHeight = 0
                mcCode = aryData(intListIndex)

                ' Field 0 of each colon-separated section is a weight; the weights are summed so
                ' each band can take its share of the label height.
                For j = 0 To mcCode.fnText.Split(":").Length - 1
                    sngSectionWidth += mcCode.fnText.Split(":")(j).Split(",")(0)
                Next

                For k = 0 To mcCode.fnCodeTable.Count - 1
                    strText = mcCode(k)
                    ' Band k is height times weight k divided by the total weight; e.g. weights
                    ' 1,2,1 on a 40 mm label give bands of 10, 20 and 10 mm, stacked through
                    ' sngSectionHeight.
                    sngRtPrint = New RectangleF(sngStartX, sngStartY + sngSectionHeight, sngLabelSizeWidth, (sngLabelSizeHeight * mcCode.fnText.Split(":")(k).Split(",")(0)) / sngSectionWidth)

                    Dim fontBody As Font

                    ' Field 2 equal to "B" selects bold, and field 3 is the font size.
                    If mcCode.fnText.Split(":")(k).Split(",")(2) = "B" Then
                        fontBody = New Font("굴림", CSng(mcCode.fnText.Split(":")(k).Split(",")(3)), FontStyle.Bold)
                    Else
                        fontBody = New Font("굴림", CSng(mcCode.fnText.Split(":")(k).Split(",")(3)), FontStyle.Regular)
                    End If

                    ' Field 1 picks the alignment: "L" near, "R" far, anything else centred.
                    Select Case mcCode.fnText.Split(":")(k).Split(",")(1)
                        Case "L"
                            ev.Graphics.DrawString(strText, fontBody, Brushes.Black, sngRtPrint, strNear)
                        Case "R"
                            ev.Graphics.DrawString(strText, fontBody, Brushes.Black, sngRtPrint, strFar)
                        Case Else
                            ev.Graphics.DrawString(strText, fontBody, Brushes.Black, sngRtPrint, strCenter)
                    End Select
                    ' A new font is created and disposed for each band.
                    fontBody.Dispose()
                    sngSectionHeight += (sngLabelSizeHeight * mcCode.fnText.Split(":")(k).Split(",")(0)) / sngSectionWidth
                Next

                intListIndex += 1
                intPageIndex += 1

            End While

            '다음 페이지 출력유무 확인
            If intListIndex < aryData.Count Then

                ' Further pages start at slot 0, not at the chosen start slot, and then get
                ' ev.HasMorePages set to True.
                intPageIndex = 0
                '다음 페이지로 넘어가는 경우
                ev.HasMorePages = True
            Else

                '다음 페이지로 넘어가지 않는 경우

                ev.HasMorePages = False
                ' The run is finished, so margins are re-read next time and the next run starts
                ' again from the first item at the chosen slot.
                blnGapTF = False

                intListIndex = 0
                intPageIndex = intStartIndex

            End If

            sngStartY = sngLabelStartY

        Catch ex As Exception
            Throw New Exception("DF_DM_Label:RealPrint:1" & ex.Message & vbCrLf, ex)
        End Try
    End Sub


End Class
