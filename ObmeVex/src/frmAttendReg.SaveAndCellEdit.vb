' Saves the checked rows of the attendance grid and keeps each row's date, time and pay cells
' consistent while the user edits them. On load the form fills the subtotal and process combos,
' restores column sizes, sets blnFormLoadComplete and loads the list. Each finished cell edit
' passes through dgvList_CellEndEdit. It normalises the row date, reformats amounts, runs the
' start/end-time helpers and fnEndUpdateTime for time or pay-type edits, and then calls
' fnUpdateMoney to recompute pay for every staff row. fnSave turns each visible, checked row into
' Quariza.MyCode records and sends them to USP_PhoneBook_Attend_INSERT in one call.
Imports Quariza.DF
Imports Quariza.mdGrid
Imports Quariza.DF_Combo
Imports System.Windows.Forms
Imports LandeTra.FUNC_SETCOMBO
Imports Quariza.mdText
Imports LandeTra.FUNC_REPORT

Partial Public Class frmAttendReg
    Inherits frm1MdiChildParentNew

    ''' <summary>
    ''' 로그인 중인 계정정보로 신규 자료를 등록함
    ''' </summary>
    ''' <remarks>등록시 반드시 리스트모드로 변경할것</remarks>
    Private Function fnSave() As Boolean

        Dim blnResult As Boolean = False
        Dim drResult As DataRow = Nothing

        Dim alList As New ArrayList
        ' Both of these are overwritten for each saved row before use, so their starting values
        ' never reach the database.
        Dim dtWorkDate As DateTime = Now
        Dim strWorkDiv As String = "A" '출근구분
        Dim intMaxCount As Integer = 0
        Try
            Cursor = Cursors.WaitCursor

            alList.Clear()

            For Each dgvItem As DataGridViewRow In Me.dgvList.Rows

                ' Hidden rows are skipped even when checked, so only what the grid currently shows
                ' can be saved.
                If dgvItem.Visible Then
                    '체크된 로우만
                    If dgvItem.Cells(SelectTF.Index).Value = True Then

                        ' Empty cells are filled first so that the .Length test and the
                        ' fnFormatInteger calls below never read Nothing; numeric columns get 0,
                        ' the rest an empty string.
                        If dgvItem.Cells(GoodsPriceShow.Index).Value Is Nothing Then dgvItem.Cells(GoodsPriceShow.Index).Value = 0
                        If dgvItem.Cells(GoodsPrice.Index).Value Is Nothing Then dgvItem.Cells(GoodsPrice.Index).Value = ""
                        If dgvItem.Cells(EtcMemo.Index).Value Is Nothing Then dgvItem.Cells(EtcMemo.Index).Value = ""
                        If dgvItem.Cells(StartTime.Index).Value Is Nothing Then dgvItem.Cells(StartTime.Index).Value = ""
                        If dgvItem.Cells(PriceEtc.Index).Value Is Nothing Then dgvItem.Cells(PriceEtc.Index).Value = ""
                        If dgvItem.Cells(PriceCar.Index).Value Is Nothing Then dgvItem.Cells(PriceCar.Index).Value = ""
                        If dgvItem.Cells(TimeTerm.Index).Value Is Nothing Then dgvItem.Cells(TimeTerm.Index).Value = ""
                        If dgvItem.Cells(TimeBasic.Index).Value Is Nothing Then dgvItem.Cells(TimeBasic.Index).Value = ""
                        If dgvItem.Cells(TimeOT.Index).Value Is Nothing Then dgvItem.Cells(TimeOT.Index).Value = ""
                        If dgvItem.Cells(TimeEtc.Index).Value Is Nothing Then dgvItem.Cells(TimeEtc.Index).Value = ""
                        If dgvItem.Cells(TimeWeek.Index).Value Is Nothing Then dgvItem.Cells(TimeWeek.Index).Value = ""
                        If dgvItem.Cells(TimeNight.Index).Value Is Nothing Then dgvItem.Cells(TimeNight.Index).Value = ""
                        If dgvItem.Cells(DefaultPriceOrg.Index).Value Is Nothing Then dgvItem.Cells(DefaultPriceOrg.Index).Value = 0

                        ' A row with no StartTime entry produces no record at all, even if EndTime
                        ' is filled, because the end record is built inside this branch.
                        If dgvItem.Cells(StartTime.Index).Value.Length > 0 Then

                            ' For the keyword cases below, the attendance time is just the DoDate
                            ' value; only the Case Else branch adds a clock time.
                            dtWorkDate = CDate(dgvItem.Cells(DoDate.Index).Value)
                            ' Each Korean keyword in StartTime maps to a one-letter attendance
                            ' code (C to K). Any other text is treated as a clock time with code
                            ' "A", so "09:00" becomes fnFormatDate(DoDate) & " 09:00".
                            Select Case dgvItem.Cells(StartTime.Index).Value.ToString
                                Case "주마감"
                                    strWorkDiv = "C"
                                Case "결근"
                                    strWorkDiv = "D"
                                Case "주휴"
                                    strWorkDiv = "E"
                                Case "연차"
                                    strWorkDiv = "F"
                                Case "유급"
                                    strWorkDiv = "G"
                                Case "무급"
                                    strWorkDiv = "H"
                                Case "파견"
                                    strWorkDiv = "I"
                                Case "휴무"
                                    strWorkDiv = "J"
                                Case "반차"
                                    strWorkDiv = "K"
                                Case Else
                                    strWorkDiv = "A"
                                    ' If StartTime is neither a keyword nor a parseable time,
                                    ' CDate throws here. The Catch reports the error and the
                                    ' insert call is never reached, so no row from this save is
                                    ' written.
                                    dtWorkDate = CDate(fnFormatDate(dgvItem.Cells(DoDate.Index).Value) & " " & dgvItem.Cells(StartTime.Index).Value)
                            End Select

                            ' The values after the empty first argument follow the same order as
                            ' the parameter names given to the insert call below, from CompanyKey
                            ' through PayDiv; reordering one side without the other would shift
                            ' every value.
                            alList.Add(New Quariza.MyCode("", _
                                                  VAR_COMPANY_KEY, VAR_MEMBER_Idx, dgvItem.Cells(PhoneBookIdx.Index).Value, _
                                                  dtWorkDate, strWorkDiv, dgvItem.Cells(EtcMemo.Index).Value, _
                                                  fnFormatInteger(dgvItem.Cells(GoodsPriceShow.Index).Value), fnFormatInteger(dgvItem.Cells(GoodsPrice.Index).Value), fnFormatInteger(dgvItem.Cells(PriceEtc.Index).Value), _
                                                  fnFormatInteger(dgvItem.Cells(PriceCar.Index).Value), _
                                                  fnFormatInteger(dgvItem.Cells(TimeTerm.Index).Value), _
                                                  fnFormatInteger(dgvItem.Cells(TimeBasic.Index).Value), fnFormatInteger(dgvItem.Cells(TimeOT.Index).Value), _
                                                  fnFormatInteger(dgvItem.Cells(TimeEtc.Index).Value), _
                                                  fnFormatInteger(dgvItem.Cells(TimeWeek.Index).Value), _
                                                  fnFormatInteger(dgvItem.Cells(TimeNight.Index).Value), _
                                                  fnFormatInteger(dgvItem.Cells(DefaultPriceOrg.Index).Value), dgvItem.Cells(PayDiv.Index).Value))

                            ' EndTime was not defaulted above, so it is checked for Nothing here.
                            ' A filled EndTime adds a second record with code "B" at that clock
                            ' time, carrying the same amounts as the start record.
                            If dgvItem.Cells(EndTime.Index).Value IsNot Nothing AndAlso dgvItem.Cells(EndTime.Index).Value.Length > 0 Then
                                strWorkDiv = "B"
                                dtWorkDate = CDate(fnFormatDate(dgvItem.Cells(DoDate.Index).Value) & " " & dgvItem.Cells(EndTime.Index).Value)
                                alList.Add(New Quariza.MyCode("", _
                                           VAR_COMPANY_KEY, VAR_MEMBER_Idx, dgvItem.Cells(PhoneBookIdx.Index).Value, _
                                           dtWorkDate, strWorkDiv, dgvItem.Cells(EtcMemo.Index).Value, _
                                           fnFormatInteger(dgvItem.Cells(GoodsPriceShow.Index).Value), fnFormatInteger(dgvItem.Cells(GoodsPrice.Index).Value), fnFormatInteger(dgvItem.Cells(PriceEtc.Index).Value), _
                                           fnFormatInteger(dgvItem.Cells(PriceCar.Index).Value), _
                                           fnFormatInteger(dgvItem.Cells(TimeTerm.Index).Value), _
                                           fnFormatInteger(dgvItem.Cells(TimeBasic.Index).Value), fnFormatInteger(dgvItem.Cells(TimeOT.Index).Value), _
                                           fnFormatInteger(dgvItem.Cells(TimeEtc.Index).Value), _
                                           fnFormatInteger(dgvItem.Cells(TimeWeek.Index).Value), _
                                           fnFormatInteger(dgvItem.Cells(TimeNight.Index).Value), _
                                           fnFormatInteger(dgvItem.Cells(DefaultPriceOrg.Index).Value), dgvItem.Cells(PayDiv.Index).Value))
                            End If

                        End If

                    End If

                End If

            Next

            ' The procedure is called once with the whole list and only when at least one record
            ' was built. The SqlParameter array gives the parameter names in the order the MyCode
            ' values follow.
            If alList.Count > 0 Then
                mdCommonFunction.fnGetExecProcScalar(Me.Text, alList, "USP_PhoneBook_Attend_INSERT", New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                                        New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx), _
                                                        New SqlClient.SqlParameter("@PhoneBookIdx", 0), _
                                                        New SqlClient.SqlParameter("@AttendTime", Now), _
                                                        New SqlClient.SqlParameter("@AttendDiv", ""), _
                                                        New SqlClient.SqlParameter("@EtcMemo", ""), _
                                                        New SqlClient.SqlParameter("@GoodsPriceShow", 0), _
                                                        New SqlClient.SqlParameter("@GoodsPrice", 0), _
                                                        New SqlClient.SqlParameter("@PriceEtc", 0), _
                                                        New SqlClient.SqlParameter("@PriceCar", 0), _
                                                        New SqlClient.SqlParameter("@TimeTerm", 0), _
                                                        New SqlClient.SqlParameter("@TimeBasic", 0), _
                                                        New SqlClient.SqlParameter("@TimeOT", 0), _
                                                        New SqlClient.SqlParameter("@TimeEtc", 0), _
                                                        New SqlClient.SqlParameter("@TimeWeek", 0), _
                                                        New SqlClient.SqlParameter("@TimeNight", 0), _
                                                        New SqlClient.SqlParameter("@DefaultPrice", 0), _
                                                        New SqlClient.SqlParameter("@PayDiv", "A")})

                ' Counts the records whose fnText reads as a number greater than zero.
                For Each oMylc As Quariza.MyCode In alList
                    If IsNumeric(oMylc.fnText) Then
                        If CInt(oMylc.fnText) > 0 Then
                            intMaxCount += 1
                        End If
                    End If
                Next

            End If

            ' The result becomes True only after every row is read and the insert returns; any
            ' exception is reported and leaves it False.
            blnResult = True
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            ' The wait cursor is restored in Finally so an error cannot leave it set.
            Cursor = Cursors.Default
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' 입력되거나 수정될 값에 대한 벨리데이션 체크 (자료수정전처리에서도 사용)
    ''' </summary>
    ''' <returns>체크결과 문제없으면 TRUE 문제있으면 FALSE</returns>
    Private Function fnDataVelidateMember() As Boolean

        ' Returns True without checking anything, so a caller that gates on this result always
        ' proceeds.
        Return True
    End Function

    Private Sub frmLoad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Subtotal choices: none (""), per-day totals ("A") and per-staff totals ("B").
        fnSetComboMenual(cboSumDiv, New Quariza.MyCode("소계없음", ""), _
                                       New Quariza.MyCode("일자 합계", "A"), _
                                       New Quariza.MyCode("직원 합계", "B"))

        fnSetComboProcess(cboProcess, True)
        ' Preselects the "A" entry of the process combo after it is filled.
        fnSetComboIdx(cboProcess, "A", 0)

        fnUpdateRate()

        fnListSizeLoad(Me.dgvList, Me.Name)

        ' The flag is set before the first list load, so anything that reads it during
        ' fnUpdateListLeft already sees the form as loaded.
        blnFormLoadComplete = True

        Try

            ' A failure while loading the list is reported instead of escaping the Load handler.
            fnUpdateListLeft()
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub


    Private Sub dgvList_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvList.CellEndEdit

        ' Nothing is recalculated while blnBeginEditTF is set, and a negative row index means
        ' there is no data row to update.
        If blnBeginEditTF = True Then Return
        If e.RowIndex < 0 Then Return

        Dim strTemp As String = ""
        ' dtTodo starts at a sentinel date; later steps test for that exact value to see that no
        ' date was found.
        Dim dtTodo As Date = "2010-01-01"
        Dim blnEmpMove As Boolean = False
        Dim blnUpdateMoneyTF As Boolean = False

        Try

            With dgvList.Rows(e.RowIndex)

                Select Case e.ColumnIndex

                    ' Dots become dashes, then three readings are tried in turn: a direct date;
                    ' the result of fnGetDate when it is later than the cutoff in the condition;
                    ' or a bare day number 1 to 31 combined with the search start's year and
                    ' month.
                    Case DoDate.Index

                        If .Cells(e.ColumnIndex).Value IsNot Nothing Then

                            .Cells(e.ColumnIndex).Value = .Cells(e.ColumnIndex).Value.ToString.Replace(".", "-")
                            If IsDate(.Cells(e.ColumnIndex).Value.ToString) Then
                                dtTodo = CDate(fnFormatDate(.Cells(e.ColumnIndex).Value))
                            Else
                                If IsDate(fnGetDate(.Cells(e.ColumnIndex).Value)) AndAlso fnGetDate(.Cells(e.ColumnIndex).Value) > "2000-01-01" Then
                                    dtTodo = fnFormatDate(fnGetDate(.Cells(e.ColumnIndex).Value))
                                Else
                                    ' Example: typing "15" while the search starts in some month
                                    ' gives that month's day 15. "31" in a 30-day month fails
                                    ' IsDate, so dtTodo keeps the sentinel.
                                    If IsNumeric(.Cells(e.ColumnIndex).Value) AndAlso .Cells(e.ColumnIndex).Value > 0 AndAlso .Cells(e.ColumnIndex).Value < 32 AndAlso IsDate(dtpSearchDoDate.fnGetStartDate.ToString("yyyy-MM-") & .Cells(e.ColumnIndex).Value.ToString) Then
                                        dtTodo = dtpSearchDoDate.fnGetStartDate.ToString("yyyy-MM-") & .Cells(e.ColumnIndex).Value.ToString
                                    End If
                                End If
                            End If
                        End If

                        ' The cell is always rewritten in fnFormatDate form; input that matched
                        ' none of the readings is shown as the sentinel date.
                        .Cells(e.ColumnIndex).Value = fnFormatDate(dtTodo)
                        ' Checking the row makes fnSave pick up the edit.
                        .Cells(SelectTF.Index).Value = True

                    Case Else

                        '날자를 넣으라고 했는데 아무것도 없는 경우 날자 복사
                        If dtTodo = "2010-01-01" Then dtTodo = dtpSearchDoDate.fnGetStartDate
                        ' dtTodo here is the search start date. An empty DoDate takes that date;
                        ' otherwise the row's own date, if valid, is passed on to the time helpers
                        ' below.
                        If .Cells(DoDate.Index).Value Is Nothing OrElse .Cells(DoDate.Index).Value = "" Then
                            .Cells(DoDate.Index).Value = fnFormatDate(dtTodo)
                        Else
                            If IsDate(.Cells(DoDate.Index).Value) Then
                                dtTodo = .Cells(DoDate.Index).Value
                            End If
                        End If
                End Select

                Select Case e.ColumnIndex

                    ' Amount and hour cells are reformatted with thousands separators, with an
                    ' empty cell counting as 0. GoodsPrice and TimeTerm are not in this list.
                    Case DefaultPriceOrg.Index, GoodsPriceShow.Index, PriceEtc.Index, PriceCar.Index, TimeBasic.Index, TimeOT.Index, TimeNight.Index, TimeWeek.Index, TimeEtc.Index

                        If .Cells(e.ColumnIndex).Value Is Nothing Then .Cells(e.ColumnIndex).Value = 0
                        .Cells(e.ColumnIndex).Value = fnFormatComma(fnFormatInteger(.Cells(e.ColumnIndex).Value))

                        ' For pay type "A" (월급 in the PayDivText picker), every column here except
                        ' PriceEtc also passes through fnEndUpdateTimeA.
                        If .Cells(PayDiv.Index).Value = "A" AndAlso PriceEtc.Index <> e.ColumnIndex Then
                            '금액
                            fnEndUpdateTimeA(dgvList.Rows(e.RowIndex))
                        End If

                        ' Entering a TimeWeek value on a row with no start entry marks it "주휴",
                        ' which fnSave saves as code "E".
                        If TimeWeek.Index = e.ColumnIndex Then
                            If .Cells(StartTime.Index).Value Is Nothing Then .Cells(StartTime.Index).Value = ""
                            If .Cells(StartTime.Index).Value.ToString.Length = 0 Then .Cells(StartTime.Index).Value = "주휴"
                        End If

                        ' Any amount edit checks the row and triggers a full pay recalculation
                        ' below.
                        blnUpdateMoneyTF = True
                        .Cells(SelectTF.Index).Value = True

                    ' Clearing the cell restores strBeginText. Otherwise a picker opens with the
                    ' four pay types as code;label pairs. OK writes the label to PayDivText and
                    ' the code to PayDiv, and Cancel restores strBeginText.
                    Case PayDivText.Index

                        If .Cells(e.ColumnIndex).Value Is Nothing Then
                            .Cells(e.ColumnIndex).Value = strBeginText
                        Else
                            strTemp = .Cells(e.ColumnIndex).Value
                            Dim frmAllDay As New frmInputList("A;월급,B;시급,C;일급,D;가사원", strTemp)

                            If frmAllDay.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                                .Cells(PayDivText.Index).Value = frmAllDay.fnGetTarget
                                .Cells(PayDiv.Index).Value = frmAllDay.fnGetCode
                            Else
                                .Cells(PayDivText.Index).Value = strBeginText
                            End If
                            ' A form shown with ShowDialog is not disposed when it closes, so it
                            ' is disposed here explicitly.
                            frmAllDay.Dispose()
                            ' This is set even when the picker was cancelled, so the row's times
                            ' and pay are still recomputed.
                            blnEmpMove = True
                        End If

                    Case StartTime.Index
                        '출근
                        If .Cells(e.ColumnIndex).Value Is Nothing Then .Cells(e.ColumnIndex).Value = ""

                        ' "-", "/" and "." become ":", so "9.30" reaches fnEndUpdateStartTime as
                        ' "9:30", together with the row date found above.
                        strTemp = .Cells(e.ColumnIndex).Value.ToString.Replace("-", ":").Replace("/", ":").Replace(".", ":")
                        fnEndUpdateStartTime(dgvList.Rows(e.RowIndex), dtTodo, strTemp)

                        blnEmpMove = True

                    Case EndTime.Index
                        '퇴근
                        If .Cells(e.ColumnIndex).Value Is Nothing Then .Cells(e.ColumnIndex).Value = ""

                        ' The same separator rewrite as for StartTime, so "18-00" is passed on as
                        ' "18:00".
                        strTemp = .Cells(e.ColumnIndex).Value.ToString.Replace("-", ":").Replace("/", ":").Replace(".", ":")
                        fnEndUpdateEndTime(dgvList.Rows(e.RowIndex), dtTodo, strTemp)

                        blnEmpMove = True

                    Case Else


                End Select

                ' After a pay-type or time edit, fnEndUpdateTime recalculates the row from dtTodo,
                ' and a money update is forced.
                If blnEmpMove Then

                    blnUpdateMoneyTF = True
                    fnEndUpdateTime(dgvList.Rows(e.RowIndex), dtTodo)

                End If

                If blnUpdateMoneyTF Then
                    ' False means empty cells are not zero-filled, so the user's blanks survive
                    ' the recalculation.
                    fnUpdateMoney(False)
                End If

            End With

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the monthly-pay amount cells of one row. Each cell that is empty or not numeric
    ''' after fnGetNumber is blanked; a valid value is reformatted with commas. GoodsPriceShow is
    ''' checked the same way but is not reformatted. The parsed values are used only for that
    ''' reformatting, and the row is then checked.
    ''' </summary>
    Private Sub fnEndUpdateTimeA(dgvItem As DataGridViewRow)

        Dim intGoodsPrice As Integer = 0
        Dim intTimeNight As Single = 0.0
        Dim intTimeOT As Single = 0.0
        Dim intTimeWeek As Single = 0.0
        Dim intTimeEtc As Single = 0.0

        Try

            With dgvItem

                '주급계산
                '총 지급액
                If .Cells(GoodsPriceShow.Index).Value Is Nothing OrElse IsNumeric(fnGetNumber(.Cells(GoodsPriceShow.Index).Value)) = False Then
                    '금액
                    .Cells(GoodsPriceShow.Index).Value = ""
                Else
                    ' A valid GoodsPriceShow keeps the text the user typed; only an invalid one is
                    ' changed, and it becomes blank.
                    intGoodsPrice = fnFormatInteger(.Cells(GoodsPriceShow.Index).Value)
                End If


                '연장금액
                If .Cells(TimeOT.Index).Value Is Nothing OrElse IsNumeric(fnGetNumber(.Cells(TimeOT.Index).Value)) = False Then
                    .Cells(TimeOT.Index).Value = ""
                Else
                    intTimeOT = fnFormatInteger(.Cells(TimeOT.Index).Value)
                    .Cells(TimeOT.Index).Value = fnFormatComma(intTimeOT)
                End If


                '야간근무금액 
                If .Cells(TimeNight.Index).Value Is Nothing OrElse IsNumeric(fnGetNumber(.Cells(TimeNight.Index).Value)) = False Then
                    .Cells(TimeNight.Index).Value = ""
                Else
                    intTimeNight = fnFormatInteger(.Cells(TimeNight.Index).Value)
                    .Cells(TimeNight.Index).Value = fnFormatComma(intTimeNight)
                End If


                ''휴일근무금액 
                If .Cells(TimeWeek.Index).Value Is Nothing OrElse IsNumeric(fnGetNumber(.Cells(TimeWeek.Index).Value)) = False Then
                    .Cells(TimeWeek.Index).Value = ""
                Else
                    intTimeWeek = fnFormatInteger(.Cells(TimeWeek.Index).Value)
                    .Cells(TimeWeek.Index).Value = fnFormatComma(intTimeWeek)
                End If


                ''기타
                '금액
                If .Cells(TimeEtc.Index).Value Is Nothing OrElse IsNumeric(fnGetNumber(.Cells(TimeEtc.Index).Value)) = False Then
                    .Cells(TimeEtc.Index).Value = ""
                Else
                    intTimeEtc = fnFormatInteger(.Cells(TimeEtc.Index).Value)
                    .Cells(TimeEtc.Index).Value = fnFormatComma(intTimeEtc)
                End If

                ' Checking the row here means a monthly-pay edit is always included in the next
                ' save.
                .Cells(SelectTF.Index).Value = True
            End With

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the pay cells of every staff row: each hour column times the hourly rate
    ''' (GoodsPriceShow) gives its pay, GoodsPrice adds those with 교통비 and 기타수당, the four
    ''' company-share columns are GoodsPrice times the row's AttRate (the rate panel's when the row
    ''' has none) in percent, and PriceSum is GoodsPrice plus them. Subtotal rows are skipped.
    ''' blnSaveTF also sets empty or non-numeric hour and amount cells to 0.
    ''' </summary>
    Private Sub fnUpdateMoney(ByVal blnSaveTF As Boolean)
        Dim dblRate As Double = 0
        Dim dblGoodsPrice As Double = 0
        Dim dblPriceSum As Double = 0
        Dim dblAttRate As Double = 0
        Try
            For Each dgvItem As DataGridViewRow In Me.dgvList.Rows
                With dgvItem
                    ' Subtotal rows from fnGridViewSum carry no PhoneBookIdx.
                    If .Cells(PhoneBookIdx.Index).Value Is Nothing OrElse .Cells(PhoneBookIdx.Index).Value.ToString.Length = 0 Then Continue For

                    If blnSaveTF Then
                        For Each intIndex As Integer In New Integer() {GoodsPriceShow.Index, TimeBasic.Index, TimeOT.Index, TimeNight.Index, TimeEtc.Index, TimeWeek.Index, PriceCar.Index, PriceEtc.Index}
                            ' The save path zero-fills each rate, hour and amount cell that is
                            ' empty or non-numeric, so every later cell holds a number.
                            If .Cells(intIndex).Value Is Nothing OrElse IsNumeric(fnGetNumber(.Cells(intIndex).Value.ToString)) = False Then .Cells(intIndex).Value = 0
                        Next
                    End If

                    ' GoodsPriceShow is the row's rate; each hour column below is multiplied by
                    ' it.
                    dblRate = fnFormatInteger(.Cells(GoodsPriceShow.Index).Value)
                    dblGoodsPrice = 0
                    For Each aryPair As Integer() In New Integer()() {New Integer() {TimeBasic.Index, TimeBasicPrice.Index},
                                                                      New Integer() {TimeOT.Index, TimeOTPrice.Index},
                                                                      New Integer() {TimeNight.Index, TimeNightPrice.Index},
                                                                      New Integer() {TimeEtc.Index, TimeEtcPrice.Index},
                                                                      New Integer() {TimeWeek.Index, TimeWeekPrice.Index}}
                        ' Example: TimeBasic 8 at a rate of 10,000 writes 80,000 to
                        ' TimeBasicPrice.
                        .Cells(aryPair(1)).Value = fnFormatComma(fnFormatInteger(.Cells(aryPair(0)).Value) * dblRate, 0, False, True)
                        ' The total is summed back from the formatted cell, so GoodsPrice matches
                        ' the amounts the user sees.
                        dblGoodsPrice += fnFormatInteger(.Cells(aryPair(1)).Value)
                    Next
                    ' Example: 80,000 basic plus 15,000 overtime, with 5,000 in PriceCar and
                    ' nothing in PriceEtc, gives a GoodsPrice of 100,000.
                    dblGoodsPrice += fnFormatInteger(.Cells(PriceCar.Index).Value) + fnFormatInteger(.Cells(PriceEtc.Index).Value)
                    .Cells(GoodsPrice.Index).Value = fnFormatComma(dblGoodsPrice, 0, False, True)

                    dblPriceSum = dblGoodsPrice
                    ' Each entry pairs a row rate column, the rate panel's text box used as its
                    ' fallback, and the column that receives the amount; Object arrays are used
                    ' because controls and indexes are mixed.
                    For Each aryRate As Object() In New Object()() {New Object() {AttRate1.Index, txtAttRate1, PriceRate1.Index},
                                                                    New Object() {AttRate2.Index, txtAttRate2, PriceRate2.Index},
                                                                    New Object() {AttRate5.Index, txtAttRate5, PriceRate5.Index},
                                                                    New Object() {AttRate6.Index, txtAttRate6, PriceRate6.Index}}
                        ' A blank row rate falls back to the panel box's fnMoneyValue; a filled
                        ' one overrides it for this row only.
                        If .Cells(aryRate(0)).Value Is Nothing OrElse .Cells(aryRate(0)).Value.ToString.Length = 0 Then
                            dblAttRate = CType(aryRate(1), Quariza.VistaBox).fnMoneyValue
                        Else
                            dblAttRate = fnFormatInteger(.Cells(aryRate(0)).Value)
                        End If
                        ' Example: GoodsPrice 100,000 at rate 5 writes 5,000.
                        .Cells(aryRate(2)).Value = fnFormatComma(dblGoodsPrice * dblAttRate / 100, 0, False, True)
                        ' With rates 5, 3, 1 and 1 on 100,000, PriceSum becomes 100,000 + 5,000 +
                        ' 3,000 + 1,000 + 1,000 = 110,000.
                        dblPriceSum += fnFormatInteger(.Cells(aryRate(2)).Value)
                    Next
                    .Cells(PriceSum.Index).Value = fnFormatComma(dblPriceSum, 0, False, True)
                End With
            Next
        Catch ex As Exception
            ' An error is reported once, and rows after the failing one are left as they were.
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub


End Class
