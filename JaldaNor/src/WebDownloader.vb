Imports System.Net
Imports System.IO
Imports System.Threading
Public Class WebDownloader
    Const BUFFERSIZE As Integer = 1024   '메모리에 할당할 버퍼 크기
    Const OFFSET As Integer = 0          '파일에서 읽기 시작할 위치
    Dim intReadByte As Integer = 0 'Stream 변수명.Read 명령이 실행되면 이 변수에 읽어진 Byte 수가 입력됩니다.
    Dim intFileSize As Integer = 0       'intFileSize는 파일에서 읽은 총 Byte 수를 저장할 변수명
    Dim intAllFileSize As Integer = 0
    Dim lngFileBytes As Long = 0
    Dim lngAllFileBytes As Long = 0
    '1. DownLoad경로
    Function fnDownLoad(ByVal DownFilePath As String, ByVal DownFileName As String) As Integer
        Dim byteBuf(BUFFERSIZE) As Byte   '파일에서 읽어진 바이트들을 메모리에 저장할 변수
        Dim FileStream As System.IO.FileStream = Nothing
        Dim Response As System.Net.WebResponse = Nothing
        Dim Stream As System.IO.Stream = Nothing
        Dim intReadByte As Integer = 0
        Try
            'ASP File을 파일로 다운로드 하기 위해 Stream을 만듭니다.
            Dim Request As System.Net.WebRequest = System.Net.WebRequest.Create(DownFilePath & DownFileName)
            Response = Request.GetResponse
            Stream = Response.GetResponseStream
            'Stream에서 Byte를 읽어와 파일로 저장합니다.
            FileStream = New System.IO.FileStream(Application.StartupPath & "\Update\" & DownFileName, System.IO.FileMode.Create)
            intFileSize = 0
            lngFileBytes = 0
            'Stream에서 파일로 바이트를 쓰기및 프로그레스 바를 제어하기 위해 루프를 만듭니다.
            Do
                intReadByte = Stream.Read(byteBuf, OFFSET, BUFFERSIZE)         'Stream변수명.Read(버퍼, 시작위치, 크기)를 입력합니다.
                FileStream.Write(byteBuf, 0, intReadByte)                   'intReadByte = Stream변수명.Read(byteBuf, OFFSET, BUFFERSIZE) 가 실행되면 byteBuf에 BUFFERSIZE(파일사이즈)만큼의 데이터가 입력되고 intReadByte에 읽혀진 Byte수가 입력됩니다.
                lngFileBytes += intReadByte
                lngAllFileBytes += intReadByte
                intFileSize = CInt(lngFileBytes / 1024)
                intAllFileSize = CInt(lngAllFileBytes / 1024)
                Application.DoEvents()                                      'intFileSize에 intReadByte수를 더해줍니다. if intReadByte가 0이 되면 모두 읽어진 것입니다.

            Loop While intReadByte <> 0
            FileStream.Close() 'Stream을 닫습니다.
            Stream.Close() 'Stream을 닫습니다.
            Response.Close()
            Thread.Sleep(50)

        Catch ex As Exception
            fnErrorReport("WebDownloader::fnDownLoad", ex)
            '받다 만 파일은 지워서 제자리에 옮겨지지 않게 합니다.
            If FileStream IsNot Nothing Then FileStream.Close() : File.Delete(Application.StartupPath & "\Update\" & DownFileName)
            Return -1
        Finally
            If FileStream IsNot Nothing Then FileStream.Close()
            If Stream IsNot Nothing Then Stream.Close()
            If Response IsNot Nothing Then Response.Close()
        End Try

    End Function
    Function fnGetFileSize() As Integer
        Return intFileSize
    End Function

    Function fnGetAllFileSize() As Integer
        Return intAllFileSize
    End Function
End Class
