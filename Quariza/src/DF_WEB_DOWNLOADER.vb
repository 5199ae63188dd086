' Downloads a URL to a local file in chunks, keeping a running byte count that fnRefreshDisplay
' turns into progress on two bars. The two-argument overload splits the URL and the save path at
' their last separator and hands the parts to the four-argument overload. Between chunks,
' Application.DoEvents lets pending UI messages run. fnRefreshDisplay adds the bytes counted since
' its previous call and then resets the count to zero.
Imports System.IO
Imports System.Net
Imports System.Windows.Forms

Public Class DF_WEB_DOWNLOADER

    Private Const BUFFERSIZE As Integer = 1024
    Private Const OFFSET As Integer = 0
    ''' <summary>
    ''' Holds the bytes read since fnRefreshDisplay last reset it. The download loop and the refresh
    ''' routine share it, and fnDownLoad returns it.
    ''' </summary>
    Private intReadByte As Integer = 0
    Private DownFolder As String = ""

    Public Sub New()
    End Sub
    Public Sub New(ByVal InDownFolder As String)
        DownFolder = InDownFolder
    End Sub

    Public Function fnDownLoad(ByVal SaveFile As String _
                                    , ByVal DownURL As String) As Integer
        Dim strDownFileName As String = DownURL.Split("/"c)(DownURL.Split("/"c).Length - 1)
        Dim strDownFilePath As String = DownURL.Substring(0, DownURL.Length - strDownFileName.Length)

        ' For "C:\d\f.txt" the name is "f.txt" and the path is "C:\d\". A path with no backslash
        ' leaves the path part empty.
        Dim strSaveFileName As String = SaveFile.Split("\"c)(SaveFile.Split("\"c).Length - 1)
        Dim strSaveFilePath As String = SaveFile.Substring(0, SaveFile.Length - strSaveFileName.Length)

        Return fnDownLoad(strSaveFilePath, strSaveFileName, strDownFilePath, strDownFileName)
    End Function

    Public Function fnDownLoad(ByVal SaveFilePath As String _
                                    , ByVal SaveFileName As String _
                                    , ByVal DownFilePath As String _
                                    , ByVal DownFileName As String) As Integer

        Dim lstrCheck As String
        Dim ldmeFS_SaveTo As FileStream = Nothing
        Dim lsysWebResponse As WebResponse = Nothing
        Dim lsysReadStream As Stream = Nothing   ' 파일을 읽어 드린다.

        Try

            Dim lbytContent(BUFFERSIZE) As Byte 'Download 사이즈
            Dim lsysWebRequest As WebRequest
            Dim lngReadSize As Long = 0    ' 다운로드후 다 받았는지 확인하는 변수(파일 사이즈)
            Dim lintReadFileSize As Integer = 0

            lstrCheck = ""

            ' An empty path is left empty, so the file name is used on its own.
            If SaveFilePath.Length > 0 Then
                lstrCheck = Right(SaveFilePath, 1)
                If lstrCheck <> "\" And lstrCheck <> "/" Then
                    SaveFilePath &= "\"
                End If
            End If
            If DownFilePath.Length > 0 Then
                lstrCheck = Right(DownFilePath, 1)
                If lstrCheck <> "\" And lstrCheck <> "/" Then
                    DownFilePath &= "\"
                End If
            End If

            '경로의 url를 목표로 한다.
            lsysWebRequest = System.Net.WebRequest.Create(DownFilePath & DownFileName)
            lsysWebResponse = lsysWebRequest.GetResponse()
            lsysReadStream = lsysWebResponse.GetResponseStream()

            ldmeFS_SaveTo = New FileStream(SaveFilePath & SaveFileName, FileMode.Create)

            Do

                ' Read returns 0 only at the end of the stream, which ends the loop. The final
                ' zero-length Write writes nothing.
                lintReadFileSize = lsysReadStream.Read(lbytContent, OFFSET, BUFFERSIZE)
                ldmeFS_SaveTo.Write(lbytContent, OFFSET, lintReadFileSize)

                lngReadSize += lintReadFileSize
                ' This count is not reset per download, so it keeps growing until fnRefreshDisplay
                ' consumes it.
                intReadByte += lintReadFileSize

                Application.DoEvents() '응답없음 방지 

            Loop While lintReadFileSize <> 0  ' 파일의 사이즈만큼의 데이터를 읽어 들인다.

            '사용한 스트림들을 닫고 메모리를 해제 한다.
            ldmeFS_SaveTo.Close()
            lsysReadStream.Close()
            lsysWebResponse.Close()

            System.Threading.Thread.Sleep(50)

        Catch ex As Exception
            ' A file that broke off is deleted, so no caller keeps it as the downloaded one.
            If ldmeFS_SaveTo IsNot Nothing Then ldmeFS_SaveTo.Close() : File.Delete(SaveFilePath & SaveFileName)
            Throw ex
        Finally
            If ldmeFS_SaveTo IsNot Nothing Then ldmeFS_SaveTo.Close()
            If lsysReadStream IsNot Nothing Then lsysReadStream.Close()
            If lsysWebResponse IsNot Nothing Then lsysWebResponse.Close()
        End Try

        ' The return value is the bytes read since the last refresh reset, which is not
        ' necessarily the size of this file.
        Return intReadByte

    End Function

    Public Sub fnRefreshDisplay(ByVal pgbFile As ProgressBar _
                                , ByVal pgbAll As ProgressBar _
                                , ByVal lblFile As Label _
                                , ByVal lblAll As Label)

        Try
            ' If nothing was read since the last call, the bars stay as they are.
            If intReadByte = 0 Then
                Exit Sub
            End If

            ' The value is clamped to Maximum. With a value of 900, a Maximum of 1000 and 300 new
            ' bytes, 1200 is over 1000, so the bar is set to 1000.
            If (pgbFile.Value + intReadByte) <= pgbFile.Maximum Then
                pgbFile.Value += intReadByte
            Else
                pgbFile.Value = pgbFile.Maximum
            End If

            If (pgbAll.Value + intReadByte) <= pgbAll.Maximum Then
                pgbAll.Value += intReadByte
            Else
                pgbAll.Value = pgbAll.Maximum
            End If

            ' Clearing the count stops the same bytes from being added twice on the next call.
            intReadByte = 0

        Catch ex As Exception

        End Try
    End Sub

End Class
