''' <summary>
''' Shows a payment item's name and price and, on load, fills in bank account details from a stored
''' procedure. The constructor stores the connection string, name and price in fields that the Load
''' handler and lookup read later. Buttons open a web page or copy the account number.
''' </summary>
Public Class frmZalsanixBankView
    Dim strConnectionString As String = ""
    Dim strPayName As String = ""
    Dim intPayPrice As Integer = 0

    Public Sub New(ConnectionString As String, inPayName As String, inPayPrice As Integer, iconProgram As Icon)
        InitializeComponent()
        strConnectionString = ConnectionString
        strPayName = inPayName
        intPayPrice = inPayPrice

        Me.Icon = iconProgram
        Me.ShowIcon = True
    End Sub

    Private Sub frmCalroFenBankView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.txtPayName.Text = strPayName
        Me.txtPayPrice.Text = DF.fnFormatComma(CStr(intPayPrice), 2, False, False) & "원"

        UpdateInfo_BankInfo() '은행계좌조회
    End Sub

    Private Sub UpdateInfo_BankInfo()
        Try
            Cursor = Cursors.WaitCursor

            dtDataTable = DF.fnGetExecProcSELECT(False, strConnectionString, Me.Text, "PJ_PublicServiceDB..USP_Brinetec_Bank_SELECT")

            If dtDataTable.Rows.Count > 0 Then
                ' With several rows, each overwrites the text boxes, so the last row's values
                ' remain shown.
                For Each dr As DataRow In dtDataTable.Rows
                    Me.txtBankTitle.Text = dr("BankTitle").ToString
                    Me.txtBankNumber.Text = dr("BankNumber").ToString
                    Me.txtBankName.Text = dr("BankName").ToString
                Next
            End If
        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex, "")
        Finally
            ' Runs even after an error, so the wait cursor never stays on.
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        fnViewWebPage("https://www.kbstar.com/")
    End Sub

    Private Sub btnCopyNumber_Click(sender As Object, e As EventArgs) Handles btnCopyNumber.Click
        ' Dashes are stripped, so 123-45-678 is copied as 12345678.
        Clipboard.SetText(Me.txtBankNumber.Text.Replace("-", ""))
        '클립보드에 문자열을 복사하는 부분

        MsgBox("계좌번호가 복사되었습니다.", MsgBoxStyle.Information)
    End Sub

End Class
