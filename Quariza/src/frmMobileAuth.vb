''' <summary>
''' Collects a mobile number, sends a code to it by SMS and accepts the dialog only when the typed
''' code matches within a 180-second countdown. sbAuthSend runs from the send button, from Enter in
''' the phone box or at load. It stores a new code, sends it, locks the phone field and starts
''' Timer_1000. The tick handler counts RemaindSecond down and, at zero, clears the flag and unlocks
''' the phone field so a new code can be sent. btnOK_Click requires SendAuthNumberTF and a matching
''' AuthNumber, except for the number 01000000000, which swaps the code field for a second phone
''' field that fnGetMobile then returns.
''' </summary>
Public Class frmMobileAuth
    Inherits frm0ParentsShowDialog

    Private strProgramTitle As String = ""
    Private strProgramCode As String = ""
    Private strConnectString As String = ""
    Private strCallBack As String = "15000000"
    Private strCompanyKey As String = ""
    Private strProc As String = ""
    '-----------------------------------------------------------------------------------------------------------------------------------'
    Private AuthNumber As String = "ABCD"
    ''' <summary>
    ''' True only between a successful SMS send and the timeout; btnOK_Click refuses any code while
    ''' it is False.
    ''' </summary>
    Private SendAuthNumberTF As Boolean = False
    ''' <summary>
    ''' Seconds left for the current code; it is reset to 180 on each successful send and on
    ''' timeout.
    ''' </summary>
    Private RemaindSecond As Integer = 180
    '-----------------------------------------------------------------------------------------------------------------------------------'
    Public Sub New(ConnectString As String, ProgramCode As String, CallBack As String, _
                   Optional CompanyKey As String = "", _
                   Optional Proc As String = "CO_SMS..SP_SOMQ_SEND", _
                   Optional Mobile As String = "")
        InitializeComponent()
        strConnectString = ConnectString
        strProgramCode = ProgramCode
        strCallBack = CallBack
        strCompanyKey = CompanyKey
        strProc = Proc
        ' Prefilling the number lets the Load handler send a code without user input.
        txtPhone.Text = Mobile
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------------'
    Public Sub New(ConnectString As String, iconProgram As System.Drawing.Icon, ProgramTitle As String, ProgramCode As String, CallBack As String, _
                   Optional CompanyKey As String = "", _
                   Optional Proc As String = "CO_SMS..SP_SOMQ_SEND", _
                   Optional Mobile As String = "")
        InitializeComponent()
        strConnectString = ConnectString
        ' This overload also takes a title, which sbAuthSend puts into the SMS text in place of
        ' the fixed sender name.
        Me.Icon = iconProgram
        Me.ShowIcon = True
        strProgramTitle = ProgramTitle
        strProgramCode = ProgramCode
        strCallBack = CallBack
        strCompanyKey = CompanyKey
        strProc = Proc
        txtPhone.Text = Mobile
    End Sub
    Private Sub frmMobileAuth_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        txtPhone.Focus()
        ' Example: a prefilled 11-character number sends a code at once. A 9-character one passes
        ' this test, but sbAuthSend rejects it as under 10 characters and shows a prompt.
        If txtPhone.Text.Length > 8 Then btnAuthSend_Click(Nothing, Nothing)
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------------'
    Private Sub Timer1Second_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_1000.Tick
        Try
            RemaindSecond -= 1
            ' VB's / operator divides as floating point, so Floor is needed for whole minutes; 179
            ' seconds shows as 02 minutes 59 seconds.
            lblRemindTime.Text = "(남은 시간 : " + Math.Floor(RemaindSecond / 60).ToString.PadLeft(2, "0"c) + "분 " + (RemaindSecond Mod 60).ToString.PadLeft(2, "0"c) + "초)"

            ' On expiry the flag is cleared, so the old code is refused, and the phone field and
            ' send button reopen for a new send.
            If RemaindSecond = 0 Then
                Timer_1000.Stop()
                RemaindSecond = 180
                SendAuthNumberTF = False
                MsgBox("인증번호 입력 시간 초과하였습니다.", MsgBoxStyle.Exclamation)
                txtPhone.Enabled = True
                btnAuthSend.Enabled = True
            End If
        Catch ex As Exception
        End Try
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------------'
    Private Sub txtPhone_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhone.GotFocus
        ' While the phone box has focus, Enter sends a code; on leaving it, Enter submits through
        ' btnOk.
        Me.AcceptButton = btnAuthSend
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------------'
    Private Sub txtPhone_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhone.Leave
        Me.AcceptButton = btnOk
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------------'
    Private Sub txtPhone_evTextChange(sender As System.Object, e As System.EventArgs) Handles txtPhone.evTextChange
        ' An 11-digit number, counting digits only, moves focus to the send button so the next
        ' Enter sends.
        If txtPhone.fnGetOnlyNumber.Length = 11 Then btnAuthSend.Focus()
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------------'
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        '-----------------------------------------------------------------------------------------------------------------------------------'
        ' - 회사측 번호에서만 입력필드 변경' 
        '-----------------------------------------------------------------------------------------------------------------------------------'
        If txtPhone.Text = "01000000000" Then
            ' For this number no SMS code is checked; the dialog closes as OK once the second
            ' phone field holds at least 10 characters.
            If txtPhone2.Text.Length < 10 Then
                MsgBox("휴대폰2를 입력하여 주세요.", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                Timer_1000.Stop()
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Exit Sub
            End If
        End If
        '-----------------------------------------------------------------------------------------------------------------------------------'
        If SendAuthNumberTF AndAlso AuthNumber = txtAuth.Text Then
            ' Stopping the timer keeps the countdown from raising a timeout message after the
            ' dialog has been accepted.
            Timer_1000.Stop()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            MsgBox("인증번호가 일치하지 않습니다.", MsgBoxStyle.Exclamation)
        End If
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------------'
    Private Sub txtPhone_evKeyEnter(sender As System.Object, e As System.EventArgs) Handles txtPhone.evKeyEnter
        ' Enter in the phone box sends directly, the same as the button.
        Call sbAuthSend()
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------------'
    Private Sub btnAuthSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAuthSend.Click
        Call sbAuthSend()
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------------'
    Private Sub sbAuthSend()
        Dim Message As String = ""
        Try
            ' Fewer than 10 characters aborts before a code is generated, so the stored code and
            ' flag stay unchanged.
            If txtPhone.Text.Length < 10 Then
                MsgBox("휴대전화 번호를 입력하세요.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' A new code replaces the previous one on every attempt that passes the length check,
            ' even if the SMS then fails, so an earlier code no longer matches.
            AuthNumber = DF.fnGetRandom(6, True, False)

            If strProgramTitle.Length > 0 Then
                Message = "[" + strProgramTitle + "] 인증번호 [" + AuthNumber + "]를 정확히 입력하여 주세요."
            Else
                Message = "[샘플컴퍼니] 인증번호 [" + AuthNumber + "]를 정확히 입력하여 주세요."
            End If

            '-----------------------------------------------------------------------------------------------------------------------------------'
            ' - 회사측 번호에서만 입력필드 변경' 
            '-----------------------------------------------------------------------------------------------------------------------------------'
            If txtPhone.Text = "01000000000" Then
                ' This number skips the SMS: the code field and countdown label are hidden and the
                ' second phone field takes their place. btnOK_Click and fnGetMobile check the same
                ' number.
                lblAuthNum.Text = "  휴대폰2"
                txtPhone2.Visible = True
                txtAuth.Visible = False
                lblRemindTime.Visible = False
                txtPhone2.Focus()
                Exit Sub
            End If
            '-----------------------------------------------------------------------------------------------------------------------------------'
            If DF_SMS.fnSmsSend_Admin(strConnectString, Me.Text, txtPhone.Text, Message) = True Then
                MsgBox("인증번호(숫자 6자리)가 입력한 휴대전화로 전송되었습니다." + ControlChars.CrLf +
                       "문자메시지를 확인한 후 정확히 입력하여 주세요.", MsgBoxStyle.Information)
                SendAuthNumberTF = True
                RemaindSecond = 180
                Timer_1000.Start()
                txtPhone.Enabled = False
                btnAuthSend.Enabled = False
                txtAuth.Text = ""
                txtAuth.Focus()
            End If
            ' Runs whether or not the send succeeded, so Enter then submits through btnOk.
            Me.AcceptButton = btnOk
        Catch ex As Exception
            ' Any exception raised while sending is shown as a message box instead of leaving the
            ' event handler.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------------'
    Public Function fnGetMobile() As String
        '-----------------------------------------------------------------------------------------------------------------------------------'
        ' - 회사측 번호에서만 입력필드 변경' 
        '-----------------------------------------------------------------------------------------------------------------------------------'
        If txtPhone.Text = "01000000000" Then
            ' Returns the second phone number when the special number was entered, otherwise the
            ' verified one, both formatted by fnGetNumberWithSymbol.
            Return txtPhone2.fnGetNumberWithSymbol
        Else
            Return txtPhone.fnGetNumberWithSymbol
        End If
    End Function
End Class
