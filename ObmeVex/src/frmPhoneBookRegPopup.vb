' Popup dialog for adding or editing one phone-book entry, keyed by the index passed to the
' constructor, where 0 means a new entry. On load, a positive index fills the right panel from
' USP_PhoneBook_SELECT_FOR_Modify. OK validates the inputs, then sends every field to
' USP_PhoneBook_INSERT and logs the work. Delete calls USP_PhoneBook_Delete. Both set DialogResult
' to OK on success so the caller can refresh. The pay-division radios change the price label and
' the company pay rate, but only after blnFormLoadComplete is set.
Imports Quariza
Imports System.Data.SqlClient
Public Class frmPhoneBookRegPopup
    Inherits frm1ShowDialogParent

    ''' <summary>
    ''' Key of the entry being edited, where 0 means insert. It is set by the constructor and
    ''' replaced by the Idx that a successful save returns, so a second save on the same open form
    ''' goes through with the new key instead of 0.
    ''' </summary>
    Private intPhoneBookIdx As Integer = 0
    ''' <summary>
    ''' 데이터 조회
    ''' </summary>
    Private Sub fnUpdateInfo()
        Try
            ' With no key there is nothing to load, so the panel's inputs are reset to their
            ' initial text.
            If Me.intPhoneBookIdx = 0 Then
                DF.fnSetTextInit(Me.pnlRight)
                Exit Sub
            Else
                Me.dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_PhoneBook_SELECT_FOR_Modify", New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                                  New SqlParameter("@PhoneBookIdx", Me.intPhoneBookIdx))
                ' The procedure is queried by company and index, so at most one row is expected.
                ' If several came back, each would overwrite the controls and the last row would
                ' win.
                If Me.dtDataTable.Rows.Count > 0 Then
                    For Each r As DataRow In Me.dtDataTable.Rows
                        Call DF.fnSetTextFromDataRow(r, Me.pnlRight)
                        ' The pay rate is filled after the panel. If filling the panel changes the
                        ' pay-division radio, the CheckedChanged handler resets the rate to -1 or
                        ' 3.3, and this line puts the stored value back.
                        Call DF.fnSetTextFromDataRow(r, Me.txtCompanyPayRate)
                    Next
                    ' Delete is offered only once an existing row has been loaded.
                    Me.btnDeleteF.Visible = True
                Else
                    ' A missing row is reported with the index, but the form stays open with blank
                    ' fields.
                    Call FUNC_REPORT.fnErrorReport(Me.Text, "USP_PhoneBook_SELECT_FOR_Modify", Me.intPhoneBookIdx, "결과 없음")
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' 저장
    ''' </summary>
    Private Function fnSave() As Boolean
        ' Stays False on every path except a positive Idx from the procedure, so callers treat
        ' exceptions and rejected saves alike.
        fnSave = False
        Dim r As DataRow = Nothing
        Dim IsInsert As Boolean = (Me.intPhoneBookIdx = 0)
        Try
            Me.Cursor = Cursors.WaitCursor

            ' One procedure call takes the current key, so the same call serves both new and
            ' existing entries. PhoneBookDiv is fixed to "B". Each helper call with a Nothing row
            ' turns a control's value into an argument for the procedure.
            r = mdCommonFunction.fnGetExecProcDataRow(Me.Text, "USP_PhoneBook_INSERT",
                                                                New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                                New SqlParameter("@PhoneBookIdx", Me.intPhoneBookIdx),
                                                                New SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
                                                                              New SqlParameter("@UserIdx", VAR_USER_Idx),
                                                                              New SqlParameter("@PhoneBookDiv", "B"),
                                                               DF.fnSetTextFromDataRow(Nothing, Me.rdoProcess),
                                                               DF.fnSetTextFromDataRow(Nothing, Me.txtMemberName),
                                                               DF.fnSetTextFromDataRow(Nothing, Me.rdoPayDiv),
                                                               DF.fnSetTextFromDataRow(Nothing, Me.dtpStartDate),
                                                               DF.fnSetTextFromDataRow(Nothing, Me.dtpEndDate),
                                                               DF.fnSetTextFromDataRow(Nothing, Me.txtWorkHour),
                                                               DF.fnSetTextFromDataRow(Nothing, Me.dtpHealthLicEnd),
                                                               DF.fnSetTextFromDataRow(Nothing, Me.txtDefaultPrice),
                                                                              DF.fnSetTextFromDataRow(Nothing, Me.txtCompanyPayRate),
                                                                              DF.fnSetTextFromDataRow(Nothing, Me.txtCompanyTitle),
                                                                              DF.fnSetTextFromDataRow(Nothing, Me.txtCompaNo),
                                                                              DF.fnSetTextFromDataRow(Nothing, Me.txtCompanyOwner),
                                                                              DF.fnSetTextFromDataRow(Nothing, Me.txtUptae),
                                                                              DF.fnSetTextFromDataRow(Nothing, Me.chkAutoPrice),
                                                                              DF.fnSetTextFromDataRow(Nothing, Me.txtDefaultPriceWeek),
                                                                              DF.fnSetTextFromDataRow(Nothing, Me.txtMobile),
                                                                              DF.fnSetTextFromDataRow(Nothing, Me.txtTel),
                                                                              DF.fnSetTextFromDataRow(Nothing, Me.txtFax),
                                                                              DF.fnSetTextFromDataRow(Nothing, Me.txtEmail),
                                                                              DF.fnSetTextFromDataRow(Nothing, Me.txtZip),
                                                                              DF.fnSetTextFromDataRow(Nothing, Me.txtAddress1),
                                                                              DF.fnSetTextFromDataRow(Nothing, Me.txtAddress2),
                                                                              DF.fnSetTextFromDataRow(Nothing, Me.txtEtcMemo))
            ' The returned row carries Idx and ErrorMessage. A positive Idx means success, and any
            ' other value carries a message for the user.
            Select Case r("Idx")
                Case Is > 0
                    ' Storing the returned key here is what lets the click handler log the new
                    ' index and lets later saves update this entry.
                    Me.intPhoneBookIdx = r("Idx")
                    fnSave = True
                Case Else
                    Call mdCommonFunction.fnMessageBox(DF.MessageType.MsgInformation, r("ErrorMessage"))
                    ' Besides the message box, the failure is sent to the error report with the
                    ' first column and the message.
                    Call FUNC_REPORT.fnErrorReport(Me.Text, "fnSave오류", r(0), r("ErrorMessage"))
                    Exit Function
            End Select

        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function
    Private Function fnDataVelidateMember() As Boolean
        ' Starts True and is turned False by the first failed check, which also moves focus to the
        ' offending input.
        fnDataVelidateMember = True
        Dim r As DataRow = Nothing
        Try

            ' The name check shows its own prompt. Its result becomes this function's result, so a
            ' blank name stops the save.
            fnDataVelidateMember = Me.txtMemberName.fnValidCheck("직원명을")
            If fnDataVelidateMember = False Then Exit Function

            ' Zero daily working hours is rejected. For example, an empty box reading as 0 stops
            ' the save here.
            If Me.txtWorkHour.fnMoneyValue = 0 Then
                Call mdCommonFunction.fnMessageBox(DF.MessageType.MsgInformation, "일근무시간을 입력하세요.")
                Me.txtWorkHour.Focus()
                Return False
            End If


        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Function


    Sub New(ByVal PhoneBookIdx As Integer)
        ' 이 호출은 디자이너에 필요합니다.
        Me.InitializeComponent()
        ' Stored only. Loading waits for the Load event, when the controls exist.
        Me.intPhoneBookIdx = PhoneBookIdx
        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하십시오.
    End Sub
    ''' <summary>
    ''' 직원입력 FORM LOAD
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmLoad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.blnFormLoadComplete = True
        Try
            If Me.intPhoneBookIdx > 0 Then
                Call Me.fnUpdateInfo()
            End If
        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub
    Private Sub btnMap_Click(sender As Object, e As EventArgs) Handles btnMap.Click
        ' Opens the map without blocking, passing the two address parts joined by one space.
        Call New frmMap(Me.txtAddress1.Text & " " & Me.txtAddress2.Text).Show()
    End Sub

    Private Sub btnZip_Click(sender As Object, e As EventArgs) Handles btnZip.Click
        ' The postcode search runs as a modal dialog on the program's connection string.
        Dim f As New frmZipRoad(VARS_DBCONNECT.ConnectionStringVitamin, VAR_PROGRAM_TITLE, "", "", True, Icon)
        If f.ShowDialog() = DialogResult.OK Then
            Me.txtZip.Text = f.fnGetZip
            ' The postcode is kept in Tag as well as Text.
            Me.txtZip.Tag = f.fnGetZip
            Me.txtAddress1.Text = f.fnGetAddress1
            Me.txtAddress2.Text = f.fnGetAddress2
            Me.txtAddress2.Focus()
        End If
        ' A modal form is not disposed when it closes, so it is released here after its values
        ' have been copied.
        f.Dispose()
    End Sub


    Private Sub btnMoneyPaySave_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            ' Captured before fnSave, because a successful insert replaces the 0 key and the
            ' insert/update choice would otherwise be lost.
            Dim IsInsert As Boolean = (Me.intPhoneBookIdx = 0)
            With btnOK
                ' Disabled for the whole save so a second click cannot send a duplicate insert.
                ' Finally turns it back on on every path.
                .Enabled = False
                If fnDataVelidateMember() = False Then
                    .Enabled = True
                    Exit Sub
                End If
                If fnSave() Then
                    ' Log text is index/name/nickname/mobile, for example "42/Name/Nick/Mobile",
                    ' using the key just returned.
                    Dim strWorking As String = Me.intPhoneBookIdx & "/" & Me.txtMemberName.Text & "/" & Me.txtCompanyNickName.Text & "/" & Me.txtMobile.Text
                    If IsInsert Then
                        Call DF.fnShowMsg(DF.MessageList.NewDataOK)
                        Call FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Insert, strWorking)
                    Else
                        Call DF.fnShowMsg(DF.MessageList.ModifyDataOK)
                        Call FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Update, strWorking)
                    End If
                    ' Setting DialogResult closes the modal popup and tells the caller that data
                    ' changed.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
                .Enabled = True
            End With
        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.btnOK.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' 삭제처리
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnDeleteF_Click(sender As Object, e As EventArgs) Handles btnDeleteF.Click
        ' The log text is built before the call, while the key and name are still on screen.
        Dim IsDelete As Boolean = False, strWorking As String = Me.txtMemberName.Text & "/" & Me.intPhoneBookIdx
        ' The warning says entries that already have entered data are not deleted. Declining the
        ' question leaves without calling the database.
        If Not (mdCommonFunction.fnMessageBox(DF.MessageType.MsgQuestion, "입력된 자료가 있는 직원은 삭제되지 않습니다.")) Then Exit Sub
        Try
            Dim r As DataRow = mdCommonFunction.fnGetExecProcDataRow(Me.Text, "USP_PhoneBook_Delete",
                                                                              New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                                              New SqlParameter("@PhoneBookIdx", Me.intPhoneBookIdx))
            ' As with saving, a positive Idx means the row was deleted. Otherwise the procedure's
            ' message explains the refusal.
            Select Case r("Idx")
                Case Is > 0
                    Call FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Delete, "삭제:" & strWorking)
                    Call DF.fnShowMsg(DF.MessageList.DeleteDataOK)
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Case Else
                    Call mdCommonFunction.fnMessageBox(DF.MessageType.MsgInformation, r("ErrorMessage"))
            End Select
        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all four radios. CheckedChanged fires on both the radio being cleared and
    ''' the one being set, but each run reads the group's current value, so the result is the same.
    ''' </summary>
    Private Sub rdoPayDiv_A_CheckedChanged(sender As Object, e As EventArgs) Handles rdoPayDiv_A.CheckedChanged, rdoPayDiv_B.CheckedChanged, rdoPayDiv_C.CheckedChanged, rdoPayDiv_D.CheckedChanged
        ' Ignores the events raised before the form has finished loading.
        If Not Me.blnFormLoadComplete Then Exit Sub
        ' Each change first resets the company pay rate to -1, so only D leaves a real rate. For
        ' example, choosing D gives 3.3, and switching back to A gives -1 again.
        Me.txtCompanyPayRate.fnSetMoneyValue = -1
        Select Case DF.fnGetRadioValue(Me.rdoPayDiv)
            Case "A"
                Me.Label2.Text = "월급"
                Me.txtDefaultPrice.Enabled = True
                Me.txtDefaultPriceWeek.Enabled = True
            Case "B"
                Me.Label2.Text = "시급"
                Me.txtDefaultPrice.Enabled = True
                Me.txtDefaultPriceWeek.Enabled = True
            Case "C"
                Me.Label2.Text = "일급"
                Me.txtDefaultPrice.Enabled = True
                Me.txtDefaultPriceWeek.Enabled = True
            ' D shares the daily-pay label with C. Only D sets the 3.3 company pay rate.
            Case "D"
                Me.Label2.Text = "일급"
                Me.txtDefaultPrice.Enabled = True
                Me.txtDefaultPriceWeek.Enabled = True
                Me.txtCompanyPayRate.fnSetMoneyValue = 3.3
        End Select
    End Sub
End Class
