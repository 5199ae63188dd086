' Shared helpers of the DF class that bind form controls to data rows and SQL parameters, turn
' ID-number prefixes and years into ages, map and unmap network drives through the WScript.Network
' COM object, and read and write the machine-wide Run key and class registrations. Others make
' HTTP calls for page text, reverse geocoding and URL shortening, and convert between integer, hex
' text and Color. The methods keep no shared state and can be called in any order. Several swallow
' failures and return an empty or zero result, while others wrap the exception and rethrow it. The
' enums supply codes for formatting and message routines, with many alias names mapped onto a few
' base values.
Imports System
Imports System.Runtime.CompilerServices
Imports System.Diagnostics
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Data.SqlClient
Imports System.Net
Imports System.IO
Imports System.Web
Imports Microsoft.Win32
Imports System.Text
Imports Newtonsoft.Json.Linq

Partial Public Class DF


    ''' <summary>
    ''' With a row, this reads the column named after the combo minus its first three characters
    ''' (cboStatus reads column Status) and passes that text and intCodeIndex to DF.fnSetComboIdx,
    ''' then returns Nothing. Without a row it returns a parameter named @ plus the same suffix, so
    ''' one call site can both load and save a form. A name shorter than three characters makes
    ''' Substring throw, and the Catch wraps that error.
    ''' </summary>
    Public Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal cboTarget As Windows.Forms.ComboBox, ByVal intCodeIndex As Integer) As SqlParameter
        Try
            If Not dritem Is Nothing Then
                DF.fnSetComboIdx(cboTarget, dritem(cboTarget.Name.Substring(3, cboTarget.Name.Length - 3)).ToString, intCodeIndex)
                Return Nothing
            Else
                ' The parameter value is item intCodeIndex of what MyCode.fnCtype returns for the
                ' combo, the same index the load path hands to fnSetComboIdx.
                Return New SqlParameter("@" & cboTarget.Name.Substring(3, cboTarget.Name.Length - 3), MyCode.fnCtype(cboTarget).Item(intCodeIndex))
            End If
        Catch ex As Exception
            ' The wrapper keeps the original error as InnerException and adds the control name, so
            ' the failing field can be found.
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbCrLf & cboTarget.Name, ex)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Same load-or-save pattern for a date picker: the name after the first three characters
    ''' serves as both the column name and the parameter name.
    ''' </summary>
    Public Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal dtpTarget As Windows.Forms.DateTimePicker) As SqlParameter
        Try
            If Not dritem Is Nothing Then
                ' Only text that parses as a date is assigned. DBNull becomes an empty string that
                ' IsDate rejects, so the picker keeps its current value instead of throwing.
                If IsDate(dritem(dtpTarget.Name.Substring(3, dtpTarget.Name.Length - 3)).ToString) Then
                    dtpTarget.Value = CDate(dritem(dtpTarget.Name.Substring(3, dtpTarget.Name.Length - 3)).ToString)
                End If
                Return Nothing
            Else
                Return New SqlParameter("@" & dtpTarget.Name.Substring(3, dtpTarget.Name.Length - 3), dtpTarget.Value)
            End If
        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbCrLf & dtpTarget.Name, ex)
        Finally

        End Try

    End Function

    ''' <summary>
    ''' For the range picker the column and parameter names are fixed to StartDate and EndDate
    ''' instead of coming from the control name. Each save-mode call returns only one of the two
    ''' parameters, chosen by blnStartDateTF, so saving both needs two calls.
    ''' </summary>
    Public Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal dtpTarget As PriviNixDateTermPicker, ByVal blnStartDateTF As Boolean) As SqlParameter
        Try
            If Not dritem Is Nothing Then
                ' CDate throws on a DBNull or non-date column, and the Catch wraps the error.
                ' Unlike the plain picker overload, nothing is skipped.
                dtpTarget.fnSetStartDate = CDate(dritem("StartDate"))
                dtpTarget.fnSetEndDate = CDate(dritem("EndDate"))
                Return Nothing
            Else
                If blnStartDateTF Then
                    Return New SqlParameter("@StartDate", dtpTarget.fnGetStartDate())
                Else
                    Return New SqlParameter("@EndDate", dtpTarget.fnGetEndDate())
                End If

            End If
        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbCrLf & dtpTarget.Name, ex)
        Finally

        End Try

    End Function
    ''' <summary>
    ''' Returns True only when strPath names an existing file. For any other path it still tries to
    ''' start it but returns False, so the result tells whether a file existed, not whether a
    ''' process started.
    ''' </summary>
    Public Shared Function fnRunFile(ByVal strPath As String, Optional ByVal strArg As String = "") As Boolean
        If System.IO.File.Exists(strPath) Then
            ' Where no program is set to open the file (Mono without a desktop), the start throws
            ' after the file was written; the file stays, as when the start fails below.
            Try
                Process.Start(strPath, strArg)
            Catch ex As Exception
            End Try
            Return True
        End If
        ' Start failures here are swallowed, so the caller gets False whether the launch worked or
        ' not.
        Try
            Try
                Process.Start(strPath, strArg)
            Catch ex As Exception

            End Try
        Finally

        End Try
        Return False
    End Function
    ''' <summary>
    ''' The age is the year of intNowYear minus the birth year, with no check of month or day. The
    ''' century comes from the seventh digit after hyphens are removed: 1 or 2 gives 19xx, 3 or 4
    ''' gives 20xx. A number starting 85 with seventh digit 2 and intNowYear 2030 gives 2030 - 1985
    ''' = 45.
    ''' </summary>
    Public Shared Function fnConvertJuminToAge(ByVal strJumin As String, Optional ByVal intNowYear As Integer = 0) As Integer
        Dim intAge As Integer = 0

        Try
            ' Zero means "use the clock's year", so a caller cannot ask for year 0.
            If intNowYear = 0 Then intNowYear = Now.Year
            Dim strTempYear As String = Microsoft.VisualBasic.Right(CStr(intNowYear), 2)
            Dim strCheckJumin As String = strJumin
            strCheckJumin = strCheckJumin.Replace("-", "")
            If strCheckJumin.Length > 6 Then
                Select Case strCheckJumin.Substring(6, 1)
                    Case "1", "2"
                        ' The two year digits are taken from the unstripped strJumin. They match
                        ' the stripped text only while no hyphen sits in the first two characters.
                        strTempYear = "19" & strJumin.Substring(0, 2)
                    Case "3", "4"
                        strTempYear = "20" & strJumin.Substring(0, 2)
                    ' Any other seventh digit makes the century a guess. Two digits yy become 19yy
                    ' when 1900+yy is later than Now.Year minus 100, otherwise 20yy. This branch
                    ' uses Now.Year, not intNowYear. With Now.Year 2030, 31 gives 1931 and 30
                    ' gives 2030.
                    Case Else
                        strTempYear = strJumin.Substring(0, 2)
                        If 1900 + CInt(strTempYear) > Now.Year - 100 Then
                            strTempYear = "19" & strTempYear
                        Else
                            strTempYear = "20" & strTempYear
                        End If
                End Select
                intAge = intNowYear - CInt(strTempYear)
            ElseIf strCheckJumin.Length = 6 Then
                strTempYear = strJumin.Substring(0, 2)
                If 1900 + CInt(strTempYear) > intNowYear - 100 Then
                    strTempYear = "19" & strTempYear
                Else
                    strTempYear = "20" & strTempYear
                End If
                intAge = intNowYear - CInt(strTempYear)

            Else
                ' Input shorter than six characters gives 0.
                intAge = 0
            End If
            Return intAge
        Catch ex As Exception
            Return intAge
        End Try

    End Function
    ''' <summary>
    ''' The birth year counts as age 1: born 2000 with intNowYear 2030 gives 31. A negative result
    ''' is clamped to 0, so any birth year after intNowYear gives 0.
    ''' </summary>
    Public Shared Function fnConvertBirthToAge(ByVal intBrithYear As Integer, Optional ByVal intNowYear As Integer = 0) As Integer
        Dim intAge As Integer = 0

        Try
            If intNowYear = 0 Then intNowYear = Now.Year

            intAge = (intNowYear - intBrithYear) + 1
            If intAge < 0 Then
                intAge = 0
            End If
        Catch ex As Exception
        End Try
        Return intAge
    End Function
    ''' <summary>
    ''' Inverse of fnConvertBirthToAge with the same +1 rule: age 31 in 2030 gives 2000, and passing
    ''' 2000 back gives 31 again. A negative year is clamped to 0.
    ''' </summary>
    Public Shared Function fnConvertAgeToBirthYear(ByVal intAge As Integer, Optional ByVal intNowYear As Integer = 0) As Integer
        Dim intBrithYear As Integer = 0
        Try
            If intNowYear = 0 Then intNowYear = Now.Year
            intBrithYear = (intNowYear - intAge) + 1
            If intBrithYear < 0 Then
                intBrithYear = 0
            End If
        Catch ex As Exception
        End Try
        Return intBrithYear
    End Function
    ''' <summary>
    ''' Maps a drive letter to a share through late-bound WScript.Network and returns a status
    ''' letter. A means success, and B, D or F stand for three specific COM error codes. Any other
    ''' failure is rethrown, wrapped with the path and user name but not the password.
    ''' </summary>
    Public Shared Function fnConnectNetDir(ByVal strDirAlpha As String, ByVal strIP As String, ByVal strID As String, ByVal strPW As String) As String
        Dim strRV As String = ""
        Try
            ' The letter may come with or without a colon; it is stripped here and added back on
            ' the call.
            strDirAlpha = strDirAlpha.Replace(":", "")
            ' strIP gets a UNC prefix, so host\share becomes \\host\share.
            strIP = "\\" & strIP
            ' With an empty user name no mapping is attempted, yet A is still returned.
            If strID <> "" Then
                Dim objNet As Object = CreateObject("WScript.Network")
                ' Passing False keeps the mapping out of the user profile, so it does not persist
                ' across logons.
                objNet.MapNetworkDrive(strDirAlpha & ":", strIP, False, strID, strPW)
                objNet = Nothing
            End If
            strRV = "A"
        Catch ex As System.Runtime.InteropServices.COMException
            ' ErrorCode holds the COM HRESULT. Only these three values are turned into letters.
            Select Case ex.ErrorCode
                Case -2147024811
                    strRV = "B"
                Case -2147023570
                    strRV = "D"
                Case -2147023694
                    strRV = "F"
                Case Else

                    Throw New Exception("fnConnectNetDir Error1:" & ex.Message & vbCrLf & strIP & "/" & strID, ex)
            End Select
        Catch ex As Exception
            Throw New Exception("fnConnectNetDir Error:" & ex.Message & vbCrLf & strIP & "/" & strID, ex)
        End Try
        Return strRV
    End Function

    ''' <summary>
    ''' Removes a mapped drive by letter through the same COM object. It returns A on success or B
    ''' for one specific COM error code, and it wraps and rethrows anything else.
    ''' </summary>
    Public Shared Function fnConnectNetDirDis(ByVal strDirAlpha As String) As String
        Dim strRV As String = ""
        Try
            strDirAlpha = strDirAlpha.Replace(":", "")

            Dim objNet As Object = CreateObject("WScript.Network")
            ' The method name's case does not matter, because the call is late-bound on an Object.
            objNet.removenetworkdrive(strDirAlpha & ":")
            objNet = Nothing

            strRV = "A"
        Catch ex As System.Runtime.InteropServices.COMException
            Select Case ex.ErrorCode
                Case -2147022646
                    strRV = "B"

                Case Else
                    Throw New Exception("fnConnectNetDirDis Error1:" & ex.Message, ex)
            End Select
        Catch ex As Exception
            Throw New Exception("fnConnectNetDirDis Error:" & ex.Message, ex)
        End Try
        Return strRV
    End Function
    ''' <summary>
    ''' With no As clause, the function returns an Object holding a String. Coordinates that are
    ''' both zero count as missing and get a fixed error text without any network call. A single
    ''' zero coordinate still queries the service.
    ''' </summary>
    Public Shared Function fnGetAddressBYGps(ByVal sngLon As Single, ByVal sngLat As Single)
        Dim rtnstrAddr As String = ""
        Dim ds As New DataSet("ObjectList")
        Try
            ' For a Single, comparing with Nothing compares with 0.
            If sngLon = Nothing And sngLat = Nothing Then
                rtnstrAddr = "좌표오류"

            Else
                ' ReadXml downloads the URL and loads the XML into tables named after its
                ' elements. The address is the fullname field of the first rcode row, so a reply
                ' without that table throws, and the Catch wraps the error.
                ds.ReadXml("http://apis.daum.net/local/geo/coord2addr?apikey=YOUR_API_KEY&longitude=" & sngLon & "&latitude=" & sngLat & "&output=xml&inputCoordSystem=WGS84")
                rtnstrAddr = ds.Tables("rcode").Rows(0).Item("fullname")
            End If
        Catch ex As Exception
            Throw New Exception("fnGetAddressBYGps:" & ex.Message & vbCrLf & sngLon & "/" & sngLat, ex)
        Finally

        End Try
        Return rtnstrAddr
    End Function
    ''' <summary>
    ''' 윈도우OS 시작지정
    ''' </summary>
    ''' <param name="strProgramName">시작이름</param>
    Public Shared Sub fnSetAutoStart(ByVal strProgramName As String, ByVal blnAutoStartTF As Boolean)
        ' Adds or removes a value named strProgramName under the machine-wide Run key, pointing at
        ' this executable, so Windows starts it at logon. Any failure, including missing rights to
        ' open the key for writing, shows a message box instead of throwing.
        Try
            Dim strSubkey As String = "Software\\Microsoft\\Windows\\CurrentVersion\\Run"
            Dim regStart As Microsoft.Win32.RegistryKey
            regStart = My.Computer.Registry.LocalMachine.OpenSubKey(strSubkey, True)
            If blnAutoStartTF = True Then
                regStart.SetValue(strProgramName, Application.ExecutablePath)
            Else

                ' Only an existing value is deleted, because DeleteValue throws for a missing
                ' name.
                If Not regStart.GetValue(strProgramName) Is Nothing Then
                    regStart.DeleteValue(strProgramName)
                End If

            End If
            regStart.Close()

        Catch ex As Exception
            DF.fnMessageBox(DF.MessageType.MsgEtcInformation, "관리자권한으로 실행하세요.", "확인")
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' 윈도우OS 시작여부
    ''' </summary>
    ''' <param name="strProgramName">시작이름</param>
    Public Shared Function fnSetAutoStart(ByVal strProgramName As String) As Boolean
        ' Returns True when the Run key has a non-empty value under strProgramName. It does not
        ' check that the value points at this executable. The key is opened for writing, so a
        ' process without that right gets False even when the entry exists.
        Dim blnAutoStart As Boolean = False
        Try

            Dim strSubkey As String = "Software\\Microsoft\\Windows\\CurrentVersion\\Run"
            Dim regStart As Microsoft.Win32.RegistryKey
            regStart = My.Computer.Registry.LocalMachine.OpenSubKey(strSubkey, True)
            ' A missing value yields the empty default, so absent and empty both read as False.
            blnAutoStart = regStart.GetValue(strProgramName, "").ToString <> ""
            regStart.Close()
        Catch ex As Exception

        End Try
        Return blnAutoStart
    End Function
    ''' <summary>
    ''' Returns the default value of the CLSID subkey under the first HKEY_CLASSES_ROOT key whose
    ''' name contains dllName (case-insensitive) and that has such a value. It returns an empty
    ''' string when no key matches. There is no Try, so registry errors reach the caller.
    ''' </summary>
    Public Shared Function fnOcxTF(ByVal dllName As String) As String

        Dim key As RegistryKey
        Dim skeys As String() = Nothing
        Dim subkey As String

        key = Registry.ClassesRoot
        skeys = key.GetSubKeyNames()
        For Each subkey In skeys

            ' The match is a substring test, so a short dllName can match unrelated keys; the
            ' first hit in GetSubKeyNames order wins.
            If InStr(subkey.ToUpper, dllName.ToUpper) > 0 Then

                Dim key1 As RegistryKey = Registry.ClassesRoot.OpenSubKey(subkey)
                Dim key2 As RegistryKey = key1.OpenSubKey("CLSID")
                ' key1 can be closed here; key2 was opened from it and stays usable.
                key1.Close()

                If key2 IsNot Nothing Then
                    Dim values As String() = key2.GetValueNames()
                    For Each value As String In values

                        ' The empty name is the key's default value.
                        If value = "" Then

                            Dim sldllPath As String = key2.GetValue("").ToString
                            key2.Close()

                            Return sldllPath
                        End If

                    Next value
                    key2.Close()
                End If
            End If
        Next subkey

        Return ""

    End Function

    ''' <summary>
    ''' Decodes the reply with Encoding.Default. Pass an encoding to the other overload when the
    ''' page uses another charset.
    ''' </summary>
    Public Shared Function fnWebRequest(ByVal strURL As String) As String
        Return fnWebRequest(strURL, Encoding.Default)
    End Function
    ''' <summary>
    ''' Sends a GET with browser-like headers and returns the whole body decoded with encod. Any
    ''' failure, including HTTP error statuses that make GetResponse throw, returns an empty string,
    ''' so an empty result cannot tell an empty page from an error.
    ''' </summary>
    Public Shared Function fnWebRequest(ByVal strURL As String, ByVal encod As System.Text.Encoding) As String
        Dim strResult As String = ""
        Try
            ' The cast to HttpWebRequest works only for http and https; other schemes fail here
            ' and end in the empty result.
            Dim webReqest As HttpWebRequest = WebRequest.Create(strURL)
            webReqest.Method = "GET"
            webReqest.KeepAlive = True
            webReqest.ContentType = "application/xhtml+xmll"
            webReqest.UserAgent = "Mozilla/5.0 (Windows NT 6.1; WOW64; Trident/7.0; rv:11.0) like Gecko"
            webReqest.Accept = "text/html, application/xhtml+xml, */*"
            Dim webResponse As HttpWebResponse = webReqest.GetResponse
            Dim resStream As Stream = webResponse.GetResponseStream()

            Dim rd As StreamReader = New StreamReader(resStream, encod)
            ' ReadToEnd consumes everything on the first pass, so the loop runs at most once, and
            ' an empty body leaves the result empty.
            While rd.Peek() >= 0
                strResult = rd.ReadToEnd
            End While
            rd.Close()
            webResponse.Close()
        Catch ex As Exception
        End Try

        Return strResult
    End Function
    ''' <summary>
    ''' Turns a packed ARGB integer into #RRGGBB and drops alpha: &amp;HFF336699 gives "#336699".
    ''' </summary>
    Public Shared Function fnFormatHtmlColor(ByVal col As Integer) As String
        Dim c As Color = Color.FromArgb(col)
        Return String.Format("#{0:X2}{1:X2}{2:X2}", c.R, c.G, c.B)

    End Function
    ''' <summary>
    ''' Parses #RRGGBB or RRGGBB into an opaque Color. Shorter text is padded with f, so "#abc"
    ''' becomes "abcfff" and yields &amp;HFFABCFFF; longer text is cut to six digits. Non-hex text
    ''' throws to the caller.
    ''' </summary>
    Public Shared Function fnFormatHtmlColor(ByVal col As String) As Color
        col = col.Replace("#", "")
        If col.Length < 6 Then col = col & "ffffff"
        col = col.Substring(0, 6)
        Return Color.FromArgb(Convert.ToInt32("ff" & col, 16))
    End Function
    ''' <summary>
    ''' Posts the URL form-encoded to a short-URL service and returns the short URL from the JSON
    ''' reply. The endpoint comes from the ShortUrlApi app setting, or the built-in address when the
    ''' setting is absent.
    ''' </summary>
    Public Shared Function fnGetShortUrl(ByVal strUrl As String) As String
        Dim strResult As String = ""

        Try
            Dim shortUrlRequest As HttpWebRequest = WebRequest.Create(If(System.Configuration.ConfigurationManager.AppSettings("ShortUrlApi"), "https://openapi.naver.com/v1/util/shorturl"))
            shortUrlRequest.Headers.Add("X-Naver-Client-Id", "YOUR_CLIENT_ID")
            shortUrlRequest.Headers.Add("X-Naver-Client-Secret", "YOUR_CLIENT_SECRET")
            shortUrlRequest.Method = "POST"
            ' strUrl passes through fnEncodingChageURLto before it goes into the form body.
            Dim byteDataParams() As Byte = Encoding.UTF8.GetBytes("url=" & fnEncodingChageURLto(strUrl) & "")
            shortUrlRequest.ContentType = "application/x-www-form-urlencoded"
            ' ContentLength must equal the bytes written, so it is set from the encoded array
            ' before the request stream opens.
            shortUrlRequest.ContentLength = byteDataParams.Length
            Dim stPost = shortUrlRequest.GetRequestStream()
            stPost.Write(byteDataParams, 0, byteDataParams.Length)
            stPost.Close()

            Dim shortUrlResponse As HttpWebResponse = shortUrlRequest.GetResponse()
            Dim respPostStream = shortUrlResponse.GetResponseStream()
            Dim readerPost = New StreamReader(respPostStream, Encoding.UTF8)
            strResult = readerPost.ReadToEnd()
            respPostStream.Close()
            shortUrlResponse.Close()
            readerPost.Close()

            ' When the reply's message is "ok", its result object is parsed again and the url
            ' inside it is returned. For any other message the raw reply text is returned
            ' unchanged.
            If strResult.Length > 0 Then
                Dim parseObject As JObject = JObject.Parse(strResult)
                If parseObject.SelectToken("message").ToString = "ok" Then
                    strResult = parseObject.SelectToken("result").ToString

                    parseObject = JObject.Parse(strResult)
                    strResult = parseObject.SelectToken("url").ToString
                End If
                ' An empty url falls back to the original long URL.
                If strResult.Length = 0 Then strResult = strUrl
            End If
        Catch ex As Exception

        End Try
        ' After an exception the function returns whatever strResult held: empty if the request
        ' failed, or the raw reply if parsing failed.
        Return strResult
    End Function
    Public Shared Function fnGetLevenshteinDistance(ByVal value As String) As Integer

    End Function

    ''' <summary>
    ''' Head of an auth code: EeP + company key + program code (mdCommonFunction.fnAuthCode_Encrypt).
    ''' </summary>
    Public Const EeP_Encrypt As String = "EeP"

    ''' <summary>
    ''' Date-format codes. The later members are alias names that reuse base values, so a value
    ''' comparison covers them, but Enum.ToString on a shared value may return any of its names.
    ''' </summary>
    Public Enum DateFormat As Integer
        yyMMdd = 1
        yyMMddtthhmm = 2
        tthhmm = 3
        MMddHHmm = 4
        HHmm = 5
        yyyyMMdd = 6
        MMdd = 7
        MMddHHmmss = 8
        YMD = 9
        HHmmss = 10
        YYYYMM = 11
        mmss = 12
        yyMMddHHmm = 13
        yyyyMMddHHmm = 14
        yyyyMMddHHmmss = 17
        yyyyMMdd_dw = 15
        MMdd_dw = 16
        dd_dw = 19
        History = 18
        ' Names the other parts use; each carries the format its callers show.
        yyyy_MM_dd_dot = 20
        ''' <summary>
        ''' Base codes run from 1 to 22, so a new base code needs a value above 22.
        ''' </summary>
        YYYYMMDDahmmss = 21
        DateWeek_YY_MM_DD = 22
        YYYYMMddHm02 = yyyyMMddHHmm
        f2 = yyyyMMddHHmm
        fmLongDateTime = yyyyMMddHHmmss
        MMMddEd = MMdd_dw
        YYMMDD_HHMM = yyMMddHHmm
        YYYY_01 = yyyyMMdd_dw
        yyyy_MM_dd = yyyyMMdd
        yyyy_MM_dd_D = yyyyMMdd_dw
        yyyy_MM_dd_Short = yyyyMMdd
        YYYYMMDD_24Time = yyyyMMddHHmm
        YYYYMMDDHHNNSSshort = yyyyMMddHHmmss
    End Enum
    Public Enum FormatWeek As Integer
        Kor = 1
        KorLong = 2
        Eng = 3
        EngLong = 4
    End Enum
    Public Enum LogisCompany As Integer
        SamsungHTH = 1
        Hanjin = 2
        Logen = 3
    End Enum
    ''' <summary>
    ''' MsgElse is 10, so 4 to 9 are unused, and every alias below reuses a value from 0 to 3.
    ''' </summary>
    Public Enum MessageList As Integer
        MsgNewAdd = 0
        MsgSave = 1
        MsgModify = 2
        MsgRemove = 3
        MsgElse = 10
        ' Names the other parts use; each shows the message of what it reports.
        Insert = MsgNewAdd
        INSERT_OK = MsgNewAdd
        InfoInsert = MsgNewAdd
        msgInsert = MsgNewAdd
        NewDataOK = MsgNewAdd
        Save = MsgSave
        Save_Ok = MsgSave
        Save_Success = MsgSave
        SaveMsg = MsgSave
        SaveSuccess = MsgSave
        msgSaveSuccess = MsgSave
        ssIsSave = MsgSave
        Success = MsgSave
        STD_MSG_110 = MsgSave
        DoEditYes = MsgModify
        Edit_Success = MsgModify
        EditMsg = MsgModify
        InfoUpdateComplete = MsgModify
        ModifyDataOK = MsgModify
        msgUpdate = MsgModify
        msgUpdateSuccess = MsgModify
        ssIsUPDATE = MsgModify
        Update = MsgModify
        UPDATE_OK = MsgModify
        DoDeleteYes = MsgRemove
        Del = MsgRemove
        Delete = MsgRemove
        DELETE_OK = MsgRemove
        Delete_Success = MsgRemove
        DeleteDataOK = MsgRemove
        DeleteMsg = MsgRemove
        InfoDelete = MsgRemove
        Finish = MsgRemove
        STD_MSG_120 = MsgRemove
    End Enum
    ''' <summary>
    ''' Codes 0 to 13 passed to DF.fnMessageBox, which fnSetAutoStart calls with MsgEtcInformation.
    ''' The aliases below only reuse these values, so a new base code needs 14 or above.
    ''' </summary>
    Public Enum MessageType As Integer
        MsgQuestionDelete = 0
        MsgQuestionModify = 1
        MsgQuestionInsert = 2
        MsgCompliteDelete = 3
        MsgCompliteModify = 4
        MsgCompliteInsert = 5
        MsgFailDelete = 6
        MsgFailModify = 7
        MsgFailInsert = 8
        MsgClose = 9
        MsgEtcInformation = 10
        MsgEtcExclamation = 11
        MsgEtcQuestion = 12
        MsgZDemoError = 13
        ' Names the other parts use; each asks or tells the way its callers expect.
        ' Yes/no questions showing the caller's text:
        Msg_YesNo_Quesion = MsgEtcQuestion
        confirm = MsgEtcQuestion
        Empty2 = MsgEtcQuestion
        fnqSave = MsgEtcQuestion
        Message = MsgEtcQuestion
        Modify = MsgEtcQuestion
        MsgQuestion = MsgEtcQuestion
        Notice_Yn = MsgEtcQuestion
        OKCancel = MsgEtcQuestion
        Q = MsgEtcQuestion
        Question = MsgEtcQuestion
        Question_YesNo = MsgEtcQuestion
        SAVE_MSG = MsgEtcQuestion
        YesNo = MsgEtcQuestion
        ' Delete, save and close questions without a text of their own:
        AskDelete = MsgQuestionDelete
        Delete = MsgQuestionDelete
        Delete_Confirm = MsgQuestionDelete
        fnqDelete = MsgQuestionDelete
        MSG_MATCHING_DELETE = MsgQuestionDelete
        TYPE2 = MsgQuestionDelete
        Save = MsgQuestionInsert
        ProgramEnd = MsgClose
        ' Notices:
        Info = MsgEtcInformation
        Info_OK_10 = MsgEtcInformation
        InfomationClose = MsgEtcInformation
        Information = MsgEtcInformation
        Information_Default = MsgEtcInformation
        MsgInformation = MsgEtcInformation
        mtInfo_Ok = MsgEtcInformation
        notice = MsgEtcInformation
        Notice_Ok = MsgEtcInformation
        OK = MsgEtcInformation
        OkOnly = MsgEtcInformation
        OperationNotice = MsgEtcInformation
        S = MsgEtcInformation
        SimpleMSG = MsgEtcInformation
        ' Warnings and errors:
        Err = MsgEtcExclamation
        Exclamation = MsgEtcExclamation
        Alert = MsgEtcExclamation
        Attention = MsgEtcExclamation
        Critical = MsgEtcExclamation
        Critical_Important = MsgEtcExclamation
        [Error] = MsgEtcExclamation
        Error_OK_11 = MsgEtcExclamation
        ErrorToClose = MsgEtcExclamation
        ExecProcError = MsgEtcExclamation
        fnCheckList = MsgEtcExclamation
        IP_Penguin_Sleep_Icon = MsgEtcExclamation
        MSG_SELECT_GOODS_DELETE = MsgEtcExclamation
        msgNeedSelectItem = MsgEtcExclamation
        msgNotEdit = MsgEtcExclamation
        MsgWhithheld = MsgEtcExclamation
        NoSelectPrint = MsgEtcExclamation
        NotCheckedListItem = MsgEtcExclamation
        Run = MsgEtcExclamation
        [Stop] = MsgEtcExclamation
        TYPE4 = MsgEtcExclamation
        Warning = MsgEtcExclamation
        ' A guest (demo) user is told the function is not for the demo:
        Warning_OK_13 = MsgZDemoError
    End Enum
    ''' <summary>
    ''' There are two base values, and every alias equals SelectedItemsCount (0), so no alias
    ''' selects checked items.
    ''' </summary>
    Public Enum ValidListItem As Integer
        SelectedItemsCount = 0
        CheckedItemsCount = 1
        ' Names the other parts use; their lists are read by the selected row.
        [DEFAULT] = SelectedItemsCount
        CheckTheSameItem = SelectedItemsCount
        OneOrMoreSelect = SelectedItemsCount
        OneSelectOnly = SelectedItemsCount
        selectOne = SelectedItemsCount
        [Single] = SelectedItemsCount
        선택 = SelectedItemsCount
    End Enum
    ''' <summary>
    ''' Values start at 1, so a zero value matches no member.
    ''' </summary>
    Public Enum enExcelOutput As Integer
        All = 1
        Checked = 2
        Selected = 3
    End Enum
End Class
