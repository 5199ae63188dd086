' A modal pick-list dialog that shows entries of a comma-separated "code;target" string in a grid,
' filters them by a keyword substring, and returns the chosen pair. The constructor stores the
' list and the initial keyword, and the Load handler builds the grid. If exactly one row matches,
' Load selects that row and confirms it at once. The chosen values land in strTarget and strCode,
' which callers read through fnGetTarget and fnGetCode once DialogResult is OK. AcceptButton is
' switched on and off so that Enter in the keyword box runs a search instead of confirming.
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports Quariza


Public Class frmInputList
    Inherits frm1ShowDialogParent


    ''' <summary>
    ''' Holds the target of the last chosen row; while it is empty, fnDataVelidate refuses to close
    ''' the dialog.
    ''' </summary>
    Private strTarget As String = ""
    Private strCode As String = ""
    ''' <summary>
    ''' Entries are separated by commas and each is "code;target", e.g. "A1;Apple,B2;Banana" gives
    ''' two rows; every non-empty entry needs a semicolon.
    ''' </summary>
    Private strList As String = ""

#Region "그리드뷰 값 업데이트 하기 "
    Private Sub fnUpdateList()

        ' Calls made before Load has set the flag do nothing.
        If blnFormLoadComplete = False Then Exit Sub

        Dim idx As Integer = 0

        Try
            Cursor = Cursors.WaitCursor

            ' While this is True, dgvGoods_CurrentCellChanged ignores the cell changes caused by
            ' rebuilding; Finally resets it.
            dgvList.fnDataUpdateTF = True

            dgvList.Rows.Clear()

            Dim strArr() As String
            strArr = strList.Split(",")

            For Each str As String In strArr
                ' Empty pieces, such as one left by a trailing comma, are skipped.
                If str.Length > 0 Then
                    ' The keyword is matched anywhere in the whole entry, code included, so "B"
                    ' keeps "B2;Banana"; an empty keyword keeps every entry.
                    If txtKeyword.Text.Length = 0 OrElse InStr(str, txtKeyword.Text) > 0 Then
                        idx = dgvList.Rows.Add(1)

                        With dgvList.Rows(idx)
                            ' Index 1 after the semicolon is the target and index 0 is the code.
                            .Cells(Target.Index).Value = str.Split(";")(1)
                            .Cells(Code.Index).Value = str.Split(";")(0)
                        End With
                    End If
                End If
            Next

            If dgvList.Rows.Count > 0 Then
                AcceptButton = btnOK
                DF.fnGridViewCellSelect(dgvList, 0, 0)
                dgvList.Focus()
                AcceptButton = btnOK
            Else
                dgvList.Focus()
            End If


        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Text, ex)
        Finally
            dgvList.fnDataUpdateTF = False
            Cursor = Cursors.Default
        End Try


    End Sub
#End Region

#Region "데이터 체크 전송전 "
    Private Function fnDataVelidate() As Boolean
        fnDataVelidate = True

        ' Reads the current row directly because the current-cell handler was suppressed while the
        ' list was built; if no row is current, values from an earlier selection are kept.
        If dgvList.CurrentRow IsNot Nothing Then
            With dgvList.CurrentRow
                strTarget = .Cells(Target.Index).Value.ToString
                strCode = .Cells(Code.Index).Value.ToString
            End With
        End If

        If strTarget.Length = 0 Then
            fnMessageBox(DF.MessageType.SimpleMSG, "입력값을 선택하세요.")
            Return False
        End If


    End Function
#End Region

#Region "생성자 "

    Public Sub New(ByVal List As String, ByVal strKeyword As String)

        ' Visual Studio 디자이너에 필요한 호출입니다.
        InitializeComponent()

        txtKeyword.Text = strKeyword
        strList = List

        blnInsert = intIdx = 0

    End Sub
#End Region

#Region "폼로드 "

    Private Sub frmLoad_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try

            blnFormLoadComplete = True

            fnUpdateList()

            dgvList.Focus()


            If dgvList.Rows.Count = 1 Then

                ' Clearing first makes the next assignment a real change, so the current-cell
                ' handler stores this row even if it was already current.
                dgvList.CurrentCell = Nothing
                dgvList.CurrentCell = dgvList.Rows(0).Cells(Target.Index)

                ' A single match is chosen without user input and the dialog closes.
                btnOK.PerformClick()

            ElseIf dgvList.Rows.Count = 0 Then

                txtKeyword.Focus()


            ElseIf dgvList.Rows.Count > 1 Then

                ' With several matches the grid comes first in tab order.
                dgvList.TabIndex = 0
                pnlSearch.TabIndex = 1

                dgvList.Focus()

            End If

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Text, ex)
        End Try
    End Sub

#End Region

#Region "폼 활성화 "

    Private Sub frmInputList_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try


            If dgvList.Rows.Count > 0 Then
                dgvList.Focus()
            Else
                txtKeyword.SelectAll()
                txtKeyword.Focus()
            End If

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Text, ex)
        Finally

        End Try
    End Sub
#End Region

#Region "입력후 엔터이벤트 전 엔터이벤트 방지 "

    ''' <summary>
    ''' Enter in the keyword box then raises evKeyEnter, which searches, instead of pressing btnOK.
    ''' </summary>
    Private Sub txtKeyword_Enter(sender As Object, e As System.EventArgs) Handles txtKeyword.Enter
        AcceptButton = Nothing
    End Sub

    Private Sub txtKeyword_Leave(sender As Object, e As System.EventArgs) Handles txtKeyword.Leave
        AcceptButton = btnOK
    End Sub

    Private Sub dgvGoods_Enter(sender As Object, e As System.EventArgs) Handles dgvList.Enter
        AcceptButton = btnOK
    End Sub

    ''' <summary>
    ''' Keeps strTarget and strCode in step with the user's row choice outside of rebuilds.
    ''' </summary>
    Private Sub dgvGoods_CurrentCellChanged(sender As Object, e As System.EventArgs) Handles dgvList.CurrentCellChanged
        If dgvList.fnDataUpdateTF Then Exit Sub
        If dgvList.CurrentCell Is Nothing Then Exit Sub

        AcceptButton = btnOK

        '선택 데이터 넣는다 
        With dgvList.CurrentRow
            strTarget = .Cells(Target.Index).Value.ToString
            strCode = .Cells(Code.Index).Value.ToString
        End With

    End Sub

#End Region

#Region "입력에서 검색처리 "

    ''' <summary>
    ''' Clicking Search and pressing Enter in the keyword box both refilter the list from strList.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click, txtKeyword.evKeyEnter
        fnUpdateList()
    End Sub

#End Region

#Region "선택 처리 "
    Private Sub btnOK_Click(sender As Object, e As System.EventArgs) Handles btnOK.Click
        ' Disabled during the click to block a second confirm; it is re-enabled on both the
        ' failing and the succeeding path.
        btnOK.Enabled = False

        If fnDataVelidate() = False Then btnOK.Enabled = True : Exit Sub

        DialogResult = DialogResult.OK

        btnOK.Enabled = True
    End Sub

    Private Sub dgvGoods_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvList.CellMouseDoubleClick
        If fnDataVelidate() = False Then btnOK.Enabled = True : Exit Sub

        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Ctrl+A jumps back to the keyword box, Ctrl+S confirms through btnOK, and a plain Enter
    ''' confirms the current row directly.
    ''' </summary>
    Private Sub dgvGoods_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvList.KeyDown
        If e.Control = True Then

            Select Case e.KeyCode

                Case Keys.A
                    txtKeyword.Focus()

                Case Keys.S
                    btnOK.PerformClick()

            End Select

        Else
            If e.KeyCode = Keys.Enter Then
                If fnDataVelidate() = False Then btnOK.Enabled = True : Exit Sub

                DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Meaningful only after the dialog has closed with DialogResult OK.
    ''' </summary>
    Public Function fnGetTarget() As String
        Return strTarget
    End Function
    Public Function fnGetCode() As String
        Return strCode
    End Function

    ''' <summary>
    ''' Form-level copy of the grid's Ctrl+A and Ctrl+S shortcuts, for when focus is elsewhere.
    ''' </summary>
    Private Sub frmInputList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.Control = True Then

            Select Case e.KeyCode

                Case Keys.A
                    txtKeyword.Focus()

                Case Keys.S
                    btnOK.PerformClick()

            End Select

        End If
    End Sub

End Class
