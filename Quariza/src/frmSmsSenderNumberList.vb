' Shows a company's SMS sender numbers and turns the editing controls on or off depending on
' whether real-name authentication is on record. On load, the authentication status is read first
' and applied through sbNameAuthStatus, and then the list view is filled from the sender-number
' procedure. Each list item keeps its DataRow, wrapped in MyCode, in its Tag, and later handlers
' read BlockTF and SenderKey back from it. Selecting an item stores its SenderKey in intSenderKey
' for the modify and delete paths. After a dialog returns OK or a delete succeeds, the list is
' reloaded.
#Region " frmSmsSenderNumberList - 발신자 전화번호 목록 "

Public Class frmSmsSenderNumberList

#Region " Member Variables "

    Private strConnectionString As String = ""

    Private strProgramTitle As String = ""
    Private strProgramCode As String = ""
    Private strCompanyTitle As String = ""
    Private strCompanyKey As String = ""
    Private strUserid As String = ""
    Private intUserIdx As Integer = 0

    ''' <summary>
    ''' SenderKey of the selected row, or 0 when nothing is selected; only
    ''' lvSenderNum_SelectedIndexChanged sets it.
    ''' </summary>
    Private intSenderKey As Integer = 0

#End Region

#Region " Public Class Define - 생성자 "

    Public Sub New(ByVal ConnectionString As String, ByVal ProgramTitle As String, ByVal ProgramCode As String, ByVal CompanyTitle As String _
                   , ByVal CompanyKey As String, ByVal UserId As String _
                   , ByVal UserIdx As Integer _
                   , ByVal iconProgram As Icon)

        MyBase.New()
        InitializeComponent()

        ' The connection string, program code and company key are passed on to every procedure
        ' call and child dialog; the program title is used only by fnAuthRealName and the user id
        ' only by the email dialog.
        Me.strConnectionString = ConnectionString

        Me.strProgramTitle = ProgramTitle
        Me.strProgramCode = ProgramCode
        Me.strCompanyTitle = CompanyTitle
        Me.strCompanyKey = CompanyKey
        Me.strUserid = UserId
        Me.intUserIdx = UserIdx

        Me.Icon = iconProgram
        Me.ShowIcon = True

    End Sub

#End Region

#Region " Form Events "

    Private Sub frmSmsSenderNumberList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '발송인 정보 등록 상태 체크
        Call sbUpdateInfo_NameAuth()
        ' Status runs before the list, so when there is no authentication the list is still filled
        ' but stays disabled.
        Call UpdateList_SenderNumber()

    End Sub

#End Region

#Region " Sub - sbUpdateInfo_NameAuth - 본인 인증 정보 상태 업데이트 "

    Private Sub sbUpdateInfo_NameAuth()

        Try
            Me.Cursor = Cursors.WaitCursor

            dtDataTable = fnGetExecProcSELECT(False, False, strProgramCode, Me.Text, strConnectionString, "PJ_PublicServiceDB..USP_Company_AuthName_SELECT" _
                                                              , New SqlClient.SqlParameter("@CompanyKey", strCompanyKey) _
                                                              )

            ' Every row overwrites the text and the control state, so with several rows the last
            ' one decides. An empty result is treated the same as an empty RealName.
            If dtDataTable.Rows.Count > 0 Then

                For Each myRow As DataRow In dtDataTable.Rows
                    If myRow("RealName").ToString.Length > 0 Then
                        ' For example, a row with RealName set, AuthDate and AuthMobile produces
                        ' one sentence combining the name, the formatted date and the phone
                        ' number.
                        txtNameAuthText.Text = myRow("RealName") & "님은 " _
                        & fnFormatDate(CDate(myRow("AuthDate"))) & "에 " _
                        & myRow("AuthMobile") & "로 본인 인증하였습니다."
                        Call sbNameAuthStatus(True)

                    Else
                        txtNameAuthText.Text = "본인 인증을 받지 않으면 SMS를 전송할 수 없습니다."
                        Call sbNameAuthStatus(False)

                    End If

                Next

            Else
                txtNameAuthText.Text = "본인 인증을 받지 않으면 SMS를 전송할 수 없습니다."
                Call sbNameAuthStatus(False)

            End If

        Catch ex As Exception

            Call fnErrorReportQuariZa(Me.Text, ex)

        Finally
            Me.Cursor = Cursors.Default

        End Try

    End Sub

#End Region

#Region " sbNameAuthStatus - 본인 인증 영역 사용 상황 "

    ''' <summary>
    ''' True means authenticated: the authenticate button is disabled, the remove button is shown,
    ''' and the list and the sender-number buttons are enabled. False reverses all of these.
    ''' </summary>
    Private Sub sbNameAuthStatus(ByVal blnStatus As Boolean)

        btnUserNameAuth.Enabled = Not blnStatus '본인 확인 버튼 사용.
        btnUserNameAuthRemove.Visible = blnStatus '본인 인증 삭제 버튼 사용.

        lvSenderNum.Enabled = blnStatus '발송자 정보 사용.
        btnUserEmailAuth.Enabled = blnStatus '이메일 인증 사용.
        btnSendNumAdd.Enabled = blnStatus '발신번호 등록
        btnSendNumModify.Enabled = blnStatus '발신번호 수정
        btnSendNumRemove.Enabled = blnStatus '발신번호 삭제

    End Sub

#End Region

#Region " Sub - UpdateListSenderNumber - 발신자 번호 목록 업데이트 "

    Private Sub UpdateList_SenderNumber()

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Both flag parameters are sent as -1, and both UseTF and BlockTF come back and are
            ' shown.
            dtDataTable = fnGetExecProcSELECT(False, False, strProgramCode, Me.Text, strConnectionString, "PJ_PublicServiceDB..USP_Company_SenderNum_SELECT" _
                                                      , New SqlClient.SqlParameter("@CompanyKey", strCompanyKey) _
                                                      , New SqlClient.SqlParameter("@BlockTF", -1) _
                                                      , New SqlClient.SqlParameter("@UseTF", -1) _
                                                      )

            ' BeginUpdate is paired with EndUpdate in Finally, so the list repaints even if the
            ' query or a row conversion throws. Rows added before an error stay in the list.
            lvSenderNum.BeginUpdate()
            lvSenderNum.Items.Clear()
            If dtDataTable.Rows.Count > 0 Then

                For Each MyRow As DataRow In dtDataTable.Rows

                    With lvSenderNum.Items.Add("", 0)

                        ' Without this, the item's own colour would override the green and
                        ' orange-red ForeColor set on the status subitems.
                        .UseItemStyleForSubItems = False
                        ' Other handlers read this wrapped row through
                        ' MyCode.fnCtype(...).fnCodeRow to get BlockTF and SenderKey.
                        .Tag = New MyCode("", MyRow)
                        .Text = MyRow("SenderName").ToString
                        .SubItems.Add(fnFormatPhoneNumber(MyRow("SenderNumber").ToString, True, False))
                        ' The columns after the name are: formatted number, UseTF mark, BlockTF
                        ' mark and registration date. A green ○ means the flag is True in both
                        ' flag columns.
                        If CBool(MyRow("UseTF")) = True Then
                            .SubItems.Add("○").ForeColor = Color.FromArgb(0, 192, 0)
                        Else
                            .SubItems.Add("×").ForeColor = Color.OrangeRed
                        End If

                        If CBool(MyRow("BlockTF")) = True Then
                            .SubItems.Add("○").ForeColor = Color.FromArgb(0, 192, 0)
                        Else
                            .SubItems.Add("×").ForeColor = Color.OrangeRed
                        End If
                        .SubItems.Add(fnFormatDate(CDate(MyRow("RegDate"))))

                    End With

                Next
            End If

        Catch ex As Exception

            Call fnErrorReportQuariZa(Me.Text, ex)

        Finally
            Call lvSenderNum.EndUpdate()
            Me.Cursor = Cursors.Default

        End Try

    End Sub

#End Region

#Region " 03. 인증/변경 - btnUserNameAuth_Click - 본인 인증 "

    Private Sub btnUserNameAuth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUserNameAuth.Click

        ' The status is only refreshed when authentication reports success; the sender list is not
        ' reloaded here.
        If fnAuthRealName(strConnectionString, strProgramTitle, strCompanyKey, Me.Icon) = True Then
            Call sbUpdateInfo_NameAuth()
        End If
    End Sub

#End Region

#Region " 03. 인증/변경 - btnUserNameAuthRemove_Click - 본인 인증 정보 삭제 "

    Private Sub btnUserNameAuthRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUserNameAuthRemove.Click

        If MsgBox("본인 확인 정보를 삭제하시겠습니까?" & ControlChars.NewLine & "기록 삭제시 SMS 메시지를 전송할 수 없습니다.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        ' On success, sbUpdateInfo_NameAuth re-reads the status, which normally disables the
        ' sender controls again.
        If fnAuthRealNameRemove(strConnectionString, strCompanyKey) = True Then
            Call sbUpdateInfo_NameAuth()
        End If
    End Sub

#End Region

#Region " 03. 인증/변경 - btnUserEmailAuth_Click - 이메일 인증 버튼 클릭 "

    Private Sub btnUserEmailAuth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUserEmailAuth.Click

        Try

            '이메일 인증.
            Dim _frmDetail As New frmSmsEmailAuth(strConnectionString, strProgramCode, strCompanyKey, strUserid, Me.Icon)

            ' The dialog result is not used, and nothing on this form is reloaded afterwards.
            If _frmDetail.ShowDialog() = Windows.Forms.DialogResult.OK Then
            End If

        Catch ex As Exception
            Call fnErrorReportQuariZa(Me.Text, ex)

        End Try
    End Sub

#End Region

#Region " 03. 인증/변경 - btnSendNumAdd_Click - 발신번호 등록 버튼 클릭 "

    Private Sub btnSendNumAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSendNumAdd.Click

        Try
            ' Only rows whose BlockTF is False count toward the limit. For example, 3 unblocked
            ' and 9 blocked rows give a count of 3, so adding is allowed; 10 unblocked rows give
            ' 10, so the add is refused.
            Dim intCount As Integer = 0
            For Each MyItem As ListViewItem In lvSenderNum.Items
                If CBool(MyCode.fnCtype(MyItem.Tag).fnCodeRow("BlockTF")) = False Then
                    intCount += 1
                End If
            Next

            If intCount >= 10 Then
                MsgBox("발신번호는 최대 10개까지 등록할 수 있습니다.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

        Catch ex As Exception
            ' If counting throws, the error is reported and execution falls through to the second
            ' Try, so the add dialog still opens.
            Call fnErrorReportQuariZa(Me.Text, ex)

        End Try

        Try
            '발신번호 등록.
            Dim _frmDetail As New frmSmsSenderNumAdd(strConnectionString, strProgramCode, strCompanyKey, Me.Icon)

            ' The constructor overload without a SenderKey opens the dialog for a new number; the
            ' list is reloaded only on OK.
            If _frmDetail.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Call UpdateList_SenderNumber()
            End If

        Catch ex As Exception
            Call fnErrorReportQuariZa(Me.Text, ex)

        End Try
    End Sub

#End Region

#Region " 03. 인증/변경 - btnSendNumModify_Click - 발신번호 수정 버튼 클릭 "

    Private Sub btnSendNumModify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSendNumModify.Click

        Call sbSenderNumModify()
    End Sub

#End Region

#Region " lvSenderNum_DoubleClick - 발신번호 수정 "

    Private Sub lvSenderNum_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvSenderNum.DoubleClick

        Call sbSenderNumModify()
    End Sub

#End Region

#Region " 발신번호 수정 "

    Private Sub sbSenderNumModify()

        ' The selection check relies on intSenderKey, not on SelectedItems. This works because
        ' SelectedIndexChanged resets it to 0 whenever the selection is empty; SelectedItems(0)
        ' below assumes an item is selected.
        If intSenderKey = 0 Then
            MsgBox("수정할 발신번호를 먼저 선택하여 주세요.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Blocked numbers are refused before any dialog opens. The same check guards the delete
        ' path.
        If CBool(MyCode.fnCtype(lvSenderNum.SelectedItems(0).Tag).fnCodeRow("BlockTF")) = True Then
            MsgBox("차단된 번호는 수정할 수 없습니다.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Try
            '발신번호 수정.
            Dim _frmDetail As New frmSmsSenderNumAdd(strConnectionString, strProgramCode, strCompanyKey, intSenderKey, Me.Icon)

            If _frmDetail.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Call UpdateList_SenderNumber()
            End If

        Catch ex As Exception
            Call fnErrorReportQuariZa(Me.Text, ex)

        End Try
    End Sub

#End Region

#Region " btnSendNumRemove_Click - 발신번호 삭제 "

    Private Sub btnSendNumRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSendNumRemove.Click

        ' Order of checks: a selection exists, the number is not blocked, and the user confirms.
        ' Only then is the database called.
        If lvSenderNum.SelectedItems.Count = 0 Then
            MsgBox("삭제할 발신번호를 먼저 선택하여 주세요.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If CBool(MyCode.fnCtype(lvSenderNum.SelectedItems(0).Tag).fnCodeRow("BlockTF")) = True Then
            MsgBox("차단된 번호는 삭제할 수 없습니다.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Not fnMessageBox(MessageType.MsgQuestionDelete, "") Then
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            '발신번호 삭제.
            Dim intCode As Integer = CInt(fnGetExecProcScalar(False, False, strProgramCode, strConnectionString, Me.Text, "PJ_PublicServiceDB..USP_Company_SenderNum_DELETE" _
                                                                , New SqlClient.SqlParameter("@CompanyKey", strCompanyKey) _
                                                                , New SqlClient.SqlParameter("@SenderKey", intSenderKey) _
                                                                ))

            If intCode > 0 Then
                Call fnShowMsg(MessageList.MsgRemove)
                UpdateList_SenderNumber()
            End If

        Catch ex As Exception
            Call fnErrorReportQuariZa(Me.Text, ex)

        Finally
            Me.Cursor = Cursors.Default

        End Try
    End Sub

#End Region

#Region " lvSenderNum_SelectedIndexChanged"

    Private Sub lvSenderNum_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvSenderNum.SelectedIndexChanged

        ' Called on every selection change, including deselection, so intSenderKey follows the
        ' current first selected item.
        If lvSenderNum.SelectedItems.Count = 0 Then
            intSenderKey = 0
        Else
            Try
                ' If the Tag or SenderKey cannot be read, the error is reported and intSenderKey
                ' keeps its previous value.
                intSenderKey = CInt(MyCode.fnCtype(lvSenderNum.SelectedItems(0).Tag).fnCodeRow("SenderKey"))
            Catch ex As Exception
                Call fnErrorReportQuariZa(Me.Text, ex)
            End Try
        End If
    End Sub
#End Region


End Class

#End Region
