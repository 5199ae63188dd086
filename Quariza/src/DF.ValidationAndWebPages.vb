Imports System.Text.RegularExpressions

Partial Public Class DF
#Region "컨트롤관련"
    ''' <summary>
    ''' Selects the first item whose MyCode value at intCodeIndex equals Code. Any exception,
    ''' including a failed cast of an item to MyCode, lands in the handler. The handler then selects
    ''' the first item if the list is not empty. When nothing matches, the combo is left with no
    ''' selection.
    ''' </summary>
    Public Shared Sub fnSetComboIdx(ByVal TargetCombo As ComboBox, ByVal Code As String, Optional ByVal intCodeIndex As Integer = 0)
        Try
            Dim mc As MyCode
            Try
                ' Clearing first means a miss leaves no selection instead of the previous one. A
                ' failure here is ignored so the search still runs.
                TargetCombo.SelectedIndex = -1
            Catch ex As Exception
            End Try

            For i As Integer = 0 To TargetCombo.Items.Count - 1
                mc = TargetCombo.Items(i)
                If mc(intCodeIndex) = Code Then
                    TargetCombo.SelectedIndex = i
                    ' Exit For keeps the first match when several items share the same code.
                    Exit For
                End If
            Next
        Catch ex As Exception
            If TargetCombo.Items.Count > 0 Then
                TargetCombo.SelectedIndex = 0
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same search as the three-argument overload. When nothing matches, it appends a new
    ''' MyCode built from AddString and Code and selects it, so the combo ends up on the requested
    ''' code unless an exception sends it to the first item.
    ''' </summary>
    Public Shared Sub fnSetComboIdx(ByVal TargetCombo As ComboBox, ByVal Code As String, ByVal intCodeIndex As Integer, ByVal AddString As String)
        Try
            Dim mc As MyCode
            Try
                TargetCombo.SelectedIndex = -1
            Catch ex As Exception
            End Try

            For i As Integer = 0 To TargetCombo.Items.Count - 1
                mc = TargetCombo.Items(i)
                If mc(intCodeIndex) = Code Then
                    TargetCombo.SelectedIndex = i
                    Exit For
                End If
            Next

            ' The index is still -1 only when the loop found no match, which includes an empty
            ' combo.
            If TargetCombo.SelectedIndex = -1 Then
                TargetCombo.Items.Add(New MyCode(AddString, Code))
                TargetCombo.SelectedIndex = TargetCombo.Items.Count - 1
            End If
        Catch ex As Exception
            If TargetCombo.Items.Count > 0 Then
                TargetCombo.SelectedIndex = 0
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Matches on two values at once: an item is chosen only when its value 0 equals Code0 and its
    ''' value 1 equals Code1. And evaluates both sides for each item. A miss leaves no selection,
    ''' and exceptions fall back to the first item.
    ''' </summary>
    Public Shared Sub fnSetComboIdx2(ByVal TargetCombo As ComboBox, ByVal Code0 As String, ByVal Code1 As String)
        Try
            Dim mc As MyCode
            Try
                TargetCombo.SelectedIndex = -1
            Catch ex As Exception
            End Try

            For i As Integer = 0 To TargetCombo.Items.Count - 1
                mc = TargetCombo.Items(i)
                If (mc(0) = Code0 And mc(1) = Code1) Then
                    TargetCombo.SelectedIndex = i
                    Exit For
                End If
            Next
        Catch ex As Exception
            If TargetCombo.Items.Count > 0 Then
                TargetCombo.SelectedIndex = 0
            End If
        End Try
    End Sub
#End Region
#Region "유효성체크"
    ''' <summary>
    ''' Checks a 13-digit value in three steps. The first six digits must form a date through
    ''' fnGetDate. The seventh digit decides which date range is allowed. The thirteenth digit must
    ''' equal a check digit computed from the first twelve.
    ''' </summary>
    Public Shared Function fnValidJumin(ByVal Jumin As String) As Boolean
        Dim mDate As DateTime = DateTime.MinValue

        Jumin = Jumin.Trim
        Jumin = Jumin.Replace(" ", "")
        Jumin = Jumin.Replace("-", "")
        ' Underscores count as zeros, so a value with unfilled mask positions still reaches 13
        ' characters and is then judged on its date and check digit.
        Jumin = Jumin.Replace("_", "0")
        If Jumin.Length <> 13 Then
            If Jumin.Length > 0 Then
                Return False
            Else
                Return True '주민번호 없을수 있으므로 리턴
            End If
        End If

        mDate = fnGetDate(Jumin.Substring(0, 6))
        ' A result from fnGetDate equal to CDate("00:00:00") is treated as an unusable date.
        If mDate = CDate("00:00:00") Then Return False

        ' Weights run 2 through 9 over digits one to eight, then restart at 2 through 5 for digits
        ' nine to twelve. A non-digit character makes CInt throw, and nothing here catches it.
        Dim intWeighted1 As Integer = CInt(Jumin.Substring(0, 1)) * 2
        Dim intWeighted2 As Integer = CInt(Jumin.Substring(1, 1)) * 3
        Dim intWeighted3 As Integer = CInt(Jumin.Substring(2, 1)) * 4
        Dim intWeighted4 As Integer = CInt(Jumin.Substring(3, 1)) * 5
        Dim intWeighted5 As Integer = CInt(Jumin.Substring(4, 1)) * 6
        Dim intWeighted6 As Integer = CInt(Jumin.Substring(5, 1)) * 7
        Dim intWeighted7 As Integer = CInt(Jumin.Substring(6, 1)) * 8
        Dim intWeighted8 As Integer = CInt(Jumin.Substring(7, 1)) * 9
        Dim intWeighted9 As Integer = CInt(Jumin.Substring(8, 1)) * 2
        Dim intWeighted10 As Integer = CInt(Jumin.Substring(9, 1)) * 3
        Dim intWeighted11 As Integer = CInt(Jumin.Substring(10, 1)) * 4
        Dim intWeighted12 As Integer = CInt(Jumin.Substring(11, 1)) * 5
        Dim intCheckDigit As Integer = CInt(Jumin.Substring(12, 1))
        Dim intWeightedSum As Integer = intWeighted1 + intWeighted2 + intWeighted3 + intWeighted4 + intWeighted5 + intWeighted6 + intWeighted7 + intWeighted8 + intWeighted9 + intWeighted10 + intWeighted11 + intWeighted12
        ' Example: a weighted sum of 145 gives 145 Mod 11 = 2, then (11 - 2) Mod 10 = 9, so the
        ' last digit must be 9. Remainders 0 and 1 give 1 and 0.
        Dim intCheckExpected As Integer = intWeightedSum Mod 11
        intCheckExpected = (11 - intCheckExpected) Mod 10
        If intCheckExpected = 10 Then
            intCheckExpected = 0
        End If

        ' A seventh digit of 1 or 2 needs a date from 1880-01-01 up to 2000-01-01. A 3 or 4 needs
        ' a date from 2000-01-01 up to one day after now. Any other digit fails even when the
        ' check digit is correct.
        Select Case (Jumin.Substring(6, 1))
            Case "1", "2"
                If mDate > CDate("2000-01-01") Or mDate < CDate("1880-01-01") Then
                    Return False
                End If
                Exit Select
            Case "3", "4"
                If mDate < CDate("2000-01-01") Or mDate > Now.AddDays(1) Then
                    Return False
                End If
                Exit Select
            Case Else
                Return False
        End Select

        If intCheckExpected = intCheckDigit Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends the number as a GET query to a remote lookup page and returns the response body as an
    ''' integer. A non-numeric or empty body, or any exception, yields 0. Errors whose message
    ''' contains 404 or 403 are not passed to fnErrorReportQuariZa; all other errors are.
    ''' </summary>
    Public Shared Function fnValidCompanyNumber(ByVal strCompanyNumber As String) As Integer
        Dim UserCheck As Integer = 0
        Dim strRawValue As String = ""

        Try
            Dim StrURL_UserValidReq As String
            ' The number is appended to the query exactly as passed, with no encoding.
            StrURL_UserValidReq = "http://biznum.example/Service/BizNumReq.asp?" & _
                                   "txprDscmNo=" & strCompanyNumber
            Dim request_UserValidReq As Net.HttpWebRequest = CType(Net.WebRequest.Create(StrURL_UserValidReq), Net.HttpWebRequest)

            request_UserValidReq.Method = "GET"
            request_UserValidReq.ContentType = "text/html"

            Using response_UserValidReq As Net.HttpWebResponse = CType(request_UserValidReq.GetResponse(), Net.HttpWebResponse)
            Dim responseStream_UserValidReq As IO.Stream = response_UserValidReq.GetResponseStream()
            Using stRdr_UserValidReq As New IO.StreamReader(responseStream_UserValidReq, System.Text.Encoding.UTF8)
            ' ReadToEnd drains the stream on the first pass, so the loop body runs at most once.
            ' An empty body leaves strRawValue as "".
            While stRdr_UserValidReq.Peek() >= 0

                strRawValue = stRdr_UserValidReq.ReadToEnd()

            End While
            End Using
            End Using

            ' IsNumeric guards the conversion: a body of "3" becomes 3, while an HTML page leaves
            ' the result at 0.
            If IsNumeric(strRawValue) Then
                UserCheck = CInt(strRawValue)
            End If
        Catch ex As Exception
            UserCheck = 0

            ' The empty Then branch silences 403 and 404 failures, which are recognised only by
            ' text in the exception message.
            If InStr(ex.Message, "404", CompareMethod.Binary) > 0 Or InStr(ex.Message, "403", CompareMethod.Binary) > 0 Then
            Else
                Call fnErrorReportQuariZa("DF:fnValidCompanyNumber", ex)
            End If
        End Try

        Return UserCheck
    End Function

    ''' <summary>
    ''' A blank name or blank number shows a prompt and returns False without sending any request.
    ''' Otherwise the method asks a remote service, shows a message for each outcome, and returns
    ''' True only when the status is 0.
    ''' </summary>
    Public Shared Function fnValidRealName(ByVal UserName As String, ByVal UserJumin As String) As Boolean
        If UserName.Trim.Length = 0 Then
            MsgBox("사용자의 이름을 입력하세요.",  MsgBoxStyle.Exclamation )
            Return False
        End If
        If UserJumin.Trim.Length = 0 Then
            MsgBox("사용자의 주민등록번호를 입력하세요.",  MsgBoxStyle.Exclamation )
            Return False
        End If

        Dim strRequestURL As String = ""
        Dim ds As New DataSet("ObjectList")
        Dim blnCheck As Boolean = False

        Try
            '실명 체크--------------------------------------------------------------------------------
            UserJumin = UserJumin.Replace("-", "")
            ' The name goes through fnEncodingChageURLto. The number, with hyphens removed, is
            ' appended as is.
            strRequestURL = "https://www.namecheck-service.example/Service/ClientNameCheck.asp?" &
                        "Name=" & fnEncodingChageURLto(UserName) & "&" &
                        "Jumin=" & UserJumin
            ' ReadXml loads the response into the DataSet. The status is the first cell of the
            ' first row of the first table, so a response with no rows throws and ends in the
            ' error report, returning False.
            ds.ReadXml(strRequestURL)
            Dim strStatus As String = ds.Tables(0).Rows(0).Item(0).ToString
            ' The status string is compared with numeric cases, so VB converts it to a number
            ' first. A non-numeric status throws into the handler.
            Select Case strStatus
                Case 0
                    MsgBox(UserName & "님의 실명 확인되었습니다.", MsgBoxStyle.Information)
                    blnCheck = True
                Case -2
                    MsgBox("이름과 주민등록번호가 일치하지 않습니다.",  MsgBoxStyle.Information )
                Case -3
                    MsgBox("등록되지 않은 주민등록번호입니다." & vbNewLine &
                            "아래의 사이트에서 실명 등록을 하여 주시기 바랍니다." & vbNewLine &
                            "http://www.namecheck.co.kr/per/p00.asp",  MsgBoxStyle.Information )
                ' Any status other than 0, -2 and -3 lands here.
                Case Else '-4
                    MsgBox("잘못된 주민등록번호입니다. 다시 입력하여 주세요.",  MsgBoxStyle.Information )
            End Select
        Catch ex As Exception
            Call fnErrorReportQuariZa("DF:fnValidRealName", ex)
        End Try

        Return blnCheck
    End Function

    Public Shared Function fnValidEmail(ByVal strIn As String) As Boolean
        If strIn.Length = 0 Then
            Return True
        Else
            Return Regex.IsMatch(strIn, "^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$")
        End If
    End Function

    ''' <summary>
    ''' Checks the length of strText against a range. On failure it shows a message built from
    ''' strMessageBox, strParticle and the limit, focuses ctlControl, and returns False. An
    ''' intMaxLength of 0 or less means there is no upper limit.
    ''' </summary>
    Public Shared Function fnValidStringLength(ByVal ctlControl As Control, ByVal strText As String, ByVal intMinLength As Integer, ByVal intMaxLength As Integer, ByVal strMessageBox As String, ByVal strParticle As String) As Boolean
        ' Raising the minimum to 1 makes empty text always fail, so every field checked here is
        ' required.
        If intMinLength < 1 Then intMinLength = 1

        ' Example: a minimum of 4 with "abc" gives the message that names 4. A minimum of 1 with
        ' "" gives the plain enter prompt. An empty strMessageBox skips the message but still
        ' moves focus.
        If strText.Length < intMinLength Then
            If strMessageBox.Length > 0 Then
                If intMinLength > 1 Then
                    MsgBox(strMessageBox & strParticle & " " & intMinLength & "자 이상 입력하여 주세요.",  MsgBoxStyle.Exclamation , "확인")
                Else
                    MsgBox(strMessageBox & strParticle & " 입력하여 주세요.",  MsgBoxStyle.Exclamation , "확인")
                End If
            End If
            ctlControl.Focus()
            Return False
        ElseIf strText.Length > intMaxLength And intMaxLength > 0 Then
            ' Reached only when intMaxLength is positive and exceeded, e.g. a maximum of 10 with
            ' 11 characters.
            If strMessageBox.Length > 0 Then
                If intMaxLength > 0 Then
                    MsgBox(strMessageBox & strParticle & " " & intMaxLength & "자 이하로 입력하여 주세요.",  MsgBoxStyle.Exclamation , "확인")
                Else
                    MsgBox(strMessageBox & strParticle & " 입력하여 주세요.",  MsgBoxStyle.Exclamation , "확인")
                End If
            End If
            ctlControl.Focus()
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' When nothing is selected, shows strMessageBox followed by a select prompt and moves focus to
    ''' the combo.
    ''' </summary>
    Public Shared Function fnValidComboBox(ByVal cboCombo As ComboBox, ByVal strMessageBox As String) As Boolean
        If cboCombo.SelectedIndex < 0 Then
            MsgBox(strMessageBox & "선택하세요.",  MsgBoxStyle.Exclamation )
            cboCombo.Focus()
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Same check with no label in the message.
    ''' </summary>
    Public Shared Function fnValidListSelect(ByVal lvReserve As ListView, ByVal CheckType As ValidListItem) As Boolean
        Return fnValidListSelect(lvReserve, CheckType, "")
    End Function
    ''' <summary>
    ''' SelectedItemsCount requires at least one selected row. Every other ValidListItem value
    ''' requires at least one checked row. A non-empty strMessage is shown in brackets before the
    ''' prompt.
    ''' </summary>
    Public Shared Function fnValidListSelect(ByVal lvReserve As ListView, ByVal CheckType As ValidListItem, ByVal strMessage As String) As Boolean
        Dim blnResult As Boolean = True

        If CheckType = ValidListItem.SelectedItemsCount Then
            If lvReserve.SelectedItems.Count = 0 Then
                MsgBox(IIf(strMessage.Length > 0, "[" & strMessage & "]", "") & " 항목을 선택하세요.",  MsgBoxStyle.Exclamation , "확인")
                blnResult = False
            End If
        Else
            If lvReserve.CheckedItems.Count = 0 Then
                MsgBox(IIf(strMessage.Length > 0, "[" & strMessage & "]", "") & " 항목을 체크하세요.",  MsgBoxStyle.Exclamation , "확인")
                blnResult = False
            End If
        End If

        Return blnResult
    End Function

    Public Shared Function fnValidSmsSpamCheck(ByVal ProgramName As String, ByVal UserName As String, ByVal UserID As String, ByVal Message As String) As String
        Dim rValue As String = ""

        ' Spaces, common punctuation and line breaks are stripped and letters are uppercased, so
        ' "Free - Call" becomes "FREECALL".
        Message = Message.Replace(" ", "").Replace(".", "").Replace(",", "")
        Message = Message.Replace("[", "").Replace("]", "").Replace("(", "").Replace(")", "").Replace("/", "")
        Message = Message.Replace("-", "").Replace("+", "").Replace("_", "").Replace("=", "").Replace("~", "")
        Message = Message.Replace(vbCr, "").Replace(vbLf, "")
        Message = Message.ToUpper

        Return rValue
    End Function

    ''' <summary>
    ''' An ID must start with an ASCII letter followed by 2 to 20 letters, digits or underscores, 3
    ''' to 21 characters in all. "ab" and "1abc" fail, while "a_1" passes. Regex.IsMatch throws on
    ''' Nothing, and the handler turns that into False.
    ''' </summary>
    Public Shared Function fnValidUserID(ByVal strIn As String) As Boolean
        Dim blnCheck As Boolean = False
        Try
            blnCheck = Regex.IsMatch(strIn, "^[a-zA-Z][a-zA-Z0-9_]{2,20}$")
        Catch ex As Exception
            blnCheck = False
        End Try

        Return blnCheck
    End Function

    ''' <summary>
    ''' Keeps ASCII letters and digits, characters from ㄱ through 힣 in code order, and any character
    ''' in strExceptionSymble. Every other character becomes strChangeTo, so the default removes it.
    ''' Example: "a-b!" with "_" and exception "-" gives "a-b_".
    ''' </summary>
    Public Shared Function fnRemoveSymbol(ByVal strTarget As String, Optional ByVal strChangeTo As String = "", Optional ByVal strExceptionSymble As String = "") As String
        Dim strReturn As String = ""

        For Each c As Char In strTarget.ToCharArray()
            ' Or evaluates both tests. InStr returns 0 when strExceptionSymble is empty, so in
            ' that case only the pattern decides.
            If Regex.IsMatch(c, "[0-9a-zA-Zㄱ-힣]") Or InStr(strExceptionSymble, c, CompareMethod.Binary) > 0 Then
                strReturn += c
            Else
                strReturn += strChangeTo
            End If
        Next

        Return strReturn
    End Function
    ''' <summary>
    ''' Each character listed in strRemoveChars is replaced by strChangeTo, and all others are kept:
    ''' "12:30" with "" and ":" gives "1230".
    ''' </summary>
    Public Shared Function fnRemoveChar(ByVal strTarget As String, ByVal strChangeTo As String, ByVal strRemoveChars As String) As String
        Dim strReturn As String = ""

        For Each c As Char In strTarget.ToCharArray()
            If InStr(strRemoveChars, c, CompareMethod.Binary) = 0 Then
                strReturn += c
            Else
                strReturn += strChangeTo
            End If
        Next

        Return strReturn
    End Function
    ''' <summary>
    ''' The inverse of fnRemoveSymbol for digits: digits and characters in strExceptionSymble become
    ''' strChangeTo, and everything else stays. "A1-2" with "" and "-" gives "A".
    ''' </summary>
    Public Shared Function fnRemoveNumber(ByVal strTarget As String, Optional ByVal strChangeTo As String = "", Optional ByVal strExceptionSymble As String = "") As String
        Dim strReturn As String = ""

        For Each c As Char In strTarget.ToCharArray()
            If Regex.IsMatch(c, "[0-9]") Or InStr(strExceptionSymble, c, CompareMethod.Binary) > 0 Then
                strReturn += strChangeTo
            Else
                strReturn += c
            End If
        Next

        Return strReturn
    End Function
#End Region
#Region "웹페이지이동"
    ''' <summary>
    ''' The address passes through fnEncodingChageURLto before it is appended to a map search query.
    ''' Any failure is rethrown with the address added to the message.
    ''' </summary>
    Public Shared Sub fnViewWebPageMap(ByVal strAddress As String)
        Try
            Dim strURL = "http://map.naver.com/?query=" & fnEncodingChageURLto(strAddress)
            Call fnViewWebPage(strURL)
        Catch ex As Exception
            Throw New Exception("fnViewWebPageMap Error:" & ex.Message & vbNewLine & strAddress, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Starts Internet Explorer through late-bound COM automation, navigates to LinkURL, then shows
    ''' the window. Failures, including a missing COM class, are rethrown with the URL.
    ''' </summary>
    Public Shared Sub fnViewWebPage(ByVal LinkURL As String)
        Try
            Dim iExplore = CreateObject("InternetExplorer.Application")
            iExplore.Navigate2(LinkURL)
            iExplore.Visible = True
        Catch ex As Exception
            Throw New Exception("fnViewWebPage Error:" & ex.Message & vbNewLine & LinkURL, ex)
        End Try
    End Sub

    Public Shared Sub fnViewWebPageProcess(ByVal strUrl As String)
        Try
            If Not (strUrl.StartsWith("http://") Or strUrl.StartsWith("https://")) Then
                strUrl = "http://" & strUrl
            End If

            Process.Start(strUrl)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' With PostTF set, the query string becomes a form POST. The part before the first ? is the
    ''' target and the part after it is the body, e.g. "p.asp?a=1&amp;b=2" posts "a=1&amp;b=2" to
    ''' "p.asp". Without PostTF this is a plain navigation.
    ''' </summary>
    Public Shared Sub fnViewWebPage(ByVal LinkURL As String, ByVal PostTF As Boolean, Optional ByVal Referer As String = "")
        Try
            If PostTF Then
                Dim mSend As String = ""
                Dim mUrl As String = ""
                Dim iExplore = CreateObject("InternetExplorer.Application")

                Try
                    ' With no ? in the URL, the second Split index throws after mUrl already holds
                    ' the whole URL, so the page is posted with an empty body.
                    mUrl = LinkURL.Split("?"c)(0)
                    mSend = LinkURL.Split("?"c)(1)
                Catch ex As Exception
                End Try

                Dim flags As Long = 0
                Dim targetFrameName As String = ""
                ' Encoding.ASCII turns any non-ASCII character into ?, so non-ASCII text has to be
                ' URL-encoded beforehand to survive.
                Dim postData As Object = System.Text.Encoding.ASCII.GetBytes(mSend)
                Dim headers As String = "Content-Type: application/x-www-form-urlencoded" & vbCrLf
                ' A non-empty Referer replaces the header block with one that also carries Referer
                ' and UserAgent lines.
                If Referer.Length > 0 Then
                    headers = "Content-Type: application/x-www-form-urlencoded" & vbCrLf & "Referer: " & Referer & vbCrLf & "UserAgent: Mozilla/5.0 (Windows; U; Windows NT 6.1; ru; rv:1.9.2.3) Gecko/20100401 Firefox/4.0 (.NET CLR 3.5.30729)"
                End If
                ' Navigate2 takes the URL, flags, target frame, post data and headers in that
                ' order. Flags of 0 and an empty frame name load the page into the new window
                ' itself.
                iExplore.Navigate2(mUrl, flags, targetFrameName, postData, headers)
                iExplore.Visible = True
            Else
                Call fnViewWebPage(LinkURL)
            End If
        Catch ex As Exception
            Throw New Exception("fnViewWebPage Error:" & ex.Message & vbNewLine & LinkURL, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Posts to LinkURL a form body built from the pa pairs. Each MyCode's fnText is the field name
    ''' and its value 0 is the field value.
    ''' </summary>
    Public Shared Sub fnViewWebPage(ByVal LinkURL As String, ParamArray pa As MyCode())
        Dim mSend As String = ""
        Try
            Dim mUrl As String = LinkURL
            Dim iExplore = CreateObject("InternetExplorer.Application")
            ' An exception inside the loop is swallowed, and the pairs built so far are still
            ' posted.
            Try
                For Each mc As MyCode In pa
                    ' & and = are stripped before Uri.EscapeDataString so they cannot split
                    ' fields. A MyCode with fnText "q" and value "a b" adds "&q=a%20b", and the
                    ' leading & is trimmed after the loop.
                    mSend &= "&" & Uri.EscapeDataString(mc.fnText.Replace("&", "").Replace("=", "")) & "=" & Uri.EscapeDataString(mc(0).ToString.Replace("&", "").Replace("=", ""))
                Next
                mSend = mSend.TrimStart("&"c)
            Catch ex As Exception
            End Try

            Dim flags As Long = 0
            Dim targetFrameName As String = ""
            Dim postData As Object = System.Text.Encoding.ASCII.GetBytes(mSend)
            Dim headers As String = "Content-Type: application/x-www-form-urlencoded" & vbCrLf
            iExplore.Navigate2(mUrl, flags, targetFrameName, postData, headers)
            iExplore.Visible = True

        Catch ex As Exception
            ' The rethrown message includes both the URL and the body built so far.
            Throw New Exception("fnViewWebPage Error:" & ex.Message & vbNewLine & LinkURL & vbNewLine & mSend, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Maps three fixed carrier names to LogisCompany members. Any other name does nothing.
    ''' </summary>
    Public Shared Sub fnViewLogisInfo(ByVal strLogis As String, ByVal strLogiseNumber As String)
        Select Case strLogis
            Case "삼성HTH"
                Call fnViewLogisInfo(LogisCompany.SamsungHTH, strLogiseNumber)
            Case "한진택배"
                Call fnViewLogisInfo(LogisCompany.Hanjin, strLogiseNumber)
            Case "로젠택배"
                Call fnViewLogisInfo(LogisCompany.Logen, strLogiseNumber)
        End Select
    End Sub

    ''' <summary>
    ''' Removes hyphens from the number, and an empty number opens nothing. Otherwise it builds a
    ''' tracking URL for the chosen member and shows it through fnViewWebPage. Exceptions are
    ''' swallowed.
    ''' </summary>
    Public Shared Sub fnViewLogisInfo(ByVal enLogis As LogisCompany, ByVal strLogiseNumber As String)
        Dim strViewURL As String = ""

        Try
            strLogiseNumber = strLogiseNumber.Replace("-", "")
            If strLogiseNumber.Length > 0 Then
                Select Case enLogis
                    Case LogisCompany.SamsungHTH
                        strViewURL = "https://cjhth.com/homepage/searchTraceGoods/SearchTraceDtdShtno.jhtml?dtdShtno=" & strLogiseNumber
                    Case LogisCompany.Hanjin
                        strViewURL = "http://www.hanjinexpress.hanjin.net/customer/plsql/hddcw07.result?wbl_num=" & strLogiseNumber
                    Case LogisCompany.Logen
                        strViewURL = "https://www.ilogen.com/iLOGEN.Web/TRACE/TraceDetail.aspx?slipno=" & strLogiseNumber & "&id=&dtto=&dtfrom=&gubun=fromview&oldnew=NEW"
                End Select

                Call fnViewWebPage(strViewURL)
            End If
        Catch ex As Exception
        End Try

    End Sub
#End Region
#Region "그리드선택"
    ''' <summary>
    ''' Clears every selected cell, then makes the cell at intColIndex and intRowIndex current and
    ''' selected. The grid indexer takes the column before the row. An out-of-range index is
    ''' swallowed, and the earlier cells stay deselected.
    ''' </summary>
    Public Shared Sub fnGridViewCellSelect(ByVal dgvPreView As DataGridView, ByVal intColIndex As Integer, ByVal intRowIndex As Integer)
        Try
            For Each rowCell As DataGridViewCell In dgvPreView.SelectedCells
                rowCell.Selected = False
            Next
            dgvPreView.CurrentCell = dgvPreView(intColIndex, intRowIndex)
            dgvPreView(intColIndex, intRowIndex).Selected = True
        Catch ex As Exception
        End Try
    End Sub
#End Region
End Class
