' Matches the rows of dgvBidDetail to goods records, then saves the result and closes the dialog.
' Auto matching asks a stored procedure for candidates for each unmatched row. Manual matching
' opens the search dialog held in frm and copies the chosen goods into every row with the same
' item key. A GoodsIdx of 0 marks a row as unmatched, and matching, unmatching and saving all test
' that value. After any change to the match or price cells, fnUpdateMoney is called, and btnSave2
' exposes its outcome through the public getters at the end of the class.
Imports System.Data.SqlClient
Imports Quariza

Partial Public Class frmEstimateRegByExcel
    Inherits ObmeVex.frm1ShowDialogParent

    ''' <summary>
    ''' Reads a cell of dgvExcel by column name and falls back to strDefault when the column is
    ''' absent or the cell holds Nothing. A DBNull cell is not Nothing, so it comes back as the
    ''' empty string from DBNull's ToString.
    ''' </summary>
    Private Function fnGetGirdValue(strKey As String, intRowIndex As Integer, Optional strDefault As String = "") As String
        If dgvExcel.Columns.Contains(strKey) = True Then
            If dgvExcel.Rows(intRowIndex).Cells(strKey).Value IsNot Nothing Then
                Return dgvExcel.Rows(intRowIndex).Cells(strKey).Value.ToString()
            Else
                Return strDefault
            End If
        Else
            Return strDefault
        End If
    End Function

    '------------------------------------------------ Click Function
    ' 자동매칭
    Private Sub btnAutoMatching_Click(sender As Object, e As EventArgs) Handles btnAutoMatching.Click
        ' intOkCount counts filled rows for the final message. intPrdtPrice is an Integer, so the
        ' GoodsPriceShow value is converted to a whole number when it is assigned.
        Dim intOkCount As Integer = 0, strKeyword As String = "", intPrdtPrice As Integer = 0
        Dim i As Integer
        Dim dt1 As DateTime
        Try
            Me.Cursor = Cursors.WaitCursor
            For Each dgvRow As DataGridViewRow In dgvBidDetail.Rows
                ' Only rows still unmatched (GoodsIdx = 0) are looked up, so rows matched earlier,
                ' by hand or automatically, are left as they are.
                If dgvRow.Cells(Me.GoodsIdx.Index).Value = 0 Then
                    '입력된 날짜가 있으면 입력일, 없으면 +1개월
                    If IsDate(dgvRow.Cells(Me.ReserveDate.Index).Value) = True Then dt1 = CDate(dgvRow.Cells(Me.ReserveDate.Index).Value) Else dt1 = dtpDoDate.Value.AddMonths(1)

                    ' Sends the row's bid name, memo, standard and unit, together with the
                    ' company, member and target date, to the matching procedure. The result
                    ' replaces the form-level dtDataTable on every row.
                    dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_Do_OrderExcel_Detail_SELECT_FOR_Matching", {
                                                New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                New SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
                                                New SqlParameter("@GoodsName", dgvRow.Cells(Me.BidGoodsName.Index).Value),
                                                New SqlParameter("@GoodsMemo", dgvRow.Cells(Me.BidGoodsMemo.Index).Value),
                                                New SqlParameter("@GoodsStd", dgvRow.Cells(Me.BidGoodsStd.Index).Value),
                                                New SqlParameter("@UnitText", dgvRow.Cells(Me.Unit.Index).Value),
                                                New SqlParameter("@TargetDate", dt1)})

                    '합친 품명으로 비교
                    If dtDataTable.Rows.Count > 0 Then
                        ' Builds the row's key as the trimmed name/memo/std/unit joined by "/".
                        ' For example, "Rice ", "white", "10kg", "bag" gives
                        ' "Rice/white/10kg/bag".
                        strKeyword = dgvRow.Cells(Me.BidGoodsName.Index).Value.ToString().Trim() & "/" & dgvRow.Cells(Me.BidGoodsMemo.Index).Value.Trim & "/" & dgvRow.Cells(Me.BidGoodsStd.Index).Value.Trim & "/" & dgvRow.Cells(Me.Unit.Index).Value.Trim

                        ' Only the first DataRow returned is applied, because the Exit For after
                        ' the inner loop leaves this loop after one pass.
                        For Each dr As DataRow In dtDataTable.Rows
                            ' The scan starts at the row's own index, so the first comparison is
                            ' the row against its own key. Once the row is filled, GoodsIdx is no
                            ' longer 0 and the later iterations change nothing.
                            For i = dgvRow.Index To dgvBidDetail.Rows.Count - 1
                                If dgvRow.Cells(Me.GoodsIdx.Index).Value = 0 Then

                                    If strKeyword = dgvBidDetail.Rows(i).Cells(Me.BidGoodsName.Index).Value.Trim & "/" & dgvBidDetail.Rows(i).Cells(Me.BidGoodsMemo.Index).Value.Trim & "/" & dgvBidDetail.Rows(i).Cells(Me.BidGoodsStd.Index).Value.Trim & "/" & dgvBidDetail.Rows(i).Cells(Me.Unit.Index).Value.Trim Then

                                        intOkCount += 1
                                        dgvRow.Cells(Me.MatchTF.Index).Value = "자동"
                                        dgvRow.Cells(Me.GoodsCompany.Index).Value = dr("GoodsCompany")
                                        dgvRow.Cells(Me.CompanyNickName.Index).Value = dr("CompanyNickName")
                                        dgvRow.Cells(Me.GoodsName.Index).Value = dr("GoodsName")
                                        dgvRow.Cells(Me.GoodsStd.Index).Value = dr("GoodsStd")
                                        dgvRow.Cells(Me.UnitText.Index).Value = dr("UnitText")
                                        dgvRow.Cells(Me.GoodsIdx.Index).Value = dr("GoodsIdx")
                                        dgvRow.Cells(Me.Nation.Index).Value = dr("Nation")
                                        dgvRow.Cells(Me.BidUnitExchangeText.Index).Value = dr("UnitExchangeText")
                                        dgvRow.Cells(Me.BidUnitExchangeX.Index).Value = dr("UnitExchangeX")
                                        dgvRow.Cells(Me.BidUnitExchangeD.Index).Value = dr("UnitExchangeD")
                                        ' The exchange price is GoodsPriceShow × UnitExchangeX ÷
                                        ' UnitExchangeD, and the line price is that value ×
                                        ' GoodsCount. For example, 1000 × 1 ÷ 2 = 500, and 500 × 3
                                        ' = 1500.
                                        intPrdtPrice = dr("GoodsPriceShow")
                                        dgvRow.Cells(Me.GoodsPriceShow.Index).Value = intPrdtPrice
                                        dgvRow.Cells(Me.PriceExchange.Index).Value = intPrdtPrice * dr("UnitExchangeX") / dr("UnitExchangeD")
                                        dgvRow.Cells(Me.GoodsPrice.Index).Value = dgvRow.Cells(Me.PriceExchange.Index).Value * dgvRow.Cells(Me.GoodsCount.Index).Value

                                    End If
                                End If
                            Next
                            Exit For
                        Next
                    End If
                End If
            Next
            ' Totals are refreshed once, after all rows are filled, rather than once per row.
            fnUpdateMoney()
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
        ' Sits outside the Try, so the count message also appears after an error. It then reports
        ' however many rows were filled before the failure.
        MsgBox("자동 매칭 " & intOkCount & "건이 완료되었습니다.", MsgBoxStyle.Information)
    End Sub


    ' 매칭하기 버튼
    Private Sub btnMatching_Click(sender As Object, e As EventArgs) Handles btnMatching.Click
        ' 일치하는 상품 검색
        Call sbMatching("")
    End Sub


    ' 선택한 행의 상품 검색 후 매칭
    Private Sub sbMatching(strKeyword As String)
        ' Manual matching works on the current row, so without one there is nothing to search for.
        If Me.dgvBidDetail.CurrentRow Is Nothing OrElse Me.dgvBidDetail.CurrentRow.Index < 0 Then
            MsgBox("매칭 대상 식품을 선택하여 주세요.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim dtReserve As DateTime
        Dim strKeyFrom As String = ""
        Dim strKeyTo As String = ""
        Dim blnAskTF As Boolean = False
        Dim blnChangeAllTF As Boolean = False
        Dim strWord As String = ""
        Dim strSearch As String = strKeyword
        Dim strMainWord As String = ""
        Dim strSubWord As String = ""
        Dim strSchoolName As String = ""
        Dim sngCount As Single = 0
        Dim intPrice As Integer = 0
        Try
            ' Uses the row's ReserveDate when it parses as a date; otherwise the date is one month
            ' after dtpDoDate. The same rule is used by auto matching.
            If IsDate(dgvBidDetail.CurrentRow.Cells(Me.ReserveDate.Index).Value) = True Then dtReserve = CDate(dgvBidDetail.CurrentRow.Cells(Me.ReserveDate.Index).Value) Else dtReserve = dtpDoDate.Value.AddMonths(1)
            ' Reads the quantity through DF.fnGetNumber and converts it to Single.
            sngCount = CSng(DF.fnGetNumber(CStr(dgvBidDetail.CurrentRow.Cells(Me.GoodsCount.Index).Value), True))
            If dgvBidDetail.CurrentRow.Cells(Me.SchoolName.Index).Value IsNot Nothing Then strSchoolName = dgvBidDetail.CurrentRow.Cells(Me.SchoolName.Index).Value.ToString()

            ' Splits the keyword into a main word and sub words. "a/b c" gives main "a" and sub
            ' "b,c". "apple red big" becomes "apple,red,big", giving main "apple" and sub
            ' "red,big".
            strSearch = strSearch.Trim()
            strSearch = strSearch.Replace(" ", ",")
            If strSearch.Split("/"c).Length > 1 Then
                strMainWord = strSearch.Split("/"c)(0)
                strSubWord = strSearch.Replace(strMainWord & "/", "")
                strSearch = strSubWord
            End If
            If strMainWord.Length = 0 Then
                strMainWord = strSearch.Split(","c)(0)
                strSubWord = strSearch.Replace(strMainWord & ",", "")
                strSearch = strSubWord
            End If
            ' A single word such as "apple" leaves sub equal to main, because Replace finds no
            ' "apple," to remove, so the sub search is cleared. The button passes "", which gives
            ' an empty main and sub and takes this path as well.
            If strSubWord = strMainWord Then strSearch = ""

            '중복 단어 제거
            strSubWord = ""
            ' Removes repeated words while keeping their first order: "red,red,big" becomes
            ' "red,big". Empty pieces produced by doubled commas are skipped.
            For Each strWord In strSearch.Split(","c)
                If strWord.Length > 0 Then
                    If Not strSubWord.Split(","c).Contains(strWord) Then strSubWord = strSubWord & strWord & ","
                End If
            Next
            strSubWord = strSubWord.TrimEnd(","c)

            ' Prepares the search dialog with the sub words, main word, date and strGroupDiv. Its
            ' result decides whether to move to another row, apply a match, or restore the cell.
            frm.fnNew(strSubWord, strMainWord, dtReserve, strGroupDiv)
            Select Case frm.ShowDialog()
                Case Windows.Forms.DialogResult.No
                    '이전 행
                    For intRow As Integer = dgvBidDetail.CurrentRow.Index - 1 To 0 Step -1
                        DF.fnGridViewCellSelect(dgvBidDetail, Me.GoodsName.Index, intRow)
                        fnUpdateTopText()
                        sbMatching(dgvBidDetail.CurrentRow.Cells(Me.BidGoodsName.Index).Value.ToString().Split(" "c)(0).Split("/"c)(0))
                        Exit For
                    Next
                Case Windows.Forms.DialogResult.Yes
                    '다음 행
                    For intRow As Integer = dgvBidDetail.CurrentRow.Index + 1 To dgvBidDetail.Rows.Count - 1
                        DF.fnGridViewCellSelect(dgvBidDetail, Me.GoodsName.Index, intRow)
                        fnUpdateTopText()
                        sbMatching(dgvBidDetail.CurrentRow.Cells(Me.BidGoodsName.Index).Value.ToString().Split(" "c)(0).Split("/"c)(0))
                        Exit For
                    Next
                Case Windows.Forms.DialogResult.OK
                    ' OK takes the goods row the dialog selected. The current row's GoodsIdx is
                    ' set to 0 first, so it is always overwritten without triggering the prompt
                    ' for already-matched rows.
                    Dim drGoods As DataGridViewRow = frm.fnGetGoodsInfo()
                    With dgvBidDetail.CurrentRow
                        .Cells(Me.GoodsIdx.Index).Value = 0
                        ' This key joins the raw cell values without trimming, unlike the trimmed
                        ' key used by auto matching. Rows whose cells differ only by surrounding
                        ' spaces therefore do not match here.
                        strKeyFrom = .Cells(Me.BidGoodsName.Index).Value & "/" & .Cells(Me.BidGoodsMemo.Index).Value & "/" & .Cells(Me.BidGoodsStd.Index).Value & "/" & .Cells(Me.Unit.Index).Value
                    End With

                    '같은 품목 모두 매칭
                    For intRow As Integer = 0 To dgvBidDetail.Rows.Count - 1
                        With dgvBidDetail.Rows(intRow)
                            strKeyTo = dgvBidDetail.Rows(intRow).Cells(Me.BidGoodsName.Index).Value & "/" & dgvBidDetail.Rows(intRow).Cells(Me.BidGoodsMemo.Index).Value & "/" & dgvBidDetail.Rows(intRow).Cells(Me.BidGoodsStd.Index).Value & "/" & dgvBidDetail.Rows(intRow).Cells(Me.Unit.Index).Value
                            If strKeyFrom = strKeyTo Then
                                If .Cells(Me.GoodsIdx.Index).Value <> 0 Then
                                    ' The question about replacing existing matches is asked at
                                    ' most once per apply, and the answer holds for all later rows
                                    ' with the same key.
                                    If blnAskTF = False Then
                                        blnAskTF = True
                                        If MsgBox("이미 매칭한 상품을 현재 상품으로 모두 변경하시겠습니까?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then blnChangeAllTF = True
                                    End If
                                End If

                                If .Cells(Me.GoodsIdx.Index).Value = 0 Or blnChangeAllTF Then
                                    .Cells(Me.MatchTF.Index).Value = "수동"
                                    .Cells(Me.GoodsCompany.Index).Value = drGoods.Cells("GoodsCompany").Value
                                    .Cells(Me.GoodsName.Index).Value = drGoods.Cells("GoodsName").Value
                                    .Cells(Me.GoodsStd.Index).Value = drGoods.Cells("GoodsStd").Value
                                    .Cells(Me.UnitText.Index).Value = drGoods.Cells("UnitText").Value
                                    .Cells(Me.GoodsIdx.Index).Value = drGoods.Cells("GoodsIdx").Value
                                    .Cells(Me.Nation.Index).Value = drGoods.Cells("Nation").Value
                                    ' A manual match resets the unit exchange to 1/1, so the
                                    ' exchange price equals the price the dialog returns. The line
                                    ' price is that price × GoodsCount, for example 800 × 5 =
                                    ' 4000.
                                    .Cells(Me.BidUnitExchangeText.Index).Value = ""
                                    .Cells(Me.BidUnitExchangeX.Index).Value = 1
                                    .Cells(Me.BidUnitExchangeD.Index).Value = 1
                                    intPrice = frm.fnGetPrice()
                                    .Cells(Me.GoodsPriceShow.Index).Value = intPrice
                                    .Cells(Me.PriceExchange.Index).Value = .Cells(Me.GoodsPriceShow.Index).Value
                                    .Cells(Me.GoodsPrice.Index).Value = .Cells(Me.GoodsPriceShow.Index).Value * .Cells(Me.GoodsCount.Index).Value
                                End If
                            End If
                        End With
                    Next
                    fnUpdateMoney()

                    ' With chkAutoCall checked, the dialog reopens for the next unmatched row
                    ' below, using the first word of its bid name after commas are turned into
                    ' spaces. Otherwise that row is only selected and put into edit mode.
                    If frm.chkAutoCall.Checked Then
                        '매칭 안 된 다음 행 자동 검색
                        For intRow As Integer = dgvBidDetail.CurrentRow.Index + 1 To dgvBidDetail.Rows.Count - 1
                            ' These loops index the cell by the column name "GoodsIdx", while the
                            ' rest of the file uses Me.GoodsIdx.Index.
                            If dgvBidDetail.Rows(intRow).Cells("GoodsIdx").Value = 0 Then
                                DF.fnGridViewCellSelect(dgvBidDetail, Me.GoodsName.Index, intRow)
                                fnUpdateTopText()
                                sbMatching(dgvBidDetail.CurrentRow.Cells(Me.BidGoodsName.Index).Value.ToString().Replace(",", " ").Split(" "c)(0).Split("/"c)(0))
                                Exit For
                            End If
                        Next
                    Else
                        For intRow As Integer = dgvBidDetail.CurrentRow.Index + 1 To dgvBidDetail.Rows.Count - 1
                            If dgvBidDetail.Rows(intRow).Cells("GoodsIdx").Value = 0 Then
                                DF.fnGridViewCellSelect(dgvBidDetail, Me.GoodsName.Index, intRow)
                                dgvBidDetail.BeginEdit(True)
                                Exit For
                            End If
                        Next
                    End If
                Case Else
                    ' Any other result, such as Cancel, puts the GoodsName cell back to
                    ' strBeginText.
                    dgvBidDetail.CurrentRow.Cells(Me.GoodsName.Index).Value = strBeginText
            End Select
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub


    Private Sub btnMatchingDelete_Click(sender As Object, e As EventArgs) Handles btnMatchingDelete.Click
        If Me.dgvBidDetail.CurrentRow Is Nothing OrElse Me.dgvBidDetail.CurrentRow.Index < 0 Then
            MsgBox("매칭 삭제 대상 식품을 선택하여 주세요.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Clears the match only after the user confirms the fnMessageBox prompt.
        If fnMessageBox(MessageType.Save, "") = False Then Exit Sub

        Try
            ' Returns the row to the unmatched state that auto matching and the save check look
            ' for: GoodsIdx 0, exchange 1/1 and zero prices.
            With dgvBidDetail.CurrentRow
                .Cells(Me.MatchTF.Index).Value = ""
                .Cells(Me.GoodsCompany.Index).Value = ""
                .Cells(Me.CompanyNickName.Index).Value = ""
                .Cells(Me.GoodsName.Index).Value = ""
                .Cells(Me.GoodsStd.Index).Value = ""
                .Cells(Me.UnitText.Index).Value = ""
                .Cells(Me.GoodsIdx.Index).Value = 0
                .Cells(Me.Nation.Index).Value = ""
                .Cells(Me.BidUnitExchangeText.Index).Value = ""
                .Cells(Me.BidUnitExchangeX.Index).Value = 1
                .Cells(Me.BidUnitExchangeD.Index).Value = 1
                .Cells(Me.GoodsPriceShow.Index).Value = 0
                .Cells(Me.PriceExchange.Index).Value = .Cells(Me.GoodsPriceShow.Index).Value
                .Cells(Me.GoodsPrice.Index).Value = 0
            End With

            fnUpdateMoney()
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try

    End Sub


    ' 행 삭제 버튼 클릭
    Private Sub btnRowDelete_Click(sender As Object, e As EventArgs) Handles btnRowDelete.Click
        If Me.dgvBidDetail.CurrentRow Is Nothing OrElse Me.dgvBidDetail.CurrentRow.Index < 0 Then
            MsgBox("삭제할 식품을 선택하여 주세요.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Removes the current row at once, with no confirmation prompt.
        Me.dgvBidDetail.Rows.RemoveAt(Me.dgvBidDetail.CurrentRow.Index)
    End Sub


    ' 최종 확인 후 저장
    Private Sub btnSave2_Click(sender As Object, e As EventArgs) Handles btnSave2.Click
        Dim blnFlag As Boolean
        Try
            '아직 첨부엑셀이 없으면 전체 매칭 됐는지 확인
            If intOrderExcelIdx = 0 Then
                blnAllMatchingTF = True
                For Each dgRow As DataGridViewRow In dgvBidDetail.Rows
                    ' The first row with GoodsIdx ≤ 0 clears blnAllMatchingTF and asks whether to
                    ' save temporarily. Declining selects that row and stops. Accepting ends the
                    ' scan and saves with the flag still False.
                    If dgRow.Cells(Me.GoodsIdx.Index).Value <= 0 Then
                        blnAllMatchingTF = False
                        If fnMessageBox(MessageType.Empty2, "매칭되지 않은 항목이 있습니다. 임시 저장 후 종료하시겠습니까?" & vbCrLf & "임시저장에서 확인하세요.") = False Then
                            Call DF.fnGridViewCellSelect(dgvBidDetail, dgRow.Cells(Me.GoodsName.Index))
                            Exit Sub
                        Else
                            Exit For
                        End If
                    End If
                Next
            Else
                '첨부엑셀이 있으면 유효성 체크
                If fnDataVelidateSave() = False Then Exit Sub
            End If

            blnFlag = False

            '저장
            blnFlag = fnSave()

            If blnFlag = True Then
                ' The work-log key is the date index, order-Excel index, member index and
                ' formatted dtpDoDate joined by "/".
                Dim strLogIdx As String = intDateIdx & "/" & intOrderExcelIdx & "/" & VAR_MEMBER_Idx & "/" & fnFormatDate(dtpDoDate.Value)
                fnShowMsg(MessageList.Save)
                FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Insert, strLogIdx)
                ' Setting DialogResult to OK closes the modal form, after the success message and
                ' the work-log entry.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    Private Sub btnClose2_Click(sender As Object, e As EventArgs) Handles btnClose2.Click
        ' With zero or one row the form closes without asking; with more rows the user must
        ' confirm the cancel first.
        If dgvBidDetail.Rows.Count > 1 Then
            If fnMessageBox(MessageType.Empty2, "취소하시겠습니까?") = False Then Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Returns intDateIdx so code holding this form can read it.
    ''' </summary>
    Public Function fnGetDateIdx() As Integer
        Return intDateIdx
    End Function

    ''' <summary>
    ''' Returns intOrderExcelIdx.
    ''' </summary>
    Public Function fnGetOrderExcelIdx() As Integer
        Return intOrderExcelIdx
    End Function

    ''' <summary>
    ''' Returns the flag set during btnSave2 when no attached Excel existed. If an attached Excel
    ''' existed, that save does not set the flag, so this returns whatever value it held before.
    ''' </summary>
    Public Function fnGetAllMatchingTF() As Boolean
        Return blnAllMatchingTF
    End Function
End Class
