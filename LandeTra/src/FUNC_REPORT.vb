' Records two kinds of events in the database: error reports and per-user work logs. The four
' fnErrorReport overloads all lead to the string version. That version trims the sender label and
' adds the last stack frame, then hands everything to Quariza.DF.fnErrorReport along with shared
' session values such as the company key and member index. fnAddWorking turns a WorkingLogDiv
' value into a one-digit code and inserts a log row through a stored procedure, sending its own
' failures through fnErrorReport.
Imports Quariza.DF
Imports ObmeVex.MODULE_SHARE
Imports Quariza
Imports LandeTra

Public Module FUNC_REPORT
    ''' <summary>
    '''  에러리포트 전송
    ''' </summary>
    ''' <param name="ex">에러될 Exception ex명</param>
    ''' <remarks></remarks>
    Public Sub fnErrorReport(ByVal ex As Exception)
        fnErrorReport("", ex)
    End Sub

    ''' <summary>
    '''  에러리포트 전송
    ''' </summary>
    ''' <param name="strSender">sender명</param>
    ''' <param name="ex">에러될 Exception ex명</param>
    ''' <remarks></remarks>
    Public Sub fnErrorReport(ByVal strSender As String, ByVal ex As Exception)
        fnErrorReport(strSender, ex, "")
    End Sub

    ''' <summary>
    '''  [DB저장] 에러리포트 전송
    ''' </summary>
    ''' <param name="strSender">에러 발생 모듈폼</param>
    ''' <param name="ex">에러 Exception ex</param>
    ''' <param name="strEtcMemo">기타 메모</param>
    ''' <remarks></remarks>
    Public Sub fnErrorReport(ByVal strSender As String, ByVal ex As Exception, ByVal strEtcMemo As String)
        ' Only the exception's message and stack trace are passed on; its type and any inner
        ' exception are not.
        fnErrorReport(strSender, ex.Message, ex.StackTrace, strEtcMemo)
    End Sub

    ''' <summary>
    '''  [DB저장] 에러리포트 전송
    ''' </summary>
    ''' <param name="strSender">에러 발생 모듈폼</param>
    ''' <param name="strExMessage">에러 Exception ex메세지</param>
    ''' <param name="strExTrann">에러 Exception ex메소드전체</param>
    ''' <param name="strEtcMemo">기타 메모</param>
    ''' <remarks></remarks>
    Public Sub fnErrorReport(ByVal strSender As String, ByVal strExMessage As String, ByVal strExTrann As String, ByVal strEtcMemo As String)
        Dim strExBackSender As String = ""
        Try
            '에러메세지 띄우지않는다.
            Call fnShowMsgHiddenMsg()
            '라이브러리는 []로 시작하면 에러발생시스님에서 뒤에 문구를 뺀다.
            If strSender.Split("[").Length > 1 Then
                If strSender.Split("[")(1).Split("]")(0).Length > 0 Then
                    strSender = strSender.Split("[")(1).Split("]")(0)
                End If
            End If
            '저장되는 Sender이름을 마지막 메소드명이나 폼이름으로 변환한다.
            strExBackSender = strExTrann.Replace("위치:", "　").Replace("   at ", "　")
            strExBackSender = strExBackSender.Split("　")(strExBackSender.Split("　").Length - 1)
            '저장되는 폼 이름이 마지막 메소드명이나 폼이름과 같지않으면 SENDER이름에 마지막 메소드명이나 폼이름을 +해준다
            If strSender <> strExBackSender Then strSender = strSender & ":" & strExBackSender
        Catch ex As Exception
            ' A failure while trimming keeps the sender as it stood at that point, and the report
            ' below is still sent.
            strSender = strSender
        End Try

        Quariza.DF.fnErrorReport(VAR_IS_ADMIN, VAR_PROGRAM_CODE, Application.ProductVersion, VARS_DBCONNECT.ConnectionStringVitamin,
                                 strSender, strExMessage, strExTrann, strEtcMemo, False, VAR_COMPANY_KEY, VAR_MEMBER_Idx)
    End Sub

    Public Function fnAddWorking(ByVal strFormName As String, ByVal WorkDiv As WorkingLogDiv, ByVal Work As String) As Boolean
        ' Logs with an empty memo against the current session member.
        Return fnAddWorking(strFormName, WorkDiv, Work, "", VAR_MEMBER_Idx)
    End Function

    Public Function fnAddWorking(ByVal strFormName As String, ByVal WorkDiv As WorkingLogDiv, ByVal Work As String, ByVal WorkMemo As String, ByVal intMemberIdx As Integer) As Boolean
        Dim blnResult As Boolean = False
        Dim blnSave As Boolean = True
        Dim strJobLogDiv As String = "0"
        Dim intResActionAutoID As Integer = 0

        ' With no user index set, the call counts as a success without touching the database.
        If VAR_USER_Idx = 0 Then Return True

        '관리자이면 작업로그를 저장하지않는다.
        If VAR_USER_ID.ToUpper = "ADMIN" Then
            blnResult = True
            blnSave = False
        End If

        If blnSave = True Then
            ' The code is the enum's numeric value as text, e.g. Update gives "4"; a value outside
            ' the listed cases keeps the default "0".
            Select Case WorkDiv
                Case WorkingLogDiv.Non
                    strJobLogDiv = "0"
                Case WorkingLogDiv.Show
                    strJobLogDiv = "1"
                Case WorkingLogDiv.Run
                    strJobLogDiv = "2"
                Case WorkingLogDiv.Insert
                    strJobLogDiv = "3"
                Case WorkingLogDiv.Update
                    strJobLogDiv = "4"
                Case WorkingLogDiv.Delete
                    strJobLogDiv = "5"
                Case WorkingLogDiv.Print
                    strJobLogDiv = "6"
                Case WorkingLogDiv.Window
                    strJobLogDiv = "7"
            End Select
            '작업로그 DB에 저장
            Try
                ' The returned scalar is read as the new log row's ID, and only a positive value
                ' counts as success; a value that cannot become an Integer throws and is handled
                ' below.
                intResActionAutoID = fnGetExecProcScalar("fnAddWorking", "USP_User_JobLog_INSERT",
                                                          New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                          New SqlClient.SqlParameter("@UserIdx", VAR_USER_Idx),
                                                          New SqlClient.SqlParameter("@MeText", strFormName),
                                                          New SqlClient.SqlParameter("@JobLogDiv", strJobLogDiv),
                                                          New SqlClient.SqlParameter("@JobMemo", Work),
                                                          New SqlClient.SqlParameter("@MemberIdx", IIf(intMemberIdx = 0, DBNull.Value, intMemberIdx)),
                                                          New SqlClient.SqlParameter("@EtcMemo", WorkMemo)
                                                          )
                If intResActionAutoID > 0 Then blnResult = True
            Catch ex As Exception
                blnResult = False
                ' The caller gets False rather than an exception, and the failure itself is
                ' reported through fnErrorReport.
                fnErrorReport("FUNC_REPORT:fnAddWorking", ex)
            Finally

            End Try
        End If
        Return blnResult
    End Function

    ''' <summary>
    '''  작업로그 구분
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum WorkingLogDiv
        ''' <summary>비고</summary>
        Non = 0
        ''' <summary>창열람</summary>
        Show = 1
        ''' <summary>실행</summary>
        Run = 2
        ''' <summary>입력/추가</summary>
        Insert = 3
        ''' <summary>수정</summary>
        Update = 4
        ''' <summary>삭제</summary>
        Delete = 5
        ''' <summary>출력</summary>
        Print = 6
        ''' <summary>윈도우창</summary>
        Window = 7
    End Enum
End Module
