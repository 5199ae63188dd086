' Shows a print document in a preview control and turns the same content into paper output,
' per-page JPEG files, a PDF, fax send entries or an email with attachments. The file outputs do
' not use the preview: they replay aryPrint, a list of recorded drawing commands tagged with page
' numbers, onto fixed-size bitmaps. fnPrintFile saves each page bitmap as a JPEG, and
' fnPrintFilePdf places each one on an A4 page through PdfSharp. Callers construct the form with a
' title, document and page count, and supply the command list, recipients, offsets and export
' lists through the public setters before showing it. Afterwards fnGetOutputDiv reports which
' output finished: "P", "F", "E" or empty. Load restores three saved settings and then sets
' blnFormLoadComplete, which the event handlers check so they do nothing while those settings are
' being applied.
Imports Quariza
Imports Quariza.VistaList
Public Class frmPrintPreview
    ''' <summary>
    ''' Total page count. It bounds fnSetPage and the page-entry handler, and is set by the
    ''' constructor or by fnSetTotalPage.
    ''' </summary>
    Dim intPageCount As Integer = 0                                         '총페이지
    ''' <summary>
    ''' Stays False until Load has applied the saved settings. Handlers that would react to those
    ''' assignments return early until then, and FormClosing skips saving so a half-loaded form
    ''' cannot overwrite the stored settings.
    ''' </summary>
    Dim blnFormLoadComplete As Boolean = False                              'Form Load완료 여부
    ''' <summary>
    ''' Recorded drawing commands. Each is a MyCode whose fnText names the operation and whose
    ''' fnCode(0) is the page number. Both file renderers read .Count from it and the printer-change
    ''' handler calls Clear on it, so it must be set through fnSetFilePrint before either is used.
    ''' </summary>
    Dim aryPrint As ArrayList = Nothing                                     '출력대상 페이지
    REM ===========================
    '프린트내용 선언
    REM ===========================
    Dim prtDoc As Printing.PrintDocument
    REM ===========================
    '팩스 전송 결과
    REM ===========================
    Dim aryFax As ArrayList = New ArrayList
    ''' <summary>
    ''' Page image files produced by fnPrintFile for the fax or email path. fnSendFax deletes every
    ''' file still listed here once it has built its send lists.
    ''' </summary>
    Dim aryFile As ArrayList = New ArrayList
    REM ===========================
    '인쇄용지 너비에 따른 분기
    REM ===========================
    Dim blnWidthTF As Boolean = True
    ''' <summary>
    ''' Constructor title with spaces removed. It appears in the print log entry, and
    ''' fnExcelOutputHtml writes a table caption only when it is non-empty.
    ''' </summary>
    Dim strTitle As String = ""
    REM ===========================
    '인쇄여백
    REM ===========================
    Dim sngPrintGapX As Single = 0.0
    ''' <summary>
    ''' Offsets added to recorded X and Y coordinates before they are scaled to bitmap pixels.
    ''' Widths and heights never receive them.
    ''' </summary>
    Dim sngPrintGapY As Single = 0.0
    REM ===========================
    '팩스 전송 대상 정보
    REM ===========================
    Dim htFaxList As Hashtable = New Hashtable
    REM ===========================
    '엑셀로 출력하기 위한 리스트
    REM ===========================
    Dim lvExcelPrint1 As VistaList = Nothing
    ''' <summary>
    ''' Lists exported as HTML-in-.xls files for email and the Excel button. Either may stay
    ''' Nothing, and each is skipped independently when it does.
    ''' </summary>
    Dim lvExcelPrint2 As VistaList = Nothing
    Dim strSubTitle1 As String = ""
    ''' <summary>
    ''' Subtitles paired with the two export lists. They go into the export file names, and
    ''' strSubTitle1 also becomes the default PDF file name.
    ''' </summary>
    Dim strSubTitle2 As String = ""
    REM ===========================
    '출력 - 팩스 - 이메일 전송 완료 유무
    REM ===========================
    Dim strOutputDiv As String = ""
    ''' <summary>
    ''' Member row passed to fnSetFaxNumber. Its columns fill the sender, email boxes and the fax
    ''' recipient map.
    ''' </summary>
    Dim drMemberInfo As DataRow     '팩스 발신대상
    ''' <summary>
    ''' Document memo from fnSetFaxNumber, also copied into the body text box.
    ''' </summary>
    Dim strDocMemo As String = "" '팩스 본문
    Dim strEmail As String = ""
    Dim strEmailId As String = ""
    Dim strEmailPwd As String = ""
    ''' <summary>
    ''' While this is empty, the email button shows the account-registration prompt and returns
    ''' before doing anything else.
    ''' </summary>
    Dim strEmailServer As String = ""
    Dim intEmailPort As Integer = 0
    Dim strFromName As String = ""
    Dim intMemberIdx As Integer = 0
    ''' <summary>
    ''' Company nickname from the member row, passed to DF_EMAIL.fnSendMail with the sender name.
    ''' </summary>
    Dim strCompanyTitle As String = ""
    Dim strEmailDiv As String = "1"

    REM ===========================
    '팩스발송 전용 속성
    REM ===========================
    Public Property fnSetTotalPage() As Integer
        Get
            ' Reading returns the stored count only. The setter below also pushes the value into
            ' the total-pages display box.
            Return intPageCount
        End Get
        Set(value As Integer)
            intPageCount = value
            ' Keeps the visible total in step with the bound that fnSetPage and page entry use.
            txtPageAll.fnSetMoneyValue = value
        End Set
    End Property

    REM ===========================
    '출력 - 팩스 - 이메일 출력 이미지 내용
    REM ===========================
    Dim aryPrintTop As ArrayList
    Dim aryPrintDown As ArrayList

    REM ===========================
    '인쇄대상 페이지 배열
    REM ===========================
    Public Property fnSetFilePrint() As ArrayList
        Get
            ' Returns the same list object the renderers and the printer-change handler operate
            ' on, not a copy.
            Return aryPrint
        End Get
        Set(value As ArrayList)
            aryPrint = value
        End Set
    End Property

    REM ===========================
    '인쇄용지 포맷 True A4세로 False A4 가로
    REM ===========================
    Public Property fnSetWidthTF() As Boolean
        Get
            ' True selects the 1754-wide by 1240-tall bitmap layout and its tail-text position.
            ' False swaps both dimensions and moves the tail text to the lower row.
            Return blnWidthTF
        End Get
        Set(value As Boolean)
            blnWidthTF = value
        End Set
    End Property

    REM ===========================
    '팩스 - 제목 프로퍼티
    REM ===========================
    Public Property fnSetFaxTitle() As String
        Get
            ' Reads and writes the fax title box directly. fnPrintFile and fnPrintFilePdf also use
            ' that text for email file names.
            Return txtTitle.Text
        End Get
        Set(value As String)
            txtTitle.Text = value
        End Set
    End Property
    REM ===========================
    '이메일 - 제목 프로퍼티
    REM ===========================
    Public Property fnSetEmailTitle() As String
        Get
            ' Email title box, also the first part of the .xls export file name.
            Return txtTitleEmail.Text
        End Get
        Set(value As String)
            txtTitleEmail.Text = value
        End Set
    End Property

    REM ===========================
    '출력 - 팩스 - 이메일 Div 프로퍼티
    REM ===========================
    Public Property fnGetOutputDiv() As String
        Get
            ' "P" after printing, "F" after a fax run that returned True, "E" after a successful
            ' email. The fax and email buttons reset it to empty before they try.
            Return strOutputDiv
        End Get
        Set(value As String)
            strOutputDiv = value
        End Set
    End Property

    REM ===========================
    'Sub   : Waring
    'Input :
    'Output: 
    REM ===========================
    Public Sub fnSetFaxNumber(ByVal MemberInfo As DataRow, ByVal DocMemo As String)
        ' Takes a member row and fills sender and email fields from it, then adds the member's fax
        ' to the recipient box if it is not already there. A Nothing row leaves everything
        ' unchanged apart from storing Nothing.
        drMemberInfo = MemberInfo
        If drMemberInfo Is Nothing = False Then
            intMemberIdx = drMemberInfo("MemberIdx")
            strCompanyTitle = drMemberInfo("CompanyNickName")
            txtSender.Text = drMemberInfo("StoreFax")
            txtEmail.Text = drMemberInfo("MemberEmail")
            txtEmail2.Text = drMemberInfo("MemberEmail2").ToString
            Dim blnReceiverExist As Boolean = False
            ' Compares each non-empty piece of the recipient box with the member's fax, both
            ' passed through the same DF.fnGetNumber call. Formatting differences in the typed
            ' text therefore only matter as far as that call keeps them.
            For Each strNumber As String In txtFax.Text.Split(vbCr)
                If strNumber.Length > 0 Then
                    If DF.fnGetNumber(strNumber, True) = DF.fnGetNumber(drMemberInfo("MemberFax"), True) Then
                        blnReceiverExist = True
                        Exit For
                    End If
                End If
            Next
            ' Memo is stored and shown whether or not the fax number was already listed.
            strDocMemo = DocMemo
            txtBody.Text = DocMemo

            If blnReceiverExist = False Then
                ' This appends, so any numbers already typed in the box are kept and the member's
                ' fax is added after them.
                txtFax.Text &= vbCrLf & DF.fnFormatPhoneNumber(drMemberInfo("MemberFax"), True, False)
                ' When the box started empty, this removes the leading carriage return that the
                ' append above added.
                txtFax.Text = txtFax.Text.TrimStart(vbCr)
                ' The map is keyed by the same normalized value fnUpdateInfo_ReceiverCount puts in
                ' aryFax, which is how fnSendFax later finds the member index and name for a
                ' number. The ContainsKey check stops Hashtable.Add from throwing on a repeated
                ' key.
                If htFaxList.ContainsKey(DF.fnGetNumber(drMemberInfo("MemberFax"), True)) = False Then
                    htFaxList.Add(DF.fnGetNumber(drMemberInfo("MemberFax"), True), New MyCode(drMemberInfo("MemberFax"), drMemberInfo("MemberIdx"), drMemberInfo("CompanyNickName")))
                End If
            End If
        End If
    End Sub

    REM ===========================
    '프린트 출력 보정
    REM ===========================
    Public Sub fnSetPrintGapx(ByVal sngX As Single, ByVal sngY As Single)
        ' Both values are added to recorded coordinates before multiplying by the render scale.
        ' For example, a Y gap of 1 shifts content down by 5.9 pixels.
        sngPrintGapX = sngX
        sngPrintGapY = sngY
    End Sub

    REM ===========================
    '이미지파일로 출력
    REM ===========================
    Public Sub fnSetPrintTopDown(ByVal PrintTop As ArrayList, ByVal PrintDown As ArrayList)
        ' Stores the two lists by reference.
        aryPrintTop = PrintTop
        aryPrintDown = PrintDown
    End Sub

    REM ===========================
    '이메일 - 첨부파일로 출력
    REM ===========================
    Public Sub fnSetList1(ByVal lvItem As VistaList, ByVal SubTitle As String)
        ' A non-null list turns the Excel button on. Passing Nothing clears the stored list but
        ' does not turn the button off.
        If lvItem Is Nothing = False Then btnExcel.Enabled = True
        lvExcelPrint1 = lvItem
        strSubTitle1 = SubTitle
    End Sub
    Public Sub fnSetList2(ByVal lvItem As VistaList, ByVal SubTitle As String)
        If lvItem Is Nothing = False Then btnExcel.Enabled = True
        lvExcelPrint2 = lvItem
        strSubTitle2 = SubTitle
    End Sub
    Public Sub fnSetFaxEnabled(ByVal value As Boolean)
        ' Turns the whole fax panel on or off so callers can hide a channel they do not support.
        pnlFax.Enabled = value
    End Sub
    Public Sub fnSetEmailEnabled(ByVal value As Boolean)
        ' Same as fnSetFaxEnabled, but for the email panel.
        pnlEmail.Enabled = value
    End Sub
    REM ===========================
    'Sub   : 페이지 설정
    'Input :
    'Output: 
    REM ===========================
    Private Sub fnSetPage(ByVal intPage As Integer)
        ' Navigation is re-enabled first and then disabled at the edges below, so a page change
        ' away from an edge always restores the button.
        btnPagePre.Enabled = True
        btnPageNext.Enabled = True
        txtPage.Enabled = True

        ' Out-of-range pages, such as 0 from the previous button on page 1, leave the preview
        ' where it is. The edge checks still run afterwards.
        If intPage > 0 And intPage <= intPageCount Then
            Try
                Try
                    ' StartPage is zero-based and the text box is one-based. With 3 pages, a
                    ' request for page 3 sets StartPage to 2 and disables the next button.
                    ppcPrint.StartPage = intPage - 1
                    txtPage.fnSetMoneyValue = intPage
                Catch ex As Exception
                    ' Fallback when the preview rejects the start page. The box then shows page 1.
                    txtPage.fnSetMoneyValue = 1
                    ppcPrint.StartPage = 1
                End Try
            Finally
            End Try


        End If
        ' Separate Ifs, not ElseIf: with a one-page document both buttons end up disabled and the
        ' page box is locked as well.
        If intPage = 1 Then btnPagePre.Enabled = False
        If intPage = intPageCount Then btnPageNext.Enabled = False
        If intPageCount = 1 Then txtPage.Enabled = False
    End Sub

    REM ===========================
    'Sub   : 페이지 그리기 파일로 만들기
    'Input :
    'Output: 
    REM ===========================
    Public Function fnPrintFile(Optional ByVal strPath As String = ".\Print", Optional blnEmailTF As Boolean = False) As ArrayList
        ' Replays aryPrint onto one bitmap per page and saves each page as a JPEG in strPath,
        ' returning the file names in page order. A page is written when a command with a
        ' different page number arrives. That command is not consumed then, so it becomes the
        ' first one drawn on the fresh bitmap. Commands must be grouped by page: a page number
        ' that reappears later starts another file. An empty command list still produces one blank
        ' page. On any exception the error is reported and the files written so far are returned.
        Dim imgResult As Bitmap
        Dim gr As Drawing.Graphics

        Dim rePrint As RectangleF
        Dim fontOld As Font
        Dim fontNew As Font
        Dim p As Pen
        ' The first page is assumed to be 1. If the first command carries page 2, an empty page-1
        ' file is written before any drawing happens.
        Dim intPageNumber As Integer = 1
        Dim aryReturn As ArrayList = New ArrayList()

        Dim strFileName As String = ""

        Dim intForwardIndex As Integer = 0
        REM ===========================
        '인쇄위치 픽셀 설정
        REM ===========================
        Dim sf As New System.Drawing.StringFormat()
        Dim mdcDrawCommand As MyCode
        ' Recorded coordinates are multiplied by this to get bitmap pixels. A recorded width of
        ' 100 becomes 590 pixels.
        Dim sngScale As Single = 5.9

        Try
            sf.Alignment = StringAlignment.Near
            sf.LineAlignment = StringAlignment.Near
            ' TrimEnd removes every trailing backslash before one is added back, so ".\Print" and
            ' ".\Print\\" both become ".\Print\".
            strPath = strPath.TrimEnd("\") & "\"
            If chkTailText.Checked Then
                If blnWidthTF Then
                    ' Tail text adds 14 + 1 + 5 = 20 rows to the height. The tail rectangle drawn
                    ' later is also 20 high.
                    imgResult = New Bitmap(1754, 1240 + 14 + 1 + 5)
                Else
                    imgResult = New Bitmap(1240, 1754 + 14 + 1 + 5)
                End If

            Else
                If blnWidthTF Then
                    imgResult = New Bitmap(1754, 1240)  '1755/1240 2481/1754
                Else
                    imgResult = New Bitmap(1240, 1754)  '1755/1240 2481/1754
                End If

            End If
            ' Point-sized fonts on a Graphics made from this image are sized at 80 dpi. A 10 pt
            ' source font scaled by 1.87 becomes 18.7 pt, about 18.7 * 80 / 72 ≈ 20.8 pixels tall.
            imgResult.SetResolution(80, 80)
            gr = Drawing.Graphics.FromImage(imgResult)
            ' A new Bitmap starts transparent. Painting it white gives JPEG output a white
            ' background where nothing is drawn.
            gr.FillRectangle(Brushes.White, 0, 0, imgResult.Width, imgResult.Height)

            Do While intForwardIndex < aryPrint.Count
                mdcDrawCommand = CType(aryPrint(intForwardIndex), MyCode)
                ' The page tag compares late-bound against the Integer counter. A differing tag
                ' means the current page is complete.
                If intPageNumber <> mdcDrawCommand.fnCode(0) Then
                    REM ===========================
                    '파일로 만들기
                    REM ===========================
                    If blnEmailTF = False Then
                        ' The print name is "Print_", company key, user index, a timestamp to the
                        ' second, then the page number in parentheses. The email name uses the fax
                        ' title with characters removed via DF.fnRemoveChar. Now is read for each
                        ' page, so pages of one run can carry different timestamps.
                        strFileName = strPath & "Print_" & VAR_COMPANY_KEY & "_" & VAR_USER_Idx & "_" & Now.ToString("yyyyMMddHHmmss (") & intPageNumber & ").jpg"
                    Else
                        strFileName = strPath & DF.fnRemoveChar(txtTitle.Text, "_", "\/:*?""<>|[]") & "_" & Now.ToString("yyyyMMddHHmmss (") & intPageNumber & ").jpg"
                    End If

                    ' A leftover file with the same name is deleted before saving. The directory
                    ' is created next if needed, before the Save call that requires it.
                    If IO.File.Exists(strFileName) Then IO.File.Delete(strFileName)
                    If IO.Directory.Exists(strPath) = False Then IO.Directory.CreateDirectory(strPath)
                    If chkTailText.Checked = True Then
                        If blnWidthTF Then
                            ' Tail text is drawn only when a page is flushed, so it lies on top of
                            ' whatever the commands drew in that strip. The wide layout puts it at
                            ' Y 1220; the tall layout puts it at Y 1734.
                            rePrint = New RectangleF(50, 1220, 1734, 20)
                        Else
                            rePrint = New RectangleF(50, 1734, 1220, 20)
                        End If
                        Using fontTail As New Font("굴림", 18.7, FontStyle.Regular, GraphicsUnit.Point)
                            gr.DrawString(txtTailText.Text, fontTail, Brushes.Black, rePrint, sf)
                        End Using
                    End If

                    imgResult.Save(strFileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    ' The Graphics is disposed before its bitmap. Both are recreated below, so
                    ' every page starts with a fresh white surface.
                    gr.Dispose()
                    imgResult.Dispose()
                    aryReturn.Add(strFileName)

                    ' Takes over the triggering command's page number. intForwardIndex is not
                    ' advanced, so the next pass draws that same command.
                    intPageNumber = mdcDrawCommand.fnCode(0)

                    REM ===========================
                    '도형, 스트링 그리기
                    REM ===========================
                    If chkTailText.Checked = True Then
                        If blnWidthTF Then
                            imgResult = New Bitmap(1754, 1240 + 14 + 1 + 5)
                        Else
                            imgResult = New Bitmap(1240, 1754 + 14 + 1 + 5)
                        End If

                    Else
                        If blnWidthTF Then
                            imgResult = New Bitmap(1754, 1240)  '1755/1240 2481/1754
                        Else
                            imgResult = New Bitmap(1240, 1754)  '1755/1240 2481/1754
                        End If
                    End If

                    imgResult.SetResolution(80, 80)
                    gr = Drawing.Graphics.FromImage(imgResult)
                    gr.FillRectangle(Brushes.White, 0, 0, imgResult.Width, imgResult.Height)

                Else
                    REM ===========================
                    '도형, 스트링 그리기
                    REM ===========================
                    Select Case mdcDrawCommand.fnText
                        Case "DrawString"
                            ' Text commands hold the string in fnCode(1), font in 2, brush in 3,
                            ' rectangle in 4 and StringFormat in 5.
                            rePrint = CType(mdcDrawCommand.fnCode(4), RectangleF)
                            ' Recorded coordinates are scaled by sngScale after the print offset is
                            ' added. For example, X 10 with a gap of 2 gives (10 + 2) * 5.9 = 70.8
                            ' px. Width and height are scaled without the gap.
                            rePrint.X = (rePrint.X + sngPrintGapX) * sngScale
                            rePrint.Y = (rePrint.Y + sngPrintGapY) * sngScale
                            rePrint.Width = rePrint.Width * sngScale
                            rePrint.Height = rePrint.Height * sngScale
                            fontOld = CType(mdcDrawCommand.fnCode(2), Font)
                            ' A scaled copy of the recorded font is made for each string and
                            ' disposed right after drawing. The recorded font itself is only read,
                            ' never disposed here.
                            fontNew = New Font(fontOld.FontFamily, fontOld.Size * 1.87, fontOld.Style, GraphicsUnit.Point)
                            gr.DrawString(mdcDrawCommand.fnCode(1).ToString, fontNew, CType(mdcDrawCommand.fnCode(3), Brush), rePrint, CType(mdcDrawCommand.fnCode(5), StringFormat))
                            fontNew.Dispose()

                        Case "DrawLine"
                            p = CType(mdcDrawCommand.fnCode(1), Pen)
                            ' The recorded Pen object itself is widened by 5 for drawing and then
                            ' divided back. A width-1 pen draws at 5 pixels and returns to 1, so a
                            ' command replayed again, for example by the PDF renderer, starts from
                            ' the same width.
                            p.Width = p.Width * 5
                            gr.DrawLine(p, CSng((mdcDrawCommand.fnCode(2) + sngPrintGapX) * sngScale), CSng((mdcDrawCommand.fnCode(3) + sngPrintGapY) * sngScale), CSng((mdcDrawCommand.fnCode(4) + sngPrintGapX) * sngScale), CSng((mdcDrawCommand.fnCode(5) + sngPrintGapY) * sngScale))
                            p.Width = p.Width / 5
                        ' Rectangle commands carry the brush or pen in fnCode(1), X and Y in 2 and
                        ' 3, and width and height in 4 and 5. Only X and Y get the print gap.
                        Case "FillRectangle"
                            ' Coordinates recorded as Double (e.g. a width / 5) fit both the Integer and the Single
                            ' overload with narrowing, which the late binder refuses; Single is what the page uses.
                            gr.FillRectangle(mdcDrawCommand.fnCode(1), CSng((mdcDrawCommand.fnCode(2) + sngPrintGapX) * sngScale), CSng((mdcDrawCommand.fnCode(3) + sngPrintGapY) * sngScale), CSng((mdcDrawCommand.fnCode(4)) * sngScale), CSng((mdcDrawCommand.fnCode(5)) * sngScale))
                        Case "DrawRectangle"
                            ' The pen is widened and then restored around this draw in the same
                            ' way as for lines.
                            p = CType(mdcDrawCommand.fnCode(1), Pen)
                            p.Width = p.Width * 5
                            gr.DrawRectangle(mdcDrawCommand.fnCode(1), CSng((mdcDrawCommand.fnCode(2) + sngPrintGapX) * sngScale), CSng((mdcDrawCommand.fnCode(3) + sngPrintGapY) * sngScale), CSng((mdcDrawCommand.fnCode(4)) * sngScale), CSng((mdcDrawCommand.fnCode(5)) * sngScale))
                            p.Width = p.Width / 5
                        Case "DrawImage"
                            ' Image commands hold the Bitmap in fnCode(1) and its target rectangle
                            ' in fnCode(2). The rectangle is offset and scaled like text.
                            rePrint = CType(mdcDrawCommand.fnCode(2), RectangleF)
                            rePrint.X = (rePrint.X + sngPrintGapX) * sngScale
                            rePrint.Y = (rePrint.Y + sngPrintGapY) * sngScale
                            rePrint.Width = rePrint.Width * sngScale
                            rePrint.Height = rePrint.Height * sngScale
                            gr.DrawImage(CType(mdcDrawCommand.fnCode(1), Bitmap), rePrint)
                        Case Else
                            ' An unknown operation shows a message and is skipped. The index still
                            ' advances below, so the loop does not stall on it.
                            MsgBox("PrintError")
                    End Select

                    ' Only drawing commands advance the index. Page changes reuse the current
                    ' command on the next pass.
                    intForwardIndex += 1
                End If
            Loop
            REM ===========================
            '마지막 페이지 그리기 전 파일로 만들기
            REM ===========================
            If blnEmailTF = False Then
                ' The loop writes a page only when a later page begins, so the last page is
                ' written here after the loop ends. This mirrors the in-loop flush, tail text
                ' included.
                strFileName = strPath & "Print_" & VAR_COMPANY_KEY & "_" & VAR_USER_Idx & "_" & Now.ToString("yyyyMMddHHmmss (") & intPageNumber & ").jpg"
            Else
                strFileName = strPath & DF.fnRemoveChar(txtTitle.Text, "_", "\/:*?""<>|[]") & "_" & Now.ToString("yyyyMMddHHmmss (") & intPageNumber & ").jpg"
            End If

            If IO.File.Exists(strFileName) Then IO.File.Delete(strFileName)
            If IO.Directory.Exists(strPath) = False Then IO.Directory.CreateDirectory(strPath)
            If chkTailText.Checked = True Then
                If blnWidthTF Then
                    rePrint = New RectangleF(50, 1220, 1734, 20)
                Else
                    rePrint = New RectangleF(50, 1734, 1220, 20)
                End If
                Using fontTail As New Font("굴림", 18.7, FontStyle.Regular, GraphicsUnit.Point)
                    gr.DrawString(txtTailText.Text, fontTail, Brushes.Black, rePrint, sf)
                End Using
            End If
            imgResult.Save(strFileName, System.Drawing.Imaging.ImageFormat.Jpeg)
            gr.Dispose()
            imgResult.Dispose()
            aryReturn.Add(strFileName)
        Catch ex As Exception
            ' Reports the exception and falls through, returning the file names collected before
            ' the failure.
            DF.fnErrorReportQuariZa("ucOrderInfo:pd_PrintPage_File", ex)
        End Try
        Return aryReturn
    End Function

    Public Function fnPrintFilePdf(ByVal strFileName As String) As String
        ' Uses the same replay and page-flush rules as fnPrintFile. Each finished page bitmap is
        ' encoded as PNG into memory and drawn over a whole A4 PDF page, and a new PDF page is
        ' added for the next one. The document is saved once at the end. The returned value is
        ' always the strFileName passed in, even when an exception was caught and reported before
        ' the save.
        Dim imgResult As Bitmap
        Dim gr As Drawing.Graphics

        Dim rePrint As RectangleF
        Dim fontOld As Font
        Dim fontNew As Font
        Dim p As Pen
        Dim intPageNumber As Integer = 1
        Dim aryReturn As ArrayList = New ArrayList()

        Dim intForwardIndex As Integer = 0
        REM ===========================
        '인쇄위치 픽셀 설정
        REM ===========================
        Dim sf As New System.Drawing.StringFormat()
        Dim mdcDrawCommand As MyCode
        Dim sngScale As Single = 5.9

        Dim Document As New PdfSharp.Pdf.PdfDocument()
        Document.Info.Author = "SampleSoft"
        Document.Info.Keywords = "samplesoft.example"
        ' The first PDF page exists before the loop, so page 1's bitmap always has a target, even
        ' when aryPrint is empty.
        Dim cPage As PdfSharp.Pdf.PdfPage = Document.AddPage()
        cPage.Size = PdfSharp.PageSize.A4
        Dim gfx As PdfSharp.Drawing.XGraphics = PdfSharp.Drawing.XGraphics.FromPdfPage(cPage)
        ' The target rectangle is taken once from the first A4 page and reused for every page.
        ' Each page bitmap is stretched to fill the full page whatever its own proportions.
        Dim rect1 As New PdfSharp.Drawing.XRect(0, 0, cPage.Width, cPage.Height)

        Try
            sf.Alignment = StringAlignment.Near
            sf.LineAlignment = StringAlignment.Near
            If chkTailText.Checked Then
                If blnWidthTF Then
                    imgResult = New Bitmap(1754, 1240 + 14 + 1 + 5)
                Else
                    imgResult = New Bitmap(1240, 1754 + 14 + 1 + 5)
                End If

            Else
                If blnWidthTF Then
                    imgResult = New Bitmap(1754, 1240)  '1755/1240 2481/1754
                Else
                    imgResult = New Bitmap(1240, 1754)  '1755/1240 2481/1754
                End If

            End If
            imgResult.SetResolution(80, 80)
            gr = Drawing.Graphics.FromImage(imgResult)
            gr.FillRectangle(Brushes.White, 0, 0, imgResult.Width, imgResult.Height)

            Do While intForwardIndex < aryPrint.Count
                mdcDrawCommand = CType(aryPrint(intForwardIndex), MyCode)
                If intPageNumber <> mdcDrawCommand.fnCode(0) Then
                    REM ===========================
                    '파일로 만들기
                    REM ===========================


                    If chkTailText.Checked = True Then
                        If blnWidthTF Then
                            rePrint = New RectangleF(50, 1220, 1734, 20)
                        Else
                            rePrint = New RectangleF(50, 1734, 1220, 20)
                        End If
                        Using fontTail As New Font("굴림", 18.7, FontStyle.Regular, GraphicsUnit.Point)
                            gr.DrawString(txtTailText.Text, fontTail, Brushes.Black, rePrint, sf)
                        End Using
                    End If


                    Dim strm As New System.IO.MemoryStream()
                    ' PNG keeps the page lossless in the PDF, unlike the JPEG files written by
                    ' fnPrintFile.
                    imgResult.Save(strm, System.Drawing.Imaging.ImageFormat.Png)
                    gr.Dispose()
                    imgResult.Dispose()
                    Dim xImg As PdfSharp.Drawing.XImage = PdfSharp.Drawing.XImage.FromStream(strm)

                    gfx.DrawImage(xImg, rect1)

                    ' The next PDF page and its XGraphics are created right after the current
                    ' image is placed, so drawing for the next page always has a target.
                    cPage = Document.AddPage()
                    cPage.Size = PdfSharp.PageSize.A4

                    gfx = PdfSharp.Drawing.XGraphics.FromPdfPage(cPage)
                    ' As in fnPrintFile, the triggering command is left unconsumed and will be
                    ' drawn on the new bitmap.
                    intPageNumber = mdcDrawCommand.fnCode(0)

                    REM ===========================
                    '도형, 스트링 그리기
                    REM ===========================
                    If chkTailText.Checked = True Then
                        If blnWidthTF Then
                            imgResult = New Bitmap(1754, 1240 + 14 + 1 + 5)
                        Else
                            imgResult = New Bitmap(1240, 1754 + 14 + 1 + 5)
                        End If

                    Else
                        If blnWidthTF Then
                            imgResult = New Bitmap(1754, 1240)  '1755/1240 2481/1754
                        Else
                            imgResult = New Bitmap(1240, 1754)  '1755/1240 2481/1754
                        End If
                    End If

                    imgResult.SetResolution(80, 80)
                    gr = Drawing.Graphics.FromImage(imgResult)
                    gr.FillRectangle(Brushes.White, 0, 0, imgResult.Width, imgResult.Height)

                Else
                    REM ===========================
                    '도형, 스트링 그리기
                    REM ===========================
                    Select Case mdcDrawCommand.fnText
                        Case "DrawString"
                            rePrint = CType(mdcDrawCommand.fnCode(4), RectangleF)
                            rePrint.X = (rePrint.X + sngPrintGapX) * sngScale
                            rePrint.Y = (rePrint.Y + sngPrintGapY) * sngScale
                            rePrint.Width = rePrint.Width * sngScale
                            rePrint.Height = rePrint.Height * sngScale
                            fontOld = CType(mdcDrawCommand.fnCode(2), Font)
                            fontNew = New Font(fontOld.FontFamily, fontOld.Size * 1.87, fontOld.Style, GraphicsUnit.Point)
                            gr.DrawString(mdcDrawCommand.fnCode(1).ToString, fontNew, CType(mdcDrawCommand.fnCode(3), Brush), rePrint, CType(mdcDrawCommand.fnCode(5), StringFormat))
                            fontNew.Dispose()

                        Case "DrawLine"
                            p = CType(mdcDrawCommand.fnCode(1), Pen)
                            ' The shared pen is widened for drawing and restored afterwards,
                            ' exactly as in fnPrintFile.
                            p.Width = p.Width * 5
                            gr.DrawLine(p, CSng((mdcDrawCommand.fnCode(2) + sngPrintGapX) * sngScale), CSng((mdcDrawCommand.fnCode(3) + sngPrintGapY) * sngScale), CSng((mdcDrawCommand.fnCode(4) + sngPrintGapX) * sngScale), CSng((mdcDrawCommand.fnCode(5) + sngPrintGapY) * sngScale))
                            p.Width = p.Width / 5
                        Case "FillRectangle"
                            ' Coordinates recorded as Double (e.g. a width / 5) fit both the Integer and the Single
                            ' overload with narrowing, which the late binder refuses; Single is what the page uses.
                            gr.FillRectangle(mdcDrawCommand.fnCode(1), CSng((mdcDrawCommand.fnCode(2) + sngPrintGapX) * sngScale), CSng((mdcDrawCommand.fnCode(3) + sngPrintGapY) * sngScale), CSng((mdcDrawCommand.fnCode(4)) * sngScale), CSng((mdcDrawCommand.fnCode(5)) * sngScale))
                        Case "DrawRectangle"
                            p = CType(mdcDrawCommand.fnCode(1), Pen)
                            p.Width = p.Width * 5
                            gr.DrawRectangle(mdcDrawCommand.fnCode(1), CSng((mdcDrawCommand.fnCode(2) + sngPrintGapX) * sngScale), CSng((mdcDrawCommand.fnCode(3) + sngPrintGapY) * sngScale), CSng((mdcDrawCommand.fnCode(4)) * sngScale), CSng((mdcDrawCommand.fnCode(5)) * sngScale))
                            p.Width = p.Width / 5
                        Case "DrawImage"
                            rePrint = CType(mdcDrawCommand.fnCode(2), RectangleF)
                            rePrint.X = (rePrint.X + sngPrintGapX) * sngScale
                            rePrint.Y = (rePrint.Y + sngPrintGapY) * sngScale
                            rePrint.Width = rePrint.Width * sngScale
                            rePrint.Height = rePrint.Height * sngScale
                            gr.DrawImage(CType(mdcDrawCommand.fnCode(1), Bitmap), rePrint)
                        Case Else
                            ' An unknown operation is reported and skipped without stopping the
                            ' page.
                            MsgBox("PrintError")
                    End Select

                    intForwardIndex += 1
                End If
            Loop
            REM ===========================
            '마지막 페이지 그리기 전 파일로 만들기
            REM ===========================

            If chkTailText.Checked = True Then
                If blnWidthTF Then
                    rePrint = New RectangleF(50, 1220, 1734, 20)
                Else
                    rePrint = New RectangleF(50, 1734, 1220, 20)
                End If
                Using fontTail As New Font("굴림", 18.7, FontStyle.Regular, GraphicsUnit.Point)
                    gr.DrawString(txtTailText.Text, fontTail, Brushes.Black, rePrint, sf)
                End Using
            End If

            Dim strm2 As System.IO.MemoryStream = New System.IO.MemoryStream()
            imgResult.Save(strm2, System.Drawing.Imaging.ImageFormat.Png)
            gr.Dispose()
            imgResult.Dispose()
            Dim xImg2 As PdfSharp.Drawing.XImage = PdfSharp.Drawing.XImage.FromStream(strm2)
            gfx.DrawImage(xImg2, rect1)

            ' Writes to the given path. Nothing here creates the directory, so the folder must
            ' already exist.
            Document.Save(strFileName)
        Catch ex As Exception
            DF.fnErrorReportQuariZa("ucOrderInfo:pd_PrintPage_File", ex)
        End Try
        Return strFileName

    End Function

    REM ===========================
    '수신자 리스트를 수신자 TextBox에 뿌려준다.
    REM ===========================
    Private Sub fnUpdateInfo_ReceiverCount()
        ' Rebuilds aryFax from the recipient box. Each non-empty piece is turned into its
        ' DF.fnGetNumber value, and repeats are dropped while first-seen order is kept. The box is
        ' then rewritten with one formatted number per line, and the count label is updated. For
        ' example, three lines where two have the same value leave two entries and a count of 2.
        Dim blnReceiverExist As Boolean = False
        Try
            '수신대상 리스트를 설정한다.
            Dim arrFaxNumber() As String
            ' Cleared first so the list mirrors the current box text, not earlier edits.
            aryFax.Clear()
            arrFaxNumber = txtFax.Text.Split(vbCr)
            For intI As Integer = 0 To arrFaxNumber.Length - 1
                Dim strNumber As String = arrFaxNumber(intI)
                If strNumber.Length > 0 Then
                    ' Linear search over the numbers kept so far. The flag is reset after each
                    ' line so one match does not mark later lines as duplicates.
                    For Each strReceiver As String In aryFax
                        If DF.fnGetNumber(strNumber, True) = strReceiver Then
                            blnReceiverExist = True
                            Exit For
                        End If
                    Next
                    If blnReceiverExist = False Then
                        aryFax.Add(DF.fnGetNumber(strNumber, True))
                    End If
                    blnReceiverExist = False
                End If
            Next
            ' Every entry is written with a trailing line break, so the box always ends with one
            ' after a rebuild.
            txtFax.Text = ""
            For Each strReceiver As String In aryFax
                txtFax.Text &= DF.fnFormatPhoneNumber(strReceiver, True, False) & vbCrLf
            Next

            REM ===========================
            '수신대상 갯수설정 입력
            REM ===========================
            txtReceiveInfo.Text = aryFax.Count & "건"
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Text, ex)
        End Try
    End Sub

    REM ===========================
    'Sub   : 팩스를 전송하자
    'Input :
    'Output: 
    REM ===========================
    Private Function fnSendFax() As Boolean
        ' Builds the fax send lists from aryFax. Each number becomes an entry with text "0" and a
        ' 10-item code array, taking the member index and name from htFaxList when registered and
        ' 0 and "" otherwise. The attachment and send-list loops only act on entries whose text is
        ' a number above zero. Page files in aryFile are deleted afterwards whatever happened. The
        ' result is True only when a result entry counted as a success; an exception returns
        ' False.
        Dim blnReturn As Boolean = False
        Dim drMember As DataRow = Nothing
        Try
            Cursor = Cursors.WaitCursor

            REM ===========================
            '전송대상 리스트를 설정한다. 다이렉트 전송, 뿌리기 전송은 이 리스트만 변경해 주면 된다.
            REM ===========================
            Dim aryFaxList As ArrayList = New ArrayList
            Dim aryFaxSendList As ArrayList = New ArrayList
            Dim aryFaxFileList As ArrayList = New ArrayList
            Dim strJobMenualCode As String = ""
            Dim intForwardIndex As Integer = 0
            Dim strForwardDiv As String = ""
            Dim strForwardNumber As String = ""
            Dim strForwardName As String = ""
            Dim intFaxSendCount As Integer = 0
            Dim intFaxSendSuccessCount As Integer = 0
            ' Reservation time when the reserve box is checked, otherwise the current moment. It
            ' also goes into every send entry and the log text.
            Dim dtReserveDate As DateTime = dtpReserveDate.Value
            Dim strSendFileInfo As String = ""
            Dim strSendFilePath As String = ""
            Dim strFileExt As String = ""
            Dim blnReserVeTF As Boolean = True
            Dim intFileSendCount As Integer = 0 '첨부파일 보낸수
            Dim intResultCount As Integer = 0
            REM ===========================
            '전송대상 리스트를 설정한다. 다이렉트 전송, 뿌리기 전송은 이 리스트만 변경해 주면 된다.
            REM ===========================
            If chkReserveTF.Checked Then
                dtReserveDate = dtpReserveDate.Value
            Else
                dtReserveDate = Now
            End If

            For Each strForwardNumberTemp As String In aryFax
                If htFaxList.ContainsKey(strForwardNumberTemp) Then
                    ' The registered MyCode keeps the member index in fnCode(0) and the company
                    ' name in fnCode(1), matching how fnSetFaxNumber stores them.
                    intForwardIndex = CType(MyCode.fnCtype(htFaxList.Item(strForwardNumberTemp)).fnCode(0), Integer)
                    strForwardName = CType(MyCode.fnCtype(htFaxList.Item(strForwardNumberTemp)).fnCode(1), String)
                Else
                    intForwardIndex = 0
                    strForwardName = ""
                End If
                ' Position 9 holds the normalized number. The send list below reads it back as
                ' clMY.fnCode(9).
                aryFaxList.Add(New MyCode("0", New Object() {VAR_PROGRAM_CODE_MAIN, VAR_COMPANY_KEY, VAR_USER_Idx, intForwardIndex, strForwardName, strForwardDiv, "", "", "", strForwardNumberTemp}))
            Next

            REM ===========================
            '첨부파일 정보를 설정한다.
            '첨부파일 경로와 파일명을 | 구분해서 제작
            REM ===========================
            For Each clMY As MyCode In aryFaxList
                If IsNumeric(clMY.fnText) Then
                    If CType(clMY.fnText, Integer) > 0 Then
                        intFileSendCount = 0
                        strSendFileInfo = ""
                        For Each strFileName As String In aryFile
                            If System.IO.File.Exists(strFileName) Then
                                intFileSendCount = intFileSendCount + 1
                                strFileExt = DF_FILE_INFO.fnFileType(strFileName)
                                ' Each existing attachment gets a destination of the form
                                ' FAX\<entry text>_<n>.<type>. For entry text 5 and two files of
                                ' type T, the info string becomes "5_1.T|5_2.T" once the trailing
                                ' pipe is trimmed. Missing files are skipped and do not advance n.
                                aryFaxFileList.Add(New MyCode(strFileName, "FAX\" & clMY.fnText & "_" & intFileSendCount & "." & strFileExt, False, ""))
                                strSendFileInfo &= clMY.fnText & "_" & intFileSendCount & "." & strFileExt & "|"
                                strSendFilePath &= strFileName & "|"
                            End If
                        Next
                        strSendFileInfo = strSendFileInfo.TrimEnd("|")
                        strSendFilePath = strSendFilePath.TrimEnd("|")
                        ' Stops at the first qualifying entry, so attachment names and paths are
                        ' built once and shared by every send entry.
                        Exit For
                    End If
                End If
            Next

            REM ===========================
            '팩스 전송건을 추가한다. CompanyKey, ProgramCode, UserIdx, 전송대상키값, 전송대상명칭, 전송대상번호, 전송대상 메모,발신번호, 제목
            REM ===========================
            aryFaxSendList.Clear()
            For Each clMY As MyCode In aryFaxList
                If IsNumeric(clMY.fnText) Then
                    If CType(clMY.fnText, Double) > 0 Then
                        ' Send entry layout: company key, entry number, attachment names,
                        ' attachment paths, attachment count, recipient number, sender digits,
                        ' title, reserve flag and time.
                        aryFaxSendList.Add(New MyCode("", New Object() {VAR_COMPANY_KEY, CType(clMY.fnText, Integer), strSendFileInfo, strSendFilePath, intFileSendCount, clMY.fnCode(9), txtSender.fnGetOnlyNumber, txtTitle.Text, chkReserveTF.Checked, dtReserveDate}))
                    End If
                End If
            Next
            If aryFaxSendList.Count > 0 Then
            End If

            REM ===========================
            '팩스 전송 결과에서 가장 첫번째 금액부족을 알려주는 내용이 Ihdg 번호 뒤에 부가한다.
            REM ===========================
            intFaxSendCount = 0
            ' Positive numeric results count as successes. A zero or negative numeric result is
            ' kept in intResultCount, and a later one overwrites an earlier one.
            For Each clMY As MyCode In aryFaxSendList
                If IsNumeric(clMY.fnText) Then
                    If CType(clMY.fnText, Double) > 0 Then
                        intFaxSendSuccessCount = intFaxSendSuccessCount + 1
                        blnReturn = True
                    Else
                        intResultCount = CType(clMY.fnText, Integer)
                    End If
                End If
            Next

            REM ===========================
            '첨부파일이 있다면 삭제
            REM ===========================
            For Each strFileName As String In aryFile
                ' Generated page files are removed after every attempt so the print folder does
                ' not keep fax images.
                If System.IO.File.Exists(strFileName) Then IO.File.Delete(strFileName)
            Next


            REM ===========================
            ' 팩스 전송 건수 Message Box 출력
            REM ===========================

            If intFaxSendSuccessCount > 0 Then
                DF.fnShowMsg(intFaxSendSuccessCount & "건 전송되었습니다.")
            Else
                ' With no successes, the last non-positive result code chooses the message: -1000
                ' and -101 each have their own text, and any other code gets a generic failure
                ' message.
                Select Case intResultCount
                    Case Is > 0
                        DF.fnShowMsg(intFaxSendSuccessCount & "건 전송되었습니다.")
                    Case -1000
                        fnMessageBox(DF.MessageType.OkOnly, "가입되지 않은 사용자 입니다. 관리자에게 문의하세요.")
                    Case -101
                        fnMessageBox(DF.MessageType.OkOnly, "남은 금액이 부족합니다. 충전후 사용하세요.")
                    Case Else
                        fnMessageBox(DF.MessageType.OkOnly, "알수 없는 이유로 전송에 실패하였습니다. 관리자에게 문의하세요.")
                End Select
            End If
            REM ===========================
            '작업로그
            REM ===========================
            If intFaxSendSuccessCount > 0 Then
                blnReturn = True
                ' The failure count is aryFax.Count minus the successes. A reserved send is logged
                ' with a marker before the time; an immediate send just shows the time.
                FUNC_REPORT.fnAddWorking(Text, FUNC_REPORT.WorkingLogDiv.Run, "FAX발송(" & intFaxSendSuccessCount & "건 성공  " & aryFax.Count - intFaxSendSuccessCount & "건 실패)" & IIf(chkReserveTF.Checked, "-예약" & dtReserveDate.ToString("(yy-MM-dd HH:mm)"), dtReserveDate.ToString("(yy-MM-dd HH:mm)")))
            End If

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Text, ex, "")
            blnReturn = False
        Finally
            Cursor = Cursors.Default
        End Try
        Return blnReturn
    End Function

    REM ===========================
    'Function   : 데이터 전송 전 확인사항
    'Input :
    'Output: 
    REM ===========================
    Private Function fnDataVelidate() As Boolean
        ' Refreshes aryFax from the box first, so the checks below see exactly what fnSendFax will
        ' use.
        Dim blnReturn As Boolean = True
        fnUpdateInfo_ReceiverCount()
        REM ===========================
        '송신대상 0건이면 전송하지 말자.
        REM ===========================
        If aryFax.Count = 0 Then
            fnMessageBox(DF.MessageType.OkOnly, "전송대상이 없습니다. 전송대상을 확인하세요.")
            Return False
        End If
        REM ===========================
        '송신시간 보정
        REM ===========================
        If chkReserveTF.Checked = True Then
            ' A reserved time earlier than now is refused. Unreserved sends skip this check.
            If dtpReserveDate.Value < Now Then
                MsgBox("SMS 전송 예약은 과거 일시를 지정할 수 없습니다.", MsgBoxStyle.Exclamation)
                Return False
            End If
        End If
        REM ===========================
        '잔액체크ok인경우
        REM ===========================
        Try

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Text, ex)
        End Try
        Return blnReturn
    End Function
    REM ===========================
    'Function   : HTML로 출력하여 파일 경로 리턴
    REM ===========================
    Public Function fnExcelOutputHtml(ByVal lvTarget As VistaList, ByVal strSubTitle As String) As String
        ' Writes lvTarget as an HTML table into a .xls file in .\Print and returns its path, even
        ' when writing failed. The name joins the email title, the subtitle and a timestamp whose
        ' hour uses 12-hour "hh", with characters removed via DF.fnRemoveChar. Text is encoded in
        ' code page 949. A Nothing list still creates the file, left empty.
        Dim blnReturn As Boolean = False
        Dim strFileName As String = ".\Print\" & DF.fnRemoveChar(txtTitleEmail.Text & "_" & strSubTitle & "_" & Now.ToString("yyyyMMddhhmmss"), "_", "\/:*?""<>|[]") & ".xls"
        Try
            REM===========================
            '파일 생성
            REM===========================
            Dim fs As IO.FileStream = New IO.FileStream(strFileName, IO.FileMode.Create)
            Dim bw As IO.BinaryWriter = New IO.BinaryWriter(fs)


            REM===========================
            'html타입 VDS8520(제한적용) Source 0.032초 소요
            REM===========================
            Dim strTitle As String = ""
            Dim strData As String = ""
            Dim intWidth As Integer = 0
            Dim intCellCount As Integer = 0
            Dim strColumText As String = ""
            Dim strColumData As String = ""
            Dim intColum As Integer = 0
            Dim bArray As Byte()
            REM===========================
            '헤더
            REM===========================
            If lvTarget Is Nothing = False Then
                strTitle &= "<table border=""1"">" & vbCrLf
                ' Me.strTitle is the form field; the local strTitle in this method shadows it. The
                ' caption therefore depends on the constructor title, while its text comes from
                ' the email title box.
                If Me.strTitle.Length > 0 Then strTitle &= "<caption>" & txtTitleEmail.Text & " " & strSubTitle & "</caption>"
                strTitle &= vbLf

                ' Header parts are encoded and written as they are built, and the string is reset
                ' after each write, so large tables never build one huge string.
                bArray = System.Text.Encoding.GetEncoding(949).GetBytes(strTitle)
                bw.Write(bArray)
                strTitle = ""
                strTitle &= "<thead align=""center"">" & vbCrLf
                strTitle &= "<tr>" & vbCrLf
                For intColum = 0 To lvTarget.Columns.Count - 1
                    intCellCount = 0
                    ' Zero-width columns are hidden in the list and left out of the export. The
                    ' row writer applies the same test, so header and cells stay aligned.
                    If lvTarget.Columns(intColum).Width > 0 Then
                        strColumText = lvTarget.Columns(intColum).Text
                        intWidth = lvTarget.Columns(intColum).Width
                        strTitle &= "<th width=" & intWidth & ">" & strColumText & "</th>" & vbCrLf
                    End If
                Next
                strTitle &= "</tr>" & vbCrLf
                strTitle &= "</thead>" & vbCrLf

                bArray = System.Text.Encoding.GetEncoding(949).GetBytes(strTitle)
                strTitle = ""
                bw.Write(bArray)
                REM==========================
                'html타입 VDS8520(제한적용) Source 1.5초 소요
                REM==========================
                For Each lvItem As ListViewItem In lvTarget.Items
                    ' One encoded row per list item, written straight to the stream.
                    bw.Write(fnExcelOutputHtmlRowData(lvItem, lvTarget))
                Next
            End If

            REM==========================
            'html타입 VDS8520(제한적용) Source 0.078초 소요
            REM==========================

            bw.Close()
            bw.Dispose()
            fs.Close()
            fs.Dispose()
            blnReturn = True

            GC.Collect()

        Catch ex1 As IO.IOException
            ' An IOException, such as the file being open elsewhere, shows a message. Other
            ' exceptions are ignored. In both cases the path is still returned.
            MsgBox("'" & strFileName & "' 파일은" & vbNewLine & "다른 프로세스에서 사용 중이므로 프로세스에서 액세스할 수 없습니다.", MsgBoxStyle.Exclamation)
        Catch ex As Exception
        End Try

        Return strFileName
    End Function
    REM=========================================
    ' 엑셀로 파일 전송
    REM=========================================
    Private Shared Function fnExcelOutputHtmlRowData(ByVal lvItem As ListViewItem, ByVal TargetList As VistaList) As Byte()
        ' Builds one <tr> with a <td> for each column of non-zero width, escaping only < and > in
        ' the text, and returns it encoded in code page 949. bArray starts as the encoding of an
        ' empty string, so any exception, such as an item with fewer subitems than columns, yields
        ' an empty array and the row is silently left out.
        Dim strDataTemp As String = ""
        Dim strDataOne As String = ""
        Dim bArray As Byte() = System.Text.Encoding.GetEncoding(949).GetBytes(strDataTemp)
        REM 'strName, strValue 방식으로 ColumRowData 생성 배열은 Byte로 반환
        Dim intColumn As Integer = 0
        Try
            strDataTemp = "<tr>" & vbCrLf
            For intColumn = 0 To TargetList.Columns.Count - 1
                If TargetList.Columns(intColumn).Width > 0 Then
                    strDataOne = "<td>" & lvItem.SubItems(intColumn).Text.Replace("<", "&lt;").Replace(">", "&gt;") & "</td>"
                    strDataTemp &= strDataOne & vbCrLf
                End If
            Next
            strDataTemp &= "</tr>" & vbCrLf
            bArray = System.Text.Encoding.GetEncoding(949).GetBytes(strDataTemp)
        Catch ex As Exception
        End Try
        Return bArray
    End Function

    REM ===========================
    'Sub   : 환경설정 저장
    'Input :
    'Output: 
    REM ===========================
    Private Sub frmPrintPreview_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Settings are saved only for a form that finished loading, so the stored values are never
        ' those of controls still being set up.
        If blnFormLoadComplete = False Then Exit Sub

        Dim strCfg As String = ""

        ' The settings are stored in the order auto-close, email target, zoom. This order must
        ' match indexes 0, 1 and 2 read back in frmPrintPreview_Load.
        strCfg = CStr(chkAutoClose.Checked) & ","
        strCfg &= DF.fnGetRadioValue(rdoEmail) & ","
        strCfg &= DF.fnComboData(cboZoom, 0) & ","


        ' Stored under the form's Name, the same key Load reads back through fnGetFormCfg.
        fnSetFormCfg(Me.Name, strCfg)
    End Sub

    REM ===========================
    'Constructor   :
    'Input :
    'Output: 
    REM ===========================
    Public Sub New(ByVal Title As String, ByVal Doc As Printing.PrintDocument, ByVal PageCount As Integer)
        ' The title is used with all spaces removed for the log, the fax title and the email
        ' title. "Daily Report" becomes "DailyReport" in all three.
        MyBase.New()
        'This call is required by the designer. 
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        prtDoc = Doc
        intPageCount = PageCount
        strTitle = Title.Replace(" ", "")
        txtTitle.Text = Title.Replace(" ", "")
        txtTitleEmail.Text = Title.Replace(" ", "")

    End Sub
    REM ===========================
    'Sub   : Form Load
    'Input :
    'Output: 
    REM ===========================
    Private Sub frmPrintPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        REM ===========================
        '팩스 발송창 초기화
        REM ===========================
        dtpReserveDate.Value = Now.AddMinutes(10)
        ' Default tail text combines the logged-in user's name and mobile number from the global
        ' variables.
        txtTailText.Text = "AutoFAX : 발신 : " & VAR_USER_NAME & "   " & VAR_USER_MOBILE

        REM ===========================
        '프린터 콤보 설정
        REM ===========================
        DF_Combo.fnSetComboPrinter(cboPrinter, True)
        REM ===========================
        '확대비율콤보
        REM ===========================
        DF_Combo.fnSetComboMenual(cboZoom, New MyCode() _
                                  {New MyCode("페이지맞춤", -1), _
                                   New MyCode("50%", 0.5), New MyCode("100%", 1), New MyCode("110%", 1.1), New MyCode("120%", 1.2), _
                                   New MyCode("130%", 1.3), New MyCode("150%", 1.5), New MyCode("200%", 2)})

        REM ===========================
        '환경설정 불러오기
        REM ===========================
        Dim strCfg As String = fnGetFormCfg(Me.Name)
        fnSetFormCfgItem(strCfg, 0, chkAutoClose)
        fnSetFormCfgItem(strCfg, 1, rdoEmail)
        fnSetFormCfgItem(strCfg, 2, cboZoom)
        REM ===========================
        'Form Load 완료
        REM ===========================
        blnFormLoadComplete = True

        REM===========================
        '미리보기 설정
        REM===========================
        ppcPrint.Document = prtDoc
        ppcPrint.InvalidatePreview()
        fnSetPage(1)

        REM===========================
        '확대비율 맞춤
        REM===========================


        Select Case DF.fnComboData(cboZoom, 0)
            Case Is > 0
                ppcPrint.Zoom = DF.fnComboData(cboZoom, 0)
            Case -1
                ppcPrint.AutoZoom = True
        End Select

        REM ===========================
        '양면기능 설정
        REM ===========================
        ppcPrint.Document.PrinterSettings.PrinterName = cboPrinter.Text
        If ppcPrint.Document.PrinterSettings.CanDuplex Then
            chkCanDuplex.Enabled = True
        Else
            chkCanDuplex.Enabled = False
        End If

        REM ===========================
        '인쇄버튼 포커스
        REM ===========================
        btnPrint.Focus()
    End Sub

    REM ===========================
    'Form Event : 수신번호리스트 포커스 이탈
    'Repository : BIS
    REM ===========================
    Private Sub txtFax_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFax.Leave, txtEmail.Leave, txtEmail2.Leave, txtEmailCallBack.Leave, txtBody.Leave
        REM ===========================
        'Form Load 완료
        REM ===========================
        If blnFormLoadComplete = False Then Exit Sub
        ' Shared by the fax, email, callback and body boxes. Leaving any of them normalizes the
        ' fax recipient list and count again.
        fnUpdateInfo_ReceiverCount()
    End Sub

    REM ===========================
    'Sub   : 페이지번호 입력
    'Input :
    'Output: 
    REM ===========================
    Private Sub txtPage_evKeyEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPage.evKeyEnter, txtPageAll.evKeyEnter
        ' Clamps the typed page into 1..intPageCount before moving. With 5 pages, entering 7 shows
        ' and selects 5, and entering 0 selects 1.
        If txtPage.fnMoneyValue < 1 Then
            txtPage.fnSetMoneyValue = 1
        End If
        If txtPage.Text > intPageCount Then
            txtPage.fnSetMoneyValue = intPageCount
        End If
        fnSetPage(CInt(txtPage.fnMoneyValue))
    End Sub

    REM ===========================
    'Sub   : 프린터 설정 변경 이벤트
    'Input :
    'Output: 
    REM ===========================
    Private Sub cboPrinter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrinter.SelectedIndexChanged
        REM ===========================
        'Form Load 완료
        REM ===========================
        If blnFormLoadComplete = False Then Exit Sub
        REM ===========================
        '양면기능 설정
        REM ===========================
        ppcPrint.Document.PrinterSettings.PrinterName = cboPrinter.Text
        ' Switching printers re-checks duplex support and turns the duplex option on or off to
        ' match.
        If ppcPrint.Document.PrinterSettings.CanDuplex Then
            chkCanDuplex.Enabled = True
        Else
            chkCanDuplex.Enabled = False
        End If


        ' Empties the recorded commands before the preview re-renders. aryPrint must be non-null
        ' at this point, or this line throws.
        aryPrint.Clear()
        ppcPrint.InvalidatePreview()
    End Sub


    REM ===========================
    'Event   : 확대비율 변경 이벤트
    'Input :
    'Output: 
    REM ===========================
    Private Sub cboZoom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboZoom.SelectedIndexChanged
        REM ===========================
        'Form Load 완료
        REM ===========================
        If blnFormLoadComplete = False Then Exit Sub
        Select Case DF.fnComboData(cboZoom, 0)
            Case Is > 0
                ppcPrint.Zoom = DF.fnComboData(cboZoom, 0)
            Case -1
                ppcPrint.AutoZoom = True
        End Select
    End Sub

    REM ===========================
    'Form Event : 부분인쇄 체크시 페이지 범위 활성화
    'Repository : BIS
    REM ===========================
    Private Sub rdoAllTF_FALSE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoAllTF_FALSE.CheckedChanged
        REM ===========================
        'Form Load 완료
        REM ===========================
        If blnFormLoadComplete = False Then Exit Sub
        pnlPage.Enabled = rdoAllTF_FALSE.Checked
    End Sub

    REM ===========================
    'Form Event : 예약전송 체크시 일시 활성화
    'Repository : BIS
    REM ===========================
    Private Sub chkReserveTF_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkReserveTF.CheckedChanged
        dtpReserveDate.Enabled = chkReserveTF.Checked
    End Sub

    REM ===========================
    'Form Event : 양면인쇄 체크시 양면 옵션 활성화
    'Repository : BIS
    REM ===========================
    Private Sub chkCanDuplex_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCanDuplex.CheckedChanged
        rdoCanDuplex.Enabled = chkCanDuplex.Checked
    End Sub

    REM ===========================
    'Sub   : 인쇄
    'Input :
    'Output: 
    REM ===========================
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        REM ===========================
        '출력
        REM ===========================
        ppcPrint.Document.PrinterSettings.PrinterName = cboPrinter.Text
        ' Mono's preview can leave its own controller on the document; print through the standard one.
        ppcPrint.Document.PrintController = New Printing.StandardPrintController
        ' A partial range copies the from and to boxes into the printer settings. Printing
        ' everything leaves them untouched.
        If rdoAllTF_TRUE.Checked = False Then
            ppcPrint.Document.PrinterSettings.FromPage = txtPrintFrom.fnMoneyValue
            ppcPrint.Document.PrinterSettings.ToPage = txtPrintTo.fnMoneyValue
        End If

        '인쇄설정
        If ppcPrint.Document.PrinterSettings.CanDuplex AndAlso chkCanDuplex.Checked Then
            ' Duplex is used only when the printer supports it and the box is checked. Radio value
            ' A maps to Default, B to Horizontal and C to Vertical; otherwise Simplex is forced.
            Select Case DF.fnGetRadioValue(rdoCanDuplex)
                Case "A" : ppcPrint.Document.PrinterSettings.Duplex = Printing.Duplex.Default
                Case "B" : ppcPrint.Document.PrinterSettings.Duplex = Printing.Duplex.Horizontal
                Case "C" : ppcPrint.Document.PrinterSettings.Duplex = Printing.Duplex.Vertical
            End Select
        Else
            ppcPrint.Document.PrinterSettings.Duplex = Printing.Duplex.Simplex
        End If


        REM ===========================
        '매수별 출력
        REM ===========================
        If chkCopyOneByOne.Checked = True Then
            ' One-by-one mode sends separate single-copy jobs, so 3 copies means three Print
            ' calls. The other mode sends one job with Copies set to 3.
            ppcPrint.Document.PrinterSettings.Copies = 1
            For intI As Integer = 1 To txtPrintCopy.fnMoneyValue
                ppcPrint.Document.Print()
            Next
        Else
            ppcPrint.Document.PrinterSettings.Copies = txtPrintCopy.fnMoneyValue
            ppcPrint.Document.Print()
        End If
        FUNC_REPORT.fnAddWorking(Text, FUNC_REPORT.WorkingLogDiv.Run, strTitle & "출력")
        ' Marks printing as done for the caller whether or not auto-close is on.
        strOutputDiv = "P"
        REM ===========================
        '창닫기
        REM ===========================
        If chkAutoClose.Checked Then
            DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    REM ===========================
    'Sub   : 팩스 버튼
    'Input :
    'Output: 
    REM ===========================
    Private Sub btnFax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFax.Click

        ' Cleared first so a failed or cancelled fax leaves no earlier output mark behind.
        Me.strOutputDiv = ""
        REM ===========================
        '파일 생성
        REM ===========================
        aryFile = fnPrintFile(".\Print", False)
        REM ===========================
        '파일 정상 생성시
        REM ===========================
        If aryFile.Count > 0 Then
            If fnDataVelidate() = False Then Exit Sub
            REM ===========================
            '팩스 전송시
            REM ===========================
            Try
                ' The output mark is set only when fnSendFax returns True.
                If fnSendFax() Then Me.strOutputDiv = "F"
            Catch ex As Exception
                FUNC_REPORT.fnErrorReport(Text, ex)
            End Try
        End If

        REM ===========================
        '창닫기
        REM ===========================
        If chkAutoClose.Checked Then
            ' Auto-close applies whatever the send outcome, including an empty file list.
            DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    REM ===========================
    '이메일 전송
    REM ===========================
    Private Sub btnFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        ' With no mail server configured, the user is shown the registration hint and the click
        ' ends whatever they answer.
        If strEmailServer.Length = 0 Then

            If fnMessageBox(DF.MessageType.YesNo, "Email계정을 등록후 사용하세요." & vbNewLine & "[시스템관리]->[내 정보 관리]") Then


            End If
            Exit Sub
        End If
        ' Only the address for the selected radio option is validated. The callback address and
        ' title are always required.
        If rdoEmail_1.Checked AndAlso txtEmail.fnValidCheck("수신주소를", 0, 0) = False Then
            Exit Sub
        End If
        If rdoEmail_2.Checked AndAlso txtEmail2.fnValidCheck("수신주소를", 0, 0) = False Then
            Exit Sub
        End If
        If txtEmailCallBack.fnValidCheck("회신주소를", 0, 0) = False Then
            Exit Sub
        End If
        If txtTitleEmail.fnValidCheck("제목을", 0, 0) = False Then
            Exit Sub
        End If

        REM ===========================
        '파일첨부가능
        REM ===========================
        Dim strFile As String = "", intForwardIndex As Integer = 0, strResult As String = "", strSendFileInfo As String = "", strEmailDocMemo As String = ""
        Dim intFileSendCount As Integer = 0, strFileExt As String = "", aryEmailFileList As ArrayList = New ArrayList() : Dim strSendFilePath As String = ""
        Dim strSendEmailto As String = ""
        ' The second address is used whenever the first option is not checked.
        If rdoEmail_1.Checked Then
            strSendEmailto = txtEmail.Text
        Else
            strSendEmailto = txtEmail2.Text
        End If

        REM ===========================
        '이메일 전송
        REM ===========================
        Me.strOutputDiv = ""
        Try
            ' Options A and C attach a PDF of the pages, and B and C attach the Excel exports. The
            ' JPEGs from fnPrintFile go into aryFile, but only the PDF path is added to the
            ' attachment string.
            If rdoEmailFileType_A.Checked Or rdoEmailFileType_C.Checked Then
                REM ===========================
                '인쇄파일 생성
                REM ===========================
                aryFile = fnPrintFile(".\Print", True)
                strFile &= fnPrintFilePdf(".\Print\" & DF.fnRemoveChar(txtTitle.Text, "_", "\/:*?""<>|[]") & "_" & Now.ToString("yyyyMMddHHmmss") & ".pdf") & ";"
                ' Preview opens the first path in the attachment string, which is the PDF just
                ' created.
                If chkEmailPreview.Checked Then DF.fnRunFile(strFile.Split(";")(0), "")
            End If
            If rdoEmailFileType_B.Checked Or rdoEmailFileType_C.Checked Then
                REM ===========================
                '엑셀파일 생성
                REM ===========================
                Dim strTemp As String = ""
                If lvExcelPrint1 Is Nothing = False Then
                    strTemp = fnExcelOutputHtml(lvExcelPrint1, strSubTitle1)
                    If chkEmailPreview.Checked Then DF.fnRunFile(strTemp, "")
                    strFile &= strTemp & ";"
                End If
                If lvExcelPrint2 Is Nothing = False Then
                    strTemp = fnExcelOutputHtml(lvExcelPrint2, strSubTitle2)
                    If chkEmailPreview.Checked Then DF.fnRunFile(strTemp, "")
                    strFile &= strTemp & ";"
                End If
            End If
            ' Removes leftover semicolons at both ends so the split below yields no empty first or
            ' last name from the joins.
            strFile = strFile.Trim(";")
            REM ===========================
            '메일 전송
            REM ===========================
            If fnMessageBox(DF.MessageType.YesNo, "발송하시겠습니까?") = False Then Exit Sub
            REM ===========================
            '파일 복사시
            REM ===========================
            For Each strFileName As String In strFile.Split(";")
                If IO.File.Exists(strFileName) Then
                    intFileSendCount = intFileSendCount + 1
                    strFileExt = DF_FILE_INFO.fnFileType(strFileName)
                    ' intForwardIndex stays 0, so attachment names run "0_1.<type>", "0_2.<type>"
                    ' in order. Paths that do not exist are skipped without using a number.
                    aryEmailFileList.Add(New MyCode(strFileName, "EMAIL\" & intForwardIndex & "_" & intFileSendCount & "." & strFileExt, False, ""))
                    strSendFilePath &= intForwardIndex & "_" & intFileSendCount & "." & strFileExt & "|"
                End If
            Next
            strSendFilePath = strSendFilePath.TrimEnd("|")
            If aryEmailFileList.Count > 0 Then
            End If
            REM===========================
            '이메일 전송
            REM===========================
            strResult = DF_EMAIL.fnSendMail(strEmailServer, intEmailPort, strEmailId, strEmailPwd, strSendEmailto, strEmail, txtTitleEmail.Text, strEmailDocMemo, strFile, strFromName, strCompanyTitle, "", True)
            ' Only the exact success string returned by DF_EMAIL.fnSendMail counts. Any other text
            ' is shown to the user as the failure reason.
            If strResult = "성공" Then
                strOutputDiv = "E"
                fnMessageBox(DF.MessageType.InfomationClose, "발송되었습니다. 실제 전송여부는 해당 메일 계정으로 확인하세요.")
                REM ===========================
                '창닫기
                REM ===========================
                If chkAutoClose.Checked Then
                    DialogResult = DialogResult.OK
                    Me.Close()
                End If
            Else
                fnMessageBox(DF.MessageType.OkOnly, "전송실패:" & strResult)
            End If

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Text, ex)
        Finally

        End Try
    End Sub

    REM ===========================
    'Function   : Email 본문을 생성하여 리턴
    REM ===========================
    Public Function fnGenerateEmailBody(ByVal strMailTitle As String, ByVal strMailMessage As String, ByVal strReceiver As String, ByVal strSender As String, ByVal strPrintMemo As String, ByVal strJobMemo As String, ByVal strEmailSqlID As String, ByVal strEmail As String) As String

        ' Builds an HTML mail body from fixed markup, with the parameters inserted as given. Only
        ' the two memo fields are changed, with CrLf turned into <br>. The receipt button and the
        ' tracking image both put strEmailSqlID, the company key and strEmail into query strings
        ' without encoding them. An exception is reported and an empty string returned.
        Dim strReturn As String = ""
        Try
            strReturn = "<html>" & _
                        "<head><title>샘플ERP 웹메일</title></head>" & _
                        "<body style=""font-family:Dotum; font-size:14px; border:0"">" & _
                            "<div align=""center"">" & _
                                "<table width=""700px"" border=""0"" cellpadding=""0"" cellspacing=""0"">" & _
                                    "<tr>" & _
                                           "<td background=""http://erpmail.example/Service/mail/mail_1.png"" width=""700px"" height=""130px"" valign=""center"">" & _
                                                  "<table width=""100%"" border=""0"" cellpadding=""0"" cellspacing=""0"">" & _
                                                       "<tr>" & _
                                                           "<td style=""padding-left:20px; line-height:100%; "">" & _
                                                                "<h1>" & strMailTitle & "</h1>" & _
                                                                "<h3>" & strMailMessage & "</h3>" & _
                                                            "</td>" & _
                                                            "<td style=""padding-right:20px"" align=""right""><a href=""http://www.erpmail.example"" target=""_blank""><img src=""http://erpmail.example/Service/mail/mail_logo.png""></a></td>" & _
                                                        "</tr>" & _
                                                  "</table>" & _
                                             "</td>" & _
                                         "</tr>" & _
                                         "<tr>" & _
                                             "<td background=""http://erpmail.example/Service/mail/mail_2.png"" width=""700px"" height=""60px"" style=""padding-left:65px;"">" & _
                                                  "<table width=""100%"" height=""60px"" border=""0"" cellpadding=""0"" cellspacing=""0"">" & _
                                                       "<tr>" & _
                                                           "<td height=""30px"" valign=""center"">" & strReceiver & "</td>" & _
                                                       "</tr>" & _
                                                       "<tr>" & _
                                                           "<td height=""30px"" valign=""center"">" & strSender & "</td>" & _
                                                       "</tr>" & _
                                                  "</table>" & _
                                             "</td>" & _
                                         "</tr>" & _
                                         "<tr>" & _
                                             "<td background=""http://erpmail.example/Service/mail/mail_3.png"" width=""700px"" height=""40px"">&nbsp;</td>" & _
                                         "</tr>" & _
                                         "<tr>" & _
                                             "<td background=""http://erpmail.example/Service/mail/mail_4.png"" width=""700px"" height=""100px"" valign=""top"" style=""padding:5px 23px 5px 23px"">" & strPrintMemo.Replace(vbCrLf, "<br>") & "</td>" & _
                                         "</tr>" & _
                                         "<tr>" & _
                                                        "<td background=""http://erpmail.example/Service/mail/mail_5.png"" width=""700px"" height=""40px"">&nbsp;</td>" & _
                                         "</tr>" & _
                                         "<tr>" & _
                                             "<td background=""http://erpmail.example/Service/mail/mail_4.png"" width=""700px"" height=""100px"" valign=""top"" style=""padding:5px 23px 5px 23px"">" & strJobMemo.Replace(vbCrLf, "<br>") & "</td>" & _
                                         "</tr>" & _
                                         "<tr>" & _
                                             "<td background=""http://erpmail.example/Service/mail/mail_back.png"" width=""700px"" style=""padding:30px 10px 10px 10px"">" & _
                                                "본 메일의 첨부 문서(" & strMailTitle & ")를 정상적으로 수신하였다면, 아래의 이메일 수신 확인을 클릭하여 주세요." & _
                                                "<br><br>" & _
                                                "<div align=""center"">" & _
                                                    "<a href=""http://erpmail.example/Service/mail/emailok.aspx?EmailID=" & strEmailSqlID & "&CompanyKey=" & VAR_COMPANY_KEY & "&Email=" & strEmail & """ target=""_blank""><img src=""http://erpmail.example/Service/mail/mail_rcvbtn.png""></a>" & _
                                                "</div>" & _
                                             "</td>" & _
                                         "</tr>" & _
                                        "<tr>" & _
                                             "<td><img src=""http://erpmail.example/Service/mail/mail_7.png""></td>" & _
                                         "</tr>" & _
                            "</table>" & _
                        "</div>" & _
                  "<img src=""http://erpmail.example/Service/mail/emailimg.aspx?EmailID=" & strEmailSqlID & "&CompanyKey=" & VAR_COMPANY_KEY & "&Email=" & strEmail & """" & _
                  "</body>" & _
              "</html>"

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Text, ex)
        Finally

        End Try
        Return strReturn
    End Function

    REM ===========================
    '엑셀 출력
    REM ===========================
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        ' Each list is exported separately with "_1" or "_2" added to its subtitle, so the two
        ' file names differ even when the subtitles are equal.
        If lvExcelPrint1 Is Nothing = False Then
            DF.fnExcelOutputHtml(lvExcelPrint1, "", strSubTitle1 & "_1", 1)
        End If

        If lvExcelPrint2 Is Nothing = False Then
            DF.fnExcelOutputHtml(lvExcelPrint2, "", strSubTitle2 & "_2", 1)
        End If
    End Sub

    REM ===========================
    'Form Event : 다음페이지, 이전페이지
    'Repository : BIS
    REM ===========================
    Private Sub btnPagePre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPagePre.Click
        ' fnSetPage ignores 0, so pressing previous on page 1 changes nothing.
        fnSetPage(txtPage.fnMoneyValue - 1)
    End Sub

    REM ===========================
    'Form Event : 다음페이지, 이전페이지
    'Repository : BIS
    REM ===========================
    Private Sub btnPageNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPageNext.Click
        ' fnSetPage ignores values past intPageCount, so pressing next on the last page changes
        ' nothing.
        fnSetPage(txtPage.fnMoneyValue + 1)
    End Sub

    REM ===========================
    'Form Event : 창 닫기
    'Repository : BIS
    REM ===========================
    Private Sub btnClose2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose2.Click
        Me.Close()
    End Sub

    REM ===========================
    'Form Event : PDF 출력
    'Repository : BIS
    REM ===========================
    Private Sub btnPDF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPDF.Click
        Dim sf As New SaveFileDialog
        Dim strResult As String = ""
        ' The default file name comes from the first export subtitle, for example "Orders.pdf" for
        ' subtitle "Orders".
        sf.FileName = strSubTitle1 & ".pdf"
        sf.Filter = "Excel file (*.pdf)|*.pdf"
        If sf.ShowDialog() = DialogResult.OK Then
            ' fnPrintFilePdf returns the chosen path as given, and the non-empty check then opens
            ' that path with DF.fnRunFile.
            strResult = fnPrintFilePdf(sf.FileName)
            If strResult.Length > 0 Then DF.fnRunFile(strResult, "")
        End If
    End Sub
End Class
