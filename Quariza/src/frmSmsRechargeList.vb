''' <summary>
''' Lists a company's payment records for the date range chosen in the picker, and lets the user add
''' a request, pay a pending one, open a receipt or export the list. Load sets the shared load flag
''' and then fills the list. Later date changes, the refresh button and an accepted add dialog
''' refill it through the same routine. Each list item keeps its payment id and source row in its
''' tag. The selection handler reads that row to enable the pay and receipt buttons and to store the
''' payment index that the pay button sends.
''' </summary>
Public Class frmSmsRechargeList
    Inherits frm0ParentsMdiChildNew

#Region "변수 설정"

    Private strConnectionString As String = ""
    Private strProgramTitle As String = ""
    Private strProgramCode As String = ""
    Private strCompanyTitle As String = ""
    Private strCompanyKey As String = ""
    Private strUserid As String = ""
    Private intUserIdx As Integer = 0
    ''' <summary>
    ''' Index of the selected payment, set on each selection change. The pay button builds its hash
    ''' and URL from it, and it keeps its last value when the selection is cleared.
    ''' </summary>
    Private intPayIdx As Integer = 0

#End Region
#Region "Initialize Component"

    ''' <summary>
    ''' Keeps the caller's connection and user context so the list query and the add form opened
    ''' later reuse the same values.
    ''' </summary>
    Public Sub New(ByVal ConnectionString As String,
                   ProgramTitle As String, ByVal ProgramCode As String,
                   ByVal CompanyTitle As String, ByVal CompanyKey As String, ByVal UserId As String, ByVal UserIdx As Integer, ByVal iconProgram As Icon)
        ' 이 호출은 Windows Form 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        strConnectionString = ConnectionString
        strProgramTitle = ProgramTitle
        strProgramCode = ProgramCode
        strCompanyTitle = CompanyTitle
        strCompanyKey = CompanyKey
        strUserid = UserId
        intUserIdx = UserIdx
        Me.Icon = iconProgram
        Me.ShowIcon = True
    End Sub

#End Region

    Private Sub frmSmsRechargeList_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' Set before the first fill because the list routine exits while the flag is false, so any
        ' date change event raised before Load does nothing.
        blnFormLoadComplete = True

        Call sbUpdateList_Pay()

    End Sub

#Region "리스트 업데이트"
    Private Sub sbUpdateList_Pay()

        If blnFormLoadComplete = False Then Exit Sub

        Try
            Cursor = Cursors.WaitCursor

            ' Fetches this company's payments with pay division A between the start and end of the
            ' picker's range. The result goes into the shared table field.
            dtDataTable = mdCommonFunction.fnGetExecProcSELECT(False, False, strProgramCode, Text, strConnectionString,
                                                           "PJ_PublicServiceDB..USP_Company_Pay_SELECT",
                                                           New System.Data.SqlClient.SqlParameter("@CompanyKey", strCompanyKey),
                                                           New System.Data.SqlClient.SqlParameter("@PayDiv", "A"),
                                                           New System.Data.SqlClient.SqlParameter("@StartDate", dtpDate.fnGetStartDate),
                                                           New System.Data.SqlClient.SqlParameter("@EndDate", dtpDate.fnGetEndDate)
                                                            )

            ' Drawing is suspended while the items are rebuilt. EndUpdate in the Finally block
            ' resumes it even when a row fails to convert.
            lvPayList.BeginUpdate()
            lvPayList.Items.Clear()

            Dim strApproveTFText As String = ""
            Dim strApproveTFTextColor As System.Drawing.Color = Color.Black

            If dtDataTable.Rows.Count > 0 Then
                For Each dr As DataRow In dtDataTable.Rows

                    strApproveTFText = ""
                    strApproveTFTextColor = Color.Black

                    ' The first column shows the pay division text in the colour stored as an ARGB
                    ' integer. Turning off UseItemStyleForSubItems lets the status column get its
                    ' own colour.
                    With lvPayList.Items.Add(dr("PayDivText").ToString, 0)

                        .UseItemStyleForSubItems = False

                        ' Stores the id and the whole row so the selection, pay and receipt
                        ' handlers can read columns later without querying again.
                        .Tag = New MyCode(dr("PayIdx").ToString, dr)

                        .ForeColor = Color.FromArgb(CInt(dr("PayDivColor")))

                        ' Status precedence is refund, then cancel, then paid, otherwise waiting.
                        ' A row flagged both refunded and paid shows 환불 in orange-red.
                        If CBool(dr("RefundTF")) Then
                            strApproveTFText = "환불"
                            strApproveTFTextColor = Color.OrangeRed
                        Else
                            If CBool(dr("CancelTF")) Then
                                strApproveTFText = "취소"
                                strApproveTFTextColor = Color.Gray
                            Else
                                If CBool(dr("PayTF")) = True Then
                                    strApproveTFText = "완료"
                                    strApproveTFTextColor = Color.FromArgb(0, 192, 0)
                                Else
                                    strApproveTFText = "대기"
                                    strApproveTFTextColor = Color.Black
                                End If
                            End If
                        End If

                        .SubItems.Add(strApproveTFText).ForeColor = strApproveTFTextColor
                        .SubItems.Add(dr("ReqUserName").ToString)
                        .SubItems.Add(DF.fnFormatComma(dr("ReqPrice").ToString, 2))
                        .SubItems.Add(DF.fnFormatComma(dr("PayPrice").ToString, 2))
                        .SubItems.Add(DF.fnFormatComma(dr("ChargePrice").ToString, 2))
                        ' The method column is filled only for paid rows. Codes SC0010, SC0030,
                        ' SC0040 and SC0050 get their labels, and any other code, including an
                        ' empty one, shows 무통장.
                        If dr("PayTF") = True Then
                            Select Case dr("MethodDiv").ToString
                                Case "SC0010" ' 신용카드
                                    .SubItems.Add("신용카드")
                                Case "SC0030" ' 계좌이체
                                    .SubItems.Add("계좌이체")
                                Case "SC0040" ' 가상계좌
                                    .SubItems.Add("가상계좌")
                                Case "SC0050" ' 휴대폰
                                    .SubItems.Add("휴대폰")
                                Case Else
                                    .SubItems.Add("무통장")
                            End Select
                        Else
                            .SubItems.Add("")
                        End If


                        .SubItems.Add(DF.fnFormatDate(dr("RegDate")))

                        ' The pay date stays blank for unpaid rows, so a null PayDate on such a
                        ' row is never formatted.
                        If dr("PayTF") = True Then
                            .SubItems.Add(DF.fnFormatDate(dr("PayDate")))
                        Else
                            .SubItems.Add("")
                        End If

                    End With
                Next
            End If

            ' The count label is updated even when no rows come back, so an empty range still
            ' shows a count of zero.
            lblText1.Text = "검색 " & DF.fnFormatComma(dtDataTable.Rows.Count, 2) & "건"

        Catch ex As Exception
            DF.fnErrorReportQuariZa(Text, ex)
        Finally
            lvPayList.EndUpdate()
            Cursor = Cursors.Default
        End Try

    End Sub
#End Region

    Private Sub dtpDate_evDateValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpDate.evDateValueChanged

        Call sbUpdateList_Pay()

    End Sub

    Private Sub btnParentRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnParentRefresh.Click
        Call sbUpdateList_Pay()
    End Sub

    Private Sub btnSmsRechargeAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnSmsRechargeAdd.Click
        Try
            Dim SmsRechargeAdd As New frmSmsRechargeAdd(strConnectionString, strProgramTitle, strProgramCode, strCompanyTitle, strCompanyKey, strUserid, intUserIdx, Me.Icon)
            ' Refills the list only when the add dialog returns OK. A cancelled dialog leaves the
            ' current items in place.
            If SmsRechargeAdd.ShowDialog() = Windows.Forms.DialogResult.OK Then sbUpdateList_Pay()
        Catch ex As Exception
            DF.fnErrorReportQuariZa(Text, ex)
        End Try
    End Sub

    Private Sub btnSmsPay_Click(sender As System.Object, e As System.EventArgs) Handles btnSmsPay.Click
        ' Stops with the helper's message unless an item is selected.
        If lvPayList.fnValidListSelect(DF.ValidListItem.SelectedItemsCount, "충전 내역을") = False Then Exit Sub

        Try
            Dim strHash As String = ""
            Dim strPayUrl As String = ""

            ' The hash is the MD5 helper applied to fixed text, the company key and the selected
            ' payment index. The same index is also sent as PayKey.
            strHash = DF.fnReturnWebMD5("BRINETEC" & strCompanyKey & intPayIdx & "PAY_HASH_SALT")

            ' The host comes from the PaymentHost app setting and falls back to the built-in host
            ' when the setting is missing, because If returns its second operand when the first is
            ' Nothing.
            strPayUrl = "http://" & If(System.Configuration.ConfigurationManager.AppSettings("PaymentHost"), "www.payment.example") & "/Service/PG/PayReq.asp?ProgramDiv=BRINETEC&PayDiv=BRINETEC&Hash=" & strHash & "&PayKey=" & intPayIdx

            ' An empty title is replaced in the field itself, so later windows opened by this form
            ' reuse the default.
            If strProgramTitle.Length = 0 Then strProgramTitle = "예제프로그램"

            Dim webview As New frmWebView(strProgramTitle + " 전자결제", strPayUrl, Me.Icon, True)
            ' Only a Cancel result from the web view sets this form's DialogResult to OK.
            If webview.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

        Catch ex As Exception
            DF.fnErrorReportQuariZa(Text, ex)
        End Try
    End Sub

    Private Sub btnSmsReceipt_Click(sender As System.Object, e As System.EventArgs) Handles btnSmsReceipt.Click
        If lvPayList.fnValidListSelect(DF.ValidListItem.SelectedItemsCount, "충전 내역을") = False Then Exit Sub

        Dim strReceiptUrl As String = ""
        Dim strTid As String = ""
        Dim dtPayDate As Date = Now

        Try
            ' Reads the transaction id and pay date from the selected row. A null PayDate fails
            ' the Date conversion and is reported by the Catch.
            With MyCode.fnCtype(lvPayList)
                strTid = .Item("Tid").ToString
                dtPayDate = .Item("PayDate")
            End With

            If strTid.Length > 0 Then
                ' Transactions before the fixed cutoff date build their receipt link with the
                ' older merchant id and key, and later ones use the current pair. Both links carry
                ' as authdata an MD5 of merchant id, transaction id and key.
                If dtPayDate < "2016-11-18" Then ' 이전 데이터를 이행하는 영수증 파일의 경우
                    strReceiptUrl = "http://" & If(System.Configuration.ConfigurationManager.AppSettings("PgReceiptHost"), "pgweb.dacom.net") & "/pg/wmp/etc/jsp/Receipt_Link.jsp?mertid=OLD_MERCHANT_ID&tid=" & _
                                        strTid & "&authdata=" & DF.fnReturnWebMD5("OLD_MERCHANT_ID" & strTid & "OLD_MERCHANT_KEY")
                Else ' 이후 날짜의 영수증 파일의 경우
                    strReceiptUrl = "http://" & If(System.Configuration.ConfigurationManager.AppSettings("PgReceiptHost"), "pgweb.dacom.net") & "/pg/wmp/etc/jsp/Receipt_Link.jsp?mertid=MERCHANT_ID&tid=" & _
                                        strTid & "&authdata=" & DF.fnReturnWebMD5("MERCHANT_ID" & strTid & "MERCHANT_KEY")
                End If

                DF.fnViewWebPage(strReceiptUrl)

            Else
                ' Rows without a transaction id cannot produce a receipt link, so only a warning
                ' is shown.
                MsgBox("영수증을 확인할 수 없는 거래입니다.", MsgBoxStyle.Exclamation)
            End If

        Catch ex As Exception
            DF.fnErrorReportQuariZa(Me.Text, ex)
        End Try
    End Sub


    Private Sub btnParentExcel_Click(sender As System.Object, e As System.EventArgs) Handles btnParentExcel.Click
        DF.fnExcelOutput(lvPayList, Text)
    End Sub

    Private Sub lvPayList_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lvPayList.SelectedIndexChanged
        ' With nothing selected only the receipt button is disabled. The pay button and intPayIdx
        ' keep their previous state.
        If lvPayList.SelectedItems.Count = 0 Then
            btnSmsReceipt.Enabled = False
        Else
            Try
                With MyCode.fnCtype(lvPayList)
                    If .Item("tid").ToString.Length > 0 Then
                        btnSmsReceipt.Enabled = True
                    Else
                        btnSmsReceipt.Enabled = False
                    End If
                    ' Pay is enabled only for rows that are neither paid nor cancelled. A refunded
                    ' row that is unpaid and not cancelled also qualifies, since RefundTF is not
                    ' checked here.
                    If CBool(.Item("PayTF")) = False And CBool(.Item("CancelTF")) = False Then
                        btnSmsPay.Enabled = True
                    Else
                        btnSmsPay.Enabled = False
                    End If

                    intPayIdx = .Item("PayIdx")
                End With
            Catch ex As Exception
                DF.fnErrorReportQuariZa(Me.Text, ex)
            End Try
        End If
    End Sub
End Class
