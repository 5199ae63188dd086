' Turns the checked, visible rows of the menu grid into database records by calling stored
' procedures, and can also raise or remove purchase estimates from the same rows. fnSave creates
' one menu header per time division and date and one menu detail per recipe within it, then queues
' every row's goods line for a single batched insert. fnDataVelidateMember checks the grid before
' a save. fnSaveOrder asks for a title, creates estimate headers, batches their detail lines and
' recomputes totals. fnDeleteOrder deletes the selected rows' lines and then recomputes the
' affected headers' totals.
Imports Quariza
Imports Quariza.DF
Imports System.Data.SqlClient


Partial Public Class frmMenuManager2
    Inherits frm1MdiChildParentNew

    ''' <summary>
    ''' Returns True only when the whole pass and the final batch finish without an exception; any
    ''' exception goes to fnErrorReport and leaves the result False.
    ''' </summary>
    Private Function fnSave() As Boolean
        fnSave = False

        Dim drResult As DataRow = Nothing

        ' Goods lines gathered from every qualifying row, sent in one batched call after the loop
        ' so the grid is walked only once.
        Dim aryExecProc As New ArrayList
        Dim aryMenu As New ArrayList

        Dim strDetailMenu As String = ""

        ' Caches the date and menu indices already obtained per "TimeDiv/date" key, so rows
        ' sharing a key reuse one header instead of inserting duplicates.
        Dim hashDate As New Hashtable
        ' Caches the detail index obtained per "TimeDiv/date/recipe" key; two rows with the same
        ' recipe on the same slot share one detail record.
        Dim hashMenu As New Hashtable

        Dim intDateIdx As Integer
        Dim intMenuIdx As Integer
        Dim intDetailIdx As Integer

        Try
            Cursor = Cursors.WaitCursor

            '메뉴 동시 입력
            For Each dgvRow As DataGridViewRow In dgvList.Rows
                ' Only selected, visible rows that are not the grid's blank new-row placeholder
                ' are saved.
                If dgvRow.IsNewRow = False _
                        AndAlso dgvRow.Visible = True _
                        AndAlso dgvRow.Cells(SelectTF.Index).Value = True Then

                    'Div/날짜/메뉴 키 만들기
                    strDetailMenu = dgvRow.Cells(TimeDivIdx.Index).Value.ToString & "/" & _
                                    fnFormatDate(dgvRow.Cells(DoDate.Index).Value)

                    ' First row for this key: the header is inserted with DateIdx and MenuIdx 0,
                    ' and the DateIdx and Idx returned in the result row are used from then on.
                    If hashDate.ContainsKey(strDetailMenu) = False Then
                        'DATE 테이블에 추가
                        drResult = fnGetExecProcDataRow(Me.Text, "USP_Do_Menu_INSERT", New SqlParameter() _
                                                  {New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY), _
                                                   New SqlParameter("@MemberIdx", mdGlobalVars.VAR_MEMBER_Idx), _
                                                   New SqlParameter("@DateIdx", 0), _
                                                   New SqlParameter("@MenuIdx", 0), _
                                                   New SqlParameter("@DoDate", CDate(fnFormatDate(dgvRow.Cells(DoDate.Index).Value))), _
                                                   New SqlParameter("@TimeDivIdx", dgvRow.Cells(TimeDivIdx.Index).Value), _
                                                   New SqlParameter("@EtcMemo", ""), _
                                                   New SqlParameter("@ServingCount", fnFormatInteger(dgvRow.Cells(ServingCount.Index).Value)), _
                                                   New SqlParameter("@GoodsPriceOrg", fnFormatInteger(dgvRow.Cells(GoodsPriceShowOrg.Index).Value))})
                        ' An Idx of 0 or less is taken as a failed insert; zeros are cached below,
                        ' so later rows with the same key skip the insert rather than retrying it.
                        If drResult.Item("Idx") > 0 Then
                            intDateIdx = drResult.Item("DateIdx")
                            intMenuIdx = drResult.Item("Idx")

                            aryMenu.Add(New MyCode("", mdGlobalVars.VAR_COMPANY_KEY, intDateIdx, intMenuIdx))

                        Else
                            intDateIdx = 0
                            intMenuIdx = 0
                        End If

                        ' The cached value keeps DateIdx first and MenuIdx second, which is the
                        ' order fnCode(0) and fnCode(1) read back below.
                        hashDate.Add(strDetailMenu, New MyCode("", intDateIdx, intMenuIdx))

                    Else
                        ' Repeat key: for example a second row with TimeDivIdx 2 and the same date
                        ' reuses the header made for the first row and makes no database call.
                        intDateIdx = MyCode.fnCtype(hashDate.Item(strDetailMenu)).fnCode(0)
                        intMenuIdx = MyCode.fnCtype(hashDate.Item(strDetailMenu)).fnCode(1)
                    End If

                    'DATE가 새로하나 만들어졌다면
                    If intMenuIdx <> dgvRow.Cells(MenuIdx.Index).Value Then
                        ' When the row points at a different menu than the one just resolved, it
                        ' is rebound to the new header, and DetailIdx is set to -1 before it is
                        ' passed to the detail insert below.
                        dgvRow.Cells(DateIdx.Index).Value = intDateIdx
                        dgvRow.Cells(MenuIdx.Index).Value = intMenuIdx
                        dgvRow.Cells(DetailIdx.Index).Value = -1
                    End If

                    ' The key is widened with RecipeIdx, giving for example "2/<formatted
                    ' date>/15", so each recipe under one header gets its own detail record.
                    strDetailMenu = dgvRow.Cells(TimeDivIdx.Index).Value.ToString & "/" & _
                                    fnFormatDate(dgvRow.Cells(DoDate.Index).Value) & "/" & _
                                    dgvRow.Cells(RecipeIdx.Index).Value

                    ' Rows whose header failed (index 0) get neither a detail record nor a queued
                    ' goods line.
                    If intMenuIdx > 0 Then
                        If hashMenu.ContainsKey(strDetailMenu) = False Then

                            ' Sends the row's current DetailIdx, which is -1 when the row was just
                            ' rebound above, together with the recipe, serving count and price.
                            drResult = fnGetExecProcDataRow(Me.Text, "USP_Do_Menu_Detail_INSERT", New SqlParameter() _
                                                      {New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY), _
                                                       New SqlParameter("@DateIdx", intDateIdx), _
                                                       New SqlParameter("@MenuIdx", intMenuIdx), _
                                                       New SqlParameter("@DetailRecipeTF", False), _
                                                        New SqlParameter("@DetailIdx", dgvRow.Cells(DetailIdx.Index).Value), _
                                                       New SqlParameter("@RecipeIdx", dgvRow.Cells(RecipeIdx.Index).Value), _
                                                       New SqlParameter("@ServingCount", fnFormatInteger(dgvRow.Cells(ServingCount.Index).Value)), _
                                                       New SqlParameter("@RecipePriceOrg", fnFormatInteger(dgvRow.Cells(GoodsPriceShowOrg.Index).Value))})
                            ' As with the header, a non-positive Idx is stored as 0 and cached,
                            ' and the row's goods line is still queued below with detail index 0.
                            If drResult.Item("Idx") > 0 Then
                                intDetailIdx = drResult.Item("Idx")
                            Else
                                intDetailIdx = 0
                            End If

                            ' Stored as a single value so fnCode(0) returns the detail index for
                            ' later rows with the same key.
                            hashMenu.Add(strDetailMenu, New MyCode("", intDetailIdx))

                        Else
                            ' Repeat recipe on the same slot: no second detail insert; this row's
                            ' goods line is attached to the existing detail.
                            intDetailIdx = MyCode.fnCtype(hashMenu.Item(strDetailMenu)).fnCode(0)

                        End If

                        'Detail 테이블에 추가
                        aryExecProc.Add(New MyCode("", mdGlobalVars.VAR_COMPANY_KEY, _
                                                    intDateIdx, intMenuIdx, intDetailIdx, _
                                                    dgvRow.Cells(RecipeDetailIdx.Index).Value, _
                                                    dgvRow.Cells(BidGoodsName.Index).Value, _
                                                    dgvRow.Cells(BidGoodsStd.Index).Value, _
                                                    dgvRow.Cells(Unit.Index).Value, _
                                                    dgvRow.Cells(BidGoodsMemo.Index).Value, _
                                                    dgvRow.Cells(UnitExchangeX.Index).Value, _
                                                    dgvRow.Cells(UnitExchangeD.Index).Value, _
                                                    dgvRow.Cells(UnitExchangeText.Index).Value, _
                                                    fnFormatInteger(dgvRow.Cells(GoodsPriceShowOrg.Index).Value), _
                                                    dgvRow.Cells(GoodsIdx.Index).Value, _
                                                    fnFormatInteger(dgvRow.Cells(GoodsCountOne.Index).Value), _
                                                    fnFormatInteger(dgvRow.Cells(GoodsCount.Index).Value), _
                                                    fnFormatInteger(dgvRow.Cells(RecipeIdx.Index).Value), _
                                                    fnFormatInteger(dgvRow.Cells(RecipeDetailIdx2.Index).Value), _
                                                    CDate(fnFormatDate(dgvRow.Cells(ReserveDate.Index).Value))))

                    End If

                End If
            Next

            ' The placeholder values in this parameter list are in the same order as the values
            ' packed into each aryExecProc entry: company key, the three indices, RecipeDetailIdx,
            ' and so on through ReserveDate. Adding, removing or moving a parameter here must be
            ' matched in the MyCode built above.
            If aryExecProc.Count > 0 Then
                fnGetExecProcScalar(Me.Text, aryExecProc, "USP_Do_Menu_DetailRecipe_INSERT", New SqlParameter() _
                                                   {New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY), _
                                                    New SqlParameter("@DateIdx", 0), _
                                                    New SqlParameter("@MenuIdx", 0), _
                                                    New SqlParameter("@DetailIdx", 0), _
                                                    New SqlParameter("@RecipeDetailIdx", 0), _
                                                    New SqlParameter("@BidGoodsName", ""), _
                                                    New SqlParameter("@BidGoodsStd", ""), _
                                                    New SqlParameter("@Unit", ""), _
                                                    New SqlParameter("@BidGoodsMemo", ""), _
                                                    New SqlParameter("@UnitExchangeX", 0.01), _
                                                    New SqlParameter("@UnitExchangeD", 0.01), _
                                                    New SqlParameter("@UnitExchangeText", ""), _
                                                    New SqlParameter("@GoodsPriceOrg", 0.01), _
                                                    New SqlParameter("@GoodsIdx", 0), _
                                                    New SqlParameter("@GoodsCountOne", 0.01), _
                                                    New SqlParameter("@GoodsCount", 0.01), _
                                                    New SqlParameter("@RecipeIdx", 0), _
                                                    New SqlParameter("@RecipeDetailIdx2", 0), _
                                                    New SqlParameter("@ReserveDate", Now)})

            End If

            ' Reached only after the batch call returns; an exception in the loop or the batch
            ' skips this line.
            fnSave = True

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)

        Finally
            ' The cursor is restored in Finally, so it returns to normal on both success and
            ' error.
            Cursor = Cursors.Default
        End Try

    End Function

    ''' <summary>
    ''' Returns True by default; False when the grid is empty, when a selected visible row has no
    ''' recipe chosen, or when an exception occurs.
    ''' </summary>
    Private Function fnDataVelidateMember() As Boolean
        fnDataVelidateMember = True


        ' An empty grid is rejected before the row scan, with a prompt to add a menu.
        If dgvList.Rows.Count = 0 Then
            fnMessageBox(MessageType.Alert, "메뉴를 추가하세요.")
            Return False
        End If

        Try
            '체크된 행 음식명 입력 체크하기

            For Each dgvRow As DataGridViewRow In dgvList.Rows
                ' Rows whose RecipeIdx cell holds no value are skipped, so only rows that carry a
                ' recipe field are checked.
                If dgvRow.Cells(RecipeIdx.Index).Value IsNot Nothing Then
                    If dgvRow.Visible = True AndAlso dgvRow.Cells(SelectTF.Index).Value = True Then
                        ' RecipeIdx 0 means no menu name was picked; the first such row stops the
                        ' check and gets the focus.
                        If dgvRow.Cells(RecipeIdx.Index).Value = 0 Then
                            fnMessageBox(MessageType.Alert, "메뉴명을 입력하세요.")
                            ' Moves the selection to that row's RecipeName cell so the user lands
                            ' where the name must be entered.
                            fnGridViewCellSelect(dgvList, RecipeName.Index, dgvRow.Index)
                            Return False
                        End If

                    End If
                End If
            Next

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
            ' An exception during the scan is reported and counts as a failed validation.
            fnDataVelidateMember = False

        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns False when the title dialog is cancelled or an exception occurs, and True once all
    ''' estimate records and follow-up calls have been issued.
    ''' </summary>
    Private Function fnSaveOrder() As Boolean
        fnSaveOrder = False

        Dim drResult As DataRow = Nothing

        Dim aryDetail As New ArrayList
        Dim aryDate As New ArrayList

        Dim strDetailMenu As String = ""

        Dim intDateIdx As Integer = 0
        Dim intMenuIdx As Integer = 0

        Dim hashMenu As New Hashtable

        ' Holds the current row's DoDate for the header insert; the Now default is only the
        ' starting value.
        Dim dtmOrder As DateTime = Now
        Dim strOrderTitle As String = ""


        Try
            ' The title form is disposed by Using whether or not the user confirms it.
            Using frm As New frmEstimateRegTitle
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                strOrderTitle = frm.txtOrderTitle.Text
            Else
                ' Cancelling leaves before the cursor changes and before any database call, with
                ' the result still False.
                Exit Function
            End If
            End Using

            Cursor = Cursors.WaitCursor

            aryDetail.Clear()

            For Each dgvRow As DataGridViewRow In dgvList.Rows
                ' Only rows that carry a GoodsIdx value can become estimate lines.
                If dgvRow.Cells(GoodsIdx.Index).Value IsNot Nothing Then

                    If dgvRow.Visible = True Then
                        ' A row is ordered only when it is selected, has no estimate yet
                        ' (EstimateIdx 0) and holds a valid date, which makes the DoDate
                        ' assignment below safe.
                        If dgvRow.Cells(SelectTF.Index).Value = True AndAlso dgvRow.Cells(EstimateIdx.Index).Value = 0 _
                            AndAlso IsDate(dgvRow.Cells(DoDate.Index).Value) Then

                            ' One estimate header is made per DoDate and OrderAbleTF pair, so
                            ' orderable and non-orderable goods for the same day go to separate
                            ' estimates.
                            strDetailMenu = dgvRow.Cells(DoDate.Index).Value & "/" & dgvRow.Cells(OrderAbleTF.Index).Value
                            dtmOrder = dgvRow.Cells(DoDate.Index).Value

                            If hashMenu.ContainsKey(strDetailMenu) = False Then
                                ' The title is the fixed prefix plus the text typed in the dialog;
                                ' totals start at 0 and are filled in later by
                                ' USP_Do_Estimate_UPDATE_FOR_Tot.
                                drResult = fnGetExecProcDataRow(Me.Text, "USP_Do_Estimate_INSERT", New SqlParameter() _
                                                         {New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY), _
                                                          New SqlParameter("@DateIdx", 0), _
                                                          New SqlParameter("@EstimateIdx", 0), _
                                                          New SqlParameter("@DoDate", dtmOrder), _
                                                          New SqlParameter("@TotPrice", 0), _
                                                          New SqlParameter("@TotCount", 0), _
                                                          New SqlParameter("@EstimateTitle", "메뉴발주 " & strOrderTitle), _
                                                          New SqlParameter("@EtcMemo", ""), _
                                                          New SqlParameter("@GroupDiv", "A"), _
                                                          New SqlParameter("@MemberIdx", mdGlobalVars.VAR_MEMBER_Idx), _
                                                          New SqlParameter("@UserIdx", mdGlobalVars.VAR_USER_Idx), _
                                                          New SqlParameter("@DoDiv", "G")})
                                ' Here intMenuIdx holds the new estimate's Idx rather than a menu
                                ' index; a non-positive Idx is cached as 0, so no lines are added
                                ' for that header.
                                If drResult.Item("Idx") > 0 Then
                                    intDateIdx = drResult.Item("DateIdx")
                                    intMenuIdx = drResult.Item("Idx")

                                    ' aryDate entries hold company key, date index, estimate index
                                    ' and the OrderAbleTF flag; the totals call and the
                                    ' auto-obtain loop both read from this list.
                                    aryDate.Add(New MyCode("", mdGlobalVars.VAR_COMPANY_KEY, intDateIdx, intMenuIdx, dgvRow.Cells(OrderAbleTF.Index).Value))

                                Else
                                    intDateIdx = 0
                                    intMenuIdx = 0
                                End If

                                ' The cached value keeps DateIdx at fnCode(0) and the estimate
                                ' index at fnCode(1), which the lookup below relies on.
                                hashMenu.Add(strDetailMenu, New MyCode("", intDateIdx, intMenuIdx, dgvRow.Cells(OrderAbleTF.Index).Value))

                            Else
                                intDateIdx = MyCode.fnCtype(hashMenu.Item(strDetailMenu)).fnCode(0)
                                intMenuIdx = MyCode.fnCtype(hashMenu.Item(strDetailMenu)).fnCode(1)
                            End If

                            ' Each line's detail index is sent as 0, and the row's menu-side
                            ' indices go last so the estimate line stays linked to the menu record
                            ' it came from.
                            If intMenuIdx > 0 Then
                                aryDetail.Add(New MyCode("", mdGlobalVars.VAR_COMPANY_KEY, _
                                                        intDateIdx, intMenuIdx, 0, _
                                                        dgvRow.Cells(ReserveDate.Index).Value, _
                                                        fnFormatInteger(dgvRow.Cells(GoodsCount.Index).Value), _
                                                        fnFormatInteger(dgvRow.Cells(GoodsPriceShow.Index).Value), _
                                                        fnFormatInteger(dgvRow.Cells(GoodsPrice.Index).Value), _
                                                        dgvRow.Cells(GoodsIdx.Index).Value, _
                                                        dgvRow.Cells(DetailMemo.Index).Value, _
                                                        dgvRow.Cells(DateIdx.Index).Value, _
                                                        dgvRow.Cells(MenuIdx.Index).Value, _
                                                        dgvRow.Cells(DetailIdx.Index).Value, _
                                                        dgvRow.Cells(RecipeDetailIdx.Index).Value))
                            End If

                        End If
                    End If
                End If
            Next

            ' Totals and auto-obtain run only when at least one line was queued; an empty
            ' selection creates no detail rows and still returns True.
            If aryDetail.Count > 0 Then

                ' The values in each aryDetail entry are in the same order as these fourteen
                ' parameters, from CompanyKey through MenuRecipeDetailidx.
                fnGetExecProcScalar(Me.Text, aryDetail, "USP_Do_Estimate_Detail_INSERT", New SqlParameter() _
                                    {New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY), _
                                    New SqlParameter("@DateIdx", 0), _
                                    New SqlParameter("@EstimateIdx", 0), _
                                    New SqlParameter("@DetailIdx", 0), _
                                    New SqlParameter("@ReserveDate", Now), _
                                    New SqlParameter("@GoodsCount", 0.01), _
                                    New SqlParameter("@GoodsPriceShow", 0.01), _
                                    New SqlParameter("@GoodsPrice", 0.01), _
                                    New SqlParameter("@GoodsIdx", 0), _
                                    New SqlParameter("@DetailMemo", ""), _
                                    New SqlParameter("@MenuDateidx", 0), _
                                    New SqlParameter("@Menuidx", 0), _
                                    New SqlParameter("@MenuDetailidx", 0), _
                                    New SqlParameter("@MenuRecipeDetailidx", 0)})

                'tot계산
                fnGetExecProcScalar(Me.Text, aryDate, "USP_Do_Estimate_UPDATE_FOR_Tot", New SqlParameter() _
                                           {New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY), _
                                            New SqlParameter("@DateIdx", 0), _
                                            New SqlParameter("@EstimateIdx", 0)})


                '자동조달 체크시
                If mdGlobalVars.blnOrderAutoObtain = True Then
                    ' fnCode(3) is the OrderAbleTF flag stored in each aryDate entry; fnCode(1)
                    ' and fnCode(2) are its date and estimate indices.
                    For Each my As MyCode In aryDate
                        ' Only estimates built from orderable rows are passed to the obtain
                        ' procedure, and only when the global blnOrderAutoObtain setting is on.
                        If my.fnCode(3) = True Then
                            drResult = fnGetExecProcDataRow(Me.Text, "USP_Do_Obtain_INSERT_at_Estimate", New SqlParameter() _
                                               {New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY), _
                                                New SqlParameter("@DateIdx", my.fnCode(1)), _
                                                New SqlParameter("@EstimateIdx", my.fnCode(2)), _
                                                New SqlParameter("@RunDiv", "B")})
                        End If
                    Next

                End If

            End If

            ' Reached only after the last database call; an exception in any step skips it and
            ' reports the error.
            fnSaveOrder = True


        Catch ex As Exception
            fnErrorReport(Me.Text, ex)

        Finally
            Cursor = Cursors.Default
        End Try

    End Function

    ''' <summary>
    ''' Acts only on selected, visible rows that already belong to an estimate (EstimateIdx above
    ''' 0), removes their lines in one batch and then recomputes the totals of the affected headers.
    ''' </summary>
    Private Function fnDeleteOrder() As Boolean
        fnDeleteOrder = False

        Dim drResult As DataRow = Nothing

        Dim aryDetail As New ArrayList
        Dim aryDate As New ArrayList

        Dim strDetailMenu As String = ""

        Dim hashMenu As New Hashtable

        Try
            Cursor = Cursors.WaitCursor

            For Each dgvRow As DataGridViewRow In dgvList.Rows
                If dgvRow.Cells(GoodsIdx.Index).Value IsNot Nothing Then
                    If dgvRow.Visible = True Then
                        ' Rows not yet ordered (EstimateIdx 0) are left alone, which is the
                        ' opposite filter from the one fnSaveOrder uses.
                        If dgvRow.Cells(SelectTF.Index).Value = True AndAlso dgvRow.Cells(EstimateIdx.Index).Value > 0 Then

                            ' These cells are looked up by column name rather than by column
                            ' index; the four values are in the order of the delete procedure's
                            ' parameters.
                            aryDetail.Add(New MyCode("", mdGlobalVars.VAR_COMPANY_KEY, _
                                                    dgvRow.Cells("DateIdx").Value, _
                                                    dgvRow.Cells("DoIdx").Value, _
                                                    dgvRow.Cells("DetailIdx").Value))

                            ' Key made of the row's date index and estimate index, used to collect
                            ' the headers whose totals must be recalculated.
                            strDetailMenu = dgvRow.Cells(DateIdx.Index).Value.ToString & "/" & _
                                            dgvRow.Cells(EstimateIdx.Index).Value.ToString

                            If hashMenu.ContainsKey(strDetailMenu) = False Then
                                aryDate.Add(New MyCode("", mdGlobalVars.VAR_COMPANY_KEY, _
                                                        dgvRow.Cells(DateIdx.Index).Value, _
                                                        dgvRow.Cells(EstimateIdx.Index).Value))
                            Else
                                hashMenu.Add(strDetailMenu, New MyCode("", "", 0, 0))
                            End If

                        End If
                    End If
                End If
            Next

            ' Deletions run as one batch before any totals are recomputed, so the totals call sees
            ' every removed line.
            If aryDetail.Count > 0 Then

                fnGetExecProcScalar(Me.Text, aryDetail, "USP_Do_Input_Detail_DELETE", New SqlParameter() _
                                   {New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY), _
                                    New SqlParameter("@DateIdx", 0), _
                                    New SqlParameter("@InputIdx", 0), _
                                    New SqlParameter("@DetailIdx", "")})

            End If

            ' Each aryDate entry supplies company key, date index and estimate index for the
            ' totals procedure.
            If aryDate.Count > 0 Then
                fnGetExecProcScalar(Me.Text, aryDate, "USP_Do_Input_UPDATE_FOR_Tot", New SqlParameter() _
                                           {New SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY), _
                                            New SqlParameter("@DateIdx", 0), _
                                            New SqlParameter("@InputIdx", 0)})

            End If

            ' True means both batches were issued without an exception; with nothing selected, no
            ' calls are made and the result is still True.
            fnDeleteOrder = True

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)

        Finally
            Cursor = Cursors.Default
        End Try

    End Function

End Class
