' Sends HTML mail over SMTP and prepares pieces used around that send. fnSendMail is the public
' entry point. It may replace the caller's server with one from appSettings, hands port 465 to
' fnSendMailCDO, and otherwise sends through System.Net.Mail. Both send paths catch errors and
' return them as text, and return their initial result string unchanged when nothing fails.
' fnSetComboSMTPServer fills a ComboBox with preset server entries. fnGetZalsanixMailForm wraps
' content in a fixed HTML page, which suits the strBody argument because both send paths mark the
' body as HTML.
Imports System.Net.Mail
Imports System.Text
Imports System.Net
Imports System.Windows.Forms

Public Class DF_EMAIL

    Public Overloads Shared Function fnSendMail(ByVal strSmtpServerURL As String,
                                                ByVal intPort As Integer,
                                                ByVal strUserID As String,
                                                ByVal strUserPWD As String,
                                                ByVal strTo As String,
                                                ByVal strSender As String,
                                                ByVal strSubject As String,
                                                ByVal strBody As String,
                                                Optional ByVal strAttach As String = "",
                                                Optional ByVal strSenderName As String = "",
                                                Optional ByVal strToName As String = "",
                                                Optional ByVal strToAdd As String = "",
                                                Optional ByVal blnEnableSsl As Boolean = True) As String
        ' This initial value is returned unchanged only when no check fails and no exception is
        ' caught; every failure replaces it with other text.
        Dim strResult As String = "성공"
        ' A setting points the mail server at this machine (appSettings SmtpHost, SmtpPort, SmtpEnableSsl: a local
        ' SMTP sink); without it the caller's server is used.
        If System.Configuration.ConfigurationManager.AppSettings("SmtpHost") IsNot Nothing Then
            strSmtpServerURL = System.Configuration.ConfigurationManager.AppSettings("SmtpHost")
            ' If a setting is absent, If() falls back to the caller's value as text, so CInt or
            ' CBool converts it back to the same value. A non-numeric setting throws here, outside
            ' the Try, so the exception reaches the caller instead of becoming the returned
            ' message.
            intPort = CInt(If(System.Configuration.ConfigurationManager.AppSettings("SmtpPort"), intPort.ToString))
            blnEnableSsl = CBool(If(System.Configuration.ConfigurationManager.AppSettings("SmtpEnableSsl"), blnEnableSsl.ToString))
        End If
        Try
            ' Port 465 always takes the CDO path, including a port that came from the settings
            ' override, so System.Net.Mail never sends on that port.
            If intPort = 465 Then   ' CDO 이용
                Return fnSendMailCDO(strSmtpServerURL, intPort, strUserID, strUserPWD, strTo, strSender, strSubject, strBody, strAttach, strSenderName, strToName, strToAdd, blnEnableSsl)
            End If

            ' Both Using blocks dispose the message and the client on every exit, including the
            ' early Return inside the attachment loop.
            Using wwwMail As New MailMessage
            Using smtp As New SmtpClient(strSmtpServerURL, intPort)
            With smtp
                .DeliveryMethod = SmtpDeliveryMethod.Network
                ' The Credentials set below replace default credentials in any case; Mono refuses True here
                ' ("Default credentials are not supported"), so False.
                .UseDefaultCredentials = False
                .EnableSsl = blnEnableSsl
                .Credentials = New NetworkCredential(strUserID, strUserPWD)
                .Port = intPort
                wwwMail.From = New MailAddress(strSender, strSenderName)
                wwwMail.To.Add(New MailAddress(strTo, strToName))
                wwwMail.Subject = strSubject
                wwwMail.Body = strBody
                ' UTF-8 encoding for both body and subject keeps non-ASCII text intact. IsBodyHtml
                ' means strBody is sent as markup, such as the page built by
                ' fnGetZalsanixMailForm.
                wwwMail.BodyEncoding = Encoding.UTF8
                wwwMail.IsBodyHtml = True
                wwwMail.SubjectEncoding = Encoding.UTF8
                ' Extra recipients only ever go to Bcc. For "a@x;;b@y" the split yields three
                ' parts; the empty one is skipped and two Bcc entries are added. A null strToAdd
                ' throws here, and the exception message is returned.
                If strToAdd.Length > 0 Then
                    For Each itm In strToAdd.Split(";"c)
                        If itm.Length > 0 Then
                            wwwMail.Bcc.Add(itm)
                        End If
                    Next
                End If

                ' Nothing is sent unless the sender and recipient are both non-empty and
                ' DF.fnValidEmail returns True for strTo; otherwise the fixed address message
                ' becomes the result.
                If strSender.Length > 0 And strTo.Length > 0 And DF.fnValidEmail(strTo) Then
                    For Each itm In strAttach.Split(";"c)
                        If itm.Length > 0 Then
                            Try
                                ' A missing file only shows a message box, and the mail still goes
                                ' out without that file. An exception while attaching stops before
                                ' sending and returns the text "False".
                                If IO.File.Exists(itm) Then
                                    Dim attach As New Attachment(itm)
                                    wwwMail.Attachments.Add(attach)
                                Else
                                    Call DF.fnMessageBox(DF.MessageType.MsgEtcExclamation, "첨부파일을 확인하세요", "첨부파일")
                                End If
                            Catch ex As Exception
                                Call DF.fnMessageBox(DF.MessageType.MsgEtcExclamation, "첨부파일을 확인하세요", "첨부파일")
                                Return CStr(False)
                            End Try
                        End If
                    Next
                    ' Errors from Send, such as connection, authentication or rejected-address
                    ' failures, are caught below and returned as their message.
                    .Send(wwwMail)
                Else
                    strResult = "Email주소를 확인하세요"
                End If

            End With
            End Using
            End Using
        Catch ex As Exception
            strResult = ex.Message
        End Try
        Return strResult
    End Function

    ''' <summary>
    ''' Sends through the CDO COM library, setting its configuration fields by their standard schema
    ''' names. It is called only from fnSendMail, for port 465.
    ''' </summary>
    Private Shared Function fnSendMailCDO(ByVal strSmtpServerURL As String,
                                                ByVal intPort As Integer,
                                                ByVal strUserID As String,
                                                ByVal strUserPWD As String,
                                                ByVal strTo As String,
                                                ByVal strSender As String,
                                                ByVal strSubject As String,
                                                ByVal strBody As String,
                                                Optional ByVal strAttach As String = "",
                                                Optional ByVal strSenderName As String = "",
                                                Optional ByVal strToName As String = "",
                                                Optional ByVal strToAdd As String = "",
                                                Optional ByVal blnEnableSsl As Boolean = True) As String
        Dim strResult As String = "성공"
        Dim msg As CDO.Message = Nothing
        Dim conf As CDO.IConfiguration = Nothing
        Dim fields As ADODB.Fields = Nothing
        Try
            ' Empty display names fall back to the address itself, so the headers built below
            ' always take the form name<address>.
            If strSenderName.Length = 0 Then
                strSenderName = strSender
            End If
            If strToName.Length = 0 Then
                strToName = strTo
            End If
            ' Only this path trims a user ID such as "user@host" to "user" before basic
            ' authentication; the System.Net.Mail path sends the full ID.
            If strUserID.IndexOf("@") > -1 Then
                strUserID = strUserID.Split("@"c)(0)
            End If

            msg = New CDO.Message()
            conf = msg.Configuration
            fields = conf.Fields

            With fields
                .Item("http://schemas.microsoft.com/cdo/configuration/sendusing").Value = CDO.CdoSendUsing.cdoSendUsingPort
                .Item("http://schemas.microsoft.com/cdo/configuration/smtpserver").Value = strSmtpServerURL
                .Item("http://schemas.microsoft.com/cdo/configuration/smtpserverport").Value = intPort
                .Item("http://schemas.microsoft.com/cdo/configuration/smtpusessl").Value = blnEnableSsl
                .Item("http://schemas.microsoft.com/cdo/configuration/smtpconnectiontimeout").Value = 60

                .Item("http://schemas.microsoft.com/cdo/configuration/smtpauthenticate").Value = CDO.CdoProtocolsAuthentication.cdoBasic

                .Item("http://schemas.microsoft.com/cdo/configuration/sendusername").Value = strUserID
                .Item("http://schemas.microsoft.com/cdo/configuration/sendpassword").Value = strUserPWD

                ' Update commits the pending field changes to the configuration before the message
                ' is sent with it.
                .Update()
            End With

            msg.To = strToName & "<" & strTo & ">"
            msg.From = strSenderName & "<" & strSender & ">"
            If strToAdd.Length > 0 Then
                ' CDO takes a comma-separated list, so each ";" becomes ",". Empty entries pass
                ' through, so "a@x;;b@y" becomes "a@x,,b@y".
                msg.BCC = strToAdd.Replace(";"c, ","c)
            End If
            msg.Subject = strSubject
            msg.HTMLBody = strBody
            msg.BodyPart.Charset = "UTF-8"
            msg.HTMLBodyPart.Charset = "UTF-8"

            ' A missing file only records a result text while the loop and the send continue. The
            ' mail can therefore go out while the returned value names the missing attachment. A
            ' read error returns "False" without sending.
            For Each itm In strAttach.Split(";"c)
                If itm.Length > 0 Then
                    Try
                        If IO.File.Exists(itm) Then
                            msg.AddAttachment(itm, Nothing, Nothing)
                        Else
                            strResult = "첨부 파일이 존재하지 않습니다."
                        End If
                    Catch ex As Exception
                        strResult = "첨부 파일을 읽을 수 없습니다."
                        Return CStr(False)
                    End Try
                End If
            Next

            msg.Send()
        Catch ex As Exception
            strResult = ex.Message
        End Try
        Return strResult
    End Function

    ''' <summary>
    ''' Takes the text after the last dot, uppercased, and maps it to a MIME type; "photo.jpg" gives
    ''' JPG and so "image/jpeg". A name with no dot is compared whole. Only JPG and GIF change the
    ''' octet-stream default.
    ''' </summary>
    Private Shared Function fnSendMailGetContentType(ByVal strAttach As String) As String
        Dim strResult As String = "Application/octet-stream"
        Try
            Select Case strAttach.Split("."c)(strAttach.Split("."c).Length - 1).ToUpper
                Case "JPG"
                    strResult = "image/jpeg"
                Case "GIF"
                    strResult = "image/gif"
                Case "PNG"
                Case "BMP"
            End Select
        Catch ex As Exception
            Throw New Exception("DF_EMAIL:fnSendMailGetContentType:" & ex.Message & vbCrLf & strAttach, ex)
        End Try
        Return strResult
    End Function

    ''' <summary>
    ''' Each entry pairs a label with an object array holding a host, a port, a help address and a
    ''' fourth value: a domain text, or False in the first entry. The first entry has an empty host
    ''' and port 0.
    ''' </summary>
    Public Shared Sub fnSetComboSMTPServer(ByVal cboCombo As ComboBox)
        Try
            With cboCombo
                ' BeginUpdate and EndUpdate suppress repainting while the list is rebuilt. Setting
                ' SelectedIndex after EndUpdate moves the selection from -1 after Clear to the
                ' first entry once the list is complete.
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(New MyCode("사용안함", {"", 0, "", False}))
                .Items.Add(New MyCode("다음(한메일)", {"smtp.daum.net", 465, "http://cs.daum.net/faq/43/9234.html?faqId=24082#24083", "daum.net"}))
                .Items.Add(New MyCode("네이버", {"smtp.naver.com", 587, "https://help.naver.com/support/contents/contents.nhn?serviceNo=2342&categoryNo=2281", "naver.com"}))
                .Items.Add(New MyCode("구글", {"smtp.gmail.com", 587, "https://help.example/smtp/gmail", ""}))
                .EndUpdate()
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            Throw New Exception("DF:fnSetComboPayWay" & ex.Message & vbCrLf & "", ex)
        End Try
    End Sub

    ''' 기본양식
    ''' strContents는 추가되는 문구
    ''' strTitle 은 제목으로 사용됨
    Public Shared Function fnGetZalsanixMailForm(ByVal strContents As String, Optional ByVal strTitle As String = "") As String
        Dim strResult As String = ""
        Try
            ' The page is a fixed 700px table: a logo row, a top image strip, an h3 title row only
            ' when strTitle is non-empty, the content row and a footer. strTitle and strContents
            ' are inserted as-is, without HTML encoding, so they can carry their own markup.
            strResult = "<html><head><title>샘플 웹메일</title></head><body style=""font-family:Dotum; font-size:12px; border:0""><div align=""center"">"
            strResult &= "<table width=""700px"" border=""0"" cellpadding=""0"" cellspacing=""0"">"
            strResult &= "<tr><td width=""700px"" height=""60px"" valign=""center""><img src=""http://mail.example/service/emailform/mailmain_logo.png""></td></tr>"
            strResult &= "<tr><td background=""http://mail.example/service/emailform/mailmain_top.png"" width=""700px"" height=""15px""></td></tr>"
            If strTitle.Length > 0 Then
                strResult &= "<tr><td style=""padding:20px 20px 0px 20px; border-left:1px solid #dedede; border-right:1px solid #dedede""><h3>" & strTitle & "</h3></td></tr>"
            End If
            strResult &= "<tr><td style=""padding:20px; border-left:1px solid #dedede; border-right:1px solid #dedede"">" & strContents & "</td></tr>"
            strResult &= "<tr><td style=""padding:20px; border-left:1px solid #dedede; border-right:1px solid #dedede; border-bottom:1px solid #dedede; background-color:#f8f8f8; text-align:center;"" width=""700px"">"
            strResult &= "ⓒ <strong>ZALSANIX</strong> &nbsp; <a href=""http://www.company.example"" target=""_blank"">http://www.company.example</a> &nbsp; <font color=""#aaaaaa"">|</font> &nbsp; Tel 1500-0000 &nbsp; <font color=""#aaaaaa"">|</font> &nbsp; 서울시 예시구 예시로 1, 100호"
            strResult &= "</td></tr></table></div></body></html>"
        Catch ex As Exception
            ' If building the page fails, the bare content is returned, so the caller still gets a
            ' body to send.
            strResult = strContents
        Finally
        End Try
        Return strResult
    End Function

End Class
