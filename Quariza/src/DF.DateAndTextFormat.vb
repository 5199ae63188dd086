' Shared helpers on the DF class turn dates, phone numbers, ID numbers and free text into display
' strings and back, and reset the input controls on a WinForms panel. Most date helpers parse
' loosely (try the raw string, then a dot-to-hyphen variant) and fall back to a fixed default
' instead of throwing, so callers always get a value. The phone and ID formatters first pass their
' input through fnGetNumber, and the weekday name and colour helpers share the Sunday-first 1..7
' numbering from Weekday. Failures are mostly swallowed locally; a few report through
' fnErrorReportQuariZa, and fnSetTextInit rethrows with the panel name attached.
Imports System.Text

Partial Public Class DF


    ''' <summary>
    ''' 날짜 양식에 의한 포맷팅
    ''' </summary>
    ''' <param name="dtDate">시간</param>
    ''' <param name="enFormat">날짜 양식</param>
    Public Shared Function fnFormatDate(ByVal dtDate As Date, ByVal enFormat As DateFormat) As String
        ' An enFormat with no matching Case leaves the result as "", so unmatched formats return
        ' an empty string rather than throwing.
        Dim strReturn As String = ""
        Select Case enFormat
            Case DateFormat.yyMMdd
                strReturn = dtDate.ToString("yy-MM-dd")

            Case DateFormat.yyMMddtthhmm
                ' "tt" takes the AM/PM designator from the current culture, so the text of this
                ' part depends on the machine's locale.
                strReturn = dtDate.ToString("yy-MM-dd tt hh:mm")

            Case DateFormat.tthhmm
                strReturn = dtDate.ToString("tt hh:mm")

            Case DateFormat.MMddHHmm
                ' The escaped "\/" writes a literal slash; an unescaped "/" would be replaced by
                ' the culture's date separator.
                strReturn = dtDate.ToString("MM\/dd HH:mm")


            Case DateFormat.HHmm
                strReturn = dtDate.ToString("HH:mm")

            Case DateFormat.yyyyMMdd
                strReturn = dtDate.ToString("yyyy-MM-dd")
            Case DateFormat.MMdd
                strReturn = dtDate.ToString("MM-dd")

            Case DateFormat.MMddHHmmss
                strReturn = dtDate.ToString("MM\/dd HH:mm:ss")

            Case DateFormat.YMD
                strReturn = dtDate.ToString("yyyyMMdd")

            Case DateFormat.HHmmss
                strReturn = dtDate.ToString("HH:mm:ss")

            Case DateFormat.YYYYMM
                strReturn = dtDate.ToString("yyyy년 MM월")

            Case DateFormat.mmss
                strReturn = dtDate.ToString("mm:ss")

            Case DateFormat.yyMMddHHmm
                strReturn = dtDate.ToString("yy-MM-dd HH:mm")

            Case DateFormat.yyyyMMddHHmm
                strReturn = dtDate.ToString("yyyy-MM-dd HH:mm")

            Case DateFormat.yyyyMMddHHmmss
                strReturn = dtDate.ToString("yyyy-MM-dd HH:mm:ss")

            Case DateFormat.yyyyMMdd_dw
                ' The weekday is always appended in the short Korean form, whichever format the
                ' caller asked for elsewhere.
                strReturn = dtDate.ToString("yyyy-MM-dd") & "(" & fnFormatDateWeekday(dtDate, FormatWeek.Kor) & ")"

            Case DateFormat.DateWeek_YY_MM_DD
                strReturn = dtDate.ToString("yy-MM-dd") & "(" & fnFormatDateWeekday(dtDate, FormatWeek.Kor) & ")"

            Case DateFormat.MMdd_dw
                strReturn = dtDate.ToString("MM-dd") & "(" & fnFormatDateWeekday(dtDate, FormatWeek.Kor) & ")"

            Case DateFormat.dd_dw
                strReturn = dtDate.ToString("dd") & "(" & fnFormatDateWeekday(dtDate, FormatWeek.Kor) & ")"

            Case DateFormat.History
                ' Comparing short date strings ignores the time of day, so any moment of today
                ' matches the first Case and any moment of the previous day matches the second.
                Select Case dtDate.ToShortDateString
                    Case Now.ToShortDateString
                        strReturn = "오늘"

                    Case Now.AddDays(-1).ToShortDateString
                        strReturn = "어제"
                    Case Else
                        '1년 지난건 년도 출력
                        If dtDate < Now.ToString("yyyy-01-01") Then
                            strReturn = dtDate.ToString("yy.MM.dd")
                        Else
                            strReturn = dtDate.ToString("MM.dd")
                        End If
                End Select

            Case DateFormat.yyyy_MM_dd_dot
                strReturn = dtDate.ToString("yyyy.MM.dd")

            Case DateFormat.YYYYMMDDahmmss
                strReturn = dtDate.ToString("yyyy-MM-dd tt hh:mm:ss")

        End Select
        Return strReturn
    End Function

    ''' <summary>
    ''' 날짜 간 차이값을 구함
    ''' </summary>
    ''' <param name="strBig">기준날짜</param>
    ''' <param name="strSmall">비교날짜</param>
    ''' <returns>기준날짜 - 비교날짜</returns>
    Public Shared Function fnGetDateGap(ByVal strBig As String, ByVal strSmall As String) As Integer
        Dim intDays As Integer
        Try
            ' Both strings must parse as dates; otherwise intDays keeps its default of 0, which is
            ' indistinguishable from a zero-day gap.
            If IsDate(strBig) And IsDate(strSmall) Then
                ' Re-formatting both sides to yyyy-MM-dd drops the time, so the result counts
                ' calendar days: 23:00 on one day against 01:00 on the next gives -1, whereas
                ' subtracting the raw values would give a 22-hour span whose Days is 0.
                strBig = CDate(strBig).ToString("yyyy-MM-dd")
                intDays = CDate(strBig).Subtract(CDate(CDate(strSmall).ToString("yyyy-MM-dd"))).Days
            End If

        Catch ex As Exception
            ' On a conversion error the failure is reported and the method still returns the 0
            ' default.
            fnErrorReportQuariZa("df::fnGetDateGap", ex)
        End Try

        Return intDays
    End Function

    ''' <summary>
    ''' 구글 View표시용 날짜 출력
    ''' </summary>
    ''' <param name="strDate">yyyymmddhhMMss</param>
    Public Shared Function fnGetDate(ByVal strDate As String) As Date
        ' DateTime.MinValue is the "not parsed" result for unsupported lengths, unparseable text
        ' and exceptions, including a Nothing input whose Length access throws.
        Dim dtReturn As Date
        dtReturn = DateTime.MinValue
        Dim strConvert As String = ""
        Try
            ' The input's length alone decides how its digits are cut into year, month, day and
            ' time parts, so the string must already contain digits only with no separators.
            Select Case strDate.Length
                Case 3 'mdd
                    ' Three digits are read as a one-digit month and a two-digit day in the
                    ' current year: the first character is the month and the last two are the day.
                    strConvert = Now.Year & "-" & Left(strDate, 1) & "-" & Right(strDate, 2)

                    If IsDate(strConvert) Then
                        dtReturn = CDate(strConvert)
                    End If

                Case 4 'mmdd
                    strConvert = Now.Year & "-" & Left(strDate, 2) & "-" & Right(strDate, 2)

                    If IsDate(strConvert) Then
                        dtReturn = CDate(strConvert)
                    End If

                Case 6 'yymmdd
                    ' Six digits give a two-digit year, which CDate expands to a full year by its
                    ' own culture rules.
                    strConvert = Left(strDate, 2) & "-" & Mid(strDate, 3, 2) & "-" & Right(strDate, 2)

                    If IsDate(strConvert) Then
                        dtReturn = CDate(strConvert)
                    End If

                Case 8 'yyyymmdd
                    strConvert = Left(strDate, 4) & "-" & Mid(strDate, 5, 2) & "-" & Right(strDate, 2)

                    If IsDate(strConvert) Then
                        dtReturn = CDate(strConvert)
                    End If

                Case 12 'yyyymmddhhMM
                    ' Twelve digits carry no seconds, so ":0" is appended to make a full time;
                    ' positions 1-4, 5-6, 7-8, 9-10 and 11-12 become year, month, day, hour and
                    ' minute.
                    strConvert = Left(strDate, 4) & "-" & Mid(strDate, 5, 2) & "-" & Mid(strDate, 7, 2) & " " & Mid(strDate, 9, 2) & ":" & Mid(strDate, 11, 2) & ":" & 0

                    If IsDate(strConvert) Then
                        dtReturn = CDate(strConvert)
                    End If

                Case 14 'yyyymmddhhMMss
                    strConvert = Left(strDate, 4) & "-" & Mid(strDate, 5, 2) & "-" & Mid(strDate, 7, 2) & " " & Mid(strDate, 9, 2) & ":" & Mid(strDate, 11, 2) & ":" & Mid(strDate, 13, 2)

                    If IsDate(strConvert) Then
                        dtReturn = CDate(strConvert)
                    End If

                ' Lengths 5 and 7 fall through with no conversion and return MinValue like any
                ' other unlisted length.
                Case 5
                    'mmddd

                Case 7
                    'mdddddd
            End Select
        Catch ex As Exception

        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' 구글 View표시용 날짜 출력
    ''' </summary>
    ''' <param name="strDate">yyyymmdd</param>
    Public Shared Function fnGetDate2(ByVal strDate As String) As Date
        ' 1900-01-01 is this method's "could not parse" value, unlike fnGetDate, which uses
        ' DateTime.MinValue.
        Dim dtReturn As Date = CDate("1900-01-01")
        Dim strConvert As String = strDate
        Try
            If IsDate(strConvert) Then
                dtReturn = CDate(strConvert)
                Return dtReturn
            End If
            ' Dotted dates such as yyyy.MM.dd are retried with hyphens, a form CDate accepts.
            strConvert = strConvert.Replace(".", "-")
            If IsDate(strConvert) Then
                dtReturn = CDate(strConvert)
                Return dtReturn
            End If
            strConvert = strConvert.Replace(".", "-")
            If IsDate(strConvert) Then
                dtReturn = CDate(strConvert)
                Return dtReturn
            End If
        Catch ex As Exception

        End Try
        Return dtReturn
    End Function

    ''' <summary>
    ''' 구글 View표시용 날짜 출력
    ''' </summary>
    ''' <param name="strDate">yyyymmdd</param>
    Public Shared Function fnGetDate3(ByVal strDate As String) As String
        ' This variant only checks validity: it returns the input text itself (or its
        ' dot-to-hyphen form) without re-formatting it, and "" when neither form parses.
        Dim strReturn As String = ""
        Dim strConvert As String = strDate
        Try
            If IsDate(strConvert) Then
                strReturn = strConvert
                Return strReturn
            End If

            strConvert = strConvert.Replace(".", "-")
            If IsDate(strConvert) Then
                strReturn = strConvert
                Return strReturn
            End If

        Catch ex As Exception

        End Try
        Return strReturn
    End Function
    ''' <param name="strDate">Datestring</param>
    ''' <returns>yyyy-MM-dd</returns>
    Public Shared Function fnGetDateBrithDay(ByVal strDate As String) As String
        ' "1900-01-01" is returned when no rule below succeeds, including on an exception.
        Dim strReturn As String = "1900-01-01"
        Dim strConvert As String = strDate
        Try
            If IsDate(strConvert) Then
                strReturn = CDate(strConvert).ToString("yyyy-MM-dd")
                Return strReturn
            End If

            strConvert = strConvert.Replace(".", "-")
            If IsDate(strConvert) Then
                strReturn = CDate(strConvert).ToString("yyyy-MM-dd")
                Return strReturn
            End If

            ' The last resort accepts three numeric parts that fail IsDate but look like a date:
            ' month at most 12 and day at most 31, each part zero-padded; "99.2.30" becomes
            ' "99-2-30", fails IsDate, and is returned as "0099-02-30".
            If strConvert.Split("-").Length = 3 Then
                If IsNumeric(strConvert.Split("-")(0)) And IsNumeric(strConvert.Split("-")(1)) And IsNumeric(strConvert.Split("-")(2)) Then
                    If CInt(strConvert.Split("-")(1)) <= 12 And CInt(strConvert.Split("-")(2)) <= 31 Then
                        strReturn = Right("0000" & strConvert.Split("-")(0), 4) & "-" & Right("00" & strConvert.Split("-")(1), 2) & "-" & Right("00" & strConvert.Split("-")(2), 2)
                        Return strReturn
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
        Return strReturn
    End Function
    ''' <summary>
    ''' 날짜 양식에 의한 포맷팅
    ''' </summary>
    ''' <param name="dtDate">시간</param>
    ''' <returns>요일별 값</returns>
    Public Shared Function fnFormatDateWeekday(ByVal dtDate As Date, ByVal enFormat As FormatWeek) As String
        ' Weekday with FirstDayOfWeek.Sunday yields 1 for Sunday through 7 for Saturday, the
        ' numbering that the Integer overload indexes by.
        Return fnFormatDateWeekday(Weekday(dtDate, FirstDayOfWeek.Sunday), enFormat)
    End Function
    ''' <summary>
    ''' 요일 표시
    ''' </summary>
    Public Shared Function fnFormatDateWeekday(ByVal intWeekNumber As Integer, ByVal enFormat As FormatWeek) As String
        Dim strReturn As String = ""
        ' Index 0 is a blank slot so that week numbers 1..7 index the array directly; the initial
        ' values are the short Korean names, so an enFormat with no matching Case still gets
        ' those.
        Dim strResource() As String = {"", "일", "월", "화", "수", "목", "금", "토"}
        Select Case enFormat
            Case FormatWeek.Kor
                ' The Weekdays members are used as array indexes, so their values must lie in 1..7
                ' and match the numbering Weekday returns.
                strResource(Weekdays.Sunday) = "일"
                strResource(Weekdays.Monday) = "월"
                strResource(Weekdays.Tuesday) = "화"
                strResource(Weekdays.Wednesday) = "수"
                strResource(Weekdays.Thursday) = "목"
                strResource(Weekdays.Friday) = "금"
                strResource(Weekdays.Saturday) = "토"

            Case FormatWeek.KorLong
                strResource(Weekdays.Sunday) = "일요일"
                strResource(Weekdays.Monday) = "월요일"
                strResource(Weekdays.Tuesday) = "화요일"
                strResource(Weekdays.Wednesday) = "수요일"
                strResource(Weekdays.Thursday) = "목요일"
                strResource(Weekdays.Friday) = "금요일"
                strResource(Weekdays.Saturday) = "토요일"

            Case FormatWeek.Eng
                strResource(Weekdays.Sunday) = "Sun"
                strResource(Weekdays.Monday) = "Mon"
                strResource(Weekdays.Tuesday) = "Tue"
                strResource(Weekdays.Wednesday) = "Wed"
                strResource(Weekdays.Thursday) = "Thu"
                strResource(Weekdays.Friday) = "Fri"
                strResource(Weekdays.Saturday) = "Sat"

            Case FormatWeek.EngLong
                strResource(Weekdays.Sunday) = "Sunday"
                strResource(Weekdays.Monday) = "Monday"
                strResource(Weekdays.Tuesday) = "Tuesday"
                strResource(Weekdays.Wednesday) = "Wednesday"
                strResource(Weekdays.Thursday) = "Thursday"
                strResource(Weekdays.Friday) = "Friday"
                strResource(Weekdays.Saturday) = "Saturday"
        End Select

        ' Numbers outside 1..7 return an empty string instead of raising an index error.
        If intWeekNumber > 0 And intWeekNumber < 8 Then
            strReturn = strResource(intWeekNumber)
        Else
            strReturn = ""
        End If

        Return strReturn
    End Function
    ''' <summary>
    ''' 요일 색깔 표시
    ''' </summary>
    Public Shared Function fnFormatDateWeekdayColor(ByVal dtDate As Date) As System.Drawing.Color
        ' The Date overload passes the Sunday-first 1..7 number, so Weekdays.Sunday and
        ' Weekdays.Saturday in the Integer overload must use the same values for the colours to
        ' land on the right days.
        Return fnFormatDateWeekdayColor(Weekday(dtDate, FirstDayOfWeek.Sunday))
    End Function
    ''' <summary>
    ''' 요일 색깔 표시
    ''' </summary>
    Public Shared Function fnFormatDateWeekdayColor(ByVal intWeekNumber As Integer) As System.Drawing.Color
        ' Weekdays other than Sunday and Saturday, and any out-of-range number, stay black.
        Dim colReturn As System.Drawing.Color = Color.Black
        Select Case intWeekNumber
            Case Weekdays.Sunday
                colReturn = Color.OrangeRed

            Case Weekdays.Saturday
                colReturn = Color.DodgerBlue
        End Select

        Return colReturn
    End Function

    ''' <summary>
    ''' 개행문자 치환
    ''' </summary>
    Public Shared Function fnFormatEnterReplace(ByVal TargetString As String) As String
        ' Each CR+LF pair becomes one ideographic (full-width) space so that multi-line text fits
        ' on a single line; a lone LF or CR is left as it is.
        Return TargetString.Replace(vbNewLine, "　")
    End Function
    ''' <summary>
    ''' 개행문자 치환
    ''' </summary>
    Public Shared Function fnFormatEnterRestore(ByVal TargetString As String) As String
        ' Every ideographic space turns into CR+LF, including ones that were in the text before
        ' fnFormatEnterReplace, so the round trip is exact only when the original text contained
        ' none.
        Return TargetString.Replace("　", vbNewLine)
    End Function
    ''' <summary>
    ''' 문자열 인코딩 변환
    ''' </summary>
    ''' <param name="strValues">변환 문자열</param>
    ''' <param name="enEncodingFrom">에서</param>
    ''' <param name="enEncodingTo">으로</param>
    Public Shared Function fnEncodingChage(ByVal strValues As String, ByVal enEncodingFrom As Encoding, ByVal enEncodingTo As Encoding) As String
        Dim strReturn As String = ""
        Try
            ' The string is encoded to bytes with the source encoding and those same bytes are
            ' decoded with the target encoding, reinterpreting them rather than translating the
            ' characters.
            Dim btsData() As Byte = enEncodingFrom.GetBytes(strValues)
            ' TrimEnd drops trailing whitespace produced by the decode; on any exception the error
            ' is reported and "" is returned.
            strReturn = enEncodingTo.GetString(btsData, 0, btsData.Length).TrimEnd()
        Catch ex As Exception
            fnErrorReportQuariZa("fnEncodingChage", ex)
        End Try
        Return strReturn
    End Function

    ''' <summary>
    ''' URL 인코딩
    ''' </summary>
    Public Shared Function fnEncodingChageURLto(ByVal strValues As String) As String
        Dim strReturn As String = ""
        Try
            ' EscapeUriString escapes characters that are not allowed in a URI but leaves reserved
            ' ones such as "/", "?" and "&" as they are, so it suits whole URLs, not single query
            ' values.
            strReturn = Uri.EscapeUriString(strValues)
        Catch ex As Exception

        End Try
        Return strReturn
    End Function
    ''' <summary>
    ''' URL Decoding
    ''' </summary>
    Public Shared Function fnEncodingChageURLfrom(ByVal strValues As String) As String
        Dim strReturn As String = ""
        Try
            ' UnescapeDataString decodes every percent-escape; any exception is swallowed and
            ' gives "".
            strReturn = Uri.UnescapeDataString(strValues)
        Catch ex As Exception

        End Try
        Return strReturn
    End Function
    ''' <summary>
    ''' 숫자, 소수점 제외 제거
    ''' </summary>
    ''' <param name="strString">대상 문자열</param>
    ''' <param name="strStringTF">숫자형태로 반환(false시)</param>
    Public Shared Function fnGetNumber(ByVal strString As String, Optional ByVal strStringTF As Boolean = True) As String
        Dim strResult As String = ""
        Dim strMinus As String = ""
        Dim blnDot As Boolean = False
        Try
            ' Only inputs longer than one character get sign handling: a leading "-" is remembered
            ' and restored later, and a leading "." gets a "0" in front so ".5" becomes "0.5".
            If strString.Length > 1 Then
                Select Case strString.Substring(0, 1)
                    Case "-"
                        strMinus = "-"

                    Case "."
                        strString = "0" & strString

                End Select
            End If

            For Each strTarget As Char In strString.ToCharArray
                ' And binds tighter than Or, so a character is kept if it is a digit, or if it is
                ' a dot and no dot has been kept yet; later dots are dropped.
                If IsNumeric(strTarget) Or CStr(strTarget) = "." And Not blnDot Then
                    If CStr(strTarget) = "." Then
                        blnDot = True
                    End If

                    ' Worked example: "-1.2.3a" keeps 1, the first dot, 2 and 3, giving "1.23",
                    ' and the remembered sign makes "-1.23".
                    strResult = strResult & strTarget
                End If

            Next

            strResult = strMinus & strResult

            If strStringTF = False Then
                If IsNumeric(strResult) Then
                    ' With strStringTF False the digits go through CDbl and back to text, which
                    ' drops leading zeros and trailing fractional zeros, so "007.50" comes back as
                    ' "7.5".
                    strResult = CDbl(strResult)
                End If
            End If
        Catch ex As Exception

        End Try

        ' A Nothing input throws at the Length check, which is caught, so the result is "".
        Return strResult
    End Function
    ''' <summary>
    ''' Split후 인덱스로 호출
    ''' </summary>
    ''' <param name="intIndex">0 base, 음수의 경우 마지막번째</param>
    Public Shared Function fnGetSplit(ByVal strString As String, ByVal strSeparator As Char, ByVal intIndex As Integer) As String
        Dim strReturn As String = ""

        ' Any negative index selects the last piece, so -1 and -5 both return the final element.
        If intIndex < 0 Then
            strReturn = strString.Split(strSeparator)(strString.Split(strSeparator).Length - 1)
        Else
            ' An index past the last piece returns "" rather than throwing; there is no Try, so a
            ' Nothing string still throws here.
            If intIndex < strString.Split(strSeparator).Length Then
                strReturn = strString.Split(strSeparator)(intIndex)
            End If
        End If

        Return strReturn
    End Function

    ''' <summary>
    ''' 전화번호 포맷팅
    ''' </summary>
    ''' <param name="Number">전화번호 텍스트</param>
    ''' <param name="isValideCkeck">유효성 검사</param>
    ''' <param name="blnHideMid">중간번호 숨기기</param>
    Public Shared Function fnFormatPhoneNumber(ByVal Number As String, _
                                               Optional ByVal isValideCkeck As Boolean = True, _
                                               Optional ByVal blnHideMid As Boolean = False) As String
        Dim strResults As String = ""
        Dim pFront As String = ""
        Dim pMiddle As String = ""
        Dim pLast As String = ""

        Try
            ' fnGetNumber keeps digits and one dot, and the dot is then removed, so only digits
            ' remain; a leading minus sign, if present, is also kept.
            Number = fnGetNumber(Number, True).Replace(".", "")

            If Number.Length = 0 Then
                Return ""
            End If

            ' The digit count decides how the number is cut into front, middle and last groups;
            ' numbers starting with "0" get a front group, and those that don't at lengths 7 and 8
            ' are split into two groups only.
            Select Case Number.Length
                Case Is <= 4
                    pFront = Number
                Case Is < 7
                    pFront = Mid(Number, 1, 3)
                    pMiddle = Mid(Number, 4, Number.Length - 3)
                Case 7
                    If Left(Number, 1) = "0" Then
                        pFront = Mid(Number, 1, 3)
                        pMiddle = Mid(Number, 4, Number.Length - 3)
                    Else
                        ' With no front group the joined text starts with "-", which the TrimStart
                        ' further down removes, so seven digits not starting with "0" come out as
                        ' 3-4.
                        pFront = ""
                        pMiddle = Mid(Number, 1, 3)

                        pLast = Mid(Number, 4, 4)
                    End If
                Case 8
                    If Left(Number, 1) = "0" Then
                        pFront = Mid(Number, 1, 3)
                        pMiddle = Mid(Number, 4, 3)
                        pLast = Mid(Number, 7, Number.Length - 6)

                    Else
                        pFront = ""
                        pMiddle = Mid(Number, 1, 4)
                        pLast = Mid(Number, 5, 4)
                    End If
                Case 9
                    ' Nine- and ten-digit numbers starting with "02" use a two-digit front group;
                    ' for ten digits that gives 2-4-4 instead of 3-3-4.
                    If Mid(Number, 1, 2) = "02" Then
                        pFront = "02"
                        pMiddle = Mid(Number, 3, 3)
                        pLast = Mid(Number, 6, 4)
                    Else
                        pFront = Mid(Number, 1, 3)
                        pMiddle = Mid(Number, 4, 3)
                        pLast = Mid(Number, 7, 3)
                    End If
                Case 10
                    If Mid(Number, 1, 2) = "02" Then
                        pFront = "02"
                        pMiddle = Mid(Number, 3, 4)
                        pLast = Mid(Number, 7, 4)
                    Else
                        pFront = Mid(Number, 1, 3)
                        pMiddle = Mid(Number, 4, 3)
                        pLast = Mid(Number, 7, 4)
                    End If
                Case 11
                    ' Eleven-digit numbers with one of these three four-digit prefixes are cut
                    ' 4-3-4; all other eleven-digit numbers are cut 3-4-4.
                    If Mid(Number, 1, 4) = "0505" Or Mid(Number, 1, 4) = "0502" Or Mid(Number, 1, 4) = "0506" Then
                        pFront = Mid(Number, 1, 4)
                        pMiddle = Mid(Number, 5, 3)
                        pLast = Mid(Number, 8, 4)
                    Else
                        pFront = Mid(Number, 1, 3)
                        pMiddle = Mid(Number, 4, 4)
                        pLast = Mid(Number, 8, 4)

                    End If
                Case Is > 11
                    ' Twelve or more digits are cut 4-4 and the rest goes to the last group,
                    ' however long it is.
                    pFront = Mid(Number, 1, 4)
                    pMiddle = Mid(Number, 5, 4)
                    pLast = Mid(Number, 9, Number.Length - 8)
            End Select

            If blnHideMid = True Then
                If pMiddle.Length > 0 Then
                    ' Masking keeps the middle group's length by taking that many asterisks; the
                    ' mask string has 20 characters, more than any middle group here.
                    pMiddle = Left("********************", pMiddle.Length)
                End If


            End If

            strResults = pFront & "-" & pMiddle & "-" & pLast
            ' Empty groups produce doubled or trailing hyphens; collapsing "--" and trimming both
            ' ends cleans them, so four digits "1234" become "1234--", then "1234-", then "1234".
            strResults = strResults.Replace("--", "-").TrimEnd("-").TrimStart("-")
            If isValideCkeck = True Then
                ' The length check counts the hyphens, so with validation on, six digits
                ' ("123-456", 7 characters) are rejected while seven digits without a leading 0
                ' ("123-4567", 8 characters) pass.
                If strResults.Length < 8 Then
                    strResults = ""
                End If
            End If
        Catch ex As Exception

        End Try

        Return strResults
    End Function
    ''' <summary>
    ''' 기본적인 전화번호 형식 체크
    ''' </summary>
    ''' <returns>정상적인 전화번호(true)</returns>
    Public Shared Function fnValidPhoneNumber(ByVal strValue As String) As Boolean
        Dim blnResult As Boolean = False
        ' Recognised leading prefixes; a number is valid only when the prefix chosen for its
        ' length appears in this list exactly.
        Dim strIDCode() As String = {"02", "031", "032", "033", "041", "042", "043", "044", "051", "052", "053", "054", "055", "061", "062", "063", "064", "010", "011", "016", "017", "018", "019", "070", "080", "1522", "1544", "1566", "1577", "1588", "1599", "1600", "1644", "1661", "1666", "1670", "1688", "1800", "1833", "1855", "1877", "1899"}
        Dim strSearch As String = ""

        Try
            ''전화번호 하이픈, 점, 슬래시 제거
            strValue = strValue.Replace("-", "").Replace(".", "").Replace(".", "").Replace("/", "").Trim
            ' Length picks the prefix to look up: 8 characters use the first four, 9 or 10 use
            ' "02" when present and otherwise the first three, and 11 use the first three. Shorter
            ' or longer values leave strSearch empty and return False.
            Select Case strValue.Length
                Case Is < 8 '최소 7자 화 OR 대표번호(8)
                Case 8 '대표번호
                    strSearch = strValue.Substring(0, 4)
                Case 9, 10
                    strSearch = strValue.Substring(0, 2)
                    ' A ten-digit value starting "031" gives "03", which is not "02", so the first
                    ' three characters "031" are looked up instead.
                    If strSearch <> "02" Then
                        strSearch = strValue.Substring(0, 3)
                    End If
                Case 11
                    strSearch = strValue.Substring(0, 3)
                Case Else
                    '12자리 이상은 false
            End Select

            If strSearch.Length > 0 Then
                For Each strTarget As String In strIDCode
                    If strSearch = strTarget Then
                        blnResult = True
                        Exit For
                    End If
                Next

            End If
        Catch ex As Exception

        End Try


        Return blnResult
    End Function

    ''' <summary>
    ''' 주민번호 포맷팅
    ''' </summary>
    ''' <param name="strJumin">주민번호 텍스트</param>
    Public Shared Function fnFormatJumin(ByVal strJumin As String) As String
        Dim strReturn As String = strJumin
        ' fnGetNumber keeps digits, one dot and a leading minus, so any such dot or sign is
        ' carried into the formatted result.
        strReturn = fnGetNumber(strReturn, True)
        ' Fewer than seven characters just get a trailing hyphen; otherwise the hyphen goes after
        ' the sixth character, so 13 digits become 6 digits, hyphen, 7 digits.
        If strReturn.Length < 7 Then
            strReturn = strReturn & "-"
        Else
            strReturn = strReturn.Substring(0, 6) & "-" & strReturn.Substring(6, strReturn.Length - 6)
        End If
        Return strReturn
    End Function
    ''' <summary>
    ''' 문자열, 숫자 난수생성
    ''' </summary>
    ''' <param name="intLength">생성할 길이</param>
    ''' <param name="isGetNumber">숫자포함</param>
    ''' <param name="isGetChatrater">문자열 포함</param>
    Public Shared Function fnGetRandom(ByVal intLength As Integer, ByVal isGetNumber As Boolean, ByVal isGetChatrater As Boolean) As String
        Dim strResults As String = ""

        '난수 객체를 생성
        Dim Rand As New Random()
        ' Each position retries until it draws a category the flags allow, so at least one of
        ' isGetNumber and isGetChatrater must be True or the While loop never ends.
        Dim isLoop As Boolean = True
        Try
            For i As Integer = 1 To intLength
                isLoop = True
                While isLoop = True
                    ' Next(0, 2) returns 0 or 1, so each category is drawn with equal odds and the
                    ' split between digits and letters is even when both are allowed.
                    Select Case Rand.Next(0, 2)
                        Case 0
                            If isGetNumber = True Then
                                ' Codes 48 to 57 are the ASCII digits "0" to "9"; Next's upper
                                ' bound is exclusive.
                                strResults = strResults & Chr(Rand.Next(48, 58))
                                isLoop = False
                            End If

                        Case 1, 2
                            If isGetChatrater = True Then
                                ' Codes 65 to 90 are the ASCII capital letters "A" to "Z", so
                                ' lowercase letters never appear.
                                strResults = strResults & Chr(Rand.Next(65, 91))
                                isLoop = False
                            End If
                    End Select
                End While

            Next

            ' A result of any other length is discarded and "" is returned, so callers get either
            ' the full length or nothing.
            If strResults.Length <> intLength Then
                strResults = ""
            End If

        Catch ex As Exception
            fnErrorReportQuariZa("df::fnGetRandom", ex)
        End Try

        Return strResults
    End Function

    ''' <summary>
    ''' 입력폼 기본화
    ''' </summary>
    Public Shared Sub fnSetTextInit(ByVal pnTarget As Panel, _
                                    Optional ByVal blnComboInitTF As Boolean = True, _
                                    Optional ByVal blnRadioInitTF As Boolean = False, _
                                    Optional ByVal blnSubPanelInitTF As Boolean = False)
        Dim strTarget As String

        Try
            For Each cntControl As Control In pnTarget.Controls
                ' The control is identified by the last segment of its type's full name, so
                ' matching goes by simple class name whatever the namespace, and a subclass with a
                ' different name is left untouched.
                strTarget = cntControl.GetType.ToString.Split(".")(cntControl.GetType.ToString.Split(".").Length - 1)
                Select Case strTarget
                    Case "VistaBox"
                        ' Types with no matching Case, such as a plain TextBox or Label, are not
                        ' cleared at all.
                        cntControl.Text = ""

                    Case "PriviNixPhoneValue"
                        DirectCast(cntControl, PriviNixPhoneValue).Text = ""

                    Case "PriviNixEmailValue"
                        DirectCast(cntControl, PriviNixEmailValue).Text = ""

                    Case "RadioButton"
                        If blnRadioInitTF Then
                            DirectCast(cntControl, RadioButton).Checked = False
                        End If

                    Case "CheckBox"
                        ' Check boxes are always cleared, while radio buttons and combo boxes
                        ' depend on their flags.
                        DirectCast(cntControl, CheckBox).Checked = False

                    Case "ComboBox", "VistaCombo"
                        If blnComboInitTF Then
                            ' VistaCombo is cast to ComboBox, so it must derive from ComboBox or
                            ' this cast throws; a combo with no items keeps its current state.
                            If DirectCast(cntControl, ComboBox).Items.Count > 0 Then
                                DirectCast(cntControl, ComboBox).SelectedIndex = 0
                            End If
                        End If


                    Case "Panel", "VistaFlatPanel"
                        If blnSubPanelInitTF Then
                            ' Nested panels are reset with the same three flags, so one call can
                            ' reset a whole tree of panels; VistaFlatPanel must derive from Panel
                            ' for the cast to succeed.
                            fnSetTextInit(DirectCast(cntControl, Panel), blnComboInitTF, blnRadioInitTF, blnSubPanelInitTF)
                        End If
                End Select

            Next

        Catch ex As Exception
            ' The exception is wrapped with the panel's name and the original as the inner
            ' exception; when it is raised in a nested panel, each enclosing recursive call wraps
            ' it again and adds its own name.
            Throw New Exception("fnSetTextInit:" & ex.Message & vbNewLine & pnTarget.Name, ex)

        End Try

    End Sub

End Class
