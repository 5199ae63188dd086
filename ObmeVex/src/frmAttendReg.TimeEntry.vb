' Normalises start and end times typed or pasted into the attendance grid and works out the hours
' they cover. Edits come in through dgvList_KeyDown (Ctrl+V and Delete/Backspace), which writes
' each cell and then runs a recalculation chosen by column. For StartTime or EndTime it calls
' fnEndUpdateStartTime or fnEndUpdateEndTime to turn the text into HH:mm, then fnEndUpdateTime to
' fill TimeTerm, TimeBasic, TimeOT and TimeNight. Price and hour columns call fnEndUpdateTimeA
' instead when PayDiv is "A". Each touched row gets SelectTF set, and fnUpdateMoney(False) runs
' once after the whole key action if any handled column changed, while dgvDetail_CellBeginEdit
' records the edit's starting row, selected rows and text in form-level fields.
Option Explicit On

Imports System.Data.SqlClient

Imports Quariza.DF
Imports Quariza.ENU
Imports Quariza.Func
Imports Quariza.Sql
Partial Public Class frmAttendReg
    Inherits frm1MdiChildParentNew

    ''' <summary>
    ''' Turns the text entered for a start time into HH:mm in the row's StartTime cell, or into a
    ''' code picked from frmInputList. dtTargetDate only serves to build a date-and-time string for
    ''' IsDate and CDate; only the time part is stored. Each rule below works on the text left by
    ''' the one before, so their order matters.
    ''' </summary>
    Private Sub fnEndUpdateStartTime(dgvItem As DataGridViewRow, dtTargetDate As Date, strValue As String)
        Try
            With dgvItem
                ' Text for which IsNumeric(fnGetNumber(strValue, True)) is False takes the code
                ' path; everything else goes through the time rules further down.
                If IsNumeric(fnGetNumber(strValue, True)) = False Then
                    If strValue = "" Then
                        .Cells(Me.StartTime.Index).Value = ""
                    Else
                        '결근, 주휴, 연차, 유급, 무급
                        Dim frm As New frmInputList("A;결근,B;주휴,C;연차,E;유급,F;무급,G;주마감,G;파견,J;휴무,K;반차", strValue)
                        ' The dialog gets the typed text, so pasting such text into several
                        ' StartTime cells shows it once per cell. On OK the cell takes
                        ' frm.fnGetTarget; any other result empties the cell.
                        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                            .Cells(Me.StartTime.Index).Value = frm.fnGetTarget
                        Else
                            .Cells(Me.StartTime.Index).Value = ""
                        End If
                    End If
                Else
                    If strValue.Length = 0 Then
                        .Cells(Me.StartTime.Index).Value = ""
                    Else
                        ' One- or two-digit hours from 1 to 24 become whole hours: "9" becomes
                        ' "9:00" and is stored as 09:00. "0" is not changed here and falls through
                        ' to the minute rule below.
                        If strValue.Length > 0 AndAlso strValue.Length <= 2 AndAlso IsNumeric(strValue) Then
                            If CInt(strValue) > 0 And CInt(strValue) <= 24 Then
                                strValue = strValue & ":00"
                            End If
                        End If
                        ' First try: the text as it now stands, such as "9:00" or "14:30".
                        If IsDate(dtTargetDate.ToString("yyyy-MM-dd") & " " & strValue) Then
                            .Cells(Me.StartTime.Index).Value = CDate(dtTargetDate.ToString("yyyy-MM-dd") & " " & strValue).ToString("HH:mm")
                        Else
                            ' Bare digits are split into hours and minutes: "0830" becomes "08:30"
                            ' and "930" becomes "9:30". Digit strings of other lengths are left as
                            ' they are.
                            If strValue.Length = 4 AndAlso IsNumeric(strValue) Then
                                strValue = strValue.Substring(0, 2) & ":" & strValue.Substring(2, 2)
                            ElseIf strValue.Length = 3 AndAlso IsNumeric(strValue) Then
                                strValue = strValue.Substring(0, 1) & ":" & strValue.Substring(1, 2)
                            End If
                        End If
                        ' When the first try succeeded, strValue is unchanged and this test writes
                        ' the same value again.
                        If IsDate(dtTargetDate.ToString("yyyy-MM-dd") & " " & strValue) Then
                            .Cells(Me.StartTime.Index).Value = CDate(dtTargetDate.ToString("yyyy-MM-dd") & " " & strValue).ToString("HH:mm")
                        Else
                            ' A number from 0 to 60 that still does not parse is read as minutes,
                            ' joined to the current hour, or to the hour before when the clock's
                            ' minute is still below it. At 14:10, "45" gives 13:45; at 14:50 it
                            ' gives 14:45; at 00:10, "30" gives 23:30, since only the Hour of the
                            ' shifted time is used.
                            If IsNumeric(strValue) AndAlso (0 <= CInt(strValue) And CInt(strValue) <= 60) Then
                                Dim dtStartTime As Date = Now
                                If dtStartTime.Minute < CInt(strValue) Then
                                    dtStartTime = Now
                                    dtStartTime = dtStartTime.AddHours(-1)
                                    strValue = dtStartTime.Hour & ":" & strValue
                                Else
                                    dtStartTime = Now
                                    strValue = dtStartTime.Hour & ":" & strValue
                                End If
                            End If
                        End If

                        ' Text that got through every rule without parsing leaves the cell empty
                        ' rather than holding raw text.
                        If IsDate(dtTargetDate.ToString("yyyy-MM-dd") & " " & strValue) Then
                            .Cells(Me.StartTime.Index).Value = CDate(dtTargetDate.ToString("yyyy-MM-dd") & " " & strValue).ToString("HH:mm")
                        Else
                            .Cells(Me.StartTime.Index).Value = ""
                        End If
                    End If
                End If
                ' SelectTF is set even when the cell ends up empty, so every processed row is
                ' flagged.
                .Cells(Me.SelectTF.Index).Value = True
            End With
        Catch ex As Exception
            ' A failure is reported with the form's caption, and the cell keeps whatever was last
            ' written to it.
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Applies the same whole-hour, digit-split and minute rules as fnEndUpdateStartTime to the
    ''' EndTime cell, but with no code dialog: text that does not end up as a time empties the cell.
    ''' The end time is stored without a date; fnEndUpdateTime decides whether it falls on the next
    ''' day.
    ''' </summary>
    Private Sub fnEndUpdateEndTime(dgvItem As DataGridViewRow, dtTargetDate As Date, strValue As String)
        Try
            With dgvItem
                If strValue.Length > 0 AndAlso strValue.Length <= 2 AndAlso IsNumeric(strValue) Then
                    If CInt(strValue) > 0 And CInt(strValue) <= 24 Then
                        strValue = strValue & ":00"
                    End If
                End If
                If IsDate(dtTargetDate.ToString("yyyy-MM-dd") & " " & strValue) Then
                    .Cells(Me.EndTime.Index).Value = CDate(dtTargetDate.ToString("yyyy-MM-dd") & " " & strValue).ToString("HH:mm")
                Else
                    If strValue.Length = 4 AndAlso IsNumeric(strValue) Then
                        strValue = strValue.Substring(0, 2) & ":" & strValue.Substring(2, 2)
                    ElseIf strValue.Length = 3 AndAlso IsNumeric(strValue) Then
                        strValue = strValue.Substring(0, 1) & ":" & strValue.Substring(1, 2)
                    End If
                End If
                If IsDate(dtTargetDate.ToString("yyyy-MM-dd") & " " & strValue) Then
                    .Cells(Me.EndTime.Index).Value = CDate(dtTargetDate.ToString("yyyy-MM-dd") & " " & strValue).ToString("HH:mm")
                Else
                    If IsNumeric(strValue) AndAlso (0 <= CInt(strValue) And CInt(strValue) <= 60) Then
                        Dim dtStartTime As Date = Now
                        If dtStartTime.Minute < CInt(strValue) Then
                            dtStartTime = Now
                            dtStartTime = dtStartTime.AddHours(-1)
                            strValue = dtStartTime.Hour & ":" & strValue
                        Else
                            dtStartTime = Now
                            strValue = dtStartTime.Hour & ":" & strValue
                        End If
                    End If
                End If
                ' The length check keeps an empty input from being tested as the date alone, so
                ' empty input always clears EndTime instead of turning into a time.
                If strValue.Length > 0 AndAlso IsDate(dtTargetDate.ToString("yyyy-MM-dd") & " " & strValue) Then
                    .Cells(Me.EndTime.Index).Value = CDate(dtTargetDate.ToString("yyyy-MM-dd") & " " & strValue).ToString("HH:mm")
                Else
                    .Cells(Me.EndTime.Index).Value = ""
                End If
                ' As with the start time, the row is flagged even when EndTime is cleared.
                .Cells(Me.SelectTF.Index).Value = True
            End With
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Fills TimeTerm, TimeBasic, TimeOT and TimeNight for one row from its start and end times.
    ''' Both times are placed on the row's date; an end earlier than the start moves to the next day.
    ''' </summary>
    Private Sub fnEndUpdateTime(dgvItem As DataGridViewRow, dtTargetDate As Date)
        ' Nothing in StartTime, or in EndTime once StartTime has text, makes .ToString throw; the
        ' Catch then reports it before any hour cell is written.
        Try
            With dgvItem
                Dim dtStartBasic As Date = Now
                Dim dtStartTime As Date = Now
                Dim dtEndTime As Date = Now
                Dim tsDateTerm As TimeSpan   '근무시간
                Dim fltTimeTerm As Single = 0
                Dim fltTimeNight As Single = 0
                Dim fltTimeOT As Single = 0
                ' The absence code "결근" leaves every hour cell as it is. Any other code fails the
                ' date test below and lands in the Else branch, which clears the end time and the
                ' hours worked out from the times.
                If .Cells(Me.StartTime.Index).Value.ToString = "결근" Then
                    '현장부담으로 금액은 유지
                Else
                    ' Both cells must hold text that parses as a time on the row's date. Otherwise
                    ' the end time is cleared, and so are the hours, once worked out from the times
                    ' (TimeTerm holds a span); hours typed by hand on a row without times stay.
                    If .Cells(Me.StartTime.Index).Value.ToString.Length > 0 AndAlso .Cells(Me.EndTime.Index).Value.ToString.Length > 0 AndAlso
                    IsDate(dtTargetDate.ToString("yyyy-MM-dd") & " " & .Cells(Me.StartTime.Index).Value) AndAlso IsDate(dtTargetDate.ToString("yyyy-MM-dd") & " " & .Cells(Me.EndTime.Index).Value) Then

                        dtStartTime = CDate(dtTargetDate.ToString("yyyy-MM-dd") & " " & .Cells(Me.StartTime.Index).Value)
                        dtEndTime = CDate(dtTargetDate.ToString("yyyy-MM-dd") & " " & .Cells(Me.EndTime.Index).Value)
                        ' Start 22:00 and end 06:00 puts the end on the next day, a span of 8
                        ' hours. Equal times give a span of 0, not 24.
                        If dtEndTime < dtStartTime Then dtEndTime = dtEndTime.AddDays(1)
                        '근무시간
                        tsDateTerm = dtEndTime.Subtract(dtStartTime)
                        ' TotalHours passes through fnFormatComma (with 1 as its second argument)
                        ' and fnFormatInteger before it is kept as a Single; TimeTerm and the
                        ' break and overtime rules below all work on this value, not on the raw
                        ' span.
                        fltTimeTerm = fnFormatInteger(fnFormatComma(tsDateTerm.TotalHours, 1, False, False))
                        .Cells(Me.TimeTerm.Index).Value = fnFormatComma(fltTimeTerm, 1, False, False)
                        '기본
                        If fltTimeTerm > 4 Then fltTimeTerm = fltTimeTerm - 1 '휴게시간
                        ' The one-hour break is taken off only above 4 hours and only after
                        ' TimeTerm was written, so TimeTerm keeps the full span while TimeBasic
                        ' and TimeOT exclude the break. 10 hours gives TimeTerm 10, TimeBasic 8,
                        ' TimeOT 1; 4.5 gives 4.5, 3.5, 0; 4 gives 4, 4, 0.
                        If fltTimeTerm > 8 Then
                            .Cells(Me.TimeBasic.Index).Value = 8
                        Else
                            .Cells(Me.TimeBasic.Index).Value = fnFormatComma(fltTimeTerm, 1, False, False)
                        End If
                        '연장
                        If fltTimeTerm > 8 Then fltTimeOT = fltTimeTerm - 8
                        ' fltTimeOT stays 0 up to 8 hours, so TimeOT is always written and never
                        ' keeps an old value.
                        .Cells(Me.TimeOT.Index).Value = fnFormatComma(fltTimeOT, 1, False, False)
                        '야간
                        ' Night hours are the worked hours before 06:00 of the row's date and those
                        ' from 22:00 to 06:00 of the next day.
                        dtStartBasic = CDate(dtTargetDate.ToString("yyyy-MM-dd") & " 06:00")
                        ' Early window: from the start to 06:00 of the row's date, or to the end
                        ' if that is earlier; a start after 06:00 gives a negative span, which is
                        ' skipped. Start 04:00 and end 12:00 add 2 hours here.
                        tsDateTerm = If(dtEndTime < dtStartBasic, dtEndTime, dtStartBasic).Subtract(dtStartTime)
                        If tsDateTerm.TotalHours > 0 Then fltTimeNight = fltTimeNight + tsDateTerm.TotalHours
                        dtStartBasic = CDate(dtTargetDate.ToString("yyyy-MM-dd") & " 22:00")
                        ' Late window: from 22:00, or a later start, to 06:00 of the next day, or
                        ' an earlier end. Start 20:00 and end 02:00 next day: the early window is
                        ' negative and this one gives 02:00 minus 22:00, so TimeNight is 4.
                        tsDateTerm = If(dtEndTime < dtStartBasic.AddHours(8), dtEndTime, dtStartBasic.AddHours(8)).Subtract(If(dtStartTime > dtStartBasic, dtStartTime, dtStartBasic))
                        If tsDateTerm.TotalHours > 0 Then fltTimeNight = fltTimeNight + tsDateTerm.TotalHours
                        ' fltTimeTerm is reused for the night value; TimeBasic and TimeOT were
                        ' already written, so this does not change them.
                        fltTimeTerm = fnFormatInteger(fnFormatComma(fltTimeNight, 1, False, False))
                        .Cells(Me.TimeNight.Index).Value = fnFormatComma(fltTimeTerm, 1, False, False)
                    Else
                        .Cells(Me.EndTime.Index).Value = ""
                        If .Cells(Me.TimeTerm.Index).Value.ToString.Length > 0 Then
                            .Cells(Me.TimeTerm.Index).Value = ""
                            .Cells(Me.TimeBasic.Index).Value = ""
                            .Cells(Me.TimeOT.Index).Value = ""
                            .Cells(Me.TimeNight.Index).Value = ""
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try
    End Sub


    ''' <summary>
    ''' Runs when a dgvList cell enters edit mode and stores form-level state: the edited row in
    ''' intCurrRow, the row of each selected cell in arySelectRows, and the cell's value before
    ''' editing in strBeginText. Header cells, with a row index below 0, are ignored.
    ''' </summary>
    Private Sub dgvDetail_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvList.CellBeginEdit
        If e.RowIndex < 0 Then Exit Sub   '입력행외Exit
        intCurrRow = e.RowIndex
        arySelectRows.Clear()
        ' arySelectRows gets one entry per selected cell, so a row with several selected cells
        ' appears more than once.
        For Each dgvCell As DataGridViewCell In dgvList.SelectedCells
            arySelectRows.Add(dgvCell.RowIndex)
        Next
        ' A Nothing value is stored as an empty string, so strBeginText always holds text.
        If dgvList.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is Nothing Then
            strBeginText = ""
        Else
            strBeginText = dgvList.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        End If

    End Sub

    ''' <summary>
    ''' Handles Ctrl+V pasting and Delete/Backspace clearing on dgvList. Both paths write cells, set
    ''' SelectTF and run the recalculation for each handled column; blnDataChaged records whether
    ''' fnUpdateMoney(False) must run once at the end.
    ''' </summary>
    Private Sub dgvList_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvList.KeyDown
        Try
            Dim blnDataChaged As Boolean = False

            ' With Ctrl held, only V is handled; other Ctrl combinations do nothing here.
            If e.Control Then
                If e.KeyCode = Keys.V Then
                    Dim dtDoDate As Date
                    Dim strValue As String = ""
                    Dim blnEndDateSet As Boolean = False  '계산했는지 여부
                    If dgvList.SelectedCells.Count > 0 Then
                        ' Fill mode applies when more than one cell is selected and the clipboard,
                        ' after trailing whitespace and tabs are trimmed, holds a single line with
                        ' a single field: that value goes into every selected cell. Every other
                        ' case, including a single selected cell, uses the block paste in the Else
                        ' branch.
                        If dgvList.SelectedCells.Count > 1 And Windows.Forms.Clipboard.GetText.TrimEnd().Split(ControlChars.Cr).Length = 1 And Windows.Forms.Clipboard.GetText.TrimEnd(ControlChars.Tab).Split(ControlChars.Tab).Length = 1 Then
                            For Each dgvCell As DataGridViewCell In dgvList.SelectedCells
                                ' Only cells in a visible, editable column that are not read-only
                                ' themselves are filled; the rest are skipped.
                                If Windows.Forms.Clipboard.GetText Is Nothing = False _
                                AndAlso dgvList.Columns(dgvCell.ColumnIndex).Visible = True _
                                AndAlso dgvList.Columns(dgvCell.ColumnIndex).ReadOnly = False AndAlso dgvCell.ReadOnly = False Then
                                    strValue = Windows.Forms.Clipboard.GetText.Trim
                                    ' arySelectRows is rebuilt from all selected cells for each
                                    ' filled cell, and every selected row gets SelectTF set,
                                    ' including rows whose cells are skipped.
                                    arySelectRows.Clear()
                                    For Each dgvTarget As DataGridViewCell In dgvList.SelectedCells
                                        arySelectRows.Add(dgvTarget.RowIndex)
                                        dgvList.Rows(dgvTarget.RowIndex).Cells(Me.SelectTF.Index).Value = True
                                    Next
                                    '******************************************************************
                                    '해당동일계산
                                    dtDoDate = dgvList.Rows(dgvCell.RowIndex).Cells(Me.DoDate.Index).Value
                                    Select Case dgvCell.ColumnIndex
                                        Case Me.DefaultPriceOrg.Index, Me.GoodsPriceShow.Index, Me.PriceEtc.Index, Me.PriceCar.Index
                                            '주간
                                            blnDataChaged = True
                                            dgvCell.Value = strValue
                                            ' For price columns, rows with PayDiv "A" are
                                            ' recalculated by fnEndUpdateTimeA, except when the
                                            ' column is PriceEtc.
                                            If dgvList.Rows(dgvCell.RowIndex).Cells(Me.PayDiv.Index).Value = "A" _
                                            AndAlso Not Me.PriceEtc.Index = dgvCell.ColumnIndex Then
                                                fnEndUpdateTimeA(dgvList.Rows(dgvCell.RowIndex))
                                            End If
                                        Case Me.TimeBasic.Index, Me.TimeOT.Index, Me.TimeNight.Index, Me.TimeWeek.Index, Me.TimeEtc.Index
                                            dgvCell.Value = strValue
                                            If dgvList.Rows(dgvCell.RowIndex).Cells(Me.PayDiv.Index).Value = "A" _
                                            AndAlso Not Me.PriceEtc.Index = dgvCell.ColumnIndex Then
                                                fnEndUpdateTimeA(dgvList.Rows(dgvCell.RowIndex))
                                            End If
                                            ' Pasting into TimeWeek on a row with no start time
                                            ' puts the code "주휴", one of the fnEndUpdateStartTime
                                            ' dialog codes, into StartTime; Nothing is turned into
                                            ' "" first so ToString cannot fail.
                                            If Me.TimeWeek.Index = dgvCell.ColumnIndex Then
                                                If dgvList.Rows(dgvCell.RowIndex).Cells(Me.StartTime.Index).Value Is Nothing Then dgvList.Rows(dgvCell.RowIndex).Cells(Me.StartTime.Index).Value = ""
                                                If dgvList.Rows(dgvCell.RowIndex).Cells(Me.StartTime.Index).Value.ToString.Length = 0 Then dgvList.Rows(dgvCell.RowIndex).Cells(Me.StartTime.Index).Value = "주휴"
                                            End If
                                            blnDataChaged = True
                                        ' The start cell is not written directly here:
                                        ' fnEndUpdateStartTime stores the normalised value, and
                                        ' fnEndUpdateTime must run after it so the hours come from
                                        ' that value.
                                        Case Me.StartTime.Index
                                            '******************************************************************
                                            '해당동일계산
                                            fnEndUpdateStartTime(dgvList.Rows(dgvCell.RowIndex), dtDoDate, strValue)
                                            fnEndUpdateTime(dgvList.Rows(dgvCell.RowIndex), dtDoDate)
                                            blnDataChaged = True
                                        Case Me.EndTime.Index
                                            '******************************************************************
                                            '해당동일계산
                                            fnEndUpdateEndTime(dgvList.Rows(dgvCell.RowIndex), dtDoDate, strValue)
                                            fnEndUpdateTime(dgvList.Rows(dgvCell.RowIndex), dtDoDate)
                                            blnDataChaged = True
                                        Case Else
                                            '이외 처리없음
                                    End Select
                                End If
                            Next
                        Else '복수 복사붙여넣기 처리
                            ' Block paste lays the clipboard out from the top-left of the
                            ' selection, splitting rows on carriage returns and fields on tabs.
                            ' The wait cursor is restored in Finally, and a failure ends the paste
                            ' but still lets fnUpdateMoney run below for what was already changed.
                            Try
                                Me.Cursor = Cursors.WaitCursor

                                arySelectRows.Clear()
                                Dim strTarget As String = ""
                                Dim intStartRowIndex As Integer = 0    '시작, 끝 row, column index
                                Dim intTargetColumnIndex As Integer = 0
                                Dim intStartColumnIndex As Integer = 0
                                Dim blnCopied As Boolean = False  '붙여넣은적이 있는지
                                ' The anchor is the smallest row and the smallest column among the
                                ' selected cells, taken separately, so they need not come from the
                                ' same cell.
                                intStartRowIndex = dgvList.SelectedCells(0).RowIndex
                                intStartColumnIndex = dgvList.SelectedCells(0).ColumnIndex

                                For Each dgvCell As DataGridViewCell In dgvList.SelectedCells
                                    If intStartRowIndex > dgvCell.RowIndex Then intStartRowIndex = dgvCell.RowIndex
                                    If intStartColumnIndex > dgvCell.ColumnIndex Then intStartColumnIndex = dgvCell.ColumnIndex
                                Next
                                strTarget = Windows.Forms.Clipboard.GetText
                                ' Splitting on carriage returns leaves a line feed at the start of
                                ' each following row; the Trim on the row and on each field
                                ' removes it. Blank rows write nothing but still move on to the
                                ' next grid row.
                                For Each strTargetRow As String In strTarget.Split(ControlChars.Cr)
                                    intTargetColumnIndex = intStartColumnIndex
                                    blnCopied = False
                                    If strTargetRow.Trim.Length > 0 Then
                                        For Each strTargetColumn As String In strTargetRow.Split(ControlChars.Tab)
                                            With dgvList.Rows(intStartRowIndex)
                                                ' A field past the last column ends this clipboard
                                                ' row, and its remaining fields are dropped.
                                                If intTargetColumnIndex < dgvList.ColumnCount Then
                                                    ' A field aimed at a hidden or read-only column or
                                                    ' cell is dropped, not moved on, so the first field
                                                    ' is lost when the anchor column is not editable.
                                                    If dgvList.Columns(intTargetColumnIndex).Visible = True AndAlso dgvList.Columns(intTargetColumnIndex).ReadOnly = False AndAlso
                                                    .Cells(intTargetColumnIndex).ReadOnly = False Then
                                                        strValue = strTargetColumn.Trim
                                                        ' The raw text is written first; for StartTime and
                                                        ' EndTime the calls below replace it with the
                                                        ' normalised value.
                                                        .Cells(intTargetColumnIndex).Value = strValue
                                                        .Cells(Me.SelectTF.Index).Value = True
                                                        dtDoDate = .Cells(Me.DoDate.Index).Value
                                                        blnCopied = True
                                                        '******************************************************************
                                                        '해당동일계산
                                                        arySelectRows.Clear()
                                                        arySelectRows.Add(intStartRowIndex)
                                                        Select Case intTargetColumnIndex
                                                            Case Me.DefaultPriceOrg.Index, Me.GoodsPriceShow.Index, Me.PriceEtc.Index, Me.PriceCar.Index
                                                                '주간
                                                                blnDataChaged = True
                                                                .Cells(intTargetColumnIndex).Value = strValue
                                                                If .Cells(Me.PayDiv.Index).Value = "A" _
                                                                AndAlso Not Me.PriceEtc.Index = intTargetColumnIndex Then
                                                                    fnEndUpdateTimeA(dgvList.Rows(.Index))
                                                                End If
                                                            Case Me.TimeBasic.Index, Me.TimeOT.Index, Me.TimeNight.Index, Me.TimeWeek.Index, Me.TimeEtc.Index
                                                                '주간
                                                                If dgvList.Rows(.Index).Cells(Me.PayDiv.Index).Value = "A" _
                                                                AndAlso Not Me.PriceEtc.Index = intTargetColumnIndex Then
                                                                    fnEndUpdateTimeA(dgvList.Rows(.Index))
                                                                End If
                                                                If Me.TimeWeek.Index = intTargetColumnIndex Then
                                                                    If dgvList.Rows(.Index).Cells(Me.StartTime.Index).Value Is Nothing Then dgvList.Rows(.Index).Cells(Me.StartTime.Index).Value = ""
                                                                    If dgvList.Rows(.Index).Cells(Me.StartTime.Index).Value.ToString.Length = 0 Then dgvList.Rows(.Index).Cells(Me.StartTime.Index).Value = "주휴"
                                                                End If
                                                                blnDataChaged = True
                                                            Case Me.StartTime.Index
                                                                '******************************************************************
                                                                '해당동일계산
                                                                fnEndUpdateStartTime(dgvList.Rows(.Index), dtDoDate, strValue)
                                                                fnEndUpdateTime(dgvList.Rows(.Index), dtDoDate)
                                                                blnDataChaged = True
                                                            Case Me.EndTime.Index
                                                                '******************************************************************
                                                                '해당동일계산
                                                                fnEndUpdateEndTime(dgvList.Rows(.Index), dtDoDate, strValue)
                                                                fnEndUpdateTime(dgvList.Rows(.Index), dtDoDate)
                                                                blnDataChaged = True
                                                            Case Else
                                                                '이외 처리없음
                                                        End Select
                                                    End If
                                                Else
                                                    Exit For
                                                End If
                                                ' Moves to the next visible, editable column for the
                                                ' next field, so a hidden column 3 sends the field
                                                ' after column 2 to column 4. When none is left the
                                                ' loop ends with the index equal to ColumnCount, and
                                                ' the next field hits the Exit For above. Cell-level
                                                ' read-only is checked at the write, not here.
                                                For intInd As Integer = intTargetColumnIndex + 1 To dgvList.ColumnCount
                                                    intTargetColumnIndex = intInd
                                                    If intTargetColumnIndex < dgvList.ColumnCount AndAlso dgvList.Columns(intTargetColumnIndex).Visible = True AndAlso dgvList.Columns(intTargetColumnIndex).ReadOnly = False Then
                                                        Exit For
                                                    End If
                                                Next
                                            End With
                                        Next
                                    End If
                                    ' Each clipboard row goes to the next grid row; the paste
                                    ' stops at the last row instead of adding rows.
                                    intStartRowIndex = intStartRowIndex + 1
                                    If intStartRowIndex >= dgvList.Rows.Count Then Exit For
                                Next
                            Catch ex As Exception
                                FUNC_REPORT.fnErrorReport(Me.Text, ex)
                            Finally
                                Me.Cursor = Cursors.Default
                            End Try
                        End If
                    End If

                    Try
                        ' fnUpdateMoney(False) runs once for the whole paste and only when a
                        ' handled column changed; pasting into other columns writes the cell
                        ' without it.
                        If blnDataChaged = True Then fnUpdateMoney(False)
                    Catch ex As Exception
                        FUNC_REPORT.fnErrorReport(Me.Text, ex)
                    Finally
                    End Try
                End If
            Else
                ' Delete and Backspace act only with no modifier keys held.
                If e.Control = False And e.Alt = False And e.Shift = False Then
                    If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then
                        Dim dtDoDate As Date
                        For Each dgvCell As DataGridViewCell In dgvList.SelectedCells
                            ' Each selected cell that is not read-only is emptied, its row
                            ' flagged, and the same column dispatch runs with an empty value.
                            If dgvCell.ReadOnly = False Then
                                dgvCell.Value = ""
                                dgvList.Rows(dgvCell.RowIndex).Cells(Me.SelectTF.Index).Value = True
                                '******************************************************************
                                '해당동일계산
                                dtDoDate = dgvList.Rows(dgvCell.RowIndex).Cells(Me.DoDate.Index).Value
                                Select Case dgvCell.ColumnIndex
                                    Case Me.DefaultPriceOrg.Index, Me.GoodsPriceShow.Index, Me.PriceEtc.Index, Me.PriceCar.Index
                                        blnDataChaged = True
                                        '주간
                                        If dgvList.Rows(dgvCell.RowIndex).Cells(Me.PayDiv.Index).Value = "A" _
                                        AndAlso Not Me.PriceEtc.Index = dgvCell.ColumnIndex Then
                                            fnEndUpdateTimeA(dgvList.Rows(dgvCell.RowIndex))
                                        End If
                                    Case Me.TimeBasic.Index, Me.TimeOT.Index, Me.TimeNight.Index, Me.TimeWeek.Index, Me.TimeEtc.Index
                                        '주간
                                        If dgvList.Rows(dgvCell.RowIndex).Cells(Me.PayDiv.Index).Value = "A" _
                                        AndAlso Not Me.PriceEtc.Index = dgvCell.ColumnIndex Then
                                            fnEndUpdateTimeA(dgvList.Rows(dgvCell.RowIndex))
                                        End If
                                        blnDataChaged = True
                                    Case Me.StartTime.Index
                                        '******************************************************************
                                        '해당동일계산
                                        fnEndUpdateStartTime(dgvList.Rows(dgvCell.RowIndex), dtDoDate, "")
                                        ' Clearing a start time also empties the end time and the
                                        ' hours worked out from the times, because fnEndUpdateTime
                                        ' then finds the start empty and takes its Else branch.
                                        ' Pasting an absence code other than "결근" does the same.
                                        fnEndUpdateTime(dgvList.Rows(dgvCell.RowIndex), dtDoDate)
                                        blnDataChaged = True
                                    Case Me.EndTime.Index
                                        '******************************************************************
                                        '해당동일계산
                                        fnEndUpdateEndTime(dgvList.Rows(dgvCell.RowIndex), dtDoDate, "")
                                        ' An empty end time clears EndTime, and fnEndUpdateTime
                                        ' then also clears the hours worked out from the times.
                                        fnEndUpdateTime(dgvList.Rows(dgvCell.RowIndex), dtDoDate)
                                        blnDataChaged = True
                                    Case Else
                                        '이외 처리없음
                                End Select
                            End If
                        Next
                        ' As with paste, fnUpdateMoney(False) runs once after all selected cells
                        ' are cleared.
                        If blnDataChaged = True Then fnUpdateMoney(False)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors outside the block paste's own handler land here; cells already processed keep
            ' their new values, and fnUpdateMoney is skipped for that key press.
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub

End Class
