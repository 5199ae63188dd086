''' <summary>
''' A dialog for choosing one recipe, along with a target date and a serving count, which the caller
''' reads through the getter functions after the dialog closes with OK. Load fills the three filter
''' combos, sets blnFormLoadComplete and runs the recipe search. If a keyword was passed in and
''' exactly one recipe matches, Load selects that row and clicks the confirm button itself.
''' Selecting a single row copies the recipe, food-division and time-division keys and names from
''' the row's tag into fields, then reloads the ingredient list. Add, modify and delete each end by
''' re-running the search.
''' </summary>
Public Class frmRecipeSelect
    Inherits frm1ShowDialogParent
    ''' <summary>
    ''' Key of the chosen recipe. A value of 0 means none, and the confirm handlers then require a
    ''' list selection before closing.
    ''' </summary>
    Private intRecipeIdx As Integer = 0
    Private strRecipeName As String = ""

    ''' <summary>
    ''' Filled together with the recipe fields when exactly one row is selected. A new search does
    ''' not reset this field or the time-division fields.
    ''' </summary>
    Private intFoodDivIdx As Integer = 0
    Private strFoodDIvName As String = ""

    Private intTimeDivIdx As Integer = 0
    Private strTimeDIvName As String = ""

    ''' <summary>
    ''' Set only by the parameterised constructor, so Load keeps the caller's date instead of the
    ''' two-day default.
    ''' </summary>
    Private blnTargetDateGiven As Boolean = False

    ''' <summary>
    ''' Queries USP_Do_Recipe_SELECT_For_List with the combo values, the public checkbox and the
    ''' keyword, and rebuilds the list. It then reselects the row whose tag text equals the list's
    ''' remembered key, if any.
    ''' </summary>
    Private Sub fnUpdateList(lvListItem As Quariza.VistaList)
        If blnFormLoadComplete = False Then Exit Sub
        Dim intCurrentIndex As Integer = -1 '그리드 인덱스 조사 변수
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Cleared before the query so that a recipe whose row has gone from the results is not
            ' returned as the choice.
            Me.intRecipeIdx = 0
            Me.strRecipeName = ""

            dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_Do_Recipe_SELECT_For_List", _
                     New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                    , New SqlClient.SqlParameter("@Memberidx", VAR_MEMBER_Idx) _
                    , New SqlClient.SqlParameter("@Process", Quariza.DF.fnComboData(cboProcess, 0)) _
                    , New SqlClient.SqlParameter("@FoodDivIdx", Quariza.DF.fnComboData(cboFoodDivIdx, 0)) _
                    , New SqlClient.SqlParameter("@TimeDivIdx", Quariza.DF.fnComboData(cboTimeDivIdx, 0)) _
                    , New SqlClient.SqlParameter("@PublicTF", chkPublicTF.Checked) _
                    , New SqlClient.SqlParameter("@Keyword", txtKeyword.Text) _
                    )

            With lvListItem
                .BeginUpdate()
                .Items.Clear()
                ' The ingredient list is emptied too, since its rows belonged to the previous
                ' selection.
                Me.lvGoods.Items.Clear()

                If dtDataTable.Rows.Count > 0 Then
                    For Each r As DataRow In dtDataTable.Rows
                        Dim item As ListViewItem = .Items.Add(r("TimeDIvName"), 0)
                        item.UseItemStyleForSubItems = False
                        ' The tag keeps the whole data row, and the selection handler reads
                        ' RecipeIdx and the names back from it by column name.
                        item.Tag = New Quariza.MyCode("", r)

                        ' The row stores the colour as an ARGB integer.
                        item.ForeColor = Color.FromArgb(r("TimeDivColor"))

                        item.SubItems.Add(r("FoodDIvName").ToString).ForeColor = Color.FromArgb(r("FoodDivColor"))
                        item.SubItems.Add(r("RecipeName").ToString)

                        ' The sharing column shows "○" for a public recipe owned by the current
                        ' member, "타사" for a public recipe owned by another member, and nothing
                        ' for a non-public one.
                        If r("PublicTF") Then If r("MemberIdx") = VAR_MEMBER_Idx Then item.SubItems.Add("○") Else item.SubItems.Add("타사") Else item.SubItems.Add("")

                        item.SubItems.Add(r("ProcessText").ToString)

                        ' Remembers the index of the row matching the previously selected key. It
                        ' stays -1 when no row matches.
                        If Quariza.MyCode.fnCtype(item.Tag).fnText = lvListItem.fnCurrentListItemKey Then intCurrentIndex = item.Index
                        item = Nothing
                    Next
                End If
            End With
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            ' Runs in Finally so the list repaints and the cursor returns even when the query
            ' throws.
            lvListItem.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try
        Try
            ' Restoring the selection has its own Try so that a failure here is reported
            ' separately from a failed load.
            lvListItem.fnSelectedIndex = intCurrentIndex
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Loads the ingredient rows for intRecipeIdx at the dtpTargetDate value. It must run after the
    ''' selection handler has set intRecipeIdx; with 0 it queries recipe 0.
    ''' </summary>
    Private Sub fnUpdateListDetail(lvListItem As Quariza.VistaList)
        If blnFormLoadComplete = False Then Exit Sub
        Dim intCurrentIndex As Integer = -1 '그리드 인덱스 조사 변수
        Me.Cursor = Cursors.WaitCursor
        Try
            dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_Do_Recipe_Detail_SELECT", _
                     New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                    , New SqlClient.SqlParameter("@RecipeIdx", Me.intRecipeIdx) _
                    , New SqlClient.SqlParameter("@TargetDate", Me.dtpTargetDate.Value) _
                    )
            With lvListItem
                .BeginUpdate()
                .Items.Clear()
                If dtDataTable.Rows.Count > 0 Then

                    For Each r As DataRow In dtDataTable.Rows
                        Dim item As ListViewItem = .Items.Add(r("BidGoodsName").ToString, 0)
                        item.UseItemStyleForSubItems = False
                        item.Tag = New Quariza.MyCode("", r)
                        item.SubItems.Add(r("BidGoodsStd").ToString)
                        item.SubItems.Add(r("Unit").ToString)
                        item.SubItems.Add(r("BidGoodsMemo").ToString)

                        item.SubItems.Add(r("GoodsCompany").ToString)
                        item.SubItems.Add(r("GoodsName").ToString)
                        item.SubItems.Add(r("GoodsStd").ToString)
                        item.SubItems.Add(r("UnitText").ToString)
                        ' Count and price values are shown with two decimal places through
                        ' fnFormatComma.
                        item.SubItems.Add(Quariza.DF.fnFormatComma(r("GoodsCountOne"), 2, False, False))
                        item.SubItems.Add(Quariza.DF.fnFormatComma(r("GoodsPriceShow"), 2, False, False))
                        item.SubItems.Add(Quariza.DF.fnFormatComma(r("GoodsPriceSum"), 2, False, False))
                        item.SubItems.Add(r("Nation").ToString)
                        item.SubItems.Add(r("DetailMemo").ToString)

                        If Quariza.MyCode.fnCtype(item.Tag).fnText = lvListItem.fnCurrentListItemKey Then intCurrentIndex = item.Index
                        item = Nothing
                    Next
                    ' Adds the summary rows only when at least one ingredient row exists, summing
                    ' the count and price columns.
                    mdCommonFunction.fnListViewSum(Me.lvGoods, -1, ch2GoodsName.Index, {ch2GoodsCount.Index, ch2GoodsPrice.Index}, "합계", "누계", ch2GoodsStd.Index)
                End If
            End With
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            lvListItem.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try
        Try
            lvListItem.fnSelectedIndex = intCurrentIndex
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Used when the caller supplies the date, serving count and keyword. A non-empty keyword makes
    ''' Load try to confirm automatically.
    ''' </summary>
    Public Sub New(DoDate As DateTime, ServingCount As Integer, Keyword As String)
        InitializeComponent()
        Me.dtpTargetDate.Value = DoDate
        Me.blnTargetDateGiven = True
        Me.txtServingCount.fnSetMoneyValue = ServingCount
        Me.txtKeyword.Text = Keyword
    End Sub

    Private Sub frmLoad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Defaults the date to two days ahead, keeping the current time of day. For example,
            ' opening the dialog on a Monday gives Wednesday.
            If Me.blnTargetDateGiven = False Then Me.dtpTargetDate.Value = Now.AddDays(2)
            FUNC_SETCOMBO.fnSetComboProcess(Me.cboProcess, True)
            FUNC_SETCOMBO.fnSetComboFoodDivIdx(Me.cboFoodDivIdx, True)
            FUNC_SETCOMBO.fnSetComboTimeDivIdx(Me.cboTimeDivIdx, True)
            ' Must be set before fnUpdateList, which exits immediately while this flag is False.
            blnFormLoadComplete = True

            fnUpdateList(lvList)
            If Me.txtKeyword.Text.Length > 0 Then
                If Me.lvList.Items.Count = 1 Then
                    ' Clearing and then setting the selection forces SelectedIndexChanged, so the
                    ' recipe fields are filled before the confirm click reads intRecipeIdx.
                    Me.lvList.Items(0).Selected = False
                    Me.lvList.Items(0).Selected = True
                    Me.btnSave2.PerformClick()
                ElseIf Me.lvList.Items.Count = 0 Then
                    Me.txtKeyword.Focus()
                ElseIf Me.lvList.Items.Count > 1 Then
                    ' With several matches the list is placed first in the tab order and focused,
                    ' so the user can pick with the arrow keys and Enter.
                    lvList.TabIndex = 0
                    pnlInputTop.TabIndex = 1
                    Me.lvList.Focus()
                End If
            Else
                Me.txtKeyword.Focus()
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    Private Sub chkPublicTF_CheckedChanged(sender As Object, e As EventArgs) Handles chkPublicTF.CheckedChanged
        If blnFormLoadComplete = False Then Exit Sub
        Call fnUpdateList(lvList)
    End Sub

    Private Sub lvList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvList.SelectedIndexChanged
        ' With zero rows or more than one row selected, only the remembered key is cleared. The
        ' recipe and division fields keep their last values.
        If CType(sender, Quariza.VistaList).SelectedItems.Count = 0 Or CType(sender, Quariza.VistaList).SelectedItems.Count > 1 Then
            CType(sender, Quariza.VistaList).fnCurrentListItemKey = ""
        Else
            If CType(sender, Quariza.VistaList).SelectedItems(0).Tag.GetType.ToString <> "Quariza.MyCode" Then Exit Sub '재검색되면 tag가 mycode형식이 아닌 string으로 변하므로

            Try
                If CType(sender, Quariza.VistaList).SelectedItems(0).Tag.GetType.ToString = "Quariza.MyCode" Then
                    With CType(sender, Quariza.VistaList)
                        .fnCurrentListItemKey = Quariza.MyCode.fnCtype(.SelectedItems(0).Tag).fnText
                        ' Each fnCode call reads a column of the stored row by name.
                        Me.intRecipeIdx = Quariza.MyCode.fnCtype(.SelectedItems(0).Tag).fnCode("RecipeIdx")
                        Me.strRecipeName = Quariza.MyCode.fnCtype(.SelectedItems(0).Tag).fnCode("RecipeName")

                        Me.intFoodDivIdx = Quariza.MyCode.fnCtype(.SelectedItems(0).Tag).fnCode("FoodDivIdx")
                        Me.strFoodDIvName = Quariza.MyCode.fnCtype(.SelectedItems(0).Tag).fnCode("FoodDIvName")

                        Me.intTimeDivIdx = Quariza.MyCode.fnCtype(.SelectedItems(0).Tag).fnCode("TimeDivIdx")
                        Me.strTimeDIvName = Quariza.MyCode.fnCtype(.SelectedItems(0).Tag).fnCode("TimeDIvName")
                    End With
                Else
                    Me.intRecipeIdx = 0
                    Me.strRecipeName = ""
                End If
            Catch ex As Exception
                Me.intRecipeIdx = 0
                Me.strRecipeName = ""
            Finally

            End Try
            ' Reloads the ingredients after the fields are set. If the Try failed, this runs with
            ' intRecipeIdx 0.
            fnUpdateListDetail(lvGoods)
        End If
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click, txtKeyword.evKeyEnter
        Call fnUpdateList(lvList)
    End Sub

    ''' <summary>
    ''' Shared by the button, Enter in the serving-count box and a double-click on the list. The
    ''' button is disabled for the duration so repeated triggers cannot overlap. Setting
    ''' DialogResult closes the modal dialog.
    ''' </summary>
    Private Sub btnSave2_Click(sender As Object, e As EventArgs) Handles btnSave2.Click, txtServingCount.evKeyEnter, lvList.DoubleClick
        Me.btnSave2.Enabled = False
        If intRecipeIdx = 0 Then
            ' Only when no recipe key is held does the handler insist that at least one row be
            ' selected.
            If lvList.fnValidListSelect(Quariza.DF.ValidListItem.OneOrMoreSelect, "") = False Then
                Me.btnSave2.Enabled = True
                Exit Sub
            End If
        End If
        Me.DialogResult = DialogResult.OK
        Me.btnSave2.Enabled = True

    End Sub

    ''' <summary>
    ''' Enter on the list does the same as the confirm handler, repeating its checks inline.
    ''' </summary>
    Private Sub lvList_KeyDown(sender As Object, e As KeyEventArgs) Handles lvList.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.btnSave2.Enabled = False
            If intRecipeIdx = 0 Then
                If lvList.fnValidListSelect(Quariza.DF.ValidListItem.OneOrMoreSelect, "") = False Then
                    Me.btnSave2.Enabled = True
                    Exit Sub
                End If
            End If
            Me.DialogResult = DialogResult.OK
            Me.btnSave2.Enabled = True
        End If
    End Sub

    '추가 클릭 - 레시피 입력창
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        ' A key of 0 opens the registration form for a new recipe. The list refreshes only if that
        ' form returns OK.
        Dim frm As New frmRecipeReg(0, False)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call fnUpdateList(lvList)
        End If
    End Sub

    '수정
    Private Sub btnModify_Click(sender As Object, e As EventArgs) Handles btnModify.Click
        ' Modifying requires exactly one selected row, unlike delete, which accepts one or more.
        If lvList.fnValidListSelect(Quariza.DF.ValidListItem.OneSelectOnly, "레시피를") = False Then Exit Sub
        Dim frm As New frmRecipeReg(Quariza.MyCode.fnCtype(lvList).fnCode("RecipeIdx"), False)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call fnUpdateList(lvList)
        End If
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If lvList.fnValidListSelect(Quariza.DF.ValidListItem.OneOrMoreSelect, "레시피를") = False Then Exit Sub
        ' Stops unless the user answers the confirmation question positively.
        If mdCommonFunction.fnMessageBox(Quariza.DF.MessageType.Question, "") = False Then Exit Sub
        Dim intRets As Integer = 0
        Dim lstTagMycode As New ArrayList
        Try
            For Each item As ListViewItem In Me.lvList.CheckedItems
                ' Builds one entry per checked row, holding company key, member key and recipe key
                ' in the same order as the procedure's parameters.
                lstTagMycode.Add(New Quariza.MyCode("0", New Object() {VAR_COMPANY_KEY, VAR_MEMBER_Idx, Quariza.MyCode.fnCtype(item.Tag).fnCode("RecipeIdx")}))
            Next
            ' Runs the delete procedure with the per-row value list. Each entry's fnText is then
            ' read back as that row's result.
            intRets = mdCommonFunction.fnGetExecProcScalar(Me.Text, lstTagMycode, "USP_Do_Recipe_DELETE", _
                                                    New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                                                    , New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx) _
                                                    , New SqlClient.SqlParameter("@RecipeIdx", 0) _
                                                    )
            '변수선언---------------
            Dim intSuccessCount As Integer = 0
            For Each r As Quariza.MyCode In lstTagMycode
                ' Counts the rows whose result is positive. For example, three checked rows
                ' returning 1, 0 and 1 give a count of 2: the finish message, a work log entry and
                ' a refresh. If every result is 0, a warning is shown instead.
                If CInt(r.fnText) > 0 Then intSuccessCount += 1
            Next
            If intSuccessCount > 0 Then
                Quariza.DF.fnShowMsg(Quariza.DF.MessageList.Finish)
                FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Delete, "레시피 삭제:" & intSuccessCount & "건")
                fnUpdateList(lvList)
            Else
                mdCommonFunction.fnMessageBox(Quariza.DF.MessageType.Warning, "삭제할 수 없는 정보입니다.")
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub

    Public Function fnGetServingCount() As Integer
        ' CInt rounds half to even, so a value of 2.5 becomes 2 and 3.5 becomes 4.
        Return CInt(Me.txtServingCount.fnMoneyValue)
    End Function
    Public Function fnGetTargetDate() As DateTime
        Return Me.dtpTargetDate.Value
    End Function
    ''' <summary>
    ''' Meaningful after the dialog closed with OK, and 0 when no recipe was selected.
    ''' </summary>
    Public Function fnGetRecipeIdx() As Integer
        Return Me.intRecipeIdx
    End Function
    Public Function fnGetRecipeName() As String
        Return Me.strRecipeName
    End Function


    ''' <summary>
    ''' Holds whatever the last single-row selection stored, even if a later search emptied the
    ''' list.
    ''' </summary>
    Public Function fnGetFoodDivIdx() As Integer
        Return Me.intFoodDivIdx
    End Function
    Public Function fnGetFoodDIvName() As String
        Return Me.strFoodDIvName
    End Function

    Public Function fnGetTimeDivIdx() As Integer
        Return Me.intTimeDivIdx
    End Function
    Public Function fnGetTimeDIvName() As String
        Return Me.strTimeDIvName
    End Function


End Class
