' Runs an FTP upload, download or delete over one or more files on a background worker while this
' form shows progress. The constructors store the connection settings, the job type and a list of
' MyCode entries: fnText holds the local path, index 0 the server path and index 1 a done flag.
' Load starts the worker with the base directory and starts a timer. The worker connects, enters
' each entry's server folder, runs the job and sets DialogResult. FTP progress events step the
' per-file bar on the form's thread, and the timer copies the shared completed count to the
' overall bar.
Imports System.IO
Public Class frmUploadFile

    Dim ftpHostName As String = ""
    Dim ftpUserName As String = ""
    Dim ftpPassword As String = ""
    Dim ftpPort As Integer = 21
    Dim ftpWorkDir As String = ""

    ''' <summary>
    ''' Cleared by any per-entry exception or by a failed connect, and read by fnGetConnectValide;
    ''' it decides between OK and Cancel at the end of a run.
    ''' </summary>
    Dim blnConnectValid As Boolean = True ' FTP 접속성공에 대한 Flag
    Dim aryFileList As ArrayList '전송할 파일 리스트
    Dim strJobDiv As String = "A" ' 작업구분 - A:Upload, B:Download, C:File Remove
    ''' <summary>
    ''' Written by the worker after each entry, failed ones included, and read by Timer1_Tick to
    ''' drive the overall bar.
    ''' </summary>
    Dim intDownCount As Integer = 0    '작업완료 파일개수

    Dim PwKey As String = ""

    Dim WithEvents ftp As New DF_FTP_Connection()

    Sub New(ByVal InLocalFile As String, _
            ByVal InServerFile As String, _
            ByVal InHostName As String, _
            ByVal InUserName As String, _
            ByVal InPassword As String, _
            ByVal InPort As Integer, _
            Optional ByVal InWorkDir As String = "", Optional ByVal pstrJobDiv As String = "A")

        ' 이 호출은 디자이너에서 필요합니다.
        InitializeComponent()

        ' InitializeComponent()를 호출한 다음에 초기화 코드를 추가하십시오.
        Dim Files As New ArrayList

        ' Builds the single entry the same way a caller-built list would look, with the done flag
        ' at index 1 starting False.
        Files.Add(New MyCode(InLocalFile, New Object() {InServerFile, False}))

        Me.aryFileList = Files

        Me.ftpHostName = InHostName
        Me.ftpUserName = InUserName
        Me.ftpPassword = InPassword
        Me.ftpPort = InPort
        Me.ftpWorkDir = InWorkDir

        Me.strJobDiv = pstrJobDiv

    End Sub

    ''' <summary>
    ''' The caller's list object is kept, not rebuilt, so the worker's later changes to index 0 and
    ''' index 1 are seen through the caller's own reference and through fnGetFileList.
    ''' </summary>
    Sub New(ByVal FileList As ArrayList, _
            ByVal InHostName As String, _
            ByVal InUserName As String, _
            ByVal InPassword As String, _
            ByVal InPort As Integer, _
            Optional ByVal InWorkDir As String = "", Optional ByVal pstrJobDiv As String = "A")

        ' 이 호출은 디자이너에서 필요합니다.
        InitializeComponent()

        ' InitializeComponent()를 호출한 다음에 초기화 코드를 추가하십시오.

        Me.aryFileList = FileList

        Me.ftpHostName = InHostName
        Me.ftpUserName = InUserName
        Me.ftpPassword = InPassword
        Me.ftpPort = InPort
        Me.ftpWorkDir = InWorkDir

        Me.strJobDiv = pstrJobDiv

    End Sub

    Private Sub frmUploadFile_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The overall bar counts entries, so its Maximum matches intDownCount once every entry is
        ' processed; a single-file job hides this bar and the count label.
        Me.pgbFileAll.Maximum = aryFileList.Count

        If aryFileList.Count > 1 Then
            Me.pgbFileAll.Visible = True
            Me.lblFileCount.Visible = True
            Me.lblFileCount.Text = "1 / " & aryFileList.Count
        Else
            Me.pgbFileAll.Visible = False
            Me.lblFileCount.Visible = False
        End If

        Select Case strJobDiv
            Case "A" ' 작업구분 - A:Upload, B:Download, C:File Remove
                lblNotify.Text = "  파일 업로드 중입니다."
            Case "B" ' 작업구분 - A:Upload, B:Download, C:File Remove
                lblNotify.Text = "  파일 다운로드 중입니다."
            Case "C" ' 작업구분 - A:Upload, B:Download, C:File Remove
                lblNotify.Text = "  파일 삭제 중입니다."
        End Select


        ' Passes the base directory as the worker argument, and the worker reads it from
        ' e.Argument instead of from the field.
        BackgroundWorker1.RunWorkerAsync(ftpWorkDir)
        Timer1.Start()

    End Sub

    Private Sub DoUpdate()
        ' Start the asynchronous operation.
        BackgroundWorker1.RunWorkerAsync("")
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        Try

        Catch ex As Exception

        End Try
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        '------------------------------------------------------
        ' 작업프로세서
        '------------------------------------------------------
        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)

        Try

            fnRunBackMain_UPDownRemove(worker, e)

        Catch ex As Exception

            ' An exception rethrown by the main routine ends up here and becomes a Cancel result.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Finally
        End Try

    End Sub

    Private Sub fnRunBackMain_UPDownRemove(worker As System.ComponentModel.BackgroundWorker, e As System.ComponentModel.DoWorkEventArgs)

        '------------------------------------------------------
        ' 파일업로드 메인 프로세서
        '------------------------------------------------------

        Dim currentDirBefore As String = ""
        ' Local copy of the argument that hides the field. For example, "\data\in\" becomes
        ' "data/in" after the replace and trims, so WorkDir is set to "/data/in".
        Dim ftpWorkDir As String = CType(e.Argument, String)
        Dim strLogTemp As String = ""

        Try

            ftp.Hostname = ftpHostName
            ftp.Username = ftpUserName
            ftp.Password = ftpPassword
            ftp.Port = ftpPort

            '대상폴더 앞에 "/"이 없으면 생성
            ftpWorkDir = ftpWorkDir.Replace("\", "/")
            ftpWorkDir = ftpWorkDir.TrimStart("/")
            ftpWorkDir = ftpWorkDir.TrimEnd("/")
            ftp.WorkDir = "/" & ftpWorkDir
            ftp.Passive = True

            ftp.Connect()

            '------------------
            ' Progress 이벤트
            '------------------
            AddHandler ftp.pgbRefresh, AddressOf pgbRefreshCall
            AddHandler ftp.CommandCompleted, AddressOf pgbComplite

            If ftp.IsConnected Then

                Dim intCountStep As Integer = 0
                For Each OneFile As MyCode In Me.aryFileList

                    ' Returns to the base directory for each entry, because the previous entry's
                    ' directory changes left the connection inside that entry's folder.
                    ftp.WorkDir = "/" & ftpWorkDir

                    Try

                        OneFile(0) = OneFile(0).ToString.Replace("\", "/")
                        strLogTemp = OneFile(0)
                        ' Splits the server path into a folder and a file name. For "sub/a/x.txt",
                        ' strLogTemp becomes "sub/a" after the trims, and index 0 is overwritten
                        ' with "x.txt", so after the run the list holds only the bare name.
                        strLogTemp = strLogTemp.Substring(0, strLogTemp.LastIndexOf("/") + 1)
                        OneFile(0) = OneFile(0).ToString.Split("/")(OneFile(0).ToString.Split("/").Length - 1)

                        strLogTemp = strLogTemp.TrimStart("/")
                        strLogTemp = strLogTemp.TrimEnd("/")

                        If strLogTemp.Length > 0 Then

                            ' Tries the whole relative folder in one step; the check below
                            ' compares where the connection ended up with base/folder.
                            ftp.ChangeWorkDir(strLogTemp)
                            strLogTemp = strLogTemp

                        End If

                        ' If the change did not reach base/folder, each folder segment is created
                        ' and entered in turn. Leading and trailing slashes are ignored in the comparison.
                        If ("/" & ftpWorkDir & "/" & strLogTemp).Trim("/") <> ftp.WorkDir.Trim("/") Then

                            ' Makes and enters each segment in order from the current directory.
                            ' For example, "sub/a" makes and enters "sub", then makes and enters
                            ' "a".
                            For k As Integer = 0 To strLogTemp.Split("/").Length - 1

                                ftp.MakeDir(strLogTemp.Split("/")(k))
                                ftp.ChangeWorkDir(strLogTemp.Split("/")(k))

                            Next

                        End If

                        Select Case strJobDiv

                            Case "A" ' 작업구분 - A:Upload, B:Download, C:File Remove

                                Dim strTempFile As String = ""

                                If File.Exists(OneFile.fnText) Then

                                    strTempFile = OneFile.fnText
                                    Try
                                        ' Sends a copy named temp.ftp from the current directory
                                        ' when the copy succeeds. If the copy throws, for example
                                        ' because temp.ftp already exists, the original path is
                                        ' uploaded instead.
                                        File.Copy(OneFile.fnText, "temp.ftp")
                                        strTempFile = "temp.ftp"
                                    Catch ex As Exception
                                    End Try

                                    If ftp.UploadFile(strTempFile, CStr(OneFile(0))) Then
                                        OneFile(1) = True
                                    End If
                                    Try
                                        ' Deletes the temporary copy only when one was made for
                                        ' this entry and the local source still exists.
                                        If strTempFile = "temp.ftp" Then
                                            If File.Exists(OneFile.fnText) Then
                                                File.Delete("temp.ftp")
                                            End If
                                        End If
                                    Catch ex As Exception
                                    End Try
                                End If

                            Case "B" ' 작업구분 - A:Upload, B:Download, C:File Remove

                                If ftp.DownloadFile(CStr(OneFile(0)), OneFile.fnText) Then
                                    OneFile(1) = True
                                End If

                            Case "C" ' 작업구분 - A:Upload, B:Download, C:File Remove

                                ' Marks the entry done without checking a result; only an
                                ' exception sends it to the catch below.
                                ftp.Delete(CStr(OneFile(0)))
                                OneFile(1) = True

                        End Select

                    Catch ex As Exception
                        ' A failure on one entry marks the whole run invalid. The loop moves on to
                        ' the next entry while the connection is still up and stops once it has
                        ' dropped.
                        blnConnectValid = False
                        If Not ftp.IsConnected Then
                            Exit For
                        End If
                    End Try
                    ' Counts every processed entry, whether or not it succeeded, so the overall
                    ' bar still reaches the full count when some entries fail.
                    intDownCount += 1

                Next

            Else

                blnConnectValid = False
                Throw New Exception("fnRunBackMain_UPLoad Error1:접속실패")

            End If

        Catch ex As Exception

            ' Wraps every failure, including the not-connected throw just above. The lines after
            ' this Try are then skipped, and DoWork sets Cancel instead.
            Throw New Exception("fnRunBackMain_UPLoad Error1:접속실패", ex)

        Finally

            Try
                ' Runs before any rethrow leaves, so a disconnect is attempted on both success and
                ' failure.
                ftp.Disconnect()
            Catch ex As Exception

            End Try

        End Try

        ' Reached only when no exception escaped; failures on individual entries still give Cancel
        ' through blnConnectValid.
        If Not blnConnectValid Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Delegate Sub fnTCP_ReceiveDelegate(ByVal strLogDiv As String, ByVal strMessage As String)

    ''' <summary>
    ''' CommandCompleted handler: the two empty strings are the signal that resets the per-file bar
    ''' to zero after its step.
    ''' </summary>
    Public Sub pgbComplite()
        fnTCP_ReceiveString("", "")
    End Sub
    Public Sub pgbRefreshCall(ByVal intPercent As Integer)
        ' The percent is passed as text but its value is never used; each event steps the bar by
        ' its Step amount instead of setting it to the percent.
        fnTCP_ReceiveString("", intPercent.ToString)
    End Sub
    Private Sub fnTCP_ReceiveString(ByVal strLogDiv As String, ByVal strMessage As String)

        Dim TCP_RSDelegate As New fnTCP_ReceiveDelegate(AddressOf fnTCP_ReceiveStringReal)
        ' Invoke runs the bar update on the thread that owns the form and waits for it to finish.
        Me.Invoke(TCP_RSDelegate, strLogDiv, strMessage)

    End Sub

    Private Sub fnTCP_ReceiveStringReal(ByVal strLogDiv As String, ByVal strMessage As String)


        pgbFile.PerformStep()
        pgbFile.Refresh()
        If strLogDiv = "" And strMessage = "" Then
            pgbFile.Value = 0
            pgbFile.Refresh()
        End If

    End Sub

    Public Function fnGetConnectValide() As Boolean
        Return blnConnectValid
    End Function

    Public Function fnGetFileList() As ArrayList
        Return Me.aryFileList
    End Function

    ''' <summary>
    ''' Setting False leaves the job type as it was, and only True forces upload; Get reports
    ''' whether the current job is upload.
    ''' </summary>
    Public Property fnSetUpLoadTF() As Boolean
        Set(value As Boolean)
            If value Then
                strJobDiv = "A"
            End If
        End Set
        Get
            Return strJobDiv = "A"
        End Get

    End Property

    Public Property fnSetstrJobDiv() As String
        Set(value As String)
            strJobDiv = value
        End Set
        Get
            Return strJobDiv
        End Get
    End Property

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Polls the worker's counter. For example, after three of five entries the label shows "3
        ' / 5".
        pgbFileAll.Value = intDownCount

        lblFileCount.Text = intDownCount & " / " & aryFileList.Count
    End Sub
End Class
