Imports System.Data.SqlClient

Public Class frmSmsEmailAuth

    ''' <summary>
    ''' Program code is stored here but none of the methods below read it.
    ''' </summary>
    Private strProgramCode As String = ""
    Private strConnectString As String = ""
    Private strCompanyKey As String = ""
    Private strUserid As String = ""

    ''' <summary>
    ''' Row index returned by the insert in sbSendAuthKey; btnOk_Click passes it back so the success
    ''' update applies to the code that was actually mailed.
    ''' </summary>
    Private intAuthIdx As Integer = 0
    ''' <summary>
    ''' Code the user must type; btnOk_Click compares against it, btnSendAuthNum_Click replaces it,
    ''' and the timeout resets it to this same starting value.
    ''' </summary>
    Private strAuthNumber As String = "ABCD"
    Private SendAuthNumberTF As Boolean = False
    ''' <summary>
    ''' Countdown in timer ticks, set to 300 whenever a code is issued or expires.
    ''' </summary>
    Private intRemaindTime As Integer = 300

    Public Sub New( _
            ByVal ConnectString As String, _
            ByVal ProgramCode As String, _
            ByVal CompanyKey As String, _
            ByVal UserId As String, _
            ByVal iconProgram As Icon)
        MyBase.New()
        InitializeComponent()

        ' Connection string, company key and user id are kept for the two stored-procedure calls;
        ' they are the only database context the form has.
        strConnectString = ConnectString
        strProgramCode = ProgramCode
        strCompanyKey = CompanyKey
        strUserid = UserId

        '----------------------------------------------------------------
        '폼의 아이콘
        '----------------------------------------------------------------
        Me.Icon = iconProgram
        Me.ShowIcon = True

    End Sub

    Private Sub frmSmsEmailAuth_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Callers read the verified address through this after the dialog returns.
    ''' </summary>
    Public Function fnGetEmail() As String
        Return txtEmail.fnSetEmailAddress
    End Function

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' The comparison is exact and case-sensitive, so surrounding spaces in the entry make it
        ' fail.
        If Not strAuthNumber = txtAuthNum.Text() Then
            MsgBox("인증번호가 일치하지 않습니다.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The countdown stops before the database call so a tick cannot expire the code while the
        ' success update runs.
        Timer_1000.Stop()

        Try
            Cursor = Cursors.WaitCursor

            Dim intReturn As Integer
            ' The insert procedure is reused here with only the key, index and SuccessTF True,
            ' marking the earlier row as verified rather than adding a new one.
            intReturn = fnGetExecProcScalar( _
                            False, False, "", _
                            strConnectString, Me.Text, _
                            "PJ_PublicServiceDB..USP_Company_AuthEmail_INSERT", _
                            New SqlParameter("@CompanyKey", strCompanyKey), _
                            New SqlParameter("@AuthIdx", intAuthIdx), _
                            New SqlParameter("@SuccessTF", True))

            Select Case intReturn
                Case Is > 0

                    Call fnMessageBox(DF.MessageType.MsgEtcInformation, "인증이 완료되었습니다.")
                    ' Setting DialogResult closes a modally shown form and tells the caller
                    ' verification succeeded.
                    Me.DialogResult = Windows.Forms.DialogResult.OK

                Case Else

                    Call fnMessageBox(DF.MessageType.MsgEtcExclamation, "저장하지 못했습니다. 관리자에게 문의하세요.")

            End Select

        Catch ex As Exception
            Call DF.fnErrorReportQuariZa(Me.Text, ex)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub btnSendAuthNum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendAuthNum.Click

        Dim strSubject As String = ""
        Dim strBody As String = ""
        Dim strReturnValue As String = ""

        Try

            ' Addresses shorter than 8 characters are rejected before anything is generated or
            ' sent.
            If txtEmail.fnSetEmailAddress.Length < 8 Then
                MsgBox("이메일 주소를 입력하세요.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' A new code is made on every click, so only the most recently mailed code is
            ' accepted.
            strAuthNumber = DF.fnGetRandom(4, True, False)


            strSubject = "[예제상사] 이메일 인증번호입니다."
            strBody = "안녕하세요." _
                        & "<br><br>" & vbNewLine _
                        & "고객님의 이메일 인증번호 [" _
                        & "<strong>" & strAuthNumber _
                        & "</strong>]입니다.<br><br>" & vbNewLine _
                        & "위 인증번호를 입력창에 입력하여 주세요.<br><br>" & vbNewLine _
                        & "감사합니다.<br><br>"

            ' The HTML body is wrapped by the shared mail template before sending; the final True
            ' argument goes with that HTML body.
            strBody = DF_EMAIL.fnGetZalsanixMailForm(strBody, "인증 번호를 확인하여 주세요.")

            strReturnValue = DF_EMAIL.fnSendMail( _
                                "smtp.naver.com", _
                                587, _
                                "mailsender01", _
                                "<SMTP_PASSWORD>", _
                                txtEmail.fnSetEmailAddress, _
                                "noreply@mail.example", _
                                strSubject, strBody, "", "", "", "", True)

            ' The mail is sent first and the row recorded only after the sender reports the
            ' literal success text, so a failed send leaves no database row.
            If strReturnValue = "성공" Then

                ' Only a positive index starts the countdown and locks the address field, which
                ' keeps the typed address equal to the one stored with the code.
                intAuthIdx = sbSendAuthKey()
                Select Case True
                    Case intAuthIdx > 0
                        MsgBox("인증 번호가 전송되었습니다." & vbNewLine _
                                & "이메일을 확인하여 인증 번호를 정확히 입력하여 주세요.", MsgBoxStyle.Information)
                        SendAuthNumberTF = True
                        intRemaindTime = 300
                        Timer_1000.Start()
                        txtEmail.Enabled = False
                        btnSendAuthNum.Enabled = False
                        btnOk.Enabled = True
                        txtAuthNum.Text = ""
                        txtAuthNum.Focus()

                    Case Else
                        Call fnMessageBox(DF.MessageType.MsgEtcExclamation, "저장하지 못했습니다. 관리자에게 문의하세요.")
                End Select

            Else
                MsgBox("이메일 전송에 실패하였습니다." & vbNewLine _
                        & strReturnValue, MsgBoxStyle.Exclamation)
            End If

            ' Enter now triggers OK whatever the send result was.
            Me.AcceptButton = btnOk

        Catch ex As Exception
            Call DF.fnErrorReportQuariZa(Me.Text, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Records the issued code with user and address unconfirmed and returns the new row index, or
    ''' 0 on a non-positive result; if an exception is reported, the Integer function also falls
    ''' through to 0.
    ''' </summary>
    Private Function sbSendAuthKey() As Integer

        Try
            Cursor = Cursors.WaitCursor

            Dim intReturn As Integer
            intReturn = fnGetExecProcScalar( _
                            False, False, "", _
                            strConnectString, Me.Text, _
                            "PJ_PublicServiceDB..USP_Company_AuthEmail_INSERT", _
                            New SqlParameter("@CompanyKey", strCompanyKey), _
                            New SqlParameter("@UserId", strUserid), _
                            New SqlParameter("@Email", txtEmail.fnSetEmailAddress), _
                            New SqlParameter("@AuthKey", strAuthNumber), _
                            New SqlParameter("@SuccessTF", False))

            Select Case intReturn
                Case Is > 0
                    Return intReturn
                Case Else

                    Return 0

            End Select

        Catch ex As Exception
            Call DF.fnErrorReportQuariZa(Me.Text, ex)
        Finally
            Cursor = Cursors.Default
        End Try

    End Function

    Private Sub Timer_1000_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_1000.Tick

        Try

            ' Each tick takes one off the count; for 299 left, Floor(299/60)=4 and 299 Mod 60=59
            ' give "04분 59초".
            intRemaindTime -= 1
            txtRemainTime.Text = "  입력 제한 시간 " & (Math.Floor(intRemaindTime / 60)).ToString.PadLeft(2, "0"c) & "분 " & (intRemaindTime Mod 60).ToString.PadLeft(2, "0"c) & "초 남았습니다."

            ' At zero the old code is discarded and the form returns to the send step, so a new
            ' code has to be requested.
            If intRemaindTime = 0 Then

                Timer_1000.Stop()

                MsgBox("입력 가능한 시간을 초과하였습니다.", MsgBoxStyle.Exclamation)
                SendAuthNumberTF = False
                intRemaindTime = 300
                strAuthNumber = "ABCD"
                txtEmail.Enabled = True
                btnSendAuthNum.Enabled = True
                btnOk.Enabled = False
                Me.AcceptButton = btnSendAuthNum
                txtEmail.Focus()

            End If

        Catch ex As Exception
            Call DF.fnErrorReportQuariZa(Me.Text, ex)
        End Try

    End Sub

End Class
