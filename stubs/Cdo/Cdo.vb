' Stand-in for the CDO (Microsoft CDO for Windows 2000) and ADODB interop types that Quariza's
' DF_EMAIL.fnSendMailCDO uses: a message whose configuration fields (the CDO schema names) say
' how to reach the SMTP server, sent with System.Net.Mail. Only the members DF_EMAIL calls.
Imports System.Collections.Generic
Imports System.Net
Imports System.Net.Mail
Imports System.Text

Namespace ADODB

    Public Class Field

        Public Property Name As String
        Public Property Value As Object

    End Class

    Public Class Fields

        Private ReadOnly dicFields As New Dictionary(Of String, Field)(StringComparer.OrdinalIgnoreCase)
        Private dicCommitted As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal strName As String) As Field
            Get
                If Not dicFields.ContainsKey(strName) Then dicFields(strName) = New Field With {.Name = strName}
                Return dicFields(strName)
            End Get
        End Property

        ''' <summary>Commits the values set so far; Send reads only committed values.</summary>
        Public Sub Update()
            dicCommitted = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            For Each fld In dicFields.Values
                dicCommitted(fld.Name) = fld.Value
            Next
        End Sub

        Friend Function fnGetValue(ByVal strName As String) As Object
            If dicCommitted.ContainsKey(strName) Then Return dicCommitted(strName)
            Return Nothing
        End Function

    End Class

End Namespace

Namespace CDO

    Public Enum CdoSendUsing
        cdoSendUsingPickup = 1
        cdoSendUsingPort = 2
    End Enum

    Public Enum CdoProtocolsAuthentication
        cdoAnonymous = 0
        cdoBasic = 1
        cdoNTLM = 2
    End Enum

    Public Interface IConfiguration
        ReadOnly Property Fields As ADODB.Fields
    End Interface

    Public Class Configuration
        Implements IConfiguration

        Private ReadOnly fldFields As New ADODB.Fields()

        Public ReadOnly Property Fields As ADODB.Fields Implements IConfiguration.Fields
            Get
                Return fldFields
            End Get
        End Property

    End Class

    Public Class BodyPart

        Public Property Charset As String = "us-ascii"

    End Class

    Public Class Message

        Private Const Schema As String = "http://schemas.microsoft.com/cdo/configuration/"

        Private ReadOnly aryAttachments As New List(Of String)

        Public Property Configuration As IConfiguration = New Configuration()
        Public Property [To] As String = ""
        Public Property From As String = ""
        Public Property BCC As String = ""
        Public Property Subject As String = ""
        Public Property HTMLBody As String = ""
        Public ReadOnly Property BodyPart As New BodyPart()
        Public ReadOnly Property HTMLBodyPart As New BodyPart()

        ''' <summary>
        ''' CDO returns the new attachment's body part and can fetch a URL with the user name and
        ''' password. This stub returns Nothing, ignores both credentials, and opens the string as a
        ''' local file path.
        ''' </summary>
        Public Function AddAttachment(ByVal strUrl As String, Optional ByVal strUserName As String = Nothing, Optional ByVal strPassword As String = Nothing) As Object
            aryAttachments.Add(strUrl)
            Return Nothing
        End Function

        ''' <summary>
        ''' Unlike CDO, Send ignores the sendusing field and always delivers over SMTP. Only
        ''' cdoBasic sets credentials here, so cdoNTLM goes out unauthenticated rather than with the
        ''' logged-on account.
        ''' </summary>
        Public Sub Send()
            Dim fields As ADODB.Fields = Configuration.Fields
            Dim strServer As String = CStr(fields.fnGetValue(Schema & "smtpserver"))
            Dim objPort As Object = fields.fnGetValue(Schema & "smtpserverport")
            Dim objSsl As Object = fields.fnGetValue(Schema & "smtpusessl")
            Dim objTimeout As Object = fields.fnGetValue(Schema & "smtpconnectiontimeout")
            Dim objAuth As Object = fields.fnGetValue(Schema & "smtpauthenticate")

            Using mail As New MailMessage()
                mail.From = New MailAddress(From)
                For Each strTo In [To].Split(New Char() {","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
                    mail.To.Add(New MailAddress(strTo.Trim()))
                Next
                For Each strBcc In BCC.Split(New Char() {","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
                    mail.Bcc.Add(New MailAddress(strBcc.Trim()))
                Next
                mail.Subject = Subject
                mail.Body = HTMLBody
                mail.IsBodyHtml = True
                mail.BodyEncoding = Encoding.GetEncoding(HTMLBodyPart.Charset)
                mail.SubjectEncoding = Encoding.GetEncoding(BodyPart.Charset)
                For Each strFile In aryAttachments
                    mail.Attachments.Add(New Attachment(strFile))
                Next

                Using smtp As New SmtpClient(strServer, If(objPort Is Nothing, 25, Convert.ToInt32(objPort)))
                    smtp.EnableSsl = objSsl IsNot Nothing AndAlso Convert.ToBoolean(objSsl)
                    If objTimeout IsNot Nothing Then smtp.Timeout = Convert.ToInt32(objTimeout) * 1000
                    If objAuth IsNot Nothing AndAlso Convert.ToInt32(objAuth) = CdoProtocolsAuthentication.cdoBasic Then
                        smtp.Credentials = New NetworkCredential(CStr(fields.fnGetValue(Schema & "sendusername")), CStr(fields.fnGetValue(Schema & "sendpassword")))
                    End If
                    smtp.Send(mail)
                End Using
            End Using
        End Sub

    End Class

End Namespace
