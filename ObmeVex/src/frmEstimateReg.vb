' Lets a member register, edit, copy and delete goods orders. Orders are listed on the left, and
' each order has a header panel and a goods grid (UcGoodsList1). Selecting a list row stores the
' record key in intDateIdx/intEstimateIdx, where both zero means a new order, and fnUpdateInfo
' loads the header and lines and decides whether they stay editable. Saving runs
' fnDataVelidateMember first, which checks each line against its close time and reloads the
' company's ordering settings, and then fnSave. fnSave writes the header, then the lines in one
' batch, then the removed lines, and, when automatic acceptance is on, replaces the linked
' accepted-order record. blnModifyTF tracks unsaved edits, and every action that would replace the
' shown order first offers to save. Lines can also come from an uploaded Excel order or from
' recipes.
Imports System.ComponentModel
Imports Quariza
Imports System.Data.SqlClient
Imports Quariza.DF
Imports Quariza.DF.MessageList
Imports Quariza.DF.MessageType
Imports LandeTra
Imports ObmeVex.FUNC_REPORT
Imports ObmeVex.FUNC_SETCOMBO
Imports ObmeVex.mdCommonFunction


Public Class frmEstimateReg
    Inherits ObmeVex.frm1MdiChildParentNew

    ''' <summary>
    ''' Together with intEstimateIdx this forms the key of the order being shown. Both are set from
    ''' the list Tag or from the values fnSave gets back, and both are reset to 0 for a blank new
    ''' order.
    ''' </summary>
    Private intDateIdx As Integer = 0
    Private intEstimateIdx As Integer = 0
    ''' <summary>
    ''' Key pair of an uploaded Excel order. The Excel dialogs set it, and fnUpdateInfo_OrderExcel
    ''' reads it to fill the form.
    ''' </summary>
    Private intOrderExcelDateIdx As Integer = 0
    Private intOrderExcelIdx As Integer = 0
    ''' <summary>
    ''' Status code of the selected list row. "D" switches the delete button caption, and
    ''' btnDelete_Click treats "A" differently from every other status.
    ''' </summary>
    Private strEstimateStatus As String = ""
    ''' <summary>
    ''' Filled once at load from the goods count procedure for the current member and date.
    ''' </summary>
    Private intGoodsCount As Integer = 0
    ''' <summary>
    ''' Key pair of the accepted-order record linked to the loaded order. When both parts are above
    ''' 0, fnSave deletes that record before saving, so new and copied orders reset it to 0.
    ''' </summary>
    Private intObtainDateIdx As Integer = 0
    Private intObtainIdx As Integer = 0
    ''' <summary>
    ''' Member the order is saved for. It defaults to the logged-in member, the member search dialog
    ''' replaces it, and fnSave falls back to VAR_MEMBER_Idx when it is 0.
    ''' </summary>
    Private intMemberidx As Integer = 0
    ''' <summary>
    ''' Set to False by fnDataVelidateMember when a line past its close time is accepted as a
    ''' request. While it is False, fnSave neither deletes nor recreates the accepted-order record,
    ''' and btnSave_Click sends the registration notice.
    ''' </summary>
    Private blnAutoObtainTF As Boolean = True   '발주 요청  1회만....

    ''' <summary>
    ''' Only the ListUpdate flag from the main window is handled: it reloads the order list. Other
    ''' flags are ignored.
    ''' </summary>
    Public Overrides Sub fnFormUpdate(ByVal intUpdateItem As frmMainMDI.UpdateFlage)
        Select Case intUpdateItem
            Case frmMainMDI.UpdateFlage.ListUpdate
                fnUpdateListLeft(lvList)
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the order list from the search controls. It returns at once until the Load handler
    ''' has finished, so control events raised during setup never query the database.
    ''' </summary>
    Private Sub fnUpdateListLeft(ByVal lvListItem As VistaList)
        If blnFormLoadComplete = False Then Exit Sub

        Dim intSelectedIdx As Integer = -1

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The search picker gives the date range, and the status combo and keyword box give
            ' the last two parameters through DF.fnSetTextFromDataRow.
            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_Estimate_SELECT_For_Order" _
                                              , New SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                                              , New SqlParameter("@MemberIdx", VAR_MEMBER_Idx) _
                                              , New SqlParameter("@StartDate", dtpSearchDoDate.fnGetStartDate) _
                                              , New SqlParameter("@EndDate", dtpSearchDoDate.fnGetEndDate) _
                                              , DF.fnSetTextFromDataRow(Nothing, cboEstimateStatus) _
                                              , DF.fnSetTextFromDataRow(Nothing, txtKeyword)
                                              )

            ' BeginUpdate is paired with EndUpdate in the Finally block, so the list repaints even
            ' when the query or a row conversion throws.
            lvListItem.BeginUpdate()
            lvListItem.Items.Clear()

            If dtDataTable.Rows.Count > 0 Then
                For Each drRow As DataRow In dtDataTable.Rows
                    With lvListItem.Items.Add(DF.fnFormatDate(CDate(drRow("DoDate")), DateFormat.yyyy_MM_dd_dot), 0)
                        ' Without this, subitems take the item's style and the red colour given to
                        ' the modified cell below would not show.
                        .UseItemStyleForSubItems = False
                        ' The Tag keeps the whole data row in a MyCode with key text
                        ' "CompanyKey/DateIdx" (for example "ABC/5"). The selection handlers read
                        ' EstimateIdx, DateIdx and EstimateStatus back from it by column name.
                        .Tag = New MyCode(drRow("CompanyKey").ToString & "/" & drRow("DateIdx").ToString, drRow)
                        .SubItems.Add(drRow("EstimateTitle").ToString)
                        .SubItems.Add(drRow("EstimateStatusText").ToString)
                        ' A modified order gets a red "수정" cell and any other order gets "정상", so
                        ' the column count stays the same for every row.
                        If CBool(drRow("ModifyTF")) Then
                            Dim li As ListViewItem.ListViewSubItem
                            li = .SubItems.Add("수정")
                            li.ForeColor = Color.Red
                        Else
                            .SubItems.Add("정상")
                        End If
                        ' A null confirm date still adds an empty subitem, so the group column
                        ' that follows stays in its own position.
                        If IsDBNull(drRow("ConfirmDate")) = False Then
                            .SubItems.Add(DF.fnFormatDate(CDate(drRow("ConfirmDate")), DateFormat.yyyy_MM_dd_dot))
                        Else
                            .SubItems.Add("")
                        End If
                        .SubItems.Add(drRow("GroupDivText").ToString)

                    End With
                Next
            End If

            ' The label shows the number of rows loaded, formatted through DF.fnFormatComma.
            lblText1.Text = "검색 " + DF.fnFormatComma(lvListItem.Items.Count, 2) + "건"
            ' After each reload the list is given -1 as its selected index.
            lvListItem.fnSelectedIndex = intSelectedIdx
        Catch exError As Exception
            fnErrorReport(Me.Text, exError)
        Finally
            lvListItem.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Fills the input side from intEstimateIdx. At 0 it resets everything to a blank, editable new
    ''' order for the logged-in member. Otherwise it reads the header and then the lines, and
    ''' decides editability from the status, the line states and the close times.
    ''' </summary>
    Private Sub fnUpdateInfo()
        If intEstimateIdx = 0 Then
            intMemberidx = VAR_MEMBER_Idx
            dtpDoDate.Value = Now
            fnSetTextInit(pnlinput, True)
            intDateIdx = 0
            intObtainDateIdx = 0
            intObtainIdx = 0
            lblEstimateStatusText.Text = ""
            ' Clearing the data source empties the goods grid for the new order.
            UcGoodsList1.fnSetDataSource = Nothing
            blnModifyTF = False
            btnParentSave.Enabled = True
            btnParentDelete.Enabled = True
            UcGoodsList1.Enabled = True
            pnlinput.Enabled = True

            ' The group radio can only be changed on a new order, and the grid takes its group
            ' from the radio.
            rdoGroupDiv.Enabled = True
            UcGoodsList1.fnSetGroupDiv = CStr(fnGetRadioValue(rdoGroupDiv))
        Else
            Dim blnOrderJob As Boolean = False
            Try
                ' The header is fetched by the company and the composite key held in intDateIdx
                ' and intEstimateIdx.
                dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_Estimate_SELECT_FOR_Modify" _
                                              , New SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                                              , New SqlParameter("@DateIdx", intDateIdx) _
                                              , New SqlParameter("@EstimateIdx ", intEstimateIdx)
                )

                If dtDataTable.Rows.Count > 0 Then
                    For Each drRow As DataRow In dtDataTable.Rows
                        fnSetTextFromDataRow(drRow, pnlinput)
                        intMemberidx = CInt(drRow("Memberidx"))
                        ' The nickname box is cleared when the order belongs to the logged-in
                        ' member, so it only shows a name for orders saved for another member.
                        If intMemberidx = VAR_MEMBER_Idx Then txtCompanyNickName.Text = ""
                        ' Status "A" or "D" leaves the order fully editable. Any other status
                        ' disables save, delete and the header panel but leaves the grid enabled.
                        If drRow("EstimateStatus") = "A" Or drRow("EstimateStatus") = "D" Then
                            btnParentSave.Enabled = True
                            btnParentDelete.Enabled = True
                            UcGoodsList1.Enabled = True
                            pnlinput.Enabled = True
                        Else
                            btnParentSave.Enabled = False
                            btnParentDelete.Enabled = False
                            UcGoodsList1.Enabled = True
                            pnlinput.Enabled = False
                        End If

                        ' Once an order exists its group is fixed, and the grid switches to the
                        ' group stored with it.
                        rdoGroupDiv.Enabled = False
                        UcGoodsList1.fnSetGroupDiv = CStr(drRow("GroupDiv"))
                        ' These keys let fnSave delete the linked accepted order before it
                        ' rewrites this one.
                        intObtainDateIdx = CInt(drRow("ObtainDateIdx"))
                        intObtainIdx = CInt(drRow("ObtainIdx"))
                    Next
                Else
                    ' No header row came back for this key, so the list is refreshed, the keys are
                    ' cleared and the form is reloaded as a blank new order.
                    fnUpdateListLeft(lvList)
                    intEstimateIdx = 0
                    intDateIdx = 0
                    fnUpdateInfo()
                End If

                '품목한 정보 가져오기
                dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_Estimate_Detail_SELECT" _
                                              , New SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                                              , New SqlParameter("@DateIdx", intDateIdx) _
                                              , New SqlParameter("@EstimateIdx", intEstimateIdx)
                                             )

                ' The grid is bound to the detail rows of the same key.
                UcGoodsList1.fnSetDataSource = dtDataTable

                '입고된 상품 삭제금지
                For Each dg_row As DataGridViewRow In UcGoodsList1.fnGetDGV.Rows
                    ' Any line whose DetailIdx2 or DetailIdx3 is not zero has every cell locked
                    ' and then its memo cell reopened, so only the memo stays editable on that
                    ' line.
                    If (dg_row.Cells("DetailIdx2").Value <> 0) Or (dg_row.Cells("DetailIdx3").Value <> 0) Then
                        For inti As Integer = 0 To UcGoodsList1.fnGetDGV.Columns.Count - 1
                            dg_row.Cells(inti).ReadOnly = True
                        Next
                        dg_row.Cells("DetailMemo").ReadOnly = False
                    End If
                Next

                '엑셀 오더로 진행, 승인까지 된 건  마감시간 지나면 수정금지 ... 마감시간 지난거 찾아 수정 가능하게 
                '수주 전표가 있으면 발주 수정 못함.....
                If blnOrderAutoObtain = True AndAlso btnParentSave.Enabled = False Then
                    Dim blnCloseLimit As Boolean = True

                    '입고된 전표 없어야 마감시간 이후 수정가능...
                    For Each drRow As DataRow In dtDataTable.Rows
                        ' One row that is no longer valid for acceptance, has a nonzero order,
                        ' output or acceptance count, or is marked as printed is enough to keep
                        ' the order locked, and the scan stops at that row.
                        If (drRow("ObtainValidTF") = False _
                            OrElse drRow("OrderTF") > 0 _
                            OrElse drRow("OutputTF") > 0 _
                            OrElse drRow("ObtainTF") > 0) _
                            OrElse drRow("PrintCartTF") = True Then
                            blnCloseLimit = False
                            Exit For
                        End If
                    Next

                    '입고일 지난것은 수정 안됨....
                    For Each drRow As DataGridViewRow In UcGoodsList1.fnGetDGV.Rows
                        If drRow.IsNewRow = False Then
                            ' fnGetCloseTime returns a negative value once a line is past its
                            ' close time, measured here against the local clock.
                            If fnGetCloseTime(drRow.Cells("OrderDDay").Value, drRow.Cells("OrderDTime").Value, drRow.Cells("ReserveDate").Value, Now) < 0 Then blnCloseLimit = False
                        End If
                    Next

                    If blnCloseLimit Then
                        btnParentSave.Enabled = True
                        btnParentDelete.Enabled = True
                        UcGoodsList1.Enabled = True
                        pnlinput.Enabled = True
                    End If
                End If

                ' Loading values into the controls fires the change handlers that set blnModifyTF,
                ' so it is cleared here and a freshly loaded order does not count as unsaved.
                blnModifyTF = False
            Catch exError As Exception
                fnErrorReport(Me.Text, exError)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Fills the form from an uploaded Excel order so it can be saved as a new order. The linked
    ''' accepted-order keys are cleared so saving deletes nothing, and callers set intEstimateIdx to
    ''' 0 beforehand.
    ''' </summary>
    Private Sub fnUpdateInfo_OrderExcel()
        intObtainDateIdx = 0
        intObtainIdx = 0

        ' With no Excel order chosen, the form is reset to a blank order for the logged-in member.
        If intOrderExcelIdx = 0 Then
            intEstimateIdx = 0
            intMemberidx = VAR_MEMBER_Idx
            fnSetTextInit(pnlinput, True)
        Else
            Try
                dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_OrderExcel_SELECT_FOR_Modify" _
                                              , New SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                                              , New SqlParameter("@DateIdx", intOrderExcelDateIdx) _
                                              , New SqlParameter("@OrderExcelIdx", intOrderExcelIdx) _
                                              , New SqlParameter("@MemberIdx", VAR_MEMBER_Idx)
                )

                If dtDataTable.Rows.Count > 0 Then
                    For Each drRow As DataRow In dtDataTable.Rows
                        fnSetTextFromDataRow(drRow, pnlinput)
                        ' The title and memo are set explicitly from the Excel header's own column
                        ' names after the general panel mapping.
                        txtEstimateTitle.Text = drRow("OrderExcelTitle").ToString
                        txtEtcMemo.Text = drRow("EtcMemo").ToString
                        rdoGroupDiv.Enabled = False
                        UcGoodsList1.fnSetGroupDiv = CStr(drRow("GroupDiv"))
                    Next
                Else
                    ' No Excel header was found, so the list is refreshed, the Excel keys are
                    ' cleared and a blank form is shown.
                    fnUpdateListLeft(lvList)
                    intOrderExcelDateIdx = 0
                    intOrderExcelIdx = 0
                    fnUpdateInfo()
                End If

                '품목한 정보 가져오기
                dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_OrderExcel_Detail_SELECT" _
                                              , New SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                                              , New SqlParameter("@DateIdx", intOrderExcelDateIdx) _
                                              , New SqlParameter("@OrderExcelIdx", intOrderExcelIdx) _
                                              , New SqlParameter("@MemberIdx", VAR_MEMBER_Idx)
                )

                ' Each line's DetailIdx is set to 0, so fnSave sends 0 for it exactly as for a
                ' line typed in by hand.
                For Each dr As DataRow In dtDataTable.Rows
                    dr("DetailIdx") = 0
                Next

                ' The grid takes the Excel lines, with prices and counts as the procedure returned
                ' them.
                UcGoodsList1.fnSetDataSource = dtDataTable

            Catch exError As Exception
                fnErrorReport(Me.Text, exError)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Saves the order in steps. It sets the default member, removes the linked accepted order when
    ''' needed, and inserts or updates the header. If the header save succeeds it writes the lines
    ''' in a batch, deletes the removed lines and recreates the accepted order. It returns True only
    ''' in that success branch, and any error shows a message and returns False.
    ''' </summary>
    Private Function fnSave() As Boolean
        fnSave = False
        Dim drRow As DataRow = Nothing
        Dim arlListItems As New ArrayList


        Try
            Me.Cursor = Cursors.WaitCursor

            '발주처 내부 수정으로 변경
            If intMemberidx = 0 Then
                intMemberidx = VAR_MEMBER_Idx
            End If

            ' The replacement of the accepted order is done only when the company accepts
            ' automatically and validation did not turn this save into a request.
            If blnOrderAutoObtain = True AndAlso blnAutoObtainTF = True Then
                If intObtainDateIdx > 0 AndAlso intObtainIdx > 0 Then
                    ' The procedure returns an Idx of 0 or less when it refuses. The save then
                    ' stops before the header is touched, and the user sees the procedure's
                    ' message with a note to change the accepted order.
                    drRow = fnGetExecProcDataRow(Me.Text, "USP_Do_Obtain_DELETE" _
                                                            , New SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                                                            , New SqlParameter("@DateIdx", intObtainDateIdx) _
                                                            , New SqlParameter("@ObtainIdx", intObtainIdx) _
                                                            , New SqlParameter("@OrderDeleteTF", False) _
                                                            , New SqlParameter("@CheckPrintTF", True)
                                                          )

                    If drRow("Idx") <= 0 Then
                        Me.Cursor = Cursors.Default
                        fnMessageBox(MessageType.warning, drRow("ErrorMessage") & vbCrLf & "수주 변경하세요.")
                        Exit Function
                    End If
                End If
            End If

            ' One procedure both creates and updates. Keys of 0 create a new order, and the
            ' returned row carries Idx (positive on success, otherwise an error code) and the
            ' DateIdx it used.
            drRow = fnGetExecProcDataRow(Me.Text, "USP_Do_Estimate_INSERT" _
                                                   , New SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                                                   , New SqlParameter("@DateIdx", intDateIdx) _
                                                   , New SqlParameter("@EstimateIdx", intEstimateIdx) _
                                                   , New SqlParameter("@DoDate", dtpDoDate.Value) _
                                                   , DF.fnSetTextFromDataRow(Nothing, UcGoodsList1.txtTotPrice) _
                                                   , DF.fnSetTextFromDataRow(Nothing, UcGoodsList1.txtTotCount) _
                                                   , DF.fnSetTextFromDataRow(Nothing, txtEstimateTitle) _
                                                   , DF.fnSetTextFromDataRow(Nothing, txtEtcMemo) _
                                                   , DF.fnSetTextFromDataRow(Nothing, rdoGroupDiv) _
                                                   , New SqlParameter("@MemberIdx", intMemberidx) _
                                                   , New SqlParameter("@UserIdx", VAR_USER_Idx) _
                                                   , New SqlParameter("@DoDiv", "G")
                                                 )

            Select Case drRow("Idx")
                Case Is > 0
                    ' The returned keys replace the form's keys, so a new order gets its keys here
                    ' and the line batch below is written under them.
                    intDateIdx = CInt(drRow("DateIdx"))
                    intEstimateIdx = CInt(drRow("Idx"))

                    '상품 저장
                    arlListItems.Clear()
                    For Each dg_row As DataGridViewRow In UcGoodsList1.fnGetDGV.Rows
                        If dg_row.IsNewRow = False Then
                            ' Empty cells are filled in before the parameters are built: GoodsIdx
                            ' and count get 0, a missing or unparsable reserve date gets tomorrow,
                            ' DetailIdx gets 0 and the two name cells get an empty string.
                            If dg_row.Cells("GoodsIdx").Value Is Nothing = True Or
                               dg_row.Cells("GoodsIdx").Value Is DBNull.Value = True Then
                                dg_row.Cells("GoodsIdx").Value = 0
                            End If
                            If dg_row.Cells("GoodsCount").Value Is Nothing = True Or
                               dg_row.Cells("GoodsCount").Value Is DBNull.Value = True Then
                                dg_row.Cells("GoodsCount").Value = 0
                            End If

                            ' When the reserve date cell already holds a valid date, it is left as
                            ' it is.
                            If (dg_row.Cells("ReserveDate").Value Is Nothing = False AndAlso
                                dg_row.Cells("ReserveDate").Value Is DBNull.Value = False) _
                                AndAlso IsDate(dg_row.Cells("ReserveDate").Value) = True _
                            Then
                            Else
                                dg_row.Cells("ReserveDate").Value = Now.AddDays(1)
                            End If

                            If dg_row.Cells("DetailIdx").Value Is Nothing = True OrElse
                               dg_row.Cells("DetailIdx").Value Is DBNull.Value = True Then
                                dg_row.Cells("DetailIdx").Value = 0
                            End If

                            If dg_row.Cells("SchoolName").Value Is Nothing = True OrElse
                               dg_row.Cells("SchoolName").Value Is DBNull.Value = True Then
                                dg_row.Cells("SchoolName").Value = ""
                            End If

                            If dg_row.Cells("MemberName").Value Is Nothing = True OrElse
                               dg_row.Cells("MemberName").Value Is DBNull.Value = True Then
                                dg_row.Cells("MemberName").Value = ""
                            End If

                            ' Only lines with matched goods are sent, and fnDataVelidateMember has
                            ' already rejected lines whose GoodsIdx is 0.
                            If dg_row.Cells("GoodsIdx").Value > 0 Then
                                ' Values are added in the same order as the parameter list passed
                                ' to the detail insert procedure below, starting with the company
                                ' key.
                                arlListItems.Add(New MyCode("", VAR_COMPANY_KEY, intDateIdx, intEstimateIdx, dg_row.Cells("DetailIdx").Value _
                                                                , dg_row.Cells("ReserveDate").Value, Quariza.DF.fnGetNumber(dg_row.Cells("GoodsCount").Value) _
                                                                , Quariza.DF.fnGetNumber(dg_row.Cells("GoodsPriceShow").Value) _
                                                                , Quariza.DF.fnGetNumber(dg_row.Cells("GoodsPriceSum").Value) _
                                                                , dg_row.Cells("GoodsIdx").Value, dg_row.Cells("DetailMemo").Value _
                                                                , dg_row.Cells("SchoolName").Value, dg_row.Cells("MemberName").Value))
                            End If
                        End If
                    Next

                    ' One batch call writes every collected line. The parameter list names the
                    ' procedure inputs, and arlListItems supplies one entry per line.
                    fnGetExecProcScalar(Me.Text, arlListItems, "USP_Do_Estimate_Detail_INSERT" _
                                                  , New SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                                                  , New SqlParameter("@DateIdx", 0) _
                                                  , New SqlParameter("@EstimateIdx", 0) _
                                                  , New SqlParameter("@DetailIdx", 0) _
                                                  , New SqlParameter("@ReserveDate", Now) _
                                                  , New SqlParameter("@GoodsCount", 0.01) _
                                                  , New SqlParameter("@GoodsPriceShow", 0.01) _
                                                  , New SqlParameter("@GoodsPrice", 0.01) _
                                                  , New SqlParameter("@GoodsIdx", 0) _
                                                  , New SqlParameter("@DetailMemo", "") _
                                                  , New SqlParameter("@SchoolName", "") _
                                                  , New SqlParameter("@MemberName", "")
                   )

                    arlListItems.Clear()
                    ' fnSetDeleteRow lists the lines removed from the grid. The first code of each
                    ' entry is sent as its DetailIdx, and the delete procedure runs only when
                    ' there is at least one entry.
                    For Each drStr As MyCode In UcGoodsList1.fnSetDeleteRow
                        arlListItems.Add(New MyCode("", VAR_COMPANY_KEY, intDateIdx, intEstimateIdx, drStr.fnCode(0)))
                    Next

                    If arlListItems.Count > 0 Then
                        fnGetExecProcScalar(Me.Text, arlListItems, "USP_Do_Estimate_Detail_DELETE_One" _
                                                      , New SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                                                      , New SqlParameter("@DateIdx", 0) _
                                                      , New SqlParameter("@EstimateIdx", 0) _
                                                      , New SqlParameter("@DetailIdx", 0)
                   )
                    End If

                    '살 확인 요청  
                    If blnOrderAutoObtain = True AndAlso blnAutoObtainTF = True Then
                        ' The accepted order is rebuilt from the saved order with run division
                        ' "B". The row this call returns is not checked.
                        drRow = fnGetExecProcDataRow(Me.Text, "USP_Do_Obtain_INSERT_at_Estimate" _
                                                                , New SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                                                                , New SqlParameter("@DateIdx", intDateIdx) _
                                                                , New SqlParameter("@EstimateIdx", intEstimateIdx) _
                                                                , New SqlParameter("@RunDiv", "B")
                                                                )
                    End If

                    ' A successful save clears the unsaved flag, which the callers that choose Yes
                    ' on the save prompt check right after clicking Save.
                    blnModifyTF = False
                    fnSave = True

                ' -100 is the one error code that adds the note to change the accepted order.
                ' Every other non-positive code shows only the procedure's message.
                Case -100
                    fnMessageBox(MessageType.warning, drRow("ErrorMessage") & vbCrLf & "수주 변경하세요.")
                Case Else
                    fnMessageBox(MessageType.warning, drRow("ErrorMessage"))
            End Select


        Catch exError As Exception
            ' The error is reported and the user is asked to save again. By this point the header
            ' or some lines may already have been written.
            fnErrorReport(Me.Text, exError)
            fnMessageBox(MessageType.warning, "저장중 오류가 발생하였습니다. 다시 저장하세요.")
            fnSave = False
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Function

    ''' <summary>
    ''' Checks and fills in the form before fnSave. It reloads the company's ordering settings,
    ''' which fnSave depends on, and walks the grid lines in order. It stops at the first rejected
    ''' line, selects the offending cell and returns False. It also sets blnAutoObtainTF to False
    ''' when a late line is accepted as a request.
    ''' </summary>
    Private Function fnDataVelidateMember() As Boolean
        fnDataVelidateMember = True
        Dim drRow As DataRow = Nothing
        Dim dtNow As Date = Now
        Dim intOrderTimeSet As Integer = 0
        Dim intCloseTime As Integer = 0
        Dim strErrorMessage As String = ""

        ' An empty title is filled with the current date and time followed by a fixed word.
        If txtEstimateTitle.TextLength = 0 Then
            txtEstimateTitle.Text = Now.ToString("yyyy-MM-dd HH:mm 발주")
        End If

        '저장시 금액 변환이 이루어져야 함.. 일 동안만 중복 row 생김.. 조치 필요...
        If UcGoodsList1.fnDataVelidate(Now, dtpDoDate.Value, False) = False Then
            fnDataVelidateMember = False
            Exit Function
        Else
            UcGoodsList1.fnPriceUpdate()
        End If

        Try
                ' The server's current time replaces the local clock for every date check below.
                ' If the query fails, the error is reported, dtNow stays at the local time and the
                ' settings keep their earlier values.
                drRow = fnGetExecProcDataRow(Me.Text, "USP_Company_SELECT_FOR_OrderCloseTime",
                                                        New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                        New SqlParameter("@MemberIdx", VAR_MEMBER_Idx)
                                                       )
            dtNow = drRow("TImeNow")
            dtOrderCloseTime = drRow("OrderCloseTime")
            blnJobSatTF = drRow("JobSatTF")
            blnJobSunTF = drRow("JobSunTF")
            blnCheckSatTF = drRow("CheckSatTF")
            blnCheckSunTF = drRow("CheckSunTF")
            blnOrderSatTF = drRow("OrderSatTF")
            blnOrderSunTF = drRow("OrderSunTF")
            blnOrderAfterTF = drRow("OrderAfterTF")
            blnOrderAutoObtain = drRow("OrderAutoObtain")

        Catch exError As Exception
            fnErrorReport(Me.Text, exError)
        End Try

        ' A new order, or one that is still editable, has its order date reset to the server time.
        ' A locked order keeps its stored date.
        If intEstimateIdx = 0 Then
            dtpDoDate.Value = dtNow
        ElseIf btnParentSave.Enabled = True Then
            dtpDoDate.Value = dtNow
        End If

        ' An order date more than one day after the server time needs the user's confirmation.
        If dtpDoDate.Value > dtNow.AddDays(1) Then
            If Not fnMessageBox(MessageType.question, "미래 날짜입니다. 계속하시겠습니까?") Then
                dtpSearchDoDate.Focus()
                fnDataVelidateMember = False
                Exit Function
            End If
        End If

        ' Reset on every validation, so a request accepted on an earlier attempt does not carry
        ' over.
        blnAutoObtainTF = True      '커서 못옮기는 문제로 어쩔수 없이 true return

        For Each dg_row As DataGridViewRow In UcGoodsList1.fnGetDGV.Rows
            If dg_row.IsNewRow = False Then
                If dg_row.Cells("GoodsCount").Value Is Nothing = True Or dg_row.Cells("GoodsCount").Value Is DBNull.Value = True Then dg_row.Cells("GoodsCount").Value = 0

                If (dg_row.Cells("ReserveDate").Value Is Nothing = False AndAlso dg_row.Cells("ReserveDate").Value Is DBNull.Value = False) _
                            AndAlso IsDate(dg_row.Cells("ReserveDate").Value) = True Then
                Else
                    ' A missing reserve date becomes the day after the server time, stored as
                    ' formatted text.
                    dg_row.Cells("ReserveDate").Value = fnFormatDate(dtNow.AddDays(1))
                End If

                ' A missing or non-numeric day offset becomes 0 before it is passed to
                ' fnGetCloseTime.
                If (dg_row.Cells("OrderDDay").Value Is Nothing = False AndAlso dg_row.Cells("OrderDDay").Value Is DBNull.Value = False) _
                                           AndAlso IsNumeric(dg_row.Cells("OrderDDay").Value) = True Then
                Else
                    dg_row.Cells("OrderDDay").Value = 0
                End If

                If (dg_row.Cells("GoodsIdx").Value Is Nothing = False AndAlso dg_row.Cells("GoodsIdx").Value Is DBNull.Value = False) _
                           AndAlso IsNumeric(dg_row.Cells("GoodsIdx").Value) = True Then
                Else
                    dg_row.Cells("GoodsIdx").Value = 0
                End If

                ' A line with no matched goods stops the save and selects its goods name cell.
                If dg_row.Cells("GoodsIdx").Value = 0 Then
                    fnMessageBox(MessageType.warning, "매칭되지 않은 상품이 있습니다. 상품을 확인하세요.")
                    fnDataVelidateMember = False
                    fnGridViewCellSelect(UcGoodsList1.fnGetDGV, dg_row.Cells("GoodsName"))
                    Exit Function
                End If

                ' A reserve date more than one month after the server time, or more than one day
                ' before it, needs confirmation. Declining either one selects the cell.
                If dg_row.Cells("ReserveDate").Value > dtNow.AddMonths(1) Then
                    If Not fnMessageBox(MessageType.question, "1개월 이후 발주입니다. 계속하시겠습니까?") Then
                        fnDataVelidateMember = False
                        fnGridViewCellSelect(UcGoodsList1.fnGetDGV, dg_row.Cells("ReserveDate"))
                        Exit Function
                    End If
                End If

                If dg_row.Cells("ReserveDate").Value < dtNow.AddDays(-1) Then
                    If Not fnMessageBox(MessageType.question, "과거날짜 발주입니다. 계속하시겠습니까?") Then
                        fnDataVelidateMember = False
                        fnGridViewCellSelect(UcGoodsList1.fnGetDGV, dg_row.Cells("ReserveDate"))
                        Exit Function
                    End If
                End If

                ' A count that fnFormatInteger turns into 0 is rejected.
                If fnFormatInteger(dg_row.Cells("GoodsCount").Value) = 0 Then
                    fnMessageBox(MessageType.warning, "수량을 0일수 없습니다. 수량을 확인하세요.")
                    fnDataVelidateMember = False
                    fnGridViewCellSelect(UcGoodsList1.fnGetDGV, dg_row.Cells("GoodsCount"))
                    Exit Function
                End If

                ' The count must be a whole number unless the line's PointOrderTF cell shows "○".
                ' For example, a value of 1.5 against CInt's 2 is unequal and the line is
                ' rejected.
                If dg_row.Cells("GoodsIdx").Value > 0 AndAlso _
                       dg_row.Cells("PointOrderTF").Value.ToString <> "○" AndAlso _
                       (fnFormatInteger(dg_row.Cells("GoodsCount").Value) <> CInt(fnFormatInteger(dg_row.Cells("GoodsCount").Value))) Then
                    fnMessageBox(MessageType.warning, "소수점 발주가 불가능한 상품입니다. 정수를 입력하세요.")
                    fnDataVelidateMember = False
                    fnGridViewCellSelect(UcGoodsList1.fnGetDGV, dg_row.Cells("GoodsCount"))
                    Exit Function
                End If

                ' Goods whose Process is not "A" for the chosen reserve date cannot be ordered.
                If dg_row.Cells("GoodsIdx").Value > 0 AndAlso dg_row.Cells("Process").Value.ToString <> "A" Then
                    fnMessageBox(MessageType.warning, "입고일자에 중지 상품입니다. 입고일 또는 상품을 변경하세요.")
                    fnDataVelidateMember = False
                    fnGridViewCellSelect(UcGoodsList1.fnGetDGV, dg_row.Cells("ReserveDate"))
                    Exit Function
                End If

                ' The close time is worked out from the line's day offset, time of day and reserve
                ' date, measured against the server time.
                intCloseTime = fnGetCloseTime(dg_row.Cells("OrderDDay").Value,
                                              dg_row.Cells("OrderDTime").Value,
                                              dg_row.Cells("ReserveDate").Value,
                                              dtNow
                                             )

                If intCloseTime < 0 Then        '발주 마감시간 체크
                    ' A late line fails validation when automatic acceptance or after-close
                    ' ordering is off. The codes map to Saturday (-1), Sunday (-2), holiday (-3),
                    ' past deadline (-4) and any other negative value.
                    If blnOrderAutoObtain = False Or blnOrderAfterTF = False Then
                        Select Case intCloseTime
                            Case -1
                                fnMessageBox(MessageType.warning, "토요일은 발주가 불가능합니다. 입고일을 확인하세요")
                            Case -2
                                fnMessageBox(MessageType.warning, "일요일은 발주가 불가능합니다. 입고일을 확인하세요")
                            Case -3
                                fnMessageBox(MessageType.warning, "휴일은 발주가 불가능합니다. 입고일을 확인하세요")
                            Case -4
                                fnMessageBox(MessageType.warning, "마감일이 지나간 날짜입니다. 입고일을 확인하세요")
                            Case Else
                                fnMessageBox(MessageType.warning, "발주가 불가능한 날짜입니다. 입고일을 확인하세요")
                        End Select

                        fnGridViewCellSelect(UcGoodsList1.fnGetDGV, dg_row.Cells("ReserveDate"))
                        fnDataVelidateMember = False
                        Exit Function
                    Else
                        ' When both settings are on, the late line is offered as a request that
                        ' needs an administrator's approval.
                        Select Case intCloseTime
                            Case -1
                                strErrorMessage = "토요일은 발주가 불가능합니다."
                            Case -2
                                strErrorMessage = "일요일은 발주가 불가능합니다."
                            Case -3
                                strErrorMessage = "휴일은 발주가 불가능합니다."
                            Case -4
                                strErrorMessage = "마감일이 지나간 날짜입니다."
                            Case Else
                                strErrorMessage = "발주가 불가능한 날짜입니다."
                        End Select

                        ' Only the first late line asks the question. After it, blnAutoObtainTF is
                        ' False and later late lines pass without asking.
                        If blnAutoObtainTF = True Then
                            If Not fnMessageBox(MessageType.question, strErrorMessage & " 발주요청 하시겠습니까?" & vbCrLf & "관리자 승인후 발주완료됩니다.") Then
                                fnGridViewCellSelect(UcGoodsList1.fnGetDGV, dg_row.Cells("ReserveDate"))
                                fnDataVelidateMember = False
                                Exit Function
                            End If
                        End If

                        blnAutoObtainTF = False
                    End If
                End If

            End If
        Next

        Return fnDataVelidateMember
    End Function

    ''' <summary>
    ''' Sets up the form. It fills the combos, restores the splitter, grid column sizes and checkbox
    ''' settings, starts on group "A" with the current month as the search range, then loads the
    ''' company's ordering settings and the first list.
    ''' </summary>
    Private Sub frmLoad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        fnSetComboGroupDiv(cboGroupDiv, True)
        fnSetComboEstimateStatus(cboEstimateStatus, True)

        Splitter1.SplitPosition = fnGetSplitPosition(Me.Name, Splitter1)
        fnListSizeLoad(UcGoodsList1.fnGetDGV, Me.Name)

        fnSetRadioValue("A", rdoGroupDiv)

        UcGoodsList1.fnSetGroupDiv = "A"

        dtpSearchDoDate.fnSetMonthStart = Now
        dtpSearchDoDate.fnSetMonthEnd = Now

        ' Users without the extra authority do not see the group filter or group column, and the
        ' status combo, keyword box and search button are moved left to close the gap.
        If VAR_USER_AUTH_Etc = True Then
            cboGroupDiv.Visible = True
            chGroupDiv.Width = 60
        Else
            cboGroupDiv.Visible = False
            chGroupDiv.Width = 0
            cboEstimateStatus.Location = New System.Drawing.Point(256, 10)
            txtKeyword.Location = New System.Drawing.Point(376, 10)
            btnSearch.Location = New System.Drawing.Point(376 + txtKeyword.Width + 1, 10)
        End If

        intMemberidx = VAR_MEMBER_Idx

        ' Settings are read by position, index 0 for the member checkbox and 1 for the school
        ' checkbox, in the order FormClosing writes them.
        Dim strCfg As String = fnGetFormCfg(Me.Name)
        fnSetFormCfgItem(strCfg, 0, chkUseMember)           '발주처 사용 체크
        fnSetFormCfgItem(strCfg, 1, chkUseSchool)           '학교 사용 체크

        ' Set before the list load, because fnUpdateListLeft and several handlers return
        ' immediately while it is False.
        blnFormLoadComplete = True

        Try
            Dim drRow As DataRow
            ' The close-time and weekend settings are kept in shared fields. In this form,
            ' blnOrderAutoObtain and blnOrderAfterTF drive the editability, save and delete rules.
            drRow = fnGetExecProcDataRow(Me.Text, "USP_Company_SELECT_FOR_OrderCloseTime",
                                                    New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                    New SqlParameter("@MemberIdx", VAR_MEMBER_Idx)
                                                   )

            dtOrderCloseTime = drRow("OrderCloseTime")
            blnJobSatTF = drRow("JobSatTF")
            blnJobSunTF = drRow("JobSunTF")
            blnCheckSatTF = drRow("CheckSatTF")
            blnCheckSunTF = drRow("CheckSunTF")

            blnOrderSatTF = drRow("OrderSatTF")
            blnOrderSunTF = drRow("OrderSunTF")

            blnOrderAfterTF = drRow("OrderAfterTF")
            blnOrderAutoObtain = drRow("OrderAutoObtain")

            drRow = fnGetExecProcDataRow(Me.Text, "USP_Goods_SELECT_FOR_OrderSearchAllCount",
                                                    New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                    New SqlParameter("@MemberIdxOut", VAR_MEMBER_Idx),
                                                    New SqlParameter("@TargetDate", Now)
                                                   )

            ' The goods count for the current member on today's date is read from the count
            ' procedure.
            intGoodsCount = CInt(drRow("GoodsCount"))

            fnUpdateListLeft(lvList)
            ' Setup fires the change handlers, so the unsaved flag is cleared once loading ends.
            blnModifyTF = False
        Catch exError As Exception
            fnErrorReport(Me.Text, exError)
        End Try

    End Sub

    ''' <summary>
    ''' Offers to save unsaved, editable changes. Yes runs Save and cancels the close if the flag is
    ''' still set, which means validation or the save failed. Cancel keeps the form open, and No
    ''' closes without saving.
    ''' </summary>
    Private Sub frmEstimateReg_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If blnFormLoadComplete = False Then Exit Sub
        If blnModifyTF = True And btnParentSave.Enabled = True Then
            Select Case MsgBox("저장되지 않은 정보가 있습니다. 저장하시겠습니까?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel)
                Case MsgBoxResult.Yes
                    btnParentSave.PerformClick()
                    If blnModifyTF = True Then e.Cancel = True
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If

        Dim strCfg As String = ""
        ' Each Boolean is written as text followed by a comma, for example "True,False,", for
        ' fnSetFormCfgItem to read back by position.
        strCfg = chkUseMember.Checked & ","     '발주처 사용 체크
        strCfg = strCfg & chkUseSchool.Checked & ","     '학교 사용 체크

        ' The checkbox settings and splitter position are saved whether or not the close was
        ' cancelled.
        fnSetFormCfg(Me.Name, strCfg)
        fnSetSplitPosition(Me.Name, Splitter1)
    End Sub

    Private Sub lvList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvList.SelectedIndexChanged
        '선택된 항목이 없거나 1개 이상일때 무시
        If CType(sender, ListView).SelectedItems.Count = 0 Or CType(sender, ListView).SelectedItems.Count > 1 Then
            CType(sender, VistaList).fnCurrentListItemKey = ""
            Exit Sub
        End If

        ' The same prompt guards every action that replaces the shown order. After Yes, it
        ' continues only when the save cleared blnModifyTF.
        If blnModifyTF = True And btnParentSave.Enabled = True Then
            Select Case MsgBox("저장되지 않은 정보가 있습니다. 저장하시겠습니까?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel)
                Case MsgBoxResult.Yes
                    btnParentSave.PerformClick()
                    If blnModifyTF = True Then Exit Sub
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If

        Try
            Dim lvListItem As VistaList = CType(sender, VistaList)
            ' The keys come from the MyCode in the Tag. If reading them fails, intEstimateIdx
            ' becomes 0 and fnUpdateInfo shows a blank order.
            lvListItem.fnCurrentListItemKey = MyCode.fnCtype(lvListItem.SelectedItems(0).Tag).fnText
            intEstimateIdx = MyCode.fnCtype(lvListItem.SelectedItems(0).Tag).fnCode("EstimateIdx")
            intDateIdx = MyCode.fnCtype(lvListItem.SelectedItems(0).Tag).fnCode("DateIdx")
        Catch exError As Exception
            intEstimateIdx = 0
        Finally

        End Try


        fnUpdateInfo()
    End Sub

    ''' <summary>
    ''' This handler and lvList_SelectedIndexChanged both handle lvList.SelectedIndexChanged, so one
    ''' selection runs fnUpdateInfo in each unless unsaved edits are kept. Only this one sets strEstimateStatus and the delete
    ''' button caption, and only this one recalculates the totals.
    ''' </summary>
    Private Sub lvEstimate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvList.SelectedIndexChanged
        '선택된 항목이 없거나 1개 이상일때 무시
        If CType(sender, ListView).SelectedItems.Count = 0 Or CType(sender, ListView).SelectedItems.Count > 1 Then
            CType(sender, VistaList).fnCurrentListItemKey = ""
            Exit Sub
        End If

        Try
            ' When there are unsaved, editable changes, this handler loads nothing.
            If blnModifyTF = True And btnParentSave.Enabled = True Then Exit Sub
            Dim lvListItem As VistaList = CType(sender, VistaList)
            lvListItem.fnCurrentListItemKey = MyCode.fnCtype(lvListItem.SelectedItems(0).Tag).fnText
            intEstimateIdx = MyCode.fnCtype(lvListItem.SelectedItems(0).Tag).fnCode("EstimateIdx")
            intDateIdx = MyCode.fnCtype(lvListItem.SelectedItems(0).Tag).fnCode("DateIdx")
            strEstimateStatus = MyCode.fnCtype(lvListItem.SelectedItems(0).Tag).fnCode("EstimateStatus").ToString

            ' A deleted ("D") order gets a cancel-delete caption on the delete button, and every
            ' other status gets the plain delete caption.
            Select Case strEstimateStatus
                Case "D"
                    btnParentDelete.Text = "삭제취소"
                Case Else
                    btnParentDelete.Text = "삭제"
            End Select

            fnUpdateInfo()
            ' After loading, the grid recalculates its money totals.
            UcGoodsList1.fnUpdateMoney(False)
        Catch exError As Exception
            intEstimateIdx = 0

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' A change to the order date, memo or title marks the form as unsaved.
    ''' </summary>
    Private Sub dtpDoDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDoDate.ValueChanged, _
                                                txtEtcMemo.TextChanged, txtEstimateTitle.TextChanged
        blnModifyTF = True
    End Sub

    ''' <summary>
    ''' Applies a group change while the grid holds only its placeholder row (Rows.Count = 1). If
    ''' lines already exist, the radio goes back to the grid's group and the radios are disabled, so
    ''' those lines keep the group they were entered under.
    ''' </summary>
    Private Sub rdoGroupDiv_C_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoGroupDiv_C.CheckedChanged, rdoGroupDiv_B.CheckedChanged, rdoGroupDiv_A.CheckedChanged     '구분
        If blnFormLoadComplete = False Then Exit Sub
        If CType(sender, RadioButton).Checked = False Then Exit Sub
        If UcGoodsList1.fnSetGroupDiv <> fnGetRadioValue(rdoGroupDiv) Then
            If UcGoodsList1.dgvGoods.Rows.Count = 1 Then
                UcGoodsList1.fnSetGroupDiv = CStr(fnGetRadioValue(rdoGroupDiv))
            Else
                fnSetRadioValue(UcGoodsList1.fnSetGroupDiv, rdoGroupDiv)
                rdoGroupDiv.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any edit reported by the grid marks the form as unsaved.
    ''' </summary>
    Private Sub UcGoodsList1_evChangeData() Handles UcGoodsList1.evChangeData
        blnModifyTF = True
    End Sub

    ''' <summary>
    ''' A removal request from the grid runs the whole-order delete logic, with its confirmations.
    ''' </summary>
    Private Sub UcGoodsList1_evGoodsRemove() Handles UcGoodsList1.evGoodsRemove
        btnDelete_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Search, Enter in the keyword box, Refresh and a change of the search date all run this.
    ''' After the unsaved-changes prompt, it clears the keys, reloads the list and shows a blank
    ''' order.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click, txtKeyword.evKeyEnter, btnParentRefresh.Click, dtpSearchDoDate.evDateValueChanged
        If blnFormLoadComplete = False Then Exit Sub

        If blnModifyTF = True And btnParentSave.Enabled = True Then
            Select Case MsgBox("저장되지 않은 정보가 있습니다. 저장하시겠습니까?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel)
                Case MsgBoxResult.Yes
                    btnParentSave.PerformClick()
                    If blnModifyTF = True Then Exit Sub
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If

        intEstimateIdx = 0
        intDateIdx = 0
        fnUpdateListLeft(lvList)
        fnUpdateInfo()
    End Sub

    ''' <summary>
    ''' Resets the form to a blank new order after the unsaved-changes prompt.
    ''' </summary>
    Private Sub btnInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParentInit.Click
        If blnModifyTF = True And btnParentSave.Enabled = True Then
            Select Case MsgBox("저장되지 않은 정보가 있습니다. 저장하시겠습니까?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel)
                Case MsgBoxResult.Yes
                    btnParentSave.PerformClick()
                    If blnModifyTF = True Then Exit Sub
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If

        intEstimateIdx = 0
        intDateIdx = 0
        fnUpdateInfo()
        txtEstimateTitle.Focus()
    End Sub

    ''' <summary>
    ''' The button stays disabled while validation and the save run, so a second click cannot start
    ''' another save, and it is enabled again at the end.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParentSave.Click
        Dim btnthis As PriviNixButtonTop
        btnthis = btnParentSave
        btnthis.Enabled = False

        If fnDataVelidateMember() = False Then
            btnthis.Enabled = True
            Exit Sub
        End If

        ' Captured before fnSave, because fnSave overwrites intEstimateIdx with the saved key.
        Dim blnNewItemTF As Boolean = (intEstimateIdx = 0)

        If fnSave() Then
            '내용저장 디비에 후 실행될 부분
            Dim strLogText As String = intDateIdx & "/" & intEstimateIdx & "/" & VAR_COMPANY_TITLE &
                "/" & UcGoodsList1.txtTotPrice.fnMoneyValue &
                "/" & UcGoodsList1.txtTotCount.fnMoneyValue &
               "/" & DF.fnFormatDate(dtpSearchDoDate.fnGetStartDate)

            If blnNewItemTF Then
                ' A new order sends a registration notice unless it was saved with automatic
                ' acceptance and no request. Users with the extra authority send type "C2" and
                ' others send "C1". An edited order always sends an edit notice.
                If Not (blnOrderAutoObtain = True AndAlso blnAutoObtainTF = True) Then
                    If VAR_USER_AUTH_Etc = True Then
                        FUNC_INIT.fnSendMsg("C2", "웹발주 등록:" & txtEstimateTitle.Text, VAR_COMPANY_KEY, 0, "", False, intDateIdx & "/" & intEstimateIdx, "", "")
                    Else
                        FUNC_INIT.fnSendMsg("C1", "웹발주 등록:" & txtEstimateTitle.Text, VAR_COMPANY_KEY, 0, "", False, intDateIdx & "/" & intEstimateIdx, "", "")
                    End If
                End If

                DF.fnShowMsg(Save_Success)
                fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Insert, strLogText)

                '새로운 자료이면...
                fnUpdateListLeft(lvList)
            Else
                If VAR_USER_AUTH_Etc = True Then
                    FUNC_INIT.fnSendMsg("C2", "웹발주 수정:" & txtEstimateTitle.Text, VAR_COMPANY_KEY, 0, "", False, intDateIdx & "/" & intEstimateIdx, "", "")
                Else
                    FUNC_INIT.fnSendMsg("C1", "웹발주 수정:" & txtEstimateTitle.Text, VAR_COMPANY_KEY, 0, "", False, intDateIdx & "/" & intEstimateIdx, "", "")
                End If
                DF.fnShowMsg(Edit_Success)
                fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Update, strLogText)
            End If


            '마지막 실행 부분
            btnInit_Click(Nothing, Nothing)
        End If
        btnthis.Enabled = True
        btnthis = Nothing
    End Sub

    ''' <summary>
    ''' Deletes the selected order after confirmation. For status "A" a plain confirmation is
    ''' enough. For other statuses with automatic acceptance on, any line past its close time blocks
    ''' the delete. Without automatic acceptance, the user confirms a delete request that the
    ''' supplier must approve.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParentDelete.Click
        Dim drRow As DataRow
        Dim strDeleteText As String         '로그기록용 텍스트

        If intEstimateIdx = 0 Then
            fnMessageBox(MessageType.warning, "내역을 선택하세요.")
            Exit Sub
        Else
            If strEstimateStatus <> "A" Then   'A:  승인되지 않음.
                If blnOrderAutoObtain = True Then
                    Dim blnClose As Boolean = False
                    For Each dg_row As DataGridViewRow In UcGoodsList1.fnGetDGV.Rows
                        If dg_row.IsNewRow = False Then
                            If fnGetCloseTime(dg_row.Cells("OrderDDay").Value, dg_row.Cells("OrderDTime").Value, dg_row.Cells("ReserveDate").Value, Now) < 0 Then
                                fnMessageBox(MessageType.warning, "마감된 발주 입니다.")
                                fnGridViewCellSelect(UcGoodsList1.fnGetDGV, dg_row.Cells("ReserveDate"))
                                blnClose = True
                                Exit For
                            End If
                        End If
                    Next

                    If blnClose = True Then Exit Sub

                    If Not fnMessageBox(MessageType.question, "모든 상품을 삭제 하시겠습니까?" & vbCrLf & "마감전만 삭제됩니다.") Then Exit Sub
                Else
                    If Not fnMessageBox(MessageType.question, "업체 확인된 발주입니다. 삭제요청 하시겠습니까?" & vbCrLf & "업체에서 승인하면 삭제됩니다.") Then Exit Sub
                End If
            Else
                ' Message type 0 is used for the confirmation of an unapproved order.
                If Not fnMessageBox(CType(0, MessageType), "입력한 모든 상품이 삭제 됩니다.") Then Exit Sub
            End If

            Dim intError As Integer = 0
            Dim arlListItems As New ArrayList

            strDeleteText = intDateIdx & "/" & intEstimateIdx & "/" & VAR_COMPANY_TITLE & "/" &
                                UcGoodsList1.txtTotPrice.fnMoneyValue & "/" &
                                UcGoodsList1.txtTotCount.fnMoneyValue & "/" &
                                DF.fnFormatDate(dtpSearchDoDate.fnGetStartDate)

            Try
                drRow = fnGetExecProcDataRow(Me.Text, "USP_Do_Estimate_DELETE_FOR_Other",
                                     New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                     New SqlParameter("@DateIdx", intDateIdx),
                                     New SqlParameter("@EstimateIdx", intEstimateIdx)
                                     )

                ' The log text is rebuilt with a fixed prefix before the result is checked.
                strDeleteText = "삭제" & intDateIdx & "/" & intEstimateIdx & "/" & VAR_COMPANY_TITLE & "/" & UcGoodsList1.txtTotPrice.fnMoneyValue & "/" & UcGoodsList1.txtTotCount.fnMoneyValue & "/" & DF.fnFormatDate(dtpSearchDoDate.fnGetStartDate)

                ' A positive Idx means success: the delete is logged and Refresh is clicked, which
                ' reloads the list and blanks the form. Otherwise the procedure's message is
                ' shown.
                If drRow("Idx") > 0 Then
                    '내용삭제 디비에 후 실행될 부분
                    DF.fnShowMsg(Delete_Success)
                    fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Delete, strDeleteText)
                    btnParentRefresh.PerformClick()
                Else
                    fnMessageBox(MessageType.warning, drRow("ErrorMessage"))
                End If
            Catch exError As Exception
                fnErrorReport(Me.Text, exError)
            Finally

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Prints the goods grid of the selected order, with the order date and the print date in the
    ''' header. Nothing is printed until an order is selected.
    ''' </summary>
    Private Sub btnParentPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParentPrint.Click
        If intEstimateIdx = 0 Then
            fnMessageBox(MessageType.warning, "내역을 선택하세요.")
            Exit Sub
        End If
        Try
            Dim dmPrint As New DF_DATAGRID_PRINT2(Me.Text, UcGoodsList1.fnGetDGV, Me.Text _
                                                  , dtpDoDate.Value.ToString("주문일자 yyyy년 MM월 dd일") _
                                                  , "" _
                                                  , "" _
                                                  , "" _
                                                  , True _
                                                  , VAR_COMPANY_TITLE _
                                                  , "" _
                                                  , Now.ToString("출력일자 yyyy년 MM월 dd일") _
                                                  , 6, 7, True, "", 1, 0, "-1", "", "")
            dmPrint.fnPrintDocument(True)
            fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Run, "리스트 출력")
        Catch exError As Exception
            fnErrorReport(Me.Text, exError)
        End Try
    End Sub

    Private Sub btnParentExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParentExcel.Click
        ' Exports the goods grid exactly as shown.
        fnExcelOutput(UcGoodsList1.fnGetDGV, Me.Text)
    End Sub

    ''' <summary>
    ''' Also runs when Load restores the saved checkbox state, so the school column follows the
    ''' saved setting from the start.
    ''' </summary>
    Private Sub chkUseSchool_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseSchool.CheckedChanged
        UcGoodsList1.fnSetShowSchoolName = chkUseSchool.Checked
    End Sub

    ''' <summary>
    ''' Shows or hides the member name column of the grid.
    ''' </summary>
    Private Sub chkUseMember_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseMember.CheckedChanged
        UcGoodsList1.fnSetShowMemberName = chkUseMember.Checked
    End Sub

    ''' <summary>
    ''' Turns the shown order into an unsaved copy. After a date is chosen, the keys are reset so
    ''' Save creates a new order, and the date is applied to every line.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        If intEstimateIdx = 0 Then
            fnMessageBox(MessageType.warning, "내역을 선택하세요.")
            Exit Sub
        Else
            Dim frmSelectDt As New frmSelectDate

            If frmSelectDt.ShowDialog() = Windows.Forms.DialogResult.OK Then
                intEstimateIdx = 0
                intDateIdx = 0
                ' The copy is a new order: it has no accepted order of its own to replace.
                intObtainDateIdx = 0
                intObtainIdx = 0
                dtpDoDate.Value = Now
                txtEstimateTitle.Text = ""
                ' Marked as unsaved so leaving the form offers to save the copy.
                blnModifyTF = True

                For Each dg_row As DataGridViewRow In UcGoodsList1.fnGetDGV.Rows
                    If dg_row.IsNewRow = False Then
                        dg_row.Cells("ReserveDate").Value = DF.fnFormatDate(frmSelectDt.dtpDate.Value)
                        ' Each line's DetailIdx is set to 0, so the lines are inserted under the
                        ' new order and not matched to the source order's lines.
                        dg_row.Cells("DetailIdx").Value = 0
                    End If
                Next

                fnMessageBox(MessageType.warning, "저장을 누르면 발주가 저장됩니다.")
            End If
        End If
    End Sub

    Private Sub btnExcelInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcelInsert.Click
        ' More than one row means at least one line besides the grid's new-row placeholder, and
        ' those lines are about to be replaced.
        If UcGoodsList1.fnGetDGV.Rows.Count > 1 Then
            If Not fnMessageBox(MessageType.question, "이미 입력한 내역은 취소됩니다. 계속하시겠습니까?") Then
                Exit Sub
            End If
        End If

        Try
            intEstimateIdx = 0
            intDateIdx = 0
            ' The form is blanked first, so the imported order always saves as new.
            fnUpdateInfo()

            ' The import dialog receives the current group, and on OK its keys select the uploaded
            ' order to load.
            Dim frmEstimatRegByExcel As New frmEstimateRegByExcel(CStr(fnGetRadioValue(rdoGroupDiv)))

            If frmEstimatRegByExcel.ShowDialog = Windows.Forms.DialogResult.OK Then
                intOrderExcelDateIdx = frmEstimatRegByExcel.fnGetDateIdx
                intOrderExcelIdx = frmEstimatRegByExcel.fnGetOrderExcelIdx
                fnUpdateInfo_OrderExcel()
                UcGoodsList1.fnUpdateMoney(False)
            End If
        Catch exError As Exception
            fnErrorReport(Me.Text, exError)
        End Try
    End Sub

    ''' <summary>
    ''' Appends ingredient lines to the grid for each checked recipe and keeps the lines already
    ''' there. Count and price sum are multiplied by the serving count, for example 0.5 per serving
    ''' × 30 servings = 15.
    ''' </summary>
    Private Sub btnRecipeReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecipeReg.Click
        Dim frmRecipeSel As New frmRecipeSelect(dtpDoDate.Value, 0, "")

        If frmRecipeSel.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim rowIdx As Integer = 0
            Try
                For Each lvItem As ListViewItem In frmRecipeSel.lvList.CheckedItems
                    '주문 상품 불러옴.
                    dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_Recipe_Detail_SELECT",
                                               New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                               New SqlParameter("@RecipeIdx", MyCode.fnCtype(lvItem.Tag).fnCode("RecipeIdx")),
                                               New SqlParameter("@TargetDate", frmRecipeSel.fnGetTargetDate)
                                               )

                    If dtDataTable.Rows.Count > 0 Then
                        For Each dr As DataRow In dtDataTable.Rows
                            '재료 상품 
                            If dr("GoodsIdx") > 1 Or dr("GoodsIdx") = 0 Then
                                ' Rows.Add returns the index of the new row, which the With block
                                ' below fills.
                                rowIdx = UcGoodsList1.fnGetDGV.Rows.Add(1)
                                With UcGoodsList1.fnGetDGV.Rows(rowIdx)
                                    ' 수량 변환 비율
                                    For Each dc As DataGridViewColumn In UcGoodsList1.fnGetDGV.Columns
                                        ' Cells are copied from recipe columns that share the grid
                                        ' column's DataPropertyName. When the recipe has no
                                        ' reserve date column, the picker's target date is used
                                        ' instead.
                                        If dtDataTable.Columns.Contains(dc.DataPropertyName) Then
                                            Select Case dc.Name
                                                Case "GoodsCount"
                                                    .Cells(dc.Name).Value = fnFormatComma(dr(dc.DataPropertyName) * frmRecipeSel.fnGetServingCount, 2)
                                                Case "GoodsPriceSum"
                                                    .Cells(dc.Name).Value = fnFormatComma(dr(dc.DataPropertyName) * frmRecipeSel.fnGetServingCount, 2)
                                                Case "ReserveDate"
                                                    .Cells(dc.Name).Value = fnFormatDate(CDate(dr(dc.DataPropertyName)))
                                                Case "PointOrderTF"
                                                    ' The grid shows the flag as ○/X, as the goods picker fills it.
                                                    .Cells(dc.Name).Value = If(dr(dc.DataPropertyName), "○", "X")
                                                Case Else
                                                    .Cells(dc.Name).Value = dr(dc.DataPropertyName)
                                            End Select
                                        Else
                                            Select Case dc.Name
                                                Case "ReserveDate"
                                                    .Cells(dc.Name).Value = fnFormatDate(frmRecipeSel.fnGetTargetDate)
                                            End Select
                                        End If
                                    Next
                                End With

                                rowIdx += 1
                            End If
                        Next
                    End If
                Next
            Catch exError As Exception
                fnErrorReport(Me.Text, exError)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The user picks an uploaded Excel order from a list and reviews it in the import form. On OK,
    ''' the keys from the list dialog load it into the form as a new order.
    ''' </summary>
    Private Sub btnOrderExcelOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrderExcelOpen.Click
        If UcGoodsList1.fnGetDGV.Rows.Count > 1 Then
            If Not fnMessageBox(MessageType.question, "이미 입력한 내역은 취소됩니다. 계속하시겠습니까?") Then
                Exit Sub
            End If
        End If

        Try
            intEstimateIdx = 0
            intDateIdx = 0
            fnUpdateInfo()

            Dim frmOEL As New frmOrderExcelList

            If frmOEL.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                intOrderExcelDateIdx = frmOEL.fnGetDateIdx
                intOrderExcelIdx = frmOEL.fnGetOrderExcelIdx

                Dim frmEstimatRegByExcel As New frmEstimateRegByExcel(intOrderExcelDateIdx, intOrderExcelIdx)

                If frmEstimatRegByExcel.ShowDialog = Windows.Forms.DialogResult.OK Then
                    intOrderExcelDateIdx = frmOEL.fnGetDateIdx
                    intOrderExcelIdx = frmOEL.fnGetOrderExcelIdx

                    fnUpdateInfo_OrderExcel()
                    UcGoodsList1.fnUpdateMoney(False)
                End If
            End If

        Catch exError As Exception
            fnErrorReport(Me.Text, exError)
        End Try
    End Sub

    ''' <summary>
    ''' Searches members by the typed nickname. On OK it sets the member the order is saved for,
    ''' shows the nickname and marks the form as unsaved.
    ''' </summary>
    Private Sub txtCompanyTitle_evKeyEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompanyNickName.evKeyEnter, btnMember.Click
        Dim frmMb As New frmMemberSearch(txtCompanyNickName.Text)

        If frmMb.ShowDialog() = Windows.Forms.DialogResult.OK Then
            intMemberidx = frmMb.fnGetMemberIdx
            txtCompanyNickName.Text = frmMb.fnGetCompanyNickName

            blnModifyTF = True
        End If
    End Sub
End Class
