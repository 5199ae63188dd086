' Edits one claim record in a modal dialog: it loads an existing claim, or fills in a new one from
' a receiving-detail row, lets the user attach up to three images, and saves through a stored
' procedure. The constructor sets blnInsert from whether ClaimIdx is zero, and Load uses that to
' choose between fnUpdateInfo and fnUpdateInfo_Obtain. Both loaders fill the panel and the same
' key fields, and fnSave sends many of those fields back. Images are cached locally under
' record-based names and downloaded again when older than the row's EditDate. fnSave calls the
' procedure first, then uploads the changed images under names built from the key the database
' returns, so the uploads can only follow a successful save.
Imports Quariza
Imports LandeTra

''' <summary>
''' Receives its record keys through the constructor, so it must be created with New(...) rather
''' than the designer's parameterless form.
''' </summary>
Public Class frmClaimReg
    Inherits ObmeVex.frm1ShowDialogParent

    ''' <summary>
    ''' Together with intClaimIdx this forms the claim key; fnSave replaces both with the values the
    ''' procedure returns.
    ''' </summary>
    Dim intDateidx As Integer = 0                           '매출일련번호
    Dim intClaimIdx As Integer = 0                       '매출입력항목번호 매출입력 테이블 키
    Dim intObtainStoreIdx As Integer = 0                    '입고장소 번호
    Dim intObtainPlaceIdx As Integer = 0                    '입고위치 번호
    Dim intGoodsIdx As Integer = 0                          '제품 번호
    Dim dtDoDate As DateTime                                    '출하일자
    ''' <summary>
    ''' In fnSave only "A" produces a tax amount; any other value sends zero tax.
    ''' </summary>
    Dim strTaxDiv As String = "A"                           '세액구분 A:과세,B:영세율, C:면세, D: 불공제 (사용전)
    ''' <summary>
    ''' Each slot holds one of three things: the stored remote name read from the row, a local path
    ''' picked from disk, or an empty string after a paste or delete. fnSave sends only the text
    ''' after the last dot.
    ''' </summary>
    Dim strImageFile1 As String = ""
    Dim strImageFile2 As String = ""
    Dim strImageFile3 As String = ""
    ''' <summary>
    ''' Set by paste, open and delete, and never cleared in this form; only flagged slots are
    ''' written to disk or uploaded in fnSave.
    ''' </summary>
    Dim blnImageFileTF1 As Boolean = False                  '이미지 변경 여부
    Dim blnImageFileTF2 As Boolean = False                  '이미지 변경 여부
    Dim blnImageFileTF3 As Boolean = False                  '이미지 변경 여부
    Dim intMemberIdx As Integer = 0                         '직원번호 번호        
    Dim intMemberIdxIn As Integer = 0                       '직원번호 번호 
    Dim intMemberIdxOut As Integer = 0                      '출고직원번호 번호   
    ''' <summary>
    ''' The three obtain numbers identify the receiving-detail row; the constructor fills them,
    ''' fnUpdateInfo_Obtain queries by them, and fnSave sends them.
    ''' </summary>
    Dim intObtainIdx As Integer = 0
    Dim intObtainDateIdx As Integer = 0
    Dim intObtainDetailIdx As Integer = 0
    ''' <summary>
    ''' The order and output numbers are only read from the row; when either is nonzero the delete
    ''' button stays hidden.
    ''' </summary>
    Dim intOrderIdx As Integer = 0
    Dim intOrderDateIdx As Integer = 0
    Dim intOrderDetailIdx As Integer = 0
    Dim intOutputIdx As Integer = 0
    Dim intOutputDateIdx As Integer = 0
    Dim intOutputDetailIdx As Integer = 0

    ''' <summary>
    ''' Loads an existing claim by its date number and claim number, hands the row to the panel, and
    ''' copies the key columns into fields. Each row overwrites the fields, so with several rows the
    ''' last one wins. An empty result is logged and every field keeps its constructor value.
    ''' </summary>
    Private Sub fnUpdateInfo()
        Try
            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_Claim_SELECT_FOR_Modify", _
            New System.Data.SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
            New System.Data.SqlClient.SqlParameter("@Dateidx", intDateidx), _
            New System.Data.SqlClient.SqlParameter("@ClaimIdx", intClaimIdx))
            If dtDataTable.Rows.Count > 0 Then
                For Each dtRow As DataRow In dtDataTable.Rows
                    Quariza.DF.fnSetTextFromDataRow(dtRow, pnlContents)
                    ' CInt throws on a DBNull column; the Catch below then logs it, and fields not
                    ' yet reached keep their earlier values.
                    intGoodsIdx = CInt(dtRow("GoodsIdx"))
                    intDateidx = CInt(dtRow("Dateidx"))
                    intClaimIdx = CInt(dtRow("ClaimIdx"))
                    strTaxDiv = dtRow("TaxDiv")
                    intMemberIdx = CInt(dtRow("MemberIdx"))
                    intObtainStoreIdx = CInt(dtRow("ObtainStoreIdx"))
                    intObtainPlaceIdx = CInt(dtRow("ObtainPlaceIdx"))
                    intObtainIdx = CInt(dtRow("ObtainIdx"))
                    intObtainDateIdx = CInt(dtRow("ObtainDateIdx"))
                    intObtainDetailIdx = CInt(dtRow("ObtainDetailIdx"))
                    strImageFile1 = dtRow("Image1").ToString
                    strImageFile2 = dtRow("Image2").ToString
                    strImageFile3 = dtRow("Image3").ToString
                    ' The cache key is DateIdx_ClaimIdx_slot; for example, 123 and 7 give
                    ' "123_7_1" for the first picture. EditDate lets fnUpdateInfoImage tell
                    ' whether its cached copy is stale.
                    picPartImage1.Image = fnUpdateInfoImage(intDateidx & "_" & intClaimIdx.ToString & "_1", dtRow("Image1").ToString, CDate(dtRow("EditDate")))
                    picPartImage2.Image = fnUpdateInfoImage(intDateidx & "_" & intClaimIdx.ToString & "_2", dtRow("Image2").ToString, CDate(dtRow("EditDate")))
                    picPartImage3.Image = fnUpdateInfoImage(intDateidx & "_" & intClaimIdx.ToString & "_3", dtRow("Image3").ToString, CDate(dtRow("EditDate")))
                    intOrderDateIdx = CInt(dtRow("OrderDateIdx"))
                    intOrderIdx = CInt(dtRow("OrderIdx"))
                    intOrderDetailIdx = CInt(dtRow("OrderDetailIdx"))
                    intMemberIdxOut = CInt(dtRow("MemberIdxOut"))
                    intOutputDateIdx = CInt(dtRow("OutputDateIdx"))
                    intOutputIdx = CInt(dtRow("OutputIdx"))
                    intOutputDetailIdx = CInt(dtRow("OutputDetailIdx"))
                    ' The delete button is only shown, never hidden, here: it appears for a saved
                    ' claim with no order and no output attached.
                    If intClaimIdx > 0 And intOrderIdx = 0 And intOutputIdx = 0 Then
                        btnDelete.Visible = True
                    End If
                Next
            Else
                FUNC_REPORT.fnErrorReport(Me.Text, "fnUpdateInfo", intIdx, "결과 없음")
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            ' The cursor is reset on success, on an empty result, and after an exception.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing for an empty name. Otherwise it keeps a copy at
    ''' .\Image\&lt;key&gt;.&lt;ext&gt;, downloads it when the copy is missing or older than
    ''' dtpEditDate, and returns an in-memory bitmap. Any failure is logged and yields Nothing, so
    ''' one bad image leaves its box empty without stopping the load.
    ''' </summary>
    Private Function fnUpdateInfoImage(ByVal strKey As String, ByVal strFileName As String, ByVal dtpEditDate As DateTime) As Image
        If strFileName.Length = 0 Then
            Return Nothing
        Else
            Dim imgReturn As Image = Nothing
            Dim blnFileDown As Boolean = True
            ' The extension is the text after the last dot of the stored name: for "x.photo.jpg"
            ' and key "123_7_1", the cache file is .\Image\123_7_1.jpg. A name with no dot is used
            ' whole as the extension.
            Dim strtempFileName As String = strFileName.Split(".")(strFileName.Split(".").Length - 1)
            If strFileName.Length > 0 Then
                Try
                    If System.IO.Directory.Exists(".\Image") = False Then
                        System.IO.Directory.CreateDirectory(".\Image")
                    End If
                    If System.IO.File.Exists(".\Image\" & strKey & "." & strtempFileName) = True Then
                        Dim objFile As New System.IO.FileInfo(".\Image\" & strKey & "." & strtempFileName)
                        ' A cached file written at or after the row's EditDate is reused; an older
                        ' one is fetched again.
                        If objFile.LastWriteTime >= dtpEditDate Then
                            blnFileDown = False
                        End If
                    End If
                    If blnFileDown = True Then
                        Dim clsDownLoadFile As New Quariza.DF_WEB_DOWNLOADER
                        ' Takes the local target path first and the stored name second; success is
                        ' judged by the existence check below, not by a return value.
                        clsDownLoadFile.fnDownLoad(".\Image\" & strKey & "." & strtempFileName, strFileName)
                    End If
                    If System.IO.File.Exists(".\Image\" & strKey & "." & strtempFileName) = True Then
                        ' The image is copied into a new Bitmap so that the stream and the decoded
                        ' image can be disposed. GDI+ needs the source stream kept open for as
                        ' long as an Image made by FromStream is in use.
                        Using fs As New System.IO.FileStream(".\Image\" & strKey & "." & strtempFileName, IO.FileMode.Open, IO.FileAccess.Read)
                            Using img As Image = Image.FromStream(fs)
                                imgReturn = New Bitmap(img)
                            End Using
                        End Using
                    End If
                Catch ex As Exception
                    FUNC_REPORT.fnErrorReport(Me.Text, ex)
                Finally
                End Try
            End If
            Return imgReturn
        End If
    End Function

    ''' <summary>
    ''' Used for a new claim: it queries by the receiving-detail triple and reads the same columns
    ''' as fnUpdateInfo. Its cache keys start with "o" and use the obtain numbers, for example
    ''' "o5_12_3_1", so they cannot collide with claim-keyed files. intClaimIdx is taken from the
    ''' row and is what fnSave later sends; blnInsert is not recomputed.
    ''' </summary>
    Private Sub fnUpdateInfo_Obtain()
        Try
            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_Obtain_Detail_SELECT_FOR_Claim", _
            New System.Data.SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
            New System.Data.SqlClient.SqlParameter("@Dateidx", intObtainDateIdx), _
            New System.Data.SqlClient.SqlParameter("@ObtainIdx", intObtainIdx), _
            New System.Data.SqlClient.SqlParameter("@DetailIdx", intObtainDetailIdx))
            If dtDataTable.Rows.Count > 0 Then
                For Each dtRow As DataRow In dtDataTable.Rows
                    Quariza.DF.fnSetTextFromDataRow(dtRow, pnlContents)
                    intGoodsIdx = CInt(dtRow("GoodsIdx"))
                    intDateidx = CInt(dtRow("Dateidx"))
                    intClaimIdx = CInt(dtRow("ClaimIdx"))
                    strTaxDiv = dtRow("TaxDiv")
                    intMemberIdx = CInt(dtRow("MemberIdx"))
                    intObtainStoreIdx = CInt(dtRow("ObtainStoreIdx"))
                    intObtainPlaceIdx = CInt(dtRow("ObtainPlaceIdx"))
                    intObtainIdx = CInt(dtRow("ObtainIdx"))
                    intObtainDateIdx = CInt(dtRow("ObtainDateIdx"))
                    intObtainDetailIdx = CInt(dtRow("ObtainDetailIdx"))
                    strImageFile1 = dtRow("Image1").ToString
                    strImageFile2 = dtRow("Image2").ToString
                    strImageFile3 = dtRow("Image3").ToString
                    picPartImage1.Image = fnUpdateInfoImage("o" & intObtainDateIdx & "_" & intObtainIdx & "_" & intObtainDetailIdx & "_1", dtRow("Image1").ToString, CDate(dtRow("EditDate")))
                    picPartImage2.Image = fnUpdateInfoImage("o" & intObtainDateIdx & "_" & intObtainIdx & "_" & intObtainDetailIdx & "_2", dtRow("Image2").ToString, CDate(dtRow("EditDate")))
                    picPartImage3.Image = fnUpdateInfoImage("o" & intObtainDateIdx & "_" & intObtainIdx & "_" & intObtainDetailIdx & "_3", dtRow("Image3").ToString, CDate(dtRow("EditDate")))
                    intOrderDateIdx = CInt(dtRow("OrderDateIdx"))
                    intOrderIdx = CInt(dtRow("OrderIdx"))
                    intOrderDetailIdx = CInt(dtRow("OrderDetailIdx"))
                    intMemberIdxOut = CInt(dtRow("MemberIdxOut"))
                    intOutputDateIdx = CInt(dtRow("OutputDateIdx"))
                    intOutputIdx = CInt(dtRow("OutputIdx"))
                    intOutputDetailIdx = CInt(dtRow("OutputDetailIdx"))
                    If intClaimIdx > 0 And intOrderIdx = 0 And intOutputIdx = 0 Then
                        btnDelete.Visible = True
                    End If
                Next
            Else
                FUNC_REPORT.fnErrorReport(Me.Text, "fnUpdateInfo", intIdx, "결과 없음")
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            ' As in fnUpdateInfo, the cursor is restored on every path.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the procedure reports a positive Idx and, if any image was queued,
    ''' the upload dialog closes with OK. The steps run in this order: write clipboard images to
    ''' disk, call the procedure, adopt the returned keys, then upload. Upload names need the
    ''' returned keys, so the upload cannot come first.
    ''' </summary>
    Private Function fnSave() As Boolean
        Dim blnRtn As Boolean = False
        Dim drResult As DataRow = Nothing
        Dim drResult_ As DataRow = Nothing
        Dim aryList As New ArrayList
        Dim aryList_ScatchFtp As New ArrayList
        Dim strTempImageFileName As String = ""
        Try
            Cursor = Cursors.WaitCursor
            ' Clipboard images are written under the startup folder, so that folder must exist
            ' before the Save calls below.
            If IO.Directory.Exists(Application.StartupPath & "\Image") = False Then
                IO.Directory.CreateDirectory(Application.StartupPath & "\Image")
            End If
            If blnImageFileTF1 = True Then
                ' An empty name with a flagged slot means the image came from the clipboard, so it
                ' is written to a local jpg named by goods number before upload. A file picked
                ' from disk keeps its own path and is uploaded from there. (GetFullPath: GDI+ writes
                ' the file itself, past Mono's mapping of the backslashes.)
                If strImageFile1.Length = 0 Then
                    If picPartImage1.Image IsNot Nothing Then
                        ' For goods number 42, slot 1 becomes <startup>\Image\img_42_1.jpg.
                        ' Setting strImageFile1 here gives the File.Exists check after the insert
                        ' a real file to upload.
                        strImageFile1 = Application.StartupPath & "\Image\img_" & intGoodsIdx & "_1.jpg"
                        picPartImage1.Image.Save(IO.Path.GetFullPath(strImageFile1))
                    End If
                End If
            End If
            If blnImageFileTF2 = True Then
                If strImageFile2.Length = 0 Then
                    If picPartImage2.Image IsNot Nothing Then
                        strImageFile2 = Application.StartupPath & "\Image\img_" & intGoodsIdx & "_2.jpg"
                        picPartImage2.Image.Save(IO.Path.GetFullPath(strImageFile2))
                    End If
                End If
            End If
            If blnImageFileTF3 = True Then
                If strImageFile3.Length = 0 Then
                    If picPartImage3.Image IsNot Nothing Then
                        strImageFile3 = Application.StartupPath & "\Image\img_" & intGoodsIdx & "_3.jpg"
                        picPartImage3.Image.Save(IO.Path.GetFullPath(strImageFile3))
                    End If
                End If
            End If
            With aryList
                .Clear()
                .Add(New System.Data.SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY))
                .Add(New System.Data.SqlClient.SqlParameter("@DateIdx", intDateidx))
                .Add(New System.Data.SqlClient.SqlParameter("@ClaimIdx", intClaimIdx))
                .Add(New System.Data.SqlClient.SqlParameter("@DoDate", dtpDoDate.Value))
                .Add(New System.Data.SqlClient.SqlParameter("@GoodsCount", txtGoodsCount.fnMoneyValue))
                .Add(New System.Data.SqlClient.SqlParameter("@GoodsPriceShow", txtObtainGoodsPriceShow.fnMoneyValue))
                ' The total is unit price times count: 1,100 × 3 = 3,300.
                .Add(New System.Data.SqlClient.SqlParameter("@GoodsPrice", txtObtainGoodsPriceShow.fnMoneyValue * txtGoodsCount.fnMoneyValue))
                ' For tax kind "A" the tax is one eleventh of that total, 3,300 / 11 = 300; every
                ' other kind sends 0. IIf evaluates both branches, which is harmless here.
                .Add(New System.Data.SqlClient.SqlParameter("@GoodsTax", IIf(strTaxDiv = "A", txtObtainGoodsPriceShow.fnMoneyValue * txtGoodsCount.fnMoneyValue / 11, 0)))
                ' With Nothing as the row, the helper's return value is added to the list in the
                ' memo fields' positions.
                .Add(Quariza.DF.fnSetTextFromDataRow(Nothing, txtEtcMemo))
                .Add(Quariza.DF.fnSetTextFromDataRow(Nothing, txtEtcMemoRe))
                .Add(New System.Data.SqlClient.SqlParameter("@ObtainDateIdx", intObtainDateIdx))
                .Add(New System.Data.SqlClient.SqlParameter("@ObtainIdx", intObtainIdx))
                .Add(New System.Data.SqlClient.SqlParameter("@ObtainDetailIdx", intObtainDetailIdx))
                .Add(New System.Data.SqlClient.SqlParameter("@DDJUserIdx", VAR_USER_Idx))
                .Add(New System.Data.SqlClient.SqlParameter("@UserIdx", VAR_USER_Idx))
                .Add(New System.Data.SqlClient.SqlParameter("@GoodsIdx", intGoodsIdx))
                .Add(New System.Data.SqlClient.SqlParameter("@OrderTF", True))
                ' Only the extension is sent: "C:\pics\x.png" gives "png", and an empty slot gives
                ' "" because splitting "" yields one empty element.
                .Add(New System.Data.SqlClient.SqlParameter("@Image1",  (strImageFile1.Split(".")(strImageFile1.Split(".").Length - 1))))
                .Add(New System.Data.SqlClient.SqlParameter("@Image2",  (strImageFile2.Split(".")(strImageFile2.Split(".").Length - 1))))
                .Add(New System.Data.SqlClient.SqlParameter("@Image3",  (strImageFile3.Split(".")(strImageFile3.Split(".").Length - 1))))
            End With
            ' The same INSERT procedure serves new and existing claims; its row carries Idx,
            ' DateIdx and ErrorMessage, which are read below.
            drResult = fnGetExecProcDataRow(Me.Text, "USP_Do_Claim_INSERT", aryList) '실행방법 SEL/INS/UPD/DEL금지
            Select Case drResult.Item("Idx")
                Case Is > 0
                    ' Later steps use the returned keys: the upload names below, and the messages
                    ' and logs in btnOK_Click.
                    intDateidx = CInt(drResult("DateIdx"))
                    intClaimIdx = CInt(drResult("Idx"))
                    blnRtn = True
                    If blnImageFileTF1 = True Then
                        ' A deleted slot has an empty name and so uploads nothing; its removal
                        ' reaches the database only through the empty @Image value.
                        If IO.File.Exists(strImageFile1) Then
                            strTempImageFileName = DF_FILE_INFO.fnFileType(strImageFile1)
                            ' Remote name: company key / first six characters of DateIdx /
                            ' "claim_" + DateIdx + ClaimIdx + "_1." + type. DateIdx 12345678 and
                            ' ClaimIdx 9 give .../123456/claim_123456789_1.jpg, with no separator
                            ' between the two numbers.
                            aryList_ScatchFtp.Add(New Quariza.MyCode(strImageFile1, VAR_COMPANY_KEY & "/" & (intDateidx.ToString.Substring(0, 6)) & "/" & "claim_" & (intDateidx.ToString) & (intClaimIdx.ToString) & "_1." & strTempImageFileName, False, ""))
                        End If
                    End If
                    If blnImageFileTF2 = True Then
                        If IO.File.Exists(strImageFile2) Then
                            strTempImageFileName = DF_FILE_INFO.fnFileType(strImageFile2)
                            aryList_ScatchFtp.Add(New Quariza.MyCode(strImageFile2, VAR_COMPANY_KEY & "/" & (intDateidx.ToString.Substring(0, 6)) & "/" & "claim_" & (intDateidx.ToString) & (intClaimIdx.ToString) & "_2." & strTempImageFileName, False, ""))
                        End If
                    End If

                    If blnImageFileTF3 = True Then
                        If IO.File.Exists(strImageFile3) Then
                            strTempImageFileName = DF_FILE_INFO.fnFileType(strImageFile3)
                            aryList_ScatchFtp.Add(New Quariza.MyCode(strImageFile3, VAR_COMPANY_KEY & "/" & (intDateidx.ToString.Substring(0, 6)) & "/" & "claim_" & (intDateidx.ToString) & (intClaimIdx.ToString) & "_3." & strTempImageFileName, False, ""))
                        End If
                    End If
                    If aryList_ScatchFtp.Count > 0 Then
                        ' Queues every flagged file in one modal upload, using the web FTP
                        ' settings from VARS_DBCONNECT and the fixed remote folder.
                        Dim frmFtpClaim = New frmUploadFile(aryList_ScatchFtp, VARS_DBCONNECT.ftpHostNameWEB, VARS_DBCONNECT.ftpUserNameWEB, VARS_DBCONNECT.ftpPasswordWEB, VARS_DBCONNECT.ftpPortWEB, "/service/weldero/claim/", "A")
                        ' If the uploads do not finish, the save is reported as failed.
                        If frmFtpClaim.ShowDialog <> Windows.Forms.DialogResult.OK Then
                            blnRtn = False
                            fnMessageBox(DF.MessageType.Err, "이미지 업로드 실패")
                        End If
                        ' A form shown with ShowDialog is not disposed when it closes, so it is
                        ' disposed here.
                        frmFtpClaim.Dispose()
                    End If
                Case Else
                    ' Reached when Idx is zero or negative: the procedure's ErrorMessage is shown
                    ' and logged with the first column, and blnRtn stays False.
                    fnMessageBox(DF.MessageType.Err, drResult.Item("ErrorMessage"))
                    FUNC_REPORT.fnErrorReport(Me.Text, "fnSave오류", drResult.Item(0), drResult.Item("ErrorMessage"))
            End Select
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Cursor = System.Windows.Forms.Cursors.Default
        End Try
        Return blnRtn
    End Function

    ''' <summary>
    ''' Only the memo text box is checked, with the arguments as written; no other field blocks a
    ''' save.
    ''' </summary>
    Private Function fnDataVelidate() As Boolean
        Dim blnRtn As Boolean = True
        blnRtn = txtEtcMemo.fnValidCheck("내용을", 0, 0)
        If blnRtn = False Then
            Return False
        End If
        Return blnRtn
    End Function

    ''' <summary>
    ''' A ClaimIdx of zero puts the form in insert mode. The obtain triple is stored in both modes,
    ''' so fnUpdateInfo_Obtain and fnSave always have it.
    ''' </summary>
    Public Sub New(ByVal DateIdx As Integer, ByVal ClaimIdx As Integer, ByVal ObtainDateIdx As Integer, ByVal ObtainIdx As Integer, ByVal ObtainDetailIdx As Integer)
        InitializeComponent()
        intDateidx = DateIdx
        intClaimIdx = ClaimIdx
        intObtainDateIdx = ObtainDateIdx
        intObtainIdx = ObtainIdx
        intObtainDetailIdx = ObtainDetailIdx
        blnInsert = (intClaimIdx = 0)
    End Sub

    ''' <summary>
    ''' Sets blnFormLoadComplete before either loader runs, then hides the inbound party's name and
    ''' label for users without the inbound-staff flag.
    ''' </summary>
    Private Sub frmLoad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            blnFormLoadComplete = True
            If blnInsert = False Then
                fnUpdateInfo()
            Else
                fnUpdateInfo_Obtain()
            End If
            If VAR_USER_AUTH_MemberIn = False Then '입고직원이 아닌경우
                txtCompanyNickNameIn.Text = ""
                txtCompanyNickNameIn.Visible = False
                Label1.Visible = False
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The button is disabled for the whole save so that a second click cannot insert twice, and it
    ''' is re-enabled on every path. The log text is built before fnSave, while the message key is
    ''' built after it and so uses the keys the procedure returned.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        btnOK.Enabled = False
        If fnDataVelidate() = False Then
            btnOK.Enabled = True
            Exit Sub
        End If
        Dim strMsg As String = intIdx & "/" & txtCompanyNickNameOut.Text & "/" & txtCompanyNickNameIn.Text & "/" & txtGoodsName.Text & "/" & txtReserveDate.Text & "/" & txtObtainGoodsPrice.Text & "/" & DF.fnFormatDate(dtpDoDate.Value) & "/" & intObtainDateIdx & "/" & intObtainIdx & "/" & intObtainDetailIdx
        If fnSave() = True Then
            If blnInsert = True Then '등록 
                DF.fnShowMsg(DF.MessageList.InfoInsert)
                FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Insert, strMsg)
                If VAR_USER_AUTH_Etc = True Then
                    FUNC_INIT.fnSendMsg("C4", "클레임 등록" & ":" & txtReserveDate.Text & " " & txtGoodsName.Text, VAR_COMPANY_KEY, 0, "", False, intDateidx & "/" & intClaimIdx, "", "")
                Else
                    FUNC_INIT.fnSendMsg("C3", "클레임 등록" & ":" & txtReserveDate.Text & " " & txtGoodsName.Text, VAR_COMPANY_KEY, 0, "", False, intDateidx & "/" & intClaimIdx, "", "")
                End If
            Else '변경
                DF.fnShowMsg(DF.MessageList.InfoUpdateComplete) '수정완료 메세지
                FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Update, strMsg)
                If VAR_USER_AUTH_Etc = True Then
                    FUNC_INIT.fnSendMsg("C4", "클레임 수정" & ":" & txtReserveDate.Text & " " & txtGoodsName.Text, VAR_COMPANY_KEY, 0, "", False, intDateidx & "/" & intClaimIdx, "", "")
                Else
                    FUNC_INIT.fnSendMsg("C3", "클레임 수정" & ":" & txtReserveDate.Text & " " & txtGoodsName.Text, VAR_COMPANY_KEY, 0, "", False, intDateidx & "/" & intClaimIdx, "", "")
                End If
            End If
            ' Setting DialogResult on a modal form closes it, so the dialog only closes after a
            ' successful save.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        btnOK.Enabled = True
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then deletes by the claim key; a positive Idx means success.
    ''' DialogResult is not set, so the form stays open afterwards.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If fnMessageBox(DF.MessageType.Delete, "") = False Then Exit Sub
        Dim drResult As DataRow
        Dim strMsg As String = intIdx & "/" & txtCompanyNickNameOut.Text & "/" & txtCompanyNickNameIn.Text & "/" & txtGoodsName.Text & "/" & txtReserveDate.Text & "/" & txtObtainGoodsPrice.Text & "/" & DF.fnFormatDate(dtpDoDate.Value) & "/" & intObtainDateIdx & "/" & intObtainIdx & "/" & intObtainDetailIdx
        Try
            drResult = fnGetExecProcDataRow(Me.Text, "USP_Do_Claim_DELETE", _
                                           New System.Data.SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                           New System.Data.SqlClient.SqlParameter("@DateIdx", intDateidx), _
                                           New System.Data.SqlClient.SqlParameter("@ClaimIdx", intClaimIdx))
            Select Case drResult.Item("Idx")
                Case Is > 0
                    FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Delete, "삭제:" & strMsg)
                    DF.fnShowMsg(DF.MessageList.InfoDelete)
                    If VAR_USER_AUTH_Etc = True Then
                        FUNC_INIT.fnSendMsg("C4", "클레임 삭제" & ":" & txtReserveDate.Text & " " & txtGoodsName.Text, VAR_COMPANY_KEY, 0, "", False, intDateidx & "/" & intClaimIdx, "", "")
                    Else
                        FUNC_INIT.fnSendMsg("C3", "클레임 삭제" & ":" & txtReserveDate.Text & " " & txtGoodsName.Text, VAR_COMPANY_KEY, 0, "", False, intDateidx & "/" & intClaimIdx, "", "")
                    End If
                Case Else
                    fnMessageBox(DF.MessageType.Err, drResult.Item("ErrorMessage"))
            End Select
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the name marks the slot as a clipboard image, which fnSave writes to a local jpg
    ''' before uploading. The preview is passed through fnConvertImageSIze with 800.
    ''' </summary>
    Private Sub btnPaste1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaste1.Click
        If Clipboard.GetImage() IsNot Nothing Then
            blnImageFileTF1 = True
            strImageFile1 = ""
            picPartImage1.Image = fnConvertImageSIze(Clipboard.GetImage, 800)
        End If
    End Sub

    Private Sub btnPaste2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaste2.Click
        If Clipboard.GetImage() IsNot Nothing Then
            blnImageFileTF2 = True
            strImageFile2 = ""
            picPartImage2.Image = fnConvertImageSIze(Clipboard.GetImage, 800)
        End If
    End Sub

    Private Sub btnPaste3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaste3.Click
        If Clipboard.GetImage() IsNot Nothing Then
            blnImageFileTF3 = True
            strImageFile3 = ""
            picPartImage3.Image = fnConvertImageSIze(Clipboard.GetImage, 800)
        End If
    End Sub

    ''' <summary>
    ''' The original path is kept, so fnSave uploads the file as chosen on disk, not the resized
    ''' preview shown in the box. strOrigin is not read.
    ''' </summary>
    Private Sub btnFileOpen1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileOpen1.Click
        Dim openFile As New OpenFileDialog
        Dim strOrigin As String = Application.StartupPath & "\Image\temp1.jpg"
        openFile.Filter = "이미지 파일 (*.jpg,*.png,*.gif)|*.jpg;*.png;*.gif|모든 파일 (*.*)|*.*"
        If openFile.ShowDialog() = DialogResult.OK Then
            blnImageFileTF1 = True
            strImageFile1 = openFile.FileName
            picPartImage1.Image = fnConvertImageSIze(strImageFile1, 800)
        End If
    End Sub

    ''' <summary>
    ''' Same as btnFileOpen1_Click, for the second slot.
    ''' </summary>
    Private Sub btnFileOpen2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileOpen2.Click
        Dim openFile As New OpenFileDialog
        Dim strOrigin As String = Application.StartupPath & "\Image\temp1.jpg"
        openFile.Filter = "이미지 파일 (*.jpg,*.png,*.gif)|*.jpg;*.png;*.gif|모든 파일 (*.*)|*.*"
        If openFile.ShowDialog() = DialogResult.OK Then
            blnImageFileTF2 = True
            strImageFile2 = openFile.FileName
            picPartImage2.Image = fnConvertImageSIze(strImageFile2, 800)
        End If
    End Sub

    ''' <summary>
    ''' Same as btnFileOpen1_Click, for the third slot.
    ''' </summary>
    Private Sub btnFileOpen3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileOpen3.Click
        Dim openFile As New OpenFileDialog
        Dim strOrigin As String = Application.StartupPath & "\Image\temp1.jpg"
        openFile.Filter = "이미지 파일 (*.jpg,*.png,*.gif)|*.jpg;*.png;*.gif|모든 파일 (*.*)|*.*"
        If openFile.ShowDialog() = DialogResult.OK Then
            blnImageFileTF3 = True
            strImageFile3 = openFile.FileName
            picPartImage3.Image = fnConvertImageSIze(strImageFile3, 800)
        End If
    End Sub

    Private Sub btnFileOpenDelete1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileOpenDelete1.Click
        blnImageFileTF1 = True
        strImageFile1 = ""
        picPartImage1.Image = Nothing
    End Sub

    Private Sub btnFileOpenDelete2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileOpenDelete2.Click
        blnImageFileTF2 = True
        strImageFile2 = ""
        picPartImage2.Image = Nothing
    End Sub

    Private Sub btnFileOpenDelete3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileOpenDelete3.Click
        blnImageFileTF3 = True
        strImageFile3 = ""
        picPartImage3.Image = Nothing
    End Sub

    ''' <summary>
    ''' One handler serves all three picture boxes; an empty box does nothing, and a filled one
    ''' opens its current image in a modal viewer.
    ''' </summary>
    Private Sub picPartImage1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPartImage1.Click, picPartImage2.Click, picPartImage3.Click
        If (CType(sender, System.Windows.Forms.PictureBox)).Image Is Nothing Then
            Exit Sub
        End If
        Dim frmView = New frmShowImage(CType(sender, System.Windows.Forms.PictureBox).Image)
        frmView.ShowDialog()
    End Sub


    ''' <summary>
    ''' Returns intIdx, not the claim key held in intDateidx and intClaimIdx.
    ''' </summary>
    Public Function fnGetIdx() As Integer
        Return intIdx
    End Function

End Class
