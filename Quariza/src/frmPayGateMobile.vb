' Shows a customer the payment link for one product and sends it to their phone. The constructor
' only stores the values. Load must run first: it shortens the mobile URL once into strShort,
' which the text box, the image, the Kakao message and the SMS handler all use. The click handlers
' then let staff open or copy the full payment URL, or send the short link once by SMS.
Imports System.Data.SqlClient

Public Class frmPayGateMobile
    Private strFormName As String = ""
    Private strConnectionString As String = ""
    Private strUserName As String = ""
    Private strUserMobile As String = ""
    Private strProductName As String = ""
    Private intPayPrice As Integer = 0
    Private strUrl As String = ""
    Private strUrlMobile As String = ""

    Private strShort As String = ""

    Sub New(FormName As String, ConnectionString As String, UserName As String, UserMobile As String, ProductName As String, PayPrice As Integer, Url As String, UrlMobile As String, iconProgram As Icon)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        Me.strFormName = FormName
        Me.strConnectionString = ConnectionString
        Me.strUserName = UserName
        Me.strProductName = ProductName
        Me.intPayPrice = PayPrice
        Me.strUserMobile = UserMobile
        Me.strUrl = Url
        Me.strUrlMobile = UrlMobile

        ' The form keeps its default icon when no icon is passed in.
        If iconProgram IsNot Nothing Then Me.Icon = iconProgram

    End Sub

    Private Sub frmQrCodeView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = Me.strFormName
        ' The short address is worked out once here and reused by every later step, so the SMS
        ' handler depends on this Load having run.
        Me.strShort = fnGetShortUrl(Me.strUrlMobile)

        Dim Message As String = ""

        Me.txtPayUrl.Text = Me.strShort
        ' The image source is the short address with ".qr" appended; for a short address "x", the
        ' source is "x.qr", stretched to the browser's full width.
        Me.WebBrowser1.DocumentText = "<html><body style=""margin:0px""><img src=""" & Me.strShort & ".qr"" style=""width:100%""></body></html>"
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The price goes through fnFormatComma before "원" is appended, and the button details
            ' travel as separate procedure parameters rather than inside this text.
            Message = Me.strUserName & " 고객님께서 요청하신 결제정보입니다." & vbCrLf & vbCrLf & "상품정보: " & Me.strProductName & vbCrLf & "결제금액: " & fnFormatComma(Me.intPayPrice, 2, False, False) & "원" & vbCrLf & vbCrLf & "아래 결제하기 버튼을 누르면, 결제 페이지로 연결됩니다." & vbCrLf & "감사합니다."
            '고객에게 Kakao 메시지 전송
            fnGetExecProcScalar(False, False, "", Me.strConnectionString, Me.Text, "CO_SMS..SP_TALK_SEND", _
        New SqlParameter("@TempCode", ""), _
        New SqlParameter("@Phone", Me.strUserMobile), _
        New SqlParameter("@Sender", "07000000000"), _
        New SqlParameter("@SenderKey", "YOUR_KAKAO_SENDER_KEY"), _
        New SqlParameter("@Message", Message), _
        New SqlParameter("@ProgramCode", "SOFTMIX"), _
        New SqlParameter("@UserKey", 0), _
        New SqlParameter("@TalkStatus", ""), _
        New SqlParameter("@MemberKey", 0), _
        New SqlParameter("@MemberName", ""), _
        New SqlParameter("@ButtonName", "결제하기"), _
        New SqlParameter("@ButtonUrl", Me.strUrl), _
        New SqlParameter("@ButtonUrlMobile", Me.strUrlMobile), _
        New SqlParameter("@ButtonUrlShort", Me.strShort) _
        )
        Catch ex As Exception

        Finally
            ' Whether the send succeeds or throws, the wait cursor is reset here.
            Me.Cursor = Cursors.Default

        End Try

    End Sub


    Private Sub txtPayUrl_Click(sender As Object, e As EventArgs) Handles txtPayUrl.Click
        ' The text box displays the short address, but clicking it opens the full payment URL.
        fnViewWebPage(Me.strUrl)
    End Sub

    Private Sub btnCopyUrl_Click(sender As Object, e As EventArgs) Handles btnCopyUrl.Click
        System.Windows.Forms.Clipboard.SetText(Me.strUrl)
        MsgBox("결제 주소가 복사되었습니다. 주소 입력창에 붙여넣기(Ctrl+V)하여 접속하여 주세요.", MsgBoxStyle.Information)
    End Sub

    Private Sub txtSendSms_Click(sender As Object, e As EventArgs) Handles txtSendSms.Click
        Dim Message As String = ""

        ' The short address follows the sentence directly, with no space or line break between
        ' them.
        Message = "[샘플상사] " & Me.strUserName & " 고객님의 결제정보입니다." & Me.strShort

        If fnSmsSend_Admin(Me.strConnectionString, Me.Text, Me.strUserMobile, Message) Then
            MsgBox("결제 정보가 전송되었습니다." & vbCrLf & "(발신번호가 1500-0000으로 전송이 됩니다. SMS가 수신되지 않을 경우 스팸 메시지함을 확인하여 주시기 바랍니다.)", MsgBoxStyle.Information)
            ' The button is hidden only after a successful send, so it can send once per form.
            Me.txtSendSms.Visible = False

        End If

    End Sub
End Class
