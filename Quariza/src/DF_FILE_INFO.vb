''' <summary>
''' Small path and file-attribute helpers working on a full path string.
''' </summary>
Public Class DF_FILE_INFO
    ''' <summary>
    ''' 파일주소에서 파일명 반환
    ''' </summary>
    ''' <param name="strFile"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function fnFileName(strFile As String) As String
        ' Splits on backslash only. A path using "/" comes back whole, and a path ending in "\"
        ' gives "".
        Return strFile.Split("\")(strFile.Split("\").Length - 1)
    End Function

    ''' <summary>
    ''' 파일주소에서 확장자 반환
    ''' </summary>
    ''' <param name="strFile"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function fnFileType(strFile As String) As String
        Dim strRtn As String
        ' Returns the text after the last dot anywhere in the string, without the dot, or "" when
        ' there is no dot. ".config" gives "config".
        If strFile.Split(".").Length > 1 Then
            strRtn = strFile.Split(".")(strFile.Split(".").Length - 1)
        Else
            strRtn = ""
        End If
        Return strRtn
    End Function


    ''' <summary>
    ''' 파일주소에서 파일버전 반환
    ''' </summary>
    ''' <param name="strFile"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function fnFileVersion(strFile As String) As String
        ' Throws FileNotFoundException for a missing file. FileVersion is Nothing when the file
        ' has no version resource.
        Return System.Diagnostics.FileVersionInfo.GetVersionInfo(strFile).FileVersion
    End Function

    ''' <summary>
    ''' 파일주소에서 파일 크기 반환
    ''' </summary>
    ''' <param name="strFile"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function fnFileSize(strFile As String) As Integer
        ' Reads the whole file into memory to count its bytes. A missing file throws.
        Return System.IO.File.ReadAllBytes(strFile).Length
    End Function

    ''' <summary>
    ''' 파일주소에서 파일만든 날짜(수정날짜?) 반환
    ''' </summary>
    ''' <param name="strFile"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function fnFileMakeDate(strFile As String) As DateTime
        Dim dtRtn As DateTime
        ' A missing file gives the current time instead of an exception. The value is the last
        ' write time, the same as fnFileLastWriteTime.
        dtRtn = Now
        If System.IO.File.Exists(strFile) Then
            dtRtn = System.IO.File.GetLastWriteTime(strFile)
        End If
        Return dtRtn
    End Function

    ''' <summary>
    ''' 파일주소에서 파일수정날짜 반환
    ''' </summary>
    ''' <param name="strFile"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function fnFileLastWriteTime(strFile As String) As DateTime
        Dim dtRtn As DateTime
        ' A missing file gives the current time instead of an exception.
        dtRtn = Now
        If System.IO.File.Exists(strFile) Then
            dtRtn = System.IO.File.GetLastWriteTime(strFile)
        End If
        Return dtRtn
    End Function


    ''' <summary>
    ''' 파일주소에서 파일만든 날짜 반환
    ''' </summary>
    ''' <param name="strFile"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function fnFileCreationTime(strFile As String) As DateTime
        Dim dtRtn As DateTime
        ' A missing file gives the current time instead of an exception.
        dtRtn = Now
        If System.IO.File.Exists(strFile) Then
            dtRtn = System.IO.File.GetCreationTime(strFile)
        End If
        Return dtRtn
    End Function

End Class
