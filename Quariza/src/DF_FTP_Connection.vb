Imports System.IO
Imports System.Net

''' <summary>
''' FTP client of frmUploadFile, over System.Net.FtpWebRequest. WorkDir is the server folder
''' that relative names are taken from. pgbRefresh reports every further tenth of a transfer
''' (the percent done), CommandCompleted the end of each upload or download.
''' </summary>
Public Class DF_FTP_Connection

    Public Event pgbRefresh(ByVal intPercent As Integer)
    Public Event CommandCompleted()

    Public Property Hostname As String = ""
    Public Property Username As String = ""
    Public Property Password As String = ""
    Public Property Port As Integer = 21
    Public Property Passive As Boolean = True
    Public Property WorkDir As String = "/"

    Private blnConnectedTF As Boolean = False

    Public ReadOnly Property IsConnected As Boolean
        Get
            Return blnConnectedTF
        End Get
    End Property

    ''' <summary>
    ''' Joins WorkDir and a relative name with forward slashes. WorkDir "/data/" with "a\b.txt"
    ''' gives Hostname, the port and the path /data/a/b.txt. An empty name points at WorkDir itself,
    ''' and an empty WorkDir becomes "/".
    ''' </summary>
    Private Function fnGetUri(ByVal strName As String) As String
        Dim strPath As String = WorkDir.Replace("\", "/").TrimEnd("/"c)
        If strName.Length > 0 Then strPath = strPath & "/" & strName.Replace("\", "/").TrimStart("/"c)
        If Not strPath.StartsWith("/") Then strPath = "/" & strPath
        Return "ftp://" & Hostname & ":" & Port.ToString & strPath
    End Function

    ''' <summary>
    ''' Each call builds a fresh request. KeepAlive False closes the control connection after every
    ''' command, so nothing is held between calls and the login repeats each time. Binary mode keeps
    ''' file bytes unchanged.
    ''' </summary>
    Private Function fnGetRequest(ByVal strName As String, ByVal strMethod As String) As FtpWebRequest
        Dim ftpRequest As FtpWebRequest = CType(WebRequest.Create(fnGetUri(strName)), FtpWebRequest)
        ftpRequest.Credentials = New NetworkCredential(Username, Password)
        ftpRequest.UsePassive = Passive
        ftpRequest.UseBinary = True
        ftpRequest.KeepAlive = False
        ftpRequest.Method = strMethod
        Return ftpRequest
    End Function

    ''' <summary>
    ''' Runs a command whose reply body is not needed, and disposing the response ends it. Failures
    ''' surface as a WebException.
    ''' </summary>
    Private Sub fnRunCommand(ByVal strName As String, ByVal strMethod As String)
        Using ftpResponse As FtpWebResponse = CType(fnGetRequest(strName, strMethod).GetResponse(), FtpWebResponse)
        End Using
    End Sub

    ''' <summary>
    ''' Logs in and lists WorkDir. IsConnected tells whether that worked; the error itself is thrown.
    ''' </summary>
    Public Sub Connect()
        ' The flag is cleared first, so a failed login leaves IsConnected False while the
        ' exception propagates.
        blnConnectedTF = False
        fnRunCommand("", WebRequestMethods.Ftp.ListDirectory)
        blnConnectedTF = True
    End Sub

    Public Sub Disconnect()
        ' Only the flag changes, because no connection stays open between commands.
        blnConnectedTF = False
    End Sub

    ''' <summary>
    ''' Enters the folder strDir below WorkDir when it exists there; otherwise WorkDir stays.
    ''' </summary>
    Public Sub ChangeWorkDir(ByVal strDir As String)
        Try
            ' The trailing slash makes the listing target the folder. Only a successful listing
            ' reaches the next line, so "sub\" under "/data" sets WorkDir to "/data/sub".
            ' Exceptions other than WebException still propagate.
            fnRunCommand(strDir & "/", WebRequestMethods.Ftp.ListDirectory)
            WorkDir = WorkDir.TrimEnd("/"c) & "/" & strDir.Replace("\", "/").Trim("/"c)
        Catch ex As WebException
        End Try
    End Sub

    ''' <summary>
    ''' Makes the folder strDir below WorkDir. A folder that already stands is left as it is.
    ''' </summary>
    Public Sub MakeDir(ByVal strDir As String)
        Try
            fnRunCommand(strDir, WebRequestMethods.Ftp.MakeDirectory)
        Catch ex As WebException
            Dim ftpResponse As FtpWebResponse = TryCast(ex.Response, FtpWebResponse)
            ' A 550 reply is taken to mean the folder already exists. Any other failure, or one
            ' without an FTP response, is rethrown.
            If ftpResponse Is Nothing OrElse ftpResponse.StatusCode <> FtpStatusCode.ActionNotTakenFileUnavailable Then Throw
        End Try
    End Sub

    Public Sub Delete(ByVal strRemoteFile As String)
        ' Errors such as a missing file propagate as a WebException.
        fnRunCommand(strRemoteFile, WebRequestMethods.Ftp.DeleteFile)
    End Sub

    Public Function UploadFile(ByVal strLocalFile As String, ByVal strRemoteFile As String) As Boolean
        Dim ftpRequest As FtpWebRequest = fnGetRequest(strRemoteFile, WebRequestMethods.Ftp.UploadFile)
        Using stmLocal As New FileStream(strLocalFile, FileMode.Open, FileAccess.Read)
            ' The length is set before the request stream opens, because the upload starts once it
            ' is opened.
            ftpRequest.ContentLength = stmLocal.Length
            Using stmRemote As Stream = ftpRequest.GetRequestStream()
                fnCopyStream(stmLocal, stmRemote, stmLocal.Length)
            End Using
        End Using
        ' Reading the response waits for the server to confirm the transfer. The method returns
        ' True or throws, never False.
        Using ftpResponse As FtpWebResponse = CType(ftpRequest.GetResponse(), FtpWebResponse)
        End Using
        RaiseEvent CommandCompleted()
        Return True
    End Function

    Public Function DownloadFile(ByVal strRemoteFile As String, ByVal strLocalFile As String) As Boolean
        ' -1 means the size is unknown. If the size query fails, the download still runs but
        ' fnCopyStream raises no progress events.
        Dim lngSize As Long = -1
        Try
            Using ftpResponse As FtpWebResponse = CType(fnGetRequest(strRemoteFile, WebRequestMethods.Ftp.GetFileSize).GetResponse(), FtpWebResponse)
                lngSize = ftpResponse.ContentLength
            End Using
        Catch ex As WebException
        End Try
        Using ftpResponse As FtpWebResponse = CType(fnGetRequest(strRemoteFile, WebRequestMethods.Ftp.DownloadFile).GetResponse(), FtpWebResponse)
            ' FileMode.Create overwrites an existing local file.
            Using stmRemote As Stream = ftpResponse.GetResponseStream(), stmLocal As New FileStream(strLocalFile, FileMode.Create, FileAccess.Write)
                fnCopyStream(stmRemote, stmLocal, lngSize)
            End Using
        End Using
        RaiseEvent CommandCompleted()
        Return True
    End Function

    Private Sub fnCopyStream(ByVal stmFrom As Stream, ByVal stmTo As Stream, ByVal lngSize As Long)
        Dim bytBuffer(8191) As Byte
        Dim lngDone As Long = 0
        Dim intStepDone As Integer = 0
        Dim intRead As Integer = stmFrom.Read(bytBuffer, 0, bytBuffer.Length)
        Do While intRead > 0
            stmTo.Write(bytBuffer, 0, intRead)
            lngDone += intRead
            If lngSize > 0 Then
                ' Raises one event per tenth passed, and possibly several for one chunk. With
                ' lngSize 1000 and 250 bytes done, 2500 passes 1000 and 2000 but not 3000, so 10
                ' and 20 are raised. intStepDone stops at 10, so 100 is raised once even if more
                ' bytes arrive than lngSize.
                Do While intStepDone < 10 AndAlso lngDone * 10 >= (intStepDone + 1) * lngSize
                    intStepDone += 1
                    RaiseEvent pgbRefresh(intStepDone * 10)
                Loop
            End If
            intRead = stmFrom.Read(bytBuffer, 0, bytBuffer.Length)
        Loop
    End Sub

End Class
