''' <summary>
''' Shows a dialog where a company applies for automatic account transfer and saves the application.
''' The constructor stores the connection string and company key, which every database call uses. On
''' load, the form fills the day and bank combos and prefills the company fields from the company
''' info procedure. Clicking OK validates the fields, then calls fnSave, which runs the insert
''' procedure and sends an admin SMS. Success sets DialogResult to OK. The phone button opens a
''' mobile authentication dialog that can replace the contact number.
''' </summary>
Public Class frmCmsApply

    Dim strConnectionString As String = ""
    Dim strCompanyKey As String = ""

    Public Sub New(ByVal ConnectionString As String, ByVal CompanyKey As String, ByVal iconProgram As System.Drawing.Icon)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        strConnectionString = ConnectionString
        strCompanyKey = CompanyKey

        Me.Icon = iconProgram
        Me.ShowIcon = True
    End Sub

    Private Sub frmSoftMixBankView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cboCmsDay.Items.Add(New MyCode("3일", 3))
        cboCmsDay.Items.Add(New MyCode("5일", 5))
        cboCmsDay.Items.Add(New MyCode("7일", 7))
        cboCmsDay.Items.Add(New MyCode("10일", 10))
        ' Index 2 is the third item added, so the 7 entry is preselected.
        cboCmsDay.SelectedIndex = 2

        DF_Combo.fnSetComboBank(cboBankName, False, True)

        ' Runs after the combos are filled, so a failed lookup still leaves a usable form.
        UpdateInfo_Info()
    End Sub

    Private Sub UpdateInfo_Info()

        Try
            Me.Cursor = Cursors.WaitCursor

            dtDataTable = DF.fnGetExecProcSELECT(False, strConnectionString, Me.Text, "PJ_PublicServiceDB..USP_Company_Info_SELECT", _
                    New System.Data.SqlClient.SqlParameter("@CompanyKey", strCompanyKey))

            ' With several rows, the loop leaves the last row's values in the boxes. With zero
            ' rows, the fields stay as designed.
            If dtDataTable.Rows.Count > 0 Then
                For Each DtRow As DataRow In dtDataTable.Rows
                    txtCompanyTitle.Text = DtRow("CompanyTitle").ToString
                    txtCmsUser.Text = DtRow("EmpName").ToString
                    txtCmsMobile.Text = DtRow("EmpMobile").ToString
                Next

            End If

        Catch ex As Exception
            DF.fnErrorReportQuariZa(Me.Text, ex, "")
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Function fnDataValidate() As Boolean
        Dim fnReturn As Boolean = True

        ' Checks stop at the first field that fails. Later fields are not checked until that one
        ' passes.
        If txtCmsUser.fnValidCheck("신청자를", 0, 0) = False Then Return False
        If txtCmsMobile.fnValidCheck("연락처를", 0, 0) = False Then Return False
        If txtAccountNumber.fnValidCheck("계좌번호를", 0, 0) = False Then Return False
        If txtBankOwner.fnValidCheck("예금주를", 0, 0) = False Then Return False

        ' Only one owner identifier is required: birth date when rdoPrivateDiv_A is checked,
        ' otherwise business number.
        If rdoPrivateDiv_A.Checked Then
            If txtBirth.fnValidCheck("생년월일을", 0, 0) = False Then Return False
        Else
            If txtBizNum.fnValidCheck("사업자번호를", 0, 0) = False Then Return False
        End If

        Return fnReturn

    End Function

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' Disabling the button blocks a second click while validation and saving run. Every path
        ' below re-enables it.
        Me.btnOk.Enabled = False
        If fnDataValidate() = False Then
            Me.btnOk.Enabled = True
            Exit Sub
        End If

        If fnSave() Then
            MsgBox("자동이체 신청이 완료되었습니다." + vbNewLine + _
                   "신청한 정보는 영업일 기준 2일 이내 ARS 또는 SMS로 인증요청이 전송됩니다." + vbNewLine + _
                   "ARS 또는 SMS를 수신하여 자동이체 동의를 해주시기 바랍니다. 감사합니다.", MsgBoxStyle.Information)
            ' Setting DialogResult on a modally shown form closes it. On failure the dialog stays
            ' open for correction.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

        Me.btnOk.Enabled = True
    End Sub

    Private Sub btnPhone_Click(sender As System.Object, e As System.EventArgs) Handles btnPhone.Click
        ' The Using block disposes the auth form. The mobile number changes only when that dialog
        ' returns OK.
        Using frm As New frmMobileAuth(strConnectionString, Me.Icon, "", "", "1500-0000", "", "CO_SMS..SP_SOMQ_SEND", "")
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtCmsMobile.Text = frm.fnGetMobile()
            End If
        End Using
    End Sub

    Private Function fnSave() As Boolean
        Dim fnReturn As Boolean = False
        Dim intNewKey As Integer = 0

        Dim DrReturn As DataRow = Nothing
        Dim ArrParm As New ArrayList

        Try
            Me.Cursor = Cursors.WaitCursor
            Dim strOwnerNumber As String = ""
            ' Sends whichever identifier matches the radio choice, the same one fnDataValidate
            ' required.
            If rdoPrivateDiv_A.Checked Then
                strOwnerNumber = txtBirth.Text
            Else
                strOwnerNumber = txtBizNum.Text
            End If

            ' CInt converts the scalar the procedure returns. If the conversion throws, the Catch
            ' reports it and fnSave returns False.
            intNewKey = CInt(DF.fnGetExecProcScalar(False, strConnectionString, Me.Text, "PJ_PublicServiceDB..CS_COMPANY_CMS_INSERT", _
                New System.Data.SqlClient.SqlParameter("@CompanyKey", strCompanyKey), _
                New System.Data.SqlClient.SqlParameter("@CmsUser", txtCmsUser.Text), _
                New System.Data.SqlClient.SqlParameter("@CmsMobile", txtCmsMobile.Text), _
                New System.Data.SqlClient.SqlParameter("@CmsDay", DF.fnComboData(cboCmsDay, 0)), _
                New System.Data.SqlClient.SqlParameter("@BankName", DF.fnComboData(cboBankName, 0)), _
                New System.Data.SqlClient.SqlParameter("@BankOwner", txtBankOwner.Text), _
                New System.Data.SqlClient.SqlParameter("@AccountNumber", txtAccountNumber.Text), _
                New System.Data.SqlClient.SqlParameter("@OwnerNumber", strOwnerNumber)))

            ' Only a positive key counts as a saved application. Zero or a negative value returns
            ' False, so no SMS is sent.
            If intNewKey > 0 Then
                ' fnReturn is set before the SMS call. An exception there is reported, but fnSave
                ' still reports success because the insert already ran.
                fnReturn = True
                DF_SMS.fnSmsSend_Admin(strConnectionString, Me.Text, "01000000000", "[두손ERP] 자동이체신청 - " & txtCompanyTitle.Text & "(" & strCompanyKey & ")")
            Else
                fnReturn = False
            End If

        Catch ex As Exception
            ' The error is reported here and the method returns False, unless fnReturn was already
            ' set to True.
            DF.fnErrorReportQuariZa(Me.Text, ex, "")
        Finally
            Me.Cursor = Cursors.Default
        End Try

        Return fnReturn
    End Function

    ''' <summary>
    ''' One handler serves both radio buttons because toggling either raises CheckedChanged. It
    ''' enables only the text box that matches the selected type.
    ''' </summary>
    Private Sub rdoPrivateDiv_A_CheckedChanged(sender As Object, e As EventArgs) Handles rdoPrivateDiv_A.CheckedChanged, rdoPrivateDiv_B.CheckedChanged

        If rdoPrivateDiv_A.Checked Then
            txtBirth.Enabled = True
            txtBizNum.Enabled = False
        Else
            txtBirth.Enabled = False
            txtBizNum.Enabled = True
        End If

    End Sub

End Class
