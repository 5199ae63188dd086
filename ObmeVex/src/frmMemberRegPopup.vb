' A modal dialog that creates a member record when built with index 0, or loads and edits an
' existing one when built with a positive index. On load, the detail fields in pnMain_Right are
' filled from the modify query for an existing record, and lvTimeDiv is filled with the sales
' divisions, checked where already linked. On OK, validation runs first, then fnSave calls the
' insert procedure, links the new or updated index to the logged-in member, and sends one
' insert-or-delete call per division. intMemberIdx is the shared state: the constructor sets it,
' fnSave replaces it with the returned Idx, and the property exposes it to the caller.
Imports Quariza
Imports Quariza.DF

Public Class frmMemberRegPopup
    Inherits ObmeVex.frm1ShowDialogParent
    Private intMemberIdx As Integer = 0


    Private Sub fnUpdateInfo()
        If intMemberIdx = 0 Then
            ' Load calls this only for a positive index, so this branch runs only if a caller
            ' invokes it directly with index 0.
            Call DF.fnSetTextInit(pnMain_Right, True, False, False)
        Else
            Try
                dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_Member_SELECT_FOR_Modify", _
                                                           New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                                           New SqlClient.SqlParameter("@MemberIdx", intMemberIdx))

                If dtDataTable.Rows.Count > 0 Then
                    For Each dtROW As DataRow In dtDataTable.Rows
                        ' The same helper fills the controls in pnMain_Right from the row; it is
                        ' called once per returned row.
                        DF.fnSetTextFromDataRow(dtROW, pnMain_Right)


                        ' The raw company number from the row is reformatted after the fill, so
                        ' the formatted text replaces what the fill put there.
                        Me.txtCompaNo.Text = DF.fnFormatCompanyNO(Me.txtCompaNo.Text)


                    Next
                Else
                    FUNC_REPORT.fnErrorReport(Me.Text, "USP_Member_SELECT_FOR_Modify", intMemberIdx, "결과 없음")
                End If
            Catch ex As Exception
                FUNC_REPORT.fnErrorReport(Me.Text, ex)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub




    Private Sub fnUpdateMemberTimeDiv()
        '거래처 외부시점 로드
        Try
            dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_Member_TimeDiv_SELECT", _
                                                       New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                                       New SqlClient.SqlParameter("@RegMemberIdx", VAR_MEMBER_Idx), _
                                                       New SqlClient.SqlParameter("@MemberIdx", intMemberIdx))
            ' BeginUpdate suspends list repainting while items are cleared and re-added; the
            ' matching EndUpdate sits in Finally, so painting resumes even if the query throws.
            Me.lvTimeDiv.BeginUpdate()
            Me.lvTimeDiv.Items.Clear()
            If dtDataTable.Rows.Count > 0 Then
                For Each dtROW As DataRow In dtDataTable.Rows
                    With Me.lvTimeDiv.Items.Add(dtROW("TimeDIvName").ToString, 0)
                        .UseItemStyleForSubItems = False
                        ' The Tag keeps the division's TimeDivIdx; fnSave reads it back through
                        ' MyCode.fnCtype(...).fnCode("TimeDivIdx") to send each division.
                        .Tag = New MyCode(dtROW("TimeDivIdx").ToString, dtROW)
                        ' A positive Memberidx in the row marks a division already linked to this
                        ' member, so it starts checked; 0 leaves it unchecked.
                        If dtROW("Memberidx") > 0 Then
                            .Checked = True
                        Else
                            .Checked = False
                        End If
                    End With
                Next
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.lvTimeDiv.EndUpdate()
        End Try
    End Sub


    ''' <summary>
    ''' Returns True only when the insert procedure returns a positive Idx and the follow-up calls
    ''' finish without an exception; any exception is reported and False is returned.
    ''' </summary>
    Private Function fnSave() As Boolean
        fnSave = False
        Dim dtCompany As DataRow = Nothing
        Dim ArrayPart As ArrayList = New ArrayList
        Try
            Me.Cursor = Cursors.WaitCursor
            With ArrayPart
                .Clear()
                .Add(New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY))
                .Add(New SqlClient.SqlParameter("@RegMemberIdx", VAR_MEMBER_Idx))
                .Add(New SqlClient.SqlParameter("@MemberIdx", intMemberIdx))
                ' The same helper that fills controls from a row in fnUpdateInfo is called here
                ' with a Nothing row, and its result for each control is added to the parameter
                ' list for the insert procedure.
                .Add(fnSetTextFromDataRow(Nothing, txtMemberName))
                .Add(fnSetTextFromDataRow(Nothing, txtCompanyTitle))
                .Add(fnSetTextFromDataRow(Nothing, txtCompanyNickname))
                .Add(fnSetTextFromDataRow(Nothing, txtRepresentTel))
                .Add(fnSetTextFromDataRow(Nothing, txtOwnerMobile))
                .Add(fnSetTextFromDataRow(Nothing, txtMobile))
                .Add(fnSetTextFromDataRow(Nothing, txtTel))
                .Add(fnSetTextFromDataRow(Nothing, txtFax))
                .Add(fnSetTextFromDataRow(Nothing, txtZip))
                .Add(fnSetTextFromDataRow(Nothing, txtAddress1))
                .Add(fnSetTextFromDataRow(Nothing, txtAddress2))
                .Add(fnSetTextFromDataRow(Nothing, txtEmail))
                .Add(fnSetTextFromDataRow(Nothing, txtCompaNo))
                .Add(fnSetTextFromDataRow(Nothing, txtCompanyOwner))
                .Add(fnSetTextFromDataRow(Nothing, txtUpjong))
                .Add(fnSetTextFromDataRow(Nothing, txtUptae))
                .Add(fnSetTextFromDataRow(Nothing, rdoProcess))
            End With
            dtCompany = mdCommonFunction.fnGetExecProcDataRow(Me.Text, "USP_Member_INSERT_FOR_Order", ArrayPart)
            ' Idx is read as Object and compared late-bound; a positive value means the save
            ' succeeded, and anything else routes to the error branch that shows ErrorMessage.
            Dim intRtn As Object = dtCompany("Idx")
            If intRtn > 0 Then
                ' The returned Idx replaces the current index. For example, a new record saved
                ' with Idx 57 makes every later call, and fnGetMemberIdx, use 57.
                intMemberIdx = dtCompany("Idx")
                ArrayPart.Clear()
                ' Links the saved member to the logged-in member (VAR_MEMBER_Idx) as its agency.
                Call mdCommonFunction.fnGetExecProcDataRow(Me.Text, "USP_Member_Agency_INSERT", _
                                                   New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                                   New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx), _
                                                   New SqlClient.SqlParameter("@AgencyMemberIdx", intMemberIdx))

                ' Every division is sent, not just the checked ones: InsertTF carries the check
                ' state, so unchecked items are passed with False rather than skipped.
                For Each lvRow As ListViewItem In Me.lvTimeDiv.Items
                    Call mdCommonFunction.fnGetExecProcDataRow(Me.Text, "USP_Member_TimeDiv_INSERT_DELETE", _
                                                             New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                                             New SqlClient.SqlParameter("@TimeDivIdx", MyCode.fnCtype(lvRow.Tag).fnCode("TimeDivIdx")), _
                                                             New SqlClient.SqlParameter("@MemberIdx", intMemberIdx), _
                                                             New SqlClient.SqlParameter("@InsertTF", lvRow.Checked))
                Next
                fnSave = True
            Else
                Call mdCommonFunction.fnMessageBox(MessageType.Critical_Important, dtCompany("ErrorMessage"))
                Call FUNC_REPORT.fnErrorReport(Me.Text, "fnSave오류", dtCompany(0), dtCompany("ErrorMessage"))
            End If
        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Return fnSave
    End Function

    ''' <summary>
    ''' Returns the nickname check result, so it is False if that check fails. It is also False if
    ''' no division is checked, and True only when both pass.
    ''' </summary>
    Private Function fnDataVelidateMember() As Boolean
        fnDataVelidateMember = True
        Dim intCnt As Integer = 0
        fnDataVelidateMember = txtCompanyNickname.fnValidCheck("회사명칭을", 0, 0)
        '
        Select Case True
            Case fnDataVelidateMember = False
                Exit Function
            Case Me.lvTimeDiv.CheckedItems.Count = 0
                Call mdCommonFunction.fnMessageBox(MessageType.Attention, "매출구분을 선택(체크)하세요.")
                Return False
        End Select

    End Function


    ''' <summary>
    ''' MemberIdx 0 opens the form for a new record; a positive value opens an existing one for
    ''' editing.
    ''' </summary>
    Public Sub New(ByVal MemberIdx As Integer)
        Call InitializeComponent()
        intMemberIdx = MemberIdx
    End Sub

#Region "frmLoad"
    Private Sub frmLoad_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The flag is set at the start of Load; the FormClosing handler tests it.
        blnFormLoadComplete = True
        Try

            If intMemberIdx > 0 Then
                '업데이트인 경우에++++
                Call fnUpdateInfo()
            End If
            Call fnUpdateMemberTimeDiv()

        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub
#End Region

    Private Sub frmMemberRegPopup_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If blnFormLoadComplete = False Then Exit Sub
    End Sub

    Private Sub btnMemberSave_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The button stays disabled during validation and saving and is re-enabled on every path
        ' out of the handler.
        btnOK.Enabled = False
        If fnDataVelidateMember() = False Then
            btnOK.Enabled = True
            Exit Sub
        End If
        '
        Dim blnInsert As Boolean = (intMemberIdx = 0)
        ' Built before saving, so a new record logs the old index 0, for example
        ' "0/title/email/fax".
        Dim strLOG As String = intMemberIdx & "/" & txtCompanyTitle.Text & "/" & txtEmail.Text & "/" & txtFax.Text
        If fnSave() Then
            If blnInsert Then
                Call DF.fnShowMsg(DF.MessageList.msgSaveSuccess)
                Call FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Insert, strLOG)
            Else
                Call DF.fnShowMsg(DF.MessageList.msgUpdateSuccess)
                Call FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Update, strLOG)
            End If
            ' Setting DialogResult to OK closes the dialog when it is shown modally; a failed save
            ' leaves it open.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

        End If
        btnOK.Enabled = True
    End Sub

    Private Sub btnZip_Click(sender As Object, e As EventArgs) Handles btnZip.Click

        ' Using disposes the postcode dialog after the fields are copied out.
        Using frmNew As Quariza.frmZipRoad = New Quariza.frmZipRoad(VARS_DBCONNECT.ConnectionStringVitamin, mdGlobalVars.VAR_PROGRAM_TITLE, "", "", True, Me.Icon)
        With frmNew
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Me.txtZip.Text = .fnGetZip
                ' The postcode is stored in both Text and Tag.
                Me.txtZip.Tag = .fnGetZip
                Me.txtAddress1.Text = .fnGetAddress1
                Me.txtAddress2.Text = .fnGetAddress2
                Me.txtUptae.Focus()
            End If
        End With
        End Using
    End Sub


    Private Sub btnZip_KeyDown(sender As Object, e As KeyEventArgs) Handles btnZip.KeyDown
        If e.KeyData = Keys.Enter Then
            ' Pressing Enter on the postcode button moves focus forward as Tab would; marking the
            ' key handled stops the Enter from being processed further.
            System.Windows.Forms.SendKeys.Send("{TAB}")
            e.Handled = True
        End If
    End Sub

    Private Sub pnMain_Right_Click(sender As Object, e As EventArgs) Handles pnMain_Right.Click
        ' Clicking the panel background moves focus off whichever input had it.
        Me.pnMain_Right.Focus()
    End Sub

    Private Sub btnMap_Click(sender As Object, e As EventArgs) Handles btnMap.Click
        ' The two address parts are joined with a single space for the map search, shown in frmMap.
        Call New frmMap(Me.txtAddress1.Text & " " & Me.txtAddress2.Text).Show()
    End Sub

    ''' <summary>
    ''' After a successful save this holds the Idx returned by the insert procedure, so the caller
    ''' can read the new record's index.
    ''' </summary>
    Public Property fnGetMemberIdx() As Integer
        Get
            Return intMemberIdx
        End Get
        Set(ByVal value As Integer)
            intMemberIdx = value
        End Set
    End Property
End Class
