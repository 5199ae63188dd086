' A modal dialog that searches money accounts by keyword through a stored procedure and hands the
' chosen account's index and name back to the caller. A keyword passed to the constructor runs a
' search as soon as the form loads. Later searches run from the search button or from the keyword
' box's evKeyEnter event. Moving through the grid, OK, double-click and Enter all copy the current
' row's AccountIdx and AccountName into the fields. AcceptButton is cleared while the keyword box
' has focus, so Enter searches instead of closing the dialog.
Imports Quariza

Public Class frmAccountNameSearch
    Inherits frm1ShowDialogParent
    ''' <summary>
    ''' Zero means no account is chosen. fnDataVelidate rejects zero, and each search resets the
    ''' index to zero.
    ''' </summary>
    Private intAccountIdx As Integer = 0
    Private strAccountName As String = ""

    Private Sub fnUpdateList()
        ' Skips searches fired before Load sets blnFormLoadComplete, such as those raised while
        ' the constructor fills txtKeyword.
        If Not blnFormLoadComplete Then Exit Sub
        Dim row As DataGridViewRow
        Dim rowIndex As Integer = 0
        Try
            Cursor = Cursors.WaitCursor
            dgvList.Rows.Clear()
            ' Resetting the index before the query means an empty result cannot be confirmed with
            ' a stale selection. strAccountName keeps its old text.
            intAccountIdx = 0
            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Money_Account_SELECT_FOR_SearchOrder" _
                        , New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                        , New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx) _
                        , New SqlClient.SqlParameter("@Keyword", txtKeyword.Text) _
                        )
            If dtDataTable.Rows.Count > 0 Then
                For Each dr As DataRow In dtDataTable.Rows
                    rowIndex = dgvList.Rows.Add(1)
                    row = dgvList.Rows(rowIndex)
                    ' Cells are matched to result columns by DataPropertyName. A grid column with
                    ' no matching result column stays blank.
                    For Each col As DataGridViewColumn In dgvList.Columns
                        Dim colIndex As Integer = col.Index
                        If dtDataTable.Columns.Contains(col.DataPropertyName) Then
                            ' Right-aligned columns holding a numeric value go through
                            ' fnFormatComma. Every other value is stored as plain text.
                            If dgvList.Columns(col.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight AndAlso IsNumeric(dr(col.DataPropertyName)) Then
                                row.Cells(col.Index).Value = fnFormatComma(CStr(dr(col.DataPropertyName)), 2, False, False)
                            Else
                                row.Cells(col.Index).Value = dr(col.DataPropertyName).ToString
                            End If
                        End If
                    Next
                    row = Nothing
                Next
            End If

            ' When there are results, the first cell is selected and the grid gets focus, so Enter
            ' confirms the selection. Otherwise the user goes back to the keyword.
            If dgvList.Rows.Count > 0 Then
                AcceptButton = btnOK
                fnGridViewCellSelect(dgvList, 0, 0)
                dgvList.Focus()
                AcceptButton = btnOK
            Else
                txtKeyword.Focus()
            End If
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Function fnDataVelidate() As Boolean
        Dim blnResult As Boolean = True
        ' With no current row, the values stored by the last cell change are checked instead.
        If dgvList.CurrentRow IsNot Nothing Then
            With dgvList.CurrentRow
                intAccountIdx = CInt(.Cells("AccountIdx").Value)
                strAccountName = CStr(.Cells("AccountName").Value)
            End With
        End If
        If intAccountIdx = 0 Then
            fnMessageBox(DF.MessageType.Warning, "상품을 선택하세요.")
            Return False
        Else
            Return blnResult
        End If

    End Function

    Public Sub New(ByVal strKeyword As String)
        ' 이 호출은 디자이너와 함께 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        txtKeyword.Text = strKeyword
        blnInsert = (intIdx = 0)
    End Sub

    Private Sub frmLoad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgvList.fnInitListViewColumnSize("")
        Try
            blnFormLoadComplete = True

            ' An empty keyword leaves the grid empty until the user searches.
            If txtKeyword.Text.Length > 0 Then
                fnUpdateList()
                dgvList.Focus()
            End If
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    Private Sub frmAccountNameSearch_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            If dgvList.Rows.Count > 0 Then
                dgvList.Focus()
            Else
                ' Selecting the keyword lets the user type over it when the dialog regains focus
                ' with no results.
                txtKeyword.SelectAll()
                txtKeyword.Focus()
            End If
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally

        End Try
    End Sub

    Private Sub txtKeyword_Enter(sender As Object, e As EventArgs) Handles txtKeyword.Enter
        ' Without an accept button, Enter reaches the keyword box and starts a search instead of
        ' pressing OK.
        AcceptButton = Nothing
    End Sub

    Private Sub txtKeyword_Leave(sender As Object, e As EventArgs) Handles txtKeyword.Leave
        AcceptButton = btnOK
    End Sub

    Private Sub dgvGoods_Enter(sender As Object, e As EventArgs) Handles dgvList.Enter
        AcceptButton = btnOK
    End Sub

    Private Sub dgvGoods_CurrentCellChanged(sender As Object, e As EventArgs) Handles dgvList.CurrentCellChanged
        ' Ignores cell changes while dgvList.fnDataUpdateTF is set. It also ignores the change to
        ' no current cell that clearing the rows causes.
        If dgvList.fnDataUpdateTF Then Exit Sub
        If dgvList.CurrentCell Is Nothing Then Exit Sub
        AcceptButton = btnOK
        With dgvList.CurrentRow
            intAccountIdx = CInt(.Cells("AccountIdx").Value)
            strAccountName = CStr(.Cells("AccountName").Value)
        End With
    End Sub

    Private Sub txtKeyword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKeyword.KeyDown
        ' The arrow keys hand focus to the results, where Enter confirms the selection.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            dgvList.Focus()
            AcceptButton = btnOK
        End If
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click, txtKeyword.evKeyEnter
        fnUpdateList()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' OK is disabled during validation to block repeated clicks. It is re-enabled on both the
        ' failing and the passing path.
        btnOK.Enabled = False
        If fnDataVelidate() = False Then btnOK.Enabled = True : Exit Sub
        ' Setting DialogResult closes the modal dialog, and the caller then reads the getters.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        btnOK.Enabled = True
    End Sub

    Private Sub dgvGoods_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvList.CellMouseDoubleClick
        ' Double-click and Enter in the grid use the same validation as OK.
        If fnDataVelidate() = False Then btnOK.Enabled = True : Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dgvGoods_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvList.KeyDown
        If e.KeyCode = Keys.Enter Then
            If fnDataVelidate() = False Then btnOK.Enabled = True : Exit Sub
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    ''' <summary>
    ''' Returns the last row recorded by a cell change or by validation.
    ''' </summary>
    Public Function fnGetAccountName() As String
        Return strAccountName
    End Function
    Public Function fnGetAccountIdx() As Integer
        Return intAccountIdx
    End Function

    Private Sub frmAccountNameSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            ' Ctrl+S goes through PerformClick, so the OK validation still runs.
            If e.KeyCode = Keys.A Then txtKeyword.Focus()
            If e.KeyCode = Keys.S Then btnOK.PerformClick()
        End If
    End Sub
End Class
