Imports Quariza.DF
Imports Quariza.DF_SMS
Imports Quariza.DF_EMAIL
Imports ObmeVex.mdGlobalVars
Imports ObmeVex.mdCommonFunction
Imports ObmeVex.FUNC_REPORT

''' <summary>
''' Collects a new member's school, name, user ID, password, mobile number and e-mail, then
''' registers them through two stored procedures. The school search dialog fills in the company
''' title, the address selection and the school index. The ID check must succeed before saving, and
''' any later edit of the ID clears that result. On OK, fnValidateCheck gates fnSave, which gets a
''' company key, creates the records with it and, on a positive new index, sends a welcome e-mail
''' and an administrator SMS before the form closes with OK. Errors inside the database steps are
''' reported and end in a failure message instead of an exception.
''' </summary>
Public Class frmMainUserReg
    ''' <summary>
    ''' Set only by a successful duplicate check and cleared by every change to the ID text, so
    ''' fnValidateCheck refuses an ID edited after checking.
    ''' </summary>
    Dim blnValidateUserID As Boolean = False
    Dim strCompanyKey As String = ""
    ''' <summary>
    ''' School index chosen in the search dialog; stays 0 if no school was picked.
    ''' </summary>
    Dim intSchoolIdx As Integer = 0

    Private Sub frmMainUserReg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Public Function fnGetUserId() As String
        Return txtUserID.Text
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Disabled while validating and saving so repeated clicks cannot start a second
        ' registration; every path below enables it again.
        btnOK.Enabled = False
        If Not fnValidateCheck() Then
            btnOK.Enabled = True
            Exit Sub
        End If

        ' Only a True save sets DialogResult, which closes the modal form; on failure the form
        ' stays open with its inputs.
        If fnSave() Then
            Call fnShowMsg("회원 가입이 완료되었습니다.", 2)

            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

        btnOK.Enabled = True
    End Sub

    Private Function fnSave() As Boolean
        ' Default result; only the branch with a positive new company index returns True.
        fnSave = False
        Dim iNewCompanyIdx As Integer = 0
        Dim strErrorMessage As String = ""

        Try
            Me.Cursor = Cursors.WaitCursor

            ' First step returns a row whose CompanyKey is needed by the second step; the address
            ' is Address1 and Address2 of the selection joined by one space.
            Dim drReturn As DataRow = mdCommonFunction.fnGetExecProcDataRowVtamin(Text, "PJ_PublicServiceDB..USP_Company_INSERT_FOR_REG",
                                                New SqlClient.SqlParameter("@ProgramCode", mdGlobalVars.VAR_PROGRAM_CODE_MAIN),
                                                New SqlClient.SqlParameter("@CompanyKey", strCompanyKey),
                                                New SqlClient.SqlParameter("@CompanyTitle", txtCompanyTitle.Text),
                                                New SqlClient.SqlParameter("@CompanyName", ""),
                                                New SqlClient.SqlParameter("@CompanyDiv", "C"),
                                                New SqlClient.SqlParameter("@CompanyNumber", ""),
                                                New SqlClient.SqlParameter("@Tel", ""),
                                                New SqlClient.SqlParameter("@Fax", ""),
                                                New SqlClient.SqlParameter("@ZipCode", ""),
                                                New SqlClient.SqlParameter("@Address1", cboAddressIdx.fnSetAddress1 + " " + cboAddressIdx.fnSetAddress2),
                                                New SqlClient.SqlParameter("@Address2", ""),
                                                New SqlClient.SqlParameter("@Condition", ""),
                                                New SqlClient.SqlParameter("@Item", ""),
                                                New SqlClient.SqlParameter("@HomepageURL", ""),
                                                New SqlClient.SqlParameter("@EtcMemo", ""),
                                                New SqlClient.SqlParameter("@UserID", txtUserID.Text),
                                                New SqlClient.SqlParameter("@ModifyTF", 0)
                                                )
            iNewCompanyIdx = 0
            strCompanyKey = drReturn("CompanyKey")

            ' A key of 10 characters or fewer counts as a failed key generation, and the second
            ' procedure is skipped.
            If strCompanyKey.Length > 10 Then

                ' Second step creates the records under the key; the password is sent only as the
                ' fnReturnWebMD5 value of the first password box.
                drReturn = mdCommonFunction.fnGetExecProcDataRow(Text, "USP_Company_INSERT_Optimize",
                                                    New SqlClient.SqlParameter("@CompanyKey", strCompanyKey),
                                                    New SqlClient.SqlParameter("@UserIdx", 0),
                                                    fnSetTextFromDataRow(Nothing, txtUserID),
                                                    New SqlClient.SqlParameter("@UserPwd", fnReturnWebMD5(txtNewPWD1.Text)),
                                                    fnSetTextFromDataRow(Nothing, txtUserName),
                                                    fnSetTextFromDataRow(Nothing, txtMobile),
                                                    fnSetTextFromDataRow(Nothing, txtEmail),
                                                    New SqlClient.SqlParameter("@ProgramDiv", mdGlobalVars.VAR_COMPANY_PROGRAMDIV),
                                                    fnSetTextFromDataRow(Nothing, txtCompanyTitle),
                                                    New SqlClient.SqlParameter("@SchoolIdx", intSchoolIdx),
                                                    New SqlClient.SqlParameter("@AddressIdx", cboAddressIdx.fnSetAddressIdx),
                                                    New SqlClient.SqlParameter("@Address1", cboAddressIdx.fnSetAddress1 + " " + cboAddressIdx.fnSetAddress2),
                                                    New SqlClient.SqlParameter("@Address2", "")
                                                    )
                ' An Idx above zero signals success; ErrorMessage is kept for the failure message
                ' below.
                iNewCompanyIdx = drReturn("Idx")
                strErrorMessage = drReturn("ErrorMessage")
            Else
                '사장님 메시지 호출
                mdCommonFunction.fnMessageBox(MessageType.IP_Penguin_Sleep_Icon, "회원 가입에 실패하였습니다. (회원 코드 생성 오류)")
            End If

        Catch ex As Exception
            ' Any exception, including a missing column in a returned row, is reported here and
            ' leaves iNewCompanyIdx at 0, so the failure branch runs.
            Call FUNC_REPORT.fnErrorReport(Text, ex)
        Finally
            ' The cursor is restored whether the procedures succeeded or threw.
            Me.Cursor = Cursors.Default
        End Try

        ' After a key-generation failure the user sees that message above and then this branch's
        ' message with an empty reason.
        Select Case iNewCompanyIdx
            Case Is > 0
                Dim strTitle As String = ""
                Dim strContents As String = ""

                strTitle = "[예제솔루션] " + mdGlobalVars.VAR_PROGRAM_TITLE + " 회원 가입을 환영합니다."

                ' The body is HTML; the name and ID are inserted as typed, and the date comes from
                ' the local clock.
                strContents = "<strong>" + txtUserName.Text + "</strong>님께서는 " + Now.ToString("yyyy년 MM월 dd일") + "에 " + mdGlobalVars.VAR_PROGRAM_TITLE + " 회원으로 가입하셨습니다.<br><br>" + vbCrLf +
                              "가입시 등록한 사용자 아이디는 <strong>" + txtUserID.Text + "</strong>입니다.<br><br>" + vbCrLf +
                              "최고의 품질과 서비스로 보답하는 예제솔루션이 되겠습니다.<br><br>" + vbCrLf +
                              "감사합니다."

                strContents = fnGetZalsanixMailForm(strContents, "환영합니다!")

                ' The welcome mail goes to the address typed in txtEmail.
                fnSendMail("smtp.naver.com", 587, "YOUR_MAIL_USERID", "YOUR_MAIL_PASSWORD", txtEmail.Text, "noreply@mail.example",
                           strTitle, strContents, "", "", "", "", True)

                '관리자 문자 보내기
                fnSmsSend_Admin(VARS_DBCONNECT.ConnectionStringVitamin(), Text, "01000000000",
                                              mdGlobalVars.VAR_PROGRAM_TITLE + " 가입 고객: " + txtUserName.Text + "/" + txtUserID.Text)

                ' Success is returned only after the mail and SMS calls have returned.
                Return True
            Case Else
                '사장님 메시지 호출
                mdCommonFunction.fnMessageBox(MessageType.IP_Penguin_Sleep_Icon, "회원 가입에 실패하였습니다. (" + strErrorMessage + ")")
        End Select

    End Function

    Function fnValidateCheck() As Boolean
        ' Checks run in form order and stop at the first failure, which leaves its own message and
        ' focus.
        fnValidateCheck = True
        fnValidateCheck = txtCompanyTitle.fnValidCheck("회사명을", 0, 0)
        If Not fnValidateCheck Then Exit Function

        ' An address index of 0 or below means no school was picked through the search dialog.
        If cboAddressIdx.fnSetAddressIdx <= 0 Then
            mdCommonFunction.fnMessageBox(MessageType.IP_Penguin_Sleep_Icon, "학교를 선택하세요.")
            cboAddressIdx.Focus()

            fnValidateCheck = False

            Exit Function
        End If

        fnValidateCheck = txtUserName.fnValidCheck("이름을", 0, 0)
        If Not fnValidateCheck Then Exit Function

        fnValidateCheck = txtUserID.fnValidCheck("아이디를", 6, 0)
        If Not fnValidateCheck Then Exit Function

        If Not blnValidateUserID Then
            mdCommonFunction.fnMessageBox(MessageType.IP_Penguin_Sleep_Icon, "아이디 중복 확인하세요.")
            txtUserID.Focus()

            fnValidateCheck = False

            Exit Function
        End If

        ' The two password boxes are checked only when blnInsert is set.
        If blnInsert Then
            fnValidateCheck = txtNewPWD1.fnValidCheck("비밀번호를", 6, 0)
            If Not fnValidateCheck Then Exit Function

            fnValidateCheck = txtNewPWD2.fnValidCheck("비밀번호를", 0, 0)
            If Not fnValidateCheck Then Exit Function
        End If

        ' The mismatch test applies only while the confirmation box is enabled; And evaluates both
        ' sides.
        If txtNewPWD1.Text <> txtNewPWD2.Text And txtNewPWD2.Enabled Then
            mdCommonFunction.fnMessageBox(MessageType.IP_Penguin_Sleep_Icon, "비밀번호가 일치하지 않습니다.")
            txtNewPWD1.Focus()

            fnValidateCheck = False

            Exit Function
        End If

        fnValidateCheck = txtMobile.fnValidInput("휴대폰을")
        If Not fnValidateCheck Then Exit Function

        fnValidateCheck = txtEmail.fnValidCheck("이메일을", 0, 0)
        If Not fnValidateCheck Then Exit Function

        Return fnValidateCheck
    End Function

    Private Sub btnIdCheck_Click(sender As Object, e As EventArgs) Handles btnIdCheck.Click
        Dim blnReturn As Boolean = False

        ' An empty-value check comes first, then a check with bounds 6 and 20, all before the
        ' database is queried.
        blnReturn = txtUserID.fnValidCheck("아이디", 0, 0)
        If Not blnReturn Then
            Exit Sub
        Else
            blnReturn = txtUserID.fnValidCheck("아이디", 6, 20)
            If Not blnReturn Then
                Exit Sub
            End If
        End If

        ' A result of 1 means the ID is free; any other return value is treated as already taken.
        Dim iCheckResult As Integer = fnUserIdDuplicateCheck(txtUserID.Text, 0)

        Select Case iCheckResult
            Case 1
            Case Else
                MsgBox("이미 사용중인 아이디입니다.", MsgBoxStyle.Exclamation)
                txtUserID.Focus()

                Exit Sub
        End Select

        MsgBox("사용 가능한 아이디입니다.", MsgBoxStyle.Information)
        blnValidateUserID = True
        ' Locking the box keeps the checked ID fixed, since an edit would fire TextChanged and
        ' clear the flag.
        txtUserID.Enabled = False
        txtNewPWD1.Focus()
    End Sub

    Private Sub btnPhone_Click(sender As Object, e As EventArgs) Handles btnPhone.Click
        ' Using disposes the authentication dialog after its result has been read.
        Using frmReturn As Quariza.frmMobileAuth = New Quariza.frmMobileAuth(VARS_DBCONNECT.ConnectionStringVitamin(), Me.Icon,
                                             mdGlobalVars.VAR_PROGRAM_TITLE, mdGlobalVars.VAR_PROGRAM_CODE, mdGlobalVars.VAR_PROGRAM_CENTER_TEL,
                                             "",
                                             "CO_SMS..SP_SOMQ_SEND",
                                             ""
                                             )

        Select Case frmReturn.ShowDialog()
            Case Windows.Forms.DialogResult.OK
                ' Only OK copies the returned number; a cancelled dialog leaves the mobile box
                ' unchanged.
                txtMobile.fnSetNumber = frmReturn.fnGetMobile
                txtEmail.Focus()
        End Select
        End Using
    End Sub

    Private Sub btnSchoolSearch_Click(sender As Object, e As EventArgs) Handles btnSchoolSearch.Click
        Try
            Dim frmSchoolSerarch As New frmSchoolSearch("")

            Select Case frmSchoolSerarch.ShowDialog()
                Case Windows.Forms.DialogResult.OK
                    txtCompanyTitle.Text = frmSchoolSerarch.fnGetSchoolTitle
                    ' The index must be set before the next line, which reads the address parts
                    ' back from the combo.
                    cboAddressIdx.fnSetAddressIdx = frmSchoolSerarch.fnGetAddressIdx
                    txtAddress.Text = cboAddressIdx.fnSetAddress1 + " " + cboAddressIdx.fnSetAddress2
                    intSchoolIdx = frmSchoolSerarch.fnGetSchoolIdx
                    txtUserName.Focus()
            End Select

        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    Private Sub txtUserID_TextChanged(sender As Object, e As EventArgs) Handles txtUserID.TextChanged
        ' Any edit, even retyping the same ID, forces a new duplicate check.
        blnValidateUserID = False
    End Sub

End Class
