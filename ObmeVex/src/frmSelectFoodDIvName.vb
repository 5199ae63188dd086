' Shows a modal dialog that lets the user pick a food division from a keyword-filtered grid or
' type a new division name and insert it through a stored procedure. The constructor seeds the
' keyword and two mode flags. Load then either saves the typed name at once, fills the grid, or
' shows the check column. Grid navigation keeps the chosen index and name in the form's fields,
' and the confirm paths validate them. After an OK result the caller reads them, and whether a row
' was inserted, through the public accessors.
Imports System.Data.SqlClient
Imports Quariza.DF
Public Class frmSelectFoodDIvName
    Inherits ObmeVex.frm1ShowDialogParent

#Region " 변수선언  "

    ''' <summary>
    ''' Index of the current pick; 0 means nothing chosen, and validation rejects that in non-check
    ''' mode.
    ''' </summary>
    Dim intFoodDivIdx As Integer = 0
    Dim strFoodDivName As String = ""

    ''' <summary>
    ''' When set by the constructor, Load presses OK in new-name mode without waiting for the user.
    ''' </summary>
    Dim blnAutoSaveTF As Boolean = False
    ''' <summary>
    ''' When set, Load shows the check column instead of loading the grid, and validation then
    ''' requires a checked row.
    ''' </summary>
    Dim blnSelectTF As Boolean = False
    ''' <summary>
    ''' Set only after the insert procedure returns a positive index.
    ''' </summary>
    Dim blnInsertTF As Boolean = False

#End Region

#Region " 기본처리  "
    ''' <summary>
    ''' Reloads the grid from the division select procedure, filtered by the keyword box, and moves
    ''' focus to the first row or back to the keyword box.
    ''' </summary>
    Private Sub fnUpdateList()
        ' The constructor sets the keyword text before Load has run, so loading is skipped until
        ' Load sets this flag.
        If blnFormLoadComplete = False Then
            Exit Sub
        End If

        Dim intRowsIndex As Integer = -1
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Clears the previous pick so a stale index cannot survive a new search.
            intFoodDivIdx = 0

            dgvList.Rows.Clear()

            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_Recipe_FoodDiv_SELECT", _
                                             New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                             New SqlParameter("@Memberidx", VAR_MEMBER_Idx), _
                                             New SqlParameter("@Process", "A"), _
                                             New SqlParameter("@Keyword", txtKeyword.Text))


            If dtDataTable.Rows.Count > 0 Then

                For Each dr As DataRow In dtDataTable.Rows

                    intRowsIndex = dgvList.Rows.Add(1)

                    With dgvList.Rows(intRowsIndex)

                        For Each col As DataGridViewColumn In dgvList.Columns()
                            Select Case col.Index
                                ' Every loaded row starts with its check cell ticked.
                                Case SelectTF.Index
                                    .Cells(col.Index).Value = True
                                Case Else

                                    ' Grid columns whose property name is not a column of the
                                    ' result stay empty.
                                    If dtDataTable.Columns.Contains(col.DataPropertyName) Then

                                        ' Only right-aligned columns holding numeric values go
                                        ' through comma formatting; all other values are shown as
                                        ' plain text.
                                        If dgvList.Columns(col.Index()).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight _
                                            AndAlso IsNumeric(dr(col.DataPropertyName)) Then
                                            .Cells(col.Index).Value = fnFormatComma(CStr(dr(col.DataPropertyName)), 2, False, False)
                                        Else
                                            .Cells(col.Index).Value = dr(col.DataPropertyName).ToString
                                        End If
                                    End If
                            End Select
                        Next

                    End With
                Next


            End If
            If dgvList.Rows.Count > 0 Then
                Me.AcceptButton = btnOK
                ' Selecting a cell here raises CurrentCellChanged, which fills the index and name
                ' fields from that row.
                fnGridViewCellSelect(Me.dgvList, FoodDIvName.Index, 0)
                dgvList.Focus()
                Me.AcceptButton = btnOK
            Else
                txtKeyword.Focus()
            End If
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Returns True when the dialog may close. In check mode at least one row must be ticked.
    ''' Otherwise a nonzero index is needed, and the current row is used if no index was set yet.
    ''' </summary>
    Private Function fnDataVelidate() As Boolean
        fnDataVelidate = True

        If SelectTF.Visible Then
            Dim blnCheck As Boolean = False

            For Each dr As DataGridViewRow In dgvList.Rows
                If CBool(dr.Cells(SelectTF.Index).Value) = True Then
                    blnCheck = True
                    Exit For
                End If
            Next

            If blnCheck = False Then
                fnMessageBox(MessageType.Info, "구분을 체크하세요.") '--메세지********
                Return False
            End If
        Else
            If intFoodDivIdx = 0 Then
                If dgvList.CurrentRow IsNot Nothing Then
                    With dgvList.CurrentRow
                        intFoodDivIdx = CInt(.Cells(FoodDivIdx.Index).Value)
                        strFoodDivName = CStr(.Cells(FoodDIvName.Index).Value)
                    End With
                End If
            End If
            If intFoodDivIdx = 0 Then
                If dgvList.CurrentRow IsNot Nothing Then
                    With dgvList.CurrentRow
                        intFoodDivIdx = CInt(.Cells(FoodDivIdx.Index).Value)
                        strFoodDivName = CStr(.Cells(FoodDIvName.Index).Value)
                    End With
                End If
                fnMessageBox(MessageType.Info, "구분을 선택하세요.") '--메세지********
                Return False
            End If
        End If



        ' Still True here, because every failing branch returns False early.
        Return fnDataVelidate

    End Function

    ''' <summary>
    ''' The keyword seeds both the search box and the new-name box, so the same text can be searched
    ''' or inserted.
    ''' </summary>
    Public Sub New(ByVal strKeyword As String, ByVal AutoSaveTF As Boolean, ByVal SelectTF As Boolean)
        InitializeComponent()
        txtFoodDivName.Text = strKeyword
        txtKeyword.Text() = strKeyword

        blnAutoSaveTF = AutoSaveTF
        blnSelectTF = SelectTF

    End Sub

    Private Sub frmLoad_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try
            blnFormLoadComplete = True
            If blnAutoSaveTF Then
                rdoNew.Checked = True
                ' In auto-save mode the new option is forced on, and OK runs the insert before the
                ' form is ever used.
                btnOK_Click(btnOK, EventArgs.Empty)
            Else
                If blnSelectTF = False Then
                    fnUpdateList()
                    dgvList.Focus()
                Else
                    SelectTF.Visible = True
                End If
            End If
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    Private Sub txtKeyword_Enter(sender As Object, e As System.EventArgs) Handles txtKeyword.Enter
        ' While the keyword box has focus, Enter must not confirm the dialog; its custom Enter
        ' event runs the search instead.
        Me.AcceptButton = Nothing
    End Sub
    Private Sub txtKeyword_Leave(sender As Object, e As System.EventArgs) Handles txtKeyword.Leave
        Me.AcceptButton = btnOK
    End Sub
    Private Sub dgvGoods_Enter(sender As Object, e As System.EventArgs) Handles dgvList.Enter
        Me.AcceptButton = btnOK
    End Sub

    ''' <summary>
    ''' Keeps the index and name fields in step with whichever row is current, so OK, double-click
    ''' and Enter all act on that row.
    ''' </summary>
    Private Sub dgvGoods_CurrentCellChanged(sender As Object, e As System.EventArgs) Handles dgvList.CurrentCellChanged
        If dgvList.CurrentCell Is Nothing Then
            Exit Sub
        End If
        Me.AcceptButton = btnOK
        With dgvList.CurrentRow

            intFoodDivIdx = CInt(.Cells(FoodDivIdx.Index).Value)

            strFoodDivName = CStr(.Cells(FoodDIvName.Index).Value)
        End With
    End Sub

    Private Sub txtKeyword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKeyword.KeyDown, txtFoodDivName.KeyDown
        ' Up or Down in either text box moves focus into the grid and makes Enter confirm again.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            dgvList.Focus()
            Me.AcceptButton = btnOK
        End If
    End Sub

    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click, txtKeyword.evKeyEnter
        fnUpdateList()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As System.EventArgs) Handles btnOK.Click
        ' The button stays disabled while saving, and every exit path below enables it again.
        btnOK.Enabled = False
        Dim iResult As Integer = 0
        Dim iFoodDivIdx As Integer = 0
        Dim blnNew As Boolean = False

        If rdoNew.Checked Then
            If txtFoodDivName.fnValidCheck("구분명을", 0, 0) = False Then
                btnOK.Enabled = True
                Exit Sub
            End If

            Dim intIdx As Integer = 0
            iResult = 0

            If intIdx = 0 Then
                blnNew = True
            End If
            Try
                Me.Cursor = Cursors.WaitCursor

                ' Inserts with a division index of -1 and returns the new index. If the call
                ' throws, iResult stays 0 and the not-saved branch runs.
                iResult = CInt(fnGetExecProcScalar(Me.Text, "USP_Do_Recipe_FoodDiv_INSERT", _
                                               New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                               New SqlParameter("@MemberIdx", VAR_MEMBER_Idx), _
                                               New SqlParameter("@FoodDivIdx", -1), _
                                               fnSetTextFromDataRow(Nothing, txtFoodDivName)))

            Catch ex As Exception
                fnErrorReport(Me.Text, ex)
            Finally
                Me.Cursor = Cursors.Default
            End Try

            ' For example, a result of 17 stores 17 and the typed name and marks a new row. A
            ' result of 0 or less shows the not-saved message and keeps the dialog open.
            Select Case iResult
                Case Is > 0
                    intFoodDivIdx = iResult
                    blnInsertTF = True
                    strFoodDivName = txtFoodDivName.Text


                    ' Log text is the local index, a slash, and the name, for example "0/Soup".
                    Dim strLogstring As String = CStr(intIdx) & "/" & txtFoodDivName.Text
                    If blnNew Then
                        fnShowMsg(MessageList.Insert)

                        fnAddWorking(Me.Text, WorkingLogDiv.Insert, strLogstring & "")
                    Else
                        fnShowMsg(MessageList.Update)
                        fnAddWorking(Me.Text, WorkingLogDiv.Update, strLogstring & "")
                    End If
                Case Else
                    fnMessageBox(Quariza.DF.MessageType.Info, "저장되지 않았습니다.")
                    btnOK.Enabled = True
                    Exit Sub
            End Select

        Else

            ' In select mode nothing is saved; the dialog only closes once validation passes.
            If fnDataVelidate() = False Then
                btnOK.Enabled = True
                Exit Sub
            End If

        End If

        Me.DialogResult = DialogResult.OK
        btnOK.Enabled = True

    End Sub

    ''' <summary>
    ''' Double-clicking a row confirms it, using the same validation as OK.
    ''' </summary>
    Private Sub dgvGoods_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvList.CellMouseDoubleClick
        If fnDataVelidate() = False Then
            btnOK.Enabled = True
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK


    End Sub
    Private Sub dgvGoods_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvList.KeyDown
        ' Enter in the grid confirms the current row, like OK.
        If e.KeyCode = Keys.Enter Then
            If fnDataVelidate() = False Then
                btnOK.Enabled = True
                Exit Sub
            End If

            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Opens the division settings dialog. The grid is reloaded afterwards whatever that dialog
        ' returns, so divisions added there appear.
        Dim FoodDiv As New frmRecipeDivCfg("FoodDiv")
        If FoodDiv.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
        End If
        fnUpdateList()
    End Sub

    ''' <summary>
    ''' Read by the caller after an OK result; holds 0 if nothing was chosen.
    ''' </summary>
    Public Function fnGetFoodDivIdx() As Integer
        Return intFoodDivIdx
    End Function
    Public Function fnGetFoodDivName() As String
        Return strFoodDivName
    End Function
    ''' <summary>
    ''' True only when this dialog inserted a new division.
    ''' </summary>
    Public ReadOnly Property fnGetNewTF() As Boolean
        Get
            Return blnInsertTF
        End Get
    End Property
End Class
