#Region " Imports "
Imports System
Imports System.Text
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient

#End Region
''' <summary>
''' Shared helpers that queue text messages through stored procedures, run a company's real-name
''' check in an embedded web page, request ARS phone verification, and validate message input before
''' sending.
''' </summary>
Public Class DF_SMS

#Region "■ SMS, 이메일, 전화등과 관련된 기능 "
    'CO_SMS db 에 SMS 전송을 의뢰. SP_SOMQ_SEND
    Public Shared Function fnSmsSend( _
                            ByVal ConnectString As String _
                          , ByVal strProgramCode As String _
                          , ByVal strCompanyKey As String _
                          , ByVal strMeText As String _
                          , ByVal intMemberIdx As Integer _
                          , ByVal strMemberName As String _
                          , ByVal strMobile As String _
                          , ByVal strMsgText As String _
                          , ByVal strSender As String _
                          , ByVal dtSendDate As Date _
                          , Optional ByVal strMmsFile As String = "" _
                         ) As Integer
        ' fnSmsSend returns 0 when the number is too short, the stored procedure's scalar result
        ' when the call succeeds, or -4 when the call throws, so the caller never receives an
        ' exception from the database step.
        Dim blnOk As Boolean = False
        Dim blnValidationTF As Boolean = True
        Dim intReturnValue As Integer = 0
        ' A number under 6 characters is rejected before any database call; the check sits outside
        ' the Try, so a Nothing strMobile throws here instead of returning a code.
        If strMobile.Length < 6 Then 'Mobile 길이 체크
            blnValidationTF = False
            Return 0
        End If
        If blnValidationTF = True Then
            ' The send type starts as "S" and becomes "M" when the message exceeds 80 bytes in
            ' code page 949 or an attachment path is given; for example 80 ASCII characters stay
            ' "S", but 41 Hangul syllables count 82 bytes and go as "M".
            Dim strMmsDiv As String = "S"
            ' Bytes in the Korean code page (949), the system default on a Korean Windows; Mono's default is UTF-8.
            If System.Text.Encoding.GetEncoding(949).GetByteCount(strMsgText) > 80 Then strMmsDiv = "M"
            If strMmsFile.Length > 0 Then strMmsDiv = "M"
            Try
                ' Every input is passed as a named parameter, including the computed send type,
                ' and MmsFile as an empty string when no attachment is given; the scalar value the
                ' procedure returns becomes the function's result.
                intReturnValue = DF.fnGetExecProcScalar(False, ConnectString, strMeText, "PJ_PublicServiceDB..USP_SMS_SEND" _
                          , New SqlClient.SqlParameter("@ProgramCode", strProgramCode) _
                          , New SqlClient.SqlParameter("@CompanyKey", strCompanyKey) _
                          , New SqlClient.SqlParameter("@Phone", strMobile) _
                          , New SqlClient.SqlParameter("@Sender", strSender) _
                          , New SqlClient.SqlParameter("@Message", strMsgText) _
                          , New SqlClient.SqlParameter("@SendDate", dtSendDate) _
                          , New SqlClient.SqlParameter("@MemberName", strMemberName) _
                          , New SqlClient.SqlParameter("@MemberIdx", intMemberIdx) _
                          , New SqlClient.SqlParameter("@SendDiv", strMmsDiv) _
                          , New SqlClient.SqlParameter("@MmsFile", strMmsFile) _
                         )
                blnOk = True
            Catch ex As Exception
                ' -4 covers any failure inside the Try: the connection, the procedure, or
                ' converting the returned scalar to Integer.
                intReturnValue = -4
            End Try
        Else
            intReturnValue = -5
        End If
        Return intReturnValue
    End Function

    ''' <summary>
    ''' Sends immediately as a short message by passing the current time and "S" to the full
    ''' overload.
    ''' </summary>
    Public Shared Function fnSmsSend_Admin( _
                            ByVal ConnectString As String _
                          , ByVal strMeText As String _
                          , ByVal strMobile As String _
                          , ByVal strMsgText As String) As Boolean
        Return fnSmsSend_Admin(ConnectString, strMeText, strMobile, strMsgText, DateAndTime.Now, "S")
    End Function

    ''' <summary>
    ''' Queues an operator message through SP_SOMQ_SEND with a fixed sender number, a fixed program
    ''' code and empty member fields; it returns True once the call completes without throwing,
    ''' whatever scalar the procedure returns.
    ''' </summary>
    Public Shared Function fnSmsSend_Admin( _
                          ByVal ConnectString As String _
                        , ByVal strMeText As String _
                        , ByVal strMobile As String _
                        , ByVal strMsgText As String _
                        , ByVal dtSendDate As Date _
                        , Optional ByVal strSendDiv As String = "S" _
                       ) As Boolean
        Dim blnOk As Boolean = False
        Dim blnValidationTF As Boolean = True
        Dim intReturnValue As Integer = 0
        ' Uses the same 6-character minimum as fnSmsSend and returns False before any database
        ' call.
        If strMobile.Length < 6 Then 'Mobile 길이 체크
            blnValidationTF = False
            fnSmsSend_Admin = False
            Exit Function
        End If

        If blnValidationTF = True Then
            Try
                ' Unlike fnSmsSend, this method does not work out the send type from the message
                ' length; strSendDiv is passed through unchanged, so a long message sent with the
                ' default "S" stays "S".
                intReturnValue = DF.fnGetExecProcScalar(False, ConnectString, strMeText, "CO_SMS..SP_SOMQ_SEND" _
                          , New SqlClient.SqlParameter("@Phone", strMobile) _
                          , New SqlClient.SqlParameter("@Sender", "15990000") _
                          , New SqlClient.SqlParameter("@Message", strMsgText) _
                          , New SqlClient.SqlParameter("@SendDate", dtSendDate) _
                          , New SqlClient.SqlParameter("@ProgramCode", "ZALSANIX") _
                          , New SqlClient.SqlParameter("@MsgMemo", "") _
                          , New SqlClient.SqlParameter("@UserName", "") _
                          , New SqlClient.SqlParameter("@UserKey", 0) _
                          , New SqlClient.SqlParameter("@SendDiv", strSendDiv) _
                          , New SqlClient.SqlParameter("@MmsFile", "") _
                         )
                blnOk = True
            Catch ex As Exception
            End Try
        Else
            blnOk = False
        End If
        ' An exception leaves blnOk False and is not reported, unlike the real-name methods below.
        fnSmsSend_Admin = blnOk
    End Function
#End Region

#Region "SMS 본인 확인"
    ' 실명 확인 전화 
    Public Shared Function fnAuthRealName(ByVal strConnectString As String, ByVal strProgramTitle As String, ByVal strCompanyKey As String, ByVal ProgramIcon As System.Drawing.Icon) As Boolean
        ' fnAuthRealName returns True only when the user closes the verification dialog with
        ' Cancel and the database then holds a non-empty RealName for the company; any exception
        ' is reported and gives False.
        Dim blnOk As Boolean = False
        Try
            Dim strBuffer As String = ""
            Dim strHash As String = ""
            ' The hash is the result of DF.fnReturnWebMD5 over "CISO", the company key and a fixed
            ' suffix, joined in that order, and it is sent alongside the key in the query string.
            strHash = DF.fnReturnWebMD5("CISO" & strCompanyKey & "HASH_SALT_PLACEHOLDER")
            ' The host comes from the SmsServiceHost app setting, with a built-in fallback when
            ' the setting is absent; the company key and hash are appended to the URL without
            ' encoding.
            strBuffer = "http://" & If(System.Configuration.ConfigurationManager.AppSettings("SmsServiceHost"), "203.0.113.10") & "/Service/OkName/OkNameReq.asp?ProgramDiv=CISO" _
                        & "&CompanyKey=" & strCompanyKey _
                        & "&hash=" & strHash
            If strProgramTitle.Length = 0 Then strProgramTitle = "시소이드"
            ' Passing False keeps the form's external-browser button hidden, so the check can only
            ' be completed inside the embedded browser.
            Dim fm As New frmWebView(strProgramTitle & " 본인 확인", strBuffer, ProgramIcon, False)
            ' The database is queried only after the dialog closes with Cancel; any other
            ' DialogResult leaves blnOk False.
            If fm.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Dim dt As DataTable
                dt = DF.fnGetExecProcSELECT(False, strConnectString, "" _
                                            , "PJ_PublicServiceDB..USP_Company_AuthName_SELECT" _
                                            , New SqlClient.SqlParameter("@CompanyKey", strCompanyKey) _
                                           )
                ' One row with a non-empty RealName is enough; an empty table gives False, and a
                ' DBNull RealName converts to an empty string, so it counts as not verified.
                If dt.Rows.Count > 0 Then
                    For Each dr As DataRow In dt.Rows
                        If dr("RealName").ToString.Length > 0 Then
                            blnOk = True
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            Call DF.fnErrorReportQuariZa("FUNC_SMS:sbAuthRealName", ex)
        End Try
        fnAuthRealName = blnOk
    End Function

    Public Shared Function fnAuthRealNameRemove(ByVal strConnectString As String, ByVal strCompanyKey As String) As Boolean
        ' Returns True only when the delete procedure's scalar equals 1; 0, any other value, or an
        ' exception gives False.
        Dim blnOk As Boolean = False
        Try
            Dim intReturnValue As Integer = 0
            intReturnValue = mdCommonFunction.fnGetExecProcScalar(False, False, "", strConnectString, "" _
                                   , "PJ_PublicServiceDB..USP_Company_AuthName_DELETE" _
                                   , New SqlClient.SqlParameter("@CompanyKey", strCompanyKey) _
                                  )
            If intReturnValue = 1 Then blnOk = True
        Catch ex As Exception
            Call DF.fnErrorReportQuariZa("FUNC_SMS:fnAuthRealNameRemove", ex)
        End Try
        fnAuthRealNameRemove = blnOk
    End Function

    'ARS인증
    Public Shared Function fnSmsArs(ByVal strPhoneNumber As String, ByVal strAuthNum As String) As Boolean
        ' The result starts False, so every path except finding "FWD_OK" in the response returns
        ' False, including a WebClient error.
        fnSmsArs = False
        Try
            Dim myclient As New System.Net.WebClient
            ' The phone number and auth code go into the query string unencoded, and the response
            ' body is searched for a marker rather than parsed.
            Dim val As String = myclient.DownloadString("http://" & If(System.Configuration.ConfigurationManager.AppSettings("SmsServiceHost"), "203.0.113.10") & "/Service/ARS/ArsRequest.aspx?AuthPhone=" & strPhoneNumber & "&AuthNum=" & strAuthNum)
            If InStr(val, "FWD_OK") > 0 Then
                Return True
            End If
        Catch ex As Exception
            Call DF.fnErrorReportQuariZa("RcSms:fnSmsSendAdmin", ex, "")
        End Try
    End Function

    '블로킹 알고리즘
    Public Shared Function fnCheckSmsValidate(ByVal strMessage As String _
                            , ByVal chkReserveTF As Boolean _
                            , ByVal dtpReserveDate As Date) As Integer
        ' fnCheckSmsValidate returns 0 when sending may proceed, -1 for an empty message, or -2
        ' for a reservation time already past; each failure shows its own warning box before
        ' returning.
        If strMessage.Length = 0 Then
            MsgBox("전송할 메시지를 입력하여 주세요.", MsgBoxStyle.Exclamation)
            Return -1
        End If

        If chkReserveTF = True Then
            ' The reservation time is compared with the clock at validation time only, so a time
            ' one minute ahead passes even if it has gone by when the send runs; when chkReserveTF
            ' is False the date is ignored.
            If dtpReserveDate < DateAndTime.Now Then
                MsgBox("SMS 전송 예약은 과거 일시를 지정할 수 없습니다.", MsgBoxStyle.Exclamation)
                Return -2
            End If
        End If
        Return 0
    End Function
#End Region

End Class
