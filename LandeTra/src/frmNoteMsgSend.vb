' Implements a dialog that writes a note and sends it to one user, as a notice, or to a group.
' Each constructor fills aryRcvArray with MyCode entries whose fnCode(0) to fnCode(3) hold company
' key, user index, user name and member flag, and sets the name shown on Load. btnOk_Click gathers
' attached files from the grid and calls fnSendMsg once per entry. If any send succeeds, it
' uploads the files through frmUploadFile and closes the dialog with OK.
Imports Quariza
Imports Quariza.DF

Public Class frmNoteMsgSend

    Dim strRcvCompanyKey As String = ""
    Dim intRcvUserIdx As Integer = 0
    Dim strRcvUserName As String = ""
    Dim blnRcvMemberTF As Boolean = False
    Dim aryRcvArray As New ArrayList()
    Dim blnNotifyTF As Boolean = False

    '개별 전송
    Public Sub New(ByVal RcvCompanyKey As String, ByVal RcvUserIdx As Integer, ByVal RcvUserName As String, ByVal RcvMemberTF As Boolean)

        Call InitializeComponent()

        strRcvCompanyKey = RcvCompanyKey
        intRcvUserIdx = RcvUserIdx
        strRcvUserName = RcvUserName
        blnRcvMemberTF = RcvMemberTF

        aryRcvArray.Add(New MyCode("", New Object() {strRcvCompanyKey, intRcvUserIdx, strRcvUserName, blnRcvMemberTF}))

    End Sub

    '공지 전송(쪽지 보내기 버튼 클릭)
    Public Sub New(ByVal NotifyTF As Boolean)

        Call InitializeComponent()

        blnNotifyTF = NotifyTF

        lblNotifyEndDate.Visible = True
        dtpNotifyEndDate.Visible = True

        Me.txtNoteMsg.Location = New Point(16, 96)
        Me.txtNoteMsg.Size = New Size(456, 256)

        ' Notice mode sends exactly one entry: the current company key, user index 0, an empty
        ' name, and 0 as the member flag, which CBool turns into False at send time.
        aryRcvArray.Add(New MyCode("", New Object() {VAR_COMPANY_KEY, 0, "", 0}))
        strRcvUserName = "공지사항"
    End Sub


    '단체 전송
    Public Sub New(ByVal RcvArray As ArrayList)

        Call InitializeComponent()

        ' The caller's ArrayList is used by reference, so changes either side makes are shared.
        aryRcvArray = RcvArray

        ' The list needs at least one entry, because index 0 is read in both branches. For
        ' example, three entries whose first name is X display as "X 외2건".
        If aryRcvArray.Count = 1 Then
            strRcvUserName = MyCode.fnCtype(aryRcvArray(0)).fnCode(2)
        Else
            strRcvUserName = MyCode.fnCtype(aryRcvArray(0)).fnCode(2) & " 외" & (aryRcvArray.Count - 1) & "건"
        End If


    End Sub

    Private Sub frmNoteMsgSend_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        txtRcvUserName.Text = strRcvUserName
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click

        If txtNoteMsg.Text.Length() = 0 Then
            MsgBox("전송할 메시지를 입력하여 주세요.", MsgBoxStyle.Exclamation)
            txtNoteMsg.Focus()
            Return
        End If

        Dim intMessageCount As Integer = 0
        Dim strSendResult As String = ""
        Dim strSendAttachFile As String = ""
        Dim blnSendAttachFile As Boolean = True
        Dim aryFileList As New ArrayList()


        Try
            Me.Cursor = Cursors.WaitCursor

            '-파일-
            For Each dvr As DataGridViewRow In Me.dgvGoods.Rows
                ' Rows whose path no longer exists on disk are skipped without warning, so the
                ' file is neither sent nor uploaded.
                If System.IO.File.Exists(CStr(dvr.Cells(Me.FilePath.Index).Value)) Then
                    aryFileList.Add(New MyCode(CStr(dvr.Cells(Me.FilePath.Index).Value), _
                                               New Object() {strSendAttachFile.Replace("http://files.example/service/weldero/msg/", ""), False, "", dvr.Cells(Me.FileRealName.Index).Value.ToString}))
                End If
            Next

            '-메시지 전송-
            For Each mcCode As MyCode In aryRcvArray
                strSendResult = fnSendMsg("A0", txtNoteMsg.Text, _
                                          CStr(mcCode.fnCode(0)), CInt(mcCode.fnCode(1)), CStr(mcCode.fnCode(2)), CBool(mcCode.fnCode(3)), "", _
                                          aryFileList, blnNotifyTF, dtpNotifyEndDate.Value)

                ' A send counts as successful only when the first tab-separated field of the
                ' result, read as an integer, is above zero. The second field is then kept in
                ' strSendAttachFile.
                If fnFormatInteger(strSendResult.Split(vbTab)(0)) > 0 Then
                    intMessageCount += 1
                    strSendAttachFile = strSendResult.Split(vbTab)(1)
                End If
            Next

            ' If no send succeeds, nothing is uploaded, no message is shown, and the dialog stays
            ' open.
            If intMessageCount > 0 Then
                '첨부 파일 확인
                If aryFileList.Count > 0 Then
                    Using file As New frmUploadFile(aryFileList, _
                                                    ftpHostNameWEB, ftpUserNameWEB, ftpPasswordWEB, ftpPortWEB, _
                                                    "/service/weldero/msg/", "A")
                        ' Any result other than OK counts as an upload failure.
                        If file.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Else
                            blnSendAttachFile = False
                        End If
                    End Using
                End If

                ' The result is OK whether or not the upload succeeds, because the messages have
                ' already been sent. Only the message shown to the user differs.
                If blnSendAttachFile = False Then
                    Cursor = Cursors.Default
                    fnMessageBox(MessageType.Exclamation, "첨부파일 전송중 오류가 발생 했습니다.")
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Else
                    fnShowMsg("쪽지가 전송되었습니다.")
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If

            End If

        Catch ex As Exception
            ' Any exception is reported and leaves the dialog open. The Finally block restores the
            ' cursor in every case.
            fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub btnFile_Click(sender As Object, e As EventArgs) Handles btnFile.Click

        Dim intRowIndex As Integer = 0

        Dim file As New OpenFileDialog()
        If file.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Rows.Add(1) appends one row and returns its index, which is used to fill that row's
            ' cells.
            intRowIndex = Me.dgvGoods.Rows.Add(1)
            With Me.dgvGoods.Rows(intRowIndex)
                .Cells(Me.btnFileDelete.Index).Value = "제외"
                .Cells(Me.FileRealName.Index).Value = file.SafeFileName
                .Cells(Me.FilePath.Index).Value = file.FileName
            End With
        End If

    End Sub

    Private Sub dgvGoods_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGoods.CellClick
        ' Clicks on the header row (RowIndex -1) or with no current cell are ignored.
        If Me.dgvGoods.CurrentCell Is Nothing OrElse e.RowIndex < 0 Then
            Return
        End If

        Select Case e.ColumnIndex
            Case Me.btnFileDelete.Index
                ' The current cell's row is the row just clicked, so the delete button removes
                ' only its own attachment.
                Me.dgvGoods.Rows.RemoveAt(Me.dgvGoods.CurrentCell.RowIndex)
        End Select
    End Sub

End Class
