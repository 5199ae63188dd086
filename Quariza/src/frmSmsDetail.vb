' Shows the details of one sent text message. The constructor stores the connection string,
' program code, company key, message index and send date. The Load handler then calls
' UpdateList_SMS, which passes those four values as parameters to a stored-procedure query and
' copies the returned columns into the form's text boxes. The message type and the result code are
' turned into display text, using one code table for type "S" and another for types "L" and "M".
' Errors go to the error-report routine, and the wait cursor is reset in every case.
Imports System.Data
Imports System.Data.SqlClient

Public Class frmSmsDetail

    Dim strConn As String
    ''' <summary>
    ''' Holds the latest query result and is replaced on each UpdateList_SMS call.
    ''' </summary>
    Dim dt As New DataTable
    Dim strProgramCode As String = ""
    Dim strCompanyKey As String = ""

    ''' <summary>
    ''' Used with strSendDate as a query key to pick the message; only the constructor sets it.
    ''' </summary>
    Dim intSmsIdx As Integer = 0
    Dim strSendDate As String = ""

#Region "폼로딩"

    ''' <summary>
    ''' 생성자
    ''' </summary>
    ''' <param name="Connection">DB테이블 연결문자열</param>
    ''' <param name="ProgramCode">현재 사용하고 있는 프로그램코드</param>
    ''' <param name="CompanyKey">업윤체키</param>
    ''' <param name="inSmsIdx">SMS 번호</param>
    ''' <param name="inSendDate">전송일시</param>
    ''' <param name="iconProgram">현재 프로그램의 icon</param>
    Sub New(ByVal Connection As String, ByVal ProgramCode As String, ByVal CompanyKey As String, ByVal inSmsIdx As Integer, ByVal inSendDate As String, ByVal iconProgram As Icon)

        InitializeComponent()
        ' These fields must be set before Load fires, because UpdateList_SMS reads them as its
        ' query parameters.
        Me.strConn = Connection
        Me.strProgramCode = ProgramCode
        Me.strCompanyKey = CompanyKey

        Me.intSmsIdx = inSmsIdx
        Me.strSendDate = inSendDate

        Me.Icon = iconProgram
        Me.ShowIcon = True

    End Sub

    ''' <summary>
    ''' 폼로딩시 목록을 보여지게 한다.
    ''' </summary>
    Private Sub frmSmsDetail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs once the form loads, so the controls exist before they are filled.
        Call UpdateList_SMS()
    End Sub

#End Region

    ''' <summary>
    ''' 보여줄 데이터를 가져온다.
    ''' </summary>
    Private Sub UpdateList_SMS()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The declared upper bound is 3, which gives four slots, one for each parameter below.
            Dim sqlParam(3) As SqlParameter

            sqlParam(0) = New SqlParameter("@ProgramCode", strProgramCode)
            sqlParam(1) = New SqlParameter("@CompanyKey", strCompanyKey)
            sqlParam(2) = New SqlParameter("@SmsIdx", intSmsIdx)
            sqlParam(3) = New SqlParameter("@SendDate", strSendDate)

            ' Me.Text (the form caption) is passed here and is also the source name given to the
            ' error report in the Catch.
            dt = DF.fnGetExecProcSELECT(False, strConn, Me.Text, "PJ_PublicServiceDB..USP_SMS_SELECT", sqlParam)

            ' With zero rows, every text box keeps its designer value.
            If dt.Rows.Count > 0 Then
                ' If several rows come back, each one overwrites the same boxes, so the last row
                ' is what stays on screen.
                For Each dr As DataRow In dt.Rows

                    ' "L" and "M" show as LMS unless the file1 column is non-empty; for example,
                    ' "L" with file1 "a.jpg" shows MMS. Any other SendDiv leaves txtSendDiv
                    ' unchanged.
                    Select Case dr("SendDiv").ToString()
                        Case "S"
                            txtSendDiv.Text = "SMS"
                        Case "L", "M"
                            If dr("file1").ToString.Length = 0 Then
                                txtSendDiv.Text = "LMS"
                            Else
                                txtSendDiv.Text = "MMS"
                            End If
                    End Select

                    ' Both numbers pass through the same formatter with the same flags.
                    txtPhone.Text = fnFormatPhoneNumber(dr("Phone").ToString(), True, False)
                    txtSender.Text = fnFormatPhoneNumber(dr("Sender").ToString(), True, False)
                    txtMessage.Text = dr("Message").ToString()

                    'NCP 결과 메시지를 한글로 
                    '1000    성공
                    '2001    주소 오류
                    '3000    미지원 단말기
                    '3002    Timeout
                    '3004    단말 메모리 부족 혹은 전원 꺼져있음
                    '3005    서비스 불가 지역 or 단말 일시 정지
                    '-1      전송 중

                    'KT
                    'result
                    '6 : 성공
                    'rsltstat
                    '결번 : 7
                    '단말 전원 off : 8
                    '통신 미사용 가입자 : 9

                    Select Case dr("SendDiv").ToString()
                        ' Type "S" has its own result codes: "6" means success, "-1" means still
                        ' sending, and anything else is a failure.
                        Case "S" 'KT
                            Select Case dr("Result").ToString()
                                Case "-1"
                                    txtResult.Text = "전송중"
                                    txtResult.ForeColor = Color.DodgerBlue
                                Case "6"
                                    txtResult.Text = "성공"
                                    txtResult.ForeColor = Color.FromArgb(0, 192, 0)
                                Case Else
                                    txtResult.Text = "실패"
                                    txtResult.ForeColor = Color.OrangeRed
                                    ' A failure description is written only on failure; on success
                                    ' or while sending, txtResultDesc is not cleared.
                                    Select Case dr("Result").ToString()
                                        Case "7"
                                            txtResultDesc.Text = "결번입니다."
                                        Case "8"
                                            txtResultDesc.Text = "단말기의 전원이 꺼져있습니다."
                                        Case "9"
                                            txtResultDesc.Text = "메시지를 수신할 수 없는 지역입니다."
                                        Case Else
                                            ' An unlisted code is shown in brackets, so Result
                                            ' "12" ends the text with "(12)".
                                            txtResultDesc.Text = "정확한 실패 이유 확인이 필요한 메시지입니다. (" & dr("Result").ToString() & ")"
                                    End Select
                            End Select
                        ' Types "L" and "M" share a second code table, in which "1000" means
                        ' success.
                        Case "L", "M" 'NCP
                            Select Case dr("Result").ToString()
                                Case "-1"
                                    txtResult.Text = "전송중"
                                    txtResult.ForeColor = Color.DodgerBlue
                                Case "1000"
                                    txtResult.Text = "성공"
                                    txtResult.ForeColor = Color.FromArgb(0, 192, 0)
                                Case Else
                                    txtResult.Text = "실패"
                                    txtResult.ForeColor = Color.OrangeRed
                                    Select Case dr("Result").ToString()
                                        Case "2001"
                                            txtResultDesc.Text = "주소 오류입니다."
                                        Case "3000"
                                            txtResultDesc.Text = "미지원 단말기입니다."
                                        Case "3002"
                                            txtResultDesc.Text = "전송 가능한 시간 초과하였습니다."
                                        Case "3004"
                                            txtResultDesc.Text = "단말기 전원이 꺼져있습니다."
                                        Case "3005"
                                            txtResultDesc.Text = "메시지를 수신할 수 없는 지역입니다."
                                        Case Else
                                            txtResultDesc.Text = "정확한 실패 이유 확인이 필요한 메시지입니다. (" & dr("Result").ToString() & ")"
                                    End Select
                            End Select
                    End Select

                    ' Both dates are shown as the query returns them, with no formatting.
                    txtSendDate.Text = dr("SendDate").ToString()
                    txtResultDate.Text = dr("rsltdttm").ToString()

                Next
            End If

        Catch ex As Exception

            Call fnErrorReportQuariZa(Me.Text, ex)

        Finally

            ' This sits in Finally so the wait cursor is cleared even after an exception.
            Me.Cursor = Cursors.Default

        End Try

    End Sub

End Class
