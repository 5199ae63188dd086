' A Windows Forms dialog lets the user pick a recipe from a searchable list, copy one registered
' by another member, or create a new one. It then hands the chosen recipe, food-division and
' time-division values back through getter functions once DialogResult is OK. A search fills
' lvList from a stored procedure. Selecting a row copies that row's columns into the private
' fields and loads its goods into lvGoods. The constructor seeds the fields and Load fills the
' combos before setting blnFormLoadComplete, which both list loaders check before querying. With
' auto-save, Load confirms at once without showing a list.
Imports System.Data.SqlClient
Imports Quariza
Imports Quariza.DF


Public Class frmSelectRecipe

    ''' <summary>
    ''' Selected or newly saved recipe key; zero means no recipe is chosen, and fnUpdateList and
    ''' failed selections put it back to zero.
    ''' </summary>
    Private intRecipeIdx As Integer = 0
    Private intRegMemberIdx As Integer = 0
    Private strRecipeName As String = ""
    Private blnAutoSaveTF As Boolean = False
    Private intFoodDivIdx As Integer = 0
    Private strFoodDivName As String = ""
    Private intTimeDivIdx As Integer = 0
    ''' <summary>
    ''' Keeps the caller's time division apart from intTimeDivIdx, so the selection handler can tell
    ''' whether the caller fixed one or left it to the recipe.
    ''' </summary>
    Private intCallerTimeDivIdx As Integer = 0
    Private strTimeDivName As String = ""
    ''' <summary>
    ''' Passed to the detail query so the goods rows are fetched for the caller's date.
    ''' </summary>
    Private dtTargetDate As DateTime

    Private blnSelectTF As Boolean = False

    ''' <summary>
    ''' Rebuilds the recipe list from the filter controls; calls made before Load has finished are
    ''' ignored.
    ''' </summary>
    Private Sub fnUpdateList(ByVal lvListItem As Quariza.VistaList)
        If blnFormLoadComplete = False Then Exit Sub

        Dim intSelectedIndex As Integer = -1

        Me.Cursor = Cursors.WaitCursor

        Try
            ' The list is rebuilt with no row selected, so the previous recipe key must not
            ' survive until a new selection sets it.
            intRecipeIdx = 0
            ' Filters come from both combos, the public checkbox and the keyword text, together
            ' with the company and member keys.
            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_Recipe_SELECT_For_List",
                                       {New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                       New SqlParameter("@Memberidx", VAR_MEMBER_Idx),
                                        New SqlParameter("@Process", "A"),
                                        New SqlParameter("@FoodDivIdx", fnComboData(cboFoodDivIdx, 0)),
                                        New SqlParameter("@TimeDivIdx", fnComboData(cboTimeDivIdx, 0)),
                                        New SqlParameter("@PublicTF", chkPublicTF.Checked),
                                       New SqlParameter("@Keyword", txtKeyword.Text)})

            lvListItem.BeginUpdate()
            lvListItem.Items.Clear()
            ' The goods list belonged to the previous selection, so it is emptied along with the
            ' recipe list.
            lvGoods.Items.Clear()
            If dtDataTable.Rows.Count > 0 Then
                For Each dtRow As DataRow In dtDataTable.Rows
                    ' Each item carries a MyCode holding the whole DataRow in its Tag, which the
                    ' selection handler reads columns back from; the colors are stored ARGB
                    ' integers.
                    With lvListItem.Items.Add(dtRow("TimeDIvName"), 0)
                        .UseItemStyleForSubItems = False
                        .Tag = New MyCode("", dtRow)
                        .ForeColor = Color.FromArgb(dtRow("TimeDivColor"))
                        .SubItems.Add(dtRow("FoodDIvName").ToString).ForeColor = Color.FromArgb(dtRow("FoodDivColor"))
                        .SubItems.Add(dtRow("RecipeName").ToString)
                        ' Recipes registered by the current member get a fixed blue label, while
                        ' others show the registering company's nickname.
                        If dtRow("MemberIdx") = VAR_MEMBER_Idx Then
                            .SubItems.Add("직접등록").ForeColor = Color.DodgerBlue
                        Else
                            .SubItems.Add(dtRow("CompanyNickName").ToString)
                        End If

                        .SubItems.Add(dtRow("ProcessText").ToString)

                    End With
                Next
            End If


        Catch ex As Exception
            fnErrorReport(Me.Text, ex)

        Finally
            ' EndUpdate sits in Finally so the list repaints even when the query throws.
            lvListItem.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try
        ' When rows exist, the first is selected and btnOK becomes the accept button so Enter
        ' confirms; otherwise focus returns to the keyword box for another search.
        If lvListItem.Items.Count > 0 Then
            Me.AcceptButton = btnOK
            lvListItem.fnSelectedIndex = 0
            lvListItem.Focus()
            Me.AcceptButton = btnOK
        Else
            txtKeyword.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Loads the goods of intRecipeIdx for dtTargetDate and re-selects the item whose key matches
    ''' the list's current key; if none matches, the index stays -1.
    ''' </summary>
    Private Sub fnUpdateListDetail(ByVal lvListItem As Quariza.VistaList)
        If blnFormLoadComplete = False Then Exit Sub

        Dim intSelectedIndex As Integer = -1

        Me.Cursor = Cursors.WaitCursor

        Try
            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_Recipe_Detail_SELECT",
                                        {New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                        New SqlParameter("@RecipeIdx", intRecipeIdx),
                                        New SqlParameter("@TargetDate", dtTargetDate)})

            lvListItem.BeginUpdate()
            lvListItem.Items.Clear()

            If dtDataTable.Rows.Count > 0 Then
                For Each dtRow As DataRow In dtDataTable.Rows
                    With lvListItem.Items.Add(dtRow("BidGoodsName").ToString, 0)
                        .UseItemStyleForSubItems = False
                        .Tag = New MyCode("", dtRow)
                        .SubItems.Add(dtRow("BidGoodsStd").ToString)
                        .SubItems.Add(dtRow("Unit").ToString)
                        .SubItems.Add(dtRow("BidGoodsMemo").ToString)

                        .SubItems.Add(dtRow("GoodsCompany").ToString)
                        .SubItems.Add(dtRow("GoodsName").ToString)
                        .SubItems.Add(dtRow("GoodsStd").ToString)
                        .SubItems.Add(dtRow("UnitText").ToString)
                        .SubItems.Add(fnFormatComma(dtRow("GoodsCountOne"), 2, False, False))
                        .SubItems.Add(fnFormatComma(dtRow("GoodsPriceShow"), 2, False, False))
                        .SubItems.Add(fnFormatComma(dtRow("GoodsPriceSum"), 2, False, False))
                        .SubItems.Add(dtRow("Nation").ToString)
                        .SubItems.Add(dtRow("DetailMemo").ToString)

                        ' Compares each new item's text key with the key remembered by the list,
                        ' so a reload keeps the same goods row highlighted.
                        If MyCode.fnCtype(.Tag).fnText = lvListItem.fnCurrentListItemKey Then
                            intSelectedIndex = .Index
                        End If

                    End With
                Next

                ' A totals row is added to lvGoods only when the query returned goods, summing the
                ' count and price columns.
                fnListViewSum(lvGoods, -1, ch2GoodsName.Index, {ch2GoodsCount.Index, ch2GoodsPrice.Index}, "합계", "누계", ch2GoodsStd.Index)

            End If


        Catch ex As Exception
            fnErrorReport(Me.Text, ex)

        Finally
            lvListItem.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try

        ' Selection runs in its own Try, so a failure here is reported without undoing the rows
        ' already loaded.
        Try
            lvListItem.fnSelectedIndex = intSelectedIndex
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when the list helper accepts the selection under the single-item rule; the
    ''' caller aborts otherwise.
    ''' </summary>
    Private Function fnDataVelidate() As Boolean

        Dim blnResult As Boolean = True
        blnResult = lvList.fnValidListSelect(Quariza.DF.ValidListItem.selectOne, "레시피를")

        If blnResult = False Then
            Return False
            Exit Function
        End If

        Return blnResult

    End Function


    ''' <summary>
    ''' The one keyword seeds both the new-recipe name and the search box, and the caller's time
    ''' division is stored twice so it survives later selections.
    ''' </summary>
    Public Sub New(ByVal strKeyword As String, ByVal AutoSaveTF As Boolean, ByVal intTempFoodDivIdx As Integer, ByVal intTempTimeDivIdx As Integer, ByVal FoodsDivText As String, ByVal TargetDate As System.DateTime)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        txtRecipeName.Text = strKeyword
        txtKeyword.Text = strKeyword
        blnAutoSaveTF = AutoSaveTF
        intFoodDivIdx = intTempFoodDivIdx
        intTimeDivIdx = intTempTimeDivIdx
        intCallerTimeDivIdx = intTempTimeDivIdx
        dtTargetDate = TargetDate
        txtFoodDIvName.Text = FoodsDivText
    End Sub

    ''' <summary>
    ''' The combos are filled before blnFormLoadComplete is set, so the list queries only run once
    ''' the filters hold values.
    ''' </summary>
    Private Sub frmLoad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try


            '콤보박스 설정

            fnSetComboFoodDivIdx(cboFoodDivIdx, True)
            fnSetComboTimeDivIdx(cboTimeDivIdx, True)

            blnFormLoadComplete = True

            ' Auto-save switches to new-recipe mode and runs btnOK_Click directly, creating the
            ' recipe from the constructor's name without loading the list.
            If blnAutoSaveTF = True Then
                rdoNew_TRUE.Checked = True
                btnOK_Click(btnOK, EventArgs.Empty)
            Else
                If blnSelectTF = False Then fnUpdateList(lvList)
            End If
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Each time the form activates with an empty list, it forces new-recipe mode and focuses the
    ''' food-division name box.
    ''' </summary>
    Private Sub frmSelectRecipe_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If lvList.Items.Count > 0 Then
            lvList.Focus()
        Else
            rdoNew_TRUE.Checked = True
            txtFoodDIvName.Focus()
        End If
    End Sub

    ''' <summary>
    ''' While the keyword box has focus, Enter must raise its own search event instead of the
    ''' dialog's accept button; Leave restores btnOK.
    ''' </summary>
    Private Sub txtKeyword_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKeyword.Enter
        Me.AcceptButton = Nothing
    End Sub

    Private Sub txtKeyword_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKeyword.Leave
        Me.AcceptButton = btnOK
    End Sub

    Private Sub dgvGoods_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.AcceptButton = btnOK

    End Sub

    ''' <summary>
    ''' Zero or several selected items clear the current key and return early, leaving the recipe
    ''' fields at their previous values and the goods list untouched.
    ''' </summary>
    Private Sub lvList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvList.SelectedIndexChanged
        If CType(sender, ListView).SelectedItems.Count = 0 Or CType(sender, ListView).SelectedItems.Count > 1 Then
            CType(sender, Quariza.VistaList).fnCurrentListItemKey = ""
            Exit Sub
        End If

        If CType(sender, ListView).SelectedItems(0).Tag.GetType.ToString <> "Quariza.MyCode" Then
            Exit Sub
        End If


        Try
            If CType(sender, ListView).SelectedItems(0).Tag.GetType.ToString = "Quariza.MyCode" Then
                With CType(sender, Quariza.VistaList)
                    .fnCurrentListItemKey = MyCode.fnCtype(.SelectedItems(0).Tag).fnText
                    ' fnCode reads named columns from the tagged row; if a read throws, only the
                    ' key and name are reset, while fields already assigned keep the new row's
                    ' values.
                    intRecipeIdx = MyCode.fnCtype(.SelectedItems(0).Tag).fnCode("RecipeIdx")
                    strRecipeName = MyCode.fnCtype(.SelectedItems(0).Tag).fnCode("RecipeName")
                    intRegMemberIdx = MyCode.fnCtype(.SelectedItems(0).Tag).fnCode("MemberIdx")
                    intFoodDivIdx = MyCode.fnCtype(.SelectedItems(0).Tag).fnCode("FoodDivIdx")
                    strFoodDivName = MyCode.fnCtype(.SelectedItems(0).Tag).fnCode("FoodDIvName")

                    ' Only filled from the recipe when the caller gave no time division, so each
                    ' selection then replaces it with that recipe's own.
                    If intCallerTimeDivIdx <= 0 Then
                        intTimeDivIdx = MyCode.fnCtype(.SelectedItems(0).Tag).fnCode("TimeDivIdx")
                        strTimeDivName = MyCode.fnCtype(.SelectedItems(0).Tag).fnCode("TimeDIvName")
                    End If
                End With
            Else
                intRecipeIdx = 0
                strRecipeName = ""
            End If
        Catch ex As Exception
            intRecipeIdx = 0
            strRecipeName = ""
        Finally

        End Try

        ' Runs after every single-item selection, even one reset to key zero, so lvGoods always
        ' matches the current intRecipeIdx.
        fnUpdateListDetail(lvGoods)

    End Sub

    ''' <summary>
    ''' Up or Down in any of the three text boxes moves focus into the recipe list and makes Enter
    ''' confirm.
    ''' </summary>
    Private Sub txtKeyword_KeyDown(ByVal sender As System.Object, _
                    ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKeyword.KeyDown, txtFoodDIvName.KeyDown, txtRecipeName.KeyDown
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            Me.AcceptButton = btnOK
            lvList.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Triggered by both the button and the keyword box's Enter event.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnSearch.Click, txtKeyword.evKeyEnter
        fnUpdateList(lvList)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnOK.Click
        ' Disabled against double submission; every exit path below turns it back on.
        btnOK.Enabled = False

        ' New mode inserts a recipe with -1 for the recipe and food-division keys, passing the
        ' food-division name and recipe name from the text boxes.
        If rdoNew_TRUE.Checked Then
            If txtRecipeName.fnValidCheck("구분명을", 0, 0) = False Then
                btnOK.Enabled = True
                Exit Sub
            End If

            Dim intSelectedIndex As Integer = 0
            Dim intSelectedTimeDivIdx As Integer = 0

            ' Chooses between the save and update message and log kind, depending on whether
            ' intIdx is zero.
            Dim blnInsertTF As Boolean = (intIdx = 0)
            Dim dtRow As DataRow = Nothing
            Try
                Me.Cursor = Cursors.WaitCursor

                dtRow = fnGetExecProcDataRow(Me.Text, "USP_Do_Recipe_INSERT",
                                        {New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                        New SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
                                        New SqlParameter("@RecipeIdx", -1),
                                        New SqlParameter("@FoodDivIdx", -1),
                                        New SqlParameter("@TimeDivIdx", intTimeDivIdx),
                                         fnSetTextFromDataRow(Nothing, txtFoodDIvName),
                                        fnSetTextFromDataRow(Nothing, txtRecipeName)})

                ' A returned Idx above zero means success; for example Idx 57 with FoodDivIdx 3
                ' sets intRecipeIdx to 57 and intFoodDivIdx to 3, while any other value warns and
                ' keeps the dialog open.
                Select Case dtRow("Idx")
                    Case Is > 0
                        intRecipeIdx = dtRow("Idx")
                        strRecipeName = txtRecipeName.Text
                        intFoodDivIdx = dtRow("FoodDivIdx")
                        strFoodDivName = txtFoodDIvName.Text

                        ' The work-log entry is built from intIdx and the typed name, not from the
                        ' newly returned key.
                        Dim strWork As String = intIdx & "/" & txtRecipeName.Text
                        If blnInsertTF Then
                            fnShowMsg(Quariza.DF.MessageList.ssIsSave)
                            fnAddWorking(Me.Text, WorkingLogDiv.Insert, strWork)
                        Else
                            fnShowMsg(Quariza.DF.MessageList.ssIsUPDATE)
                            fnAddWorking(Me.Text, WorkingLogDiv.Update, strWork)
                        End If
                    Case Else
                        fnMessageBox(Quariza.DF.MessageType.Warning, "저장되지 않았습니다.")
                        btnOK.Enabled = True
                        Exit Sub
                End Select
            Catch ex As Exception
                fnErrorReport(Me.Text, ex)
                btnOK.Enabled = True
                Exit Sub
            Finally
                Me.Cursor = Cursors.Default
            End Try
        Else
            ' Selection mode first requires exactly one chosen recipe.
            If fnDataVelidate() = False Then
                btnOK.Enabled = True
                Exit Sub
            End If
            ' A recipe registered by another member needs a confirmed copy; declining leaves the
            ' dialog open.
            If intRegMemberIdx <> VAR_MEMBER_Idx Then
                If fnMessageBox(Quariza.DF.MessageType.Question, "타현장에서 등록된 레시피 입니다. 복사 하시겠습니까?") = False Then
                    btnOK.Enabled = True
                    Exit Sub
                End If
            End If

            Try
                Me.Cursor = Cursors.WaitCursor

                ' Only recipes of other members are copied, receiving a new key and food-division
                ' key; the member's own recipe keeps the values taken from the selection.
                If intRegMemberIdx <> VAR_MEMBER_Idx Then
                    Dim dtRow As DataRow = Nothing
                    dtRow = fnGetExecProcDataRow(Me.Text, "USP_Do_Recipe_INSERT_FOR_Copy",
                                            {New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                            New SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
                                            New SqlParameter("@RecipeIdx", intRecipeIdx),
                                            New SqlParameter("@FoodDivIdx", -1),
                                            New SqlParameter("@TimeDivIdx", intTimeDivIdx),
                                            fnSetTextFromDataRow(Nothing, txtFoodDIvName)})

                    Select Case dtRow("Idx")
                        Case Is > 0
                            intRecipeIdx = dtRow("Idx")
                            ' The copied name comes from the selected row's tag, while the log
                            ' entry uses the text box contents.
                            strRecipeName = MyCode.fnCtype(lvList.SelectedItems(0).Tag).fnCode("RecipeName")
                            intFoodDivIdx = dtRow("FoodDivIdx")
                            strFoodDivName = txtFoodDIvName.Text

                            Dim strWork As String = "레시피복사:" & intRecipeIdx & "/" & txtRecipeName.Text
                            fnShowMsg(Quariza.DF.MessageList.ssIsSave)
                            fnAddWorking(Me.Text, WorkingLogDiv.Insert, strWork)
                        Case Else
                            fnMessageBox(Quariza.DF.MessageType.Warning, "저장되지 않았습니다.")
                            btnOK.Enabled = True
                            Exit Sub
                    End Select

                End If

            Catch ex As Exception
                fnErrorReport(Me.Text, ex)
                btnOK.Enabled = True
                Exit Sub
            Finally
                Me.Cursor = Cursors.Default
            End Try

        End If

        ' Setting OK closes the modal dialog; the caller then reads the result through the getters
        ' below.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        btnOK.Enabled = True
    End Sub

    ''' <summary>
    ''' Accepts the current selection directly, bypassing the insert and copy steps of btnOK_Click.
    ''' </summary>
    Private Sub dgvGoods_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        If fnDataVelidate() = False Then
            btnOK.Enabled = True
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    ''' <summary>
    ''' Enter behaves like the double-click handler above, closing with OK only after validation
    ''' passes.
    ''' </summary>
    Private Sub dgvGoods_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            If fnDataVelidate() = False Then
                btnOK.Enabled = True
                Exit Sub
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        ' After the recipe editor closes, the list reloads whatever the dialog result was, so new
        ' or changed recipes appear.
        Dim dlgMaster As New frmRecipeSelect(Now, 0, "")
        If dlgMaster.ShowDialog = Windows.Forms.DialogResult.OK Then

        End If

        fnUpdateList(lvList)
    End Sub

    Public Function fnGetRecipeIdx() As Integer
        Return intRecipeIdx
    End Function

    Public Function fnGetRecipeName() As String
        Return strRecipeName
    End Function

    Public Function fnGetFoodDivIdx() As Integer
        Return intFoodDivIdx
    End Function

    Public Function fnGetFoodDIvName() As String
        Return strFoodDivName
    End Function

    ''' <summary>
    ''' Equals the caller's time division when that was positive, otherwise the last selected
    ''' recipe's.
    ''' </summary>
    Public Function fnGetTimeDivIdx() As Integer
        Return intTimeDivIdx
    End Function

    ''' <summary>
    ''' Stays empty unless a selection filled it, which happens only when the caller passed no
    ''' positive time division.
    ''' </summary>
    Public Function fnGetTimeDIvName() As String
        Return strTimeDivName
    End Function

    ''' <summary>
    ''' Tells the caller whether the dialog ran in new-recipe mode rather than selection mode.
    ''' </summary>
    Public ReadOnly Property fnGetNewTF() As Boolean
        Get
            Return rdoNew_TRUE.Checked
        End Get
    End Property
End Class
