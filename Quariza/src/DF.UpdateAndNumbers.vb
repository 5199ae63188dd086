Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Security.Cryptography

Imports System.Text

Partial Public Class DF
#Region "변수 정의 "
#End Region
#Region "프로그램 자동 업데이트 "
    ''' <summary>
    ''' 프로그램 자동 업데이트
    ''' </summary>
    ''' <returns>
    ''' 0: 업데이트 성공
    ''' 1: 최신업데이트 실행
    ''' -1: 서버 점검중
    ''' -2: ProgramInfo 파일 읽기 실패
    ''' -3: 서버 연결 오류
    ''' -4: 정상적인 시간에 연결하세요.
    ''' </returns>
    ''' <remarks>
    ''' ProjectCode는 [ProgramInfo.xml] 파일에서 항목명 으로 표기된 프로그램코드를 입력한다.
    ''' ProjectCode와 ExecFileName이 다를 경우 입력한다.
    ''' 추가 파라메타가 필요한 경우 EtcPara에 입력한다.
    ''' UpdateCheck는 업데이트 체크파일 생성에 대한 진행상태를 판단하는 DB체크 TF
    ''' </remarks>
    Public Shared Function fnInitProgramUpdate(ProjectCode As String, ExecFileName As String, EtcPara As String, UpdateCheckTF As Boolean) As String
        Dim strReturn As String = ""
        Dim intInit As Integer = 0
        Dim strProjectTitle As String = ""
        Dim strXMLAddress As String = ""
        Dim blnUpdate As Boolean = False
        Dim blnServer As Boolean = True
        Dim strServerIP As String = ""
        Dim strServerPort As String = ""
        Dim blnExistProgramCode As Boolean = False

        '프로그램 업데이터 파일 교체
        Dim intLoop As Integer
        Dim ps() As System.Diagnostics.Process
        ' If a newer copy of an updater sits in the Update subfolder (JaldaNor is checked before
        ' AUpdater), the running updater process is stopped and the staged copy replaces the one
        ' in the startup folder. Any failure is only reported, so startup goes on with the old
        ' updater.
        Try
            intLoop = 0
            Dim ExeName As String = ""
            If File.Exists(System.Windows.Forms.Application.StartupPath & "\Update\JaldaNor.exe") Then
                ExeName = "JaldaNor"
            ElseIf File.Exists(System.Windows.Forms.Application.StartupPath & "\Update\AUpdater.exe") Then
                ExeName = "AUpdater"
            End If
            If ExeName.Length > 0 Then
                ps = System.Diagnostics.Process.GetProcessesByName(ExeName)
                If ps.Length > 0 Then
                    ' Only the first process with that name is killed. After WaitForExit's five
                    ' seconds, HasExited is polled at most five more times, 500 ms apart.
                    ps(0).Kill()
                    ps(0).WaitForExit(5000)
                    Do Until ps(0).HasExited Or intLoop >= 5
                        System.Threading.Thread.Sleep(500)
                        intLoop += 1
                    Loop
                End If
                ' File.Move throws if the target already exists, so the old copy is deleted first;
                ' File.Delete does not throw when the file is absent.
                File.Delete(System.Windows.Forms.Application.StartupPath & "\" & ExeName & ".exe")
                File.Move(System.Windows.Forms.Application.StartupPath & "\Update\" & ExeName & ".exe", System.Windows.Forms.Application.StartupPath & "\" & ExeName & ".exe")
            End If
        Catch ex As Exception
            fnErrorReportQuariZa("DF:fnInitProgramUpdate:1", ex)
        End Try

        '트래픽 체크후 동기화 11월 '15

        Dim data_chck As DataSet
        Try
            data_chck = New DataSet
            ' The address comes from the TrafficCheckAddress app setting, or a built-in default
            ' when the key is missing. ReadXml fetches and parses that document.
            data_chck.ReadXml(If(System.Configuration.ConfigurationManager.AppSettings("TrafficCheckAddress"), "http://update-server.example/traffic_check.xml"))

            ' The first row of table TrafficCheck must carry exactly "OK" in column value. Any
            ' other value, or a missing table, row or network failure (the Catch below), sets -4,
            ' which skips every later step and makes the method return "-4".
            If data_chck.Tables("TrafficCheck").Rows(0).Item("value").ToString <> "OK" Then
                intInit = -4
            End If
        Catch ex As Exception
            intInit = -4
        End Try

        Try
            If intInit = 0 Then
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '프로그램 설정 파일 읽기
                Dim dsProgramInfo As New DataSet("ObjectList")
                dsProgramInfo.Reset()
                ' The program list is read from the location held in strProgramInfo. A failure
                ' here lands in the outer Catch with blnExistProgramCode still False, giving code
                ' 100.
                dsProgramInfo.ReadXml(strProgramInfo)
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '프로젝트 코드에 따른 XML 설정 파일 읽기
                For Each dtrow As DataRow In dsProgramInfo.Tables("Project").Rows
                    ' The match ignores case and the first matching row wins, e.g. "main" matches
                    ' ProgramCode "MAIN".
                    If dtrow("ProgramCode").ToString.ToUpper = ProjectCode.ToUpper Then
                        strProjectTitle = dtrow("ProjectTitle").ToString
                        strXMLAddress = dtrow("XmlAddress").ToString
                        blnExistProgramCode = True
                        Exit For
                    End If
                Next
                ' The throw jumps to the outer Catch, which turns an unknown program code into
                ' return code 100 rather than -2.
                If Not blnExistProgramCode Then Throw New Exception("업데이트 정책에 포함되지 않은 프로그램입니다.")
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '세부 설정 파일 읽기
                dsProgramInfo.Reset()
                ' Reset drops the previous tables and schema, so the per-program detail XML fully
                ' replaces the program list in the same DataSet.
                dsProgramInfo.ReadXml(strXMLAddress)
                ' ServerStatus is converted implicitly to Boolean. False shows the maintenance
                ' message and leaves -1, which blocks both the address lookup and the file check.
                blnServer = dsProgramInfo.Tables("ServerConfig").Rows(0).Item("ServerStatus")

                If Not blnServer Then
                    MsgBox("지금은 서버 점검중으로 " & strProjectTitle & " 서비스 이용할 수 없습니다.", MsgBoxStyle.Exclamation, Nothing)
                    intInit = -1
                End If
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                If intInit = 0 Then
                    strServerIP = dsProgramInfo.Tables("ServerConfig").Rows(0).Item("SetIp").ToString
                    strServerPort = dsProgramInfo.Tables("ServerConfig").Rows(0).Item("SetPort").ToString
                    '서버 정보 설정
                    If strServerPort.Length > 0 Then
                        ' The result is "ip,port" when SetPort is non-empty and bare "ip"
                        ' otherwise. It is the method's result unless a nonzero code replaces it
                        ' at the end.
                        strReturn = strServerIP & "," & strServerPort
                    Else
                        strReturn = strServerIP
                    End If
                End If
                ' The file check runs only when the caller asks for it and the server is up. It
                ' reads table UpdateList from the same detail XML.
                If UpdateCheckTF AndAlso intInit = 0 Then
                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    '업데이트 리스트 업로드 체크
                    Dim objectName As String = ""
                    Dim objectType As String = ""
                    Dim objectSize As String = ""
                    Dim objectLocation As String = ""
                    Dim objectVersion As String = ""
                    Dim objectMakeDate As String = ""
                    Try
                        For Each dtrow As DataRow In dsProgramInfo.Tables("UpdateList").Rows
                            Try
                                ' A non-Boolean or missing EnableTF throws into the empty per-row
                                ' Catch, so that row is skipped silently. The same happens to any
                                ' other parse failure in the row.
                                If dtrow.Item("EnableTF") = True Then
                                    objectName = dtrow.Item("ObjectName").ToString
                                    objectType = dtrow.Item("ObjectType").ToString
                                    objectSize = dtrow.Item("ObjectSize").ToString
                                    objectLocation = dtrow.Item("Location").ToString
                                    objectVersion = dtrow.Item("Version").ToString
                                    objectMakeDate = dtrow.Item("MakeDate").ToString
                                    ' Type "F" marks a folder row; every other type is a file
                                    ' compared against its local copy under
                                    ' StartupPath\Location\ObjectName.
                                    If objectType <> "F" Then
                                        Dim fi As New System.IO.FileInfo(System.Windows.Forms.Application.StartupPath & "\" & objectLocation & "\" & objectName)
                                        Dim LastWriteTime As Date
                                        Dim vsV As String = ""
                                        ' A missing local file is enough to require an update, so
                                        ' the scan stops here. Later folder rows are then not
                                        ' created.
                                        If Not fi.Exists Then
                                            blnUpdate = True
                                            Exit For
                                        End If
                                        vsV = FileVersionInfo.GetVersionInfo(fi.FullName).FileVersion
                                        ' Files without a version resource report Nothing, which
                                        ' is treated as "1.0" so that the Version comparison can
                                        ' still run.
                                        If vsV Is Nothing Then vsV = "1.0"
                                        LastWriteTime = fi.LastWriteTime
                                        If (objectType.ToLower = "exe" Or objectType.ToLower = "dll") AndAlso New Version(objectVersion) > New Version(vsV) Then
                                            blnUpdate = True
                                        Else
                                            ' When MakeDate does not parse as a date, Korean and
                                            ' English AM/PM markers are stripped before the
                                            ' comparison below.
                                            If Not IsDate(objectMakeDate) Then objectMakeDate = objectMakeDate.Replace("오후", "").Replace("오전", "").Replace("AM", "").Replace("PM", "")
                                            ' The MakeDate string is converted to Date to compare
                                            ' with the local last-write time, e.g. server
                                            ' 2020-03-02 against local 2020-03-01 requires an
                                            ' update. A hit here sets the flag but keeps scanning,
                                            ' so later folder rows are still created.
                                            If objectMakeDate > LastWriteTime And objectType.ToLower <> "exe" And objectType.ToLower <> "dll" Then
                                                blnUpdate = True
                                            End If
                                        End If
                                    Else
                                        ' The folder path is StartupPath, a backslash, then
                                        ' Location and ObjectName joined directly.
                                        If Not Directory.Exists(System.Windows.Forms.Application.StartupPath & "\" & objectLocation & objectName) Then
                                            Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\" & objectLocation & objectName)
                                        End If
                                    End If
                                End If
                            Catch ex As Exception
                            End Try
                        Next
                    Catch ex As Exception
                    End Try
                End If
            End If
        Catch ex As Exception
            ' A failure before the program code matched (list read failure or the throw above)
            ' gives 100 with no update. A failure after that, e.g. an unreadable detail XML or
            ' missing ServerConfig, gives -2.
            If Not blnExistProgramCode Then
                blnUpdate = False
                intInit = 100
            Else
                intInit = -2
            End If
        End Try

        Try
            ' The updater is launched only when a file check found a difference and every earlier
            ' step left the code at 0.
            If blnUpdate AndAlso intInit = 0 Then
                If ExecFileName.Length = 0 Then
                    ' Normalising the name, e.g. "" with ProjectCode "Main" becomes "Main.exe",
                    ' and both "Main" and "Main.exe" become "Main.exe".
                    ExecFileName = ProjectCode & ".exe"
                Else
                    ExecFileName = (ExecFileName.Replace(".exe", "")) & ".exe"
                End If
                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\JaldaNor.exe") Then
                    ' Arguments are ProjectCode, the exe name and EtcPara, separated by spaces.
                    ' Code 1 is returned as "1".
                    Process.Start(System.Windows.Forms.Application.StartupPath & "\JaldaNor.exe", ProjectCode & " " & ExecFileName & " " & EtcPara)
                    intInit = 1
                ElseIf System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\AUpdater.exe") Then
                    Process.Start(System.Windows.Forms.Application.StartupPath & "\AUpdater.exe", ProjectCode & " " & ExecFileName & " " & EtcPara)
                    intInit = 1
                Else
                    ' With neither updater present, a message is shown and the code stays 0, so
                    ' the server address is still returned.
                    MsgBox("자동 업데이트를 실행할 수 없습니다." & vbCrLf & "최신 버전을 다운로드 받아 새로 설치하시기 바랍니다.[ErrorCode=100]", MsgBoxStyle.Information, Nothing)
                End If
            End If
        Catch ex As Exception
            fnErrorReportQuariZa("DF:fnInitProgramUpdate:3", ex)
        End Try
        ' A nonzero code replaces the address as text, e.g. -4 becomes "-4". On success the result
        ' is the address.
        If intInit <> 0 Then strReturn = intInit

        Return strReturn
    End Function
    ''' <summary>
    ''' 필수 업데이트 내역 체크
    ''' </summary>
    ''' <remarks>메인 프로그램에서 실행</remarks>
    Public Shared Function fnInitProgramUpdateMustCheck(ProjectCode As String, strDB As String, Optional ByVal strDownURL As String = "") As Boolean
        ' Works like the file check of fnInitProgramUpdate, but takes the list from the database
        ' and only answers True/False. When True it warns the user, adding strDownURL to the
        ' message.
        Dim blnReturn As Boolean = False
        Try
            ' The list comes from stored procedure USP_Program_Updater_SELECT, filtered by
            ' @ProgramCode. If the call fails, the outer Catch returns False, so a failed query
            ' reads the same as "no pending update".
            Dim dtResult As DataTable = fnGetExecProcSELECT(False, strDB, "fnInitProgramUpdateMustCheck", "PJ_PublicServiceDB..USP_Program_Updater_SELECT",
                                                            {New SqlParameter("@ProgramCode", ProjectCode)})
            Dim objectName As String = ""
            Dim objectType As String = ""
            Dim objectSize As String = ""
            Dim objectLocation As String = ""
            Dim objectVersion As String = ""
            Dim objectMakeDate As String = ""
            Try
                For Each dtrow As DataRow In dtResult.Rows
                    Try
                        If dtrow.Item("EnableTF") = True Then
                            objectName = dtrow.Item("ObjectName").ToString
                            objectType = dtrow.Item("ObjectType").ToString
                            objectSize = dtrow.Item("ObjectSize").ToString
                            objectLocation = dtrow.Item("Location").ToString
                            objectVersion = dtrow.Item("Version").ToString
                            objectMakeDate = dtrow.Item("MakeDate").ToString
                            ' Folder rows ("F") are ignored here; no directories are created.
                            If objectType <> "F" Then
                                Dim fi As New System.IO.FileInfo(System.Windows.Forms.Application.StartupPath & "\" & objectLocation & "\" & objectName)
                                Dim strFileVersion As String = ""
                                Dim LastWriteTime As Date
                                Dim vsV As String = ""
                                ' A missing local file means a pending update, and scanning stops
                                ' at once.
                                If Not fi.Exists Then
                                    blnReturn = True
                                    Exit For
                                End If
                                vsV = FileVersionInfo.GetVersionInfo(fi.FullName).FileVersion
                                If vsV Is Nothing Then vsV = "1.0"
                                LastWriteTime = fi.LastWriteTime
                                ' Same rule as fnInitProgramUpdate: exe/dll rows use
                                ' System.Version, others use MakeDate against the last-write time.
                                ' A row that fails to parse is skipped by the empty Catch.
                                If (objectType.ToLower = "exe" Or objectType.ToLower = "dll") AndAlso New Version(objectVersion) > New Version(vsV) Then
                                    blnReturn = True
                                Else
                                    If Not IsDate(objectMakeDate) Then objectMakeDate = objectMakeDate.Replace("오후", "").Replace("오전", "").Replace("AM", "").Replace("PM", "")
                                    If objectMakeDate > LastWriteTime And objectType.ToLower <> "exe" And objectType.ToLower <> "dll" Then
                                        blnReturn = True
                                    End If
                                End If
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                Next
            Catch ex As Exception
                blnReturn = False
            End Try
        Catch ex As Exception
            blnReturn = False
        End Try
        ' The warning is shown only for True; the caller still receives the flag.
        If blnReturn Then
            MsgBox("필수 업데이트가 남아 있습니다. " & vbCrLf & "업데이트가 정상적으로 진행되지 않으면 재설치 해주세요." & vbCrLf & strDownURL, MsgBoxStyle.Exclamation, Nothing)
        End If
        Return blnReturn
    End Function
    ''' <summary>
    ''' DB이용하여 프로그램 자동 업데이트
    ''' </summary>
    ''' <param name="strConnectString">DB접속스트링</param>
    ''' <param name="ExecFileName">업데이트 실행할 파일명</param>
    ''' <param name="UpdateCheckTF">true인 경우 업데이트파일 체크(가장 최신으로 업데이트 파일 생성한 뒤 사용할 것)</param>
    ''' <param name="EtcPara">추가 파라미터</param>
    Public Shared Function fnInitProgramUpdateDB(strConnectString As String, ExecFileName As String, UpdateCheckTF As Boolean, Optional ByVal EtcPara As String = "") As String
        ' Same flow as fnInitProgramUpdate, but the file list comes from USP_Update_SELECT over
        ' strConnectString, with no traffic or server-status check. Returns "" when nothing is
        ' launched, "1" when AUpdaterIM starts, and "100" when the query or check fails.
        Dim strReturn As String = ""
        Dim intInit As Integer = 0
        Dim strProjectTitle As String = ""
        Dim strXMLAddress As String = ""
        Dim blnUpdate As Boolean = False
        Dim blnServer As Boolean = True
        Dim strServerIP As String = ""
        Dim strServerPort As String = ""
        Dim blnExistProgramCode As Boolean = False

        '프로그램 업데이터 파일 교체
        Try
            ' A staged Update\AUpdaterIM.exe triggers the swap. The first process named "AUpdater"
            ' is stopped and polled as in fnInitProgramUpdate, then the staged file replaces the
            ' one in the startup folder.
            If File.Exists(System.Windows.Forms.Application.StartupPath & "\Update\AUpdaterIM.exe") Then
                Dim intLoop As Integer = 0
                Dim ps() As System.Diagnostics.Process
                ps = System.Diagnostics.Process.GetProcessesByName("AUpdater")
                If ps.Length > 0 Then
                    ps(0).Kill()
                    ps(0).WaitForExit(5000)
                    Do Until ps(0).HasExited Or intLoop >= 5
                        System.Threading.Thread.Sleep(500)
                        intLoop += 1
                    Loop
                End If
                File.Delete(System.Windows.Forms.Application.StartupPath & "\AUpdaterIM.exe")
                File.Move(System.Windows.Forms.Application.StartupPath & "\Update\AUpdaterIM.exe", System.Windows.Forms.Application.StartupPath & "\AUpdaterIM.exe")
            End If
        Catch ex As Exception
            fnErrorReportQuariZa("DF:fnInitProgramUpdate:1", ex)
        End Try


        Try
            ' An empty SqlParameter array is passed because the procedure takes no arguments.
            Dim dt As DataTable = fnGetExecProcSELECT(False, strConnectString, "fnInitProgramUpdateDB", "USP_Update_SELECT", New SqlParameter() {})
            ' Without UpdateCheckTF, blnUpdate stays False, so no updater is launched and "" is
            ' returned.
            If UpdateCheckTF Then
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '업데이트 리스트 업로드 체크
                Dim objectName As String = ""
                Dim objectType As String = ""
                Dim objectSize As String = ""
                Dim objectLocation As String = ""
                Dim objectVersion As String = ""
                Dim objectMakeDate As String = ""
                Try
                    For Each dtrow As DataRow In dt.Rows
                        Try
                            ' This table uses different column names: UpdateTF, FileName,
                            ' FileType, FileSize and RegDate.
                            If dtrow.Item("UpdateTF") = True Then
                                objectName = dtrow.Item("FileName").ToString
                                objectType = dtrow.Item("FileType").ToString
                                objectSize = dtrow.Item("FileSize").ToString
                                objectLocation = dtrow.Item("Location").ToString
                                objectVersion = dtrow.Item("Version").ToString
                                objectMakeDate = dtrow.Item("RegDate").ToString
                                If objectType <> "F" Then
                                    Dim fi As New System.IO.FileInfo(System.Windows.Forms.Application.StartupPath & "\" & objectLocation & "\" & objectName)
                                    Dim strFileVersion As String = ""
                                    Dim LastWriteTime As Date
                                    Dim vsV As String = ""
                                    If Not fi.Exists Then
                                        blnUpdate = True
                                        Exit For
                                    End If
                                    ' There is no "1.0" fallback here. For exe/dll rows, a Nothing
                                    ' FileVersion makes New Version throw, and the row is skipped
                                    ' by the empty Catch.
                                    vsV = FileVersionInfo.GetVersionInfo(fi.FullName).FileVersion
                                    LastWriteTime = fi.LastWriteTime
                                    ' AndAlso and And bind tighter than Or. An update is needed
                                    ' when an exe/dll row has a newer Version, or another row's
                                    ' RegDate is later than the local write time. Types are
                                    ' compared case-sensitively, and the first hit ends the scan.
                                    If (objectType = "exe" Or objectType = "dll") AndAlso New Version(objectVersion) > New Version(vsV) Or objectMakeDate > LastWriteTime And objectType <> "exe" And objectType <> "dll" Then
                                        blnUpdate = True
                                        Exit For
                                    End If
                                Else
                                    If Not Directory.Exists(System.Windows.Forms.Application.StartupPath & "\" & objectLocation & objectName) Then
                                        Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\" & objectLocation & objectName)
                                    End If
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
            ' blnExistProgramCode is never set in this method, so any failure here gives 100.
            If Not blnExistProgramCode Then
                blnUpdate = False
                intInit = 100
            Else
                intInit = -2
            End If
        End Try
        Try
            Dim strDB As String = ""
            ' Each "key=value" part of the connection string is matched by key, trimmed and
            ' case-insensitive, and forwarded as -ID, -PW, -IP or -DB. Only the text between the
            ' first and second "=" is kept as the value. Keys not listed are dropped.
            Dim tempstr() As String = strConnectString.Split(";")
            For Each conStr As String In tempstr
                Select Case conStr.Split("=")(0).Trim.ToUpper
                    Case "USER ID"
                        strDB &= " -ID=" & conStr.Split("=")(1)
                    Case "PASSWORD"
                        strDB &= " -PW=" & conStr.Split("=")(1)
                    Case "DATA SOURCE"
                        strDB &= " -IP=" & conStr.Split("=")(1)
                    Case "INITIAL CATALOG"
                        strDB &= " -DB=" & conStr.Split("=")(1)
                End Select
            Next

            If blnUpdate AndAlso intInit = 0 Then
                If File.Exists(System.Windows.Forms.Application.StartupPath & "\AUpdaterIM.exe") Then
                    ' "Main" and "Main.exe" both become "Main.exe" before being passed as -LP.
                    ExecFileName = (ExecFileName.Replace(".exe", "")) & ".exe"
                    Process.Start(System.Windows.Forms.Application.StartupPath & "\AUpdaterIM.exe", "-LP=" & ExecFileName & " " & strDB & " " & EtcPara)
                    intInit = 1
                Else
                    MsgBox("자동 업데이트를 실행할 수 없습니다." & vbCrLf & "최신 버전을 다운로드 받아 새로 설치하시기 바랍니다.[ErrorCode=100]", MsgBoxStyle.Information, Nothing)
                End If
            End If
        Catch ex As Exception
            fnErrorReportQuariZa("DF:fnInitProgramUpdate:3", ex)
        End Try
        ' A nonzero code becomes the result text; otherwise the result stays "".
        If intInit <> 0 Then strReturn = intInit

        Return strReturn
    End Function

#End Region
#Region "숫자변환 "
    ''' <summary> 
    ''' 2진수 -> 10진수변환 
    ''' </summary> 
    ''' <param name="str2Number">2진수 </param> 
    ''' <returns>10진수</returns> 
    Public Shared Function fnConvertNumber2to10(str2Number As String) As Integer
        ' Reading right to left, each "1" adds 2 to the power of its distance from the end. For
        ' example, "1011" gives 1+2+8 = 11. Any other character counts as 0.
        Dim intReturn As Integer = 0
        Try
            Dim i As Integer
            For i = str2Number.Length - 1 To 0 Step -1
                If str2Number.Substring(i, 1) = "1" Then
                    intReturn += Math.Pow(2, ((str2Number.Length - 1) - i))
                End If
            Next
        Catch ex As Exception
            ' An Integer overflow (more than 31 significant bits) is reported, and the sum reached
            ' so far is returned.
            fnErrorReportQuariZa("DF:fnConvertNumber2to10:1", ex)
        Finally
        End Try
        Return intReturn
    End Function
    ''' <summary>
    ''' 10진수 -> 2진수변환
    ''' </summary>
    ''' <param name="int10Number">10진수</param>
    ''' <returns>2진수</returns>
    Public Shared Function fnConvertNumber10to2(int10Number As String) As String
        Dim str2Value As String = ""
        Dim int10Value As Integer = 0
        Dim r As Integer = 0
        Try
            ' Non-numeric input returns "". CType rounds fractional text, e.g. "3.7" becomes 4.
            If IsNumeric(int10Number) Then
                int10Value = CType(int10Number, Integer)
                ' Repeated halving collects remainders in front. For example, 6 gives remainders
                ' 0, 1, 1, producing "110".
                Do While int10Value > 0
                    r = int10Value Mod 2
                    int10Value = Int(int10Value / 2)
                    str2Value = r & str2Value
                Loop
                str2Value = str2Value.TrimStart(New Char() {"0"c})
                ' Zero and negative numbers never enter the loop, so they end here as "0".
                If str2Value.Length = 0 Then
                    str2Value = 0
                End If
            End If
        Catch ex As Exception
            fnErrorReportQuariZa("DF:fnConvertNumber10to2:1", ex)
        Finally
        End Try

        Return str2Value
    End Function
    ''' <summary>
    ''' 16진수 -> 10진수변환
    ''' </summary>
    ''' <param name="str16Number">16진수</param>
    ''' <returns>10진수</returns>
    Public Shared Function fnConvertNumber16to10(str16Number As String) As Long
        Dim i As Integer
        Dim num As Long = 0

        Try
            ' Each character is parsed on its own as a hex literal and weighted by a power of 16.
            ' For example, "1F" gives 15 + 1×16 = 31. An empty string gives 0.
            For i = str16Number.Length - 1 To 0 Step -1
                num += (Math.Pow(16, ((str16Number.Length - 1) - i)) * (CType("&H" + str16Number.Substring(i, 1), Integer)))
            Next
        Catch ex As Exception
            ' Unlike the other converters, an invalid digit is rethrown wrapped in a new exception
            ' instead of being reported.
            Throw New Exception("fnConvertNumber16to10", ex)
        Finally
        End Try
        Return num
    End Function
    ''' <summary>
    ''' 10진수 -> 16진수변환
    ''' </summary>
    ''' <param name="int10Number">10진수</param>
    ''' <returns>16진수</returns>
    Public Shared Function fnConvertNumber10to16(int10Number As String) As String
        Dim st16Value As String = ""

        Try
            ' The value is converted to Integer and formatted as uppercase hex, e.g. 255 gives
            ' "FF". Negative values appear in two's complement, e.g. -1 gives "FFFFFFFF". Failures
            ' return "".
            st16Value = String.Format("{0:X}", CType(int10Number, Integer))
        Catch ex As Exception
            fnErrorReportQuariZa("DF:fnConvertNumber10to2:1", ex)
        Finally
        End Try
        Return st16Value
    End Function
#End Region
#Region "GCD/LCM"
    ''' <summary>
    ''' 최대공약수
    ''' </summary>
    Public Shared Function fnGetGCD(ParamArray intNum As Integer()) As Integer
        Dim intA As Integer = 0
        Dim intB As Integer = 0
        Dim intC As Integer = 0

        ' Euclid's algorithm is run between the running divisor and each item; the first item only
        ' divides itself. For example, (12, 18, 8): 12, then 6, then 2. An empty array or a zero
        ' in first place throws.
        intC = intNum(0)
        For Each item In intNum
            intB = item
            intA = intB Mod intC
            While intA > 0
                intB = intC
                intC = intA
                intA = intB Mod intC
            End While
        Next
        Return intC
    End Function
    ''' <summary>
    ''' 최소공배수
    ''' </summary>
    Public Shared Function fnGetLCM(intA As Integer, intB As Integer) As Integer
        ' The product is computed in Integer before dividing, so it can overflow even when the LCM
        ' fits. For example, (4, 6) gives 24 / 2 = 12.
        Return (intA * intB) / fnGetGCD(intA, intB)
    End Function
#End Region
#Region "지정한 문자열의 바이트 길이를 반환한다."
    ''' <summary>
    ''' 지정한 문자열의 바이트 길이를 반환한다.
    ''' </summary>
    ''' <param name="strTarget">길이를 계산할 문자열</param> 
    ''' <returns>바이트 길이</returns> 
    Public Shared Function fnGetCountByte(strTarget As String)
        ' The byte count depends on Encoding.Default, so the same string can count differently
        ' under another system code page. The return type is Object.
        Return Encoding.Default.GetByteCount(strTarget)
    End Function
#End Region
#Region "x"
    Public Shared Function fnFormatNothingToNULL(objItem) As Object
        ' Only Nothing is mapped to DBNull.Value; empty strings and other values pass through
        ' unchanged.
        Return IIf(objItem Is Nothing, DBNull.Value, objItem)
    End Function
    ''' <summary>
    ''' 숫자 -> 한글변환
    ''' </summary>
    ''' <param name="dblNumber">변환할 숫자</param>
    Public Shared Function fnFormatNumtoKor(dblNumber As Double) As String
        Dim strNumber As String = ""
        Dim strMok As String = ""
        Dim i As Integer
        Dim intPointPos As Integer
        Dim blnAddUnit As Boolean = False
        Dim blnIntTemp As Boolean = False
        Dim blnPoint As Boolean = False
        Dim intPoint As Integer

        ' The first loop sets intPointPos to the number of characters from "." to the end, or 0
        ' without a point. After that, i - intPointPos is the place of each integer digit, with 1
        ' for the units.
        strNumber = CType(dblNumber, String)
        intPoint = Len(strNumber)
        For i = intPoint To 1 Step -1
            If Mid(strNumber, intPoint - i + 1, 1) = "." Then
                intPointPos = i
                Exit For
            End If
        Next

        For i = intPoint To 1 Step -1
            blnAddUnit = False
            Select Case Mid(strNumber, intPoint - i + 1, 1)
                Case "."
                    strMok = strMok & "."
                    blnPoint = True
                Case "-"
                    strMok = strMok & "-"
                Case Else
                    If Val(Mid(strNumber, intPoint - i + 1, 1)) <> 0 Then
                        strMok = strMok & Mid("일이삼사오육칠팔구", Val(Mid(strNumber, intPoint - i + 1, 1)), 1)
                        ' Within each group of four places, place 4 adds 천, 3 adds 백, 2 adds 십,
                        ' and 1 adds nothing. For example, 1234 gives 일천이백삼십사.
                        Select Case (i - intPointPos) Mod 4
                            Case 0
                                strMok = strMok & "천"
                            Case 3
                                strMok = strMok & "백"
                            Case 2
                                strMok = strMok & "십"
                        End Select
                        blnAddUnit = True
                    Else
                        ' Zero digits are spoken only after the point. In the integer part they
                        ' only let the group unit below be added.
                        If blnPoint Then
                            strMok = strMok & "영"
                        Else
                            blnAddUnit = True
                        End If
                    End If

                    If blnAddUnit = True Then
                        ' Places 13, 9 and 5 add 조, 억 and 만, even after zero digits, unless a
                        ' larger unit was just written. For example, 20000 gives 이만, 100000000
                        ' gives 일억, and 100010000 gives 일억일만. An input of 0 returns "".
                        Select Case i - intPointPos
                            Case 13
                                strMok = strMok & "조"
                                blnAddUnit = False
                            Case 9
                                If Not strMok.EndsWith("조") Then strMok = strMok & "억"
                                blnAddUnit = False
                            Case 5
                                If Not strMok.EndsWith("조") And Not strMok.EndsWith("억") Then strMok = strMok & "만"
                                blnAddUnit = False
                        End Select
                    End If
            End Select
        Next
        Return strMok
    End Function
    Public Shared Function fnFormatInteger(Value As String) As Double
        Dim strDigits As String
        Dim dblReturn As Double = 0
        Try
            ' Whatever fnGetNumber returns must be non-empty and numeric; otherwise, or on any
            ' exception, 0 is returned.
            strDigits = fnGetNumber(Value, True)
            If strDigits.Length = 0 Then
                dblReturn = 0
            ElseIf Not IsNumeric(strDigits) Then
                dblReturn = 0
            Else
                dblReturn = CDbl(strDigits)
            End If
        Catch ex As Exception
            dblReturn = 0
        End Try
        Return dblReturn
    End Function
#End Region
    ''' <summary>
    ''' Non-numeric input gives "0", and so does exactly "0". Other values are formatted with
    ''' UnderDotCount decimal places, which are padded only when blnForeZero is set. For example,
    ''' "1234.5" gives "1,234.5", or "1,234.50" with padding.
    ''' </summary>
    Public Shared Function fnFormatComma(intValue As String, Optional UnderDotCount As Integer = 2, Optional blnForeZero As Boolean = False, Optional blnZeroToNull As Boolean = False) As String
        Dim strValue As String = ""
        Try
            Try
                If Not IsNumeric(intValue) Then
                    strValue = "0"
                Else
                    If Trim(intValue) = "" Or intValue = "0" Then
                        strValue = "0"
                    Else
                        If blnForeZero Then
                            strValue = Format(Val(CDbl(intValue)), "#,##0." & StrDup(UnderDotCount, "0"))
                        Else
                            strValue = Format(Val(CDbl(intValue)), "#,##0." & StrDup(UnderDotCount, "#"))
                        End If
                    End If
                End If
            Catch ex As Exception
                strValue = "0"
            End Try
        Catch ex As Exception
            strValue = intValue
        End Try
        ' Only the exact text "0" is blanked, so a formatted "0.00" stays.
        If blnZeroToNull Then
            If strValue = "0" Then strValue = ""
        End If
        Return strValue
    End Function
#Region "금액에 대한 반올림 및 버림 처리"
    Public Shared Function fnFormatNumber(dblValue As Double, strRoundupDiv As String, intRoundupNumber As Integer) As Double
        Dim dblReturn As Double = 0
        Dim blnNegativeCheck As Boolean = False
        Try
            ' The method works on the absolute value and restores the sign at the end, so negative
            ' amounts round symmetrically around zero.
            If dblValue < 0 Then
                blnNegativeCheck = True
                dblValue = dblValue * -1
            End If
            ' The rounding unit is 10^(intRoundupNumber+1). For example, 12345 with 1 uses 100:
            ' "B" gives 12300, "A" (adds 0.9 before Int) gives 12400, and "C" gives 12300. Any
            ' other code returns 0.
            Select Case strRoundupDiv
                Case "A"
                    '올림
                    dblReturn = Int((dblValue / (10 ^ (intRoundupNumber + 1))) + 0.9) * (10 ^ (intRoundupNumber + 1))
                Case "B"
                    '반올림
                    dblReturn = Int((dblValue / (10 ^ (intRoundupNumber + 1))) + 0.5) * (10 ^ (intRoundupNumber + 1))
                Case "C"
                    '버림
                    dblReturn = Int(dblValue / (10 ^ (intRoundupNumber + 1))) * (10 ^ (intRoundupNumber + 1))
                Case Else
            End Select
            If blnNegativeCheck Then dblReturn = dblReturn * -1
        Catch ex As Exception
            dblReturn = dblValue
        End Try
        Return dblReturn
    End Function
#End Region
#Region "날짜포맷 변환(문자열 반환)"
    Public Shared Function fnFormatDate(dtDate As DateTime) As String
        ' The overload with DateFormat.yyyyMMdd is used as the default format.
        Return fnFormatDate(dtDate, DateFormat.yyyyMMdd)
    End Function
#End Region
End Class
