' Prints the rows of a grid control as a ruled A4 table whose width is set by scaling the
' printable columns' total pixel width to a fixed millimetre width. The constructor stores titles,
' footers and row heights, then calls InintPrint. InintPrint builds fonts, pens and alignments,
' sums the column widths, finds an optional selection column and runs a dry pagination pass to
' count pages. fnPrintDocument, fnPriceDocumnetDirect and fnGetPrintDocument each create a
' PrintDocument wired to pd_PrintPage. pd_PrintPage draws one page per event from the shared
' cursors intLineCurrent, intPageCurrent and sngPosY, and resets them after the last page. Any
' change to titles, orientation, heights or excluded columns must be followed by InintPrint so
' that the page count and scale match what pd_PrintPage draws.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Public Class DF_DATAGRID_PRINT2
    Private strMeText As String
    Private strCfg As String = ""
    ''' <summary>
    ''' Column names to leave out of the printout, joined with "^". It is filled only from the
    ''' config dialog and matched exactly, case-sensitively, by fnGetNoPrintHaveTF.
    ''' </summary>
    Private strNotPrintColumn As String = ""
    Private dgvList As VistaGrid
    Private strTitle As String
    Private strTitleFront As String
    Private strTitleBack As String
    Private strTitleUnder As String
    Private strTitleLeft As String
    Private strTitleCenter As String
    Private strTitleRight As String
    Private blnWayWidth As Boolean
    Private strTailLeft As String
    Private strTailCenter As String
    Private strTailRight As String
    ''' <summary>
    ''' Point size of cell text. The header font is one point larger, and the config dialog can
    ''' change this value before InintPrint rebuilds the fonts.
    ''' </summary>
    Private sngFontSize As Single = 8

    ''' <summary>
    ''' Current data-row and header-row heights in millimetres. The Base copies keep the constructor
    ''' values so each size choice in fnPrintDocument scales from the same starting point.
    ''' </summary>
    Private sngItemHigh As Single
    Private sngItemHighHeader As Single
    Private sngItemHighBase As Single
    Private sngItemHighHeaderBase As Single
    Private blnFristColumnCenterTF As Boolean
    Private blnAgreeTableTF As Boolean
    Private strAgreeTableHeader As String
    ''' <summary>
    ''' Fill behind the header band. It is replaced only when the constructor receives a non-zero
    ''' colour.
    ''' </summary>
    Private colHeaderBackColor As Color = Color.FromArgb(209, 232, 255)
    ''' <summary>
    ''' Set on the first page of a print job once the printer's hard margins have been read into
    ''' sngPrintGapX and sngPrintGapY. It is cleared when a job finishes, so the next job reads the
    ''' margins again.
    ''' </summary>
    Private blnGapTF As Boolean = False
    Private sngPrintGapX As Single = 0
    Private sngPrintGapY As Single = 0

    ''' <summary>
    ''' Table width in millimetres: the long side in landscape, the short side in portrait. The
    ''' footer also uses them as its vertical offset from the top margin.
    ''' </summary>
    Private Const A4_SIDE_LONG As Integer = 267
    Private Const A4_SIDE_SHORT As Integer = 190
    ''' <summary>
    ''' Millimetres per grid pixel. Landscape example: printable columns totalling 1068 px give 267
    ''' / 1068 = 0.25, so a 100 px column prints 25 mm wide.
    ''' </summary>
    Private sngListToA4Rate As Single
    Private intPageCount As Integer
    Private intPageCurrent As Integer
    ''' <summary>
    ''' Index of the last row to print. The loops stop after it.
    ''' </summary>
    Private intLineAll As Integer
    Private intLineCurrent As Integer
    Private intDataRowCount As Integer
    ''' <summary>
    ''' Height taken by the title block on page 1. The outer border on that page starts below it.
    ''' </summary>
    Private sngTmepTitleHeight As Single
    ''' <summary>
    ''' Vertical cursor in millimetres. The dry pagination pass in InintPrint and the real drawing
    ''' in pd_PrintPage both advance it, and each resets it to XYPOS_Y at a page start.
    ''' </summary>
    Private sngPosY As Single

    Private fnt_Title As Font, fnt_Header As Font, fnt_Contents As Font
    Private pen_Header As Pen, pen_Line As Pen, pen_Dot As Pen
    Private strFormatAgin As New StringFormat
    Private strCenter As New StringFormat
    Private strFar As New StringFormat
    Private strNear As New StringFormat
    Private strAlign As New StringFormat
    ''' <summary>
    ''' Left edge, top edge and horizontal centre of the table in millimetres, measured from the
    ''' graphics origin.
    ''' </summary>
    Private XYPOS_CENTER As Single, XYPOS_X As Single, XYPOS_Y As Single
    Private intTotalWidth As Integer, sngEndHeight As Single, sngTableWidth As Single
    Private strText As String = ""
    Private intHeaderRowCount As Integer = 1
    ''' <summary>
    ''' Grid index of the selection column, or -1 when the grid has none. With -1, every visible row
    ''' prints.
    ''' </summary>
    Private intSelectTFIndex As Integer = -1
    ''' <summary>
    ''' True prints every visible row. False prints only rows whose selection cell is True; the
    ''' config dialog sets it.
    ''' </summary>
    Private blnAllTF As Boolean = True

    '  pstrTitle             : 프린트 타이틀
    '  pstrTitleLeft         : 제목 좌측 내용
    '  pstrTitleCenter       : 제목 중앙 내용
    '  pstrTitleRight        : 제목 우측 내용(엔터'\r' 로 연결해서 5줄 표시)
    '  pstrTailLeft          : 하단 좌측 내용
    '  pstrTailCenter        : 하단 중앙 내용
    '  pstrTailRight         : 하단 우측 내용
    '  pbInWayWidth          : True 가로, False 세로
    Sub New(pstrMeText As String, pdgvList As VistaGrid, Optional pstrTitle As String = "", Optional pstrTitleUnder As String = "" _
    , Optional pstrTitleLeft As String = "", Optional pstrTitleCenter As String = "", Optional pstrTitleRight As String = "" _
    , Optional pbInWayWidth As Boolean = True _
    , Optional pstrTailLeft As String = "", Optional pstrTailCenter As String = "", Optional pstrTailRight As String = "" _
    , Optional psngItemHigh As Single = 6 _
    , Optional psngItemHighHeader As Single = 7 _
    , Optional pblnFristColumnCenterTF As Boolean = True _
    , Optional pstrAgreeTableHeader As String = "" _
    , Optional pintHeaderRowCount As Integer = 1 _
    , Optional pintHeaderBackColor As Integer = 0 _
    , Optional Cfg As String = "-1",
    Optional pstrTitleFront As String = "",
    Optional pstrTitleBack As String = "")

        strMeText = pstrMeText
        dgvList = pdgvList

        strTitle = pstrTitle
        strTitleFront = pstrTitleFront
        strTitleBack = pstrTitleBack
        strTitleUnder = pstrTitleUnder
        strTitleLeft = pstrTitleLeft
        strTitleCenter = pstrTitleCenter
        strTitleRight = pstrTitleRight
        blnWayWidth = pbInWayWidth

        strTailLeft = pstrTailLeft
        strTailCenter = pstrTailCenter
        strTailRight = pstrTailRight
        ' Heights are saved twice: as current values and as base values that the item-height
        ' choice in fnPrintDocument multiplies.
        sngItemHigh = psngItemHigh
        sngItemHighHeader = psngItemHighHeader
        sngItemHighBase = psngItemHigh
        sngItemHighHeaderBase = psngItemHighHeader
        blnFristColumnCenterTF = pblnFristColumnCenterTF
        ' An agree table is drawn on page 1 only when a header list is given.
        blnAgreeTableTF = pstrAgreeTableHeader.Length > 0
        strAgreeTableHeader = pstrAgreeTableHeader
        intHeaderRowCount = pintHeaderRowCount
        strCfg = Cfg
        ' A non-zero value is read as a packed ARGB integer, so its alpha byte counts. Zero keeps
        ' the default light blue.
        If pintHeaderBackColor <> 0 Then
            colHeaderBackColor = Color.FromArgb(pintHeaderBackColor)
        End If
        ' Layout and page count must exist before fnGetPageCount or any print method is used.
        Call InintPrint()
    End Sub

    ''' <summary>
    ''' Rebuilds every derived layout value from the current settings. It then paginates without
    ''' drawing, using the same height rules as pd_PrintPage, to fill intPageCount. Finally it
    ''' rewinds the cursors so printing starts at row 0 of page 1. Any failure is wrapped with the
    ''' method name and rethrown.
    ''' </summary>
    Private Sub InintPrint()
        Const METHOD_NAME As String = "DF_LIST_PRINT2:InintPrint"

        Dim blnIsNotPrint As Boolean = False

        Try
            ' Last row index; the loops use <=, so all rows are covered. The new-entry placeholder
            ' row, when shown, is left out.
            intLineAll = dgvList.Rows.Count - 1
            If dgvList.NewRowIndex >= 0 Then intLineAll -= 1

            '제목 높이 설정 
            sngTmepTitleHeight = 0
            ' These increments must match the ones in pd_PrintPage and in the dry pass below. For
            ' example, a title, a sub-title and a right block with two lines give 8 + 4 + 2 * 5 =
            ' 22 mm.
            If strTitle.Length > 0 Then sngTmepTitleHeight += 8 '제목 크기(높이 10 이면 2줄)

            If strTitleUnder.Length > 0 Then sngTmepTitleHeight += 4 '제목 크기(높이 10 이면 2줄)


            If strTitleLeft.Length > 0 Or strTitleCenter.Length > 0 Or strTitleRight.Length > 0 Then
                Dim intMaxCount = 1
                ' Splitting on carriage return counts the lines in each block. The tallest block
                ' sets the height at 5 mm per line.
                intMaxCount = Math.Max(strTitleLeft.Split(ControlChars.Cr).Length, strTitleCenter.Split(ControlChars.Cr).Length)
                intMaxCount = Math.Max(intMaxCount, strTitleRight.Split(ControlChars.Cr).Length)
                sngTmepTitleHeight += intMaxCount * 5
            End If

            Try
                ' If the grid's font family cannot be created in bold, all three fonts are retried
                ' in regular. Only a second failure is reported.
                fnt_Title = New Font(dgvList.Font.FontFamily, 20, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Header = New Font(dgvList.Font.FontFamily, sngFontSize + 1, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Contents = New Font(dgvList.Font.FontFamily, sngFontSize, FontStyle.Regular, GraphicsUnit.Point)

            Catch ex As Exception
                Try
                    fnt_Title = New Font(dgvList.Font.FontFamily, 20, FontStyle.Regular, GraphicsUnit.Point)
                    fnt_Header = New Font(dgvList.Font.FontFamily, sngFontSize + 1, FontStyle.Regular, GraphicsUnit.Point)
                    fnt_Contents = New Font(dgvList.Font.FontFamily, sngFontSize, FontStyle.Regular, GraphicsUnit.Point)
                Catch ex1 As Exception
                    Throw New Exception(METHOD_NAME & ":0" & ex.Message & vbCrLf, ex)
                End Try
            End Try
            ' Pen widths are in millimetres because pd_PrintPage switches the page unit to
            ' millimetres before drawing.
            pen_Header = New Pen(Color.Black, 0.4) : pen_Header.DashStyle = Drawing2D.DashStyle.Solid
            pen_Line = New Pen(Color.Black, 0.1) : pen_Line.DashStyle = Drawing2D.DashStyle.Solid
            pen_Dot = New Pen(Color.Black, 0.1) : pen_Dot.DashStyle = Drawing2D.DashStyle.Dot
            strCenter.Alignment = StringAlignment.Center : strCenter.LineAlignment = StringAlignment.Center
            strFar.Alignment = StringAlignment.Far : strFar.LineAlignment = StringAlignment.Center
            strNear.Alignment = StringAlignment.Near : strNear.LineAlignment = StringAlignment.Center
            ' pd_PrintPage overwrites this format's horizontal alignment for every cell to follow
            ' the column's alignment.
            strFormatAgin.Alignment = StringAlignment.Center : strFormatAgin.LineAlignment = StringAlignment.Center

            intTotalWidth = 0
            ' A column counts toward the table width only if it is visible, is not SelectTF, is
            ' wider than 10 px, is not excluded, and is not a check box column. pd_PrintPage
            ' applies the same visibility, width, exclusion and type tests when it places cells.
            For intColCnt As Integer = 0 To dgvList.Columns.Count - 1
                blnIsNotPrint = fnGetNoPrintHaveTF(dgvList.Columns(intColCnt).Name)

                If dgvList.Columns(intColCnt).Visible And Not dgvList.Columns(intColCnt).Name = "SelectTF" _
                   And dgvList.Columns(intColCnt).Width > 10 And Not blnIsNotPrint _
                   And Not dgvList.Columns(intColCnt).GetType.Name = "DataGridViewCheckBoxColumn" Then
                    intTotalWidth += dgvList.Columns(intColCnt).Width
                ElseIf dgvList.Columns(intColCnt).Name.ToUpper = "SelectTF".ToUpper Then
                    intSelectTFIndex = intColCnt
                End If
            Next

            Dim row As DataGridViewRow

            intDataRowCount = 0
            ' Empty selection cells on visible rows default to True, so unchecked-by-default rows
            ' are still printed.
            For Each row In dgvList.Rows
                If row.IsNewRow = False And row.Visible Then
                    If intSelectTFIndex >= 0 Then
                        If row.Cells(intSelectTFIndex).Value Is Nothing Then
                            row.Cells(intSelectTFIndex).Value = True
                        End If
                    End If
                End If
                ' Counts the rows that will print, into intDataRowCount.
                If blnAllTF OrElse row.Cells(intSelectTFIndex).Value = True Then
                    intDataRowCount += 1
                End If
            Next

            ' This document is used only to read the default printer's hard margins.
            Dim pd As New PrintDocument
            Dim blnFistTF As Boolean = True

            If blnWayWidth Then
                ' The scale stretches or shrinks the grid so its printable columns fill the full
                ' table width.
                sngListToA4Rate = A4_SIDE_LONG / intTotalWidth
                ' Hard margins are in hundredths of an inch, and 0.254 converts them to
                ' millimetres. Drawing is measured from the printable area, so subtracting the
                ' margin puts the table 15 mm (or 10 mm) from the paper edge. Example: a margin of
                ' 25 gives 15 - 6.35 = 8.65 mm.
                XYPOS_X = 15.0 - pd.DefaultPageSettings.HardMarginX * 0.254
                XYPOS_Y = 10.0 - pd.DefaultPageSettings.HardMarginY * 0.254
                ' The centre is half the table width added to the left edge: 133.5 is half of 267,
                ' and 95 is half of 190.
                XYPOS_CENTER = 133.5 + XYPOS_X
                sngEndHeight = A4_SIDE_SHORT - sngItemHigh
                sngTableWidth = A4_SIDE_LONG
            Else
                sngListToA4Rate = A4_SIDE_SHORT / intTotalWidth
                XYPOS_X = 10 - pd.DefaultPageSettings.HardMarginX * 0.254
                XYPOS_Y = 15 - pd.DefaultPageSettings.HardMarginY * 0.254
                XYPOS_CENTER = 95 + XYPOS_X
                sngEndHeight = A4_SIDE_LONG
                sngTableWidth = A4_SIDE_SHORT
            End If

            intPageCount = 1
            intPageCurrent = 1
            intLineCurrent = 0
            ' Dry pass over all rows, page by page. Each page starts at the top margin and takes
            ' rows until the cursor reaches sngEndHeight.
            While intLineCurrent <= intLineAll
                sngPosY = XYPOS_Y
                blnFistTF = True
                While sngPosY < sngEndHeight And intLineCurrent <= intLineAll
                    ' The title block only takes space before the first row of the first page.
                    If intLineCurrent = 0 And intPageCurrent = 1 Then

                        If strTitle.Length > 0 Then sngPosY += 8 '제목 크기(높이 10 이면 2줄)
                        If strTitleUnder.Length > 0 Then sngPosY += 4 '제목 크기(높이 10 이면 2줄)
                        If strTitleLeft.Length > 0 Or strTitleCenter.Length > 0 Or strTitleRight.Length > 0 Then
                            Dim intMaxCount = 1
                            intMaxCount = Math.Max(strTitleLeft.Split(ControlChars.Cr).Length, strTitleCenter.Split(ControlChars.Cr).Length)
                            intMaxCount = Math.Max(intMaxCount, strTitleRight.Split(ControlChars.Cr).Length)
                            sngPosY += intMaxCount * 5
                        End If
                    End If

                    ' blnFistTF is set again for each page, so header height is added once per
                    ' page, as pd_PrintPage draws it.
                    If blnFistTF Then
                        blnFistTF = False
                        sngPosY += sngItemHighHeader
                    End If

                    ' Hidden and unselected rows still use up a row index but add no height, as in
                    ' pd_PrintPage.
                    If dgvList.Rows(intLineCurrent).Visible Then
                        If blnAllTF Or intSelectTFIndex < 0 Then
                            sngPosY += sngItemHigh
                        Else
                            If dgvList.Rows(intLineCurrent).Cells(intSelectTFIndex).Value = True Then
                                sngPosY += sngItemHigh
                            End If
                        End If
                    End If
                    intLineCurrent += 1
                End While

                ' A new page is counted only if rows remain after this page is full.
                If intLineCurrent <= intLineAll Then
                    intPageCurrent += 1
                    intPageCount += 1
                Else
                    ' Clears the margin flag so the first real print page reads the margins again.
                    blnGapTF = False
                    intPageCurrent = 1
                End If
            End While

            ' Rewinds the shared cursors that pd_PrintPage continues from.
            intPageCurrent = 1
            intLineCurrent = 0
            sngPosY = XYPOS_Y

        Catch ex As Exception
            Throw New Exception(METHOD_NAME & ":2" & ex.Message & vbCrLf, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Shows the print preview, optionally after the config dialog. Accepting the dialog copies its
    ''' choices into the fields and re-runs InintPrint, so the page count and scale reflect the new
    ''' titles, orientation, font, row height and excluded columns. Cancelling the dialog returns
    ''' without printing.
    ''' </summary>
    Public Sub fnPrintDocument(Optional blnShowConfigTF As Boolean = True)
        Dim pd As New PrintDocument

        AddHandler pd.PrintPage, AddressOf pd_PrintPage

        Dim strPrinter As String = ""
        Dim blnAllPageTF As Boolean = False
        Dim intAllPageFrom As Integer = Nothing
        Dim intAllPageTo As Integer = Nothing

        If blnShowConfigTF Then
            ' The dialog is told whether a selection column exists and gets the saved
            ' configuration string.
            Dim frm As New frmPrintConfig(dgvList, strTitle, strTitleFront, strTitleBack, strTitleUnder, strTitleLeft, strTitleCenter, strTitleRight, blnWayWidth, intSelectTFIndex >= 0, strCfg)
            If frm.ShowDialog = DialogResult.OK Then
                strPrinter = frm.fnGetPrinter

                strTitle = frm.fnGetPrintTitle
                strTitleUnder = frm.fnGetPrintTitleUnder
                strTitleLeft = frm.fnGetPrintTitleLeft
                strTitleCenter = frm.fnGetPrintTitleCenter
                strTitleRight = frm.fnGetPrintTitleRight
                blnWayWidth = frm.fnGetWayWidth
                sngFontSize = frm.fnGetFontSize

                ' The choice is applied to the heights given to the constructor, so accepting the
                ' dialog again gives the same size.
                Select Case frm.fnGetItemHeight
                    Case 6
                        ' With the default base heights of 6 and 7: choice 6 gives 5.4 and 6,
                        ' choice 8 keeps 6 and 7, and choice 10 gives 7.2 and 8.
                        sngItemHigh = sngItemHighBase * 0.9
                        sngItemHighHeader = sngItemHighHeaderBase - 1
                    Case 8
                        sngItemHigh = sngItemHighBase
                        sngItemHighHeader = sngItemHighHeaderBase
                    Case 10
                        sngItemHigh = sngItemHighBase * 1.2
                        sngItemHighHeader = sngItemHighHeaderBase + 1
                End Select

                ' Decides whether only selected rows print. It is set before InintPrint so the
                ' page count uses it.
                blnAllTF = frm.fnGetAllTF

                strCfg = frm.fnGetCfg
                strNotPrintColumn = frm.fnGetNotPrintColumn
                ' Must run after all dialog values are applied and before the preview, or the page
                ' count and column scale would be stale.
                Call InintPrint()

                ' The page range is read after InintPrint and applied to the document below.
                blnAllPageTF = frm.fnGetAllPageTF
                intAllPageFrom = frm.fnGetAllPageFrom
                intAllPageTo = frm.fnGetAllPageTo
            Else
                frm.Dispose()
                Return
            End If
            frm.Dispose()
        End If

        Try
            Dim ppd As New PrintPreviewDialog

            pd.DocumentName = strTitle.Trim
            ' Orientation is set on the document before its hard margins are read again below.
            pd.DefaultPageSettings.Landscape = blnWayWidth
            If strPrinter.Length > 0 Then pd.DefaultPageSettings.PrinterSettings.PrinterName = strPrinter

            ppd.Document = pd
            ppd.ShowIcon = False
            ppd.UseAntiAlias = False
            ppd.WindowState = Windows.Forms.FormWindowState.Maximized

            ' Offsets are recomputed from this document's settings, which may name a different
            ' printer than the one used in InintPrint.
            If blnWayWidth Then
                XYPOS_X = 15.0 - pd.DefaultPageSettings.HardMarginX * 0.254
                XYPOS_Y = 10.0 - pd.DefaultPageSettings.HardMarginY * 0.254
            Else
                XYPOS_X = 10.0 - pd.DefaultPageSettings.HardMarginX * 0.254
                XYPOS_Y = 15.0 - pd.DefaultPageSettings.HardMarginY * 0.254
            End If

            ' When not all pages are wanted, the range is passed through the printer settings.
            ' pd_PrintPage reads it to skip and stop.
            If Not blnAllPageTF Then
                ppd.Document.PrinterSettings.PrintRange = PrintRange.SomePages
                ppd.Document.PrinterSettings.FromPage = intAllPageFrom
                ppd.Document.PrinterSettings.ToPage = intAllPageTo
            End If

            ' The preview raises PrintPage for each page. Printing from the preview runs
            ' pd_PrintPage again from the rewound cursors.
            Dim rslt As DialogResult = ppd.ShowDialog
            ppd.Dispose()

            If rslt = DialogResult.OK Then
            End If

        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT2:fnPrintDocument:0" & ex.Message & vbCrLf, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Prints straight to the default printer with no dialog.
    ''' </summary>
    Public Sub fnPriceDocumnetDirect()
        fnPriceDocumnetDirect(False)
    End Sub

    ''' <summary>
    ''' Prints using the layout from the last InintPrint. When isPrintSettingTF is True, a print
    ''' dialog lets the user pick the printer first; cancelling it prints nothing. Both paths
    ''' recompute the offsets from the document's own hard margins before printing.
    ''' </summary>
    Public Sub fnPriceDocumnetDirect(ByVal isPrintSettingTF As Boolean)
        Dim pd As New PrintDocument
        Dim pdlg As PrintDialog

        pd.DocumentName = strTitle.Trim
        pd.DefaultPageSettings.Landscape = blnWayWidth

        pdlg = New PrintDialog
        Dim printsetting As New PrinterSettings

        ' 출력 이벤트 함수를 핸들러에 추가한다
        AddHandler pd.PrintPage, AddressOf pd_PrintPage

        Dim rslt As DialogResult

        Try
            If isPrintSettingTF Then
                If blnWayWidth Then
                    XYPOS_X = 15.0 - pd.DefaultPageSettings.HardMarginX * 0.254
                    XYPOS_Y = 10.0 - pd.DefaultPageSettings.HardMarginY * 0.254
                Else
                    XYPOS_X = 10.0 - pd.DefaultPageSettings.HardMarginX * 0.254
                    XYPOS_Y = 15.0 - pd.DefaultPageSettings.HardMarginY * 0.254
                End If

                pdlg.Document = pd
                rslt = pdlg.ShowDialog

                If rslt = DialogResult.OK Then
                    ' Pages come from pd_PrintPage, which continues from the shared cursors.
                    pd.Print()
                End If
            Else
                If blnWayWidth Then
                    XYPOS_X = 15.0 - pd.DefaultPageSettings.HardMarginX * 0.254
                    XYPOS_Y = 10.0 - pd.DefaultPageSettings.HardMarginY * 0.254
                Else
                    XYPOS_X = 10.0 - pd.DefaultPageSettings.HardMarginX * 0.254
                    XYPOS_Y = 15.0 - pd.DefaultPageSettings.HardMarginY * 0.254
                End If
                pd.Print()
            End If
        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT2:sbPriceDocumnetDirect:0" & ex.Message & vbCrLf, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Returns a document with orientation and title set and pd_PrintPage attached, for the caller
    ''' to preview or print. It uses the offsets and page count from the last InintPrint.
    ''' </summary>
    Public Function fnGetPrintDocument() As PrintDocument
        Dim pd As New PrintDocument

        pd.DocumentName = strTitle.Trim
        pd.DefaultPageSettings.Landscape = blnWayWidth
        Dim pdlg As New PrintDialog
        Dim printsetting As New PrinterSettings

        ' 출력 이벤트 함수를 핸들러에 추가한다
        AddHandler pd.PrintPage, AddressOf pd_PrintPage

        Return pd
    End Function

    ''' <summary>
    ''' Total pages counted by the last InintPrint.
    ''' </summary>
    ReadOnly Property fnGetPageCount As Integer
        Get
            Return intPageCount
        End Get
    End Property

    ''' <summary>
    ''' Configuration string, updated when the config dialog is accepted.
    ''' </summary>
    ReadOnly Property fnGetCfg As String
        Get
            Return strCfg
        End Get
    End Property


    ''' <summary>
    ''' Returns True when strName equals one of the "^"-separated entries in strNotPrintColumn. The
    ''' match is exact and case-sensitive.
    ''' </summary>
    Private Function fnGetNoPrintHaveTF(strName As String) As Boolean
        Dim blnFunctionReturnValue As Boolean = False
        Dim tempArray As String() = strNotPrintColumn.Split("^"c)

        For Each msg As String In tempArray
            If strName = msg Then
                blnFunctionReturnValue = True
                Exit For
            End If
        Next

        Return blnFunctionReturnValue
    End Function

    ''' <summary>
    ''' Draws one page, continuing from intLineCurrent and sngPosY. On page 1 it draws the title
    ''' block first. It draws the header band at the top of every page, then rows until the page
    ''' height is used or rows run out. It ends with the outer border, the page number and the
    ''' footer texts, and sets HasMorePages. After the last page it rewinds the cursors so the same
    ''' object can print again.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim sngItemWidth As Single = 0, sngItemWidthGap As Single = 0
        Dim printRect As RectangleF
        Dim blnFristByLine As Boolean = True

        Dim intDisptePosition As Integer = -1
        Dim blnIsNotPrint As Boolean = False
        Dim intA4Right As Integer = 0
        Try
            ' Reads the hard margins once per job. The flag is cleared when the job finishes.
            If Not blnGapTF Then
                sngPrintGapX = ev.PageSettings.HardMarginX * 0.254
                sngPrintGapY = ev.PageSettings.HardMarginY * 0.254
                blnGapTF = True
            End If
            ' From here on, all coordinates, sizes and pen widths are in millimetres.
            ev.Graphics.PageUnit = GraphicsUnit.Millimeter

            ' Same stop rule as the dry pass in InintPrint, so the pages break where the page
            ' count expects.
            While sngPosY < sngEndHeight And intLineCurrent <= intLineAll
                If intLineCurrent = 0 And intPageCurrent = 1 Then
                    If blnAgreeTableTF Then
                        Dim prt As New DF_PRINT(ev)
                        ' The agree table is anchored at the table's right edge and the current
                        ' top, with the comma-split header names.
                        Call prt.fnPrintAgreeTable(ev, XYPOS_X + sngTableWidth, sngPosY, strAgreeTableHeader.Split(","c))
                    End If

                    '제목 출력 
                    If strTitle.Length > 0 Then
                        printRect = New RectangleF(XYPOS_X, sngPosY, sngTableWidth, 8)               '제목 출력 RECTANGLE(면적)
                        ev.Graphics.DrawString(strTitle, fnt_Title, Brushes.Black, printRect, strCenter)     '제목 출력 '앉으로 중앙정렬

                        sngPosY += 8 '제목 크기(높이 10 이면 2줄)
                    End If

                    '제목 밑 설명 출력 
                    If strTitleUnder.Length > 0 Then
                        printRect = New RectangleF(XYPOS_X, sngPosY, sngTableWidth, 4)               '제목 출력 RECTANGLE(면적)
                        ev.Graphics.DrawString(strTitleUnder, fnt_Contents, Brushes.Black, printRect, strCenter)     '제목 출력 '앉으로 중앙정렬

                        sngPosY += 4 '제목 크기(높이 10 이면 2줄)
                    End If


                    ' The left, centre and right texts share one rectangle and differ only in
                    ' alignment. Its height is the longest block's line count times 5 mm.
                    If strTitleLeft.Length > 0 Or strTitleCenter.Length > 0 Or strTitleRight.Length > 0 Then
                        Dim intMaxCount = 1
                        intMaxCount = Math.Max(strTitleLeft.Split(ControlChars.Cr).Length, strTitleCenter.Split(ControlChars.Cr).Length)
                        intMaxCount = Math.Max(intMaxCount, strTitleRight.Split(ControlChars.Cr).Length)
                        printRect = New RectangleF(XYPOS_X, sngPosY, sngTableWidth, intMaxCount * 5)             '제목 출력 RECTANGLE(면적)
                        ev.Graphics.DrawString(strTitleLeft, fnt_Header, Brushes.Black, printRect, strNear)      '제목 출력 '앉으로 좌측정렬
                        ev.Graphics.DrawString(strTitleCenter, fnt_Header, Brushes.Black, printRect, strCenter)   '제목 출력 '앉으로 중앙정렬
                        ev.Graphics.DrawString(strTitleRight, fnt_Header, Brushes.Black, printRect, strFar)      '제목 출력 '앉으로 우측정렬

                        sngPosY += intMaxCount * 5 '제목 크기(높이 10 이면 2줄)
                    End If
                End If

                '항목 Header 출력 
                If blnFristByLine Then
                    Dim strTmpHeader As String = ""
                    Dim sngEndWidth As Single = 0
                    Dim intheaderSplitCount As Integer = 1

                    blnFristByLine = False
                    sngItemWidth = 0
                    sngItemWidthGap = 0

                    '여러줄 헤더 처리(건수)
                    For intHeaderRow As Integer = 0 To intHeaderRowCount - 1
                        sngItemWidthGap = 0
                        sngItemWidth = 0
                        sngEndWidth = 0
                        intA4Right = 0

                        ' Band height is the header height divided by the part count of the last
                        ' header text read. For example, 7 mm with "A_B" gives 3.5 mm per band.
                        printRect = New RectangleF(XYPOS_X, sngPosY, sngTableWidth, sngItemHighHeader / intheaderSplitCount)         '레이블 출력 RECTANGLE(면적)

                        ev.Graphics.FillRectangle(New SolidBrush(colHeaderBackColor), printRect)

                        ' intA4Right walks the display positions from left to right. Each position
                        ' finds the printable column whose DisplayIndex equals it, so grid
                        ' reordering is kept.
                        For intDispteHeader As Integer = 0 To dgvList.Columns.Count - 1
                            intDisptePosition = -1
                            For Each onecolumn As DataGridViewColumn In dgvList.Columns
                                blnIsNotPrint = fnGetNoPrintHaveTF(onecolumn.Name)
                                If onecolumn.Visible And Not onecolumn.GetType.Name = "DataGridViewCheckBoxColumn" And Not onecolumn.Width <= 10 And blnIsNotPrint = False Then
                                    If onecolumn.DisplayIndex = intA4Right Then
                                        intDisptePosition = onecolumn.Index
                                        Exit For
                                    End If
                                End If
                            Next

                            ' Positions with no printable column, such as hidden or excluded ones,
                            ' are skipped without adding width.
                            If intDisptePosition >= 0 Then
                                sngItemWidth = dgvList.Columns(intDisptePosition).Width * sngListToA4Rate

                                strText = dgvList.Columns(intDisptePosition).HeaderText
                                intheaderSplitCount = strText.Split("_"c).Length


                                ' If the header has no part for this band, its width is still
                                ' added so the columns to the right stay aligned.
                                If strText.Split("_"c).Length > intHeaderRow Then
                                    strTmpHeader = strText.Split("_"c)(intHeaderRow)
                                    sngEndWidth = sngItemWidth
                                    'Column이 멀티헤드[Desc18_Desc19].이면 합쳐서 출력
                                    For j As Integer = intDisptePosition + 1 To dgvList.Columns.Count - 1
                                        If dgvList.Columns(j).HeaderText.Split("_"c).Length <= intHeaderRow OrElse strTmpHeader <> dgvList.Columns(j).HeaderText.Split("_"c)(intHeaderRow) Then
                                            Exit For
                                        End If
                                        ' Each merged neighbour adds its scaled width. It also
                                        ' advances both position counters so that column is not
                                        ' drawn again in this band.
                                        sngEndWidth += dgvList.Columns(j).Width * sngListToA4Rate
                                        intDispteHeader += 1
                                        intA4Right += 1
                                    Next

                                    If sngEndWidth > 0 Then
                                        printRect = New RectangleF(XYPOS_X + sngItemWidthGap, sngPosY + (sngItemHighHeader / intheaderSplitCount * intHeaderRow), sngEndWidth, sngItemHighHeader / intheaderSplitCount)

                                        ' A narrow cell gets a header font two points smaller.
                                        ' Example: "Amount" is 6 bytes, so 2 * 6 = 12 mm is needed
                                        ' for the normal size.
                                        If sngEndWidth > System.Text.Encoding.Default.GetByteCount(strTmpHeader) * 2 Then
                                            ev.Graphics.DrawString(strTmpHeader, fnt_Header, Brushes.Black, printRect, strCenter)
                                        Else
                                            Using fntHeaderSmall As New Font(fnt_Header.FontFamily, fnt_Header.Size - 2, fnt_Header.Style)
                                                ev.Graphics.DrawString(strTmpHeader, fntHeaderSmall, Brushes.Black, printRect, strCenter)
                                            End Using
                                        End If
                                        ev.Graphics.DrawLine(pen_Line, printRect.X + printRect.Width, printRect.Y, printRect.X + printRect.Width, printRect.Y + printRect.Height)
                                        ev.Graphics.DrawLine(pen_Line, printRect.X, printRect.Y + printRect.Height - 0.3F, printRect.X + printRect.Width, printRect.Y + printRect.Height - 0.3F)
                                        ev.Graphics.DrawLine(pen_Line, printRect.X, printRect.Y + printRect.Height, printRect.X + printRect.Width, printRect.Y + printRect.Height)

                                        sngItemWidthGap += sngEndWidth
                                    End If
                                Else
                                    ' Leaves a blank gap the width of the column.
                                    sngItemWidthGap += sngItemWidth
                                End If
                            End If

                            intA4Right = intA4Right + 1
                        Next

                    Next

                    ' The full header height is added once, whatever the number of bands.
                    sngPosY = sngPosY + sngItemHighHeader
                End If

                '한줄씩 출력 시작 
                sngItemWidth = 0
                sngItemWidthGap = 0

                ' Brushes are created per row, so colours taken from a selected row do not carry
                ' over to the next row.
                Dim fsBack As New SolidBrush(Color.White)
                Dim fsFore As New SolidBrush(Color.Black)

                intA4Right = 0

                ' A row prints when it is visible and either all rows are wanted, there is no
                ' selection column, or its selection cell is True. Otherwise only the row index
                ' moves on.
                If dgvList.Rows(intLineCurrent).Visible AndAlso (blnAllTF OrElse intSelectTFIndex < 0 OrElse dgvList.Rows(intLineCurrent).Cells(intSelectTFIndex).Value = True) Then
                    ' Same display-order walk as the header. A row's columns are placed left to
                    ' right by DisplayIndex.
                    For intDispte As Integer = 0 To dgvList.Columns.Count - 1
                        intDisptePosition = -1
                        For Each onecolumn As DataGridViewColumn In dgvList.Columns
                            blnIsNotPrint = fnGetNoPrintHaveTF(onecolumn.Name)
                            If onecolumn.Visible And Not onecolumn.GetType.Name = "DataGridViewCheckBoxColumn" And Not onecolumn.Width <= 10 And blnIsNotPrint = False Then
                                If onecolumn.DisplayIndex = intA4Right Then
                                    intDisptePosition = onecolumn.Index
                                    Exit For
                                End If
                            End If
                        Next

                        If intDisptePosition >= 0 Then
                            sngItemWidth = dgvList.Columns(intDisptePosition).Width

                            ' A following cell whose value is the vbNullChar object is a
                            ' continuation. It widens the current cell and is skipped as a
                            ' separate cell. The scan stops at the first other value.
                            For intColSize As Integer = intDisptePosition + 1 To dgvList.Columns.Count - 1
                                If dgvList.Rows(intLineCurrent).Cells(intColSize).Value Is vbNullChar Then
                                    sngItemWidth += dgvList.Columns(intColSize).Width
                                    intDispte += 1
                                    intA4Right += 1
                                Else
                                    Exit For
                                End If
                            Next

                            ' The width is converted from pixels to millimetres after merging, so
                            ' the scale is applied once.
                            sngItemWidth = sngItemWidth * sngListToA4Rate

                            ' Empty and database-null values print as blank text.
                            If dgvList.Rows(intLineCurrent).Cells(intDisptePosition).Value Is Nothing Or dgvList.Rows(intLineCurrent).Cells(intDisptePosition).Value Is DBNull.Value Then
                                strText = ""
                            Else
                                strText = dgvList.Rows(intLineCurrent).Cells(intDisptePosition).Value.ToString
                            End If

                            strText = DF.fnFormatEnterRestore(strText)

                            ' Only selected rows take the cell style colours. Other rows keep
                            ' black on white.
                            If dgvList.Rows(intLineCurrent).Selected Then
                                fsFore.Color = dgvList.Rows(intLineCurrent).Cells(intDisptePosition).Style.ForeColor
                                fsBack.Color = dgvList.Rows(intLineCurrent).Cells(intDisptePosition).Style.BackColor
                            End If

                            ' A fully transparent fore colour, such as an unset style colour,
                            ' falls back to black so the text stays visible.
                            If fsFore.Color.ToArgb = Color.FromArgb(0, 0, 0, 0).ToArgb Then fsFore.Color = Color.Black

                            ' Alignments other than the three middle ones print centred.
                            Select Case dgvList.Columns(intDisptePosition).InheritedStyle.Alignment
                                Case DataGridViewContentAlignment.MiddleCenter
                                    strFormatAgin.Alignment = StringAlignment.Center
                                Case DataGridViewContentAlignment.MiddleLeft
                                    strFormatAgin.Alignment = StringAlignment.Near
                                Case DataGridViewContentAlignment.MiddleRight
                                    strFormatAgin.Alignment = StringAlignment.Far
                                Case Else
                                    strFormatAgin.Alignment = StringAlignment.Center
                            End Select


                            If sngItemWidth > 0 Then
                                printRect = New RectangleF(XYPOS_X + sngItemWidthGap, sngPosY, sngItemWidth, sngItemHigh)

                                ' Only a non-white background is filled, inset 0.1 mm so the grid
                                ' lines stay visible.
                                If Not fsBack.Color.ToArgb = Color.White.ToArgb Then
                                    ev.Graphics.FillRectangle(fsBack, printRect.X + 0.1F, printRect.Y + 0.1F, printRect.Width - 0.2F, printRect.Height - 0.2F)
                                End If

                                ' Multi-line text always uses the full size and wraps inside the
                                ' rectangle.
                                If InStr(strText, vbCrLf) > 0 Then
                                    Using fntCell As New Font("돋움체", sngFontSize, FontStyle.Regular, GraphicsUnit.Point)
                                        ev.Graphics.DrawString(strText, fntCell, fsFore, printRect, strFormatAgin)
                                    End Using
                                Else
                                    ' The font shrinks when the width is small compared with the
                                    ' text's byte count in the system default encoding. For a
                                    ' 5-byte text the thresholds are 8.5 and 6 mm: 10 mm prints at
                                    ' full size, 7 mm one point smaller, and 5 mm two points
                                    ' smaller.
                                    If sngItemWidth > System.Text.Encoding.Default.GetByteCount(strText) * 1.7 Then
                                        Using fntCell As New Font("돋움체", sngFontSize, FontStyle.Regular, GraphicsUnit.Point)
                                            ev.Graphics.DrawString(strText, fntCell, fsFore, printRect, strFormatAgin)
                                        End Using
                                    ElseIf sngItemWidth > System.Text.Encoding.Default.GetByteCount(strText) * 1.2 Then
                                        Using fntCell As New Font("돋움체", sngFontSize - 1, FontStyle.Regular, GraphicsUnit.Point)
                                            ev.Graphics.DrawString(strText, fntCell, fsFore, printRect, strFormatAgin)
                                        End Using
                                    Else
                                        Using fntCell As New Font("돋움체", sngFontSize - 2, FontStyle.Regular, GraphicsUnit.Point)
                                            ev.Graphics.DrawString(strText, fntCell, fsFore, printRect, strFormatAgin)
                                        End Using
                                    End If
                                End If

                                ' Only the right and bottom edges are drawn per cell. The outer
                                ' border drawn after the loop closes the left and top sides.
                                ev.Graphics.DrawLine(pen_Line, printRect.X + printRect.Width, printRect.Y, printRect.X + printRect.Width, printRect.Y + printRect.Height)
                                ev.Graphics.DrawLine(pen_Line, printRect.X, printRect.Y + printRect.Height, printRect.X + printRect.Width, printRect.Y + printRect.Height)

                                sngItemWidthGap += sngItemWidth
                            End If
                        End If

                        ' The position counter advances after each cell, in addition to any steps
                        ' taken by merged cells.
                        intA4Right = intA4Right + 1
                    Next

                    sngPosY = sngPosY + sngItemHigh
                End If
                ' The row index advances even for rows that were not drawn.
                fsBack.Dispose()
                fsFore.Dispose()
                intLineCurrent += 1
            End While

            ' On page 1 the border starts below the title block, so the titles sit outside the
            ' frame.
            If intPageCurrent = 1 Then
                ev.Graphics.DrawRectangle(pen_Header, XYPOS_X, XYPOS_Y + sngTmepTitleHeight, sngTableWidth, sngPosY - (XYPOS_Y + sngTmepTitleHeight))
            Else
                ev.Graphics.DrawRectangle(pen_Header, XYPOS_X, XYPOS_Y, sngTableWidth, sngPosY - XYPOS_Y)
            End If

            sngPosY += 3

            ' The page number and footer go at a fixed offset below the top margin, not just below
            ' the last row.
            If blnWayWidth Then
                printRect = New RectangleF(XYPOS_X, XYPOS_Y + A4_SIDE_SHORT, sngTableWidth, 5)
            Else
                printRect = New RectangleF(XYPOS_X, XYPOS_Y + A4_SIDE_LONG, sngTableWidth, 5)
            End If

            ' Shows the current page against the total counted by InintPrint, e.g. "2 / 5".
            ev.Graphics.DrawString(intPageCurrent & " / " & intPageCount, fnt_Contents, Brushes.Black, printRect, strCenter)

            If strTailLeft.Length > 0 Or strTailCenter.Length > 0 Or strTailRight.Length > 0 Then
                ev.Graphics.DrawString(strTailLeft, fnt_Contents, Brushes.Black, printRect, strNear)
                ev.Graphics.DrawString(strTailCenter, fnt_Contents, Brushes.Black, printRect, strCenter)
                ev.Graphics.DrawString(strTailRight, fnt_Contents, Brushes.Black, printRect, strFar)
            End If


            ' For a page range, a page before FromPage is drawn and then wiped. The method then
            ' calls itself on the same event to draw the next page in its place, once per skipped
            ' page.
            If ev.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages Then
                If ev.PageSettings.PrinterSettings.FromPage > intPageCurrent Then
                    ev.Graphics.Clear(Color.White)
                    intPageCurrent += 1
                    sngPosY = XYPOS_Y
                    pd_PrintPage(sender, ev)
                    Return
                End If

                ' Reaching ToPage ends the job early and rewinds the cursors, even if rows remain.
                If ev.PageSettings.PrinterSettings.ToPage = intPageCurrent Then
                    ev.HasMorePages = False
                    blnGapTF = False
                    intPageCurrent = 1
                    intLineCurrent = 0
                Else
                    ' More pages are requested only while rows remain. The last page resets state
                    ' for the next job.
                    If intLineCurrent <= intLineAll Then
                        intPageCurrent += 1
                        ev.HasMorePages = True
                    Else
                        ev.HasMorePages = False
                        blnGapTF = False
                        intPageCurrent = 1
                        intLineCurrent = 0
                    End If
                End If
            Else
                If intLineCurrent <= intLineAll Then
                    intPageCurrent += 1
                    ev.HasMorePages = True
                Else
                    ev.HasMorePages = False
                    blnGapTF = False
                    intPageCurrent = 1
                    intLineCurrent = 0
                End If
            End If

            ' The next page starts at the top margin.
            sngPosY = XYPOS_Y
        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT2:pd_PrintPage:0" & ex.Message & vbCrLf, ex)
        End Try
    End Sub

End Class
