Imports System.IO
''' <summary>
''' 자동 업데이트 화면: Main이 정한 PROJECT_CODE의 XML(ProgramList.xml의 XmlAddress)을 읽어
''' 로컬 파일보다 새 파일을 Update\ 폴더로 받고 제자리에 옮긴 뒤 LAST_PROCESS를 strETC_PARA로 다시 실행한다.
''' RESTORE_MODE(복구)이면 사용하는 파일을 모두 다시 받는다.
''' </summary>
Public Class frmAutoUpdater

    ''' <summary>
    ''' Each selected file is downloaded through this object, and tmrProgress_Tick polls its
    ''' per-file count and running total, both in KB.
    ''' </summary>
    Private objDownloader As New WebDownloader
    Private intAllFileSize As Integer = 0   '받을 파일 전체 크기(KB)

    ''' <summary>
    ''' DoEvents lets the form paint before the update blocks this thread. The program is restarted
    ''' whether or not the update succeeded, and then the updater closes.
    ''' </summary>
    Private Sub frmAutoUpdater_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Application.DoEvents()
        Call fnUpdate()
        Call fnStartLastProcess()
        Me.Close()
    End Sub

    '1. 프로젝트 XML 읽기 -> 2. 받을 파일 고르기 -> 3. Update\ 로 받기 -> 4. 제자리에 옮기기
    Private Sub fnUpdate()
        Dim dsUpdate As New DataSet("UpdateList")
        Dim lstDown As New List(Of DataRow)
        Try
            ' The program list is matched on ProgramCode regardless of case, so code kitchen finds
            ' the row Kitchen. The first match sets the title and the project XML address.
            dsUpdate.ReadXml(PROGRAM_LIST_ADDRESS)
            For Each dtrow As DataRow In dsUpdate.Tables("Project").Rows
                If dtrow("ProgramCode").ToString.ToUpper = PROJECT_CODE.ToUpper Then
                    PROJECT_NAME = dtrow("ProjectTitle").ToString
                    PROJECT_XML_ADDRESS = dtrow("XmlAddress").ToString
                    Exit For
                End If
            Next
            ' The address is still empty when no row matched, so the program is reported as
            ' outside the update policy and nothing is downloaded.
            If PROJECT_XML_ADDRESS.Length = 0 Then
                fnErrorReport("frmAutoUpdater::fnUpdate", "업데이트 정책에 포함되지 않은 프로그램입니다.", "", PROJECT_CODE)
                Exit Sub
            End If
            lblTitle.Text = PROJECT_NAME & " 업데이트"
            Application.DoEvents()

            ' Reset drops the program list's tables and schema, so the project XML loads into a
            ' clean DataSet with its own UpdateList table.
            dsUpdate.Reset()
            dsUpdate.ReadXml(PROJECT_XML_ADDRESS)
            For Each dtrow As DataRow In dsUpdate.Tables("UpdateList").Rows
                ' Each row has its own Try, so one bad row is reported and skipped while the rest
                ' are still checked.
                Try
                    If dtrow.Item("EnableTF") = True Then
                        ' Type F rows are folders: Location plus ObjectName is created when
                        ' missing, and nothing is downloaded for them.
                        If dtrow.Item("ObjectType").ToString = "F" Then
                            If Not Directory.Exists(Application.StartupPath & "\" & dtrow.Item("Location").ToString & dtrow.Item("ObjectName").ToString) Then
                                Directory.CreateDirectory(Application.StartupPath & "\" & dtrow.Item("Location").ToString & dtrow.Item("ObjectName").ToString)
                            End If
                        ElseIf fnIsNewer(dtrow) Then
                            lstDown.Add(dtrow)
                            intAllFileSize += fnSizeKB(dtrow)
                        End If
                    End If
                Catch ex As Exception
                    fnErrorReport("frmAutoUpdater::fnUpdate", ex, dtrow.Item("ObjectName").ToString)
                End Try
            Next
        Catch ex As Exception
            fnErrorReport("frmAutoUpdater::fnUpdate", ex, PROJECT_CODE)
            Exit Sub
        End Try

        '파일은 XML과 같은 폴더에서 받는다.
        Dim strDownPath As String = PROJECT_XML_ADDRESS.Substring(0, PROJECT_XML_ADDRESS.LastIndexOf("/") + 1)
        pbAll.Maximum = Math.Max(intAllFileSize, 1)
        tmrProgress.Start()
        For Each dtrow As DataRow In lstDown
            pbFile.Value = 0
            pbFile.Maximum = Math.Max(fnSizeKB(dtrow), 1)
            lblFile.Text = dtrow.Item("ObjectName").ToString & " (" & fnFormatComma(fnSizeKB(dtrow)) & " KB)"
            ' Downloads run one after another in list order, and the move loop below looks for
            ' each result under Update\ in the start folder.
            objDownloader.fnDownLoad(strDownPath, dtrow.Item("ObjectName").ToString)
        Next
        tmrProgress.Stop()
        ' One last tick after the timer stops shows the final totals.
        Call tmrProgress_Tick(Nothing, Nothing)

        '프로그램이 끝나기를 기다린 뒤 파일을 옮긴다.
        If LAST_PROCESS.Length > 0 Then
            ' This waits up to 5 s for each running process named like LAST_PROCESS (Kitchen.exe
            ' gives Kitchen) so its files are released. The move goes ahead even if the process is
            ' still running.
            For Each ps As Process In Process.GetProcessesByName(Path.GetFileNameWithoutExtension(LAST_PROCESS))
                Try
                    ps.WaitForExit(5000)
                Catch ex As Exception
                    fnErrorReport("frmAutoUpdater::fnUpdate", ex, LAST_PROCESS)
                End Try
            Next
        End If
        For Each dtrow As DataRow In lstDown
            Dim strName As String = dtrow.Item("ObjectName").ToString
            Dim strLocation As String = Application.StartupPath & "\" & dtrow.Item("Location").ToString
            Try
                '업데이터 자신(JaldaNor.exe)은 Update\ 에 남긴다: 프로그램이 다음 실행 때 바꿔 넣는다.
                If strName.ToUpper = "JALDANOR.EXE" Then Continue For
                ' A file that did not arrive in Update\ is skipped, so the installed copy stays as
                ' it was.
                If Not File.Exists(Application.StartupPath & "\Update\" & strName) Then Continue For
                If Not Directory.Exists(strLocation) Then Directory.CreateDirectory(strLocation)
                ' File.Move does not overwrite, so an existing target is deleted first.
                If File.Exists(strLocation & "\" & strName) Then File.Delete(strLocation & "\" & strName)
                File.Move(Application.StartupPath & "\Update\" & strName, strLocation & "\" & strName)
            Catch ex As Exception
                fnErrorReport("frmAutoUpdater::fnUpdate", ex, strName)
            End Try
        Next
    End Sub

    '로컬 파일이 없거나, exe/dll은 Version이 파일 버전보다 크거나, 그 밖의 파일은 MakeDate가 수정한 날보다 나중이면 받는다.
    Private Function fnIsNewer(ByVal dtrow As DataRow) As Boolean
        Dim objectType As String = dtrow.Item("ObjectType").ToString.ToLower
        Dim objectVersion As String = dtrow.Item("Version").ToString
        Dim objectMakeDate As String = dtrow.Item("MakeDate").ToString
        Dim fi As New FileInfo(Application.StartupPath & "\" & dtrow.Item("Location").ToString & "\" & dtrow.Item("ObjectName").ToString)
        ' In restore mode, or when there is no local file, every row that reaches this function is
        ' downloaded.
        If RESTORE_MODE OrElse Not fi.Exists Then Return True
        If objectType = "exe" Or objectType = "dll" Then
            Dim strFileVersion As String = FileVersionInfo.GetVersionInfo(fi.FullName).FileVersion
            ' A file without version information counts as 1.0.
            If strFileVersion Is Nothing Then strFileVersion = "1.0"
            ' Version compares part by part as numbers. Server 2.10.0 against local 2.9.3 compares
            ' minor 10 with 9 and downloads, whereas a text comparison would rank 2.10.0 lower.
            Return New Version(objectVersion) > New Version(strFileVersion)
        End If
        If Not IsDate(objectMakeDate) Then objectMakeDate = objectMakeDate.Replace("오후", "").Replace("오전", "").Replace("AM", "").Replace("PM", "")
        ' For example, a MakeDate one day ago against a local file last written two days ago
        ' selects the file, while a file written just now is kept.
        Return objectMakeDate > fi.LastWriteTime
    End Function

    'ObjectSize(byte)를 WebDownloader가 세는 KB로
    Private Function fnSizeKB(ByVal dtrow As DataRow) As Integer
        ' Val reads the leading number and the division rounds to the nearest KB: 6 bytes gives 0
        ' and 2048 gives 2.
        Return CInt(Val(dtrow.Item("ObjectSize").ToString) / 1024)
    End Function

    Private Sub tmrProgress_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrProgress.Tick
        ' Min keeps each bar within its maximum, which the reported counts can pass because the
        ' sizes are rounded.
        pbFile.Value = Math.Min(objDownloader.fnGetFileSize, pbFile.Maximum)
        pbAll.Value = Math.Min(objDownloader.fnGetAllFileSize, pbAll.Maximum)
        lblAll.Text = "전체 " & fnFormatComma(objDownloader.fnGetAllFileSize) & " / " & fnFormatComma(intAllFileSize) & " KB"
    End Sub

    Private Sub fnStartLastProcess()
        Try
            If LAST_PROCESS.Length > 0 Then
                ' LAST_PROCESS is resolved against the start folder and strETC_PARA becomes its
                ' command line. A failed start is reported rather than thrown.
                Process.Start(Path.Combine(Application.StartupPath, LAST_PROCESS), strETC_PARA)
            End If
        Catch ex As Exception
            fnErrorReport("frmAutoUpdater::fnStartLastProcess", ex, LAST_PROCESS)
        End Try
    End Sub
End Class
