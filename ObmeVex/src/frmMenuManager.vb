' Lays out planned menus as a grid of time divisions against days, and edits one menu's recipe
' rows and sales lines. fnUpdateListLeft fills dgvMenu from a stored procedure and tags each
' filled cell with "DateIdx/MenuIdx". Selecting a cell parses that tag into intDateIdx and
' intMenuIdx, which fnUpdateInfo and fnUpdateInfoSell then use to load the input panel, dgvDetail
' and dgvSell. Adding recipes or editing either grid ends in fnUpdateMoney, which recomputes the
' totals. fnSave inserts the header first and uses the keys it returns for the detail and sell
' rows, after which the buttons reset the editor and rebuild the grid.
Imports System.Data.SqlClient
Imports Quariza

Public Class frmMenuManager
    ''' <summary>
    ''' Date key of the menu in the editor, where 0 means none. It is set from a cell tag or from
    ''' the save result, and cleared on an empty cell. btnParentInit and btnCopy clear only
    ''' intMenuIdx and keep this value, so fnUpdateInfoSell still queries sell rows for that date.
    ''' </summary>
    Private intDateIdx As Integer = 0
    ''' <summary>
    ''' Menu key of the menu in the editor. A value of 0 marks a new menu: fnUpdateInfo then clears
    ''' the panel instead of loading, and btnSave_Click reports an insert instead of an update.
    ''' </summary>
    Private intMenuIdx As Integer = 0

    ''' <summary>
    ''' Stays True while fnUpdateListLeft rebuilds dgvMenu, and both CellEndEdit handlers exit at
    ''' once while it is set. It is reset in a Finally block, so an exception cannot leave those
    ''' handlers switched off.
    ''' </summary>
    Private blnBeginEditTF As Boolean = False
    ''' <summary>
    ''' Value a dgvDetail cell held when its edit began. It is written back when the user declines a
    ''' delete or cancels the recipe dialog, and fnUpdateInfo clears it.
    ''' </summary>
    Private strBeginText As String = ""
    ''' <summary>
    ''' Entry point for update flags from the main window. Only frmItemUpdate rebuilds the list;
    ''' every other flag is ignored.
    ''' </summary>
    Public Overrides Sub fnFormUpdate(ByVal intUpdateItem As frmMainMDI.UpdateFlage)
        Select Case intUpdateItem
            Case frmMainMDI.UpdateFlage.frmItemUpdate
                fnUpdateListLeft()
        End Select
    End Sub

    Private Sub fnUpdateListLeft()
        ' Exits until frmLoad_Load has filled the combo and search dates and set the flag, which
        ' it does just before its own first call here.
        If Me.blnFormLoadComplete = False Then Exit Sub
        Dim intTemp As Integer = -1
        Dim dtTargetDate As DateTime = dtpSearchDoDate.fnGetStartDate
        Dim strItemKeyTemp As String = ""
        Dim strEndKey As String = ""
        Dim intRowIdxTemp As Integer = 0

        Cursor = Cursors.WaitCursor

        Try
            ' Set before the rows are cleared, so edit-end handlers raised by the rebuild do
            ' nothing.
            blnBeginEditTF = True
            dgvMenu.Rows.Clear()

            ' Walks the columns from last to first, so that RemoveAt does not shift the columns
            ' still to be visited. Only the TimeDIvName and TimeDivIdx columns survive, which
            ' drops the date columns of the previous search.
            For intCol As Integer = dgvMenu.Columns.Count - 1 To 0 Step -1
                Select Case dgvMenu.Columns(intCol).Index
                    Case TimeDIvName.Index, TimeDivIdx.Index
                    Case Else
                        dgvMenu.Columns.RemoveAt(intCol)
                End Select
            Next
            ' Adds one column per day while the date stays below fnGetEndDate. With a start on day
            ' 1 and an end on day 8 at the same time of day, this gives seven columns, day 1 to
            ' day 7. No date columns are added if the start is not below the end.
            Do While dtTargetDate < dtpSearchDoDate.fnGetEndDate
                dgvMenu.Columns.Add("DATE_" & DF.fnFormatDate(dtTargetDate), DF.fnFormatDate(dtTargetDate, DF.DateFormat.MMMddEd))
                With dgvMenu.Columns(dgvMenu.Columns.Count - 1)
                    .Width = 100
                    .ReadOnly = True
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With
                dtTargetDate = dtTargetDate.AddDays(1)
            Loop

            ' The result goes into the form-wide dtDataTable, which the other loaders overwrite as
            ' well. It is read right away, before any other call can replace it.
            dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_Do_Menu_SELECT_For_List",
                              New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY),
                              New SqlParameter("@MemberIdx", mdGlobalVars.VAR_MEMBER_Idx),
                              New SqlParameter("@StartDate", dtpSearchDoDate.fnGetStartDate),
                              New SqlParameter("@EndDate", dtpSearchDoDate.fnGetEndDate),
                              New SqlParameter("@Keyword", txtKeyword.Text))

            If dtDataTable.Rows.Count > 0 Then
                ' The sort takes one food division over all dates before the next, so a menu's
                ' food divisions fill rows one below another. Within a food division the recipe
                ' rows of one menu stay next to each other. That is why the key check below can
                ' append each further recipe name to the cell already started, instead of
                ' searching again.
                Dim dataRowTemp As DataRow() = dtDataTable.Select("", "TimeOrderNumber, TimeDivIdx, FoodDivOrderNumber, DoDate, DateIdx, MenuIdx, DetailIdx")

                For i As Integer = 0 To dataRowTemp.Length - 1
                    With dataRowTemp(i)
                        ' Name of the date column this result row belongs in.
                        strEndKey = "DATE_" & DF.fnFormatDate(CDate(.Item("DoDate")))
                        ' Because the previous row had the same DateIdx/MenuIdx, this row is
                        ' another recipe of the same menu. Its name is appended on a new line to
                        ' the cell filled last, which intRowIdxTemp still points to. The first row
                        ' can never match, because strItemKeyTemp starts empty.
                        If strItemKeyTemp = .Item("DateIdx").ToString() & "/" & .Item("MenuIdx").ToString() Then
                            dgvMenu.Rows(intRowIdxTemp).Cells(strEndKey).Value = dgvMenu.Rows(intRowIdxTemp).Cells(strEndKey).Value & vbCrLf & .Item("RecipeName").ToString()
                        Else
                            ' A new menu takes the first row of the same time division whose cell
                            ' for this date is still empty, or a new row if there is none. For
                            ' example, with two menus on one date in one division, the first fills
                            ' row A; the second finds row A's cell taken and moves to a later row
                            ' of that division, or adds row B.
                            strItemKeyTemp = .Item("DateIdx").ToString() & "/" & .Item("MenuIdx").ToString()
                            intRowIdxTemp = -1
                            For Each R As DataGridViewRow In dgvMenu.Rows
                                If R.Cells(TimeDivIdx.Index).Value = .Item("TimeDivIdx") Then
                                    If R.Cells(strEndKey).Value Is Nothing OrElse R.Cells(strEndKey).Value.ToString() = "" Then
                                        intRowIdxTemp = R.Index
                                        Exit For
                                    End If
                                End If
                            Next
                            If intRowIdxTemp = -1 Then
                                ' Rows.Add(1) returns the index of the row it added, which then
                                ' receives the division and the recipe name.
                                intRowIdxTemp = dgvMenu.Rows.Add(1)
                            End If
                            dgvMenu.Rows(intRowIdxTemp).Cells(TimeDivIdx.Index).Value = .Item("TimeDivIdx").ToString()
                            dgvMenu.Rows(intRowIdxTemp).Cells(TimeDIvName.Index).Value = .Item("TimeDIvName").ToString()
                            dgvMenu.Rows(intRowIdxTemp).Cells(strEndKey).Value = .Item("RecipeName").ToString()
                            ' The tag carries the "DateIdx/MenuIdx" key that
                            ' dgvMenu_CurrentCellChanged parses. Cells without a tag are empty
                            ' slots and are treated there as a new menu.
                            dgvMenu.Rows(intRowIdxTemp).Cells(strEndKey).Tag = strItemKeyTemp
                        End If

                    End With
                Next
            End If

        Catch ex As Exception
            ' On an error, the grid keeps whatever columns and rows were built before the failure.
            FUNC_REPORT.fnErrorReport(Me.Text, ex)

        Finally
            Cursor = Cursors.Default
            blnBeginEditTF = False
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the editor for the current intDateIdx and intMenuIdx. Sell rows load first, then
    ''' dgvDetail is cleared. A zero menu key only resets the input panel. Otherwise the modify
    ''' procedure returns one row per recipe: the first row fills the panel, and every row becomes
    ''' one dgvDetail row.
    ''' </summary>
    Private Sub fnUpdateInfo()
        ' Runs before the detail grid is cleared, and uses intDateIdx, intMenuIdx and the time
        ' division combo as they stand at this point.
        fnUpdateInfoSell()
        dgvDetail.Rows.Clear()
        strBeginText = ""
        If intMenuIdx = 0 Then
            DF.fnSetTextInit(pnlinput, False, False, False)
        Else
            Dim intRowIdx As Integer = 0

            Try
                dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_Do_Menu_SELECT_For_Modify",
                                  New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY),
                                  New SqlParameter("@MemberIdx", mdGlobalVars.VAR_MEMBER_Idx),
                                  New SqlParameter("@DateIdx", intDateIdx),
                                  New SqlParameter("@MenuIdx", intMenuIdx))
                If dtDataTable.Rows.Count > 0 Then

                    ' Exit For limits this to the first row, so the header fields in the panel
                    ' come from that row alone.
                    For Each dataRow As DataRow In dtDataTable.Rows
                        DF.fnSetTextFromDataRow(dataRow, pnlinput)
                        Exit For
                    Next

                    ' Grid columns are matched to result columns by DataPropertyName. A grid
                    ' column that has no counterpart in the result stays empty.
                    For Each dataRow As DataRow In dtDataTable.Rows
                        intRowIdx = dgvDetail.Rows.Add()
                        With dgvDetail.Rows(intRowIdx)
                            For Each DGVC As DataGridViewColumn In dgvDetail.Columns
                                If dtDataTable.Columns.Contains(DGVC.DataPropertyName) Then
                                    .Cells(DGVC.Index).Value = dataRow(DGVC.DataPropertyName)
                                End If
                            Next
                        End With
                    Next
                End If

            Catch ex As Exception
                FUNC_REPORT.fnErrorReport(Me.Text, ex)

            Finally
                Cursor = Cursors.Default
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Loads the sales lines for the editor. With a date key, it first asks the modify procedure.
    ''' When there is no date key or no row comes back, it falls back to the "For_New" procedure for
    ''' the time division selected in the combo. Either result fills dgvSell column by column, and
    ''' the totals are then recomputed.
    ''' </summary>
    Private Sub fnUpdateInfoSell()
        Dim intRowIdx As Integer = 0

        Try
            dgvSell.Rows.Clear()
            If intDateIdx > 0 Then
                dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_Do_Menu_Sell_SELECT_For_Modify",
                                  New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY),
                                  New SqlParameter("@MemberIdx", mdGlobalVars.VAR_MEMBER_Idx),
                                  New SqlParameter("@DateIdx", intDateIdx),
                                  New SqlParameter("@MenuIdx", intMenuIdx))
            End If

            ' OrElse matters here: when intDateIdx is 0 the first query was skipped, so
            ' dtDataTable still holds an earlier result and its count must not decide anything.
            ' Example: with intDateIdx 5 and no modify rows, the default list for the combo's
            ' division is loaded.
            If intDateIdx = 0 OrElse dtDataTable.Rows.Count = 0 Then
                dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_Do_Menu_Sell_SELECT_For_New",
                               New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY),
                               New SqlParameter("@MemberIdx", mdGlobalVars.VAR_MEMBER_Idx),
                               New SqlParameter("@TimeDivIdx", DF.fnComboData(cboTimeDivIdx, 0)))
            End If

            If dtDataTable.Rows.Count > 0 Then

                For Each dataRow As DataRow In dtDataTable.Rows
                    ' Rows.Add(1) returns the index of the new row.
                    intRowIdx = dgvSell.Rows.Add(1)
                    With dgvSell.Rows(intRowIdx)

                        For Each DGVC As DataGridViewColumn In dgvSell.Columns
                            If dtDataTable.Columns.Contains(DGVC.DataPropertyName) Then
                                .Cells(DGVC.Index).Value = dataRow(DGVC.DataPropertyName)
                            End If
                        Next
                    End With
                Next
            End If
            ' Recomputes the row sums and totals after the grid has been filled.
            fnUpdateMoney()

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)

        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Saves the header, then the detail rows, then the sell rows. The header procedure is called
    ''' for new and existing menus alike, with the current keys. It returns a row holding Idx,
    ''' DateIdx and ErrorMessage. A positive Idx lets the method store the keys and send both row
    ''' lists. The result is True only when all three calls complete without an exception.
    ''' </summary>
    Private Function fnSave() As Boolean
        fnSave = False

        Dim dataRow As DataRow = Nothing
        Dim objParamList As ArrayList = New ArrayList

        Try
            Cursor = Cursors.WaitCursor
            With objParamList
                .Clear()
                .Add(New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY))
                .Add(New SqlParameter("@DateIdx", intDateIdx))
                .Add(New SqlParameter("@MenuIdx", intMenuIdx))
                .Add(New SqlParameter("@MemberIdx", mdGlobalVars.VAR_MEMBER_Idx))
                .Add(New SqlParameter("@DoDate", dtpDoDate.Value))
                .Add(DF.fnSetTextFromDataRow(Nothing, cboTimeDivIdx))
                .Add(DF.fnSetTextFromDataRow(Nothing, txtEtcMemo))
                .Add(DF.fnSetTextFromDataRow(Nothing, txtServingCount))
                .Add(DF.fnSetTextFromDataRow(Nothing, txtGoodsPriceOrg))
            End With
            dataRow = mdCommonFunction.fnGetExecProcDataRow(Me.Text, "USP_Do_Menu_INSERT", objParamList)

            ' Idx is read as an Object and compared with 0 under late binding. A positive value
            ' means the header was accepted.
            Dim objIdx = dataRow.Item("Idx")
            If objIdx > 0 Then
                ' The keys are replaced with the ones the procedure returned, so a new menu's
                ' detail and sell rows carry its new keys, and the editor then points at the saved
                ' menu.
                intDateIdx = CInt(dataRow.Item("DateIdx"))
                intMenuIdx = CInt(dataRow.Item("Idx"))
                objParamList.Clear()
                ' The grid's entry row is skipped. After the empty first argument, the values in
                ' each MyCode line up in order with the six SqlParameters passed below: company,
                ' date, menu, 0 for @DetailIdx, recipe key and recipe price.
                For Each RItem As DataGridViewRow In dgvDetail.Rows
                    If Not RItem.IsNewRow Then
                        objParamList.Add(New MyCode("", mdGlobalVars.VAR_COMPANY_KEY, intDateIdx, intMenuIdx,
                                                        0, RItem.Cells(RecipeIdx.Index).Value, RItem.Cells(RecipePriceOrg.Index).Value))
                    End If
                Next
                mdCommonFunction.fnGetExecProcScalar(Me.Text, objParamList, "USP_Do_Menu_Detail_INSERT",
                                New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY),
                                New SqlParameter("@DateIdx", 0),
                                New SqlParameter("@MenuIdx", 0),
                                New SqlParameter("@DetailIdx", 0),
                                New SqlParameter("@RecipeIdx", 0),
                                New SqlParameter("@RecipePriceOrg", 0))

                objParamList.Clear()
                ' Empty cells in each sell row become 0 or "". GoodsPriceSum is filled with price
                ' times count only when it is missing. The nine values after the empty first
                ' argument follow the order of the nine parameters below, and the sum goes to
                ' @GoodsPrice.
                For Each RItem As DataGridViewRow In dgvSell.Rows
                    If RItem.Cells(GoodsPriceShow.Index).Value Is Nothing Then RItem.Cells(GoodsPriceShow.Index).Value = 0
                    If RItem.Cells(GoodsCount.Index).Value Is Nothing Then RItem.Cells(GoodsCount.Index).Value = 0
                    If RItem.Cells(GoodsPriceSum.Index).Value Is Nothing Then RItem.Cells(GoodsPriceSum.Index).Value = DF.fnFormatInteger(RItem.Cells(GoodsPriceShow.Index).Value) * DF.fnFormatInteger(RItem.Cells(GoodsCount.Index).Value)
                    If RItem.Cells(DetailMemo.Index).Value Is Nothing Then RItem.Cells(DetailMemo.Index).Value = ""

                    objParamList.Add(New MyCode("", mdGlobalVars.VAR_COMPANY_KEY, intDateIdx, intMenuIdx, 0, RItem.Cells(MemberIdx.Index).Value,
                                                    DF.fnFormatInteger(RItem.Cells(GoodsPriceShow.Index).Value),
                                                    DF.fnFormatInteger(RItem.Cells(GoodsCount.Index).Value),
                                                    DF.fnFormatInteger(RItem.Cells(GoodsPriceSum.Index).Value),
                                                    RItem.Cells(DetailMemo.Index).Value.ToString()))
                Next
                mdCommonFunction.fnGetExecProcScalar(Me.Text, objParamList, "USP_Do_Menu_Sell_INSERT",
                                New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY),
                                New SqlParameter("@DateIdx", 0),
                                New SqlParameter("@MenuIdx", 0),
                                New SqlParameter("@OutputIdx", 0),
                                New SqlParameter("@MemberIdx", 0),
                                New SqlParameter("@GoodsPriceShow", 0),
                                New SqlParameter("@GoodsCount", 0),
                                New SqlParameter("@GoodsPrice", 0),
                                New SqlParameter("@DetailMemo", ""))
                ' Set only after the header and both row lists have been sent.
                fnSave = True
            Else
                ' On a rejected header, the procedure's ErrorMessage is shown to the user and
                ' reported along with the first column of the returned row.
                mdCommonFunction.fnMessageBox(DF.MessageType.Run, dataRow.Item("ErrorMessage"))
                FUNC_REPORT.fnErrorReport(Me.Text, "fnSave오류", dataRow.Item(0), dataRow.Item("ErrorMessage"))
            End If

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)

        Finally
            Cursor = Cursors.Default
        End Try

    End Function


    ''' <summary>
    ''' A count of 1 is taken to mean no recipes: the only row left is the entry row, which the rest
    ''' of the code skips through IsNewRow.
    ''' </summary>
    Private Function fnDataVelidateMember() As Boolean
        fnDataVelidateMember = True

        If dgvDetail.Rows.Count = 1 Then
            mdCommonFunction.fnMessageBox(DF.MessageType.Run, "레시피를 추가하세요.")
            fnDataVelidateMember = False
        End If
    End Function


    ''' <summary>
    ''' Fills the time division combo and sets the default search range from now to seven days
    ''' ahead. It sets blnFormLoadComplete before the first list build, because fnUpdateListLeft
    ''' exits while the flag is False.
    ''' </summary>
    Private Sub frmLoad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call FUNC_SETCOMBO.fnSetComboTimeDivIdx(cboTimeDivIdx, False)

        dtpSearchDoDate.fnSetStartDate = Now
        dtpSearchDoDate.fnSetEndDate = Now.AddDays(7)

        Me.blnFormLoadComplete = True

        Try
            fnUpdateListLeft()

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)

        Finally
        End Try
    End Sub

    ''' <summary>
    ''' A cell without a tag is an empty slot, or one of the two division columns. It clears both
    ''' keys and opens a new menu for that row's time division. The combo is set before fnUpdateInfo
    ''' so that fnUpdateInfoSell queries the default sell list for this division. It is set again
    ''' afterwards, once fnUpdateInfo has reset the input panel.
    ''' </summary>
    Private Sub dgvMenu_CurrentCellChanged(sender As Object, e As EventArgs) Handles dgvMenu.CurrentCellChanged
        If dgvMenu.CurrentCell Is Nothing Then Exit Sub
        If dgvMenu.CurrentCell.Tag Is Nothing Then
            intDateIdx = 0
            intMenuIdx = 0
            DF.fnSetComboIdx(cboTimeDivIdx, CStr(dgvMenu.Rows(dgvMenu.CurrentCell.RowIndex).Cells(TimeDivIdx.Index).Value), 0)
            fnUpdateInfo()
            DF.fnSetComboIdx(cboTimeDivIdx, CStr(dgvMenu.Rows(dgvMenu.CurrentCell.RowIndex).Cells(TimeDivIdx.Index).Value), 0)
        Else
            ' A tag such as "12/34" gives intDateIdx 12 and intMenuIdx 34.
            intDateIdx = CInt(dgvMenu.CurrentCell.Tag.ToString().Split("/"c)(0))
            intMenuIdx = CInt(dgvMenu.CurrentCell.Tag.ToString().Split("/"c)(1))
            fnUpdateInfo()
        End If
    End Sub

    ''' <summary>
    ''' Reacts only to edits of the count or price columns. A blank cell becomes 0, and the value is
    ''' reformatted with two decimals before the totals are recomputed. fnUpdateMoney then reformats
    ''' the price again with zero decimals.
    ''' </summary>
    Private Sub dgvSell_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSell.CellEndEdit
        If blnBeginEditTF Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        Dim dbTemp As Double = 0
        Try
            Select Case e.ColumnIndex
                Case GoodsCount.Index, GoodsPriceShow.Index
                    With dgvSell.Rows(e.RowIndex)
                        If .Cells(e.ColumnIndex).Value Is Nothing Then .Cells(e.ColumnIndex).Value = 0
                        .Cells(e.ColumnIndex).Value = DF.fnFormatComma(DF.fnGetNumber(.Cells(e.ColumnIndex).Value, False), 2, False, False)
                        fnUpdateMoney()
                    End With
            End Select

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)

        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Records the cell value before the edit, so that dgvDetail_CellEndEdit can write it back.
    ''' </summary>
    Private Sub dgvDetail_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvDetail.CellBeginEdit
        If e.RowIndex < 0 Then Exit Sub
        If dgvDetail.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is Nothing Then
            strBeginText = ""
        Else
            strBeginText = dgvDetail.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        End If
    End Sub

    ''' <summary>
    ''' Handles edits of RecipeName only. Clearing the name on an existing row asks to delete that
    ''' row. Typing text opens the recipe picker with that text; the chosen recipes are appended as
    ''' new rows and the edited row is removed. Cancelling the picker restores the earlier text.
    ''' </summary>
    Private Sub dgvDetail_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDetail.CellEndEdit
        If blnBeginEditTF Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        Dim strTemp As String = ""
        Dim index As Integer = 0

        Try
            Select Case e.ColumnIndex
                Case RecipeName.Index
                    With dgvDetail.Rows(e.RowIndex)
                        If .Cells(e.ColumnIndex).Value Is Nothing Then .Cells(e.ColumnIndex).Value = ""
                        strTemp = .Cells(e.ColumnIndex).Value
                        If strTemp = "" Then
                            ' A blank entry row needs nothing, because it is not stored.
                            If Not dgvDetail.Rows(e.RowIndex).IsNewRow Then

                                If mdCommonFunction.fnMessageBox(DF.MessageType.AskDelete, "") Then
                                    Dim rowDelete As DataGridViewRow = dgvDetail.Rows(e.RowIndex)
                                    ' The DataGridView does not allow a row to be removed inside
                                    ' its own CellEndEdit, so removal is posted with BeginInvoke
                                    ' to run after the handler returns. The DataGridView check
                                    ' skips a row that is already gone by then.
                                    Me.BeginInvoke(New MethodInvoker(Sub() If rowDelete.DataGridView IsNot Nothing Then dgvDetail.Rows.Remove(rowDelete)))
                                Else
                                    .Cells(e.ColumnIndex).Value = strBeginText
                                End If
                            End If
                        Else
                            ' The dialog opens with the current date, the serving count and the
                            ' typed text. Whatever it returns is copied back into the editor.
                            Dim fTemp As New frmRecipeSelect(dtpDoDate.Value, txtServingCount.fnMoneyValue, strTemp)
                            If fTemp.ShowDialog() = DialogResult.OK Then

                                dtpDoDate.Value = fTemp.dtpTargetDate.Value
                                txtServingCount.fnSetMoneyValue = fTemp.txtServingCount.fnMoneyValue

                                Try
                                    index = 0
                                    ' Each checked item is fetched by the RecipeIdx held in its
                                    ' tag. With nothing checked, the single recipe from
                                    ' fnGetRecipeIdx is fetched instead.
                                    If fTemp.lvList.CheckedItems.Count > 0 Then
                                        For Each LItem As ListViewItem In fTemp.lvList.CheckedItems
                                            dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Text, "USP_Do_Recipe_SELECT_FOR_Menu",
                                                                                               New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY),
                                                                                               New SqlParameter("@RecipeIdx", MyCode.fnCtype(LItem.Tag).fnCode("RecipeIdx")),
                                                                                               New SqlParameter("@TargetDate", dtpDoDate.Value))


                                            If dtDataTable.Rows.Count > 0 Then

                                                For Each dataRow As DataRow In dtDataTable.Rows
                                                    index = dgvDetail.Rows.Add()
                                                    With dgvDetail.Rows(index)
                                                        For Each DGVC As DataGridViewColumn In dgvDetail.Columns
                                                            If dtDataTable.Columns.Contains(DGVC.DataPropertyName) Then
                                                                .Cells(DGVC.Index).Value = dataRow(DGVC.DataPropertyName)
                                                            End If
                                                        Next
                                                    End With
                                                Next
                                            End If
                                        Next
                                    Else
                                        dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Text, "USP_Do_Recipe_SELECT_FOR_Menu",
                                                                                           New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY),
                                                                                           New SqlParameter("@RecipeIdx", fTemp.fnGetRecipeIdx()),
                                                                                           New SqlParameter("@TargetDate", dtpDoDate.Value))


                                        If dtDataTable.Rows.Count > 0 Then

                                            For Each dataRow As DataRow In dtDataTable.Rows
                                                index = dgvDetail.Rows.Add()
                                                With dgvDetail.Rows(index)
                                                    For Each DGVC As DataGridViewColumn In dgvDetail.Columns
                                                        If dtDataTable.Columns.Contains(DGVC.DataPropertyName) Then
                                                            .Cells(DGVC.Index).Value = dataRow(DGVC.DataPropertyName)
                                                        End If
                                                    Next
                                                End With
                                            Next
                                        End If
                                    End If

                                Catch ex As Exception
                                    FUNC_REPORT.fnErrorReport(Me.Text, ex)

                                Finally
                                End Try
                                ' The row holding the typed search text is removed after the
                                ' handler returns, and the entry row is kept. The totals are
                                ' recomputed in the same deferred call, so txtGoodsPriceOrg
                                ' includes the rows just added.
                                Dim rowEdit As DataGridViewRow = dgvDetail.Rows(e.RowIndex)
                                Me.BeginInvoke(New MethodInvoker(Sub()
                                                                     If rowEdit.DataGridView IsNot Nothing AndAlso Not rowEdit.IsNewRow Then dgvDetail.Rows.Remove(rowEdit)
                                                                     fnUpdateMoney()
                                                                 End Sub))
                            Else
                                ' The picker was cancelled, so the text from before the edit is
                                ' put back.
                                .Cells(e.ColumnIndex).Value = strBeginText
                            End If
                        End If
                    End With
            End Select
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)

        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the money fields. For each sell row other than the entry row, an empty or
    ''' non-numeric price or count becomes 0, and the row sum is price times count formatted without
    ''' decimals. Price is then reformatted with zero decimals and count with two, and both totals
    ''' are written. Example: price 1500 and count 3 give a row sum of 4,500. The recipe prices in
    ''' dgvDetail are summed into txtGoodsPriceOrg last.
    ''' </summary>
    Public Sub fnUpdateMoney()
        Dim dbTemp As Double = 0
        Dim dbTotPrice As Double = 0
        Dim dbTotCount As Double = 0

        Try
            For Each RItem As DataGridViewRow In dgvSell.Rows
                If RItem.IsNewRow = False Then
                    dbTemp = 0
                    If RItem.Cells(GoodsPriceShow.Index).Value Is Nothing OrElse Not IsNumeric(DF.fnGetNumber(RItem.Cells(GoodsPriceShow.Index).Value, True)) Then RItem.Cells(GoodsPriceShow.Index).Value = 0
                    If RItem.Cells(GoodsCount.Index).Value Is Nothing OrElse Not IsNumeric(DF.fnGetNumber(RItem.Cells(GoodsCount.Index).Value, True)) Then RItem.Cells(GoodsCount.Index).Value = 0

                    dbTemp = CDbl(RItem.Cells(GoodsPriceShow.Index).Value)
                    RItem.Cells(GoodsPriceSum.Index).Value = DF.fnFormatComma((dbTemp * DF.fnFormatInteger(RItem.Cells(GoodsCount.Index).Value)), 0, False, False)
                    RItem.Cells(GoodsPriceShow.Index).Value = DF.fnFormatComma(DF.fnGetNumber(RItem.Cells(GoodsPriceShow.Index).Value, True), 0, False, False)
                    RItem.Cells(GoodsCount.Index).Value = DF.fnFormatComma(DF.fnGetNumber(RItem.Cells(GoodsCount.Index).Value, True), 2, False, False)

                    dbTotPrice += DF.fnFormatInteger(RItem.Cells(GoodsPriceSum.Index).Value)
                    dbTotCount += DF.fnFormatInteger(RItem.Cells(GoodsCount.Index).Value)
                End If
            Next
            txtTotCount.fnSetMoneyValue = dbTotCount
            txtTotPrice.fnSetMoneyValue = dbTotPrice

            ' dbTemp is reused here as the running sum of recipe prices.
            dbTemp = 0
            For Each RItem As DataGridViewRow In dgvDetail.Rows
                If RItem.IsNewRow = False Then
                    dbTemp += RItem.Cells(RecipePriceOrg.Index).Value
                End If
            Next
            txtGoodsPriceOrg.fnSetMoneyValue = dbTemp

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)

        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Also runs on Enter in the keyword box and on the refresh button, which the save and delete
    ''' handlers click to rebuild the grid.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click, txtKeyword.evKeyEnter, btnParentRefresh.Click
        If Me.blnFormLoadComplete = False Then Exit Sub
        fnUpdateListLeft()
    End Sub

    ''' <summary>
    ''' Clears only the menu key and keeps intDateIdx, so fnUpdateInfo resets the panel and the
    ''' details, and reloads sell rows for the same date key.
    ''' </summary>
    Private Sub btnParentInit_Click(sender As System.Object, e As System.EventArgs) Handles btnParentInit.Click
        intMenuIdx = 0
        fnUpdateInfo()
    End Sub

    ''' <summary>
    ''' The button stays disabled during the save, so repeat clicks cannot start a second save.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnParentSave.Click
        With Me.btnParentSave
            .Enabled = False
            If Not fnDataVelidateMember() Then
                .Enabled = True
            Else
                ' The insert-or-update choice and the log key are taken before fnSave, because
                ' fnSave replaces intMenuIdx with the saved menu's key.
                Dim blnInsertTF As Boolean = (intMenuIdx = 0)
                Dim strReportKey As String = intDateIdx & "/" & intMenuIdx & "/" & cboTimeDivIdx.Text & "/" & dtpDoDate.Value
                If fnSave() Then
                    If blnInsertTF Then
                        DF.fnShowMsg(DF.MessageList.Insert)
                        FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Insert, strReportKey)
                    Else
                        DF.fnShowMsg(DF.MessageList.Update)
                        FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Update, strReportKey)
                    End If
                    ' Resets the editor to a new menu first, then rebuilds the grid so the saved
                    ' menu shows up.
                    Me.btnParentInit.PerformClick()
                    Me.btnParentRefresh.PerformClick()
                End If

                .Enabled = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Needs a selected menu and a confirmation. A positive Idx from the delete procedure counts as
    ''' success and triggers a grid rebuild. Otherwise the procedure's ErrorMessage is shown.
    ''' </summary>
    Private Sub btnParentDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParentDelete.Click
        If intMenuIdx = 0 Then mdCommonFunction.fnMessageBox(DF.MessageType.Run, "상담을 선택하세요.") : Exit Sub
        If Not mdCommonFunction.fnMessageBox(DF.MessageType.AskDelete, "") Then Exit Sub

        Dim intTemp As Integer = 0
        ' Built before the call, so the log entry records the keys of the deleted menu.
        Dim strReportKey As String = intDateIdx & "/" & intMenuIdx & "/" & cboTimeDivIdx.Text & "/" & dtpDoDate.Value

        Dim dataRow As DataRow

        Try
            dataRow = mdCommonFunction.fnGetExecProcDataRow(Me.Text, "USP_Do_Menu_Delete",
                                            New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY),
                                            New SqlParameter("@MemberIdx", mdGlobalVars.VAR_MEMBER_Idx),
                                            New SqlParameter("@DateIdx", intDateIdx),
                                            New SqlParameter("@MenuIdx", intMenuIdx))
            If dataRow.Item("Idx") > 0 Then
                DF.fnShowMsg(DF.MessageList.Delete)
                FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Delete, "삭제:" & strReportKey)
                Me.btnParentRefresh.PerformClick()
            Else
                mdCommonFunction.fnMessageBox(DF.MessageType.Run, dataRow.Item("ErrorMessage"))
            End If

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)

        Finally
        End Try
    End Sub

    Private Sub btnClose2_Click(sender As Object, e As EventArgs) Handles btnParentClose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Follows the same fetch-and-append steps as the picker branch of dgvDetail_CellEndEdit, but
    ''' opens with empty search text and removes no row. The totals are recomputed even if fetching
    ''' failed.
    ''' </summary>
    Private Sub btnDetailAdd_Click(sender As Object, e As EventArgs) Handles btnDetailAdd.Click
        Dim fTemp As New frmRecipeSelect(dtpDoDate.Value, txtServingCount.fnMoneyValue, "")

        If fTemp.ShowDialog() = DialogResult.OK Then

            dtpDoDate.Value = fTemp.dtpTargetDate.Value
            txtServingCount.fnSetMoneyValue = fTemp.txtServingCount.fnMoneyValue

            Dim i As Integer = 0
            Dim index As Integer = 0

            Try

                If fTemp.lvList.CheckedItems.Count > 0 Then
                    For Each LItem As ListViewItem In fTemp.lvList.CheckedItems
                        dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_Do_Recipe_SELECT_FOR_Menu",
                                                                               New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY),
                                                                               New SqlParameter("@RecipeIdx", MyCode.fnCtype(LItem.Tag).fnCode("RecipeIdx")),
                                                                               New SqlParameter("@TargetDate", dtpDoDate.Value))


                        If dtDataTable.Rows.Count > 0 Then

                            For Each dataRow As DataRow In dtDataTable.Rows
                                index = dgvDetail.Rows.Add()
                                With dgvDetail.Rows(index)
                                    For Each DGVC As DataGridViewColumn In dgvDetail.Columns
                                        If dtDataTable.Columns.Contains(DGVC.DataPropertyName) Then
                                            .Cells(DGVC.Index).Value = dataRow(DGVC.DataPropertyName)
                                        End If
                                    Next
                                End With
                            Next
                        End If
                    Next
                Else
                    dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_Do_Recipe_SELECT_FOR_Menu",
                                                                           New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY),
                                                                           New SqlParameter("@RecipeIdx", fTemp.fnGetRecipeIdx()),
                                                                           New SqlParameter("@TargetDate", dtpDoDate.Value))


                    If dtDataTable.Rows.Count > 0 Then

                        For Each dataRow As DataRow In dtDataTable.Rows
                            index = dgvDetail.Rows.Add()
                            With dgvDetail.Rows(index)
                                For Each DGVC As DataGridViewColumn In dgvDetail.Columns
                                    If dtDataTable.Columns.Contains(DGVC.DataPropertyName) Then
                                        .Cells(DGVC.Index).Value = dataRow(DGVC.DataPropertyName)
                                    End If
                                Next
                            End With
                        Next
                    End If
                End If

            Catch ex As Exception
                FUNC_REPORT.fnErrorReport(Me.Text, ex)

            Finally
            End Try
            fnUpdateMoney()
        End If

    End Sub

    ''' <summary>
    ''' The entry row cannot be deleted. The totals are recomputed whether or not the user
    ''' confirmed.
    ''' </summary>
    Private Sub btnDetailDelete_Click(sender As Object, e As EventArgs) Handles btnDetailDelete.Click
        If dgvDetail.CurrentCell Is Nothing Then
            mdCommonFunction.fnMessageBox(DF.MessageType.Run, "메뉴를 선택하세요.")
        Else
            If Not dgvDetail.Rows(dgvDetail.CurrentCell.RowIndex).IsNewRow AndAlso mdCommonFunction.fnMessageBox(DF.MessageType.AskDelete, "") Then dgvDetail.Rows.RemoveAt(dgvDetail.CurrentCell.RowIndex)
            fnUpdateMoney()
        End If
    End Sub

    ''' <summary>
    ''' The combo is reloaded whatever the dialog returns, so that divisions changed there appear.
    ''' </summary>
    Private Sub btnTimeDivCfg_Click(sender As Object, e As EventArgs) Handles btnTimeDivCfg.Click
        Dim f = New frmRecipeDivCfg("TimeDiv")
        If f.ShowDialog() = DialogResult.OK Then
        End If
        Call FUNC_SETCOMBO.fnSetComboTimeDivIdx(cboTimeDivIdx, False)
    End Sub

    ''' <summary>
    ''' Copies the menu in the editor to a chosen date. It clears intMenuIdx, so the next save goes
    ''' through the new-menu path, and keeps intDateIdx, which fnSave passes along with the new
    ''' DoDate. Sell rows reload for that date key, while the header fields and recipe rows stay as
    ''' they are. Nothing is stored until the user saves.
    ''' </summary>
    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        If intMenuIdx = 0 Then
            mdCommonFunction.fnMessageBox(DF.MessageType.Run, "내역을 선택하세요.")
        Else
            Dim fTemp As New frmSelectDate
            If fTemp.ShowDialog() = DialogResult.OK Then
                intMenuIdx = 0
                dtpDoDate.Value = fTemp.dtpDate.Value
                Call fnUpdateInfoSell()
                mdCommonFunction.fnMessageBox(DF.MessageType.Run, "저장을 누르면 저장됩니다.")
            End If
        End If
    End Sub

    Private Sub btnParentPrint_Click(sender As Object, e As EventArgs) Handles btnParentPrint.Click
        Try
            Dim sglRowHeigh As Single = 20
            ' Divides a fixed height of 160 among the rows so the whole grid prints at that size.
            ' For example, 8 rows get 20 each, and an empty grid keeps 20.
            If dgvMenu.Rows.Count > 0 Then sglRowHeigh = 160 / dgvMenu.Rows.Count

            ' The heading carries the search date range, and the footer carries the print date.
            Dim gridPrint As New DF_DATAGRID_PRINT2(Me.Text, dgvMenu, Me.Text, dtpSearchDoDate.fnGetStartDate.ToString("기준일 : yyyy년M월d일~") & dtpSearchDoDate.fnGetEndDate.ToString("yyyy년M월d일"), "", "", "", True, "", "", "출력일:" & Now.ToString("yyyy년 MM월 dd일"), sglRowHeigh, 7, True, "", 1, 0, "-1", "", "")

            gridPrint.fnPrintDocument(True)
            FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Run, "리스트 출력")

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)

        End Try
    End Sub

    ''' <summary>
    ''' Exports dgvMenu as currently shown and logs the export.
    ''' </summary>
    Private Sub btnParentExcel_Click(sender As Object, e As EventArgs) Handles btnParentExcel.Click
        DF.fnExcelOutput(dgvMenu, Me.Text)
        FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Print, "엑셀출력")
    End Sub

    Private Sub btnSendOrder_Click(sender As Object, e As EventArgs) Handles btnSendOrder.Click

    End Sub
End Class
