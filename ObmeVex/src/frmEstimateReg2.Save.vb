' Saves the selected rows of the dgvGoods grid in two passes and writes the database keys it gets
' back into the grid cells. The first pass creates estimate headers, one per reserve day, title,
' memo and member, and queues estimate details. It sends those details as one batch, then runs any
' pending deletions held in aryDeleteRowObtain and aryDeleteRowEstimate. The second pass relies on
' the "대기" status and DetailIdx written by the first pass: it groups waiting rows into obtain
' headers and details, and it edits, cancels or files change requests for rows already linked to
' an obtain. hashEstimate is shared by both passes so a header created once is reused by later
' rows, and a count summary and a work log are written at the end.
Imports System.Data.SqlClient
Imports Quariza
Imports LandeTra
Partial Public Class frmEstimateReg2
    Inherits frm1MdiChildParentNew

    ''' <summary>
    ''' Returns True only when the whole sequence ran without an exception. On an exception the
    ''' error is reported and False is returned, but grid cells already rewritten before the throw
    ''' keep their new values.
    ''' </summary>
    Private Function fnSave() As Boolean
        Dim blnOK As Boolean = False
        Dim drSel As DataRow = Nothing
        ' Estimate detail rows for the first batch call. Each item holds its values in the order
        ' of the procedure's parameters, followed by the grid row index.
        Dim collInsert As New ArrayList
        ' Header keys (company, date index, header index). Entries added in the first pass are
        ' discarded before the second pass, so the totals call at the end only sees obtain headers
        ' created in the second pass.
        Dim collUpdate As New ArrayList
        Dim strOrderClose As String = ""
        ' Date and header index of the single change-request estimate header. It starts at 0 so
        ' the first changed row creates the header, and every later changed row in the same save
        ' reuses it.
        Dim intDateIdx As Integer = 0
        Dim intEstimateIdx As Integer = 0
        Dim intDateIdxNew As Integer = 0
        Dim intEstimateIdxNew As Integer = 0
        Dim intStoreIdxNew As Integer = 0
        Dim intPlaceIdxNew As Integer = 0
        ' Caches header keys by grouping key during this save, including failed inserts stored as
        ' zeros, so each distinct group hits the header procedure at most once. The first pass and
        ' the second pass build their keys in different shapes.
        Dim hashEstimate As New Hashtable
        Dim MyReserveDate As DateTime = Now()
        Dim intCloseTime As Integer = 0
        Dim LogText As String = ""
        Dim AlarmText As String = ""
        Dim blnOutput As Boolean = False
        ' Obtain detail rows queued in the second pass. Each item ends with the grid row index at
        ' fnCode(20), which is used to write results back.
        Dim collInsertObtain As New ArrayList
        Dim sKey As String
        Try
            ' The wait cursor is restored in the Finally block, so it is reset even when a
            ' database call throws.
            Me.Cursor = Cursors.WaitCursor
            ' LogText collects one "company(date)" entry per change and is written to the work log
            ' at the end. AlarmText, built later, only holds counts.
            LogText &= "발주등록:"
            ' First pass: only rows that are not the new-row placeholder, that have a goods value,
            ' that are visible and that are ticked in SelectTF are saved.
            For Each dgvR As DataGridViewRow In dgvGoods.Rows
                If Not dgvR.IsNewRow Then
                    If dgvR.Cells(GoodsIdx.Index).Value IsNot Nothing Then
                        If dgvR.Visible Then
                            If dgvR.Cells(SelectTF.Index).Value = True Then
                                If dgvR.Cells(ObtainIdx.Index).Value = 0 Or fnFormatDate(dgvR.Cells(ReserveDate.Index).Value) < fnFormatDate(dgvR.Cells(OrgReserveDate.Index).Value) Then
                                    MyReserveDate = dgvR.Cells(ReserveDate.Index).Value
                                Else
                                    MyReserveDate = dgvR.Cells(OrgReserveDate.Index).Value
                                End If
                                ' fnGetCloseTime returns a negative code for a refusal or a
                                ' positive value when ordering is still open. The Select below
                                ' maps -1, -2 and -3 to the Saturday, Sunday and holiday statuses
                                ' and -4 to the closed status. Any other value, including 0, lets
                                ' the row through in this pass, whereas the second pass requires a
                                ' value above 0.
                                intCloseTime = fnGetCloseTime(dgvR.Cells(OrderDDay.Index).Value, dgvR.Cells(OrderDTime.Index).Value, dgvR.Cells(ReserveDate.Index).Value, Now())
                                blnOutput = False
                                ' Only rows not yet linked to an obtain (ObtainIdx 0) and not
                                ' marked "반려" get an estimate detail. Rows already linked are
                                ' handled only in the second pass.
                                If dgvR.Cells(ObtainIdx.Index).Value = 0 AndAlso dgvR.Cells(ObtainStatus.Index).Value <> "반려" Then
                                    Select Case intCloseTime
                                        Case -1
                                            dgvR.Cells(ObtainStatus.Index).Value = "토요일불가"
                                        Case -2
                                            dgvR.Cells(ObtainStatus.Index).Value = "일요일불가"
                                        Case -3
                                            dgvR.Cells(ObtainStatus.Index).Value = "휴일불가"
                                        Case -4
                                            ' With blnOrderAfterTF set, a row past its deadline
                                            ' (-4) is still saved. Otherwise it is only stamped
                                            ' "마감됨" and skipped.
                                            If blnOrderAfterTF Then
                                                blnOutput = True
                                            Else
                                                dgvR.Cells(ObtainStatus.Index).Value = "마감됨"
                                            End If
                                        Case Else : blnOutput = True
                                    End Select
                                    If blnOutput Then
                                        ' EstimateIdx 0 means the row has no estimate header yet.
                                        ' A row that already has one skips header creation and
                                        ' keeps its existing DateIdx and EstimateIdx for the
                                        ' detail call at the end of this block.
                                        If dgvR.Cells(EstimateIdx.Index).Value = 0 Then
                                            ' Grouping key: reserve day as yyyyMMdd, trimmed
                                            ' title, trimmed memo and member index joined with
                                            ' "/". Rows that share all four go under one header.
                                            ' For example, two rows for member 17 with title "A"
                                            ' and an empty memo on the same day both give the key
                                            ' "<day>/A//17", so the second row reads the cached
                                            ' indexes instead of inserting again.
                                            strOrderClose = CDate(dgvR.Cells(ReserveDate.Index).Value).ToString("yyyyMMdd") & "/" & dgvR.Cells(EstimateTitle.Index).Value.ToString().Trim & "/" & dgvR.Cells(EtcMemo.Index).Value.ToString().Trim & "/" & dgvR.Cells(MemberOutIdx.Index).Value.ToString().Trim
                                            If hashEstimate.ContainsKey(strOrderClose) = False Then
                                                ' DateIdx and EstimateIdx are passed as 0 so the
                                                ' procedure creates a new header. The returned row
                                                ' must carry Idx, DateIdx, StoreIdx and PlaceIdx.
                                                drSel = fnGetExecProcDataRow(Me.Text, "USP_Do_Estimate_INSERT", New SqlClient.SqlParameter() _
                                                                             {
                                                               New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                               New SqlClient.SqlParameter("@DateIdx", 0),
                                                               New SqlClient.SqlParameter("@EstimateIdx", 0),
                                                               New SqlClient.SqlParameter("@DoDate", dgvR.Cells(ReserveDate.Index).Value),
                                                               New SqlClient.SqlParameter("@EstimateTitle", dgvR.Cells(EstimateTitle.Index).Value.ToString().Trim),
                                                               New SqlClient.SqlParameter("@EtcMemo", dgvR.Cells(EtcMemo.Index).Value.ToString().Trim),
                                                               New SqlClient.SqlParameter("@MemberIdx", dgvR.Cells(MemberOutIdx.Index).Value),
                                                               New SqlClient.SqlParameter("@UserIdx", VAR_USER_Idx),
                                                               New SqlClient.SqlParameter("@DoDiv", "G")
                                                           })
                                                ' An Idx of 0 or below is treated as a failed
                                                ' insert. The row then gets zero indexes, and zeros
                                                ' are cached so the same key is not retried in this
                                                ' save.
                                                If drSel.Item("Idx") > 0 Then
                                                    intDateIdxNew = drSel.Item("DateIdx") : intEstimateIdxNew = drSel.Item("Idx") : intStoreIdxNew = drSel.Item("StoreIdx") : intPlaceIdxNew = drSel.Item("PlaceIdx")
                                                    collUpdate.Add(New MyCode("", VAR_COMPANY_KEY, intDateIdxNew, intEstimateIdxNew))
                                                    ' InStr finds the "company(date" prefix, so each
                                                    ' company and reserve date is logged once. Because
                                                    ' LogText is shared, a pair already logged here is
                                                    ' not logged again by the second pass's obtain
                                                    ' insert either.
                                                    If InStr(LogText, dgvR.Cells(CompanyNickNameOut.Index).Value & "(" & dgvR.Cells(ReserveDate.Index).Value) = 0 Then
                                                        LogText &= dgvR.Cells(CompanyNickNameOut.Index).Value & "(" & dgvR.Cells(ReserveDate.Index).Value & "),"
                                                    End If
                                                Else
                                                    intDateIdxNew = 0 : intEstimateIdxNew = 0 : intStoreIdxNew = 0 : intPlaceIdxNew = 0
                                                End If

                                                hashEstimate.Add(strOrderClose, New MyCode("", intDateIdxNew, intEstimateIdxNew, intStoreIdxNew, intPlaceIdxNew))
                                            Else
                                                intDateIdxNew = MyCode.fnCtype(hashEstimate.Item(strOrderClose)).fnCode(0)
                                                intEstimateIdxNew = MyCode.fnCtype(hashEstimate.Item(strOrderClose)).fnCode(1)
                                                intStoreIdxNew = MyCode.fnCtype(hashEstimate.Item(strOrderClose)).fnCode(2)
                                                intPlaceIdxNew = MyCode.fnCtype(hashEstimate.Item(strOrderClose)).fnCode(3)
                                            End If
                                            ' The indexes are written into the grid because the
                                            ' second pass reads StoreIdx, PlaceIdx, DateIdx and
                                            ' EstimateIdx from these cells, not from local
                                            ' variables.
                                            dgvR.Cells(DateIdx.Index).Value = intDateIdxNew
                                            dgvR.Cells(EstimateIdx.Index).Value = intEstimateIdxNew
                                            dgvR.Cells(StoreIdx.Index).Value = intStoreIdxNew
                                            dgvR.Cells(PlaceIdx.Index).Value = intPlaceIdxNew
                                        End If
                                        collInsert.Add(New MyCode("", VAR_COMPANY_KEY, dgvR.Cells(DateIdx.Index).Value, dgvR.Cells(EstimateIdx.Index).Value, dgvR.Cells(DetailIdx.Index).Value, dgvR.Cells(ReserveDate.Index).Value, fnFormatInteger(dgvR.Cells(GoodsCount.Index).Value), fnFormatInteger(dgvR.Cells(GoodsPriceShow.Index).Value), fnFormatInteger(dgvR.Cells(GoodsPrice.Index).Value), dgvR.Cells(GoodsIdx.Index).Value, dgvR.Cells(DetailMemo.Index).Value, dgvR.Cells(SchoolNickName.Index).Value, dgvR.Cells(TargetName.Index).Value, dgvR.Index))
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next
            If collInsert.Count > 0 Then
                ' SqlParameter infers its SqlDbType from the value given: 0.01 gives a floating
                ' type, 0 an integer, and Now() a date. The batch call runs
                ' USP_Do_Estimate_Detail_INSERT with these parameter names and types, in the same
                ' order as the values inside each collInsert item.
                fnGetExecProcScalar(Me.Text, collInsert, "USP_Do_Estimate_Detail_INSERT", New SqlClient.SqlParameter() _
                {
                    New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                    New SqlClient.SqlParameter("@DateIdx", 0),
                    New SqlClient.SqlParameter("@EstimateIdx", 0),
                    New SqlClient.SqlParameter("@DetailIdx", 0),
                    New SqlClient.SqlParameter("@ReserveDate", Now()),
                     New SqlClient.SqlParameter("@GoodsCount", 0.01),
                    New SqlClient.SqlParameter("@GoodsPriceShow", 0.01),
                    New SqlClient.SqlParameter("@GoodsPrice", 0.01),
                   New SqlClient.SqlParameter("@GoodsIdx", 0),
                    New SqlClient.SqlParameter("@DetailMemo", ""),
                    New SqlClient.SqlParameter("@SchoolName", ""),
                    New SqlClient.SqlParameter("@MemberName", "")
                })
                ' After the batch, each item's fnText is read as the new detail index. A value
                ' above 0 marks the row "대기" and stores the index, which is what the second pass
                ' checks for.
                For Each xMyCode As MyCode In collInsert
                    If CInt(xMyCode.fnText) > 0 Then
                        dgvGoods.Rows(xMyCode.fnCode(12)).Cells(ObtainStatus.Index).Value = "대기"
                        dgvGoods.Rows(xMyCode.fnCode(12)).Cells(DetailIdx.Index).Value = CInt(xMyCode.fnText)
                    End If
                Next
                If collInsert.Count > 0 Then
                    AlarmText &= "발주등록:" & collInsert.Count & "건" & vbCrLf
                End If
            End If

            ' Pending obtain deletions run only when blnOrderAutoObtain is set. Otherwise
            ' aryDeleteRowObtain is left untouched, so its items remain for a later save.
            If aryDeleteRowObtain.Count > 0 Then
                If blnOrderAutoObtain Then
                    fnGetExecProcScalar(Me.Text, aryDeleteRowObtain, "USP_Do_Obtain_Detail_DELETE_Order", New SqlClient.SqlParameter() _
                          {
                      New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                      New SqlClient.SqlParameter("@DateIdx", 0),
                      New SqlClient.SqlParameter("@ObtainIdx", 0),
                      New SqlClient.SqlParameter("@DetailIdx", 0)
                    })
                    ' The list is cleared after it has been sent, so a second save does not repeat
                    ' these deletions.
                    AlarmText &= "수주삭제:" & aryDeleteRowObtain.Count & "건" & vbCrLf : aryDeleteRowObtain.Clear()
                End If

            End If
            ' Estimate detail deletions run whenever any are pending, regardless of
            ' blnOrderAutoObtain, and the list is cleared afterwards for the same reason.
            If aryDeleteRowEstimate.Count > 0 Then
                fnGetExecProcScalar(Me.Text, aryDeleteRowEstimate, "USP_Do_Estimate_Detail_DELETE_One", New SqlClient.SqlParameter() _
                      {
                  New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                  New SqlClient.SqlParameter("@DateIdx", 0),
                  New SqlClient.SqlParameter("@EstimateIdx", 0),
                  New SqlClient.SqlParameter("@DetailIdx", 0)
                })
                AlarmText &= "발주삭제:" & aryDeleteRowEstimate.Count & "건" & vbCrLf : aryDeleteRowEstimate.Clear()
            End If
            collInsert.Clear()


            collUpdate.Clear()

            LogText &= "수주등록:"
            ' Second pass: unlike the first pass, it does not test IsNewRow. A row must still have
            ' a goods value, be visible and be ticked.
            For Each dgvRR As DataGridViewRow In dgvGoods.Rows
                If dgvRR.Cells(GoodsIdx.Index).Value IsNot Nothing Then
                    If dgvRR.Visible Then
                        If dgvRR.Cells(SelectTF.Index).Value = True Then
                            ' The close time is recomputed from the row's current reserve date. It
                            ' gates both new obtain creation and direct edits, which need a value
                            ' above 0.
                            intCloseTime = fnGetCloseTime(dgvRR.Cells(OrderDDay.Index).Value, dgvRR.Cells(OrderDTime.Index).Value, dgvRR.Cells(ReserveDate.Index).Value, Now())
                            ' Unlinked rows in "대기" are candidates for a new obtain. Every other
                            ' row, including rows rejected or refused in the first pass, falls to
                            ' the Else branch, which only acts on rows linked to an obtain and
                            ' marked "완료".
                            If dgvRR.Cells(ObtainIdx.Index).Value = 0 AndAlso dgvRR.Cells(ObtainStatus.Index).Value = "대기" Then
                                If blnOrderAutoObtain Then
                                    ' A row also needs a detail index above 0, which the first
                                    ' pass or an earlier save assigned, and an open close time.
                                    ' Otherwise it stays "대기" and is retried on a later save.
                                    If dgvRR.Cells(ObtainStatus.Index).Value = "대기" AndAlso dgvRR.Cells(DetailIdx.Index).Value > 0 AndAlso intCloseTime > 0 Then
                                        ' The obtain grouping key uses the month (yyyyMM) rather
                                        ' than the day. It also uses store and place, so
                                        ' same-member rows with equal title and memo in one month
                                        ' and at one store and place share one obtain header.
                                        sKey = dgvRR.Cells(MemberOutIdx.Index).Value.ToString() & "/" & dgvRR.Cells(StoreIdx.Index).Value & "/" & dgvRR.Cells(PlaceIdx.Index).Value.ToString() & "/" & CDate(dgvRR.Cells(ReserveDate.Index).Value).ToString("yyyyMM") & "/" & dgvRR.Cells(EstimateTitle.Index).Value.ToString().Trim & "/" & dgvRR.Cells(EtcMemo.Index).Value.ToString().Trim
                                        If hashEstimate.ContainsKey(sKey) = False Then
                                            ' The procedure receives the estimate's DateIdx and
                                            ' EstimateIdx from the grid, which links the new
                                            ' obtain header back to its estimate header.
                                            drSel = fnGetExecProcDataRow(Me.Text, "USP_Do_Obtain_INSERT_at_Estimate2", New SqlClient.SqlParameter() _
                                                                         {
                                                           New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                           New SqlClient.SqlParameter("@DoDate", dgvRR.Cells(ReserveDate.Index).Value),
                                                           New SqlClient.SqlParameter("@StoreIdx", dgvRR.Cells(StoreIdx.Index).Value),
                                                           New SqlClient.SqlParameter("@PlaceIdx", dgvRR.Cells(PlaceIdx.Index).Value),
                                                           New SqlClient.SqlParameter("@EstimateDateIdx", dgvRR.Cells(DateIdx.Index).Value),
                                                           New SqlClient.SqlParameter("@EstimateIdx", dgvRR.Cells(EstimateIdx.Index).Value),
                                                           New SqlClient.SqlParameter("@MemberIdx", dgvRR.Cells(MemberOutIdx.Index).Value),
                                                           New SqlClient.SqlParameter("@OrderTitle", dgvRR.Cells(EstimateTitle.Index).Value),
                                                           New SqlClient.SqlParameter("@EtcMemo", dgvRR.Cells(EtcMemo.Index).Value),
    New SqlClient.SqlParameter("@UserIdx", VAR_USER_Idx)
})
                                            ' As in the first pass, a failed insert leaves zero
                                            ' indexes, and those zeros are cached under sKey so
                                            ' later rows of the same group skip the call.
                                            If drSel.Item("Idx") > 0 Then
                                                intDateIdxNew = drSel.Item("DateIdx") : intEstimateIdxNew = drSel.Item("Idx")
                                                collUpdate.Add(New MyCode("", VAR_COMPANY_KEY, intDateIdxNew, intEstimateIdxNew))
                                                If InStr(LogText, dgvRR.Cells(CompanyNickNameOut.Index).Value & "(" & dgvRR.Cells(ReserveDate.Index).Value) = 0 Then
                                                    LogText &= dgvRR.Cells(CompanyNickNameOut.Index).Value & "(" & dgvRR.Cells(ReserveDate.Index).Value & "),"
                                                End If
                                            Else
                                                intDateIdxNew = 0 : intEstimateIdxNew = 0
                                            End If
                                            ' Only date and header indexes are cached here, so
                                            ' fnCode(0) and fnCode(1) are read back below.
                                            hashEstimate.Add(sKey, New MyCode("", intDateIdxNew, intEstimateIdxNew))
                                        Else
                                            intDateIdxNew = MyCode.fnCtype(hashEstimate.Item(sKey)).fnCode(0)
                                            intEstimateIdxNew = MyCode.fnCtype(hashEstimate.Item(sKey)).fnCode(1)
                                        End If
                                        ' The obtain indexes are written to the row even when they
                                        ' are 0. Only rows with an obtain header index above 0 get
                                        ' a detail queued.
                                        dgvRR.Cells(ObtainDateIdx.Index).Value = intDateIdxNew
                                        dgvRR.Cells(ObtainIdx.Index).Value = intEstimateIdxNew
                                        If intEstimateIdxNew > 0 Then
                                            collInsertObtain.Add(New MyCode("", VAR_COMPANY_KEY, intDateIdxNew, intEstimateIdxNew, dgvRR.Cells(ReserveDate.Index).Value, fnFormatInteger(dgvRR.Cells(GoodsPriceShow.Index).Value), fnFormatInteger(dgvRR.Cells(GoodsCount.Index).Value), fnFormatInteger(dgvRR.Cells(GoodsCount.Index).Value), 1, 1, "", fnFormatInteger(dgvRR.Cells(GoodsPrice.Index).Value), fnFormatInteger(dgvRR.Cells(GoodsTax.Index).Value), dgvRR.Cells(DetailMemo.Index).Value, dgvRR.Cells(SchoolNickName.Index).Value, dgvRR.Cells(TargetName.Index).Value, dgvRR.Cells(GoodsIdx.Index).Value, dgvRR.Cells(SchoolIdx.Index).Value, dgvRR.Cells(DateIdx.Index).Value, dgvRR.Cells(EstimateIdx.Index).Value, dgvRR.Cells(DetailIdx.Index).Value, dgvRR.Index))
                                        End If
                                    End If

                                End If
                            Else
                                ' Rows already linked to an obtain and marked "완료" are either
                                ' edited directly or turned into change requests.
                                If dgvRR.Cells(ObtainIdx.Index).Value > 0 AndAlso dgvRR.Cells(ObtainStatus.Index).Value = "완료" Then
                                    '수주건인 경우에 수주만 하는 경우
                                    '2020-01-10 -- 삭제 및 수정 없이 --
                                    If blnOrderAutoObtain And intCloseTime > 0 AndAlso dgvRR.Cells(ObtainValidTF.Index).Value <> "" AndAlso dgvRR.Cells(OrderTF.Index).Value = "" AndAlso dgvRR.Cells(OutputTF.Index).Value = "" Then
                                        ' Direct edits need auto-obtain, an open close time, a
                                        ' non-empty ObtainValidTF, and empty OrderTF and OutputTF.
                                        ' A count of 0 cancels the obtain detail through the
                                        ' delete-update procedure instead of deleting it.
                                        If fnFormatInteger(dgvRR.Cells(GoodsCount.Index).Value) = 0 Then '수주삭제
                                            drSel = fnGetExecProcDataRow(Me.Text, "USP_Do_Obtain_Detail_UPDATE_For_Del_Order2", New SqlClient.SqlParameter() _
                                                                 {
                                           New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                           New SqlClient.SqlParameter("@DateIdx", dgvRR.Cells(ObtainDateIdx.Index).Value),
                                           New SqlClient.SqlParameter("@ObtainIdx", dgvRR.Cells(ObtainIdx.Index).Value),
                                           New SqlClient.SqlParameter("@DetailIdxPre", dgvRR.Cells(ObtainDetailIdxPre.Index).Value),
                                           New SqlClient.SqlParameter("@DocTF", dgvRR.Cells(DocTF.Index).Value),
                                           New SqlClient.SqlParameter("@DetailMemo", dgvRR.Cells(DetailMemo.Index).Value),
                                           New SqlClient.SqlParameter("@ModifyMemo", ""),
                                           New SqlClient.SqlParameter("@SchoolName", dgvRR.Cells(SchoolNickName.Index).Value),
                                           New SqlClient.SqlParameter("@TargetName", dgvRR.Cells(TargetName.Index).Value),
                                           New SqlClient.SqlParameter("@RequestTF", dgvRR.Cells(RequestTF.Index).Value)
                                                             })
                                            ' The returned Idx replaces the obtain detail index,
                                            ' and OrgGoodsCount takes the new count (0), so the
                                            ' next save sees no pending change for this row.
                                            dgvRR.Cells(ObtainDetailIdx.Index).Value = drSel.Item("Idx")
                                            dgvRR.Cells(OrgGoodsCount.Index).Value = fnFormatInteger(dgvRR.Cells(GoodsCount.Index).Value)
                                            If InStr(LogText, "수주삭제:" & dgvRR.Cells(CompanyNickNameOut.Index).Value & "(" & dgvRR.Cells(ReserveDate.Index).Value) = 0 Then
                                                LogText &= "수주삭제:" & dgvRR.Cells(CompanyNickNameOut.Index).Value & "(" & dgvRR.Cells(ReserveDate.Index).Value & "),"
                                            End If

                                        Else
                                            ' A row is updated only when its count or reserve date
                                            ' differs from the stored originals. A row with
                                            ' neither changed is left alone, with no database
                                            ' call.
                                            If fnFormatInteger(dgvRR.Cells(OrgGoodsCount.Index).Value) <> fnFormatInteger(dgvRR.Cells(GoodsCount.Index).Value) OrElse fnFormatDate(dgvRR.Cells(ReserveDate.Index).Value) <> fnFormatDate(dgvRR.Cells(OrgReserveDate.Index).Value) Then

                                                drSel = fnGetExecProcDataRow(Me.Text, "USP_Do_Obtain_Detail_UPDATE_For_Order2", New SqlClient.SqlParameter() _
                                                                     {
                                           New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                           New SqlClient.SqlParameter("@DateIdx", dgvRR.Cells(ObtainDateIdx.Index).Value),
                                           New SqlClient.SqlParameter("@ObtainIdx", dgvRR.Cells(ObtainIdx.Index).Value),
                                           New SqlClient.SqlParameter("@DetailIdxPre", dgvRR.Cells(ObtainDetailIdxPre.Index).Value),
                                           New SqlClient.SqlParameter("@ReserveDate", fnFormatDate(dgvRR.Cells(ReserveDate.Index).Value)),
                                           New SqlClient.SqlParameter("@GoodsCount", fnFormatInteger(dgvRR.Cells(GoodsCount.Index).Value)),
                                           New SqlClient.SqlParameter("@GoodsCountOrg", fnFormatInteger(dgvRR.Cells(GoodsCount.Index).Value)),
                                           New SqlClient.SqlParameter("@DocTF", dgvRR.Cells(DocTF.Index).Value),
                                           New SqlClient.SqlParameter("@DetailMemo", dgvRR.Cells(DetailMemo.Index).Value),
                                           New SqlClient.SqlParameter("@ModifyMemo", ""),
                                           New SqlClient.SqlParameter("@SchoolName", dgvRR.Cells(SchoolNickName.Index).Value),
                                           New SqlClient.SqlParameter("@TargetName", dgvRR.Cells(TargetName.Index).Value),
                                           New SqlClient.SqlParameter("@RequestTF", dgvRR.Cells(RequestTF.Index).Value)
                                                             })
                                                ' After a successful update, the originals are reset
                                                ' to the saved count and date, so saving again
                                                ' without edits takes the unchanged path.
                                                dgvRR.Cells(ObtainDetailIdx.Index).Value = drSel.Item("Idx")
                                                dgvRR.Cells(OrgGoodsCount.Index).Value = fnFormatInteger(dgvRR.Cells(GoodsCount.Index).Value)
                                                dgvRR.Cells(OrgReserveDate.Index).Value = fnFormatDate(dgvRR.Cells(ReserveDate.Index).Value)
                                                If InStr(LogText, "수주수정:" & dgvRR.Cells(CompanyNickNameOut.Index).Value & "(" & dgvRR.Cells(ReserveDate.Index).Value) = 0 Then
                                                    LogText &= "수주수정:" & dgvRR.Cells(CompanyNickNameOut.Index).Value & "(" & dgvRR.Cells(ReserveDate.Index).Value & "),"
                                                End If
                                            Else '그대로
                                            End If
                                        End If
                                    ElseIf dgvRR.Cells(ObtainValidTF.Index).Value <> "" AndAlso dgvRR.Cells(OutputTF.Index).Value = "" Then
                                        ' A change request is allowed after the deadline only when
                                        ' blnOrderAfterTF is set. It also needs the count or
                                        ' reserve date to differ from the originals.
                                        If blnOrderAfterTF Or intCloseTime > 0 Then
                                            If fnFormatInteger(dgvRR.Cells(OrgGoodsCount.Index).Value) <> fnFormatInteger(dgvRR.Cells(GoodsCount.Index).Value) OrElse fnFormatDate(dgvRR.Cells(ReserveDate.Index).Value) <> fnFormatDate(dgvRR.Cells(OrgReserveDate.Index).Value) Then
                                                '기존의 미출고건 및 발주의 변경건수는 정정요청이 필요함
                                                If intDateIdx = 0 Then
                                                    ' A single "수정발주" header is created per save, with
                                                    ' DoDiv "K" and ModifyTF set. Its member, DocTF and
                                                    ' RequestTF come from the first row that reaches
                                                    ' this point.
                                                    drSel = fnGetExecProcDataRow(Me.Text, "USP_Do_Estimate_INSERT", New SqlClient.SqlParameter() _
                                                                 {
                                                    New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                    New SqlClient.SqlParameter("@DateIdx", 0),
                                                    New SqlClient.SqlParameter("@EstimateIdx", 0),
                                                    New SqlClient.SqlParameter("@DoDate", Now()),
                                                    New SqlClient.SqlParameter("@EstimateTitle", "수정발주"),
                                                    New SqlClient.SqlParameter("@EtcMemo", ""),
                                                    New SqlClient.SqlParameter("@MemberIdx", dgvRR.Cells(MemberOutIdx.Index).Value),
                                                    New SqlClient.SqlParameter("@UserIdx", VAR_USER_Idx),
                                                    New SqlClient.SqlParameter("@DocTF", dgvRR.Cells(DocTF.Index).Value),
                                                    New SqlClient.SqlParameter("@RequestTF", dgvRR.Cells(RequestTF.Index).Value),
                                                    New SqlClient.SqlParameter("@ModifyTF", True), '수정
                                                    New SqlClient.SqlParameter("@DoDiv", "K")
                                                })
                                                    ' If the header insert fails, intDateIdx stays 0, so
                                                    ' the next changed row tries to create the header
                                                    ' again.
                                                    If drSel.Item("Idx") > 0 Then
                                                        intDateIdx = drSel.Item("DateIdx") : intEstimateIdx = drSel.Item("Idx")
                                                    End If
                                                    ' The "변경요청" log entry is written only when a header
                                                    ' is attempted. Later rows that join the same header
                                                    ' add no entry.
                                                    If InStr(LogText, "변경요청:" & dgvRR.Cells(CompanyNickNameOut.Index).Value & "(" & dgvRR.Cells(ReserveDate.Index).Value) = 0 Then
                                                        LogText &= "변경요청:" & dgvRR.Cells(CompanyNickNameOut.Index).Value & "(" & dgvRR.Cells(ReserveDate.Index).Value & "),"
                                                    End If
                                                End If
                                                If intEstimateIdx > 0 Then
                                                    ' The detail carries the original obtain's date,
                                                    ' header and previous-detail indexes, so the request
                                                    ' stays tied to the obtain it replaces.
                                                    drSel = fnGetExecProcDataRow(Me.Text, "USP_Do_Estimate_Detail_INSERT", New SqlClient.SqlParameter() _
                                          {
                                       New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                       New SqlClient.SqlParameter("@DateIdx", intDateIdx),
                                       New SqlClient.SqlParameter("@EstimateIdx", intEstimateIdx),
                                       New SqlClient.SqlParameter("@DetailIdx", 0),
                                       New SqlClient.SqlParameter("@ReserveDate", fnFormatDate(dgvRR.Cells(ReserveDate.Index).Value)),
                                       New SqlClient.SqlParameter("@GoodsCount", fnFormatInteger(dgvRR.Cells(GoodsCount.Index).Value)),
                                       New SqlClient.SqlParameter("@DetailMemo", dgvRR.Cells(DetailMemo.Index).Value),
                                       New SqlClient.SqlParameter("@OrgObtainDateIdx", dgvRR.Cells(ObtainDateIdx.Index).Value),
                                       New SqlClient.SqlParameter("@OrgObtainIdx", dgvRR.Cells(ObtainIdx.Index).Value),
                                       New SqlClient.SqlParameter("@OrgObtainDetailIdxPre", dgvRR.Cells(ObtainDetailIdxPre.Index).Value)
                                   })
                                                    ' On success, the row is unlinked from the obtain
                                                    ' (ObtainIdx and ObtainDetailIdx 0) and relinked to
                                                    ' the change-request estimate detail. Its status
                                                    ' "수정요청" keeps it out of both the new-obtain path
                                                    ' and the direct-edit path on later saves.
                                                    If drSel.Item("idx") > 0 Then
                                                        dgvRR.Cells(ObtainDetailIdx.Index).Value = 0
                                                        dgvRR.Cells(ObtainIdx.Index).Value = 0
                                                        dgvRR.Cells(DateIdx.Index).Value = intDateIdx
                                                        dgvRR.Cells(EstimateIdx.Index).Value = intEstimateIdx
                                                        dgvRR.Cells(DetailIdx.Index).Value = drSel.Item("idx")
                                                        dgvRR.Cells(ObtainStatus.Index).Value = "수정요청"
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next

            If collInsertObtain.Count > 0 Then
                '이후에 해당 수주의 상세번호를 가져와야 되므로 
                fnGetExecProcScalar(Me.Text, collInsertObtain, "USP_Do_Obtain_Detail_INSERT_at_Estimate", New SqlClient.SqlParameter() _
                          {
                          New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                          New SqlClient.SqlParameter("@DateIdx", 0),
                          New SqlClient.SqlParameter("@ObtainIdx", 0),
                          New SqlClient.SqlParameter("@ReserveDate", 0),
                          New SqlClient.SqlParameter("@GoodsPriceShow", 0),
                          New SqlClient.SqlParameter("@GoodsCount", 0),
                           New SqlClient.SqlParameter("@GoodsCountOrg", 0),
                          New SqlClient.SqlParameter("@ExchangeX", 1.01),
                           New SqlClient.SqlParameter("@ExchangeD", 1.01),
                          New SqlClient.SqlParameter("@ExchangeText", ""),
                          New SqlClient.SqlParameter("@GoodsPrice", 0),
                          New SqlClient.SqlParameter("@GoodsTax", 0),
                          New SqlClient.SqlParameter("@DetailMemo", ""),
                          New SqlClient.SqlParameter("@SchoolNickName", ""),
                          New SqlClient.SqlParameter("@TargetName", ""),
                          New SqlClient.SqlParameter("@GoodsIdx", 0),
                          New SqlClient.SqlParameter("@SchoolIdx", 0),
                          New SqlClient.SqlParameter("@EstimateDateIdx", 0),
                          New SqlClient.SqlParameter("@EstimateIdx", 0),
                          New SqlClient.SqlParameter("@EstimateDetailIdx", 0)
                          })

                ' This call runs only after the obtain details have been inserted, and only when
                ' at least one was queued. It passes the company key, date index and header index
                ' of each obtain header created in this pass.
                fnGetExecProcScalar(Me.Text, collUpdate, "USP_Do_Obtain_UPDATE_FOR_Tot", New SqlClient.SqlParameter() _
                          {
                    New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                    New SqlClient.SqlParameter("@DateIdx", 0),
                    New SqlClient.SqlParameter("@ObtainIdx", 0)
                                })


                ' Each item's fnText is read as the new obtain detail index. A value above 0
                ' stores it and marks the row "완료", so the next save handles the row in the edit
                ' and change-request branch.
                For Each xMyCode As MyCode In collInsertObtain
                    If CInt(xMyCode.fnText) > 0 Then
                        dgvGoods.Rows(xMyCode.fnCode(20)).Cells(ObtainDetailIdx.Index).Value = CInt(xMyCode.fnText)
                        dgvGoods.Rows(xMyCode.fnCode(20)).Cells(ObtainStatus.Index).Value = "완료"
                    End If
                Next
                If collInsertObtain.Count > 0 Then
                    AlarmText &= "수주등록:" & collInsertObtain.Count & "건"

                End If


            End If
            ' A message is sent only when something was inserted or deleted in a batch. Direct
            ' edits and change requests add nothing to AlarmText.
            If AlarmText.Length > 0 Then
                fnSendMsg("C1", AlarmText, VAR_COMPANY_KEY, 0, "", False, "", "", "")
            End If
            ' The work log is written on every successful run, even when LogText holds only its
            ' two section prefixes.
            fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Insert, LogText)
            blnOK = True
        Catch ex As Exception
            ' Any exception ends the save at the step where it happened. Steps already sent to the
            ' database and cells already rewritten are not undone here.
            fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try


        ' blnOK is set to True only on the last line of the Try block, so any exception leaves it
        ' False.
        Return blnOK
    End Function

End Class
