' Dialog that records a request to recharge a company's SMS balance and then sends the user to a
' payment window. On load it sets a default amount and reads the current SMS charge and saved
' depositor details through stored procedures. The amount buttons and the TextChanged handler keep
' the recharge amount at or below 1,000,000 and copy it into the payment amount. btnOk validates
' the input, asks for confirmation, inserts a pay record whose key goes into a hashed payment URL,
' and opens the window matching the chosen payment option.
Imports System.Data.SqlClient

Public Class frmSmsRechargeAdd
    Inherits frm0ParentsShowDialog

    ''' <summary>
    ''' Context passed in by the constructor; every stored-procedure call and error report below
    ''' reads these values.
    ''' </summary>
    Dim strConnectionString As String = ""
    Dim strProgramTitle As String = ""
    Dim strProgramCode As String = ""
    Dim strCompanyTitle As String = ""
    Dim strCompanyKey As String = ""
    Dim strUserid As String = ""
    Dim intUserIdx As Integer = 0

    Dim intSenderKey As Integer = 0

    ''' <summary>
    ''' The icon is assigned after InitializeComponent, so it replaces whatever icon the designer
    ''' set.
    ''' </summary>
    Public Sub New(ByVal ConnectionString As String, _
                   ByVal ProgramTitle As String, _
                   ByVal ProgramCode As String, _
                   ByVal CompanyTitle As String, _
                   ByVal CompanyKey As String, _
                   ByVal UserId As String, _
                   ByVal UserIdx As Integer, _
                   ByVal iconProgram As Icon)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        strConnectionString = ConnectionString
        strProgramTitle = ProgramTitle
        strProgramCode = ProgramCode
        strCompanyTitle = CompanyTitle
        strCompanyKey = CompanyKey
        Me.strUserid = UserId
        Me.intUserIdx = UserIdx

        Me.Icon = iconProgram
        Me.ShowIcon = True
        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
    End Sub

    Private Sub frmConfigSmsRecharge_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Starts the request at 50,000; update_info then fills the read-only details from the
        ' database.
        txtRechargeMoney.fnSetMoneyValue = "50000"

        update_info()
    End Sub

    ''' <summary>
    ''' Two independent lookups by company key. Each loop overwrites the textboxes, so the last row
    ''' wins; zero rows leaves the fields as they were. Any exception is reported, and the cursor is
    ''' restored in Finally.
    ''' </summary>
    Private Sub update_info()
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim dt As New DataTable
            ' The empty DataTable created above is replaced by this result.
            dt = fnGetExecProcSELECT(False, False, strProgramCode, Me.Text, strConnectionString, "PJ_PublicServiceDB..USP_Company_SELECT_FOR_RemindSms", New SqlParameter() {New SqlParameter("@CompanyKey", strCompanyKey)})
            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    txtSmsMoney.Text = fnFormatComma(dr("SmsCharge")) + "원"
                Next
            End If

            dt = fnGetExecProcSELECT(False, False, strProgramCode, Me.Text, strConnectionString, "PJ_PublicServiceDB..USP_Company_Pay_SELECT_UserName", New SqlParameter() {New SqlParameter("@CompanyKey", strCompanyKey)})
            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    txtReqUserName.Text = dr("ReqUserName")
                    txtReqUserMobile.Text = dr("ReqUserMobile")
                Next
            End If

        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Checks run in order: a zero amount, then an amount below 5,000 (for example 3,000), then
        ' an empty depositor name. The mobile number is not checked.
        If CInt(txtRechargeMoney.fnMoneyValue) = 0 Then
            MsgBox("충전 신청할 금액을 입력하여 주세요.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If CInt(txtRechargeMoney.fnMoneyValue) < 5000 Then
            MsgBox("최소 충전 금액은 5,000원 이상입니다.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If txtReqUserName.Text.Length = 0 Then
            MsgBox("입금자 이름을 입력하여 주세요.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Recomputed here so the ReqPrice sent below matches the confirmed recharge amount.
        sbCalPayPrice()

        If MsgBox("문자 이용료 " + _
                  fnFormatComma(txtRechargeMoney.fnMoneyValue) + "원을 충전하시겠습니까?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            Dim strHash As String = ""
            Dim strRedirect_PayUrl As String = ""
            Dim strCancel_PayUrl As String = ""

            ' The insert returns the new pay key. If the key is 0 or less, nothing more happens:
            ' no message is shown and the dialog stays open.
            Dim intPayKey As Integer = fnGetExecProcScalar(False, False, strProgramCode, _
                                               strConnectionString, Me.Text, "PJ_PublicServiceDB..USP_Company_Pay_INSERT", New SqlParameter() _
                                                                  {New SqlParameter("@CompanyKey", strCompanyKey), _
                                                                   New SqlParameter("@PayDiv", "A"), _
                                                                   New SqlParameter("@PayDate", Now()), _
                                                                   New SqlParameter("@ReqPrice", txtPaymentMoney.fnMoneyValue), _
                                                                   New SqlParameter("@ReqUserName", txtReqUserName.Text), _
                                                                   New SqlParameter("@ReqUserMobile", txtReqUserMobile.Text), _
                                                                   New SqlParameter("@UserIdx", intUserIdx)})

            If intPayKey > 0 Then
                ' The hash combines the company key and the pay key, so each pay record gets its
                ' own URL. Both URLs below share this hash and key and differ only in host.
                strHash = fnReturnWebMD5("CISO" + strCompanyKey + intPayKey.ToString + "HASH_SALT_PLACEHOLDER")
                ' If() returns the fallback host when the app setting is missing (Nothing).
                strRedirect_PayUrl = "http://" + If(System.Configuration.ConfigurationManager.AppSettings("PayHost"), "pay.example") + "/Service/PG/PayReq.asp?ProgramDiv=CISO&PayDiv=CISO&Hash=" + strHash + _
                    "&PayKey=" + intPayKey.ToString
                strCancel_PayUrl = "http://" + If(System.Configuration.ConfigurationManager.AppSettings("PayCancelHost"), "paycancel.example") + "/Service/PG/PayReq.asp?ProgramDiv=CISO&PayDiv=CISO&Hash=" + strHash + _
                    "&PayKey=" + intPayKey.ToString

                ' The fallback title is used only in the payment window captions.
                If strProgramTitle.Length = 0 Then strProgramTitle = "예시프로그램"

                ' Three paths: the PG web view, the mobile payment form, or otherwise the
                ' bank-transfer view. In the first two, this dialog returns OK only when the child
                ' window returns Cancel; any other result leaves it open.
                If rdoPayDiv_PG.Checked Then
                    Try

                        Dim frmNew As New frmWebView(strProgramTitle + " 전자결제", strRedirect_PayUrl, Me.Icon, True)
                        If frmNew.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                        End If

                    Catch ex As Exception
                        fnErrorReportQuariZa(Me.Text, ex)
                    End Try

                ElseIf rdoPayDiv_Mobile.Checked Then
                    Try

                        ' The mobile form gets both the redirect URL and the cancel URL plus the
                        ' payment amount as an Integer.
                        Dim frmNew As New frmPayGateMobile(strProgramTitle + " 전자결제", strConnectionString, txtReqUserName.Text, txtReqUserMobile.Text, "SMS 충전", CInt(txtPaymentMoney.fnMoneyValue), strRedirect_PayUrl, strCancel_PayUrl, Me.Icon)
                        If frmNew.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                        End If

                    Catch ex As Exception
                        fnErrorReportQuariZa(Me.Text, ex)
                    End Try
                Else
                    Try
                        ' The bank path always shows the completion message and closes with OK
                        ' once the view is dismissed, whatever it returned.
                        Dim frmNew As New frmZalsanixBankView(strConnectionString, txtReqUserName.Text, CInt(txtPaymentMoney.fnMoneyValue), Me.Icon)
                        frmNew.ShowDialog()

                        MsgBox("충전 신청이 완료되었습니다. 입금 완료 후에 충전됩니다.", MsgBoxStyle.Information)

                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    Catch ex As Exception
                        fnErrorReportQuariZa(Me.Text, ex)
                    End Try
                End If

            End If

        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub btn10Milion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn10Milion.Click
        ' Adds 100,000 to the current amount; amounts over the cap are clamped by the TextChanged
        ' handler.
        txtRechargeMoney.fnSetMoneyValue = (CInt(txtRechargeMoney.fnMoneyValue) + 100000).ToString
    End Sub

    Private Sub btn1Milion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1Milion.Click
        ' Adds 10,000.
        txtRechargeMoney.fnSetMoneyValue = (CInt(txtRechargeMoney.fnMoneyValue) + 10000).ToString
    End Sub

    Private Sub btn5Thousand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5Thousand.Click
        ' Adds 5,000, the same as the minimum btnOk accepts.
        txtRechargeMoney.fnSetMoneyValue = (CInt(txtRechargeMoney.fnMoneyValue) + 5000).ToString
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ' A zero amount makes btnOk reject the request until an amount is added again.
        txtRechargeMoney.fnSetMoneyValue = "0"
    End Sub

    Private Sub txtRechargeMoney_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRechargeMoney.TextChanged
        ' This is the only upper limit; for example, 1,050,000 becomes 1,000,000. btnOk enforces
        ' only the lower bound.
        If CInt(txtRechargeMoney.fnMoneyValue) > 1000000 Then
            txtRechargeMoney.fnSetMoneyValue = "1000000"
        End If

        sbCalPayPrice()
    End Sub

    Private Sub sbCalPayPrice()
        ' The payment amount equals the recharge amount with no fee or discount. This is the
        ' single place that derives ReqPrice and the amount passed to the payment windows.
        txtPaymentMoney.fnSetMoneyValue = txtRechargeMoney.fnMoneyValue
    End Sub

End Class
