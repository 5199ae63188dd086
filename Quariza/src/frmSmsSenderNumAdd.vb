''' <summary>
''' Lets the user register a new SMS sender number for a company after proving they own it, or view
''' and rename an existing one. The constructors store the connection data and, for edit mode, a
''' sender key. Load then fills the controls from the database and locks the number. In add mode,
''' sbSendAuthNum checks the number, rejects duplicates, sends a random code by ARS call or SMS,
''' locks the number and starts a 180-second countdown that Timer_1000_Tick runs down. btnOk_Click
''' compares the typed code with the stored one and saves through a stored procedure, closing the
''' dialog with OK on success.
''' </summary>
Public Class frmSmsSenderNumAdd
    Inherits frm0ParentsShowDialog

    Public Sub New(ConnectionString As String, ProgramCode As String, CompanyKey As String, iconProgram As Icon)
        MyBase.New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        strConnectionString = ConnectionString
        strProgramCode = ProgramCode
        strCompanyKey = CompanyKey
        Me.Icon = iconProgram
        Me.ShowIcon = True
    End Sub

    ''' <summary>
    ''' Edit-mode constructor. A positive inSenderKey makes Load read the record and lock the
    ''' number, and any nonzero key makes btnOk_Click skip the code check.
    ''' </summary>
    Public Sub New(ConnectionString As String, ProgramCode As String, CompanyKey As String, inSenderKey As Integer, iconProgram As Icon)
        MyBase.New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        strConnectionString = ConnectionString
        strProgramCode = ProgramCode
        strCompanyKey = CompanyKey
        intSenderKey = inSenderKey
        Me.Icon = iconProgram
        Me.ShowIcon = True
    End Sub


    Dim strConnectionString As String = ""
    Dim strProgramCode As String = ""
    Dim strCompanyKey As String = ""
    Dim intSenderKey As Integer = 0

    ''' <summary>
    ''' Holds the code from the last successful send. It stays empty until then, and btnOk_Click
    ''' treats empty as no code requested. It is not cleared on timeout, but OK is disabled at that
    ''' point.
    ''' </summary>
    Dim strAuthNum As String = ""
    ''' <summary>
    ''' Seconds left to type the code. It is reset to 180 on each successful send and lowered by one
    ''' per Timer_1000 tick.
    ''' </summary>
    Dim intRemaindTime As Integer = 180


    Private Sub frmSmsSenderNumAdd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If intSenderKey > 0 Then
            update_info()
        End If

        txtPhone.Focus()
    End Sub

    ''' <summary>
    ''' Returns the text box's Text, whereas the database calls receive fnGetOnlyNumber.
    ''' </summary>
    Public Function fnGetNumber() As String
        Return Me.txtPhone.Text
    End Function


#Region "   SQL : Grid에 사용할 DataTable"
    Private Sub update_info()
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            dtDataTable = fnGetExecProcSELECT( _
                False, False, strProgramCode, Me.Text, strConnectionString _
                , "PJ_PublicServiceDB..USP_Company_SenderNum_SELECT" _
                , New System.Data.SqlClient.SqlParameter("@CompanyKey", strCompanyKey) _
                , New System.Data.SqlClient.SqlParameter("@SenderKey", intSenderKey) _
                , New System.Data.SqlClient.SqlParameter("@UseTF", -1) _
            )
            ' Each row overwrites the same controls, so only the last row's values remain. An
            ' empty result leaves the controls as designed.
            If dtDataTable.Rows.Count > 0 Then
                For Each oRow As DataRow In dtDataTable.Rows
                    rdoPhoneDiv.Enabled = False
                    txtPhone.fnSetNumber = CStr(oRow("SenderNumber"))
                    txtPhone.Enabled = False
                    btnSendAuthNum.Enabled = False
                    txtAuthNum.Enabled = False
                    ' In edit mode no countdown runs, so the remaining-time box is used as a
                    ' notice line instead.
                    txtRemainTime.Text = "  한번 등록한 번호는 수정할 수 없습니다."
                    txtSenderName.Text = CStr(oRow("SenderName"))
                    chkUseTF.Checked = CBool(oRow("UseTF"))
                Next
            End If

        Catch ex As Exception
            ' Errors are reported but the form stays open, with the controls in whatever state
            ' they had reached.
            Call fnErrorReportQuariZa(Me.Text, ex)
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub
#End Region


    Private Sub txtPhone_evKeyEnter(sender As Object, e As EventArgs) Handles txtPhone.evKeyEnter
        Call sbSendAuthNum()
    End Sub

    Private Sub btnSendAuthNum_Click(sender As Object, e As EventArgs) Handles btnSendAuthNum.Click
        Call sbSendAuthNum()
    End Sub

    Private Sub sbSendAuthNum()
        ' Input with fewer than six digits is rejected before the stricter fnValidPhoneNumber
        ' check. Both kinds of failure clear the box and return focus to it.
        If txtPhone.fnGetOnlyNumber.Length < 6 Then
            MsgBox("정확한 전화번호를 입력하여 주세요.", vbOKOnly + MsgBoxStyle.Exclamation)
            txtPhone.Text = ""
            txtPhone.Focus()
        Else
            If fnValidPhoneNumber(txtPhone.fnGetOnlyNumber) = False Then
                MsgBox("정확한 전화번호를 입력하여 주세요.", vbOKOnly + MsgBoxStyle.Exclamation)
                txtPhone.Text = ""
                txtPhone.Focus()
            Else
                Try
                    Dim strSmsMessage As String = ""
                    Dim blnSendSuccess As Boolean = False

                    ' Only a result of 0 lets a code be sent; any other value shows the
                    ' already-registered message and sends nothing.
                    Dim intModified As Integer = CInt(fnGetExecProcScalar( _
                        False, False, strProgramCode, strConnectionString, Me.Text _
                        , "PJ_PublicServiceDB..USP_Company_SenderNum_SELECT_DUPLICHECK" _
                        , New System.Data.SqlClient.SqlParameter("@CompanyKey", strCompanyKey) _
                        , New System.Data.SqlClient.SqlParameter("@SenderNumber", txtPhone.fnGetOnlyNumber) _
                    ))

                    If intModified = 0 Then
                        ' The new code replaces any earlier one, so btnOk_Click accepts only the
                        ' latest code sent.
                        strAuthNum = fnGetRandom(4, True, False)

                        ' The radio choice picks the channel: an ARS voice call when
                        ' rdoPhoneDiv_Ars is checked, otherwise an SMS whose text contains the
                        ' code.
                        If rdoPhoneDiv_Ars.Checked Then
                            'ARS전화인증
                            If fnSmsArs(txtPhone.fnGetOnlyNumber, strAuthNum) Then
                                MsgBox("입력한 전화로 수신된 안내 전화를 받고," & vbCrLf & _
                                       "인증번호를 정확히 입력하여 주세요.", vbInformation + vbOKOnly)
                                blnSendSuccess = True
                            Else
                                MsgBox("인증번호 전송에 실패하였습니다. 잠시 후 다시 시도해 보시기 바랍니다.", vbOKOnly + MsgBoxStyle.Exclamation)
                            End If
                        Else
                            'SMS문자인증
                            strSmsMessage = "[beltarix] 인증번호 [" & strAuthNum & "]를 정확히 입력하여 주세요."
                            If fnSmsSend_Admin(strConnectionString, Me.Text, txtPhone.fnGetOnlyNumber, strSmsMessage) Then
                                MsgBox("인증번호(숫자 4자리)가 입력한 휴대전화로 전송되었습니다." & vbCrLf & _
                                       "문자메시지를 확인한 후 정확히 입력하여 주세요.", vbInformation + vbOKOnly)
                                blnSendSuccess = True
                            Else
                                MsgBox("인증번호 전송에 실패하였습니다. 잠시 후 다시 시도해 보시기 바랍니다.", vbOKOnly + MsgBoxStyle.Exclamation)
                            End If
                        End If

                        ' On success the number and channel are locked so the code stays tied to
                        ' this number, the countdown restarts at 180, and Enter is routed to OK.
                        ' On failure nothing is locked and the user can try again.
                        If blnSendSuccess Then
                            intRemaindTime = 180
                            Timer_1000.Start()
                            rdoPhoneDiv.Enabled = False
                            txtPhone.Enabled = False
                            btnSendAuthNum.Enabled = False
                            txtAuthNum.Text = ""
                            txtAuthNum.Focus()
                            Me.btnOk.Enabled = True
                            AcceptButton = btnOk
                        End If

                    Else
                        MsgBox("이미 등록된 발신번호입니다. 다른 번호를 입력하여 주세요.", vbOKOnly + MsgBoxStyle.Exclamation)
                    End If


                Catch ex As Exception
                    Call fnErrorReportQuariZa(Me.Text, ex)
                End Try

            End If
        End If
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' The code check applies only in add mode; in edit mode only the name and the use flag can
        ' change.
        If intSenderKey = 0 Then
            If strAuthNum.Length = 0 Then
                MsgBox("인증번호를 확인하여 주세요.", vbOKOnly + MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                If strAuthNum <> txtAuthNum.Text Then
                    MsgBox("인증번호를 정확히 입력하여 주세요.", vbOKOnly + MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
        End If

        If txtSenderName.Text.Length = 0 Then
            MsgBox("발신번호 이름을 입력하여 주세요.", vbOKOnly + MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' The scalar decides the outcome. Greater than 0 means success, -1 means the limit of
            ' ten numbers has been reached, and any other value leaves the dialog open with no
            ' message.
            Dim intModified As Integer = CInt(fnGetExecProcScalar( _
                        False, False, strProgramCode, strConnectionString, Me.Text _
                        , "PJ_PublicServiceDB..USP_Company_SenderNum_INSERT" _
                        , New System.Data.SqlClient.SqlParameter("@CompanyKey", strCompanyKey) _
                        , New System.Data.SqlClient.SqlParameter("@SenderKey", intSenderKey) _
                        , New System.Data.SqlClient.SqlParameter("@SenderName", txtSenderName.Text) _
                        , New System.Data.SqlClient.SqlParameter("@SenderNumber", txtPhone.fnGetOnlyNumber) _
                        , New System.Data.SqlClient.SqlParameter("@UseTF", chkUseTF.Checked) _
                ))
            If intModified > 0 Then
                If intSenderKey = 0 Then
                    Call fnShowMsg(MessageList.MsgNewAdd)
                Else
                    Call fnShowMsg(MessageList.MsgModify)
                End If

                ' Setting DialogResult closes the modal dialog; the timer is stopped first so the
                ' countdown does not keep running.
                Timer_1000.Stop()
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            ElseIf intModified = -1 Then
                MsgBox("발신번호는 최대 10개까지 등록할 수 있습니다.", vbOKOnly + MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            Call fnErrorReportQuariZa(Me.Text, ex)
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Only stops the countdown; the dialog result is not set here.
        Timer_1000.Stop()
    End Sub

    Private Sub Timer_1000_Tick(sender As Object, e As EventArgs) Handles Timer_1000.Tick
        Try
            ' The value is lowered before it is displayed, so the first tick after a send shows
            ' 02분 59초.
            intRemaindTime -= 1

            ' Minutes and seconds are split and zero-padded. For 125 seconds, Floor(125/60)=2 and
            ' 125 Mod 60=5, shown as 02분 05초.
            Me.txtRemainTime.Text = "  입력 제한 시간 " & _
                Math.Floor(intRemaindTime / 60).ToString.PadLeft(2, "0"c) & "분 " & _
                (intRemaindTime Mod 60).ToString.PadLeft(2, "0"c) & "초 남았습니다."

            ' At zero the form returns to its pre-send state: number and channel unlocked, OK
            ' disabled, and Enter mapped back to sending a new code.
            If intRemaindTime = 0 Then
                Timer_1000.Stop()
                MsgBox("입력 가능한 시간을 초과하였습니다.", vbOKOnly + MsgBoxStyle.Exclamation)
                rdoPhoneDiv.Enabled = True
                txtPhone.Enabled = True
                btnSendAuthNum.Enabled = True
                Me.btnOk.Enabled = False
                AcceptButton = btnSendAuthNum
                txtPhone.Focus()
            End If

        Catch ex As Exception
            Call fnErrorReportQuariZa(Me.Text, ex)
        End Try

    End Sub
End Class
