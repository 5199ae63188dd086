Imports Quariza
Imports System.Data.SqlClient

''' <summary>
''' Note sending and the push-server connection, shared by the note box and ObmeVex. The socket
''' itself is opened and read by the main window (frmMainMDI.fnSocketOpen/fnSocketDoRead); it is
''' handed in here with fnInitTcpClient, together with the auth code and the push key.
''' Push messages are key=value pairs joined by "&amp;", AES-encrypted with the push key
''' (DF.fnGetEncryptAES) and sent as Base64 text ending in a line feed.
''' </summary>
Public Module FUNC_INIT

    Private objPushLock As New Object

    ''' <summary>
    ''' The auth code (Member CisoAuth) this program answers to; it is sent as snd with every push.
    ''' </summary>
    Public Sub fnInitAUTHCODE(ByVal strAuthCode As String)
        VAR_USER_AUTHCODE = strAuthCode
    End Sub

    ''' <summary>
    ''' The push key (CisoCfg CisoPSKey) that encrypts every push message.
    ''' </summary>
    Public Sub fnInitPS_KEY(ByVal strPS_KEY As String)
        VAR_PS_KEY = strPS_KEY
    End Sub

    ''' <summary>
    ''' The open connection to the push server, or Nothing after a failure so that the next memo
    ''' run opens it again.
    ''' </summary>
    Public Sub fnInitTcpClient(ByVal tcpClient As System.Net.Sockets.TcpClient)
        SyncLock objPushLock
            client = tcpClient
        End SyncLock
    End Sub

    Public Function fnGetTcpClientTF() As Boolean
        SyncLock objPushLock
            Return client IsNot Nothing AndAlso client.Connected
        End SyncLock
    End Function

    ''' <summary>
    ''' Sends one message to the push server: div is "ping" (alive), "dis" (leaving) or "msg" (a new
    ''' note for the client whose auth code is strRcvAuthCode). Without a connection nothing is sent
    ''' and False is returned; a failed write drops the connection.
    ''' </summary>
    Public Function fnSendPushPC(ByVal strDiv As String, ByVal strRcvAuthCode As String, ByVal strMsgDiv As String, _
                                 ByVal strSenderCompanyKey As String, ByVal strSenderUserName As String, ByVal strKeyString As String, _
                                 ByVal intDateIdx As Integer, ByVal intNoteMsgIdx As Integer) As Boolean
        Dim strPush As String = "div=" & Uri.EscapeDataString(strDiv) & _
                                "&snd=" & Uri.EscapeDataString(VAR_USER_AUTHCODE) & _
                                "&rcv=" & Uri.EscapeDataString(strRcvAuthCode) & _
                                "&MsgDiv=" & Uri.EscapeDataString(strMsgDiv) & _
                                "&SenderCompanyKey=" & Uri.EscapeDataString(strSenderCompanyKey) & _
                                "&SenderUserName=" & Uri.EscapeDataString(strSenderUserName) & _
                                "&KeyString=" & Uri.EscapeDataString(strKeyString) & _
                                "&DateIdx=" & intDateIdx & _
                                "&NoteMsgIdx=" & intNoteMsgIdx

        SyncLock objPushLock
            If client Is Nothing OrElse Not client.Connected Then Return False
            Try
                Dim bytPush() As Byte = System.Text.Encoding.UTF8.GetBytes(DF.fnGetEncryptAES(strPush, VAR_PS_KEY) & vbLf)
                client.GetStream().Write(bytPush, 0, bytPush.Length)
                Return True
            Catch ex As Exception
                client = Nothing
                Return False
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Unread notes received since dtFromDate, as "count/DateIdx/NoteMsgIdx" (the newest one), or ""
    ''' when the lookup fails.
    ''' </summary>
    Public Function fnCheckNewMsg(ByVal dtFromDate As Date) As String
        Try
            Dim dr As DataRow = fnGetExecProcDataRow("FUNC_INIT", "CRM_FoodAdDB..USP_Board_NoteMsg_SELECT_For_New", _
                                                     New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                                     New SqlParameter("@UserIdx", VAR_USER_Idx), _
                                                     New SqlParameter("@MemberTF", VAR_MemberTF), _
                                                     New SqlParameter("@FromDate", dtFromDate))
            Return dr("NewMsgCnt") & "/" & dr("DateIdx") & "/" & dr("NoteMsgIdx")
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport("FUNC_INIT:fnCheckNewMsg", ex)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Sends a note with one attachment given by name and URL (both may be ""). See the other
    ''' overload for the result.
    ''' </summary>
    Public Function fnSendMsg(ByVal strMsgDiv As String, ByVal strNoteMsg As String, _
                              ByVal strRcvCompanyKey As String, ByVal intRcvUserIdx As Integer, ByVal strRcvUserName As String, ByVal blnRcvMemberTF As Boolean, _
                              ByVal strKeyString As String, ByVal strFileRealName As String, ByVal strFileUrl As String) As String
        Return fnSendMsg(strMsgDiv, strNoteMsg, strRcvCompanyKey, intRcvUserIdx, strRcvUserName, blnRcvMemberTF, strKeyString, _
                         strFileRealName, strFileUrl, New ArrayList(), False, Now)
    End Function

    ''' <summary>
    ''' Sends a note and alerts each receiver through the push server. A receiver user index of 0
    ''' sends to every user of that company. aryFileList holds MyCode(localPath, {serverName,
    ''' doneFlag, "", realName}); each gets its server name here (item 0), for the FTP upload that
    ''' follows. Returns "count&lt;TAB&gt;URL of the first attachment"; count 0 means nothing was sent.
    ''' </summary>
    Public Function fnSendMsg(ByVal strMsgDiv As String, ByVal strNoteMsg As String, _
                              ByVal strRcvCompanyKey As String, ByVal intRcvUserIdx As Integer, ByVal strRcvUserName As String, ByVal blnRcvMemberTF As Boolean, _
                              ByVal strKeyString As String, ByVal aryFileList As ArrayList, ByVal blnNotifyTF As Boolean, ByVal dtNotifyEndDate As Date) As String
        Return fnSendMsg(strMsgDiv, strNoteMsg, strRcvCompanyKey, intRcvUserIdx, strRcvUserName, blnRcvMemberTF, strKeyString, _
                         "", "", aryFileList, blnNotifyTF, dtNotifyEndDate)
    End Function

    Private Function fnSendMsg(ByVal strMsgDiv As String, ByVal strNoteMsg As String, _
                               ByVal strRcvCompanyKey As String, ByVal intRcvUserIdx As Integer, ByVal strRcvUserName As String, ByVal blnRcvMemberTF As Boolean, _
                               ByVal strKeyString As String, ByVal strFileRealName As String, ByVal strFileUrl As String, _
                               ByVal aryFileList As ArrayList, ByVal blnNotifyTF As Boolean, ByVal dtNotifyEndDate As Date) As String
        Dim intSendCount As Integer = 0
        Dim strFirstFileUrl As String = ""
        Try
            '수신자별로 쪽지를 저장한다. (수신거부한 사용자는 제외)
            Dim dtSend As DataTable = fnGetExecProcSELECT("FUNC_INIT", "CRM_FoodAdDB..USP_Board_NoteMsg_INSERT", _
                                                          New SqlParameter("@MsgDiv", strMsgDiv), _
                                                          New SqlParameter("@NoteMsg", strNoteMsg), _
                                                          New SqlParameter("@SenderCompanyKey", VAR_COMPANY_KEY), _
                                                          New SqlParameter("@SenderUserIdx", VAR_USER_Idx), _
                                                          New SqlParameter("@SenderMemberTF", VAR_MemberTF), _
                                                          New SqlParameter("@RcvCompanyKey", strRcvCompanyKey), _
                                                          New SqlParameter("@RcvUserIdx", intRcvUserIdx), _
                                                          New SqlParameter("@RcvMemberTF", blnRcvMemberTF), _
                                                          New SqlParameter("@KeyString", strKeyString), _
                                                          New SqlParameter("@NotifyTF", blnNotifyTF), _
                                                          New SqlParameter("@NotifyEndDate", dtNotifyEndDate), _
                                                          New SqlParameter("@FileRealName", strFileRealName), _
                                                          New SqlParameter("@FileUrl", strFileUrl))

            '첨부 파일의 서버 파일명 (여러 수신자에게 같은 파일)
            For Each mcFile As MyCode In aryFileList
                If mcFile(0).ToString.Length = 0 Then
                    mcFile(0) = Now.ToString("yyyyMMddHHmmss") & "_" & Guid.NewGuid.ToString("N") & System.IO.Path.GetExtension(mcFile(3).ToString)
                End If
            Next

            For Each drSend As DataRow In dtSend.Rows
                For Each mcFile As MyCode In aryFileList
                    fnGetExecProcScalar("FUNC_INIT", "CRM_FoodAdDB..USP_Board_NoteMsg_File_INSERT", _
                                        New SqlParameter("@DateIdx", drSend("DateIdx")), _
                                        New SqlParameter("@NoteMsgIdx", drSend("NoteMsgIdx")), _
                                        New SqlParameter("@FileRealName", mcFile(3).ToString), _
                                        New SqlParameter("@FileUrl", webFileUrlNoteMsg & mcFile(0).ToString))
                Next

                '수신자에게 알린다.
                fnSendPushPC("msg", drSend("RcvAuthCode").ToString, strMsgDiv, VAR_COMPANY_KEY, VAR_USER_NAME, strKeyString, drSend("DateIdx"), drSend("NoteMsgIdx"))
                intSendCount += 1
            Next

            If aryFileList.Count > 0 Then strFirstFileUrl = webFileUrlNoteMsg & MyCode.fnCtype(aryFileList(0))(0).ToString
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport("FUNC_INIT:fnSendMsg", ex)
        End Try
        Return intSendCount & vbTab & strFirstFileUrl
    End Function
End Module
