Imports System.Data.SqlClient
Imports Quariza

Public Class frmMainLoginFindPWD

    ''' <summary>
    ''' Holds a user index that starts at zero; nothing else in this form reads or changes it.
    ''' </summary>
    Private intUserIdx As Integer = 0
    '아이디비밀번호저장
    Private Function fnSave() As Boolean
        fnSave = False

        Dim intResult As Integer = 0
        Dim strTempPwd As String = ""
        ' A cryptographic generator supplies the password digits, and the Finally block disposes
        ' it whatever happens.
        Dim rand As New System.Security.Cryptography.RNGCryptoServiceProvider()
        Dim bytRandom(3) As Byte

        Try
            Me.Cursor = Cursors.WaitCursor

            rand.GetBytes(bytRandom)
            ' Four random bytes form a UInt32. Taking it mod 888888 gives 0 to 888887, and adding
            ' 111111 gives 111111 to 999998, so the result always has six digits. For example,
            ' 1000000 mod 888888 is 111112, plus 111111 gives 222223.
            strTempPwd = (111111 + (BitConverter.ToUInt32(bytRandom, 0) Mod 888888UI)).ToString()

            '데이터 변경
            intResult = CInt(fnGetExecProcScalar(Me.Text, _
                                            "USP_User_UPDATE_For_PWDByUser", _
                                            New SqlParameter() {DF.fnSetTextFromDataRow(Nothing, txtUserID), _
                                                                DF.fnSetTextFromDataRow(Nothing, txtUserName), _
                                                                DF.fnSetTextFromDataRow(Nothing, txtMobile), _
                                                                DF.fnSetTextFromDataRow(Nothing, txtEmail), _
                                                                New SqlParameter("@UserPwd", DF.fnReturnWebMD5(strTempPwd))}))

        Catch ex As Exception
            ' After an error, intResult is still 0, so the Select below also shows the
            ' "information not correct" message.
            fnErrorReport(Me.Text, ex)
        Finally
            rand.Dispose()
            Me.Cursor = Cursors.Default
        End Try

        ' The SMS is sent only after the cursor has been reset, and only when the scalar result is
        ' above zero.
        Select Case intResult
            Case Is > 0
                fnSave = True

                'SMS 전송
                DF_SMS.fnSmsSend_Admin(VARS_DBCONNECT.ConnectionStringVitamin(), Me.Text, txtMobile.Text, VAR_PROGRAM_TITLE + " 임시 비밀번호는 [" + strTempPwd + "]입니다. 로그인 후 변경해 주세요.")
            Case Else '아이디 찾을 수 없습니다.
                fnMessageBox(DF.MessageType.Error_OK_11, "입력한 정보가 정확하지 않습니다.")
                Return False
        End Select
    End Function

    Private Function fnDataVelidate_ForID() As Boolean
        fnDataVelidate_ForID = True

        ' Overwrites the True set on the line above, so the result comes from the name check
        ' alone.
        fnDataVelidate_ForID = txtUserName.fnValidCheck("사용자 이름을", 0, 0)
        If fnDataVelidate_ForID = False Then : Return False : End If
    End Function

    Private Function fnDataVelidate_ForPwd() As Boolean
        fnDataVelidate_ForPwd = True

        ' Password lookup needs an ID first and then, through fnDataVelidate_ForID, a user name.
        ' The checks stop at the first failure.
        fnDataVelidate_ForPwd = txtUserID.fnValidCheck("아이디를", 0, 0)
        If fnDataVelidate_ForPwd = False Then : Return False : End If


        fnDataVelidate_ForPwd = fnDataVelidate_ForID()
    End Function

#Region "폼이벤트"
    Private Sub frmLoad_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Sets blnFormLoadComplete. If setting it throws, the error is reported instead of
            ' being raised.
            blnFormLoadComplete = True
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        End Try
    End Sub
#End Region

    Private Sub btnIdFind_Click(sender As Object, e As EventArgs) Handles btnIdFind.Click
        ' Guest sessions only get a warning and never reach the lookup.
        If VAR_IS_GUEST = True Then
            fnMessageBox(DF.MessageType.Warning_OK_13, "")
            Exit Sub
        End If

        If fnDataVelidate_ForID() = False Then : Exit Sub : End If

        Try
            ' The lookup is filtered by VAR_COMPANY_PROGRAMDIV together with the name, mobile and
            ' email fields.
            dtDataTable = fnGetExecProcSELECT(Me.Text, _
                                           "USP_User_SELECT_FOR_IDFind", _
                                           New SqlParameter() {New SqlParameter("@ProgramDiv", VAR_COMPANY_PROGRAMDIV), _
                                                               DF.fnSetTextFromDataRow(Nothing, txtUserName), _
                                                               DF.fnSetTextFromDataRow(Nothing, txtMobile), _
                                                               DF.fnSetTextFromDataRow(Nothing, txtEmail)})

            If dtDataTable.Rows.Count > 0 Then
                ' Each matching row sends its own SMS to the same mobile number, so a person with
                ' two accounts gets two messages.
                For Each drRow As DataRow In dtDataTable.Rows
                    'SMS 전송
                    DF_SMS.fnSmsSend_Admin(VARS_DBCONNECT.ConnectionStringVitamin(), Me.Text, txtMobile.Text, VAR_PROGRAM_TITLE + " 사용자 아이디는 [" + drRow("UserID").ToString() + "]입니다.")
                Next
                fnMessageBox(DF.MessageType.Info_OK_10, "휴대폰 SMS로 등록된 아이디가 전송되었습니다.")

                ' After a successful lookup, the search inputs and button are disabled, while
                ' txtUserID stays editable for the password step.
                txtUserName.Enabled = False
                txtEmail.Enabled = False
                txtMobile.Enabled = False
                btnIdFind.Enabled = False
            Else '아이디를 찾을수없습니다.
                fnMessageBox(DF.MessageType.Error_OK_11, "아이디를 찾을 수 없습니다. 이름 또는 주민등록번호를 확인하세요.")
            End If

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '사용자비밀번호 찾기
    Private Sub btnPwdFind_Click(sender As Object, e As EventArgs) Handles btnPwdFind.Click
        If VAR_IS_GUEST = True Then
            fnMessageBox(DF.MessageType.Warning_OK_13, "")
            Exit Sub
        End If

        '데이터유효성
        If fnDataVelidate_ForPwd() = False Then : Exit Sub : End If


        '수정처리
        If fnSave() = True Then
            fnMessageBox(DF.MessageType.Info_OK_10, "임시 비밀번호가 발급되었습니다. 휴대폰 문자 메시지를 확인하세요." & vbCrLf & "임시 비빌번호는 로그인후 변경하세요.")
            ' Setting DialogResult to OK ends a modal showing of the form. The caller can then
            ' read the entered ID through fnGetUserID.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs)
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Returns whatever is currently typed in txtUserID, whether or not the reset succeeded.
    ''' </summary>
    Public Function fnGetUserID() As String
        fnGetUserID = txtUserID.Text
    End Function
End Class
