' Loads month-by-month budget, actual and gap figures for the accounts into an editable grid,
' keeps the derived figures up to date as cells change, and writes the edited months back to the
' database. fnUpdateInfo runs an update procedure and a SELECT for the chosen month range. It then
' rebuilds one column set per month beside the fixed account columns, merges the returned rows
' into one grid row per account and inserts read-only subtotal rows marked by AccountIdx 0. It
' finishes with fnUpdateMoney(-1), which recomputes row totals, group subtotals, AccountSumText
' formula rows and every percentage column. Cell edits flag their row through ModifyTF and rerun
' fnUpdateMoney; fnSave turns the flagged rows' month cells into insert or delete procedure calls.
' Column names of the form prefix_suffix, where the suffix is the month key, tie loading,
' recalculation and saving together.
Imports Quariza
Imports Quariza.DF

Public Class frmBudgetReg

    ''' <summary>
    ''' Reloads the grid only when the Information flag is passed; any other UpdateFlage value is
    ''' ignored.
    ''' </summary>
    Public Overrides Sub fnFormUpdate(ByVal intUpdateItem As frmMainMDI.UpdateFlage)
        Select Case intUpdateItem
            Case frmMainMDI.UpdateFlage.Information
                Call fnUpdateInfo()
        End Select
    End Sub

    ''' <summary>
    ''' 정보 업데이트
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub fnUpdateInfo()

        ' dtDate walks month by month from the start of the search range and drives the
        ' column-building loop below.
        Dim dtDate As Date = dtpSearchDoDate.fnGetStartDate

        ' Index of the grid row currently receiving values; consecutive data rows with the same
        ' account write into it.
        Dim intRow As Integer = 0
        ' Account of the last data row seen; 0 means none yet, which is why the merge test below
        ' treats 0 as a fresh start.
        Dim intAccountIdx As Integer = 0
        ' strAccountGroup, intAccountGroupCount and intAccountGroup hold the state of the
        ' bottom-up subtotal pass: the group being scanned, how many rows beyond its first have
        ' been seen, and the grid index of its bottom row.
        Dim strAccountGroup As String = ""
        Dim intAccountGroupCount As Integer = 0
        Dim intAccountGroup As Integer = 0
        ' Running sum for one subtotal cell, reset before each column.
        Dim lngPrice As Long = 0

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Runs the update procedure for the same company, member and date range before the
            ' SELECT, so the list read next comes after it; its scalar result is not used.
            Call fnGetExecProcScalar(Me.Text _
                                     , "USP_Money_Budget_UPDATE_FOR_Real" _
                                     , New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                                     , New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx) _
                                     , New SqlClient.SqlParameter("@StartDate", dtpSearchDoDate.fnGetStartDate) _
                                     , New SqlClient.SqlParameter("@EndDate", dtpSearchDoDate.fnGetEndDate) _
                                     )

            ' 현재 리스트 조회
            dtDataTable = fnGetExecProcSELECT(Me.Text _
                                             , "USP_Money_Budget_SELECT" _
                                             , New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                                             , New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx) _
                                             , New SqlClient.SqlParameter("@StartDate", dtpSearchDoDate.fnGetStartDate) _
                                             , New SqlClient.SqlParameter("@EndDate", dtpSearchDoDate.fnGetEndDate) _
                                             , fnSetTextFromDataRow(Nothing, txtKeyword) _
                                            )

            ' The flag stays raised for the whole rebuild and is lowered in Finally, so it is
            ' reset even when a query or a cell write throws.
            dgvGoods.fnDataUpdateTF = True

            ' Every row is recreated from dtDataTable below, so any unsaved edits in the grid are
            ' discarded here.
            dgvGoods.Rows.Clear()

            '; 그리드칼럼 새로 만들기 SetSTART -------------------------------------------------------
            Dim intIdxJ As Integer
            ' Walks from the last column down so RemoveAt does not shift the positions of columns
            ' not yet visited. The empty branches keep the fixed columns: the rates,
            ' AccountSumText, InOutDiv, the totals, name, index, group and ModifyTF. Every other
            ' column, which includes the month columns from a previous load, is removed.
            For intIdxJ = dgvGoods.Columns.Count - 1 To 0 Step -1

                Dim intColIndex As Integer = dgvGoods.Columns.Item(intIdxJ).Index

                If intColIndex = PriceBudgetRate.Index Or intColIndex = PriceRealRate.Index Or intColIndex = PriceGapRate.Index Or intColIndex = AccountSumText.Index Then
                ElseIf intColIndex = InOutDiv.Index Then
                ElseIf intColIndex = PriceBudgetTot.Index Or intColIndex = PriceRealTot.Index Or intColIndex = PriceGapTot.Index Or intColIndex = AccountName.Index Or intColIndex = AccountIdx.Index Or intColIndex = AccountGroup.Index Then
                ElseIf intColIndex = ModifyTF.Index Then
                Else
                    dgvGoods.Columns.RemoveAt(intIdxJ)
                End If
            Next


            Dim dataStyleLeft As New DataGridViewCellStyle

            ' column is reused as a handle for styling freshly added month columns and later as
            ' the loop variable in every column pass.
            Dim column As DataGridViewColumn


            '' 컬럼추가

            While dtDate < dtpSearchDoDate.fnGetEndDate

                '; 칼럼추가 Code
                column = dgvGoods.fnColumnsAddTextBox("dt_" & dtDate.ToString("yyyyMM01"), "예산" & dtDate.ToString("MM월"), 90, DataGridViewContentAlignment.MiddleRight, VistaGrid.Format.NONE, False, 1000, 20, DataGridViewAutoSizeColumnMode.NotSet, DataGridViewColumnSortMode.Automatic, 100)
                ' Each month adds six columns sharing the suffix yyyyMM followed by a literal 01,
                ' so the start day never changes the key: any date in month MM of year YYYY yields
                ' dt_YYYYMM01. The loop stops once dtDate is no longer before the end date. The
                ' budget column is the only one of the six passed False in the sixth argument, and
                ' it is styled bold on a light blue background.
                column.DefaultCellStyle.Font = New Font("굴림", 9, FontStyle.Bold)
                column.DefaultCellStyle.BackColor = Color.LightBlue
                column = Nothing

                ' The budget rate column uses grey text; fnUpdateMoney fills it as a percentage of
                ' row 0's budget for the same month.
                Call dgvGoods.fnColumnsAddTextBox("dtrate_" & dtDate.ToString("yyyyMM01"), "예산율" & dtDate.ToString("MM월"), 80, DataGridViewContentAlignment.MiddleRight, VistaGrid.Format.NONE, True, 1000, 20, DataGridViewAutoSizeColumnMode.NotSet, DataGridViewColumnSortMode.Automatic, 100)
                dgvGoods.Columns.Item("dtrate_" & dtDate.ToString("yyyyMM01")).DefaultCellStyle.ForeColor = Color.Gray

                ' The actual column is bold like the budget column, but it has no background
                ' colour.
                column = dgvGoods.fnColumnsAddTextBox("Real_" & dtDate.ToString("yyyyMM01"), "실적" & dtDate.ToString("MM월"), 90, DataGridViewContentAlignment.MiddleRight, VistaGrid.Format.NONE, True, 1000, 20, DataGridViewAutoSizeColumnMode.NotSet, DataGridViewColumnSortMode.Automatic, 100)
                column.DefaultCellStyle.Font = New Font("굴림", 9, FontStyle.Bold)
                column = Nothing

                Call dgvGoods.fnColumnsAddTextBox("RealRate_" & dtDate.ToString("yyyyMM01"), "실적율" & dtDate.ToString("MM월"), 80, DataGridViewContentAlignment.MiddleRight, VistaGrid.Format.NONE, True, 1000, 20, DataGridViewAutoSizeColumnMode.NotSet, DataGridViewColumnSortMode.Automatic, 100)
                dgvGoods.Columns.Item("RealRate_" & dtDate.ToString("yyyyMM01")).DefaultCellStyle.ForeColor = Color.Gray

                ' fnUpdateMoney recomputes this gap column per row as the Real_ cell minus the dt_
                ' cell for the same suffix.
                Call dgvGoods.fnColumnsAddTextBox("Gap_" & dtDate.ToString("yyyyMM01"), "차액" & dtDate.ToString("MM월"), 60, DataGridViewContentAlignment.MiddleRight, VistaGrid.Format.NONE, True, 1000, 20, DataGridViewAutoSizeColumnMode.NotSet, DataGridViewColumnSortMode.Automatic, 100)
                Call dgvGoods.fnColumnsAddTextBox("GapRate_" & dtDate.ToString("yyyyMM01"), "차액율" & dtDate.ToString("MM월"), 80, DataGridViewContentAlignment.MiddleRight, VistaGrid.Format.NONE, True, 1000, 20, DataGridViewAutoSizeColumnMode.NotSet, DataGridViewColumnSortMode.Automatic, 100)
                dgvGoods.Columns.Item("GapRate_" & dtDate.ToString("yyyyMM01")).DefaultCellStyle.ForeColor = Color.Gray

                ' Advancing by whole months keeps the day part of dtDate, but the key format
                ' ignores it.
                dtDate = dtDate.AddMonths(1)

            End While

            '' 컬럼추가 종료

            '; 그리드칼럼 새로 만들기 END -------------------------------------------------------

            If dtDataTable.Rows.Count > 0 Then

                ' An empty filter and sort return every row in table order. Merging below relies
                ' on rows of one account arriving next to each other, because an account that
                ' reappears after a different one starts a second grid row.
                Dim dataRows() As DataRow = dtDataTable.Select("", "")

                For Each r In dataRows

                    ' A new grid row starts when no account has been seen yet or the account
                    ' changes. Because 0 doubles as the no-account marker, a data row whose
                    ' AccountIdx is 0 always opens its own row.
                    If intAccountIdx = 0 Or intAccountIdx <> r.Item("AccountIdx") Then

                        intAccountIdx = r.Item("AccountIdx")

                        ' Rows.Add(1) appends one empty row and returns its index; later data rows
                        ' of the same account reuse that index through intRow.
                        intRow = dgvGoods.Rows.Add(1)

                        With dgvGoods.Rows(intRow)

                            ' Fills every column of the new row. ModifyTF starts False so fnSave
                            ' skips the row until it is edited. The three totals start from this
                            ' data row's amounts. Other columns copy the value named by their
                            ' DataPropertyName, or are left blank when dtDataTable has no such
                            ' column.
                            For Each column In dgvGoods.Columns
                                Select Case column.Name
                                    Case ModifyTF.Name
                                        .Cells(column.Name).Value = False
                                    Case PriceBudgetTot.Name
                                        .Cells(column.Name).Value = fnFormatComma(r.Item("PriceBudget"), 2, False, True)
                                    Case PriceRealTot.Name
                                        .Cells(column.Name).Value = fnFormatComma(r.Item("PriceReal"), 2, False, True)
                                    Case PriceGapTot.Name
                                        ' The gap written here is replaced when fnUpdateMoney(-1)
                                        ' runs at the end, because that pass derives the row gap
                                        ' as actual minus budget from the month cells.
                                        .Cells(column.Name).Value = fnFormatComma(r.Item("PriceBudget") - r.Item("PriceReal"), 2, False, True)
                                    Case Else
                                        If dtDataTable.Columns.Contains(column.DataPropertyName) Then
                                            If dgvGoods.Columns(column.Name).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then
                                                ' Only right-aligned columns holding a numeric value
                                                ' pass through fnFormatComma; non-numeric values and
                                                ' columns with other alignments are stored as plain
                                                ' text.
                                                If IsNumeric(r.Item(column.DataPropertyName)) Then
                                                    .Cells(column.Name).Value = fnFormatComma(r.Item(column.DataPropertyName), 2, False, False)
                                                Else
                                                    .Cells(column.Name).Value = r.Item(column.DataPropertyName).ToString
                                                End If
                                            Else
                                                .Cells(column.Name).Value = r.Item(column.DataPropertyName).ToString
                                            End If
                                        Else
                                            .Cells(column.Name).Value = ""
                                        End If
                                End Select

                                ' 입고 지출의 경우 배경색 변경
                                If r.Item("InOutDiv") = "B" Then
                                    ' Rows whose InOutDiv is B are coloured orange and made
                                    ' read-only cell by cell, month cells included. Read-only
                                    ' cells never enter edit mode, so these rows never reach
                                    ' CellEndEdit or set ModifyTF.
                                    .Cells(column.Name).Style.BackColor = Color.Orange

                                    .Cells(column.Name).ReadOnly = True

                                End If

                            Next


                            ' DateIdx is matched as text against the month key suffix. A data row
                            ' whose DateIdx has no generated column still counts toward the totals
                            ' but fills no month cell.
                            If dgvGoods.Columns.Contains("dt_" & r.Item("DateIdx").ToString) Then
                                .Cells("dt_" & r.Item("DateIdx").ToString).Value = fnFormatComma(r.Item("PriceBudget"), 2, False, True)
                            End If

                            If dgvGoods.Columns.Contains("Real_" & r.Item("DateIdx").ToString) Then
                                .Cells("Real_" & r.Item("DateIdx").ToString).Value = fnFormatComma(r.Item("PriceReal"), 2, False, True)
                            End If

                            If dgvGoods.Columns.Contains("Gap_" & r.Item("DateIdx").ToString) Then
                                .Cells("Gap_" & r.Item("DateIdx").ToString).Value = fnFormatComma(r.Item("PriceBudget") - r.Item("PriceReal"), 2, False, True)
                            End If

                        End With

                    Else

                        ' Later data rows of the same account add their amounts to the totals
                        ' already written, reading the comma-formatted text back through
                        ' fnFormatInteger. They also fill their own month's cells.
                        With dgvGoods.Rows(intRow)

                            ' For example, budgets of 100 and 250 in two months give a budget
                            ' total of 350 once both data rows are merged.
                            .Cells(PriceBudgetTot.Index).Value = fnFormatComma(fnFormatInteger(.Cells(PriceBudgetTot.Index).Value) + r.Item("PriceBudget"), 2, False, True)

                            .Cells(PriceRealTot.Index).Value = fnFormatComma(fnFormatInteger(.Cells(PriceRealTot.Index).Value) + r.Item("PriceReal"), 2, False, True)

                            .Cells(PriceGapTot.Index).Value = fnFormatComma(fnFormatInteger(.Cells(PriceGapTot.Index).Value) + (r.Item("PriceBudget") - r.Item("PriceReal")), 2, False, True)

                            '; 그리드칼럼 새로 만들기를 하였기 때문에 추가되는 Code
                            If dgvGoods.Columns.Contains("dt_" & r.Item("DateIdx").ToString) Then
                                ' Month cells are overwritten, not added to. Two consecutive data
                                ' rows with the same account and DateIdx therefore leave the later
                                ' one's amounts in that month cell, while both count toward the
                                ' totals.
                                .Cells("dt_" & r.Item("DateIdx").ToString).Value = fnFormatComma(r.Item("PriceBudget"), 2, False, True)
                            End If

                            If dgvGoods.Columns.Contains("Real_" & r.Item("DateIdx").ToString) Then
                                .Cells("Real_" & r.Item("DateIdx").ToString).Value = fnFormatComma(r.Item("PriceReal"), 2, False, True)
                            End If

                            If dgvGoods.Columns.Contains("Gap_" & r.Item("DateIdx").ToString) Then
                                .Cells("Gap_" & r.Item("DateIdx").ToString).Value = fnFormatComma(r.Item("PriceBudget") - r.Item("PriceReal"), 2, False, True)
                            End If
                        End With

                    End If

                Next


                '2018-04-16-추가
                intAccountGroup = dgvGoods.Rows.Count - 1
                ' Scans upward from the last row, tracking runs of equal AccountGroup. When row i
                ' belongs to a different group, rows i+1 to intAccountGroup form the previous run,
                ' and a subtotal row is inserted at i+1, directly above that run. Inserting below
                ' i leaves the rows still to be visited at the same indices. Because
                ' intAccountGroupCount counts rows beyond a run's first, only runs of three or
                ' more rows get a subtotal. For grid rows 3 to 5 in group A under row 2 in group
                ' B, the count reaches 2 and a subtotal goes in at 3.
                For i = dgvGoods.Rows.Count - 1 To 0 Step -1
                    With dgvGoods.Rows(i)

                        ' The first visited row always differs from the empty starting value, so
                        ' it only opens a run.
                        If strAccountGroup <> .Cells(AccountGroup.Index).Value Then

                            If strAccountGroup <> "" And intAccountGroupCount > 1 Then

                                ' Inserting at i+1 pushes the run down by one, so its bottom index
                                ' grows by one. The summing loops then run from the inserted row
                                ' through the shifted run.
                                dgvGoods.Rows.Insert(i + 1, 1)
                                intAccountGroup = intAccountGroup + 1
                                ' ▣ 합계 행 추가  ---------------------------------------------------------------
                                With dgvGoods

                                    ' Column 별 합계
                                    For Each column In .Columns
                                        Select Case column.Name
                                            Case AccountName.Name
                                                ' Subtotal rows show the group in parentheses after
                                                ' two spaces. fnUpdateMoney finds a group's subtotal
                                                ' row by rebuilding exactly this text, and
                                                ' AccountIdx 0 marks the row as a subtotal
                                                ' everywhere else.
                                                .Rows(i + 1).Cells(column.Name).Value = "  (" & strAccountGroup & ")"
                                            Case AccountGroup.Name, AccountSumText.Name
                                                .Rows(i + 1).Cells(column.Name).Value = strAccountGroup
                                            Case AccountIdx.Name
                                                .Rows(i + 1).Cells(column.Name).Value = 0
                                            Case PriceBudgetTot.Name, PriceRealTot.Name, PriceGapTot.Name
                                                lngPrice = 0
                                                For intGridRate As Integer = i + 1 To intAccountGroup
                                                    lngPrice = lngPrice + fnFormatInteger(.Rows(intGridRate).Cells(column.Name).Value)
                                                Next
                                                .Rows(i + 1).Cells(column.Name).Value = fnFormatComma(lngPrice, 2, False, True)
                                            Case Else
                                                ' Only the budget, actual and gap month columns are
                                                ' summed here; the rate columns are left for
                                                ' fnUpdateMoney.
                                                If column.Name.Split("_")(0) = "dt" Or column.Name.Split("_")(0) = "Real" Or column.Name.Split("_")(0) = "Gap" Then
                                                    lngPrice = 0
                                                    For intGridRate As Integer = i + 1 To intAccountGroup
                                                        lngPrice = lngPrice + fnFormatInteger(.Rows(intGridRate).Cells(column.Name).Value)
                                                    Next
                                                    .Rows(i + 1).Cells(column.Name).Value = fnFormatComma(lngPrice, 2, False, True)
                                                End If
                                        End Select

                                        ' Every cell of a subtotal row is green and read-only, so
                                        ' it is never edited directly.
                                        .Rows(i + 1).Cells(column.Name).Style.BackColor = Color.PaleGreen
                                        .Rows(i + 1).Cells(column.Name).ReadOnly = True
                                    Next
                                End With
                                ' ------------------------------------------------------------------------------

                            End If

                            ' The row that broke the run becomes the bottom of the next run.
                            intAccountGroup = i
                            strAccountGroup = .Cells(AccountGroup.Index).Value.ToString
                            intAccountGroupCount = 0
                        Else
                            intAccountGroupCount = intAccountGroupCount + 1
                        End If

                    End With
                Next


                ' After the scan, the topmost run (rows 0 to intAccountGroup) has no group above
                ' it to close it. The same three-row test is repeated, and its subtotal goes in at
                ' row 0.
                If strAccountGroup <> "" And intAccountGroupCount > 1 Then

                    dgvGoods.Rows.Insert(0, 1)
                    intAccountGroup = intAccountGroup + 1
                    ' ▣ 합계 행 추가  ---------------------------------------------------------------
                    With dgvGoods

                        ' Column 별 합계
                        For Each column In .Columns
                            Select Case column.Name
                                Case AccountName.Name
                                    .Rows(0).Cells(column.Name).Value = "  (" & strAccountGroup & ")"
                                Case AccountGroup.Name, AccountSumText.Name
                                    .Rows(0).Cells(column.Name).Value = strAccountGroup
                                Case AccountIdx.Name
                                    .Rows(0).Cells(column.Name).Value = 0
                                Case PriceBudgetTot.Name, PriceRealTot.Name, PriceGapTot.Name
                                    lngPrice = 0
                                    ' Here the sum starts at row 1, just below the inserted row,
                                    ' and ends at the shifted bottom of the run.
                                    For intGridRate As Integer = 1 To intAccountGroup
                                        lngPrice = lngPrice + fnFormatInteger(.Rows(intGridRate).Cells(column.Name).Value)
                                    Next
                                    .Rows(0).Cells(column.Name).Value = fnFormatComma(lngPrice, 2, False, True)
                                Case Else
                                    If column.Name.Split("_")(0) = "dt" Or column.Name.Split("_")(0) = "Real" Or column.Name.Split("_")(0) = "Gap" Then
                                        lngPrice = 0
                                        For intGridRate As Integer = 1 To intAccountGroup
                                            lngPrice = lngPrice + fnFormatInteger(.Rows(intGridRate).Cells(column.Name).Value)
                                        Next
                                        .Rows(0).Cells(column.Name).Value = fnFormatComma(lngPrice, 2, False, True)
                                    End If
                            End Select

                            .Rows(0).Cells(column.Name).Style.BackColor = Color.PaleGreen
                            .Rows(0).Cells(column.Name).ReadOnly = True
                        Next
                    End With
                    ' ------------------------------------------------------------------------------


                End If

            End If

            ' 금액 업데이트
            fnUpdateMoney(-1)

        Catch ex As Exception
            ' Failures from the procedures or from cell writes are reported under the form title
            ' instead of propagating, and the recalculation call is skipped.
            Call fnErrorReport(Me.Text, ex)
        Finally
            ' Clearing the current cell leaves no cell selected after the rebuild.
            dgvGoods.CurrentCell = Nothing

            dgvGoods.fnDataUpdateTF = False
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 예산 저장
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function fnSave() As Boolean

        ' Stays False unless every step up to and including the log entry completes;
        ' btnParentSave_Click shows its success message only on True.
        Dim blnReturn As Boolean = False
        Dim dtRow As DataRow = Nothing

        ' UpdateDatas and DeleteDatas collect one MyCode per month cell of a flagged row. Each
        ' list is sent as one batch to the insert or delete procedure.
        Dim UpdateDatas As New ArrayList
        Dim DeleteDatas As New ArrayList


        Dim blnChageMasterTF As Boolean = False

        Try
            Me.Cursor = Cursors.WaitCursor

            ' 디테일 정보 저장
            For Each row As DataGridViewRow In dgvGoods.Rows
                With row
                    ' A row is saved only if it is a real, visible row with an AccountIdx and
                    ' ModifyTF set to True, which CellEndEdit sets. Rows untouched since the last
                    ' load stay False and are skipped.
                    If Not .IsNewRow AndAlso Not .Cells(AccountIdx.Name).Value Is Nothing AndAlso .Visible AndAlso .Cells(ModifyTF.Name).Value = True Then

                        For Each column As DataGridViewColumn In dgvGoods.Columns
                            ' Only dt_ columns drive saving. Each one is paired with the Real_
                            ' column of the same suffix, and the suffix itself is sent as the date
                            ' key.
                            Select Case column.Name.Split("_")(0)
                                Case "dt"

                                    ' Subtotal rows carry AccountIdx 0 and are never saved.
                                    If .Cells(AccountIdx.Name).Value > 0 Then

                                        ' A month with both budget and actual at zero becomes a
                                        ' delete. Any other month becomes an insert carrying both
                                        ' amounts, so clearing a budget that still has an actual
                                        ' re-sends the actual with a zero budget.
                                        If fnFormatInteger(.Cells(column.Name).Value) = 0 And fnFormatInteger(.Cells("Real_" & column.Name.Split("_")(1)).Value) = 0 Then
                                            DeleteDatas.Add(New MyCode("" _
                                                                       , VAR_COMPANY_KEY _
                                                                       , column.Name.Split("_")(1) _
                                                                       , .Cells(AccountIdx.Name).Value _
                                                                       , VAR_MEMBER_Idx _
                                                                       ))
                                        Else


                                            UpdateDatas.Add(New MyCode("" _
                                                                       , VAR_COMPANY_KEY _
                                                                       , column.Name.Split("_")(1) _
                                                                       , .Cells(AccountIdx.Name).Value _
                                                                       , fnFormatInteger(.Cells(column.Name).Value) _
                                                                       , fnFormatInteger(.Cells("Real_" & column.Name.Split("_")(1)).Value) _
                                                                       , VAR_MEMBER_Idx _
                                                                       ))

                                        End If

                                    End If

                            End Select
                        Next
                    End If
                End With
            Next

            If UpdateDatas.Count > 0 Then

                ' The parameters list company, date key, account, budget, actual and member, in
                ' the same order as the values after the leading empty text in each UpdateDatas
                ' entry. Inserts are sent before deletes.
                Call fnGetExecProcScalar(Me.Text _
                                         , UpdateDatas _
                                         , "USP_Money_Budget_INSERT" _
                                         , New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                                         , New SqlClient.SqlParameter("@DateIdx", 0) _
                                         , New SqlClient.SqlParameter("@AccountIdx", 0) _
                                         , New SqlClient.SqlParameter("@PriceBudget", 0) _
                                         , New SqlClient.SqlParameter("@PriceReal", 0) _
                                         , New SqlClient.SqlParameter("@MemberIdx", 0) _
                                         )


            End If

            If DeleteDatas.Count > 0 Then

                ' Delete entries carry company, date key, account and member, in the same order as
                ' these four parameters.
                Call fnGetExecProcScalar(Me.Text _
                                         , DeleteDatas _
                                         , "USP_Money_Budget_DELETE" _
                                         , New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                                         , New SqlClient.SqlParameter("@DateIdx", 0) _
                                         , New SqlClient.SqlParameter("@AccountIdx", 0) _
                                         , New SqlClient.SqlParameter("@MemberIdx", 0) _
                                         )


            End If

            ' The work log records the searched range and how many insert and delete entries were
            ' built.
            Call fnAddWorking(Me.Text, WorkingLogDiv.Insert, "예산:" & fnFormatDate(dtpSearchDoDate.fnGetStartDate) & "~" & fnFormatDate(dtpSearchDoDate.fnGetEndDate) & "/" & UpdateDatas.Count & "/" & DeleteDatas.Count)


            blnReturn = True

        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)

        Finally
            Me.Cursor = Cursors.Default

        End Try

        Return blnReturn
    End Function


    ''' <summary>
    ''' 저장시 데이타 무결성 체크
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function fnDataVelidateSave() As Boolean
        ' Returns True for every call, so the save path always continues to the confirmation
        ' prompt.
        Return True
    End Function

    Private Sub frmBudgetReg_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Returns at once while the form has not finished loading; no further closing step follows
        ' in either case.
        If blnFormLoadComplete = False Then Exit Sub

    End Sub

    Private Sub frmLoad_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The search range defaults to one month before through three months after the current
        ' time; fnUpdateInfo builds one column set per month from the range's start.
        dtpSearchDoDate.fnSetMonthStart = Now.AddMonths(-1)
        dtpSearchDoDate.fnSetMonthEnd = Now.AddMonths(3)

        ' 폼로드 완료
        blnFormLoadComplete = True
        Try

            blnModifyTF = False

        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        End Try

    End Sub

    Private Sub btnParentRefresh_Click(sender As Object, e As EventArgs) Handles btnParentRefresh.Click
        ' Refresh and Search both rebuild the grid from the database, which recreates every row.
        fnUpdateInfo()
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click, txtKeyword.evKeyEnter
        ' Pressing Enter in the keyword box triggers the same reload; the keyword box also feeds
        ' the SELECT call.
        fnUpdateInfo()
    End Sub

    Private Sub btnParentSave_Click(sender As Object, e As EventArgs) Handles btnParentSave.Click


        With btnParentSave
            ' The button is disabled during the save to block a second click. It is re-enabled on
            ' each exit path: failed validation, a declined prompt, or after fnSave returns.
            .Enabled = False

            ' 데이터 무결성체크
            If fnDataVelidateSave() = False Then
                .Enabled = True
                Exit Sub
            End If

            Dim launchTf As Boolean = True

            If fnMessageBox(MessageType.Question_YesNo, "저장 하시겠습니까?") = False Then
                .Enabled = True
                Return
            End If

            ' fnSave reports its own errors, so a False result shows nothing more here.
            If fnSave() Then
                Call fnMessageBox(MessageType.Information_Default, "저장되었습니다.")
            End If


            .Enabled = True
        End With

    End Sub

    Private Sub btnParentExcel_Click(sender As Object, e As EventArgs) Handles btnParentExcel.Click
        Try

            ' Passes the grid and form title to fnExcelOutput, then logs the run; any failure is
            ' reported instead of propagating.
            fnExcelOutput(dgvGoods, Me.Text)

            Call fnAddWorking(Me.Text, WorkingLogDiv.Run, "리스트 엑셀출력-오른쪽")
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    Private Sub btnParentPrint_Click(sender As Object, e As EventArgs) Handles btnParentPrint.Click
        Try
            ' The period heading is formatted from the search range and the print-date line from
            ' the current time; the other positional arguments are fixed values.
            Dim dgvCsv As New DF_DATAGRID_PRINT2(Me.Text, dgvGoods _
                                                 , Me.Text _
                                                , dtpSearchDoDate.fnGetStartDate.ToString("검색기간 yyyy년 MM월 dd일 ~ ") &
                                                dtpSearchDoDate.fnGetEndDate.ToString("yyyy년 MM월 dd일") _
                                                , "" _
                                                , "" _
                                                , "" _
                                                , True _
                                                , VAR_COMPANY_TITLE _
                                                , "" _
                                                , Now.ToString("출력일자 yyyy년 MM월 dd일") _
                                                , 6.0F _
                                                , 7.0F _
                                                , True _
                                                , "" _
                                                , 1 _
                                                , 0 _
                                                , "-1" _
                                                , "" _
                                                , "" _
                                                )


            dgvCsv.fnPrintDocument(True)

            Call fnAddWorking(Me.Text, WorkingLogDiv.Run, "리스트 출력")
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        End Try

    End Sub

    Private Sub dgvGoods_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGoods.CellEndEdit

        ' Negative row or column indices are ignored.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub

        Dim blnModify As Boolean = False

        Try

            With dgvGoods.Rows(e.RowIndex)

                ' An empty cell is normalised to empty text before it is reformatted.
                If .Cells(e.ColumnIndex).Value Is Nothing Then
                    .Cells(e.ColumnIndex).Value = ""
                End If

                Dim intColumnIndex As Integer = e.ColumnIndex

                ' ; 금액 만 콤마 찍고 있으면
                .Cells(e.ColumnIndex).Value = fnFormatComma(fnFormatInteger(.Cells(e.ColumnIndex).Value), 2, False, False)

                ' The edited value has just been rewritten as comma-formatted text from
                ' fnFormatInteger, so later sums read it the same way as loaded cells. Every
                ' completed edit, even one that leaves the amount unchanged, then flags the row
                ' through ModifyTF for fnSave.
                blnModify = True
                .Cells(ModifyTF.Name).Value = True

            End With


            ' Recalculates the edited row and its group's subtotal; formula rows and every rate
            ' column are recomputed for the whole grid.
            If blnModify = True Then
                ' 금액 업데이트
                ' ; 수정시에만 update 함
                fnUpdateMoney(e.RowIndex)
            End If

        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Recomputes derived values in four passes whose order matters: per-row totals and gaps, then
    ''' group subtotal rows, then AccountSumText formula rows, then percentage columns measured
    ''' against row 0. With intRowIndex -1, every row and every subtotal is recomputed. A row index
    ''' limits the first two passes to that row and its own group's subtotal, while the last two
    ''' passes always cover the whole grid.
    ''' </summary>
    Private Sub fnUpdateMoney(ByVal intRowIndex As Integer)

        Dim strAccountGroup As String = ""
        Dim strAccountSumText As String = ""
        Dim lngPrice As Long = 0
        Dim aryRows As New ArrayList

        Try
            ' With -1 the group stays empty, which the subtotal pass below treats as every group.
            If intRowIndex < 0 Then
            Else
                strAccountGroup = dgvGoods.Rows(intRowIndex).Cells(AccountGroup.Index).Value.ToString
            End If

            ' ▣ Cell 별 합계
            For Each row As DataGridViewRow In dgvGoods.Rows
                ' Totals are rebuilt from zero out of the month cells. Prefixes are compared after
                ' splitting on the underscore, which keeps dtrate_ and RealRate_ columns out of
                ' the dt and Real sums. Example: budgets 100 and 200 with actuals 80 and 250 give
                ' totals 300 and 330, month gaps of -20 and 50, and a total gap of 30.
                If intRowIndex < 0 Or intRowIndex = row.Index Then
                    ' With -1 this pass also runs on subtotal and formula rows; the next two
                    ' passes overwrite their values.
                    row.Cells(PriceBudgetTot.Index).Value = 0
                    row.Cells(PriceRealTot.Index).Value = 0

                    For Each column As DataGridViewColumn In dgvGoods.Columns

                        If column.Name.Split("_")(0) = "dt" Then
                            row.Cells(PriceBudgetTot.Name).Value = fnFormatComma(fnFormatInteger(row.Cells(PriceBudgetTot.Name).Value) + fnFormatInteger(row.Cells(column.Name).Value), 2, False, False)
                        End If

                        If column.Name.Split("_")(0) = "Real" Then
                            row.Cells(PriceRealTot.Name).Value = fnFormatComma(fnFormatInteger(row.Cells(PriceRealTot.Name).Value) + fnFormatInteger(row.Cells(column.Name).Value), 2, False, False)
                        End If

                        If column.Name.Split("_")(0) = "Gap" Then
                            row.Cells(column.Name).Value = fnFormatComma(fnFormatInteger(row.Cells("Real_" & column.Name.Split("_")(1)).Value) - fnFormatInteger(row.Cells("dt_" & column.Name.Split("_")(1)).Value), 2, False, False)
                        End If
                    Next

                    row.Cells(PriceGapTot.Index).Value = fnFormatComma(fnFormatInteger(row.Cells(PriceRealTot.Index).Value) - fnFormatInteger(row.Cells(PriceBudgetTot.Index).Value), 2, False, False)
                End If
            Next

            ' ▣ Column 별 합계
            For Each row As DataGridViewRow In dgvGoods.Rows
                ' Selects subtotal rows (AccountIdx 0): all of them when the group is empty,
                ' otherwise only the one whose AccountName matches the parenthesised text built in
                ' fnUpdateInfo for the edited row's group.
                If row.Cells(AccountIdx.Index).Value = 0 AndAlso (strAccountGroup = "" Or row.Cells(AccountName.Index).Value.ToString = "  (" & strAccountGroup & ")") Then
                    ' The subtotal row's own AccountGroup selects which account rows feed it.
                    strAccountSumText = row.Cells(AccountGroup.Index).Value.ToString
                    For Each column As DataGridViewColumn In dgvGoods.Columns
                        Select Case column.Name
                            Case PriceBudgetTot.Name, PriceRealTot.Name, PriceGapTot.Name

                                lngPrice = 0
                                For Each r As DataGridViewRow In dgvGoods.Rows
                                    If r.Cells(AccountIdx.Index).Value > 0 Then
                                        If strAccountSumText = r.Cells(AccountGroup.Index).Value.ToString Then
                                            If r.Cells(InOutDiv.Index).Value = "I" Then
                                                lngPrice = lngPrice - fnFormatInteger(r.Cells(column.Name).Value)
                                            Else
                                                lngPrice = lngPrice + fnFormatInteger(r.Cells(column.Name).Value)
                                            End If
                                        End If
                                    End If
                                Next
                                row.Cells(column.Name).Value = fnFormatComma(lngPrice, 2, False, True)
                            Case Else
                                ' Month budget, actual and gap columns get the same signed sum;
                                ' rate columns are skipped here and filled in the last pass.
                                If column.Name.Split("_")(0) = "dt" Or column.Name.Split("_")(0) = "Real" Or column.Name.Split("_")(0) = "Gap" Then
                                    lngPrice = 0
                                    For Each r As DataGridViewRow In dgvGoods.Rows
                                        If r.Cells(AccountIdx.Index).Value > 0 Then
                                            If strAccountSumText = r.Cells(AccountGroup.Index).Value.ToString Then
                                                If r.Cells(InOutDiv.Index).Value = "I" Then
                                                    lngPrice = lngPrice - fnFormatInteger(r.Cells(column.Name).Value)
                                                Else
                                                    lngPrice = lngPrice + fnFormatInteger(r.Cells(column.Name).Value)
                                                End If
                                            End If
                                        End If
                                    Next
                                    row.Cells(column.Name).Value = fnFormatComma(lngPrice, 2, False, True)
                                End If
                        End Select
                    Next

                End If
            Next

            ' ▣ 행 병합 값
            For Each r As DataGridViewRow In dgvGoods.Rows
                ' Formula rows are account rows with a non-empty AccountSumText. Subtotal rows are
                ' excluded by the AccountIdx test, even though their AccountSumText holds the
                ' group name.
                If r.Cells(AccountIdx.Index).Value > 0 Then
                    If r.Cells(AccountSumText.Index).Value.ToString.Length > 0 Then
                        strAccountSumText = r.Cells(AccountSumText.Index).Value.ToString

                        ' 합계 대상
                        aryRows.Clear()

                        ' The formula is split into signed group terms: A+B-C becomes A+B+-C and
                        ' then A, B and -C. A leading minus, as in -A, yields an empty first term,
                        ' which the test below skips.
                        For Each strArrayColAccountGroup As String In strAccountSumText.Replace("-", "+-").Split("+")        ' "-"를 "+-"로 바꿔 주어야 의도한대로 처리
                            For Each rGroup As DataGridViewRow In dgvGoods.Rows
                                If rGroup.Cells(AccountIdx.Index).Value > 0 Then
                                    ' A term matches every account row whose AccountGroup equals
                                    ' the term with the minus removed, so one term can pull in
                                    ' several rows. Each match is stored as a MyCode built from
                                    ' the term and the row index; the loop below reads fnText for
                                    ' the sign and fnCode(0) for the row.
                                    If strArrayColAccountGroup <> "" AndAlso strArrayColAccountGroup.Replace("-", "") = rGroup.Cells(AccountGroup.Index).Value.ToString Then
                                        aryRows.Add(New MyCode(strArrayColAccountGroup, rGroup.Index))
                                    End If
                                End If
                            Next
                        Next

                        For Each column As DataGridViewColumn In dgvGoods.Columns
                            ' lngPrice is reset per column so each cell gets its own sum.
                            lngPrice = 0
                            Select Case column.Name
                                Case PriceBudgetTot.Name, PriceRealTot.Name, PriceGapTot.Name
                                    For Each c As MyCode In aryRows
                                        ' Example: groups A, B and C holding 500, 200 and 100
                                        ' under the formula A+B-C give 600. The rows read here
                                        ' already carry the totals from the first pass.
                                        If c.fnText.Substring(0, 1) = "-" Then
                                            lngPrice = lngPrice - fnFormatInteger(dgvGoods.Rows(c.fnCode(0)).Cells(column.Name).Value)
                                        Else
                                            lngPrice = lngPrice + fnFormatInteger(dgvGoods.Rows(c.fnCode(0)).Cells(column.Name).Value)
                                        End If
                                    Next
                                    r.Cells(column.Name).Value = fnFormatComma(lngPrice, 2, False, True)
                                Case Else
                                    If column.Name.Split("_")(0) = "dt" Or column.Name.Split("_")(0) = "Real" Or column.Name.Split("_")(0) = "Gap" Then
                                        For Each c As MyCode In aryRows
                                            If c.fnText.Substring(0, 1) = "-" Then
                                                lngPrice = lngPrice - fnFormatInteger(dgvGoods.Rows(c.fnCode(0)).Cells(column.Name).Value)
                                            Else
                                                lngPrice = lngPrice + fnFormatInteger(dgvGoods.Rows(c.fnCode(0)).Cells(column.Name).Value)
                                            End If
                                        Next
                                        r.Cells(column.Name).Value = fnFormatComma(lngPrice, 2, False, True)
                                    End If
                            End Select
                        Next

                    End If
                End If
            Next

            ' Percentages are relative to row 0, which each loop visits first; its value becomes
            ' the base, and row 0 itself shows 100%. Row 0 is the top group's subtotal when one
            ' was inserted there, otherwise the first account row. A row shows blank when either
            ' its value or the base is zero, so no division by zero occurs. Example: a base budget
            ' of 2,000 and a row budget of 500 give 25, formatted with a percent sign.
            For Each column As DataGridViewColumn In dgvGoods.Columns
                Select Case column.Name
                    Case PriceBudgetRate.Name
                        For Each rGroup As DataGridViewRow In dgvGoods.Rows
                            If rGroup.Index = 0 Then
                                lngPrice = fnFormatInteger(rGroup.Cells(PriceBudgetTot.Name).Value)
                                rGroup.Cells(column.Name).Value = "100%"
                            Else
                                If lngPrice = 0 Or fnFormatInteger(rGroup.Cells(PriceBudgetTot.Name).Value) = 0 Then
                                    rGroup.Cells(column.Name).Value = ""
                                Else
                                    rGroup.Cells(column.Name).Value = fnFormatComma(fnFormatInteger(rGroup.Cells(PriceBudgetTot.Name).Value) / lngPrice * 100, 2, False, True) & "%"
                                End If
                            End If
                        Next

                    Case PriceRealRate.Name
                        For Each rGroup As DataGridViewRow In dgvGoods.Rows
                            If rGroup.Index = 0 Then
                                lngPrice = fnFormatInteger(rGroup.Cells(PriceRealTot.Name).Value)
                                rGroup.Cells(column.Name).Value = "100%"
                            Else
                                If lngPrice = 0 Or fnFormatInteger(rGroup.Cells(PriceRealTot.Name).Value) = 0 Then
                                    rGroup.Cells(column.Name).Value = ""
                                Else
                                    rGroup.Cells(column.Name).Value = fnFormatComma(fnFormatInteger(rGroup.Cells(PriceRealTot.Name).Value) / lngPrice * 100, 2, False, True) & "%"
                                End If
                            End If
                        Next

                    Case PriceGapRate.Name
                        For Each rGroup As DataGridViewRow In dgvGoods.Rows
                            If rGroup.Index = 0 Then
                                lngPrice = fnFormatInteger(rGroup.Cells(PriceGapTot.Name).Value)
                                ' A zero gap in row 0 blanks every other row of the gap rate
                                ' column.
                                rGroup.Cells(column.Name).Value = "100%"
                            Else
                                If lngPrice = 0 Or fnFormatInteger(rGroup.Cells(PriceGapTot.Name).Value) = 0 Then
                                    rGroup.Cells(column.Name).Value = ""
                                Else
                                    rGroup.Cells(column.Name).Value = fnFormatComma(fnFormatInteger(rGroup.Cells(PriceGapTot.Name).Value) / lngPrice * 100, 2, False, True) & "%"
                                End If
                            End If
                        Next

                    Case Else
                        ' Month rate columns follow the same rule, each comparing its month's dt_,
                        ' Real_ or Gap_ cell with row 0's cell for that month.
                        If column.Name.Split("_")(0) = "dtrate" Then
                            For Each rGroup As DataGridViewRow In dgvGoods.Rows
                                If rGroup.Index = 0 Then
                                    lngPrice = fnFormatInteger(rGroup.Cells("dt_" & column.Name.Split("_")(1)).Value)
                                    rGroup.Cells(column.Name).Value = "100%"
                                Else
                                    If lngPrice = 0 Or fnFormatInteger(rGroup.Cells("dt_" & column.Name.Split("_")(1)).Value) = 0 Then
                                        rGroup.Cells(column.Name).Value = ""
                                    Else
                                        rGroup.Cells(column.Name).Value = fnFormatComma(fnFormatInteger(rGroup.Cells("dt_" & column.Name.Split("_")(1)).Value) / lngPrice * 100, 2, False, True) & "%"
                                    End If
                                End If
                            Next
                        ElseIf column.Name.Split("_")(0) = "RealRate" Then
                            For Each rGroup As DataGridViewRow In dgvGoods.Rows
                                If rGroup.Index = 0 Then
                                    lngPrice = fnFormatInteger(rGroup.Cells("Real_" & column.Name.Split("_")(1)).Value)
                                    rGroup.Cells(column.Name).Value = "100%"
                                Else
                                    If lngPrice = 0 Or fnFormatInteger(rGroup.Cells("Real_" & column.Name.Split("_")(1)).Value) = 0 Then
                                        rGroup.Cells(column.Name).Value = ""
                                    Else
                                        rGroup.Cells(column.Name).Value = fnFormatComma(fnFormatInteger(rGroup.Cells("Real_" & column.Name.Split("_")(1)).Value) / lngPrice * 100, 2, False, True) & "%"
                                    End If
                                End If
                            Next

                        ElseIf column.Name.Split("_")(0) = "GapRate" Then
                            For Each rGroup As DataGridViewRow In dgvGoods.Rows
                                If rGroup.Index = 0 Then
                                    lngPrice = fnFormatInteger(rGroup.Cells("Gap_" & column.Name.Split("_")(1)).Value)
                                    rGroup.Cells(column.Name).Value = "100%"
                                Else
                                    If lngPrice = 0 Or fnFormatInteger(rGroup.Cells("Gap_" & column.Name.Split("_")(1)).Value) = 0 Then
                                        rGroup.Cells(column.Name).Value = ""
                                    Else
                                        rGroup.Cells(column.Name).Value = fnFormatComma(fnFormatInteger(rGroup.Cells("Gap_" & column.Name.Split("_")(1)).Value) / lngPrice * 100, 2, False, True) & "%"
                                    End If
                                End If
                            Next
                        End If

                End Select
            Next

        Catch ex As Exception
            ' A failure in any pass is reported, and the passes after it are skipped.
            Call fnErrorReport(Me.Text, ex)
        Finally
        End Try

    End Sub


End Class
