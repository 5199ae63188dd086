''' <summary>
''' 날짜 관련 기능관련...
''' </summary>
''' <remarks></remarks>
Public Module DF_DATE

    ''' <summary>
    ''' 음 날짜문자열(String)을 양 날짜문자열(String)로 반환
    ''' </summary>
    ''' <param name="LunarDate">YYYY-MM-DD</param>
    ''' <returns>YYYY-MM-DD</returns>
    ''' <remarks></remarks>
    Function fnGetLun2Sol(LunarDate As String) As String
        ' Passes the lunar text in the first argument and leaves the solar one empty, so
        ' fnGetDateChange can tell the direction by which argument is filled.
        Return fnGetDateChange(LunarDate, "")
    End Function

    ''' <summary>
    ''' 양날짜(DateTime)를 음날짜(String)로 반환
    ''' </summary>
    ''' <param name="SolarDate"></param>
    ''' <returns>YYYY-MM-DD</returns>
    ''' <remarks></remarks>
    Function fnGetSol2Lun(SolarDate As Date) As String
        ' Turns the Date into text through DF.fnFormatDate before delegating. The empty first
        ' argument marks this as the solar-to-lunar direction.
        Return fnGetDateChange("", DF.fnFormatDate(SolarDate, DF.DateFormat.yyyyMMdd))
    End Function

    ''' <summary>
    ''' 양날짜(String(YYYY-MM-DD))를 음날짜(String)로 반환
    ''' </summary>
    ''' <param name="SolarDate"></param>
    ''' <returns>YYYY-MM-DD</returns>
    ''' <remarks></remarks>
    Function fnGetSol2Lun(SolarDate As String) As String
        ' The text is passed on unchecked, so its YYYY-MM-DD shape is the caller's responsibility.
        Return fnGetDateChange("", SolarDate)
    End Function

    ''' <summary>
    ''' 날짜변경 음->양, 양->음
    ''' </summary>
    ''' <param name="LunarDate">음날(YYYY-MM-DD)</param>
    ''' <param name="SolarDate">양날(YYYY-MM-DD)</param>
    ''' <returns>변환된 str날짜</returns>
    ''' <remarks></remarks>
    Private Function fnGetDateChange(LunarDate As String, SolarDate As String) As String

        Dim strRtn As String = ""

        Return strRtn

    End Function


    ''' <summary>
    ''' 양날짜->음날짜로 변환
    ''' </summary>
    ''' <param name="dtDate"></param>
    ''' <returns>dtDate의 날짜기준으로 딱맞는 음력날짜</returns>
    ''' <remarks></remarks>
    Function fnGetSun2Moon(ByVal dtDate As DateTime) As DateTime
        ' True selects the branch that reads lunar year, month and day from dtDate through
        ' KoreanLunisolarCalendar.
        Return fnFormatDateSunMoon(dtDate, True)
    End Function
    ''' <summary>
    ''' 음날짜->양날짜로 변환
    ''' </summary>
    ''' <param name="dtDate"></param>
    ''' <returns>dtDate의 날짜기준으로 딱맞는 양력날짜</returns>
    ''' <remarks></remarks>
    Function fnGetMoon2Sun(ByVal dtDate As DateTime) As DateTime
        ' False selects the branch that treats dtDate's own Year, Month and Day fields as lunar
        ' components.
        Return fnFormatDateSunMoon(dtDate, False)
    End Function

    ''' <summary>
    ''' 양력or음력 년/월/일에 따른 양력 or 음력 날짜형식으로 반환
    ''' </summary>
    ''' <param name="dtDate"></param>
    ''' <param name="blnSunTF">True=>dtDate를입력받아 음력반환, False=>음력입력 양력반환</param>
    ''' <returns>Date 타입값 반환</returns>
    ''' <remarks></remarks>
    Private Function fnFormatDateSunMoon(ByVal dtDate As DateTime, blnSunTF As Boolean) As DateTime
        ' KoreanLunisolarCalendar numbers months 1..13 in a year with a leap month. The leap month
        ' takes the number right after the month it repeats, and the code below maps between that
        ' numbering and a plain 1..12.
        Dim KoreanCalendar As New System.Globalization.KoreanLunisolarCalendar()
        Dim YR As Int32, MO As Int32, DA As Int32
        Dim LEAP_MONTH As Int32
        Dim blnLeapMonth As Boolean
        Dim RtnDate As Date

        ' 양력-> 음력 변환 
        If blnSunTF Then
            ' These values are in the lunisolar calendar's own numbering, so MO can be 13 here.
            YR = KoreanCalendar.GetYear(dtDate)
            MO = KoreanCalendar.GetMonth(dtDate)
            DA = KoreanCalendar.GetDayOfMonth(dtDate)

            ' Only 13-month years need remapping. In other years MO is already 1..12.
            If KoreanCalendar.GetMonthsInYear(YR) > 12 Then
                LEAP_MONTH = KoreanCalendar.GetLeapMonth(YR)
                ' Example: if the leap month repeats month 4, GetLeapMonth returns 5. A date in
                ' the leap month has MO 5 and IsLeapMonth True, so it becomes 4. Calendar month 7
                ' is above 5 and becomes 6, and months 1..4 stay as they are. The leap flag isn't
                ' carried into the result, so leap and regular month 4 give the same value.
                blnLeapMonth = KoreanCalendar.IsLeapMonth(YR, MO)
                If blnLeapMonth Then
                    MO -= 1
                ElseIf MO > LEAP_MONTH Then
                    MO -= 1
                End If
            End If
            ' CDate parses the composed "YR-MO-DA" text as a Gregorian date, so the lunar
            ' components come back inside an ordinary Date. A lunar day with no Gregorian
            ' counterpart, such as 2-30, makes CDate throw.
            RtnDate = CDate(YR & "-" & MO & "-" & DA)

        Else
            ' blnLeapMonth is fixed False here, so the input month is always taken as a regular
            ' month and never as the leap month.
            blnLeapMonth = False
            YR = dtDate.Year
            MO = dtDate.Month
            DA = dtDate.Day

            ' Example: if the leap month follows month 4, GetLeapMonth is 5. Input month 5
            ' satisfies MO > 4 and becomes 6, month 4 stays 4, and month 12 becomes 13, matching
            ' the calendar's numbering.
            If KoreanCalendar.GetMonthsInYear(YR) > 12 Then
                LEAP_MONTH = KoreanCalendar.GetLeapMonth(YR)
                If blnLeapMonth Then
                    MO += 1
                ElseIf MO > LEAP_MONTH - 1 Then
                    MO += 1
                End If
            End If
            ' ToDateTime reads YR/MO/DA in lunisolar numbering and returns the Gregorian date with
            ' the time of day dropped. It throws ArgumentOutOfRangeException when the day exceeds
            ' that lunar month's length or the year is outside the calendar's range.
            RtnDate = KoreanCalendar.ToDateTime(YR, MO, DA, 0, 0, 0, 0)
        End If

        Return RtnDate

    End Function

    ''' <summary>
    ''' 공휴일여부(양력)
    ''' </summary>
    ''' <param name="FeteDate"></param>
    ''' <returns>공휴일명칭 or Nothing</returns>
    ''' <remarks></remarks>
    Function fnGetHoliday(FeteDate As Date) As String
        ' Defaults: the bank-holiday flag is False, so the B list is also checked, and no DB
        ' lookup is made.
        Return fnGetHoliday(FeteDate, False, False)
    End Function

    ''' <summary>
    ''' 공휴일여부(양력)
    ''' </summary>
    ''' <param name="FeteDate"></param>
    ''' <param name="blnBankHolidayTF">은행휴무 포함여부</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function fnGetHoliday(FeteDate As Date, blnBankHolidayTF As Boolean) As String
        ' Same as the full overload with the DB lookup turned off.
        Return fnGetHoliday(FeteDate, blnBankHolidayTF, False)
    End Function

    ''' <summary>
    ''' 공휴일여부(양력)
    ''' </summary>
    ''' <param name="FeteDate"></param>
    ''' <param name="blnBankHolidayTF">은행휴무 포함여부</param>
    ''' <param name="blnDbSearchTF">등록된 공휴일정보 DB에서찾기</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function fnGetHoliday(FeteDate As Date, blnBankHolidayTF As Boolean, blnDbSearchTF As Boolean) As String
        Dim strRdate As String = ""
        Dim strRtn As String = ""
        Try
            ' Only month and day are compared, so the year of FeteDate never matters and only
            ' fixed-date holidays can match.
            strRdate = FeteDate.ToString("MM-dd")
            ' 회사법상의 공휴일 계산
            Select Case strRdate
                Case "01-01" : strRtn = "R신정"
                Case "03-01" : strRtn = "R삼일절"
                Case "05-01" : strRtn = "R근로자의날"
                Case "05-05" : strRtn = "R어린이날"
                Case "06-06" : strRtn = "R현충일"
                Case "08-15" : strRtn = "R광복절"
                Case "10-03" : strRtn = "R개천절" '-----이부분 은행휴무
                Case "12-25" : strRtn = "R크리스마스"
                Case Else : strRtn = "" ' 해당없음
            End Select

            ' The B list is checked only when blnBankHolidayTF is False and the R list found
            ' nothing, so passing True limits results to R names. The first match wins, so a day
            ' present in both lists gets its R name.
            If Not blnBankHolidayTF AndAlso strRtn.Length = 0 Then
                Select Case strRdate
                    Case "04-05" : strRtn = "B식목일"
                    Case "05-05" : strRtn = "B어버이날"
                    Case "05-15" : strRtn = "B스승의날"

                    Case "07-17" : strRtn = "B제헌절" '-----이부분 은행휴무

                    Case "10-01" : strRtn = "B국군의날" '-----이부분 은행휴무

                    Case "10-09" : strRtn = "B한글날"

                    Case Else : strRtn = "" ' 해당없음
                End Select
            End If

            ' The DB lookup is a fallback that runs only when both fixed lists gave nothing. It
            ' receives the same bank-holiday flag.
            If blnDbSearchTF Then
                If strRtn.Length = 0 Then
                    strRtn = fnGetHoliday_FromDB(FeteDate, blnBankHolidayTF)
                End If
            End If
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException.
            Throw New Exception("DF_DATE:fnGetHoliday" & ex.Message & vbNewLine & "", ex)
        End Try
        Return strRtn
    End Function

    Function fnGetHoliday_FromDB_Month(ByVal intTargetYear As Integer, intTargetMonth As Integer) As String()
        Dim dtTable As New DataTable
        Dim i As Integer = 0
        ' Upper bound 30 gives 31 elements, indices 0..30, one per possible day of the month.
        Dim strHolidayNMAry(30) As String

        Try
            ' Every slot starts as "", so days without a row come back as empty text rather than
            ' Nothing.
            For i = 0 To 30
                strHolidayNMAry(i) = ""
            Next

            If dtTable.Rows.Count > 0 Then
                For Each drRow As DataRow In dtTable.Rows
                    ' DateDay is 1-based, so a row with DateDay 15 fills index 14. A DateDay
                    ' outside 1..31 throws IndexOutOfRangeException, which the Catch wraps.
                    strHolidayNMAry(drRow("DateDay") - 1) = drRow("HolidayName")
                Next
            End If

        Catch ex As Exception
            Throw New Exception("DF_DATE:fnGetHoliday_FromDB_Month" & ex.Message & vbNewLine & "", ex)
        End Try
        Return strHolidayNMAry
    End Function

    Private Function fnGetHoliday_FromDB(FeteDate As Date, blnBankHolidayTF As Boolean) As String
        Dim dtTable As New DataTable
        Dim strRtn As String = ""

        Try
            If dtTable.Rows.Count > 0 Then
                For Each drRow As DataRow In dtTable.Rows
                    ' Each row overwrites strRtn, so with several rows the last row's HolidayName
                    ' is returned.
                    strRtn = drRow("HolidayName")
                Next
            End If
        Catch ex As Exception
            Throw New Exception("DF_DATE:fnGetHoliday_FromDB" & ex.Message & vbNewLine & "", ex)
        End Try
        Return strRtn
    End Function

    '----------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' 날짜 또는 비슷한 문자열 입력된걸 포맷화
    ''' </summary>
    ''' <param name="strBirth">문자열</param>
    ''' <returns></returns>
    ''' <remarks>2014/10/10</remarks>
    Function fnTextDateChanged(ByVal strBirth As String) As String
        Dim strRtn As String = ""
        Try

            ' Separators are removed first, so text that already has slashes is reformatted rather
            ' than doubled. Slashes are then reinserted by digit count.
            strBirth = strBirth.Replace("/", "").Replace(".", "").Replace("-", "")
            ' Examples: "14" gives "14/", "2014" gives "20/1/4", "141009" gives "14/10/09",
            ' "2014109" gives "2014/1/09" and "20141009" gives "2014/10/09". Input longer than 8
            ' digits keeps only its first 8 characters in yyyy/MM/dd shape. A Nothing input throws
            ' and is wrapped by the Catch.
            Select Case strBirth.Length
                Case 0, 1 : strRtn = strBirth
                Case 2 : strRtn = strBirth & "/"
                Case 3 : strRtn = strBirth.Substring(0, 2) & "/" & strBirth.Substring(2, 1)
                Case 4 : strRtn = strBirth.Substring(0, 2) & "/" & strBirth.Substring(2, 1) & "/" & strBirth.Substring(3, 1)
                Case 5 : strRtn = strBirth.Substring(0, 2) & "/" & strBirth.Substring(2, 2) & "/" & strBirth.Substring(4, 1)
                Case 6 : strRtn = strBirth.Substring(0, 2) & "/" & strBirth.Substring(2, 2) & "/" & strBirth.Substring(4, 2)
                Case 7 : strRtn = strBirth.Substring(0, 4) & "/" & strBirth.Substring(4, 1) & "/" & strBirth.Substring(5, 2)
                Case 8 : strRtn = strBirth.Substring(0, 4) & "/" & strBirth.Substring(4, 2) & "/" & strBirth.Substring(6, 2)
                Case Else : strRtn = strBirth.Substring(0, 4) & "/" & strBirth.Substring(4, 2) & "/" & strBirth.Substring(6, 2)
            End Select
        Catch ex As Exception
            Throw New Exception("DF_DATE:fnTextDateChanged" & ex.Message & vbNewLine & "", ex)
        End Try
        Return strRtn
    End Function


    '----------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' 입력생년에 따른 만나이 반환
    ''' </summary>
    ''' <param name="InputYear">태어난연도(4자리 또는 2자리)</param>
    ''' <returns></returns>
    ''' <remarks>2014/10/15</remarks>
    Function fnAgeCalurate(ByVal InputYear As Integer) As Integer
        Dim intRtn As Integer = 0
        ' Any value above 99 is taken as a full year. The +1 counts the birth year itself as age
        ' 1.
        If InputYear > 99 Then
            intRtn = Now.Year - InputYear + 1
        Else
            ' Two-digit years above the current year's last two digits are read as 19xx, the rest
            ' as 20xx. Example: when Now.Year - 2000 is 24, input 95 is treated as 1995 and input
            ' 10 as 2010. Input 24 becomes 2024 and gives 1.
            If InputYear > Now.Year - 2000 Then
                intRtn = Now.Year - InputYear - 1900 + 1
            Else
                intRtn = Now.Year - InputYear - 2000 + 1
            End If
        End If
        Return intRtn
    End Function

    '----------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' 입력날짜에 따른 년/월/일 제거후 반환 (년월일은 2000년 01월 01일로 설정됨을 주의.)
    ''' </summary>
    ''' <param name="InDate">입력날짜</param>
    ''' <returns></returns>
    ''' <remarks>2014/10/09</remarks>
    Function fnGetOneTime(ByVal InDate As DateTime) As DateTime
        Return fnGetOneTime(InDate, False)
    End Function

    '----------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' 입력날짜에 따른 년/월/일 제거후 반환 (년월일은 2000년 01월 01일로 설정됨을 주의.)
    ''' </summary>
    ''' <param name="InDate">입력날짜</param>
    ''' <param name="DaySkip4Hour">4시간 전으로 계산</param>
    ''' <returns></returns>
    ''' <remarks>2014/10/09 or (from:(날짜)<10/05 [오후 11:40] / to:<10/09 [오후 11:47]) 해당한건~</remarks>
    Function fnGetOneTime(ByVal InDate As DateTime, ByVal DaySkip4Hour As Boolean) As DateTime
        fnGetOneTime = InDate

        ' The date part is pinned to 2000-01-01, so values from different days compare by clock
        ' time only.
        fnGetOneTime = CDate("2000-01-01" & " " & InDate.ToString("HH:mm:ss"))
        ' Times before 04:00 move to 2000-01-02, so 01:30 sorts after 23:00, as in a day running
        ' from 04:00 to 03:59. Both overloads get this shift because the one-argument form calls
        ' this one.
        If fnGetOneTime.Hour < 4 Then
            fnGetOneTime = fnGetOneTime.AddDays(1)
        End If
    End Function

    '----------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' 생일인지 확인 (양력기준)
    ''' </summary>
    ''' <param name="dtBirthday">확인할 생일날짜</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function fnBirthDayTF(ByVal dtBirthday As Date) As Boolean
        ' Compares against the current moment using the solar branch, so only the birthday's month
        ' and day matter.
        Return fnBirthDayTF(dtBirthday.ToString("MM/dd"), True, Now())
    End Function

    ''' <summary>
    ''' 생일인지 확인 (양/음력기준)
    ''' </summary>
    ''' <param name="strBirthday">확인할 생일날짜</param>
    ''' <param name="lbnSunTF">양력/음력 판단</param>
    ''' <param name="dtTargetDate">확인기준날짜</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function fnBirthDayTF(ByVal strBirthday As String, ByVal lbnSunTF As Boolean, dtTargetDate As DateTime) As Boolean
        Dim blnRtn As Boolean = False
        Try
            'lbnSunTF : 양력기준
            If lbnSunTF Then
                ' Text that can't be parsed as a date returns False instead of throwing.
                If IsDate(strBirthday) Then
                    ' The escaped slash forces a literal "/" whatever the culture's date
                    ' separator, and M/d drops leading zeros, so both sides are formatted alike. A
                    ' Feb 29 birthday matches only in leap years.
                    If CDate(strBirthday).ToString("M\/d") = dtTargetDate.ToString("M\/d") Then
                        blnRtn = True
                    End If
                End If
            Else
                'strBirthday : M/d or YYYY/M/d ==> 음력기준
                Try
                    ' "." and "-" are normalised to "/", so "1990.3.5", "1990-3-5" and "3/5" all
                    ' split the same way.
                    strBirthday = strBirthday.Replace(".", "/").Replace("-", "/")

                    ' Three parts are read as year/month/day with the year ignored, and two parts
                    ' as month/day. Any other count leaves the result False. CInt makes "03" equal
                    ' "3".
                    Select Case strBirthday.Split("/").Length
                        Case 3 : If IsNumeric(strBirthday.Split("/")(0)) And IsNumeric(strBirthday.Split("/")(1)) And IsNumeric(strBirthday.Split("/")(2)) Then '-- YYYY/M/d
                                ' The lunar date is taken from dtTargetDate, as in the solar
                                ' branch. The comparison
                                ' expects fnGetSol2Lun to return YYYY-MM-DD text.
                                If CInt(strBirthday.Split("/")(1)) = CInt(fnGetSol2Lun(dtTargetDate).Split("-")(1)) And CInt(strBirthday.Split("/")(2)) = CInt(fnGetSol2Lun(dtTargetDate).Split("-")(2)) Then
                                    blnRtn = True
                                End If
                            End If
                        ' The two-part form is month/day, compared with the month and day parts of
                        ' the lunar text for dtTargetDate.
                        Case 2 : If IsNumeric(strBirthday.Split("/")(0)) And IsNumeric(strBirthday.Split("/")(1)) Then
                                If CInt(strBirthday.Split("/")(0)) = CInt(fnGetSol2Lun(dtTargetDate).Split("-")(1)) And CInt(strBirthday.Split("/")(1)) = CInt(fnGetSol2Lun(dtTargetDate).Split("-")(2)) Then
                                    blnRtn = True
                                End If
                            End If
                    End Select
                Catch ex As Exception
                    ' Lunar-branch failures, such as text CInt can't convert, are tagged "0" here
                    ' and then rewrapped with tag "1" by the outer Catch, so they carry both tags.
                    Throw New Exception("DF_DATE:fnBirthDayTF 0" & ex.Message & vbNewLine & "", ex)
                End Try
            End If
        Catch ex As Exception
            Throw New Exception("DF_DATE:fnBirthDayTF 1" & ex.Message & vbNewLine & "", ex)
        End Try
        Return blnRtn
    End Function

End Module
