''' <summary>
''' Shows a payment reminder for one company and lets the user pay by card or apply for CMS. On
''' load, three stored-procedure queries fill the bank account, the company name, the due date and
''' the amount owed. The connection string and company key from the constructor feed every query and
''' both payment dialogs. When the due date is more than 30 days overdue, the close button is locked
''' until Timer1 counts intSecond down to zero.
''' </summary>
Public Class frmZalsanixPaymentAlarm
    Private strConnectionString As String = ""
    Private strCompanyKey As String = ""
    Public Sub New(ConnectionString As String, CompanyKey As String, iconProgram As System.Drawing.Icon)
        MyBase.New()
        InitializeComponent()
        ' Kept for the load queries, the payment URL and the CMS form.
        Me.strConnectionString = ConnectionString
        Me.strCompanyKey = CompanyKey
        Me.Icon = iconProgram
        Me.ShowIcon = True
    End Sub
    Private Sub frmZalsanixPaymentAlarm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call UpdateInfo_Info()
    End Sub
    Private Sub UpdateInfo_Info()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' When a query returns several rows, each one overwrites the box, so the last row's
            ' values are shown.
            Me.dtDataTable = DF.fnGetExecProcSELECT(False, Me.strConnectionString, Me.Text, "PJ_PublicServiceDB..USP_Brinetec_Bank_SELECT")
            If Me.dtDataTable.Rows.Count > 0 Then
                For Each Row As DataRow In Me.dtDataTable.Rows
                    Me.txtBankTitle.Text = Row("BankTitle").ToString + " / " + Row("BankNumber").ToString + " / " + Row("BankName").ToString
                Next
            End If

            Me.dtDataTable = DF.fnGetExecProcSELECT(False, Me.strConnectionString, Me.Text, "PJ_PublicServiceDB..USP_Company_Info_SELECT", New SqlClient.SqlParameter("@CompanyKey", Me.strCompanyKey))
            If Me.dtDataTable.Rows.Count > 0 Then
                For Each Row As DataRow In Me.dtDataTable.Rows
                    Me.txtCompanyTitle.Text = Row("CompanyTitle").ToString
                Next
            End If
            Me.dtDataTable = DF.fnGetExecProcSELECT(False, Me.strConnectionString, Me.Text, "PJ_PublicServiceDB..USP_Company_SELECT_FOR_RemindSms", New SqlClient.SqlParameter("@CompanyKey", Me.strCompanyKey))
            If Me.dtDataTable.Rows.Count > 0 Then
                For Each dr As DataRow In Me.dtDataTable.Rows
                    Me.txtLimitDate.Text = "~" + DF.fnFormatDate(CDate(dr.Item("LimitDate")))
                    ' The amount owed is PriceService times the months counted by DateDiff plus
                    ' one. DateDiff counts calendar-month boundaries, so a limit date two months
                    ' back gives 2 + 1 = 3 months of price.
                    Me.txtPayPrice.Text = DF.fnFormatComma(CStr(dr("PriceService") * (DateDiff(DateInterval.Month, CDate(dr.Item("LimitDate")), Now) + 1)), 2, False, False)
                    ' Dates are compared as yyyyMMdd numbers, which sort the same way as the
                    ' dates. The cutoff comes from the query's NowDate rather than the local clock
                    ' that the line above uses.
                    If CDbl(CDate(dr("LimitDate")).ToString("yyyyMMdd")) < CInt((CDate(dr("NowDate")).AddDays(-30)).ToString("yyyyMMdd")) Then
                        Me.btnCancel.Text = intSecond.ToString + "초 남음"
                        Me.btnCancel.Enabled = False
                        Me.Timer1.Start()
                    End If
                Next
            End If
        Catch ex As Exception
            Call DF.fnErrorReportQuariZa(Me.Text, ex, "")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub btnPayCard_Click(sender As Object, e As EventArgs) Handles btnPayCard.Click
        Try
            Dim strMd5 As String = ""
            Dim strUrl As String = ""
            ' The hash covers a fixed prefix, the company key and a constant string. It is sent in
            ' the URL together with the key.
            strMd5 = DF.fnReturnWebMD5("BRINETEC" + strCompanyKey + "YOUR_HASH_SALT")
            ' When the PaymentServiceHost app setting is missing, the two-argument If falls back
            ' to the default host.
            strUrl = "http://" + If(System.Configuration.ConfigurationManager.AppSettings("PaymentServiceHost"), "www.payment-service.example") + "/Service/PG/PayReq.asp?ProgramDiv=ERP&PayDiv=CISOSVC&Hash=" + strMd5 + "&CompanyKey=" + strCompanyKey
            Dim fm As New frmWebView("두손ERP 전자결제", strUrl, Me.Icon, True)
            Dim dlg = fm.ShowDialog
            If dlg = Windows.Forms.DialogResult.Cancel Then

            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnReqCms_Click(sender As Object, e As EventArgs) Handles btnReqCms.Click
        Try
            ' The CMS form gets the same connection string and company key.
            Dim fm As New frmCmsApply(strConnectionString, strCompanyKey, Me.Icon)
            Dim dlg = fm.ShowDialog
            If dlg = Windows.Forms.DialogResult.OK Then

            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The countdown starts at 4 and is shown before the first tick, so the user sees 4, 3, 2, 1
    ''' and then the close label.
    ''' </summary>
    Dim intSecond As Integer = 4
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        intSecond -= 1
        If intSecond > 0 Then
            Me.btnCancel.Text = intSecond.ToString + "초 남음"
        Else
            Me.btnCancel.Text = "창닫기"
            Me.btnCancel.Enabled = True
            Me.Timer1.Stop()
        End If
    End Sub
End Class
