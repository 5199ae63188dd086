''' <summary>
''' Resends an earlier fax batch to a given number, either now or at a reserved date and time. The
''' constructor stores the caller's connection and company context and prefills the fax number,
''' title and sender. Load sets the reservation defaults and runs a company lookup that decides
''' whether OK is enabled. OK builds the send time, checks it, saves the sender number and calls the
''' resend stored procedure, whose return code picks the message shown. The reservation checkbox
''' enables or disables the two pickers.
''' </summary>
Public Class frmFaxSendRe
    '연결문자열
    Private strConnectionString As String = ""
    '메인 ProgramCode
    Private strProgramCodeMain As String = ""
    '프로그램명
    Private strProgramTitle As String = ""
    '프로그램 코드
    Private strProgramCode As String = ""
    '회사명
    Private strCompanyTitle As String = ""
    '회사코드
    Private strCompanyKey As String = ""
    '사용자 ID
    Private strUserid As String = ""
    '사용자 Idx
    Private intUserIdx As Integer = 0

    ' 전송 결과의 PK
    Private intTR_BATCHID As Integer = 0

    ' MMS 파일명
    Private strMmsFileName As String = ""

    ''' <summary>
    ''' TR_BATCHID names the batch being resent; it is passed unchanged to the stored procedure and
    ''' also appears in the success message.
    ''' </summary>
    Public Sub New(ByVal ConnectionString As String, _
               ByVal ProgramTitle As String, _
               ByVal ProgramCode As String, _
               ByVal CompanyTitle As String, _
               ByVal CompanyKey As String, _
               ByVal TR_BATCHID As Integer, _
               ByVal title As String, _
               ByVal Fax As String, _
               ByVal CallBack As String, _
               ByVal UserId As String, _
               ByVal UserIdx As Integer, _
               ByVal iconProgram As Icon)
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()
        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하십시오.
        strConnectionString = ConnectionString
        strProgramTitle = ProgramTitle
        strProgramCode = ProgramCode
        strCompanyTitle = CompanyTitle
        strCompanyKey = CompanyKey
        strUserid = UserId
        intUserIdx = UserIdx
        intTR_BATCHID = TR_BATCHID
        txtFax.Text = Fax
        txtFaxTitle.Text = title
        txtSender.Text = CallBack
        Icon = iconProgram
        ShowIcon = True
    End Sub

    Private Sub frmFaxSendRe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            ' The date picker defaults to tomorrow and the time picker to the current time. If
            ' reservation is switched on without edits, the send time is the same hour and minute
            ' one day later: opened at 14:30 on the 5th, it gives 14:30 on the 6th.
            dtpReserveDate.Value = Now.AddDays(1)
            dtpReserveTime.Value = Now
        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        End Try

        Try
            btnOk.Enabled = True
        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        End Try

        ' The flag is set before the company lookup runs, so it is already true even if that
        ' lookup fails.
        blnFormLoadComplete = True

        '사용자 정보 가져오기...
        sbUpdateInfo_Company()
    End Sub

    ''' <summary>
    ''' 사용자 정보 가져오기
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub sbUpdateInfo_Company()
        Dim drDataRow As DataRow

        Try
            Cursor = Cursors.WaitCursor
            ' 회사 정보 가져오기
            dtDataTable = fnGetExecProcSELECT( _
                        False, False, _
                        strProgramCode, _
                        Text, _
                        strConnectionString, _
                        "PJ_PublicServiceDB..USP_Company_SELECT_FOR_RemindSms", _
                        New SqlClient.SqlParameter("@CompanyKey", strCompanyKey) _
                        )

            ' 회사 정보 가져오기
            If dtDataTable.Rows.Count > 0 Then
                ' Each returned row overwrites both the OK button state and strProgramCodeMain, so
                ' when there are several rows the last one decides. With no rows, OK keeps the
                ' enabled state set in Load.
                For Each drDataRow In dtDataTable.Rows
                    If drDataRow.Item("AuthName").ToString().Length = 0 Then
                        btnOk.Enabled = False
                    Else
                        btnOk.Enabled = True
                    End If
                    strProgramCodeMain = drDataRow.Item("ProgramCodeMain").ToString
                Next
            End If
        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        sbSendSms()
    End Sub

    ''' <summary>
    ''' SMS 전송
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub sbSendSms()


        Dim _Result As Integer = 0

        Try
            Cursor = Cursors.WaitCursor

            ' The default title is written back into the textbox, so the user sees it and it is
            ' the value sent as @Title.
            If txtFaxTitle.Text.Length = 0 Then txtFaxTitle.Text = "팩스 제목 없음"

            '-----------------------------------------------------------------------
            '예약 전송 시간 체크
            '-----------------------------------------------------------------------
            Dim dtReserveDate As DateTime = Now

            ' The date comes from one picker and the hour and minute from the other, with seconds
            ' set to zero. For example, the 6th and 14:30:45 give the 6th at 14:30:00. This value
            ' is built even when not reserving and is then replaced with Now.
            dtReserveDate = New DateTime( _
                dtpReserveDate.Value.Year, _
                dtpReserveDate.Value.Month, _
                dtpReserveDate.Value.Day, _
                dtpReserveTime.Value.Hour, _
                dtpReserveTime.Value.Minute, 0)

            '예약 시간 체크로직 추가
            If chkReserveTF.Checked = True Then ' 예약 전송인 경우
                ' The check compares against the moment of the click, with the reserved seconds
                ' already dropped. At 14:30:20, choosing 14:30 gives 14:30:00, which is earlier,
                ' so it is rejected. Exit Sub still runs the Finally block, which restores the
                ' cursor.
                If dtReserveDate < Now Then
                    MsgBox("팩스 전송 예약은 과거 일시를 지정할 수 없습니다.", MsgBoxStyle.Exclamation)
                    dtpReserveDate.Focus()
                    Exit Sub
                End If
            Else
                '예약이 아닌 경우... Now로 설정
                dtReserveDate = Now
            End If

            ' 발신번호 저장
            My.Settings.SMS_SENDER_NUMBER = txtSender.Text
            ' The sender number is saved to user settings before the database call, so it is kept
            ' even when the send then fails.
            My.Settings.Save()

            '-----------------------------------------------------------------------
            'TR_SEND 에 INSERT
            '-----------------------------------------------------------------------
            _Result = CInt(DF.fnGetExecProcScalar(False, _
                      strConnectionString, _
                      Me.Text, _
                      "CO_SMS_FAX..USP_Fax_Send_FOR_REAL_RESEND", _
                      New SqlClient.SqlParameter("@CompanyKey", strCompanyKey), _
                      New SqlClient.SqlParameter("@TR_BATCHID", intTR_BATCHID), _
                      New SqlClient.SqlParameter("@UserIdx", intUserIdx), _
                      New SqlClient.SqlParameter("@FaxNumber", txtFax.fnGetOnlyNumber), _
                      New SqlClient.SqlParameter("@CallBack", txtSender.Text), _
                      New SqlClient.SqlParameter("@Title", txtFaxTitle.Text), _
                      New SqlClient.SqlParameter("@ReserveTF", chkReserveTF.Checked), _
                      New SqlClient.SqlParameter("@SendDate", dtReserveDate) _
                      ))

            ' Any positive value counts as success, but the message shows the original batch id
            ' rather than the returned value. The values -1000 and -101 have their own messages,
            ' and zero or any other negative gets the generic one. DialogResult is set only on
            ' success, so the form stays open after a failure.
            Select Case _Result
                Case Is > 0 ' intBatchId 가 리턴된다.
                    fnShowMsg(intTR_BATCHID & " 팩스가 재전송되었습니다.")
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Case -1000
                    fnMessageBox(MessageType.MsgEtcExclamation, "팩스 서비스 미가입 사용자 입니다. 고객센터로 문의하여 주세요.")
                Case -101
                    fnMessageBox(MessageType.MsgEtcExclamation, "잔액 부족으로 팩스를 전송할 수 없습니다. 충전 후 이용하여 주세요.")
                Case Else
                    fnMessageBox(MessageType.MsgEtcExclamation, "알수 없는 이유로 전송에 실패하였습니다. 관리자에게 문의하세요.")
            End Select

        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The handler leaves out the sender and event-args parameters, which Visual Basic's relaxed
    ''' delegate binding allows. The pickers are editable only while reservation is checked.
    ''' </summary>
    Private Sub chkReserveTF_CheckedChanged() Handles chkReserveTF.CheckedChanged
        dtpReserveDate.Enabled = chkReserveTF.Checked
        dtpReserveTime.Enabled = chkReserveTF.Checked
    End Sub
End Class
