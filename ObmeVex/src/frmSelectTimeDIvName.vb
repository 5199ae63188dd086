' Shows a dialog for choosing or creating a time division, reading rows from the
' USP_Do_Recipe_TimeDiv_SELECT procedure into dgvList. The dialog runs in one of three modes set
' by the constructor flags. Auto-save inserts the keyword as a new name at once. Select mode shows
' the SelectTF checkbox column. Otherwise the user picks a row. Grid events and fnDataVelidate
' keep intTimeDivIdx and strTimeDIvName in step with the chosen row, and after DialogResult OK the
' caller reads them through fnGetTimeDivIdx, fnGetTimeDIvName and fnGetNewTF.
Imports Quariza.DF
Imports QuariZa.MDC

Public Class frmSelectTimeDIvName

    ''' <summary>
    ''' Index of the chosen division; zero means nothing has been chosen yet, and both validation
    ''' and btnOK_Click rely on that.
    ''' </summary>
    Dim intTimeDivIdx As Integer = 0
    Dim strTimeDIvName As String = ""
    ''' <summary>
    ''' When true, Load saves the keyword as a new division without user input.
    ''' </summary>
    Dim blnAutoSaveTF As Boolean = False
    ''' <summary>
    ''' When true, Load shows the SelectTF checkbox column instead of loading the list.
    ''' </summary>
    Dim blnSelectTF As Boolean = False
    Private Sub fnUpdateList()
        ' blnFormLoadComplete is set in Load, so calls that come before the form has loaded do
        ' nothing.
        If blnFormLoadComplete = False Then Exit Sub

        Dim intIdx = -1
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Clears the previous choice, because the rows it pointed at are about to be removed.
            intTimeDivIdx = 0
            dgvList.Rows.Clear()

            ' The keyword filters the query, and "A" is passed as @Process; the result goes into
            ' the shared dtDataTable.
            dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text _
                            , "USP_Do_Recipe_TimeDiv_SELECT" _
                            , New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                            , New SqlClient.SqlParameter("@Memberidx", VAR_MEMBER_Idx) _
                            , New SqlClient.SqlParameter("@Process", "A") _
                            , New SqlClient.SqlParameter("@Keyword", txtKeyword.Text) _
                            )


            If dtDataTable.Rows.Count > 0 Then
                For Each drData As DataRow In dtDataTable.Rows
                    intIdx = dgvList.Rows.Add(1)
                    With dgvList.Rows(intIdx)
                        ' Columns are filled by DataPropertyName, so a grid column with no
                        ' matching result column stays empty.
                        For Each drColumn As DataGridViewColumn In dgvList.Columns
                            Select Case drColumn.Index
                                ' Every loaded row starts checked.
                                Case SelectTF.Index

                                    .Cells(drColumn.Index).Value = True
                                Case Else
                                    If dtDataTable.Columns.Contains(drColumn.DataPropertyName) = True Then
                                        '천단위 구분자 넣는 옵션 컬럼
                                        If dgvList.Columns(drColumn.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight _
                                            AndAlso IsNumeric(drData.Item(drColumn.DataPropertyName)) = True Then
                                            ' Right-aligned columns holding numeric values are
                                            ' passed through fnFormatComma with 2 and two False
                                            ' flags; all other values are stored as text.
                                            .Cells(drColumn.Index).Value = fnFormatComma(CStr(drData.Item(drColumn.DataPropertyName)), 2, False, False)
                                        Else
                                            .Cells(drColumn.Index).Value = drData.Item(drColumn.DataPropertyName).ToString
                                        End If
                                    End If
                            End Select
                        Next
                    End With
                Next
            End If
            If dgvList.Rows.Count > 0 Then
                Me.AcceptButton = btnOK

                ' Selects the TimeDIvName cell of row 0, which also fires CurrentCellChanged and
                ' so records that row as the current choice.
                Call fnGridViewCellSelect(dgvList, TimeDIvName.Index, 0)
                dgvList.Focus()
                Me.AcceptButton = btnOK
            Else
                txtKeyword.Focus()
            End If
        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Function fnDataVelidate() As Boolean
        Dim blnReturn As Boolean = True

        ' In select mode, only a checked row is required, and the chosen index is not filled in.
        If SelectTF.Visible = True Then
            Dim blnSelectYN As Boolean = False
            For Each drv As DataGridViewRow In dgvList.Rows
                If CBool(drv.Cells(SelectTF.Index).Value) = True Then
                    blnSelectYN = True
                    Exit For
                End If
            Next
            If blnSelectYN = False Then
                Call mdCommonFunction.fnMessageBox(DF.MessageType.mtInfo_Ok, "구분을 체크하세요.")
                Return False
            End If
        Else
            ' If no row change has recorded a choice, the current row is taken instead.
            If intTimeDivIdx = 0 Then
                If Not dgvList.CurrentRow Is Nothing Then
                    With dgvList.CurrentRow
                        intTimeDivIdx = CInt(.Cells(TimeDivIdx.Index).Value)
                        strTimeDIvName = CStr(.Cells(TimeDIvName.Index).Value)
                    End With
                End If
            End If
            ' Still zero means no row was current or the row held index 0, so the dialog stays
            ' open.
            If intTimeDivIdx = 0 Then
                Call mdCommonFunction.fnMessageBox(DF.MessageType.mtInfo_Ok, "구분을 선택하세요.")
                Return False
            End If
        End If

        Return blnReturn
    End Function
    Public Sub New(ByVal strKeyword As String, ByVal AutoSaveTF As Boolean, ByVal SelectTF As Boolean)
        Call InitializeComponent()
        ' The keyword fills both the new-name box and the search box, so auto-save and the first
        ' search use the same text.
        txtTimeDIvName.Text = strKeyword
        txtKeyword.Text = strKeyword
        blnAutoSaveTF = AutoSaveTF
        blnSelectTF = SelectTF
    End Sub
    Private Sub frmLoad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' This must be set before fnUpdateList, or its guard would skip loading.
            blnFormLoadComplete = True

            If blnAutoSaveTF = True Then
                rdoNew_TRUE.Checked = True

                ' Calls the OK handler directly with the new radio checked, so the keyword is
                ' inserted and the dialog closes if the insert returns an index above 0.
                btnOK_Click(btnOK, EventArgs.Empty)
            Else

                If blnSelectTF = False Then
                    Call fnUpdateList()
                    dgvList.Focus()
                Else
                    ' Select mode leaves the grid empty until a search is run.
                    SelectTF.Visible = True
                End If
            End If


        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub
    Private Sub frmSelectTimeDIvName_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        If dgvList.Rows.Count > 0 Then
            dgvList.Focus()
        Else
            ' With no rows to pick, the dialog switches to new-entry mode and focuses the name
            ' box.
            rdoNew_TRUE.Checked = True
            txtTimeDIvName.Focus()
        End If
    End Sub
    Private Sub txtKeyword_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKeyword.Enter
        ' While typing a keyword, Enter must raise evKeyEnter for a search and not press OK, so
        ' the accept button is removed until focus leaves.
        Me.AcceptButton = Nothing
    End Sub
    Private Sub txtKeyword_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKeyword.Leave
        Me.AcceptButton = btnOK
    End Sub
    Private Sub dgvGoods_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvList.Enter
        Me.AcceptButton = btnOK
    End Sub
    Private Sub dgvGoods_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.CurrentCellChanged
        If Not dgvList.CurrentCell Is Nothing Then
            Me.AcceptButton = btnOK

            With dgvList.CurrentRow
                ' Tracks the row under the cursor so that OK without a double-click still has a
                ' choice.
                intTimeDivIdx = CInt(.Cells(TimeDivIdx.Index).Value)
                strTimeDIvName = CStr(.Cells(TimeDIvName.Index).Value)
            End With
        End If
    End Sub
    Private Sub txtKeyword_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTimeDIvName.KeyDown, txtKeyword.KeyDown
        ' Up and Down arrows move focus from either text box into the grid.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            Me.AcceptButton = btnOK
            dgvList.Focus()
        End If
    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click, txtKeyword.evKeyEnter
        Call fnUpdateList()
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Disabled against a repeated click while saving; each early exit turns it back on.
        btnOK.Enabled = False
        If rdoNew_TRUE.Checked = True Then
            If txtTimeDIvName.fnValidCheck("구분명을", 0, 0) = False Then
                btnOK.Enabled = True
                Exit Sub
            End If
            ' Shadows the field; the field is only updated through Me after the insert succeeds.
            Dim intTimeDivIdx As Integer = 0
            Dim intSumResult As Integer = 0
            Dim blnInsertTF As Boolean = intIdx = 0

            Try
                Me.Cursor = Cursors.WaitCursor
                ' @TimeDivIdx of -1 is sent with the name parameter built from txtTimeDIvName, and
                ' the returned scalar is taken as the new index.
                intTimeDivIdx = CInt(fnGetExecProcScalar(Me.Text, "USP_Do_Recipe_TimeDiv_INSERT" _
                                                            , New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                                                            , New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx) _
                                                            , New SqlClient.SqlParameter("@TimeDivIdx", -1) _
                                                            , fnSetTextFromDataRow(Nothing, txtTimeDIvName) _
                                                          ))
            Catch ex As Exception
                Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
            Finally
                Me.Cursor = Cursors.Default
            End Try
            ' If the call threw, the local value stays 0 and reaches Case Else, so a failure shows
            ' the not-saved message and keeps the dialog open.
            Select Case intTimeDivIdx
                Case Is > 0
                    Me.intTimeDivIdx = intTimeDivIdx
                    Me.strTimeDIvName = txtTimeDIvName.Text
                    Dim strMsg As String = intIdx & "/" & txtTimeDIvName.Text
                    ' blnInsertTF, true when intIdx is 0, picks the insert or update message and
                    ' working-log type.
                    If blnInsertTF = True Then
                        Call fnShowMsg(DF.MessageList.msgInsert)
                        Call FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Insert, strMsg)
                    Else
                        Call fnShowMsg(DF.MessageList.msgUpdate)
                        Call FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Update, strMsg)
                    End If
                Case Else
                    Call mdCommonFunction.fnMessageBox(DF.MessageType.mtInfo_Ok, "저장되지 않았습니다.")
                    btnOK.Enabled = True
                    Exit Sub
            End Select
        Else
            If fnDataVelidate() = False Then
                btnOK.Enabled = True
                Exit Sub
            End If
        End If
        ' Setting DialogResult closes the modal dialog and returns OK to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        btnOK.Enabled = True
    End Sub
    Private Sub dgvGoods_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvList.CellMouseDoubleClick
        If fnDataVelidate() = False Then
            btnOK.Enabled = True
        Else
            ' Clearing the new radio makes fnGetNewTF report that an existing row was picked.
            rdoNew_TRUE.Checked = False
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub dgvGoods_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvList.KeyDown
        If e.KeyCode = Keys.Enter Then
            If fnDataVelidate() = False Then
                btnOK.Enabled = True
                Exit Sub
            End If
            rdoNew_TRUE.Checked = False
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim fromChild As New ObmeVex.frmRecipeDivCfg("TimeDiv")
        ' The list is reloaded whatever the child dialog returns.
        If fromChild.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If
        fnUpdateList()
    End Sub
    ''' <summary>
    ''' Meaningful only after the dialog returned OK; it is 0 when nothing was chosen or saved.
    ''' </summary>
    Public Function fnGetTimeDivIdx() As Integer
        Return intTimeDivIdx
    End Function
    Public Function fnGetTimeDIvName() As String
        Return strTimeDIvName
    End Function
    Public ReadOnly Property fnGetNewTF As Boolean
        Get
            Return rdoNew_TRUE.Checked
        End Get
    End Property
End Class
