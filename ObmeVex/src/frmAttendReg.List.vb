' Builds the attendance register grid. When a left-list refresh is requested, it loads attendance
' rows for the chosen date range, process and keyword. It can optionally pad each person with
' empty rows for days with no attendance, then sorts by date or by person and writes formatted
' values into dgvList. After that it triggers the money recalculation and adds group totals, and
' warns about health licences ending within a month, at most once a day after the user dismisses
' it. A second routine loads the month's company configuration into an options panel; both
' routines store their result in the shared dtDataTable field, so the one that ran last decides
' its contents.
#Region "Imports..."

Imports Quariza
Imports System.Data.SqlClient

#End Region

Partial Public Class frmAttendReg
    Inherits ObmeVex.frm1MdiChildParentNew

#Region "Partial Form Methods..."

    ''' <summary>
    ''' Only the LeftList flag is handled; any other update flag passed in does nothing here.
    ''' </summary>
    Public Overrides Sub fnFormUpdate(ByVal intUpdateItem As frmMainMDI.UpdateFlage)
        Select Case intUpdateItem
            Case frmMainMDI.UpdateFlage.LeftList : fnUpdateListLeft()
        End Select
    End Sub

    Private Sub fnUpdateListLeft()
        ' Refresh requests that arrive before the form has finished loading are ignored, so the
        ' date picker and combos are not read early.
        If Not Me.blnFormLoadComplete Then Exit Sub

        Dim nCtrlIdx As Integer = 0
        Dim dtsNow As TimeSpan       '지속시간
        Dim blnHelthLicEND As Boolean = False        '보건증이 만료됬는지 여부
        ' Names build up as "name1,name2," and the trailing comma is trimmed only when the warning
        ' is shown.
        Dim tmpMemberName As String = ""         '보건증이 만료된 직원 이름
        Dim tmpSortExp As String = ""
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The flag stays True for the whole rebuild and is cleared in Finally, even when an
            ' error occurs.
            Me.blnBeginEditTF = True
            Me.dgvList.Rows.Clear()

            ' The result replaces dtDataTable; the parameters are company, member, the date range
            ' bounds, the first value of the process combo and the keyword text.
            Me.dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_PhoneBook_Attend_SELECT_FOR_Reg",
                                        New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                        New SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
                                        New SqlParameter("@StartDate", Me.dtpSearchDoDate.fnGetStartDate),
                                        New SqlParameter("@EndDate", Me.dtpSearchDoDate.fnGetEndDate),
                                        New SqlParameter("@Process", Quariza.DF.fnComboData(Me.cboProcess, 0)),
                                        New SqlParameter("@Keyword", Me.txtKeyword.Text)
                                        )

            '필터
            Dim varTyp As Object = Quariza.DF.fnComboData(Me.cboSumDiv, 0)
            ' Sort expression for the later DataTable.Select; any value other than "B", including
            ' no selection, falls back to date-first ordering.
            Select Case varTyp
                Case "A" : tmpSortExp = "DoDate, MemberName, PhoneBookIdx"
                Case "B" : tmpSortExp = "MemberName, PhoneBookIdx, DoDate"
                Case Else : tmpSortExp = "DoDate, MemberName, PhoneBookIdx"
            End Select

            If Me.dtDataTable.Rows.Count > 0 Then
                Dim dtrResult As DataRow
                Dim dtrInsert As DataRow = Nothing
                Dim dtrBase As DataRow = Nothing
                Dim intPhoneBookIdx As Integer
                Dim intDateDiff As Integer
                Dim intCnt As Integer

                ' Maps each PhoneBookIdx to the first row returned for it, and that row becomes
                ' the template for padding rows.
                Dim htsPhoneBook As New Hashtable

                Dim dtmNow As Date = Me.dtpSearchDoDate.fnGetStartDate

                '그룹별  datarow 를  넣어준다..
                For Each dtrResult In Me.dtDataTable.Rows

                    ' Only the first row per PhoneBookIdx is kept; later rows are skipped, so Add
                    ' never meets an existing key.
                    If Not htsPhoneBook.ContainsKey(dtrResult.Item("PhoneBookIdx")) Then
                        '그룹에 속하지 않는다면 새로운 그룹으로 추가한다..
                        htsPhoneBook.Add(dtrResult.Item("PhoneBookIdx"), dtrResult)
                    End If

                Next

                If Me.chkAllDateTF.Checked Then  '전체날짜 표시를 원할경우...

                    Dim dtcColumn As DataColumn

                    ' The hashtable is only read here while rows are added to dtDataTable, so its
                    ' enumeration is not disturbed.
                    For Each intPhoneBookIdx In htsPhoneBook.Keys
                        dtrBase = htsPhoneBook.Item(intPhoneBookIdx)

                        ' The span is inclusive: a start on the 1st and an end on the 3rd gives
                        ' Days = 2, and the loop 0 To 2 checks three dates. If the end is before
                        ' the start the value is negative and no dates are checked.
                        intDateDiff = Me.dtpSearchDoDate.fnGetEndDate().Subtract(Me.dtpSearchDoDate.fnGetStartDate()).Days

                        For intCnt = 0 To intDateDiff
                            dtmNow = Me.dtpSearchDoDate.fnGetStartDate.AddDays(intCnt)

                            ' A padding row is added only when no row exists for that person and
                            ' date; the date is matched as the text DF.fnFormatDate produces.
                            If Me.dtDataTable.Select("PhoneBookIdx=" & intPhoneBookIdx & " AND DoDate='" & DF.fnFormatDate(dtmNow) & "'", "").Length = 0 Then
                                dtrInsert = dtDataTable.NewRow

                                For Each dtcColumn In Me.dtDataTable.Columns

                                    ' Attendance-specific columns are blanked or zeroed so the row
                                    ' shows an empty day, while everything else (name, pay type,
                                    ' licence date, AutoPrice and so on) is copied from the
                                    ' template row.
                                    Select Case dtcColumn.ColumnName

                                        Case "DoDate"
                                            dtrInsert.Item(dtcColumn.ColumnName) = DF.fnFormatDate(dtmNow)

                                        Case "AttendTime", "AttendDiv", "AttendTimeEnd"
                                            dtrInsert.Item(dtcColumn.ColumnName) = System.DBNull.Value

                                        Case "EtcMemo"
                                            dtrInsert.Item(dtcColumn.ColumnName) = ""

                                        Case "DateIdx", "AttendIdx", "TimeTerm", "TimeBasic", "TimeOT", "TimeEtc", "TimeWeek", "TimeNight"
                                            dtrInsert.Item(dtcColumn.ColumnName) = 0

                                        Case "TimeBasicPrice", "PriceEtc", "GoodsPrice", "AttendIdxEnd"
                                            dtrInsert.Item(dtcColumn.ColumnName) = 0

                                        Case Else '값을 그대로 복사한다..
                                            dtrInsert.Item(dtcColumn.ColumnName) = dtrBase.Item(dtcColumn.ColumnName)

                                    End Select

                                Next

                                ' The row goes into dtDataTable itself, so the display loop below
                                ' and later users of the table see padding rows next to real ones.
                                dtDataTable.Rows.Add(dtrInsert)
                            End If
                        Next

                    Next

                End If

                Dim nCellIdx As Integer
                Dim dgvRow As DataGridViewRow

                ' "1=1" matches every row; only the sort matters here, and it merges padding rows
                ' into the same order as real rows.
                For Each dr As DataRow In dtDataTable.Select("1=1", tmpSortExp)

                    ' Adds one empty grid row and returns its index.
                    nCtrlIdx = Me.dgvList.Rows.Add(1)

                    dgvRow = Me.dgvList.Rows(nCtrlIdx)

                    For Each dgvColumn As DataGridViewColumn In Me.dgvList.Columns

                        nCellIdx = dgvColumn.Index

                        ' Columns that need special formatting are matched by index; all others
                        ' fall through to the generic copy in Case Else.
                        Select Case nCellIdx
                            Case Me.SelectTF.Index
                                dgvRow.Cells(dgvColumn.Index).Value = False
                            Case Me.PayDivText.Index
                                ' A PayDiv code not listed here leaves the cell empty.
                                Select Case dr.Item("PayDiv")
                                    Case "A"
                                        dgvRow.Cells(dgvColumn.Index).Value = "월급"
                                    Case "B"
                                        dgvRow.Cells(dgvColumn.Index).Value = "시급"
                                    Case "C"
                                        dgvRow.Cells(dgvColumn.Index).Value = "일급"
                                    Case "D"
                                        dgvRow.Cells(dgvColumn.Index).Value = "가사"
                                End Select
                            Case Me.HealthLicEnd.Index
                                dgvRow.Cells(dgvColumn.Index).Value = DF.fnFormatDate(CDate(dr.Item("HealthLicEnd")))
                                ' The threshold is one month from the current clock, not from the
                                ' search range: a licence ending in three weeks is flagged, one
                                ' ending in five weeks is not.
                                If dr.Item("HealthLicEnd") < Now.AddMonths(1) Then
                                    '보건증의 만료기간이 다음달 전이라면
                                    '텍스트색상을 빨간색으로..
                                    dgvRow.Cells(dgvColumn.Index).Style.ForeColor = Color.OrangeRed
                                    blnHelthLicEND = True
                                    ' The name is appended only if "name," is not already in the
                                    ' list, so a person with many rows is listed once.
                                    If InStr(tmpMemberName, dr.Item("MemberName").ToString + ",") <= 0 Then
                                        tmpMemberName = tmpMemberName + dr.Item("MemberName").ToString + ","
                                    End If
                                End If
                            Case Me.DoDate.Index
                                dgvRow.Cells(dgvColumn.Index).Value = DF.fnFormatDate(CDate(dr.Item("DoDate")))
                                dgvRow.Cells(dgvColumn.Index).Style.ForeColor = DF.fnFormatDateWeekdayColor(CDate(dr.Item("DoDate")))
                            Case Me.StartTime.Index
                                ' Rows with AttendIdx 0, padding rows included, show an empty
                                ' start; a non-"A" division shows its text label instead of a
                                ' time.
                                If dr.Item("AttendIdx") > 0 Then
                                    If dr.Item("AttendDiv") = "A" Then
                                        dgvRow.Cells(dgvColumn.Index).Value = DF.fnFormatDate(CDate(dr.Item("AttendTime")), DF.DateFormat.HHMMSS)
                                    Else
                                        dgvRow.Cells(dgvColumn.Index).Value = dr.Item("AttendDivText").ToString
                                        dgvRow.Cells(dgvColumn.Index).Style.ForeColor = Color.OrangeRed
                                    End If
                                Else
                                    dgvRow.Cells(dgvColumn.Index).Value = ""
                                End If
                            Case Me.EndTime.Index
                                ' The end time is shown only for an "A" attendance that has a
                                ' recorded end.
                                If dr.Item("AttendIdxEnd") > 0 AndAlso dr.Item("AttendDiv") = "A" Then
                                    dgvRow.Cells(dgvColumn.Index).Value = DF.fnFormatDate(CDate(dr.Item("AttendTimeEnd")), DF.DateFormat.HHMMSS)
                                Else
                                    dgvRow.Cells(dgvColumn.Index).Value = ""
                                End If
                            Case Me.TimeTerm.Index
                                If dr.Item("AttendIdxEnd") > 0 AndAlso dr.Item("AttendDiv") = "A" Then
                                    ' Example: a start at 22:00 and an end at 06:00 on the same
                                    ' date gives −16 h; adding one day gives 8 h, shown with two
                                    ' decimals.
                                    dtsNow = CDate(dr.Item("AttendTimeEnd")).Subtract(CDate(dr.Item("AttendTime")))
                                    ' An end saved on the start's date but earlier than the start is past midnight.
                                    If dtsNow.Ticks < 0 Then dtsNow = dtsNow.Add(TimeSpan.FromDays(1))
                                    dgvRow.Cells(dgvColumn.Index).Value = DF.fnFormatComma(dtsNow.TotalHours, 2, False, False)
                                Else
                                    dgvRow.Cells(dgvColumn.Index).Value = ""
                                End If
                            ' These money columns read the value named by the column's
                            ' DataPropertyName and show it with no decimals.
                            Case Me.TimeBasicPrice.Index, Me.TimeEtcPrice.Index, Me.TimeNightPrice.Index, Me.TimeOTPrice.Index, Me.TimeWeekPrice.Index,
                                    Me.PriceRate1.Index, Me.PriceRate2.Index, Me.PriceRate5.Index, Me.PriceRate6.Index
                                dgvRow.Cells(dgvColumn.Index).Value = DF.fnFormatComma(dr.Item(dgvColumn.DataPropertyName), 0, False, True)
                            Case Me.GoodsPriceShow.Index
                                dgvRow.Cells(dgvColumn.Index).Value = DF.fnFormatComma(dr.Item(dgvColumn.DataPropertyName), 2, False, True)
                                ' The cell is editable only when AutoPrice is False; rows priced
                                ' automatically lock it.
                                If dr.Item("AutoPrice") = True Then
                                    dgvRow.Cells(dgvColumn.Index).ReadOnly = True
                                Else
                                    dgvRow.Cells(dgvColumn.Index).ReadOnly = False
                                End If
                            Case Else
                                ' Grid columns whose DataPropertyName is not a result column stay
                                ' empty.
                                If Me.dtDataTable.Columns.Contains(dgvColumn.DataPropertyName) = True Then
                                    ' Numbers in right-aligned columns get two decimals with
                                    ' separators; anything else is shown as its text.
                                    If Me.dgvList.Columns(dgvColumn.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight AndAlso IsNumeric(dr.Item(dgvColumn.DataPropertyName)) Then
                                        '오른정렬과 숫자자료라면 금액표시..
                                        dgvRow.Cells(dgvColumn.Index).Value = DF.fnFormatComma(dr.Item(dgvColumn.DataPropertyName), 2, False, True)
                                    Else
                                        dgvRow.Cells(dgvColumn.Index).Value = dr.Item(dgvColumn.DataPropertyName).ToString
                                    End If
                                End If
                        End Select

                    Next

                    dgvRow = Nothing

                Next

                ' Called once, after every row has been written, so it sees the complete grid.
                Call fnUpdateMoney(True)


                '- 합계표시
                '- 사람별이라면 이름순으로 되며, 이럴때 사람별로 합산
                '- 만약 날짜순이라면 날짜별로 합산
                varTyp = Quariza.DF.fnComboData(Me.cboSumDiv, 0)
                ' The grouping column follows the sort key: "A" groups by DoDate and "B" by
                ' MemberName, so each group's rows are adjacent. Any other value adds no totals.
                Select Case varTyp
                    Case "A"
                        mdCommonFunction.fnGridViewSum(Me.dgvList,
                                               Me.DoDate.Index,
                                               Me.MemberName.Index,
                                               New Integer() {
                                               Me.TimeTerm.Index,
                                               Me.TimeBasic.Index,
                                               Me.TimeOT.Index,
                                               Me.TimeNight.Index,
                                               Me.TimeEtc.Index,
                                               Me.TimeWeek.Index,
                                               Me.PriceEtc.Index,
                                               Me.GoodsPrice.Index,
                                               Me.PriceRate1.Index,
                                               Me.PriceRate2.Index,
                                               Me.PriceRate5.Index,
                                               Me.PriceRate6.Index,
                                               Me.PriceSum.Index,
                                               Me.TimeBasicPrice.Index,
                                               Me.TimeOTPrice.Index,
                                               Me.TimeEtcPrice.Index,
                                               Me.TimeWeekPrice.Index,
                                               Me.TimeNightPrice.Index},
                                               "[*] 합계", "누계",
                                               Me.PayDivText.Index)
                    Case "B"
                        mdCommonFunction.fnGridViewSum(Me.dgvList,
                                               Me.MemberName.Index,
                                               Me.MemberName.Index,
                                               New Integer() {
                                               Me.TimeTerm.Index,
                                               Me.TimeBasic.Index,
                                               Me.TimeOT.Index,
                                               Me.TimeNight.Index,
                                               Me.TimeEtc.Index,
                                               Me.TimeWeek.Index,
                                               Me.PriceEtc.Index,
                                               Me.GoodsPrice.Index,
                                               Me.PriceRate1.Index,
                                               Me.PriceRate2.Index,
                                               Me.PriceRate5.Index,
                                               Me.PriceRate6.Index,
                                               Me.PriceSum.Index,
                                               Me.TimeBasicPrice.Index,
                                               Me.TimeOTPrice.Index,
                                               Me.TimeEtcPrice.Index,
                                               Me.TimeWeekPrice.Index,
                                               Me.TimeNightPrice.Index},
                                               "[*] 합계", "누계",
                                               Me.PayDivText.Index)
                    Case Else
                        '이 그룹에 대한 시간환산이 없다..
                End Select

            End If

            ' The stored setting and today are compared as formatted date text. Once the user
            ' answers yes, today is saved and the warning stays hidden until the date changes.
            If blnHelthLicEND And DF.fnFormatDate(My.Settings.SET_SHOW_HealthLic) < DF.fnFormatDate(Now) Then
                If mdCommonFunction.fnMessageBox(Quariza.DF.MessageType.Question, "보건증만기된 직원이 있습니다." + vbNewLine + tmpMemberName.TrimEnd(",") + vbNewLine + "오늘은 그만 보시겠습니까?") Then
                    My.Settings.SET_SHOW_HealthLic = DF.fnFormatDate(Now)
                End If
            End If

        Catch ex As Exception
            ' Errors are reported under the form caption and not rethrown, so a failed refresh
            ' leaves whatever rows were already added.
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            ' The cursor and edit flag are restored whether the rebuild succeeded or failed.
            Me.Cursor = Cursors.Default
            Me.blnBeginEditTF = False
        End Try

    End Sub


    ''' <summary>
    ''' Loads the company configuration for the search month into controls of pnlOptionDetail1. It
    ''' overwrites dtDataTable, so the grid's source table is replaced until the list is reloaded.
    ''' </summary>
    Private Sub fnUpdateRate()

        Dim dtrConfig As DataRow

        Me.Cursor = Cursors.WaitCursor
        Try
            ' In "yyyyMM01" the trailing "01" is literal text, so any start date maps to the first
            ' day of its month, in year-month-day digits.
            Me.dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_Company_Cfg_SELECT",
                                        New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                        New SqlParameter("@DateIdx", Me.dtpSearchDoDate.fnGetStartDate.ToString("yyyyMM01"))
                                        )
            If Me.dtDataTable.Rows.Count > 0 Then
                For Each dtrConfig In Me.dtDataTable.Rows
                    ' Each returned row is applied to the panel in turn.
                    DF.fnSetTextFromDataRow(dtrConfig, Me.pnlOptionDetail1)
                Next

            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub


#End Region


End Class
