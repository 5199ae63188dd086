' Guesses which row of the spreadsheet in dgvExcel holds the column titles and which sheet column
' feeds each import field, and writes the guesses into row 0 of dgvColumn as 1-based column
' numbers. fnAutoColumn first picks a header row from where numeric data begins, falling back to
' rows with several dates or numbers. It then asks fnAutoColumnTextCount for exact title matches
' and fnAutoColumnTextCount2 for partial ones; both normalise cell text through
' fnRemoveSympleGoodsCompany. The chosen row lives in the form field intHeaderRowFrom, can move up
' once the goods-name column is known, and is used to detect a run of day-numbered date columns
' before the preview runs.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Quariza
Imports LandeTra
Partial Public Class frmEstimateRegByExcel
    Inherits frm1ShowDialogParent

    Private Sub fnAutoColumn()
        ' Despite its name, each slot counts the cells in that column that are numeric once commas
        ' and 원 are removed. VB sizes the array by its upper bound, so ColumnCount - 1 gives one
        ' slot per column.
        Dim intNotNumberCount(dgvExcel.ColumnCount - 1) As Integer
        Dim intCountedIndex As Integer = -1                            '-- 반복된 문자 수 중 최고수 칼럼
        Dim intCountedCount As Integer = -1                            '-- 반복된 문자열 중 최고수 순번
        Dim strFindingValue As String = ""
        Dim strCountingValue As String = ""                            '-- 체크중인 문자열
        Dim blnEquals As Boolean = False                              '-- 중복여부
        ' Reset to -1, the "no header found" marker that each later stage tests before trying the
        ' next fallback.
        intHeaderRowFrom = -1
        Try
            '-- 열별로 문자를 세자
            For intI As Integer = 0 To intNotNumberCount.Length - 1
                intNotNumberCount(intI) = 0
            Next
            For Each dgv As DataGridViewRow In dgvExcel.Rows
                If dgv.IsNewRow Then

                Else
                    For intI As Integer = 0 To dgvExcel.ColumnCount - 1
                        If dgv.Cells(intI).Value Is Nothing Then
                        Else
                            ' A value such as "1,200원" counts as numeric because the thousands
                            ' separators and the won sign are stripped first; cells holding
                            ' Nothing are never counted.
                            If IsNumeric(dgv.Cells(intI).Value.ToString().Replace(",", "").Replace("원", "")) Then
                                intNotNumberCount(intI) += 1
                            End If
                        End If
                    Next
                End If
            Next

            For intI As Integer = 0 To intNotNumberCount.Count - 1
                ' Strict less-than keeps the leftmost column on ties, so counts {3, 7, 7} pick
                ' index 1. With no numeric cells anywhere, column 0 is chosen with a count of 0.
                If intCountedCount < intNotNumberCount(intI) Then
                    intCountedCount = intNotNumberCount(intI)
                    intCountedIndex = intI
                End If
            Next

            '-- 숫자가 처음으로 들어있는 열 찾기
            For Each dgv As DataGridViewRow In dgvExcel.Rows
                If dgv.IsNewRow Then Continue For
                If dgv.Cells(intCountedIndex).Value Is Nothing Then Continue For
                If dgv.Cells(intCountedIndex).Value.ToString = "" Then Continue For
                '-- 숫자로 구성된 셀을 찾으면, 이전 셀을 취한다.
                If IsNumeric(dgv.Cells(intCountedIndex).Value.ToString.Replace(",", "").Replace("원", "")) And dgv.Index >= 1 Then
                    ' The header is taken as the row directly above the first numeric cell of that
                    ' column, but only when that row's cell in the same column is non-empty;
                    ' otherwise the scan moves on. Row 0 is never treated as data here because of
                    ' the Index >= 1 test.
                    If dgvExcel.Rows(dgv.Index - 1).Cells(intCountedIndex).Value Is Nothing Then
                        Continue For
                    Else
                        If dgvExcel.Rows(dgv.Index - 1).Cells(intCountedIndex).Value.ToString = "" Then
                            Continue For
                        Else
                            intHeaderRowFrom = dgv.Index - 1
                            Exit For
                        End If
                    End If
                End If
            Next
            ' First fallback: the earliest row with at least two cells that pass IsDate is itself
            ' treated as the header row.
            If intHeaderRowFrom < 0 Then
                intCountedIndex = 0
                For Each dgv As DataGridViewRow In dgvExcel.Rows
                    If dgv.IsNewRow Then Continue For
                    For intI As Integer = 0 To dgvExcel.Columns.Count - 1
                        If IsDate(dgv.Cells(intI).Value) Then
                            intCountedIndex += 1
                        End If
                    Next
                    If intCountedIndex > 1 Then
                        intHeaderRowFrom = dgv.Index
                        Exit For
                    Else
                        intCountedIndex = 0
                    End If
                Next
            End If

            ' Second fallback of the same shape: the earliest row with at least two numeric cells.
            ' intCountedIndex is reused as a per-row counter and reset to 0 after each failing
            ' row.
            If intHeaderRowFrom < 0 Then
                intCountedIndex = 0
                For Each dgv As DataGridViewRow In dgvExcel.Rows
                    If dgv.IsNewRow Then Continue For
                    For intI As Integer = 0 To dgvExcel.Columns.Count - 1
                        If IsNumeric(dgv.Cells(intI).Value) Then
                            intCountedIndex += 1
                        End If
                    Next
                    If intCountedIndex > 1 Then
                        intHeaderRowFrom = dgv.Index
                        Exit For
                    Else
                        intCountedIndex = 0
                    End If
                Next
            End If

            ' Without any header row, nothing in dgvColumn is changed and no preview is run.
            If intHeaderRowFrom < 0 Then Exit Sub



            ' Each entry is "field:titles". The part before the colon is the dgvColumn cell name,
            ' and the comma list after it holds the header titles that map to that field, tried in
            ' the listed order.
            Dim strColumnCandidate() As String = {"ReserveDate:납품일자,일자,일짜,납기일",
                            "GoodsCode:상품코드,코드",
                            "GoodsName:상품명,식품명,품명,품목명,품목이름",
                            "GoodsStd:규격",
                            "UnitText:단위,포장단위",
                            "GoodsCount:수량,발주수량",
                            "GoodsPriceOrder:예상단가,발주단가,단가",
                            "SchoolName:학교,발주처명,납품처,학교이름",
                            "MemberName:발주처",
                            "DetailMemo:비고",
                            "FoodGroup:메뉴분류",
                            "FoodName:메뉴명,메뉴,식단",
                            "GoodsCompany:제조사,제조원",
                            "Nation:원산지",
                            "GoodsMemo:식품설명,적요"}

            For intI As Integer = 0 To strColumnCandidate.Count - 1
                ' Exact matches come first. The cell receives a 1-based column number as a string,
                ' or an empty string when no title matched.
                dgvColumn.Rows(0).Cells(strColumnCandidate(intI).Split(":")(0)).Value = fnAutoColumnTextCount(intHeaderRowFrom, strColumnCandidate(intI))
            Next

            '-- 열조정에서 해당되는 항목을 찾아내지 못했다면, 항목명이 들어있는 열을 찾아서 지정한다.
            For intI As Integer = 0 To strColumnCandidate.Count - 1
                ' This second pass runs only for fields still empty. Its result is dropped when
                ' any of the first intI cells of the mapping row, compared by position, already
                ' holds the same column number.
                If dgvColumn.Rows(0).Cells(strColumnCandidate(intI).Split(":")(0)).Value.ToString.Length = 0 Then
                    strCountingValue = fnAutoColumnTextCount2(intHeaderRowFrom, strColumnCandidate(intI))
                    blnEquals = False
                    For intJ As Integer = 0 To intI - 1
                        If dgvColumn.Rows(0).Cells(intJ).Value.ToString = strCountingValue Then
                            '-- 이미 해당열이 지정된 열이면 중복무시
                            blnEquals = True
                            Exit For
                        End If
                    Next
                    If blnEquals = False Then
                        dgvColumn.Rows(0).Cells(strColumnCandidate(intI).Split(":")(0)).Value = strCountingValue
                    End If
                End If
            Next


            '-- 제품명으로 지정된 열에서 제품명이 존재하는 제일 첫번째 열을 찾아서 첫줄로 삼는다.
            If dgvColumn.Rows(0).Cells("GoodsName").Value <> "" Then
                ' The goods-name mapping is read as a column number from the part before any
                ' comma.
                strCountingValue = dgvColumn.Rows(0).Cells("GoodsName").Value
                If IsNumeric(strCountingValue.Split(",")(0)) Then
                    ' Walks from the header row up to row 0 and does not stop on a match, because
                    ' Exit For leaves only the title loop. The topmost row whose goods-name cell
                    ' equals a goods-name title becomes the header row; for example, matches at
                    ' rows 4 and 1 leave intHeaderRowFrom at 1.
                    For intI As Integer = intHeaderRowFrom To 0 Step -1
                        With dgvExcel.Rows(intI)
                            If .IsNewRow Then Continue For
                            ' Index 2 is the GoodsName entry of strColumnCandidate, so reordering
                            ' that list changes which titles are used here.
                            For Each strFindGoodsName As String In strColumnCandidate(2).Split(":")(1).Split(",")
                                '-- 제품명이 적혀진 칼럼이면, 그것부터 최상줄부터 찾는다.
                                If .Cells(CInt(strCountingValue.Split(",")(0)) - 1).Value Is Nothing Then Continue For
                                ' Uses the same normalisation as the title search: symbols become
                                ' spaces and all spaces are removed, then the text is compared
                                ' ignoring case.
                                strFindingValue = fnRemoveSympleGoodsCompany(.Cells(CInt(strCountingValue.Split(",")(0)) - 1).Value.ToString(), " ").Replace(" ", "")
                                If strFindingValue.Length = 0 Then Continue For
                                If strFindingValue.ToUpper = strFindGoodsName.ToUpper Then
                                    intHeaderRowFrom = intI
                                    Exit For
                                Else
                                    Continue For
                                End If
                            Next
                        End With
                    Next
                End If
            End If


            '-- 납기일자
            If dgvColumn.Rows(0).Cells("ReserveDate").Value = "" Then
                ' Date fallback for when no ReserveDate title was found: a sheet laid out with one
                ' column per day is recognised from its header row.
                Dim intColIndex As Integer = 0
                Dim intColIndex2 As Integer = 0
                Dim strCountingValue3 As String = ""
                ' Counts header cells whose text, once /, 년, 월, 일 and . are turned into "-", gives
                ' a numeric value from fnGetSplit for "-" and index 0. At least three such cells
                ' are needed.
                For intI As Integer = 0 To dgvExcel.Columns.Count - 1
                    strCountingValue3 = dgvExcel.Rows(intHeaderRowFrom).Cells(intI).Value.ToString
                    strCountingValue3 = strCountingValue3.Replace("/", "-").Replace("년", "-").Replace("월", "-").Replace("일", "-").Replace(".", "-")
                    If IsNumeric(fnGetSplit(strCountingValue3, "-", 0)) Then
                        intColIndex += 1
                    End If
                Next
                If intColIndex >= 3 Then
                    intColIndex = -1
                    intColIndex2 = -1
                    Dim blnFound As Boolean
                    ' Scans right to left. intColIndex2 keeps the rightmost cell whose leading
                    ' number is 1 to 31, and intColIndex follows leftwards to the last such cell.
                    ' After the run has begun, the first non-empty cell that fails ends the scan,
                    ' while empty cells are passed over.
                    For intI As Integer = dgvExcel.Columns.Count - 1 To 0 Step -1
                        strCountingValue3 = dgvExcel.Rows(intHeaderRowFrom).Cells(intI).Value.ToString()
                        strCountingValue3 = strCountingValue3.Replace("/", "-").Replace("년", "-").Replace("월", "-").Replace("일", "-").Replace(".", "-")
                        If IsNumeric(fnGetSplit(strCountingValue3, "-", 0)) AndAlso (CInt(fnGetSplit(strCountingValue3, "-", 0)) > 0 And CInt(fnGetSplit(strCountingValue3, "-", 0)) < 32) Then
                            If intColIndex2 < 0 Then intColIndex2 = intI
                            intColIndex = intI
                        Else
                            If dgvExcel.Rows(intHeaderRowFrom).Cells(intI).Value.ToString.Length > 0 Then
                                If intColIndex2 >= 0 Then
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                    ' Worked example: day headers in 0-based columns 4 to 9 give intColIndex 4 and
                    ' intColIndex2 9, stored as "5~10". A run that reaches column 0 gives
                    ' intColIndex 0 and leaves ReserveDate empty.
                    If intColIndex2 > 0 And intColIndex > 0 Then
                        dgvColumn.Rows(0).Cells("ReserveDate").Value = (intColIndex + 1) & "~" & (intColIndex2 + 1)
                        If dgvColumn.Rows(0).Cells("SchoolName").Value <> "" Then
                            ' An existing SchoolName mapping is kept only when its header cell
                            ' contains one of 학교, 발주처명, 납품처 or 학교이름. Otherwise it is cleared so
                            ' that the search below runs.
                            If IsNumeric(dgvColumn.Rows(0).Cells("SchoolName").Value) AndAlso CInt(dgvColumn.Rows(0).Cells("SchoolName").Value) <= dgvExcel.Columns.Count Then
                                blnFound = False
                                If InStr(dgvExcel.Rows(intHeaderRowFrom).Cells(CInt(dgvColumn.Rows(0).Cells("SchoolName").Value) - 1).Value.ToString, "학교") > 0 Then
                                    blnFound = True
                                End If
                                If blnFound = False Then
                                    If InStr(dgvExcel.Rows(intHeaderRowFrom).Cells(CInt(dgvColumn.Rows(0).Cells("SchoolName").Value) - 1).Value.ToString, "발주처명") > 0 Then
                                        blnFound = True
                                    End If
                                End If
                                If blnFound = False Then
                                    If InStr(dgvExcel.Rows(intHeaderRowFrom).Cells(CInt(dgvColumn.Rows(0).Cells("SchoolName").Value) - 1).Value.ToString, "납품처") > 0 Then
                                        blnFound = True
                                    End If
                                End If
                                If blnFound = False Then
                                    If InStr(dgvExcel.Rows(intHeaderRowFrom).Cells(CInt(dgvColumn.Rows(0).Cells("SchoolName").Value) - 1).Value.ToString, "학교이름") > 0 Then
                                        blnFound = True
                                    End If
                                End If
                                If blnFound = False Then
                                    dgvColumn.Rows(0).Cells("SchoolName").Value = ""
                                End If
                            End If

                        End If
                        '-- 학교명이 없으면, 제품명 순번에서 앞의 행들에서 해당 값이 문자로 구성된 문자열을 찾아낸다.
                        If dgvColumn.Rows(0).Cells("SchoolName").Value = "" Then

                            ' Looks only at rows above the header row, from the top down. It
                            ' stores the text of the first cell containing 학교 itself rather than a
                            ' column number, and stops at the header row or at the first hit.
                            For Each dgv As DataGridViewRow In dgvExcel.Rows
                                If dgv.Index < intHeaderRowFrom Then
                                    '-- 학교문자열을 찾는다.
                                    For intJ As Integer = 0 To dgvExcel.Columns.Count - 1
                                        If InStr(dgv.Cells(intJ).Value.ToString, "학교") > 0 Then
                                            dgvColumn.Rows(0).Cells("SchoolName").Value = dgv.Cells(intJ).Value.ToString
                                            Exit For
                                        End If
                                    Next
                                Else
                                    Exit For
                                End If
                                If dgvColumn.Rows(0).Cells("SchoolName").Value <> "" Then Exit For
                            Next

                        End If
                    End If

                End If
            End If

            ' The mapping row's open cell editor (EditOnEnter) still shows the value from before the
            ' fields were set; it takes them, or leaving the row writes the old text back.
            dgvColumn.RefreshEdit()
            '-- 열 조정 끝나면 미리보기 실시
            fnPreview(False)
        Catch ex As Exception
            ' Any exception is reported with the form's caption and skips whatever remained,
            ' including the preview.
            fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub


    ''' <summary>
    ''' Returns, as a string, the 1-based column number of the first cell whose normalised text
    ''' exactly equals one of the titles in strFindText, searching from intHeaderRowIndex up to row
    ''' 0. Within a row, the titles are tried in the listed order and each one across the columns
    ''' from left to right. So a nearer row beats a row above it, and an earlier title beats a later
    ''' one. With "GoodsName:상품명,식품명,품명" and a header cell "품 명" at index 2, the result is "3". The
    ''' result is empty when nothing matches.
    ''' </summary>
    Private Function fnAutoColumnTextCount(ByVal intHeaderRowIndex As Integer, ByVal strFindText As String) As String
        Dim strResult As String = ""
        Dim intCountedIndex As Integer = -1
        Dim intCountedCount As Integer = -1
        Dim intNotNumberCount(dgvExcel.ColumnCount - 1) As Integer

        Dim strCountingValue As String = ""                            '-- 체크중인 문자열

        For intI As Integer = 0 To intNotNumberCount.Length - 1
            intNotNumberCount(intI) = 0
        Next

        '-- 윗줄부터 재검색
        For intJ As Integer = intHeaderRowIndex To 0 Step -1
            With dgvExcel.Rows(intJ)
                If .IsNewRow Then Continue For

                ' strFindText must contain a colon, because only the part after it is split into
                ' titles.
                For Each strFindGoodsName As String In strFindText.Split(":")(1).Split(",")

                    For intI As Integer = 0 To dgvExcel.ColumnCount - 1
                        If .Cells(intI).Value Is Nothing Then
                        Else
                            strCountingValue = fnRemoveSympleGoodsCompany(.Cells(intI).Value.ToString, " ").Replace(" ", "")
                            If strCountingValue.Length > 0 Then
                                If (strCountingValue).ToUpper = (strFindGoodsName).ToUpper Then
                                    ' The integer becomes text on assignment, and Length > 0 then
                                    ' serves as the found flag for both outer loops.
                                    strResult = intI + 1
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                    If strResult.Length > 0 Then Exit For
                Next

            End With
            If strResult.Length > 0 Then Exit For
        Next
        Return strResult
    End Function
    ''' <summary>
    ''' Partial-match variant of fnAutoColumnTextCount: a cell matches when its normalised text
    ''' contains a title anywhere, ignoring case. The loops are nested the other way round, so
    ''' within a row the leftmost matching column wins whichever title hit it. For example,
    ''' "발주수량(개)" normalises to "발주수량개", which contains "수량", so the GoodsCount search returns that
    ''' column.
    ''' </summary>
    Private Function fnAutoColumnTextCount2(ByVal intHeaderRowIndex As Integer, ByVal strFindText As String) As String
        Dim strResult As String = ""
        Dim intCountedIndex As Integer = -1
        Dim intCountedCount As Integer = -1
        Dim intNotNumberCount(dgvExcel.ColumnCount - 1) As Integer

        Dim strCountingValue As String = ""                            '-- 체크중인 문자열

        For intI As Integer = 0 To intNotNumberCount.Length - 1
            intNotNumberCount(intI) = 0
        Next

        '-- 윗줄부터 재검색
        For intJ As Integer = intHeaderRowIndex To 0 Step -1
            With dgvExcel.Rows(intJ)
                If .IsNewRow Then Continue For
                For intI As Integer = 0 To dgvExcel.ColumnCount - 1
                    If .Cells(intI).Value Is Nothing Then
                    Else
                        strCountingValue = fnRemoveSympleGoodsCompany(.Cells(intI).Value.ToString, " ").Replace(" ", "")
                        If strCountingValue.Length > 0 Then
                            For Each strFindGoodsName As String In strFindText.Split(":")(1).Split(",")
                                If InStr(strCountingValue.ToUpper, (strFindGoodsName).ToUpper) > 0 Then
                                    strResult = intI + 1
                                    Exit For
                                End If
                            Next
                            If strResult.Length > 0 Then Exit For

                        End If
                    End If
                Next
            End With
            If strResult.Length > 0 Then Exit For
        Next
        Return strResult
    End Function

    ''' <summary>
    ''' Replaces every listed symbol with strChangeTo and returns the result. Callers pass a space
    ''' and then delete all spaces, so "A-B (1)" becomes "A B  1 " and finally "AB1".
    ''' </summary>
    Private Function fnRemoveSympleGoodsCompany(ByVal strTarget As String, Optional ByVal strChangeTo As String = " ") As String
        ' vbCrLf comes before vbLf in the list, so a CRLF pair is replaced as one unit before lone
        ' line feeds are handled. A lone carriage return is not in the list.
        Dim strSympleMark As String() = {"-", ".", "/", "|", ",", "'", """", "(", ")", "{", "}", "[", "]", "<", ">", "_", "#", vbCrLf, vbTab, vbLf, ":", ";"}
        For Each strSymple As String In strSympleMark
            strTarget = strTarget.Replace(strSymple, strChangeTo)
        Next
        Return strTarget
    End Function

End Class
