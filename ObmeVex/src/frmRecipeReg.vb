' A modal dialog for creating, editing or copying a recipe: a header of food and time divisions,
' name, process, public flag and memo, plus a grid of goods lines with counts and prices. The Load
' handler fills the combos, then fnUpdateInfo reads the header and detail rows from stored
' procedures. Grid edits go through the CellBeginEdit/CellEndEdit pair and the goods search
' dialog, and each change ends in fnUpdateMoney, which recomputes line sums, totals and row
' colours. Saving runs validation first, then fnSave writes the header, takes the returned index
' and writes every grid line against it.
Imports System.Data.SqlClient
Imports Quariza.DF
Imports ObmeVex.mdGlobalVars
Imports LandeTra.BASE_LIB

Public Class frmRecipeReg
    Inherits ObmeVex.frm1ShowDialogParent

    ''' <summary>
    ''' Recipe key shared by loading and saving: 0 means a new recipe, so fnSave's procedure call
    ''' inserts; a positive value loads and updates that recipe. fnSave overwrites it with the index
    ''' the database returns.
    ''' </summary>
    Private intRecipeIdx As Integer = 0

    ''' <summary>
    ''' Besides the Load reset to 0, copy mode also skips the author check in fnUpdateInfo, so any
    ''' member can copy another member's recipe.
    ''' </summary>
    Private blnCopyTF As Boolean = False   '복사해서 적용할 때 True 값

    ''' <summary>
    ''' Passed as-is to each goods search dialog opened from this form.
    ''' </summary>
    Private intGoodsCount As Integer = 0

    ''' <summary>
    ''' Guard flag read by the grid key and edit handlers; while it is True they return without
    ''' doing anything.
    ''' </summary>
    Private blnBeginEditTF As Boolean = False

    ''' <summary>
    ''' Goods name a cell held when editing began, kept so CellEndEdit can put it back if the user
    ''' clears the name or cancels the search.
    ''' </summary>
    Private strCurrentGoodsName As String = ""

#Region " Windows 폼 디자이너에서 생성한 코드 "

    ''' <summary>
    ''' RecipeIdx 0 opens an empty form; a positive value is loaded in the Load handler; CopyTF
    ''' loads that recipe and then saves it as a new one.
    ''' </summary>
    Public Sub New(RecipeIdx As Integer, CopyTF As Boolean)
        MyBase.New()

        'Windows 폼 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()

        intRecipeIdx = RecipeIdx
        blnCopyTF = CopyTF

    End Sub

#End Region

    ''' <summary>
    ''' Fills the header panel and the goods grid from the database for intRecipeIdx, or clears the
    ''' panel when the index is 0. The grid is always emptied first so a reload never appends to old
    ''' rows.
    ''' </summary>
    Private Sub fnUpdateInfo()
        dgvGoods.Rows.Clear()

        ' A new recipe has nothing to read, so only the input panel is reset.
        If intRecipeIdx = 0 Then
            Call fnSetTextInit(pnlinput, True, False, False)
        Else
            Dim blnSecret As Boolean = False

            Try

                ' Header row for the recipe; the company key limits the lookup to the current
                ' company.
                dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_Recipe_SELECT_FOR_Modify", _
                                                                                                                New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                                                                                                New SqlParameter("@RecipeIdx", intRecipeIdx) _
                                                                                                                )
                ' Each returned column is written into the matching control of pnlinput by
                ' fnSetTextFromDataRow.
                If dtDataTable.Rows.Count > 0 Then
                    For Each dr As DataRow In dtDataTable.Rows

                        Call fnSetTextFromDataRow(dr, pnlinput)

                        '작성자가 아니면 수정못하게..
                        If Not blnCopyTF AndAlso dr("MemberIdx") <> VAR_MEMBER_Idx Then
                            ' Nothing else in this form enables btnOK again. btnSave_Click cannot
                            ' fire while the button is disabled, so a recipe written by another
                            ' member can be viewed but not saved, except as a copy.
                            btnOK.Enabled = False
                        End If

                    Next
                Else
                    ' No header row was found, so the form falls back to a new recipe: the
                    ' recursive call takes the index-0 branch and resets the panel. The detail
                    ' query below still runs afterwards, with index 0.
                    intRecipeIdx = 0
                    Call fnUpdateInfo()
                End If

                ' Detail lines are read with a target date three days ahead, which the procedure
                ' receives as @TargetDate.
                dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_Recipe_Detail_SELECT",
                                                                                                                New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                                                                                New SqlParameter("@RecipeIdx", intRecipeIdx),
                                                                                                                New SqlParameter("@TargetDate", Now.AddDays(3))
                                                                                                                )
                If dtDataTable.Rows.Count > 0 Then
                    Dim intRowIndex As Integer = 0

                    For Each dr As DataRow In dtDataTable.Rows

                        '복사해서 쓰는 경우는 작년 계약증인것 때문네 GoodsIdx가 1 보다 크거나 0이면 넘어감
                        If dr("GoodsIdx") > 1 Or dr("GoodsIdx") = 0 Then
                            ' For example, a line with GoodsIdx 57 or 0 is shown, while a line
                            ' with GoodsIdx 1 or a negative value is dropped. The filter applies
                            ' to plain loads as well as copies, so such lines are lost if the
                            ' recipe is saved again.
                            intRowIndex = dgvGoods.Rows.Add(1)

                            With dgvGoods.Rows(intRowIndex)
                                For Each dgvc As DataGridViewColumn In dgvGoods.Columns
                                    ' Only grid columns whose DataPropertyName is a column of the
                                    ' result are filled; other cells stay empty until a goods
                                    ' search fills them.
                                    If dtDataTable.Columns.Contains(dgvc.DataPropertyName) Then
                                        Select Case dgvc.Name
                                            Case "GoodsCount"
                                                .Cells(dgvc.Name).Value = fnFormatComma(CStr(dr(dgvc.DataPropertyName)), 2, False, False)

                                            Case "ReserveDate" '날짜 변환
                                                .Cells(dgvc.Name).Value = fnFormatDate(CDate(dr(dgvc.DataPropertyName)))

                                            Case Else
                                                .Cells(dgvc.Name).Value = dr(dgvc.DataPropertyName)
                                        End Select

                                    End If
                                Next
                            End With

                            intRowIndex += 1
                        End If

                    Next

                    ' Recomputes line sums, totals and row colours for the loaded lines, without
                    ' the extra numeric coercion used on save.
                    Call fnUpdateMoney(False)


                End If



            Catch ex As Exception
                Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Writes the header, then all detail lines, and returns True only if both steps finish. The
    ''' header is written first because its returned index is the key every detail line needs.
    ''' </summary>
    Private Function fnSave() As Boolean
        Dim blnReturn As Boolean = False
        Dim drReturn As DataRow = Nothing
        Dim cmArrayList As New ArrayList

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Each header control is passed through fnSetTextFromDataRow with Nothing as the row
            ' to build an argument for the procedure. @RecipeIdx 0 creates a recipe; a positive
            ' value updates it.
            drReturn = fnGetExecProcDataRow(Me.Text, "USP_Do_Recipe_INSERT", _
                                                New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                                New SqlParameter("@RecipeIdx", intRecipeIdx), _
                                                fnSetTextFromDataRow(Nothing, cboFoodDivIdx), _
                                                fnSetTextFromDataRow(Nothing, cboTimeDivIdx), _
                                                fnSetTextFromDataRow(Nothing, txtRecipeName), _
                                                fnSetTextFromDataRow(Nothing, rdoProcess), _
                                                fnSetTextFromDataRow(Nothing, chkPublicTF), _
                                                fnSetTextFromDataRow(Nothing, txtEtcMemo), _
                                                New SqlParameter("@MemberIdx", VAR_MEMBER_Idx))

            ' The procedure reports success with a positive Idx and failure with Idx 0 or less
            ' plus an ErrorMessage column.
            Select Case drReturn("Idx")

                Case Is > 0
                    ' Stored before the details are written, so if the detail step then fails, a
                    ' second save updates this header instead of inserting another one.
                    intRecipeIdx = drReturn("Idx")


                    'First Detail...
                    cmArrayList.Clear()
                    ' Placeholder rows are skipped. Empty identity and count cells become 0 and
                    ' empty text cells become "" so each MyCode gets a value for every argument.
                    For Each dgvr As DataGridViewRow In dgvGoods.Rows
                        If Not dgvr.IsNewRow Then
                            If dgvr.Cells("GoodsIdx").Value Is Nothing Or dgvr.Cells("GoodsIdx").Value Is DBNull.Value Then
                                dgvr.Cells("GoodsIdx").Value = 0
                            End If

                            If dgvr.Cells("GoodsCount").Value Is Nothing Or dgvr.Cells("GoodsCount").Value Is DBNull.Value Then
                                dgvr.Cells("GoodsCount").Value = 0
                            End If

                            If dgvr.Cells(BidGoodsName.Index).Value Is Nothing Then
                                dgvr.Cells(BidGoodsName.Index).Value = ""
                            End If

                            If dgvr.Cells(BidGoodsMemo.Index).Value Is Nothing Then
                                dgvr.Cells(BidGoodsMemo.Index).Value = ""
                            End If

                            If dgvr.Cells(BidGoodsStd.Index).Value Is Nothing Then
                                dgvr.Cells(BidGoodsStd.Index).Value = ""
                            End If

                            If dgvr.Cells(Unit.Index).Value Is Nothing Then
                                dgvr.Cells(Unit.Index).Value = ""
                            End If
                            ' The values after the leading empty string line up one-to-one with
                            ' the parameters given to USP_Do_Recipe_Detail_INSERT below (company
                            ' key, recipe index, count, goods index, detail memo, then the four
                            ' Bid/Unit texts), so the two lists must be changed together.
                            cmArrayList.Add(New Quariza.MyCode("", _
                                                               VAR_COMPANY_KEY, _
                                                               intRecipeIdx, _
                                                               fnGetNumber(CStr(dgvr.Cells("GoodsCount").Value), False), _
                                                               dgvr.Cells(GoodsIdx.Index).Value, _
                                                               dgvr.Cells(DetailMemo.Index).Value, _
                                                               dgvr.Cells(BidGoodsName.Index).Value, _
                                                               dgvr.Cells(BidGoodsMemo.Index).Value, _
                                                               dgvr.Cells(BidGoodsStd.Index).Value, _
                                                               dgvr.Cells(Unit.Index).Value))
                        End If
                    Next
                    ' The parameters here carry only placeholder values; the row values for each
                    ' line are the ones gathered in cmArrayList.
                    Call fnGetExecProcScalar(Me.Text, cmArrayList, "USP_Do_Recipe_Detail_INSERT", _
                                                New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                                New SqlParameter("@RecipeIdx", 0), _
                                                  New SqlParameter("@GoodsCount", 0.01), _
                                                New SqlParameter("@GoodsIdx", 0), _
                                                New SqlParameter("@DetailMemo", ""), _
                                                New SqlParameter("@BidGoodsName", ""), _
                                                  New SqlParameter("@BidGoodsMemo", ""), _
                                                  New SqlParameter("@BidGoodsStd", ""), _
                                                New SqlParameter("@Unit", ""))

                    blnReturn = True

                ' Idx 0 or less: the header was rejected, no detail is written and the procedure's
                ' message is shown.
                Case Else
                    Call fnMessageBox(Quariza.DF.MessageType.Stop, CStr(drReturn("ErrorMessage")))


            End Select

        Catch ex As Exception
            ' Any exception during either step is reported and shown, and the method returns
            ' False, so btnSave_Click keeps the dialog open.
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
            Call fnMessageBox(Quariza.DF.MessageType.Stop, "저장중 오류가 발생하였습니다. 다시 저장하세요.")
            blnReturn = False
        Finally
            Me.Cursor = Cursors.Default
        End Try

        Return blnReturn

    End Function

    ''' <summary>
    ''' Checks the recipe name, then normalizes grid cells so that saving sees no missing values. It
    ''' returns False only when the name check fails.
    ''' </summary>
    Private Function fnDataVelidateMember() As Boolean
        Dim blnReturn As Boolean = True
        Dim intIndex As Integer = 0

        ' On failure fnValidCheck returns False and nothing in the grid is changed.
        blnReturn = txtRecipeName.fnValidCheck("레시피명을", 0, 0)

        If blnReturn = False Then
            Return False
        End If


        '숫자입력하는 칼럼.. Null값 들어가면 안됨..
        For Each dgvr As DataGridViewRow In dgvGoods.Rows
            ' Unlike fnSave, this pass also sets a GoodsIdx that is not numeric to 0, so the index
            ' passed to the detail procedure is always numeric.
            If Not dgvr.IsNewRow Then
                If dgvr.Cells("GoodsCount").Value Is Nothing Or dgvr.Cells("GoodsCount").Value Is DBNull.Value Then
                    dgvr.Cells("GoodsCount").Value = 0
                End If

                If dgvr.Cells("GoodsIdx").Value Is Nothing OrElse dgvr.Cells("GoodsIdx").Value Is DBNull.Value OrElse Not IsNumeric(dgvr.Cells("GoodsIdx").Value) Then
                    dgvr.Cells("GoodsIdx").Value = 0
                End If


                If dgvr.Cells(BidGoodsName.Index).Value Is Nothing Then
                    dgvr.Cells(BidGoodsName.Index).Value = ""
                End If

                If dgvr.Cells(BidGoodsMemo.Index).Value Is Nothing Then
                    dgvr.Cells(BidGoodsMemo.Index).Value = ""
                End If

                If dgvr.Cells(BidGoodsStd.Index).Value Is Nothing Then
                    dgvr.Cells(BidGoodsStd.Index).Value = ""
                End If

                If dgvr.Cells(Unit.Index).Value Is Nothing Then
                    dgvr.Cells(Unit.Index).Value = ""
                End If

            End If

        Next

        ' Reaching here means the name check passed, so the result is True.
        Return blnReturn
    End Function

    ''' <summary>
    ''' Order matters: the combos are filled before fnUpdateInfo so they already hold their items
    ''' when the loaded recipe's values are written into them.
    ''' </summary>
    Private Sub frmLoad_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call FUNC_SETCOMBO.fnSetComboFoodDivIdx(cboFoodDivIdx, False)
        Call FUNC_SETCOMBO.fnSetComboTimeDivIdx(cboTimeDivIdx, False)


        Call fnListSizeLoad(dgvGoods, Me.Name)
        blnFormLoadComplete = True

        ' A new recipe (index 0) skips loading and keeps the empty form.
        If intRecipeIdx > 0 Then Call fnUpdateInfo()

        '복사해서 쓰는 경우 INDEX 를 0 으로 처리함..
        If blnCopyTF Then
            ' Reset after loading, so the grid and header keep the copied data while the next save
            ' takes the insert path and creates a new recipe.
            intRecipeIdx = 0
        End If
    End Sub

    ''' <summary>
    ''' Recomputes each line's price sum and the total count and price, then colours incomplete
    ''' lines. blnSaveTF adds a stricter pass that replaces any non-numeric price or count with 0.
    ''' </summary>
    Public Sub fnUpdateMoney(blnSaveTF As Boolean)
        Dim dbPrice As Double = 0
        Dim dbTotalPriceSum As Double = 0
        Dim dbTotalGoodsCount As Double = 0
        Dim dbGoodsPriceShow As Double = 0
        Dim dbGoodsPriceSum As Double = 0
        Dim strTaxDiv As String = "A"
        Dim intSerNo As Integer = 1


        Try
            ' Only lines with a goods name contribute to the totals; lines without one still have
            ' their count coerced to a number.
            For Each dgvr As DataGridViewRow In dgvGoods.Rows
                If Not dgvr.IsNewRow Then

                    dbPrice = 0

                    ' With blnSaveTF False, a price cell that CDbl cannot convert raises an
                    ' exception further down; the Catch reports it, and the remaining rows, totals
                    ' and colours are not updated.
                    If blnSaveTF Then
                        If dgvr.Cells("GoodsPriceShow").Value Is Nothing OrElse IsNumeric(dgvr.Cells("GoodsPriceShow").Value) = False Then
                            dgvr.Cells("GoodsPriceShow").Value = 0
                        End If

                        If dgvr.Cells("GoodsCount").Value Is Nothing OrElse IsNumeric(dgvr.Cells("GoodsCount").Value) = False Then
                            dgvr.Cells("GoodsCount").Value = 0
                        End If
                    End If


                    ' The count is tested after fnGetNumber so formatted text in the cell still
                    ' counts as numeric.
                    If dgvr.Cells("GoodsCount").Value Is Nothing OrElse IsNumeric(fnGetNumber(CStr(dgvr.Cells("GoodsCount").Value), False)) = False Then
                        dgvr.Cells("GoodsCount").Value = 0
                    End If

                    If dgvr.Cells("GoodsName").Value Is Nothing Then
                        dgvr.Cells("GoodsName").Value = ""
                    End If

                    strTaxDiv = CStr(dgvr.Cells("TaxDiv").Value)

                    intSerNo += 1

                    ' Unnamed lines skip pricing, so their GoodsPriceSum cell is left as it was.
                    If dgvr.Cells("GoodsName").Value.ToString.Length > 0 Then

                        ' Worked example: price 1200 and count 2.5 give a line sum of 1200 × 2.5 =
                        ' 3000, which is added to dbTotalPriceSum, while 2.5 is added to
                        ' dbTotalGoodsCount.
                        dbPrice = CDbl(dgvr.Cells(GoodsPriceShow.Index).Value)
                        dgvr.Cells("GoodsPriceShow").Value = fnFormatComma(CStr(dbPrice), 0, False, False)

                        If dgvr.Cells("GoodsCount").Value IsNot Nothing AndAlso IsNumeric(fnGetNumber(CStr(dgvr.Cells("GoodsCount").Value), False)) = True Then

                            ' The formatted count is written back before it is added, so the grid
                            ' and the total use the same value.
                            dgvr.Cells("GoodsCount").Value = fnFormatComma(fnGetNumber(CStr(dgvr.Cells("GoodsCount").Value), True), 2, False, False)
                            dbTotalGoodsCount += dgvr.Cells("GoodsCount").Value
                            ' The line sum is built from the count in its formatted form, run back
                            ' through fnGetNumber, so display formatting does not enter the
                            ' product.
                            dgvr.Cells("GoodsPriceSum").Value = fnFormatComma(CStr(dbPrice * CDbl(fnGetNumber(CStr(dgvr.Cells("GoodsCount").Value), True))), 2, False, False)

                            dbTotalPriceSum += CDbl(fnGetNumber(CStr(dgvr.Cells("GoodsPriceSum").Value), True))
                        End If

                    End If

                End If
            Next

            ' The total count goes through fnFormatComma and then fnFormatInteger before it is
            ' shown.
            txtTotCount.fnSetMoneyValue = CStr(fnFormatInteger(fnFormatComma(CStr(dbTotalGoodsCount), 2, False, False)))

            ' The total price is passed as the plain sum, without the comma formatting used in the
            ' lines.
            txtTotPrice.fnSetMoneyValue = CStr(dbTotalPriceSum)

            ' Second pass over the rows after all values are normalized, so the zero tests below
            ' compare numbers.
            For Each dgvr As DataGridViewRow In dgvGoods.Rows
                If Not dgvr.IsNewRow Then
                    ' A line is marked OrangeRed when its count is 0, or when the price column is
                    ' visible and its price is 0. The colour is changed only in visible columns,
                    ' and a complete line is set back to black.
                    If (dgvGoods.Columns(GoodsPriceShow.Index).Visible And dgvr.Cells("GoodsPriceShow").Value = 0) Or dgvr.Cells("GoodsCount").Value = 0 Then
                        For intIndex As Integer = 0 To dgvGoods.Columns.Count - 1
                            If dgvGoods.Columns(intIndex).Visible Then
                                dgvr.Cells(intIndex).Style.ForeColor = Color.OrangeRed
                            End If
                        Next
                    Else
                        For intIndex As Integer = 0 To dgvGoods.Columns.Count - 1
                            If dgvGoods.Columns(intIndex).Visible Then
                                dgvr.Cells(intIndex).Style.ForeColor = Color.Black
                            End If
                        Next
                    End If

                End If
            Next
        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally


        End Try

    End Sub

    ' Delete 버튼
    Public Sub fnRowDelete(Optional blnQustionTF As Boolean = True)

        ' The row to delete is taken from the first selected cell; with no selection the user is
        ' told to choose a line.
        If dgvGoods.SelectedCells.Count = 0 Then
            Call fnMessageBox(Quariza.DF.MessageType.Stop, "삭제할 상품을 선택하세요.")
            Exit Sub
        End If

        ' The grid's placeholder new row cannot be removed, so it gets the same prompt.
        If dgvGoods.Rows(dgvGoods.SelectedCells(0).RowIndex).IsNewRow Then
            Call fnMessageBox(Quariza.DF.MessageType.Stop, "삭제할 상품을 선택하세요.")
            Exit Sub
        End If

        ' A read-only goods name marks a line that this form refuses to delete.
        If dgvGoods.Rows(dgvGoods.SelectedCells(0).RowIndex).Cells(GoodsName.Index).ReadOnly Then
            Call fnMessageBox(Quariza.DF.MessageType.Stop, "삭제할 수 없는 상품입니다.")
            Exit Sub
        End If
        Try

            If blnQustionTF Then
                If fnMessageBox(Quariza.DF.MessageType.Question, "삭제하시겠습니까?") = False Then
                    Exit Sub
                End If
            End If

            ' Deletes one row even if cells in several rows are selected.
            dgvGoods.Rows.RemoveAt(dgvGoods.SelectedCells(0).RowIndex)

            ' Totals and colours are recomputed without the removed line.
            Call fnUpdateMoney(False)



        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try

    End Sub

    ' Add 버튼
    Public Sub fnRowAdd()
        ' -1 means no reusable row was found yet.
        Dim intRowCount As Integer = -1

        Try
            ' Reuses the first row that is either the placeholder new row or has an empty
            ' BidGoodsName, so repeated Add presses do not pile up blank lines.
            For Each dgvr As DataGridViewRow In dgvGoods.Rows
                If dgvr.IsNewRow Then
                    intRowCount = dgvr.Index
                    Exit For
                Else
                    If dgvr.Cells(BidGoodsName.Index).Value Is Nothing OrElse dgvr.Cells(BidGoodsName.Index).Value.ToString = "" Then
                        intRowCount = dgvr.Index
                        Exit For
                    End If
                End If
            Next

            '행이 없으면 행을 추가..
            If intRowCount < 0 Then
                ' No reusable row exists, so an empty row is appended and its index is used.
                intRowCount = dgvGoods.Rows.Add(1)
            End If

            ' Puts the cursor in the BidGoodsName cell of the chosen row so typing can start at
            ' once.
            fnGridViewCellSelect(dgvGoods, BidGoodsName.Index, intRowCount)

        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try

    End Sub

    ' Insert 버튼
    Public Sub fnRowInsert()

        ' Without a current cell there is no position to insert at, so nothing happens.
        If dgvGoods.CurrentCell IsNot Nothing Then
            Dim intRowCount As Integer = dgvGoods.CurrentCell.RowIndex

            ' Adds one blank row at the current row's index, pushing that row and the ones below
            ' it down by one.
            dgvGoods.Rows.Insert(intRowCount, 1)
        End If

    End Sub


    ''' <summary>
    ''' Clicking a row header switches the grid to full-row selection and selects that row;
    ''' CellClick switches back.
    ''' </summary>
    Private Sub dgvGoods_RowHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvGoods.RowHeaderMouseClick
        dgvGoods.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        If e.RowIndex >= 0 Then
            dgvGoods.Rows(e.RowIndex).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Returns the grid to cell selection, so a row-header click followed by a cell click selects
    ''' just that cell.
    ''' </summary>
    Private Sub dgvGoods_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGoods.CellClick
        dgvGoods.SelectionMode = DataGridViewSelectionMode.CellSelect
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            dgvGoods.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
        End If
    End Sub

    Private Sub dgvGoods_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvGoods.KeyDown
        If blnBeginEditTF Then Exit Sub   '소스코드 강제수정에 대한 예외처리..

        If e.Control Then
            If e.KeyCode = Keys.I Then
                fnRowInsert()
            End If

            If e.KeyCode = Keys.A Then
                fnRowAdd()
            End If

            If e.KeyCode = Keys.D Then
                fnRowDelete()
            End If
        End If

        ' Delete alone also removes the line, with the same confirmation question as the button.
        If e.KeyCode = Keys.Delete Then
            fnRowDelete()
        End If
    End Sub

    ''' <summary>
    ''' Records the goods name before an edit starts, so CellEndEdit can restore it if the new entry
    ''' is cleared or cancelled.
    ''' </summary>
    Private Sub dgvGoods_CellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvGoods.CellBeginEdit
        ' Begin Edit
        If blnBeginEditTF Then Exit Sub '소스코드 강제수정에 대한 예외처리..

        Select Case e.ColumnIndex
            Case GoodsName.Index
                '입력되기 전에..
                If dgvGoods.Rows(e.RowIndex).Cells("GoodsName").Value IsNot Nothing Then
                    strCurrentGoodsName = dgvGoods.Rows(e.RowIndex).Cells("GoodsName").Value.ToString
                Else
                    strCurrentGoodsName = ""
                End If


        End Select
    End Sub

    ''' <summary>
    ''' After a goods name edit, the typed text is resolved through the goods search; after a count
    ''' or price edit, the value is normalized and totals are recomputed.
    ''' </summary>
    Private Sub dgvPlace_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGoods.CellEndEdit
        If blnBeginEditTF Then Exit Sub '소스코드 강제수정에 대한 예외처리..
        If e.RowIndex < 0 Then Exit Sub

        Dim strText As String = ""
        Dim dtTargetDate As Date = Now
        Dim dblGoodsPrice As Double = 0

        Try

            ' Goods searches from cell edits use tomorrow as the target date.
            dtTargetDate = Now.AddDays(1)

            Select Case e.ColumnIndex
                Case GoodsName.Index

                    With dgvGoods.Rows(e.RowIndex)
                        ' GoodsIdx is made non-null first, because the restore checks below
                        ' compare it with 0.
                        If .Cells("GoodsIdx").Value Is Nothing OrElse .Cells("GoodsIdx").Value Is DBNull.Value Then
                            .Cells("GoodsIdx").Value = 0
                        End If
                        If .Cells(e.ColumnIndex).Value IsNot Nothing AndAlso Not .Cells(e.ColumnIndex).Value Is DBNull.Value Then
                            strText = CStr(.Cells(e.ColumnIndex).Value)
                        End If


                        ' Clearing the name asks whether to delete the line. If the user declines,
                        ' the old name is restored only when the line is linked to goods (GoodsIdx
                        ' > 0); a free-typed line keeps the empty name.
                        If strText.Length = 0 Then
                            If dgvGoods.Rows(e.RowIndex).IsNewRow = False Then
                                If fnMessageBox(Quariza.DF.MessageType.Question, "삭제하시겠습니까?") = True Then
                                    dgvGoods.Rows.RemoveAt(e.RowIndex)
                                ElseIf strCurrentGoodsName.Length > 0 And .Cells("GoodsIdx").Value > 0 Then
                                    .Cells("GoodsName").Value = strCurrentGoodsName
                                End If
                            End If
                        Else
                            ' The typed text opens the goods search. On OK, the TAB key moves the
                            ' cursor to the next cell.
                            If fnGetGoodsIdx(dgvGoods.Rows(e.RowIndex), strText, dtTargetDate) = True Then
                                System.Windows.Forms.SendKeys.Send("{TAB}")
                            Else
                                ' Search cancelled: for example, a line that held another name
                                ' with GoodsIdx 57 and now has new text gets its old name back,
                                ' while a line with GoodsIdx 0 keeps the text as typed.
                                If strCurrentGoodsName.Length > 0 And .Cells("GoodsIdx").Value > 0 Then
                                    .Cells("GoodsName").Value = strCurrentGoodsName
                                End If

                                Call fnUpdateMoney(False)
                            End If
                        End If

                    End With

                ' Count and price edits: an empty cell becomes 0, and the text is passed through
                ' fnGetNumber before totals are recomputed.
                Case GoodsCount.Index, GoodsPriceShow.Index

                    With dgvGoods.Rows(e.RowIndex)
                        If .Cells(e.ColumnIndex).Value Is Nothing Then
                            .Cells(e.ColumnIndex).Value = 0
                        End If

                        .Cells(e.ColumnIndex).Value = fnGetNumber(CStr(.Cells(e.ColumnIndex).Value), False)

                        Call fnUpdateMoney(False)

                    End With

            End Select

        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Opens the goods search with the typed name and target date. On OK it copies the chosen goods
    ''' into the grid row, recomputes totals and returns True; on cancel the row is untouched and
    ''' the result is False.
    ''' </summary>
    Private Function fnGetGoodsIdx(drItem As DataGridViewRow, strGoodsName As String, dtTargetDate As Date) As Boolean
        Dim blnReturn As Boolean = False

        Dim dblPrice_B As Double = 0
        Dim dblPrice_C As Double = 0

        Dim intGoodsIdx As Integer = 0

        Try
            Dim frm As New frmGoodsSearch(strGoodsName, dtTargetDate, intGoodsCount, "", False, False, False, False, False, Nothing, "")

            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                With drItem
                    ' Identity, company, name, spec, unit, info, nation, price and tax columns are
                    ' always overwritten with the chosen goods.
                    .Cells(GoodsIdx.Index).Value = frm.fnGetGoodsIdx
                    .Cells(CompanyNickName.Index).Value = frm.fnGetDataRow.fnCode("CompanyNickName").ToString
                    .Cells(GoodsCompany.Index).Value = frm.fnGetDataRow.fnCode("GoodsCompany").ToString
                    .Cells(GoodsName.Index).Value = frm.fnGetGoodsName()
                    .Cells(GoodsStd.Index).Value = frm.fnGetDataRow.fnCode("GoodsStd")
                    .Cells(UnitText.Index).Value = frm.fnGetDataRow.fnCode("UnitText")
                    .Cells(GoodsInfo.Index).Value = frm.fnGetDataRow.fnCode("GoodsInfo")
                    .Cells(Nation.Index).Value = frm.fnGetDataRow.fnCode("Nation")

                    ' An existing count is kept, so picking different goods does not reset the
                    ' quantity already entered.
                    If .Cells(GoodsCount.Index).Value Is Nothing Or .Cells(GoodsCount.Index).Value Is DBNull.Value Then
                        .Cells(GoodsCount.Index).Value = 0
                    End If
                    .Cells(GoodsPriceShow.Index).Value = frm.fnGetDataRow.fnCode("PriceShow")
                    .Cells(TaxDiv.Index).Value = frm.fnGetDataRow.fnCode("TaxDiv")
                    ' The detail memo is cleared whenever goods are chosen.
                    .Cells(DetailMemo.Index).Value = ""

                    dblPrice_B = CDbl(frm.fnGetDataRow.fnCode("PriceShow"))

                    '존재하지 않으면..
                    If .Cells(BidGoodsName.Index).Value Is Nothing OrElse .Cells(BidGoodsName.Index).Value.ToString.Length = 0 Then
                        .Cells(BidGoodsName.Index).Value = frm.fnGetGoodsName()
                    End If


                    ' The Bid name, memo, spec and unit cells are filled only when they are empty,
                    ' so text the user typed there survives choosing different goods.
                    If .Cells(BidGoodsMemo.Index).Value Is Nothing OrElse .Cells(BidGoodsMemo.Index).Value.ToString.Length = 0 Then
                        .Cells(BidGoodsMemo.Index).Value = frm.fnGetDataRow.fnCode("GoodsInfo")
                    End If

                    If .Cells(BidGoodsStd.Index).Value Is Nothing OrElse .Cells(BidGoodsStd.Index).Value.ToString.Length = 0 Then
                        .Cells(BidGoodsStd.Index).Value = frm.fnGetDataRow.fnCode("GoodsStd")
                    End If

                    If .Cells(Unit.Index).Value Is Nothing OrElse .Cells(Unit.Index).Value.ToString.Length = 0 Then
                        .Cells(Unit.Index).Value = frm.fnGetDataRow.fnCode("UnitText")
                    End If


                End With

                Call fnUpdateMoney(False)
                ' True tells CellEndEdit that goods were chosen, so it moves focus on instead of
                ' restoring the old name.
                blnReturn = True

            End If
        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try

        Return blnReturn

    End Function
    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        Call fnRowDelete()
    End Sub

    Private Sub btnAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click
        Call fnRowAdd()
    End Sub

    ''' <summary>
    ''' Adds many goods at once: the search dialog is shown with its selection column, and every
    ''' checked result becomes a new grid line.
    ''' </summary>
    Private Sub btnAddAll_Click(sender As System.Object, e As System.EventArgs) Handles btnAddAll.Click
        Dim intIndex As Integer = 0
        Dim intTargetIndex As Integer = 0

        Dim dtTargetDate As Date = Now.AddDays(1)

        Try
            Dim frm As New frmGoodsSearch("", dtTargetDate, intGoodsCount, "", False, False, False, False, False, Nothing, "")
            ' Makes the checkbox column visible so several goods can be picked.
            frm.SelectTF.Visible = True

            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Only rows whose SelectTF cell converts to True are copied; each one is appended
                ' as a new line, even if the same goods are already in the grid.
                For Each dgvr As DataGridViewRow In frm.fnGetDataGrid.Rows
                    If CBool(dgvr.Cells("SelectTF").Value) Then
                        ' The row is freshly appended, so the Bid cells are normally empty and
                        ' take the search values below.
                        intTargetIndex = dgvGoods.Rows.Add(1)
                        With dgvGoods.Rows(intTargetIndex)
                            .Cells(GoodsIdx.Index).Value = dgvr.Cells("GoodsIdx").Value
                            .Cells(CompanyNickName.Index).Value = dgvr.Cells("CompanyNickName").Value.ToString
                            .Cells(GoodsCompany.Index).Value = dgvr.Cells("GoodsCompany").Value.ToString
                            .Cells(GoodsName.Index).Value = dgvr.Cells("GoodsName").Value.ToString
                            .Cells(GoodsStd.Index).Value = dgvr.Cells("GoodsStd").Value.ToString
                            .Cells(UnitText.Index).Value = dgvr.Cells("UnitText").Value.ToString
                            .Cells(GoodsInfo.Index).Value = dgvr.Cells("GoodsInfo").Value.ToString
                            .Cells(Nation.Index).Value = dgvr.Cells("Nation").Value.ToString
                            If .Cells(GoodsCount.Index).Value Is Nothing Or .Cells(GoodsCount.Index).Value Is DBNull.Value Then
                                .Cells(GoodsCount.Index).Value = 0
                            End If
                            .Cells(GoodsPriceShow.Index).Value = dgvr.Cells("PriceShow").Value.ToString
                            .Cells(TaxDiv.Index).Value = dgvr.Cells("TaxDiv").Value.ToString
                            .Cells(DetailMemo.Index).Value = ""

                            '이행 생성되면..
                            If .Cells(BidGoodsName.Index).Value Is Nothing OrElse .Cells(BidGoodsName.Index).Value.ToString.Length = 0 Then
                                .Cells(BidGoodsName.Index).Value = dgvr.Cells("GoodsName").Value.ToString()
                            End If

                            '존재하지 않으면..
                            If .Cells(BidGoodsMemo.Index).Value Is Nothing OrElse .Cells(BidGoodsMemo.Index).Value.ToString.Length = 0 Then
                                .Cells(BidGoodsMemo.Index).Value = dgvr.Cells("GoodsInfo").Value.ToString
                            End If

                            If .Cells(BidGoodsStd.Index).Value Is Nothing OrElse .Cells(BidGoodsStd.Index).Value.ToString.Length = 0 Then
                                .Cells(BidGoodsStd.Index).Value = dgvr.Cells("GoodsStd").Value.ToString
                            End If

                            If .Cells(Unit.Index).Value Is Nothing OrElse .Cells(Unit.Index).Value.ToString.Length = 0 Then
                                .Cells(Unit.Index).Value = dgvr.Cells("UnitText").Value.ToString
                            End If

                        End With

                    End If

                Next

            End If

            ' Runs whether or not the dialog returned OK, so totals and colours always match the
            ' grid afterwards.
            Call fnUpdateMoney(False)

        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Validates, saves, logs the action and closes the dialog with OK on success; on any failure
    ''' the dialog stays open.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' Disabled for the whole save so a second click cannot start another save while this one
        ' runs.
        btnOK.Enabled = False

        If fnDataVelidateMember() = False Then
            btnOK.Enabled = True
            Exit Sub
        End If

        ' Taken before fnSave, because fnSave replaces intRecipeIdx with the saved index and the
        ' insert/update choice would be lost.
        Dim blnInsert As Boolean = intRecipeIdx = 0

        If fnSave() Then
            ' The log line joins the saved index, recipe name, company title and the two totals,
            ' each followed by a slash.
            Dim strLog As String = intRecipeIdx & "/" & Me.txtRecipeName.Text & "/" & VAR_COMPANY_TITLE & "/" & txtTotPrice.fnMoneyValue & "/" & txtTotCount.fnMoneyValue & "/"

            If blnInsert Then
                Call fnShowMsg(Quariza.DF.MessageList.Insert)
                Call FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Insert, strLog & "")
            Else
                Call fnShowMsg(Quariza.DF.MessageList.Update)
                Call FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Update, strLog & "")
            End If

            ' Setting DialogResult closes the modal dialog and tells the caller the recipe was
            ' saved.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        End If

        ' Re-enabled whether or not the save succeeded.
        btnOK.Enabled = True

    End Sub

    ''' <summary>
    ''' Opens the division settings dialog for the time division; the result is ignored.
    ''' </summary>
    Private Sub btnTimeDivCfg_Click(sender As System.Object, e As System.EventArgs) Handles btnTimeDivCfg.Click
        Dim frm As New frmRecipeDivCfg("TimeDiv")

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then

        End If

        ' Both combo lists are refilled after the settings dialog closes, OK or not, so any
        ' changes made there show up here.
        Call FUNC_SETCOMBO.fnSetComboTimeDivIdx(cboTimeDivIdx, False)
        Call FUNC_SETCOMBO.fnSetComboFoodDivIdx(cboFoodDivIdx, False)


    End Sub


End Class
