' A modal dialog for changing the reserve date and goods count of one order detail line, and its
' memo, school and target texts. The line is identified by the three indexes given to the
' constructor. Load reads the company's ordering settings, then fnUpdateInfo checks whether the
' line may change and fills the controls. btnOK_Click validates the input, using fnPriceUpdate and
' a close-time check, and then takes one of three paths: update or delete the line directly, save
' the texts only, or insert a modification request that waits for approval. The caller reads
' DialogResult (OK when applied, Yes when requested) and the fnGet getters.
Imports Quariza.DF
Imports LandeTra.FUNC_INIT

Public Class frmDoOutputCartModify
    Inherits frm1ShowDialogParent

    ''' <summary>
    ''' These three indexes are set once in the constructor and are passed unchanged to every stored
    ''' procedure that reads or writes the line.
    ''' </summary>
    Dim intDateIdx As Integer = 0
    Dim intObtainIdx As Integer = 0
    Dim intDetailIdxPre As Integer = 0
    ''' <summary>
    ''' Set only after a successful direct update or delete, from the returned Idx; it stays 0 on
    ''' the memo-only and request paths, so fnGetDetailIdx returns 0 there.
    ''' </summary>
    Dim intNewDetailIdx As Integer = 0
    Dim intGoodsIdx As Integer = 0
    Dim intPlaceIdx As Integer = 0
    ''' <summary>
    ''' Read from the spec row and later passed to fnGetCloseTime; a day value of 0 is shown as
    ''' having no deadline.
    ''' </summary>
    Dim intOrderDDay As Integer = 0
    Dim strOrderDTime As String = ""
    ''' <summary>
    ''' When False, btnOK_Click rejects any count with a fractional part.
    ''' </summary>
    Dim blnPointOrderTF As Boolean = True
    ''' <summary>
    ''' Unit conversion factors: the stored GoodsCount is the entered count * X / D. For example, 3
    ''' entered with X=10 and D=2 stores 15.
    ''' </summary>
    Dim dblUnitExchangeX As Double = 0
    Dim dblUnitExchangeD As Double = 0

    ''' <summary>
    ''' Original date and count from the database, compared against the edit controls to decide
    ''' whether anything but the texts changed.
    ''' </summary>
    Dim dtpOriReserveDate As Date = Now
    Dim dblOriGoodsCount As Double = 0
    ''' <summary>
    ''' Defaults to "A". fnPriceUpdate overwrites it only when a matching price row comes back, and
    ''' a date change is refused while it is not "A".
    ''' </summary>
    Dim strProcess As String = "A"

    ''' <summary>
    ''' Only stores the keys; nothing is queried until the Load event.
    ''' </summary>
    Public Sub New(ByVal DateIdx As Integer, ByVal ObtainIdx As Integer, ByVal DetailIdxPre As Integer)

        ' InitializeComponent()를 호출합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        intDateIdx = DateIdx
        intObtainIdx = ObtainIdx
        intDetailIdxPre = DetailIdxPre
    End Sub

    ''' <summary>
    ''' The getters are meant to be read after ShowDialog returns.
    ''' </summary>
    Public Function fnGetGoodsIdx() As Integer
        Return intGoodsIdx
    End Function

    Public Function fnGetDetailIdx() As Integer
        Return intNewDetailIdx
    End Function

    Public Function fnGetPlaceIdx() As Integer
        Return intPlaceIdx
    End Function

    ''' <summary>
    ''' Returns the current control values rather than the stored originals, so they reflect what
    ''' the user entered.
    ''' </summary>
    Public Function fnGetReserveDate() As Date
        Return dtpModifyReserveDate.Value
    End Function

    Public Function fnGetGoodsCount() As Double
        Return txtModifyGoodsCount.fnMoneyValue
    End Function

    ''' <summary>
    ''' Loads the company close-time and weekend flags first, so blnOrderAutoObtain and
    ''' blnOrderAfterTF are set before OK can be pressed; if the query fails the error is reported
    ''' and those flags keep their earlier values.
    ''' </summary>
    Private Sub frmDoOutputCartModify_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim dtRmTmp As DataRow
            dtRmTmp = fnGetExecProcDataRow(Me.Text, "USP_Company_SELECT_FOR_OrderCloseTime",
                                           New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx))
            dtOrderCloseTime = dtRmTmp("OrderCloseTime")
            blnJobSatTF = dtRmTmp("JobSatTF")
            blnJobSunTF = dtRmTmp("JobSunTF")
            blnCheckSatTF = dtRmTmp("CheckSatTF")
            blnCheckSunTF = dtRmTmp("CheckSunTF")
            blnOrderSatTF = dtRmTmp("OrderSatTF")
            blnOrderSunTF = dtRmTmp("OrderSunTF")
            blnOrderAfterTF = dtRmTmp("OrderAfterTF")
            blnOrderAutoObtain = dtRmTmp("OrderAutoObtain")
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
        End Try

        ' The flag is set before fnUpdateInfo so that radio-button changes from here on are
        ' handled by rdoDoc_True_CheckedChanged.
        blnFormLoadComplete = True
        fnUpdateInfo()
    End Sub

    ''' <summary>
    ''' Runs two queries: a change-validation check, then the spec and current values of the line.
    ''' </summary>
    Private Sub fnUpdateInfo()
        Dim strTmp1 As String = ""
        Dim strTmp2 As String = ""
        Dim dtRowTmp As DataRow
        Try
            Cursor = Cursors.WaitCursor

            dtRowTmp = fnGetExecProcDataRow(Me.Text, "USP_Do_Obtain_Detail_SELECT_FOR_ChangeValidate",
                                            New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlClient.SqlParameter("@DateIdx", intDateIdx),
                                            New SqlClient.SqlParameter("@ObtainIdx", intObtainIdx),
                                            New SqlClient.SqlParameter("@DetailIdxPre", intDetailIdxPre))
            ' A positive Idx from the validation procedure means the line may not be changed; only
            ' the date and count inputs are disabled, so the text fields stay editable for a
            ' memo-only save.
            If dtRowTmp("Idx") > 0 Then
                fnMessageBox(MessageType.ErrorToClose, dtRowTmp("ErrorMessage").ToString)
                dtpModifyReserveDate.Enabled = False : txtModifyGoodsCount.Enabled = False
            End If

            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_Obtain_Detail_SELECT_For_Spec",
                                            New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlClient.SqlParameter("@DateIdx", intDateIdx),
                                            New SqlClient.SqlParameter("@ObtainIdx", intObtainIdx),
                                            New SqlClient.SqlParameter("@DetailIdxPre", intDetailIdxPre)
                                            )
            Dim strEstimateTF As String = ""
            ' Every row overwrites the same fields and controls, so with several rows the last one
            ' wins.
            If dtDataTable.Rows.Count > 0 Then
                For Each dtRowTmp In dtDataTable.Rows
                    dblUnitExchangeX = dtRowTmp("ExchangeX")
                    dblUnitExchangeD = dtRowTmp("ExchangeD")
                    intPlaceIdx = dtRowTmp("PlaceIdx")
                    intOrderDDay = dtRowTmp("OrderDDay")
                    strOrderDTime = dtRowTmp("OrderDTime")
                    blnPointOrderTF = dtRowTmp("PointOrderTF")
                    ' With OrderDDay 2 and OrderDTime "14", the label reads "D-2 14:00"; the
                    ' no-fractions note is appended when PointOrderTF is False.
                    If dtRowTmp("OrderDDay") = 0 Then
                        txtOrderDDay.Text = "마감없음" & IIf(blnPointOrderTF, "", ", 소수점발주 불가")
                    Else
                        txtOrderDDay.Text = "D-" & dtRowTmp("OrderDDay") & " " & dtRowTmp("OrderDTime") & ":00" & IIf(blnPointOrderTF, "", ", 소수점발주 불가")
                    End If
                    If dtRowTmp("EstimateTF") = -1 Then
                        strEstimateTF = "업체 규격"
                    Else
                        strEstimateTF = "학교 규격"
                    End If

                    intGoodsIdx = dtRowTmp("GoodsIdx")
                    ' The originals are kept both in fields and in txtReserveDate and
                    ' txtGoodsCount; btnOK_Click parses txtReserveDate again with CDate.
                    dtpOriReserveDate = dtRowTmp("ReserveDate")
                    dblOriGoodsCount = dtRowTmp("GoodsCountOrg")
                    txtGoodsName.Text = dtRowTmp("GoodsName")


                    txtDetailMemo.Text = dtRowTmp("DetailMemo").ToString
                    txtSchoolName.Text = dtRowTmp("SchoolNickName").ToString
                    txtTargetName.Text = dtRowTmp("TargetName").ToString
                    txtReserveDate.Text = fnFormatDate(dtpOriReserveDate)
                    ' Both edit controls start at the original values, so pressing OK without
                    ' edits takes the memo-only path.
                    dtpModifyReserveDate.Value = dtpOriReserveDate
                    txtGoodsCount.fnSetMoneyValue = dblOriGoodsCount
                    txtModifyGoodsCount.fnSetMoneyValue = dblOriGoodsCount
                Next
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Checks whether the goods has a usable price on the modified date. The result that matters is
    ''' the strProcess side effect; btnOK_Click ignores the returned value.
    ''' </summary>
    Public Function fnPriceUpdate() As Integer
        Dim intTotalPriceBySale As Integer = 0
        Dim intTotalPriceBySale_VAT As Integer = 0
        Dim intPriceMember As Integer = 0
        Dim strProcessTmp As String = "A"
        Dim dtTable As New DataTable
        With dtTable.Columns
            .Add("GoodsIdx", GetType(Integer))
            .Add("TargetDate", GetType(Date))
            .Add("TargetInt", GetType(Integer))
            .Add("MemberIdx", GetType(Integer))
        End With

        ' The key on GoodsIdx and MemberIdx means a second row for the same goods and member would
        ' be refused; only one row is added here.
        dtTable.PrimaryKey = New DataColumn() {dtTable.Columns("GoodsIdx"), dtTable.Columns("MemberIdx")}

        Try
            Dim dtRowTmp As DataRow

            Cursor = Cursors.WaitCursor

            '수정한 날자와 수량
            dtRowTmp = dtTable.NewRow
            dtRowTmp("GoodsIdx") = intGoodsIdx
            dtRowTmp("TargetDate") = dtpModifyReserveDate.Value
            ' TargetInt is the date as an 8-digit number, year*10000 + month*100 + day, e.g. month
            ' 3 and day 5 end in 0305.
            dtRowTmp("TargetInt") = CInt(dtpModifyReserveDate.Value.ToString("yyyyMMdd"))
            dtRowTmp("MemberIdx") = VAR_MEMBER_Idx
            dtTable.Rows.Add(dtRowTmp)

            If dtTable.Rows.Count > 0 Then

                dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_Bid_DetailTot_SELECT_FOR_UpdatePrice",
                                                New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                New SqlClient.SqlParameter("@GoodsIdxTB", dtTable))
                ' Only the row for this goods and member is used; if none matches, strProcess
                ' keeps its previous value.
                For Each dtRowTmp In dtDataTable.Select("GoodsIdx=" & intGoodsIdx & " AND MemberIdx=" & VAR_MEMBER_Idx)
                    '단가계산
                    If dtRowTmp("PriceMemberDateIdx") > 0 Then
                        intPriceMember = dtRowTmp("PriceMember")
                    Else
                        Select Case dtRowTmp("PriceLevel")
                            Case "A" : intPriceMember = dtRowTmp("PriceBuy")
                            Case "B" : intPriceMember = dtRowTmp("PriceSell")
                            Case "C" : intPriceMember = dtRowTmp("PriceSchool")
                            Case "D" : intPriceMember = dtRowTmp("PriceAgent")
                            Case "E" : intPriceMember = dtRowTmp("PriceEtc")
                            Case "F" : intPriceMember = dtRowTmp("PriceSpecial")
                        End Select
                        ' The margin is applied as price / (1 - rate/100): PriceBuy 9000 with
                        ' MaginRate 10 gives 9000 / 0.9 = 10000. Assigning to the Integer rounds
                        ' to the nearest whole number.
                        intPriceMember = intPriceMember / (1 - (dtRowTmp("MaginRate") / 100))
                    End If

                    ' A zero price marks the row as "B", which then flows into strProcess and
                    ' blocks a date change in btnOK_Click.
                    If intPriceMember = 0 Then
                        dtRowTmp("Process") = "B"
                    End If
                    strProcess = dtRowTmp("Process")
                Next
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Cursor = Cursors.Default
        End Try

        Return intTotalPriceBySale
    End Function


    ''' <summary>
    ''' Validates the edits first, then applies them by one of three paths chosen by
    ''' blnOrderAutoObtain, blnUpdate and blnOnlyMemo.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim blnUpdate As Boolean = True

        Dim intCloseTime As Integer = 1 '0보다 큰수는 마감이상, 0은 마감 이전 , 음수는 마감날자 주말 공휴일
        Dim blnOnlyMemo As Boolean = False
        ' Takes the earlier of the original and modified dates, so the close-time check uses the
        ' sooner deadline. Moving a line from day 10 to day 15 is checked against day 10.
        Dim dtpModifyReserveDate_Midify As Date = dtpModifyReserveDate.Value
        If CDate(txtReserveDate.Text) < dtpModifyReserveDate_Midify Then
            dtpModifyReserveDate_Midify = CDate(txtReserveDate.Text)
        End If

        ' When neither date nor count changed, only the texts are saved; clearing both flags sends
        ' execution to the memo-only branch below.
        If dtpModifyReserveDate.Value = dtpOriReserveDate And txtModifyGoodsCount.fnMoneyValue = dblOriGoodsCount Then
            If fnMessageBox(MessageType.OKCancel, "수량,일자가 변경 이력이 없습니다. 납품처, 학교, 비고만 수정하시겠습니까?") = False Then
                Exit Sub
            End If
            blnOnlyMemo = True
            blnOrderAutoObtain = False
            blnUpdate = False
        Else
            '일자가 변경시 금액 다시 체크
            fnPriceUpdate()

            ' A stopped goods (Process not "A") blocks only a date change; a count-only change on
            ' the same date is still allowed.
            If strProcess <> "A" Then
                If dtpModifyReserveDate.Value <> dtpOriReserveDate Then
                    fnMessageBox(MessageType.ErrorToClose, "입고일자에 중지 상품입니다. 입고일을 변경하세요.")
                    Exit Sub
                End If
            End If

            '소수점 허용
            If blnPointOrderTF = False Then
                ' The count is compared with its value formatted to no decimals, so for example
                ' 2.5 does not match and is refused, while 3 passes.
                If txtModifyGoodsCount.fnMoneyValue <> fnFormatInteger(fnFormatComma(txtModifyGoodsCount.fnMoneyValue, 0, False, False)) Then
                    fnMessageBox(MessageType.ErrorToClose, "소수점 발주가 불가능 상품입니다.")
                    Exit Sub
                End If
            End If

            ' The deadline is checked only when the company orders automatically. Only negative
            ' results are acted on: -1, -2 and -3 stop with a weekend or holiday message, and any
            ' other negative value is treated as past the deadline.
            If blnOrderAutoObtain = True Then
                intCloseTime = fnGetCloseTime(intOrderDDay, strOrderDTime, dtpModifyReserveDate_Midify, Now)
                If intCloseTime < 0 Then
                    Select Case intCloseTime
                        Case -1 : fnMessageBox(MessageType.ErrorToClose, "토요일은 발주가 불가능합니다. 입고일을 확인하세요") : Exit Sub
                        Case -2 : fnMessageBox(MessageType.ErrorToClose, "일요일은 발주가 불가능합니다. 입고일을 확인하세요") : Exit Sub
                        Case -3 : fnMessageBox(MessageType.ErrorToClose, "휴일은 발주가 불가능합니다. 입고일을 확인하세요") : Exit Sub
                        Case Else
                            ' After the deadline the change can still go through as an approval
                            ' request, if the company allows it and the user agrees.
                            If blnOrderAfterTF Then
                                If fnMessageBox(MessageType.OKCancel, "마감된 날짜입니다. 수정요청 하시겠습니까?" & ControlChars.NewLine & "관리자 승인후 수정완료됩니다.") = False Then Exit Sub
                            Else
                                fnMessageBox(MessageType.ErrorToClose, "마감일이 지나간 날짜입니다. 입고일을 확인하세요") : Exit Sub
                            End If
                    End Select
                    ' Clearing blnUpdate skips the confirmations below and sends execution to the
                    ' request branch instead of the direct update.
                    blnUpdate = False
                End If
            End If
            If blnUpdate Then
                If dtpModifyReserveDate.Value <> dtpOriReserveDate Then
                    ' When the date moves, the moved quantity may not exceed the original;
                    ' original 10 with 12 entered is refused.
                    If txtModifyGoodsCount.fnMoneyValue > dblOriGoodsCount Then
                        MsgBox("이동 수량이 원래 수량보다 많습니다.", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                End If


                ' A count of 0 means delete and asks for its own confirmation; any other count
                ' uses the standard save prompt.
                If txtModifyGoodsCount.fnMoneyValue = 0 Then
                    If MsgBox("삭제 처리 하시겠습니까?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
                Else
                    If fnMessageBox(MessageType.Save, "") = False Then Exit Sub
                End If
            End If
        End If

        Dim dtRowTmp As DataRow
        Dim intGoodsCount As Integer = 0
        Dim strModifyMemo As String = ""

        Try
            ' A direct update needs both company auto-obtain and no deadline or date restriction;
            ' otherwise the memo-only or request branch runs.
            If blnOrderAutoObtain And blnUpdate Then
                If txtModifyGoodsCount.fnMoneyValue = 0 Then
                    '삭제
                    dtRowTmp = fnGetExecProcDataRow(Me.Text, "USP_Do_Obtain_Detail_UPDATE_For_Del_Order2",
                                        New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                            New SqlClient.SqlParameter("@DateIdx", intDateIdx),
                                            New SqlClient.SqlParameter("@ObtainIdx", intObtainIdx),
                                            New SqlClient.SqlParameter("@DetailIdxPre", intDetailIdxPre),
                                         New SqlClient.SqlParameter("@DetailMemo", txtDetailMemo.Text),
                                        New SqlClient.SqlParameter("@DocTF", rdoDoc_True.Checked),
                                        New SqlClient.SqlParameter("@SchoolName", txtSchoolName.Text),
                                        New SqlClient.SqlParameter("@TargetName", txtTargetName.Text),
                                         New SqlClient.SqlParameter("@RequestTF", True)
                                     )
                Else
                    ' The modify memo records what changed. Both changed gives the original
                    ' month/day, a date-only change gives the original day, and a count-only
                    ' change gives a sign with the original count text. For example, 10 changed to
                    ' 7 writes "(-10)".
                    If dtpModifyReserveDate.Value <> dtpOriReserveDate And txtGoodsCount.fnMoneyValue <> txtModifyGoodsCount.fnMoneyValue Then
                        strModifyMemo = "(" & dtpOriReserveDate.ToString("MM\/dd") & "일에서)"
                    ElseIf dtpModifyReserveDate.Value <> dtpOriReserveDate Then
                        strModifyMemo = "(" & dtpOriReserveDate.Day & "일에서)"
                    ElseIf txtGoodsCount.fnMoneyValue <> txtModifyGoodsCount.fnMoneyValue Then
                        If txtGoodsCount.fnMoneyValue > txtModifyGoodsCount.fnMoneyValue Then
                            strModifyMemo = "(-" & txtGoodsCount.Text & ")"
                        Else
                            strModifyMemo = "(+" & txtGoodsCount.Text & ")"
                        End If
                    Else
                        strModifyMemo = ""
                    End If

                    '변경
                    dtRowTmp = fnGetExecProcDataRow(Me.Text, "USP_Do_Obtain_Detail_UPDATE_For_Order2",
                                        New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                            New SqlClient.SqlParameter("@DateIdx", intDateIdx),
                                            New SqlClient.SqlParameter("@ObtainIdx", intObtainIdx),
                                            New SqlClient.SqlParameter("@DetailIdxPre", intDetailIdxPre),
                                        New SqlClient.SqlParameter("@ReserveDate", dtpModifyReserveDate.Value),
                                        New SqlClient.SqlParameter("@GoodsCount", txtModifyGoodsCount.fnMoneyValue * dblUnitExchangeX / dblUnitExchangeD),
                                        New SqlClient.SqlParameter("@GoodsCountOrg", txtModifyGoodsCount.fnMoneyValue),
                                        New SqlClient.SqlParameter("@DetailMemo", txtDetailMemo.Text),
                                        New SqlClient.SqlParameter("@ModifyMemo", strModifyMemo),
                                        New SqlClient.SqlParameter("@DocTF", rdoDoc_True.Checked),
                                        New SqlClient.SqlParameter("@SchoolName", txtSchoolName.Text),
                                        New SqlClient.SqlParameter("@TargetName", txtTargetName.Text),
                                        New SqlClient.SqlParameter("@RequestTF", True)
                                        )
                End If
                ' A positive Idx means success: the new detail index is kept for fnGetDetailIdx, a
                ' notice and work log are written, and setting DialogResult closes the modal form.
                ' Otherwise the returned message is shown and the dialog stays open.
                If dtRowTmp("Idx") > 0 Then
                    intNewDetailIdx = dtRowTmp("Idx")
                    If txtModifyGoodsCount.fnMoneyValue = 0 Then
                        fnShowMsg(MessageList.Del)
                        fnSendMsg("C1", "수주 상품 삭제:" & fnFormatDate(dtpModifyReserveDate.Value) & "/" & txtGoodsName.Text,
                                                        VAR_COMPANY_KEY, 0, "", False, intDateIdx & "/" & intObtainIdx, "", "")
                        FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Delete, "수주 상품 삭제:" & txtGoodsName.Text & "/" & intDateIdx & "/" & intObtainIdx & "/" & intDetailIdxPre & "/" & intNewDetailIdx & "/" & strModifyMemo)
                    Else
                        fnShowMsg(MessageList.Save)
                        fnSendMsg("C1", "수주 상품 변경:" & fnFormatDate(dtpModifyReserveDate.Value) & "/" & txtGoodsName.Text,
                                                        VAR_COMPANY_KEY, 0, "", False, intDateIdx & "/" & intObtainIdx, "", "")
                        FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Update, "수주 상품 변경:" & txtGoodsName.Text & "/" & intDateIdx & "/" & intObtainIdx & "/" & intDetailIdxPre & "/" & intNewDetailIdx & "/" & strModifyMemo)
                    End If
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Else
                    fnMessageBox(MessageType.ErrorToClose, dtRowTmp("ErrorMessage"))
                End If
            Else
                ' The memo-only path sends only the three text fields and never touches the date
                ' or count.
                If blnOnlyMemo Then
                    '원래 서브(수량 변경 없인경우)
                    dtRowTmp = fnGetExecProcDataRow(Me.Text, "USP_Do_Obtain_Detail_UPDATE_FOR_OrderMemo",
                                    New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                        New SqlClient.SqlParameter("@DateIdx", intDateIdx),
                                        New SqlClient.SqlParameter("@ObtainIdx", intObtainIdx),
                                        New SqlClient.SqlParameter("@DetailIdxPre", intDetailIdxPre),
                                        New SqlClient.SqlParameter("@DetailMemo", txtDetailMemo.Text),
                                        New SqlClient.SqlParameter("@SchoolName", txtSchoolName.Text),
                                        New SqlClient.SqlParameter("@TargetName", txtTargetName.Text)
                                    )
                    ' On success the notice carries the detail index as well, and the form closes
                    ' with OK.
                    If dtRowTmp("Idx") > 0 Then
                        fnSendMsg("C1", "수주 메모 수정:" & fnFormatDate(dtpModifyReserveDate.Value) & "/" & txtDetailMemo.Text & "/" & txtSchoolName.Text & "/" & txtTargetName.Text,
                                                    VAR_COMPANY_KEY, 0, "", False, intDateIdx & "/" & intObtainIdx & "/" & intDetailIdxPre, "", "")
                        FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Update, "수주 메모 수정:" & fnFormatDate(dtpModifyReserveDate.Value) & "/" & txtDetailMemo.Text & "/" & txtSchoolName.Text & "/" & txtTargetName.Text & "/" & intDateIdx & "/" & intObtainIdx & "/" & intDetailIdxPre & "/" & intNewDetailIdx & "/" & strModifyMemo)
                        Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Else
                        fnMessageBox(MessageType.ErrorToClose, dtRowTmp("ErrorMessage"))
                    End If
                Else
                    ' The request path creates an estimate header marked ModifyTF with DoDiv "K",
                    ' then one detail that points back to the original line through the Org
                    ' parameters; the count here is sent without unit conversion.
                    Dim intDateIdxTmp As Integer = 0
                    Dim intEstimateIdxTmp As Integer = 0
                    dtRowTmp = fnGetExecProcDataRow(Me.Text, "USP_Do_Estimate_INSERT",
                                    New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                        New SqlClient.SqlParameter("@DateIdx", 0),
                                        New SqlClient.SqlParameter("@EstimateIdx", 0),
                                        New SqlClient.SqlParameter("@DoDate", Now),
                                        New SqlClient.SqlParameter("@EstimateTitle", "수정발주:" & txtGoodsName.Text),
                                        New SqlClient.SqlParameter("@EtcMemo", txtDetailMemo.Text),
                                        New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
                                        New SqlClient.SqlParameter("@UserIdx", VAR_USER_Idx),
                                        New SqlClient.SqlParameter("@DocTF", rdoDoc_True.Checked),
                                        New SqlClient.SqlParameter("@RequestTF", rdoRequestTF_TRUE.Checked),
                                        New SqlClient.SqlParameter("@ModifyTF", True),
                                        New SqlClient.SqlParameter("@DoDiv", "K")
                                    )
                    ' The header's returned DateIdx and Idx key the detail insert and the notice
                    ' text.
                    If dtRowTmp("Idx") > 0 Then
                        intDateIdxTmp = dtRowTmp("DateIdx")
                        intEstimateIdxTmp = dtRowTmp("Idx")
                        fnGetExecProcScalar(Me.Text, "USP_Do_Estimate_Detail_INSERT",
                                        New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                        New SqlClient.SqlParameter("@DateIdx", intDateIdxTmp),
                                        New SqlClient.SqlParameter("@EstimateIdx", intEstimateIdxTmp),
                                        New SqlClient.SqlParameter("@DetailIdx", 0),
                                        New SqlClient.SqlParameter("@ReserveDate", dtpModifyReserveDate.Value),
                                        New SqlClient.SqlParameter("@GoodsCount", txtModifyGoodsCount.fnMoneyValue),
                                        New SqlClient.SqlParameter("@DetailMemo", txtDetailMemo.Text),
                                        New SqlClient.SqlParameter("@OrgObtainDateIdx", intDateIdx),
                                        New SqlClient.SqlParameter("@OrgObtainIdx", intObtainIdx),
                                        New SqlClient.SqlParameter("@OrgObtainDetailIdxPre", intDetailIdxPre)
                                        )
                        ' A zero count is logged as a delete request and any other count as a
                        ' change request; intNewDetailIdx is still 0 here.
                        If txtModifyGoodsCount.fnMoneyValue = 0 Then
                            fnSendMsg("C1", "수주 상품 삭제 요청:" & fnFormatDate(dtpModifyReserveDate.Value) & "/" & txtGoodsName.Text,
                                                            VAR_COMPANY_KEY, 0, "", False, intDateIdxTmp & "/" & intEstimateIdxTmp, "", "")
                            FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Delete, "수주 상품 삭제 요청:" & txtGoodsName.Text & "/" & intDateIdx & "/" & intObtainIdx & "/" & intDetailIdxPre & "/" & intNewDetailIdx & "/" & strModifyMemo)
                        Else
                            fnSendMsg("C1", "수주 상품 변경 요청:" & fnFormatDate(dtpModifyReserveDate.Value) & "/" & txtGoodsName.Text,
                                                            VAR_COMPANY_KEY, 0, "", False, intDateIdxTmp & "/" & intEstimateIdxTmp, "", "")
                            FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Update, "수주 상품 변경 요청:" & txtGoodsName.Text & "/" & intDateIdx & "/" & intObtainIdx & "/" & intDetailIdxPre & "/" & intNewDetailIdx & "/" & strModifyMemo)

                        End If
                        fnMessageBox(MessageType.OK, "관리자 승인 후에 반영됩니다. 입고내역을 확인하세요.")
                        ' Yes rather than OK lets the caller tell a pending request apart from an
                        ' applied change.
                        Me.DialogResult = System.Windows.Forms.DialogResult.Yes
                    Else
                        fnMessageBox(MessageType.ErrorToClose, dtRowTmp("ErrorMessage"))
                    End If
                End If
            End If

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler. Events before load finishes, and the event from the
    ''' button being unchecked, are ignored, so the work runs once per switch.
    ''' </summary>
    Private Sub rdoDoc_True_CheckedChanged(sender As Object, e As EventArgs) Handles rdoDoc_False.CheckedChanged, rdoDoc_True.CheckedChanged
        If blnFormLoadComplete = False Then Exit Sub
        If CType(sender, RadioButton).Checked = False Then Exit Sub

        ' The request option can be changed only when the document option is off.
        rdoRequestTF.Enabled = rdoDoc_False.Checked
    End Sub

End Class
