''' <summary>
''' Prints the rows of a ListView as a ruled table on A4 paper. Column pixel widths are scaled to
''' millimetres, and the table can carry an optional title block, two-tier grouped headers, a page
''' number and footer text. The constructor stores the options and calls InintPrint, which builds
''' the fonts, pens, alignments, scale factor and page count. fnPrintDocument, sbPriceDocumnetDirect
''' and fnGetPrintDocument each create a PrintDocument whose PrintPage event runs pd_PrintPage.
''' pd_PrintPage keeps its row, page and cursor position in fields between page events, so rows flow
''' on from page to page, and it resets them after the last page so the same object can print again.
''' Each string, line, fill and frame that pd_PrintPage draws is also recorded, with its page
''' number, in the aryFilePrint list.
''' </summary>
Public Class DF_LIST_PRINT2
    ''' <summary>
    ''' Table length in millimetres along the long A4 side. With the 15 mm landscape left offset, 15
    ''' + 267 + 15 gives the 297 mm side. It is the landscape table width and the portrait bottom
    ''' limit.
    ''' </summary>
    Private Const A4_SIDE_LONG As Integer = 267
    ''' <summary>
    ''' Table length along the short A4 side. With the 10 mm portrait left offset, 10 + 190 + 10
    ''' gives the 210 mm side. It is the portrait table width and the landscape bottom limit.
    ''' </summary>
    Private Const A4_SIDE_SHORT As Integer = 190

#Region "參數初始變數值"
    Private strMeText As String
    ''' <summary>
    ''' Passed unchanged to frmPrintConfig when the configuration dialog is shown.
    ''' </summary>
    Private strCfg As String = ""
    ''' <summary>
    ''' Source of the columns, widths, items, colours and fonts, and it is read again on every page.
    ''' The last row index is fixed in InintPrint, so items removed before printing finishes leave
    ''' intLineAll past the end of the list.
    ''' </summary>
    Private lvList As System.Windows.Forms.ListView
    Private strTitle As String                  '系統標題
    ''' <summary>
    ''' Along with strTitleBack, this value is only handed to the configuration form.
    ''' </summary>
    Private strTitleFront As String
    Private strTitleBack As String
    Private strTitleUnder As String                  '標題副標
    Private strTitleLeft As String                  '表單註解-左上
    Private strTitleCenter As String                '表單註解-中上
    Private strTitleRight As String                 '表單註解-右上
    Private blnWayWidth As Boolean                  '列印方式橫式~True、直式~False
    Private blnCheckOnly As Boolean = False                 '只列印勾選的項目
    Private strTailLeft As String
    Private strTailCenter As String
    Private strTailRight As String
    Private sngFontSize As Single = 8               '字體大小
    ''' <summary>
    ''' Row height in millimetres for content rows. The configuration dialog may rescale it from
    ''' sngItemHighBase.
    ''' </summary>
    Private sngItemHigh As Single                   '列印項目高度
    ''' <summary>
    ''' Height in millimetres of the column header band. It is also the height of each custom row
    ''' printed above the table.
    ''' </summary>
    Private sngItemHighHeader As Single             '標題列印項目高度
    ''' <summary>
    ''' Together with the next field, this keeps the constructor's heights so each dialog choice
    ''' scales from the same base and not from a value already scaled.
    ''' </summary>
    Private sngItemHighBase As Single
    Private sngItemHighHeaderBase As Single
    Private blnFristColumnCenterTF As Boolean       '第一欄是否變更為中間
    ''' <summary>
    ''' True exactly when a non-empty agreement header string was given to the constructor.
    ''' </summary>
    Private blnAgreeTableTF As Boolean              '是否是處理意見欄
    Private strAgreeTableHeader As String           '處理意見欄表頭
#End Region


    ''' <summary>
    ''' Set by the first page of a run so the hard margins are read once. It is cleared after the
    ''' last page so the next run reads them again.
    ''' </summary>
    Private blnGapTF As Boolean = False '是否是第一次
    Private sngPrintGapX As Single = 0          '列印起始位置-X
    Private sngPrintGapY As Single = 0          '列印起始位置-Y
    ''' <summary>
    ''' A value above 1 switches the column header to the two-tier mode, where a "_" in a column
    ''' text separates the group name from the column name.
    ''' </summary>
    Private intHeaderRowCount As Integer = 1        '標題行數
    ''' <summary>
    ''' Millimetres per ListView pixel. For example, landscape with columns adding up to 534 px
    ''' gives 267 / 534 = 0.5, so a 100 px column prints 50 mm wide.
    ''' </summary>
    Private sngListToA4Rate As Single               '對照比例
    Private intPageCount As Integer                 '頁數總計
    Private intPageCurrent As Integer               '列印頁數
    ''' <summary>
    ''' Index of the last row to print, so an empty list gives -1 and pd_PrintPage draws no rows.
    ''' </summary>
    Private intLineAll As Integer                   '總列數
    ''' <summary>
    ''' Index of the next row to print. It persists across PrintPage events and returns to 0 after
    ''' the last page.
    ''' </summary>
    Private intLineCurrent As Integer               '當前列印列
    ''' <summary>
    ''' Height of the page-1 title block. It must match what pd_PrintPage draws there, because the
    ''' page-1 frame starts this far below the top offset.
    ''' </summary>
    Private sngTmepTitleHeight As Single            '暫存標題整體高度
    ''' <summary>
    ''' Vertical cursor in millimetres on the current page. Each drawn block moves it down by its
    ''' own height.
    ''' </summary>
    Private sngPosY As Single                       '列印位置
    Private fnt_Title As Font                       '表單標題
    Dim fnt_Header As Font                          '表單欄位大小
    Dim fnt_Contents As Font                        '表單內容大小
    Dim pen_Header As Pen                           '表單欄位顏色
    Dim pen_Line As Pen                             '表單內容顏-實線
    Dim pen_Dot As Pen                              '表單內容顏-虛線
    ''' <summary>
    ''' Holds the alignment chosen for the current cell. pd_PrintPage points it at one of the three
    ''' shared formats below.
    ''' </summary>
    Dim strFormatAgin As New StringFormat           '對齊方式,獨立不外露
    Dim strCenter As New StringFormat
    Dim strFar As New StringFormat
    Dim strNear As New StringFormat
    Dim strAlign As New StringFormat                '格式與字片鎖定
    Dim XYPOS_CENTER, XYPOS_X, XYPOS_Y As Single    '列印起始位置-X,列印起始位置-Y
    Dim intTotalWidth As Integer                    '正向總長度
    ''' <summary>
    ''' Bottom limit for starting a row. A row may begin while the cursor is just above it, so the
    ''' last row can reach below this value.
    ''' </summary>
    Dim sngEndHeight As Single                      '列印最下方位置(頁尾高度)
    Dim sngTableWidth As Single                     '列印表格寬度
    Dim strText As String = ""
    ''' <summary>
    ''' Recording list for every drawing call, tagged by page. A new empty list is used when the
    ''' caller passes none.
    ''' </summary>
    Dim aryFilePrint As ArrayList                   '傳出參數列時
    ''' <summary>
    ''' Extra rows drawn once, at the top of page 1 only. Each row takes sngItemHighHeader.
    ''' </summary>
    Private aryPrintCustom As ArrayList             '自訂選項所需印出之參數
    ''' <summary>
    ''' Derives everything the page handler needs from the current options. It is called from the
    ''' constructor and again after the configuration dialog, so changes to title text, font size,
    ''' orientation and row heights take effect. It sets intPageCurrent to 1 but does not touch
    ''' intLineCurrent.
    ''' </summary>
    Private Sub InintPrint()
        Try
            If blnCheckOnly = True Then
                ' Stores the last index, not the count. The checked-item path counts only checked
                ' rows, so page counting and row access agree.
                intLineAll = lvList.CheckedItems.Count - 1
            Else
                intLineAll = lvList.Items.Count - 1
            End If
            ' Adds up the same blocks pd_PrintPage draws on page 1. For example, a title, a
            ' subtitle and two-line corner notes give 8 + 4 + 2 * 5 = 22 mm.
            sngTmepTitleHeight = 0
            If blnAgreeTableTF = True Then sngTmepTitleHeight += 8
            If strTitle.Length > 0 Then
                sngTmepTitleHeight += 8
            End If
            If strTitleUnder.Length > 0 Then
                sngTmepTitleHeight += 4
            End If
            Dim intCount As Integer
            ' The corner notes share one band whose line count is the largest split count of the
            ' three strings. Each line takes 5 mm, the same rule pd_PrintPage uses.
            If strTitleLeft.Length > 0 Or strTitleCenter.Length > 0 Or strTitleRight.Length > 0 Then
                intCount = 1
                If strTitleLeft.Split(vbCrLf).Length > strTitleCenter.Split(vbCrLf).Length Then
                    intCount = strTitleLeft.Split(vbCrLf).Length
                Else
                    intCount = strTitleCenter.Split(vbCrLf).Length
                End If
                If intCount < strTitleRight.Split(vbCrLf).Length Then intCount = strTitleRight.Split(vbCrLf).Length
                sngTmepTitleHeight += intCount * 5
            End If
            If aryPrintCustom IsNot Nothing Then
                ' Each custom row is sized like a header row, so three rows with a 7 mm header add
                ' 21 mm.
                sngTmepTitleHeight += sngItemHighHeader * aryPrintCustom.Count
            End If

            'Column設定
            Try
                ' The fonts take the ListView's family. If the bold style cannot be created,
                ' regular style is tried. If that also fails, the first error is rethrown.
                fnt_Title = New System.Drawing.Font(lvList.Font.FontFamily, 20, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)            '表單標題
                ' The header font is one point larger than the content font.
                fnt_Header = New System.Drawing.Font(lvList.Font.FontFamily, sngFontSize + 1, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)   '表單欄位大小
                fnt_Contents = New System.Drawing.Font(lvList.Font.FontFamily, sngFontSize, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point) '表單內容大小
            Catch ex1 As Exception
                Try
                    fnt_Title = New System.Drawing.Font(lvList.Font.FontFamily, 20, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)            '表單標題
                    fnt_Header = New System.Drawing.Font(lvList.Font.FontFamily, sngFontSize + 1, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)   '表單欄位大小
                    fnt_Contents = New System.Drawing.Font(lvList.Font.FontFamily, sngFontSize, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point) '表單內容大小
                Catch ex2 As Exception
                    Throw New Exception("DF_LIST_PRINT2:InintPrint:0" & ex1.Message & vbCrLf, ex1)
                End Try
            End Try

            ' Pen widths are in millimetres once PageUnit is set to Millimeter. The 0.4 mm pen
            ' draws the outer frame, and the 0.1 mm pens draw cell lines.
            pen_Header = New Pen(Drawing.Color.Black, 0.4)                                                       '表單欄位顏色
            pen_Header.DashStyle = Drawing2D.DashStyle.Solid
            pen_Line = New Pen(Drawing.Color.Black, 0.1)                                                         '表單內容顏-實線
            pen_Line.DashStyle = Drawing2D.DashStyle.Solid
            pen_Dot = New Pen(Drawing.Color.Black, 0.1)                                                          '表單內容顏-虛線
            pen_Dot.DashStyle = Drawing2D.DashStyle.Dot
            ' All three shared formats centre text vertically and differ only in horizontal
            ' alignment. Cells pick among them by column alignment.
            strCenter.Alignment = StringAlignment.Center
            strCenter.LineAlignment = StringAlignment.Center
            strFar.Alignment = StringAlignment.Far
            strFar.LineAlignment = StringAlignment.Center
            strNear.Alignment = StringAlignment.Near
            strNear.LineAlignment = StringAlignment.Center
            strFormatAgin.Alignment = StringAlignment.Center
            strFormatAgin.LineAlignment = StringAlignment.Center
            intTotalWidth = 0
            ' Sums every column, including hidden zero-width ones, because pd_PrintPage scales
            ' each column by this same total.
            For intCount = 0 To lvList.Columns.Count - 1
                intTotalWidth += lvList.Columns(intCount).Width
            Next

            If blnWayWidth = True Then
                ' In landscape the table spans 267 mm and rows run down to 190 mm. Portrait swaps
                ' the two sides.
                sngListToA4Rate = A4_SIDE_LONG / intTotalWidth
                XYPOS_X = 15
                XYPOS_Y = 10
                XYPOS_CENTER = 133.5 + XYPOS_X
                sngEndHeight = A4_SIDE_SHORT
                sngTableWidth = A4_SIDE_LONG
                If blnCheckOnly = True Then
                    ' Estimates pages as total row height plus title height, divided by the page
                    ' height less one header band, plus one. For example, 50 rows * 6 mm + 17 mm =
                    ' 317 mm, and 317 / (190 - 7) = 1.73, so Int gives 1 and the count is 2.
                    intPageCount = Int(((lvList.CheckedItems.Count * sngItemHigh) + sngTmepTitleHeight) / (A4_SIDE_SHORT - sngItemHighHeader)) + 1 '計算頁數
                Else
                    intPageCount = Int(((lvList.Items.Count * sngItemHigh) + sngTmepTitleHeight) / (A4_SIDE_SHORT - sngItemHighHeader)) + 1 '計算頁數
                End If
            Else
                ' Portrait branch: the table spans 190 mm, and rows run down to 267 mm.
                sngListToA4Rate = A4_SIDE_SHORT / intTotalWidth
                XYPOS_X = 10
                XYPOS_Y = 15
                XYPOS_CENTER = 95 + XYPOS_X
                sngEndHeight = A4_SIDE_LONG
                sngTableWidth = A4_SIDE_SHORT
                If blnCheckOnly = True Then
                    intPageCount = Int(((lvList.CheckedItems.Count * sngItemHigh) + sngTmepTitleHeight) / (A4_SIDE_LONG - sngItemHighHeader)) + 1 '計算頁數
                Else
                    intPageCount = Int(((lvList.Items.Count * sngItemHigh) + sngTmepTitleHeight) / (A4_SIDE_LONG - sngItemHighHeader)) + 1 '計算頁數
                End If
            End If
            ' Page numbering restarts here, but the row position in intLineCurrent is left as it
            ' is.
            intPageCurrent = 1
        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT2:InintPrint:2" & ex.Message & vbCrLf, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the options into fields and calls InintPrint, so fnGetPageCount is valid right away.
    ''' A PrintFile list passed in is kept as the same object, so recorded drawing calls appear in
    ''' it. When Nothing is passed, a private list is created that the caller does not see.
    ''' </summary>
    Public Sub New(ByVal pstrMeText As String, ByVal plvList As System.Windows.Forms.ListView _
                   , Optional ByVal pstrTitle As String = "" _
                   , Optional ByVal pstrTitleUnder As String = "" _
                   , Optional ByVal pstrTitleLeft As String = "" _
                   , Optional ByVal pstrTitleCenter As String = "" _
                   , Optional ByVal pstrTitleRight As String = "" _
                   , Optional ByVal pbInWayWidth As Boolean = True _
                   , Optional ByVal pstrTailLeft As String = "" _
                   , Optional ByVal pstrTailCenter As String = "" _
                   , Optional ByVal pstrTailRight As String = "" _
                   , Optional ByVal psngItemHigh As Single = 6 _
                   , Optional ByVal psngItemHighHeader As Single = 7 _
                   , Optional ByVal pblnFristColumnCenterTF As Boolean = True _
                   , Optional ByVal pstrAgreeTableHeader As String = "" _
                   , Optional ByVal pintHeaderRowCount As Integer = 1 _
                   , Optional ByRef PrintFile As ArrayList = Nothing _
                   , Optional ByRef PrintCustom As ArrayList = Nothing _
                   , Optional ByRef CheckOnly As Boolean = False _
                   , Optional ByVal Cfg As String = "-1" _
                   , Optional ByVal pstrTitleFront As String = "" _
                   , Optional ByVal pstrTitleBack As String = "")
        strMeText = pstrMeText
        lvList = plvList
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
        ' The working heights and the base heights start equal. Only the dialog's item-height
        ' choice makes them differ.
        sngItemHigh = psngItemHigh
        sngItemHighHeader = psngItemHighHeader
        sngItemHighBase = psngItemHigh
        sngItemHighHeaderBase = psngItemHighHeader
        blnFristColumnCenterTF = pblnFristColumnCenterTF
        ' A non-empty header string turns on the agreement table, which pd_PrintPage draws above
        ' the title. The string is later split on commas.
        blnAgreeTableTF = If(pstrAgreeTableHeader.Length > 0, True, False)
        strAgreeTableHeader = pstrAgreeTableHeader
        intHeaderRowCount = pintHeaderRowCount
        strCfg = Cfg
        aryFilePrint = PrintFile        '傳出用
        If aryFilePrint Is Nothing Then aryFilePrint = New ArrayList
        aryPrintCustom = PrintCustom    '自訂選項所需印出之參數
        ' The check-only request is honoured only when the ListView shows check boxes. Otherwise
        ' every item prints.
        If lvList.CheckBoxes Then
            blnCheckOnly = CheckOnly
        Else
            blnCheckOnly = False
        End If
        Call InintPrint()
    End Sub
    ''' <summary>
    ''' Optionally shows the configuration dialog and applies its choices, then shows a maximised
    ''' print preview of a fresh PrintDocument. The preview and any printing from it raise
    ''' PrintPage, which runs pd_PrintPage.
    ''' </summary>
    Public Sub fnPrintDocument(Optional ByVal blnShowConfigTF As Boolean = True)
        Dim pd As New System.Drawing.Printing.PrintDocument
        AddHandler pd.PrintPage, AddressOf pd_PrintPage         '增加事件
        Dim strPrinter As String = ""
        Dim blnAllPageTF As Boolean = False
        Dim intAllPageFrom As Integer = 0
        Dim intAllPageTo As Integer = 0
        If blnShowConfigTF = True Then
            Dim frmPrintConfig1 As frmPrintConfig = New frmPrintConfig(lvList, strTitle, strTitleFront, strTitleBack, strTitleUnder, strTitleLeft, strTitleCenter, strTitleRight, blnWayWidth, blnCheckOnly, strCfg)
            ' When the dialog is cancelled, none of the options or ranges change.
            If frmPrintConfig1.ShowDialog = Windows.Forms.DialogResult.OK Then
                strPrinter = frmPrintConfig1.fnGetPrinter()
                strTitle = frmPrintConfig1.fnGetPrintTitle()
                strTitleUnder = frmPrintConfig1.fnGetPrintTitleUnder()
                strTitleLeft = frmPrintConfig1.fnGetPrintTitleLeft()
                strTitleCenter = frmPrintConfig1.fnGetPrintTitleCenter()
                strTitleRight = frmPrintConfig1.fnGetPrintTitleRight()
                blnWayWidth = frmPrintConfig1.fnGetWayWidth()
                sngFontSize = frmPrintConfig1.fnGetFontSize()
                ' The choice is applied to the heights given to the constructor, so accepting the
                ' dialog again gives the same size.
                Select Case frmPrintConfig1.fnGetItemHeight
                    Case 6
                        sngItemHigh = sngItemHighBase * 0.9
                        sngItemHighHeader = sngItemHighHeaderBase - 1
                    Case 8
                        sngItemHigh = sngItemHighBase
                        sngItemHighHeader = sngItemHighHeaderBase
                    Case 10
                        sngItemHigh = sngItemHighBase * 1.2
                        sngItemHighHeader = sngItemHighHeaderBase + 1
                End Select
                ' The dialog's "all" choice is inverted into the check-only flag.
                blnCheckOnly = Not frmPrintConfig1.fnGetAllTF
                '********************************************************
                Call InintPrint()
                ' The page-range values are read after InintPrint, so they refer to a page count
                ' that already reflects the new options.
                blnAllPageTF = frmPrintConfig1.fnGetAllPageTF
                intAllPageFrom = frmPrintConfig1.fnGetAllPageFrom
                intAllPageTo = frmPrintConfig1.fnGetAllPageTo
                '********************************************************
            End If
            frmPrintConfig1.Dispose()
        End If
        Try
            Dim PrintPreviewDialog1 As PrintPreviewDialog = New PrintPreviewDialog()
            ' The trimmed title names the print job.
            pd.DocumentName = strTitle.Trim
            If blnWayWidth = True Then
                pd.DefaultPageSettings.Landscape = True                 '設定列印方式
            Else
                pd.DefaultPageSettings.Landscape = False                '設定列印方式
            End If
            ' An empty printer name keeps the system default printer.
            If strPrinter.Length > 0 Then
                pd.DefaultPageSettings.PrinterSettings.PrinterName = strPrinter          '設定印表機
            End If
            PrintPreviewDialog1.Document = pd
            PrintPreviewDialog1.ShowIcon = False
            PrintPreviewDialog1.UseAntiAlias = False
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            If blnWayWidth = True Then
                ' HardMargin is in hundredths of an inch, and * 0.254 converts it to millimetres,
                ' because drawing starts at the printable origin. pd_PrintPage computes these
                ' offsets again from each page's own settings.
                XYPOS_X = 15 - (pd.DefaultPageSettings.HardMarginY * 0.254) '設定起始位置-橫向
                XYPOS_Y = 10 - (pd.DefaultPageSettings.HardMarginY * 0.254) '設定起始位置-橫向
            Else
                XYPOS_X = 10 - (pd.DefaultPageSettings.HardMarginY * 0.254) '設定起始位置-縱向
                XYPOS_Y = 15 - (pd.DefaultPageSettings.HardMarginY * 0.254) '設定起始位置-縱向
            End If
            ' When the dialog is skipped or cancelled, this still sets SomePages with a 0 to 0
            ' range. pd_PrintPage then neither skips pages (0 is never above the page number) nor
            ' stops early (0 never equals it), so every page prints.
            If blnAllPageTF = False Then
                '設定列印頁數
                PrintPreviewDialog1.Document.PrinterSettings.PrintRange = Drawing.Printing.PrintRange.SomePages
                PrintPreviewDialog1.Document.PrinterSettings.FromPage = intAllPageFrom
                PrintPreviewDialog1.Document.PrinterSettings.ToPage = intAllPageTo
            End If
            Dim result As Windows.Forms.DialogResult = PrintPreviewDialog1.ShowDialog
            If result = Windows.Forms.DialogResult.OK Then
            End If
            PrintPreviewDialog1.Dispose()
        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT2:fnPrintDocument:0" & ex.Message & vbCrLf, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the table straight to the default printer, with no dialog.
    ''' </summary>
    Public Sub fnPriceDocumnetDirect()
        sbPriceDocumnetDirect(False)
    End Sub

    ''' <summary>
    ''' Builds a document wired to pd_PrintPage and prints it. When isPrintSettingTF is True, the
    ''' standard print dialog is shown first and printing happens only on OK. Otherwise it prints at
    ''' once.
    ''' </summary>
    Public Sub sbPriceDocumnetDirect(ByVal isPrintSettingTF As Boolean)
        Dim pd = New Printing.PrintDocument
        pd.DocumentName = strTitle.Trim
        pd.DefaultPageSettings.Landscape = blnWayWidth
        '建立列印對話方塊
        Dim printDialog As New PrintDialog
        Dim A4 As New Printing.PrinterSettings
        '另印表機可以選設定中的印章機
        AddHandler pd.PrintPage, AddressOf pd_PrintPage         '增加事件
        Try
            If isPrintSettingTF Then
                If blnWayWidth = True Then
                    XYPOS_X = 15 - (pd.DefaultPageSettings.HardMarginY * 0.254) '設定起始位置-橫向
                    XYPOS_Y = 10 - (pd.DefaultPageSettings.HardMarginY * 0.254) '設定起始位置-橫向
                Else
                    XYPOS_X = 10 - (pd.DefaultPageSettings.HardMarginY * 0.254) '設定起始位置-縱向
                    XYPOS_Y = 15 - (pd.DefaultPageSettings.HardMarginY * 0.254) '設定起始位置-縱向
                End If

                ' Attaching the document lets the dialog change its printer settings, including
                ' any page range that pd_PrintPage honours.
                printDialog.Document = pd       '顯示對話方塊

                If printDialog.ShowDialog() = DialogResult.OK Then
                    '印表機設定值
                    pd.Print()
                End If
            Else
                If blnWayWidth = True Then
                    XYPOS_X = 15 - (pd.DefaultPageSettings.HardMarginY * 0.254) '設定起始位置-橫向
                    XYPOS_Y = 10 - (pd.DefaultPageSettings.HardMarginY * 0.254) '設定起始位置-橫向
                Else
                    XYPOS_X = 10 - (pd.DefaultPageSettings.HardMarginY * 0.254) '設定起始位置-縱向
                    XYPOS_Y = 15 - (pd.DefaultPageSettings.HardMarginY * 0.254) '設定起始位置-縱向
                End If
                pd.Print()
            End If
        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT2:sbPriceDocumnetDirect:0" & ex.Message & vbCrLf, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Returns a document already wired to pd_PrintPage, for the caller to preview or print.
    ''' Because the page state resets after the last page, the document can be run more than once.
    ''' </summary>
    Public Function fnGetPrintDocument() As Printing.PrintDocument
        Dim pd = New Printing.PrintDocument
        pd.DocumentName = strTitle.Trim
        pd.DefaultPageSettings.Landscape = blnWayWidth
        AddHandler pd.PrintPage, AddressOf pd_PrintPage         '增加事件
        Return pd
    End Function
    ''' <summary>
    ''' Creates a font for each cell at the requested size and style from a fixed family name, not
    ''' from the ListView's font, and disposes it after drawing. Callers record their own separate
    ''' Font instance.
    ''' </summary>
    Private Sub sbDrawCellText(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, ByVal strCellText As String, ByVal sngSize As Single, ByVal fntStyle As FontStyle, ByVal sibFore As SolidBrush, ByVal recCell As RectangleF, ByVal fmt As StringFormat)
        Using fnt As New Font("돋움체", sngSize, fntStyle, GraphicsUnit.Point)
            ev.Graphics.DrawString(strCellText, fnt, sibFore, recCell, fmt)
        End Using
    End Sub
    '取得總頁數
    Public ReadOnly Property fnGetPageCount() As Integer
        Get
            ' Reflects the estimate from the most recent InintPrint call.
            Return intPageCount
        End Get
    End Property

    ''' <summary>
    ''' Draws one page each time it is raised. On page 1 the title block comes first, then the
    ''' header band, then rows until the cursor passes sngEndHeight or the rows run out. After that
    ''' it draws the frame, the page number and the footer. Finally it either requests another page
    ''' or resets the state for the next run.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Try
            Dim sngPrintWidthPos As Single = 0
            Dim sngPrintHighPos As Single = 0
            Dim rec As RectangleF
            Dim blnLineInit As Boolean = True
            Dim intFontStyle As FontStyle = FontStyle.Regular
            ' The hard margins are read from the first page event of a run, and later pages reuse
            ' them.
            If blnGapTF = False Then
                sngPrintGapX = ev.PageSettings.HardMarginX * 0.254      '解決起始頁稱的問題
                sngPrintGapY = ev.PageSettings.HardMarginY * 0.254      '解決起始頁稱的問題
                blnGapTF = True
            End If
            ' The layout offsets, 15/10 mm for landscape and 10/15 mm for portrait, are reduced by
            ' the hard margins because Graphics draws from the printable origin.
            If blnWayWidth = True Then                                  '橫列
                XYPOS_X = 15 - sngPrintGapX
                XYPOS_Y = 10 - sngPrintGapY
            Else                                                        '直列
                XYPOS_X = 10 - sngPrintGapX
                XYPOS_Y = 15 - sngPrintGapY
            End If
            sngPosY = XYPOS_Y


            ' Every coordinate below is in millimetres, which is why the scale factor and heights
            ' are expressed in mm.
            ev.Graphics.PageUnit = GraphicsUnit.Millimeter
            ' Stops when the cursor reaches the bottom limit or the last row has been drawn. With
            ' intLineAll = -1 the loop never runs, and only the frame and footer are drawn.
            While sngPosY < sngEndHeight And intLineCurrent <= intLineAll
                ' The title block belongs only to the very first row of page 1. Pages skipped in a
                ' range still pass through here, so it is drawn on page 1 even when that page is
                ' later cleared.
                If intLineCurrent = 0 And intPageCurrent = 1 Then
                    If blnAgreeTableTF = True Then
                        Dim objDF_PRINT As DF_PRINT = New DF_PRINT(ev)
                        ' The right edge of the table is passed, and the block takes 8 mm, the
                        ' same height InintPrint counted.
                        objDF_PRINT.fnPrintAgreeTable(ev, XYPOS_X + sngTableWidth, sngPosY, strAgreeTableHeader.Split(","))
                        sngPosY += 8
                    End If
                    If strTitle.Length > 0 Then
                        rec = New RectangleF(XYPOS_X, sngPosY, sngTableWidth, 8)
                        ev.Graphics.DrawString(strTitle, fnt_Title, Brushes.Black, rec, strCenter)
                        aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strTitle, fnt_Title, Brushes.Black, rec, strCenter))
                        sngPosY += 8
                    End If
                    If strTitleUnder.Length > 0 Then
                        rec = New RectangleF(XYPOS_X, sngPosY, sngTableWidth, 4)
                        ev.Graphics.DrawString(strTitleUnder, fnt_Contents, Brushes.Black, rec, strCenter)
                        aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strTitleUnder, fnt_Contents, Brushes.Black, rec, strCenter))
                        sngPosY += 4
                    End If
                    ' Draws all three corner notes into one rectangle, aligned left, centre and
                    ' right, with a height of 5 mm per line.
                    If strTitleLeft.Length > 0 Or strTitleCenter.Length > 0 Or strTitleRight.Length > 0 Then
                        Dim intCount As Integer = 1
                        If strTitleLeft.Split(vbCrLf).Length > strTitleCenter.Split(vbCrLf).Length Then
                            intCount = strTitleLeft.Split(vbCrLf).Length
                        Else
                            intCount = strTitleCenter.Split(vbCrLf).Length
                        End If
                        If intCount < strTitleRight.Split(vbCrLf).Length Then intCount = strTitleRight.Split(vbCrLf).Length
                        rec = New RectangleF(XYPOS_X, sngPosY, sngTableWidth, intCount * 5)
                        ev.Graphics.DrawString(strTitleLeft, fnt_Header, Brushes.Black, rec, strNear)
                        aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strTitleLeft, fnt_Header, Brushes.Black, rec, strNear))
                        ev.Graphics.DrawString(strTitleCenter, fnt_Header, Brushes.Black, rec, strCenter)
                        aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strTitleCenter, fnt_Header, Brushes.Black, rec, strCenter))
                        ev.Graphics.DrawString(strTitleRight, fnt_Header, Brushes.Black, rec, strFar)
                        aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strTitleRight, fnt_Header, Brushes.Black, rec, strFar))
                        sngPosY += intCount * 5
                    End If
                    '特殊自訂項目列印(只印在第一頁最上方)
                    If aryPrintCustom IsNot Nothing Then
                        ' The custom rows are passed with the recording list, and the cursor then
                        ' moves past their combined height.
                        DF_PRINT.fnPrintTable(ev, aryPrintCustom, XYPOS_X, sngPosY, sngTableWidth, sngItemHighHeader * aryPrintCustom.Count, pen_Line, False, False, False, 0, intPageCurrent, aryFilePrint)
                        sngPosY += sngItemHighHeader * aryPrintCustom.Count
                    End If
                End If


                ' blnLineInit is a local variable set to True on each call, so the header band is
                ' drawn once at the top of every page.
                If blnLineInit = True Then
                    '*****************************列印表頭*********************************
                    Dim strOldHead As String = ""
                    Dim sngWidthAll_b As Single = 0
                    Dim i As Integer
                    blnLineInit = False
                    sngPrintWidthPos = 0
                    sngPrintHighPos = 0
                    For i = 0 To lvList.Columns.Count - 1
                        ' Scales each column's pixel width to millimetres. A zero-width column
                        ' gets no cell but is still walked.
                        sngPrintWidthPos = lvList.Columns(i).Width * sngListToA4Rate
                        strText = lvList.Columns(i).Text                    '取得文字
                        ' Two-tier headers: consecutive columns sharing the text before "_" get
                        ' one merged group cell in the top half. Each column's own part goes in
                        ' the bottom half. Columns without "_" span the full header height.
                        If intHeaderRowCount > 1 Then                       '多行標題
                            If strText.Split("_").Length = 1 Then
                                sngWidthAll_b = sngPrintWidthPos
                            Else
                                ' A column whose prefix matches the group already drawn adds
                                ' nothing here, and its width is already counted in sngWidthAll_b.
                                If strOldHead = strText.Split("_")(0) Then '比較內容
                                Else
                                    strOldHead = strText.Split("_")(0)
                                    sngWidthAll_b = sngPrintWidthPos
                                    ' Adds up the widths of the following columns with the same
                                    ' prefix. For example, "Qty_In" (40 mm) and "Qty_Out" (40 mm)
                                    ' give an 80 mm group cell.
                                    For ii = i + 1 To lvList.Columns.Count - 1 '開始測試後面的欄位是否相同
                                        If strOldHead = lvList.Columns(ii).Text.Split("_")(0) Then
                                            sngWidthAll_b += lvList.Columns(ii).Width * sngListToA4Rate
                                        Else
                                            Exit For
                                        End If
                                    Next
                                    ' A group of a single column keeps the full-height header. No
                                    ' top-half group cell is drawn.
                                    If sngPrintWidthPos = sngWidthAll_b Then '沒有被合併
                                    Else
                                        rec = New RectangleF(XYPOS_X + sngPrintHighPos, sngPosY, sngWidthAll_b, sngItemHighHeader / 2)
                                        If sngWidthAll_b > 0 Then
                                            ' Text gets a font two points smaller when the width
                                            ' in mm does not exceed twice its byte count in the
                                            ' system default encoding. For example, "Amount" (6
                                            ' bytes) needs more than 12 mm to keep full size.
                                            If sngWidthAll_b > System.Text.Encoding.Default.GetByteCount(strOldHead) * 2 Then
                                                ev.Graphics.DrawString(strOldHead, fnt_Header, Brushes.Black, rec, strCenter)
                                                aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strOldHead, fnt_Header, Brushes.Black, rec, strCenter))
                                            Else
                                                Using fntSmall As New Font(fnt_Header.FontFamily, fnt_Header.Size - 2, fnt_Header.Style)
                                                    ev.Graphics.DrawString(strOldHead, fntSmall, Brushes.Black, rec, strCenter)
                                                End Using
                                                ' The record holds a new Font rather than the
                                                ' disposed one used for drawing.
                                                aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strOldHead, New Font(fnt_Header.FontFamily, fnt_Header.Size - 2, fnt_Header.Style), Brushes.Black, rec, strCenter))
                                            End If
                                            ev.Graphics.DrawLine(pen_Line, rec.X + rec.Width, rec.Y, rec.X + rec.Width, rec.Y + rec.Height)
                                            aryFilePrint.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, rec.X + rec.Width, rec.Y, rec.X + rec.Width, rec.Y + rec.Height))
                                            ev.Graphics.DrawLine(pen_Line, rec.X, rec.Y + rec.Height, rec.X + rec.Width, rec.Y + rec.Height)
                                            aryFilePrint.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, rec.X, rec.Y + rec.Height, rec.X + rec.Width, rec.Y + rec.Height))
                                        End If
                                    End If
                                End If
                            End If
                            ' Full height when the column is not part of a merged group, and only
                            ' the bottom half when it is.
                            If sngPrintWidthPos = sngWidthAll_b Then
                                rec = New RectangleF(XYPOS_X + sngPrintHighPos, sngPosY, sngPrintWidthPos, sngItemHighHeader)
                            Else
                                rec = New RectangleF(XYPOS_X + sngPrintHighPos, sngPosY + sngItemHighHeader / 2, sngPrintWidthPos, sngItemHighHeader / 2)
                            End If
                            If sngPrintWidthPos > 0 Then
                                ' Only the part after the last "_" is printed under the group.
                                strText = strText.Split("_")(strText.Split("_").Length - 1)
                                ' Sub-column labels use a stricter test, four times the byte
                                ' count. For example, "In" (2 bytes) keeps full size only above 8
                                ' mm.
                                If sngPrintWidthPos > System.Text.Encoding.Default.GetByteCount(strText) * 4 Then
                                    ev.Graphics.DrawString(strText, fnt_Header, Brushes.Black, rec, strCenter)
                                    aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strText, fnt_Header, Brushes.Black, rec, strCenter))
                                Else
                                    Using fntSmall As New Font(fnt_Header.FontFamily, fnt_Header.Size - 2, fnt_Header.Style)
                                        ev.Graphics.DrawString(strText, fntSmall, Brushes.Black, rec, strCenter)
                                    End Using
                                    aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strText, New Font(fnt_Header.FontFamily, fnt_Header.Size - 2, fnt_Header.Style), Brushes.Black, rec, strCenter))
                                End If
                                ev.Graphics.DrawLine(pen_Line, rec.X + rec.Width, rec.Y, rec.X + rec.Width, rec.Y + rec.Height)
                                aryFilePrint.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, rec.X + rec.Width, rec.Y, rec.X + rec.Width, rec.Y + rec.Height))
                                ev.Graphics.DrawLine(pen_Line, rec.X, rec.Y + rec.Height - 0.4F, rec.X + rec.Width, rec.Y + rec.Height - 0.4F)
                                aryFilePrint.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, rec.X, rec.Y + rec.Height - 0.4, rec.X + rec.Width, rec.Y + rec.Height - 0.4))
                                ev.Graphics.DrawLine(pen_Line, rec.X, rec.Y + rec.Height, rec.X + rec.Width, rec.Y + rec.Height)
                                aryFilePrint.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, rec.X, rec.Y + rec.Height, rec.X + rec.Width, rec.Y + rec.Height))
                            End If
                            ' Despite its name, this variable is the horizontal offset of the next
                            ' cell from the table's left edge.
                            sngPrintHighPos += sngPrintWidthPos                              'X軸加長
                        Else
                            rec = New RectangleF(XYPOS_X + sngPrintHighPos, sngPosY, sngPrintWidthPos, sngItemHighHeader)
                            If sngPrintWidthPos > 0 Then
                                If sngPrintWidthPos > System.Text.Encoding.Default.GetByteCount(strText) * 2 Then
                                    ev.Graphics.DrawString(strText, fnt_Header, Brushes.Black, rec, strCenter)
                                    aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strText, fnt_Header, Brushes.Black, rec, strCenter))
                                Else
                                    Using fntSmall As New Font(fnt_Header.FontFamily, fnt_Header.Size - 2, fnt_Header.Style)
                                        ev.Graphics.DrawString(strText, fntSmall, Brushes.Black, rec, strCenter)
                                    End Using
                                    aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strText, New Font(fnt_Header.FontFamily, fnt_Header.Size - 2, fnt_Header.Style), Brushes.Black, rec, strCenter))
                                End If
                                ev.Graphics.DrawLine(pen_Line, rec.X + rec.Width, rec.Y, rec.X + rec.Width, rec.Y + rec.Height)
                                aryFilePrint.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, rec.X + rec.Width, rec.Y, rec.X + rec.Width, rec.Y + rec.Height))
                                ev.Graphics.DrawLine(pen_Line, rec.X, rec.Y + rec.Height - 0.4F, rec.X + rec.Width, rec.Y + rec.Height - 0.4F)
                                aryFilePrint.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, rec.X, rec.Y + rec.Height - 0.4, rec.X + rec.Width, rec.Y + rec.Height - 0.4))
                                ev.Graphics.DrawLine(pen_Line, rec.X, rec.Y + rec.Height, rec.X + rec.Width, rec.Y + rec.Height)
                                aryFilePrint.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, rec.X, rec.Y + rec.Height, rec.X + rec.Width, rec.Y + rec.Height))
                            End If
                            sngPrintHighPos += sngPrintWidthPos                              'X軸加長
                        End If
                    Next
                    ' The rows start below one header band, whichever header mode was used.
                    sngPosY += sngItemHighHeader
                End If
                '**********************************************************************
                '*****************************列印內容*********************************
                sngPrintWidthPos = 0
                sngPrintHighPos = 0
                ' Brushes are made once per row and recoloured for each cell.
                Dim sib_back As SolidBrush = New SolidBrush(Color.White)           '列印背景顏色
                Dim sib_fore As SolidBrush = New SolidBrush(Color.Black)           '列印文字顏色
                ' Walks the columns of the current row. A row with fewer sub-items than columns
                ' stops early, leaving the rest of that row blank.
                For intc = 0 To lvList.Columns.Count - 1
                    If blnCheckOnly = True Then

                        If lvList.CheckedItems(intLineCurrent).SubItems.Count - 1 < intc Then Exit For
                        ' A cell whose text is a single NullChar is skipped. Its width has already
                        ' been absorbed by the visible cell to its left.
                        If lvList.CheckedItems(intLineCurrent).SubItems(intc).Text = ControlChars.NullChar Then
                            Continue For
                        Else
                            ' Extends this cell over the following NullChar cells. For example,
                            ' widths of 100, 50 and 50 px with texts "A", NullChar and "B" give
                            ' "A" a 150 px cell before scaling.
                            sngPrintWidthPos = lvList.Columns(intc).Width
                            For iii = intc + 1 To lvList.Columns.Count - 1
                                If lvList.CheckedItems(intLineCurrent).SubItems.Count - 1 < iii Then Exit For
                                If lvList.CheckedItems(intLineCurrent).SubItems(iii).Text = ControlChars.NullChar Then
                                    sngPrintWidthPos += lvList.Columns(iii).Width
                                Else
                                    Exit For
                                End If
                            Next
                            sngPrintWidthPos = sngPrintWidthPos * sngListToA4Rate
                        End If
                        strText = DF.fnFormatEnterRestore(lvList.CheckedItems(intLineCurrent).SubItems(intc).Text)
                        '確認字體
                        If lvList.CheckedItems(intLineCurrent).UseItemStyleForSubItems = True Then
                            intFontStyle = lvList.CheckedItems(intLineCurrent).SubItems(0).Font.Style
                            intFontStyle = lvList.CheckedItems(intLineCurrent).Font.Style
                        Else
                            intFontStyle = lvList.CheckedItems(intLineCurrent).SubItems(intc).Font.Style
                        End If
                        sib_fore.Color = lvList.CheckedItems(intLineCurrent).SubItems(intc).ForeColor
                        If lvList.CheckedItems(intLineCurrent).UseItemStyleForSubItems = True Then
                            ' The background follows the same rule as the font: the first
                            ' sub-item's colour for styled rows, and the cell's own colour
                            ' otherwise.
                            sib_back.Color = lvList.CheckedItems(intLineCurrent).SubItems(0).BackColor
                        Else
                            sib_back.Color = lvList.CheckedItems(intLineCurrent).SubItems(intc).BackColor
                        End If
                    Else
                        '全部列印
                        If lvList.Items(intLineCurrent).SubItems.Count - 1 < intc Then Exit For 'lvList有問題就離開
                        If lvList.Items(intLineCurrent).SubItems(intc).Text = ControlChars.NullChar Then
                            Continue For                    '表單內容隱藏
                        Else
                            sngPrintWidthPos = lvList.Columns(intc).Width
                            For iii = intc + 1 To lvList.Columns.Count - 1
                                If lvList.Items(intLineCurrent).SubItems.Count - 1 < iii Then Exit For 'lvList有問題就離開
                                If lvList.Items(intLineCurrent).SubItems(iii).Text = ControlChars.NullChar Then
                                    sngPrintWidthPos += lvList.Columns(iii).Width
                                Else
                                    Exit For
                                End If
                            Next
                            sngPrintWidthPos = sngPrintWidthPos * sngListToA4Rate
                        End If
                        strText = DF.fnFormatEnterRestore(lvList.Items(intLineCurrent).SubItems(intc).Text)
                        '確認字體
                        If lvList.Items(intLineCurrent).UseItemStyleForSubItems = True Then
                            intFontStyle = lvList.Items(intLineCurrent).SubItems(0).Font.Style
                            intFontStyle = lvList.Items(intLineCurrent).Font.Style
                        Else
                            intFontStyle = lvList.Items(intLineCurrent).SubItems(intc).Font.Style
                        End If
                        sib_fore.Color = lvList.Items(intLineCurrent).SubItems(intc).ForeColor
                        If lvList.Items(intLineCurrent).UseItemStyleForSubItems = True Then
                            sib_back.Color = lvList.Items(intLineCurrent).SubItems(0).BackColor
                        Else
                            sib_back.Color = lvList.Items(intLineCurrent).SubItems(intc).BackColor
                        End If
                    End If
                    ' The first column is centred or left-aligned according to the constructor
                    ' flag. Other columns follow the ListView column's TextAlign.
                    If intc = 0 Then
                        If blnFristColumnCenterTF Then
                            strFormatAgin = strCenter
                        Else
                            strFormatAgin = strNear
                        End If
                    Else
                        Select Case lvList.Columns(intc).TextAlign
                            Case HorizontalAlignment.Center
                                strFormatAgin = strCenter
                            Case HorizontalAlignment.Left
                                strFormatAgin = strNear
                            Case HorizontalAlignment.Right
                                strFormatAgin = strFar
                            Case Else
                                strFormatAgin = strCenter
                        End Select
                    End If
                    '**************************************************
                    If sngPrintWidthPos > 0 Then
                        rec = New RectangleF(XYPOS_X + sngPrintHighPos, sngPosY, sngPrintWidthPos, sngItemHigh)
                        ' Only non-white backgrounds are filled. The fill is inset 0.1 mm so it
                        ' does not paint over the 0.1 mm cell lines.
                        If sib_back.Color.ToArgb <> Color.White.ToArgb Then
                            '對齊筆寬
                            ev.Graphics.FillRectangle(sib_back, rec.X + 0.1F, rec.Y + 0.1F, rec.Width - 0.2F, rec.Height - 0.2F)
                            aryFilePrint.Add(New MyCode("FillRectangle", intPageCurrent, sib_back, rec.X + 0.1, rec.Y + 0.1, rec.Width - 0.2, rec.Height - 0.2))
                        End If
                        ' Multi-line text always keeps the chosen font size.
                        If InStr(strText, vbCrLf) > 0 Then
                            sbDrawCellText(ev, strText, sngFontSize, intFontStyle, sib_fore, rec, strFormatAgin)             '文字置左
                            aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strText, New Font("돋움체", sngFontSize, intFontStyle, GraphicsUnit.Point), sib_fore, rec, strFormatAgin))             '文字置左
                        Else
                            ' Shrinks single-line text by byte count. A 10-byte text keeps full
                            ' size above 17 mm, is one point smaller above 12 mm, and two points
                            ' smaller otherwise.
                            If sngPrintWidthPos > System.Text.Encoding.Default.GetByteCount(strText) * 1.7 Then
                                sbDrawCellText(ev, strText, sngFontSize, intFontStyle, sib_fore, rec, strFormatAgin)              '文字置左
                                aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strText, New Font("돋움체", sngFontSize, intFontStyle, GraphicsUnit.Point), sib_fore, rec, strFormatAgin))              '文字置左
                            ElseIf sngPrintWidthPos > System.Text.Encoding.Default.GetByteCount(strText) * 1.2 Then
                                sbDrawCellText(ev, strText, sngFontSize - 1, intFontStyle, sib_fore, rec, strFormatAgin)      '文字置左
                                aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strText, New Font("돋움체", sngFontSize - 1, intFontStyle, GraphicsUnit.Point), sib_fore, rec, strFormatAgin))      '文字置左
                            Else
                                sbDrawCellText(ev, strText, sngFontSize - 2, intFontStyle, sib_fore, rec, strFormatAgin)       '文字置左
                                aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strText, New Font("돋움체", sngFontSize - 2, intFontStyle, GraphicsUnit.Point), sib_fore, rec, strFormatAgin))       '文字置左
                            End If
                        End If
                        ' Each cell draws only its right and bottom edges. The outer frame drawn
                        ' after the loop supplies the left and top.
                        ev.Graphics.DrawLine(pen_Line, rec.X + rec.Width, rec.Y, rec.X + rec.Width, rec.Y + rec.Height)
                        aryFilePrint.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, rec.X + rec.Width, rec.Y, rec.X + rec.Width, rec.Y + rec.Height))
                        ev.Graphics.DrawLine(pen_Line, rec.X, rec.Y + rec.Height, rec.X + rec.Width, rec.Y + rec.Height)
                        aryFilePrint.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, rec.X, rec.Y + rec.Height, rec.X + rec.Width, rec.Y + rec.Height))
                        sngPrintHighPos += sngPrintWidthPos         'Y軸加長
                    End If
                Next
                '**********************************************************************
                sngPosY += sngItemHigh              '加上欄位間的距離
                ' The next page resumes from this row because the field survives between PrintPage
                ' events.
                intLineCurrent += 1                 '累加行數
            End While
            '列印表格
            If intPageCurrent = 1 Then
                ' Both branches draw the same frame, starting below the page-1 title height, so
                ' the 0.4 mm border encloses only the header and rows.
                If blnAgreeTableTF = False Then
                    ev.Graphics.DrawRectangle(pen_Header, XYPOS_X, XYPOS_Y + sngTmepTitleHeight, sngTableWidth, sngPosY - (XYPOS_Y + sngTmepTitleHeight))
                    aryFilePrint.Add(New MyCode("DrawRectangle", intPageCurrent, pen_Header, XYPOS_X, XYPOS_Y + sngTmepTitleHeight, sngTableWidth, sngPosY - (XYPOS_Y + sngTmepTitleHeight)))
                Else
                    ev.Graphics.DrawRectangle(pen_Header, XYPOS_X, XYPOS_Y + sngTmepTitleHeight, sngTableWidth, sngPosY - (XYPOS_Y + sngTmepTitleHeight))
                    aryFilePrint.Add(New MyCode("DrawRectangle", intPageCurrent, pen_Header, XYPOS_X, XYPOS_Y + sngTmepTitleHeight, sngTableWidth, sngPosY - (XYPOS_Y + sngTmepTitleHeight)))
                End If
            Else
                ' Later pages have no title block, so the frame starts at the top offset.
                ev.Graphics.DrawRectangle(pen_Header, XYPOS_X, XYPOS_Y, sngTableWidth, sngPosY - XYPOS_Y)
                aryFilePrint.Add(New MyCode("DrawRectangle", intPageCurrent, pen_Header, XYPOS_X, XYPOS_Y, sngTableWidth, sngPosY - XYPOS_Y))
            End If

            '列印頁數
            sngPosY += 3
            If blnWayWidth = True Then
                ' The page number sits at a fixed distance below the top offset, at the bottom
                ' limit for the orientation, and not just below the last row.
                rec = New RectangleF(XYPOS_X, XYPOS_Y + 190, sngTableWidth, 5)
            Else
                rec = New RectangleF(XYPOS_X, XYPOS_Y + 267, sngTableWidth, 5)
            End If
            ' Shows "current / total", where the total is InintPrint's estimate.
            ev.Graphics.DrawString(intPageCurrent & " / " & intPageCount, fnt_Contents, Brushes.Black, rec, strCenter)
            aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, intPageCurrent & " / " & intPageCount, fnt_Contents, Brushes.Black, rec, strCenter))

            ' The footer strings share the page-number rectangle, so a centre footer is drawn over
            ' the page number.
            If strTailLeft.Length > 0 Or strTailCenter.Length > 0 Or strTailRight.Length > 0 Then
                ev.Graphics.DrawString(strTailLeft, fnt_Contents, Brushes.Black, rec, strNear)
                aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strTailLeft, fnt_Contents, Brushes.Black, rec, strNear))
                ev.Graphics.DrawString(strTailCenter, fnt_Contents, Brushes.Black, rec, strCenter)
                aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strTailCenter, fnt_Contents, Brushes.Black, rec, strCenter))
                ev.Graphics.DrawString(strTailRight, fnt_Contents, Brushes.Black, rec, strFar)
                aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strTailRight, fnt_Contents, Brushes.Black, rec, strFar))
            End If

            ' With a page range, pages before FromPage are drawn and then cleared. The handler
            ' calls itself for the next page on the same Graphics, so their rows are consumed
            ' without being printed.
            If ev.PageSettings.PrinterSettings.PrintRange = Drawing.Printing.PrintRange.SomePages Then
                If ev.PageSettings.PrinterSettings.FromPage > intPageCurrent Then
                    ev.Graphics.Clear(Color.White)
                    intPageCurrent += 1
                    sngPosY = XYPOS_Y
                    Call pd_PrintPage(sender, ev)
                    Exit Sub
                ElseIf ev.PageSettings.PrinterSettings.ToPage = intPageCurrent Then
                    ' Stopping at ToPage resets the row, page and margin state so a later run
                    ' starts from the first row.
                    ev.HasMorePages = False
                    blnGapTF = False
                    ' intPageCount keeps its value, so a later run shows the same page total.
                    intPageCurrent = 1
                    intLineCurrent = 0
                Else
                    ' Within the range, another page is requested only while rows remain.
                    ' Otherwise the state is reset as above.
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
                ' Without a page range, pages continue until every row is drawn, then the state is
                ' reset for the next run.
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
            ' The cursor goes back to the top offset so the next page event starts from the top.
            sngPosY = XYPOS_Y
        Catch ex As Exception
            ' Errors are rethrown wrapped with the method name, keeping the original as the inner
            ' exception.
            Throw New Exception("DF_LIST_PRINT2:pd_PrintPage:0" & ex.Message & vbCrLf, ex)
        End Try
    End Sub
End Class
