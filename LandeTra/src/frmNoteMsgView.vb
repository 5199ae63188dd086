' Shows one note message or notice, fetched by a stored procedure using the date index and message
' index plus the current reader's company, user and member flag. On load, sbUpdateInfo_NoteMsg
' fills the sender, receiver, date and text boxes and picks who a reply goes to. It also lists
' attachments in dgvGoods and loads up to three PNG/JPG attachments into picture boxes through
' fnUpdateInfoImage, which reads from a local .\Image cache or downloads into it first.
' btnOk_Click hands the reply target kept in the fields to frmNoteMsgSend, so the load must run
' first.
Imports System.Data.SqlClient
Imports System.IO
Imports Quariza
Public Class frmNoteMsgView
    Inherits Quariza.frm0ParentsShowDialog

    ''' <summary>
    ''' Rows returned for this message; the loop treats every row as possibly carrying one more list
    ''' attachment in ListFileRealName and ListFileUrl.
    ''' </summary>
    Private dtDataTable As New DataTable
    ''' <summary>
    ''' Set by the constructor; identify the message for the query and also form part of the image
    ''' cache file names.
    ''' </summary>
    Private intDateIdx As Integer = 0
    Private intNoteMsgIdx As Integer = 0
    ''' <summary>
    ''' Reply target fields are filled during load and passed unchanged to frmNoteMsgSend by
    ''' btnOk_Click.
    ''' </summary>
    Private strRcvCompanyKey As String = ""
    Private intRcvUserIdx As Integer = 0
    Private strRcvUserName As String = ""
    Private blnRcvMemberTF As Boolean = False

    ''' <summary>
    ''' Display name of the other party, used in the popup title and passed to the send form.
    ''' </summary>
    Private strSender As String = ""
    Private strMsgDiv As String = ""
    Private strKeyString As String = ""

    ''' <summary>
    ''' When True, the window title shows the send date and the other party's name.
    ''' </summary>
    Private blnPopupTF As Boolean = False

    ''' <summary>
    ''' Only stores the keys; nothing is read from the database until the Load event.
    ''' </summary>
    Public Sub New(DateIdx As Integer, NoteMsgIdx As Integer, PopupTF As Boolean)

        ' 이 호출은 Windows Form 디자이너에 필요합니다.
        InitializeComponent()
        intDateIdx = DateIdx
        intNoteMsgIdx = NoteMsgIdx
        blnPopupTF = PopupTF
        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.

    End Sub
    Private Sub frmNoteMsgView_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Runs at Load, so the constructor's keys are already set.
        Call sbUpdateInfo_NoteMsg()
    End Sub
    Private Sub sbUpdateInfo_NoteMsg()
        ' Receives the index returned by Rows.Add so the new row's cells can be set.
        Dim intRowIndex As Integer = 0
        Dim intColumnIndex As Integer = 1
        ' Image slots fill in order: the first PNG/JPG goes to slot 1, the next to slot 2, the
        ' third to slot 3; later images are listed in the grid but not shown.
        Dim strImage1Url As String = ""
        Dim strImage2Url As String = ""
        Dim strImage3Url As String = ""

        Dim strImage1Type As String = ""
        Dim strImage2Type As String = ""
        Dim strImage3Type As String = ""
        Try
            Me.Cursor = Cursors.WaitCursor


            ' The reader's identity comes from the VAR_ login values and is sent with the message
            ' keys.
            dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "CRM_FoodAdDB..USP_Board_NoteMsg_SELECT_For_Read", _
                                                           New SqlClient.SqlParameter("@DateIdx", intDateIdx), _
                                                           New SqlClient.SqlParameter("@NoteMsgIdx", intNoteMsgIdx), _
                                                           New SqlClient.SqlParameter("@ReadCompanyKey", VAR_COMPANY_KEY), _
                                                           New SqlClient.SqlParameter("@ReadUserIdx", VAR_USER_Idx), _
                                                           New SqlClient.SqlParameter("@ReadMemberTF", VAR_MemberTF))
            ' With zero rows nothing is filled and the form stays blank.
            If dtDataTable.Rows.Count > 0 Then
                ' Every row rewrites the text boxes, title and reply target, so the last row's
                ' values remain.
                For Each dr As DataRow In dtDataTable.Rows

                    ' The company title is prefixed only for a party from another company, e.g. an
                    ' outside sender shows as company title, a space, then user name.
                    If dr("SenderCompanyKey") = VAR_COMPANY_KEY Then
                        txtSenderUserName.Text = dr("SenderUserName").ToString
                    Else
                        txtSenderUserName.Text = dr("SenderCompanyTitle").ToString & " " & dr("SenderUserName").ToString
                    End If

                    If dr("RcvCompanyKey") = VAR_COMPANY_KEY Then
                        txtRcvUSerName.Text = dr("RcvUserName").ToString
                    Else
                        txtRcvUSerName.Text = dr("RcvCompanyTitle").ToString & " " & dr("RcvUserName").ToString
                    End If


                    txtSendDate.Text = dr("SendDate").ToString
                    txtNoteMsg.Text = dr("NoteMsg").ToString

                    strMsgDiv = dr("MsgDiv").ToString
                    strKeyString = dr("KeyString").ToString

                    ' The reader counts as the sender only when company key, user index and member
                    ' flag all match; then the button resends to the original receiver, otherwise
                    ' it replies to the sender.
                    If VAR_COMPANY_KEY = dr("SenderCompanyKey").ToString _
                        AndAlso VAR_USER_Idx = CInt(dr("SenderUserIdx")) _
                        AndAlso VAR_MemberTF = CBool(dr("SenderMemberTF")) Then

                        strRcvCompanyKey = dr("RcvCompanyKey").ToString
                        intRcvUserIdx = dr("RcvUserIdx")
                        blnRcvMemberTF = dr("RcvMemberTF")
                        strSender = txtRcvUSerName.Text

                        btnOk.Text = "재전송"
                    Else
                        strRcvCompanyKey = dr("SenderCompanyKey").ToString
                        intRcvUserIdx = dr("SenderUserIdx")
                        blnRcvMemberTF = dr("SenderMemberTF")
                        strSender = txtSenderUserName.Text
                        btnOk.Text = "답장"
                    End If

                    ' For a notice the title ends as the fixed notice label and the reply and deny
                    ' buttons are hidden, so no send path is offered.
                    If dr("NotifyTF") = True Then
                        If blnPopupTF Then
                            Me.Text = "공지사항 - [" & txtSendDate.Text & "]" & strSender
                        End If
                        Me.Text = "공지사항"
                        btnOk.Visible = False
                        btnMsgDeny.Visible = False
                    Else
                        If blnPopupTF Then
                            Me.Text = "쪽지 - [" & txtSendDate.Text & "]" & strSender
                        End If
                    End If

                    ' The message's own file is added only while the grid is empty, so later rows
                    ' cannot add it again; its FileIdx cell is 0.
                    If dgvGoods.Rows.Count = 0 And dr("FileRealName").ToString.Length > 0 Then
                        intRowIndex = dgvGoods.Rows.Add(1)
                        With dgvGoods.Rows(intRowIndex)
                            .Cells(FileIdx.Index).Value = 0
                            .Cells(FileRealName.Index).Value = dr("FileRealName").ToString
                            .Cells(FileUrl.Index).Value = dr("FileUrl").ToString
                            .Cells(btnFileDown.Index).Value = "다운"
                        End With
                        If DF.fnGetSplit(dr("FileRealName").ToString, "."c, -1).ToUpper = "PNG" Or DF.fnGetSplit(dr("FileRealName").ToString, "."c, -1).ToUpper = "JPG" Then
                            If strImage1Url = "" Then
                                strImage1Url = dr("FileUrl").ToString
                                ' The type is the text after the last dot with its case kept, e.g.
                                ' "photo.v2.Png" gives "Png", and it becomes the cache file's
                                ' extension.
                                strImage1Type = dr("FileRealName").ToString.Split(".")(dr("FileRealName").ToString.Split(".").Length - 1)
                            ElseIf strImage1Url <> "" And strImage2Url = "" Then
                                strImage2Url = dr("FileUrl").ToString
                                strImage2Type = dr("FileRealName").ToString.Split(".")(dr("FileRealName").ToString.Split(".").Length - 1)
                            ElseIf strImage2Url <> "" And strImage3Url = "" Then
                                strImage3Url = dr("FileUrl").ToString
                                strImage3Type = dr("FileRealName").ToString.Split(".")(dr("FileRealName").ToString.Split(".").Length - 1)
                            End If
                        End If
                    End If

                    ' A positive FileIdx marks a list attachment on this row; one grid row is
                    ' added for each such row.
                    If dr("FileIdx") > 0 Then
                        intRowIndex = dgvGoods.Rows.Add(1)
                        With dgvGoods.Rows(intRowIndex)
                            .Cells(FileIdx.Index).Value = dr("FileIdx")
                            .Cells(FileRealName.Index).Value = dr("ListFileRealName").ToString
                            .Cells(FileUrl.Index).Value = dr("ListFileUrl").ToString
                            .Cells(btnFileDown.Index).Value = "다운"
                        End With
                        If DF.fnGetSplit(dr("ListFileRealName").ToString, "."c, -1).ToUpper = "PNG" Or DF.fnGetSplit(dr("ListFileRealName").ToString, "."c, -1).ToUpper = "JPG" Then
                            If strImage1Url = "" Then
                                strImage1Url = dr("ListFileUrl").ToString
                                strImage1Type = dr("ListFileRealName").ToString.Split(".")(dr("ListFileRealName").ToString.Split(".").Length - 1)
                            ElseIf strImage1Url <> "" And strImage2Url = "" Then
                                strImage2Url = dr("ListFileUrl").ToString
                                strImage2Type = dr("ListFileRealName").ToString.Split(".")(dr("ListFileRealName").ToString.Split(".").Length - 1)
                            ElseIf strImage2Url <> "" And strImage3Url = "" Then
                                strImage3Url = dr("ListFileUrl").ToString
                                strImage3Type = dr("ListFileRealName").ToString.Split(".")(dr("ListFileRealName").ToString.Split(".").Length - 1)
                            End If
                        End If
                    End If
                Next

                ' The cache key joins date index, message index and slot, e.g. DateIdx 7,
                ' NoteMsgIdx 42, slot 2 gives "7_42_2", so the file is .\Image\7_42_2 plus the
                ' type.
                Try
                    If strImage1Url.Length = 0 Then
                        picPartImage1.Image = Nothing
                    Else
                        picPartImage1.Image = fnUpdateInfoImage(intDateIdx & "_" & intNoteMsgIdx & "_1", strImage1Url, strImage1Type)
                    End If

                    If strImage2Url.Length = 0 Then
                        picPartImage2.Image = Nothing
                    Else
                        picPartImage2.Image = fnUpdateInfoImage(intDateIdx & "_" & intNoteMsgIdx & "_2", strImage2Url, strImage2Type)
                    End If

                    If strImage3Url.Length = 0 Then
                        picPartImage3.Image = Nothing
                    Else
                        picPartImage3.Image = fnUpdateInfoImage(intDateIdx & "_" & intNoteMsgIdx & "_3", strImage3Url, strImage3Type)
                    End If


                Catch ex As Exception
                    Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
                Finally
                End Try
            End If
        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            ' The wait cursor is reset whether or not loading failed.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing for an empty URL or when any step fails, after reporting the exception; the
    ''' .\Image path is relative to the process's current directory.
    ''' </summary>
    Private Function fnUpdateInfoImage(ByVal strKey As String, ByVal strFileName As String, ByVal strFileType As String) As System.Drawing.Image
        If strFileName.Length = 0 Then Return Nothing
        Dim Image As System.Drawing.Image = Nothing
        If strFileName.Length > 0 Then
            Try
                ' A cached file is reused without downloading again; it is matched only by message
                ' keys, slot and type, not by URL.
                If File.Exists(".\Image\" & strKey & "." & strFileType) Then
                    Dim fs As FileStream = New System.IO.FileStream(".\Image\" & strKey & "." & strFileType, FileMode.Open, FileAccess.Read)
                    Image = System.Drawing.Image.FromStream(fs)
                    fs.Close()
                Else
                    If Not Directory.Exists(".\Image") Then Directory.CreateDirectory(".\Image")
                    Dim DF_WEB_DOWNLOADER As New Quariza.DF_WEB_DOWNLOADER
                    ' Downloads to the cache path, then opens that file the same way as the cached
                    ' case.
                    DF_WEB_DOWNLOADER.fnDownLoad(".\Image\" & strKey & "." & strFileType, strFileName)

                    Dim fs As FileStream = New System.IO.FileStream(".\Image\" & strKey & "." & strFileType, FileMode.Open, FileAccess.Read)
                    Image = System.Drawing.Image.FromStream(fs)
                    fs.Close()
                End If
            Catch ex As Exception
                Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
            Finally
            End Try

        End If
        Return Image
    End Function

    ''' <summary>
    ''' One handler serves all three picture boxes; the sender tells which image to enlarge, and an
    ''' empty box passes Nothing.
    ''' </summary>
    Private Sub picPartImage2_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picPartImage2.MouseClick, _
        picPartImage1.MouseClick, picPartImage3.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim ShowImage As New Quariza.frmShowImage(DirectCast(sender, PictureBox).Image)
            ShowImage.TopMost = True
            ShowImage.ShowDialog()
        End If
    End Sub

    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click
        Try
            Dim frmNoteMsgSend As New frmNoteMsgSend(strRcvCompanyKey, intRcvUserIdx, strSender, blnRcvMemberTF)
            ' This form is hidden while the send dialog is modal, and the Finally block closes it
            ' whatever the dialog result or any error.
            Me.Visible = False
            If frmNoteMsgSend.ShowDialog() = Windows.Forms.DialogResult.OK Then
            End If
        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.Close()
        End Try
    End Sub

    Private Sub btnMsgDeny_Click(sender As System.Object, e As System.EventArgs) Handles btnMsgDeny.Click
        ' The deny dialog gets no message data from here; this form closes afterwards regardless
        ' of the result.
        Dim frmNoeDeny As New frmNoteDeny
        Me.Visible = False
        If frmNoeDeny.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub dgvGoods_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGoods.CellClick
        Dim strFileUrl As String = ""
        Dim strFileRealName As String = ""
        If dgvGoods.CurrentCell Is Nothing Then Exit Sub
        ' Only clicks in the download button column do anything.
        Select Case e.ColumnIndex
            Case btnFileDown.Index
                ' The row comes from CurrentCell rather than from e.RowIndex.
                strFileUrl = dgvGoods.Rows(dgvGoods.CurrentCell.RowIndex).Cells(FileUrl.Index).Value.ToString
                strFileRealName = dgvGoods.Rows(dgvGoods.CurrentCell.RowIndex).Cells(FileRealName.Index).Value.ToString
                ' A row with an empty URL does nothing.
                If strFileUrl.Length > 0 Then
                    Dim objSFD As New SaveFileDialog
                    objSFD.FileName = strFileRealName
                    ' The filter uses the text after the last dot, e.g. "report.pdf" gives "파일
                    ' (*.pdf)|*.pdf|모든 파일 (*.*)|*.*"; a name without a dot uses the whole name.
                    objSFD.Filter = "파일 (*." & strFileRealName.Split(".")(strFileRealName.Split(".").Length - 1) & ")|*." & strFileRealName.Split(".")(strFileRealName.Split(".").Length - 1) & "|모든 파일 (*.*)|*.*"
                    If objSFD.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Try

                            Dim DF_WEB_DOWNLOADER As New Quariza.DF_WEB_DOWNLOADER
                            DF_WEB_DOWNLOADER.fnDownLoad(objSFD.FileName, strFileUrl)
                        Catch ex As Exception
                            ' Any download error shows one fixed message saying the attachment is
                            ' invalid or past its validity period.
                            mdCommonFunction.fnMessageBox(DF.MessageType.Err, "다운로드 할 수 없습니다." & vbCrLf & "잘못된 첨부 파일이거나 유효기간이 지난 파일입니다.")
                        Finally

                        End Try
                    End If

                End If
        End Select
    End Sub
End Class
