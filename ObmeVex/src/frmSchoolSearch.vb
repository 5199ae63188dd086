Imports System.Data.SqlClient

''' <summary>
''' School search for sign-up: lists the schools whose name holds the keyword
''' (PJ_PublicServiceDB..USP_School_SELECT_FOR_Search on the vitamin connection); OK hands back the
''' chosen row's title, school and address indexes.
''' </summary>
Public Class frmSchoolSearch

    ''' <summary>
    ''' All three fields keep their defaults until OK succeeds, so callers should read the
    ''' properties only after the dialog returns DialogResult.OK.
    ''' </summary>
    Private strSchoolTitle As String = ""
    Private intAddressIdx As Integer = 0
    Private intSchoolIdx As Integer = 0

    Public Sub New(ByVal strKeyword As String)
        InitializeComponent()
        ' Only the box is filled here; the first search waits for the Shown handler, once the form
        ' is visible.
        txtKeyword.Text = strKeyword
    End Sub

    Public ReadOnly Property fnGetSchoolTitle As String
        Get
            Return strSchoolTitle
        End Get
    End Property

    Public ReadOnly Property fnGetAddressIdx As Integer
        Get
            Return intAddressIdx
        End Get
    End Property

    Public ReadOnly Property fnGetSchoolIdx As Integer
        Get
            Return intSchoolIdx
        End Get
    End Property

    Private Sub frmSchoolSearch_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' An empty keyword opens with an empty list, and the user must press Search or Enter.
        If txtKeyword.Text.Length > 0 Then fnUpdateList()
        txtKeyword.Focus()
    End Sub

    Private Sub fnUpdateList()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Only the designer's columns are shown; other columns in the result are not added.
            dgvList.AutoGenerateColumns = False
            dgvList.DataSource = fnGetExecProcSELECTVitamin(Me.Text, "PJ_PublicServiceDB..USP_School_SELECT_FOR_Search",
                                                            New SqlParameter("@Keyword", txtKeyword.Text.Trim))
        Catch ex As Exception
            ' The call fails before DataSource is assigned, so the previous list stays on screen.
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        fnUpdateList()
    End Sub

    Private Sub txtKeyword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKeyword.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key press stops Enter from being processed further once the search
            ' starts.
            e.SuppressKeyPress = True
            fnUpdateList()
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If dgvList.CurrentRow Is Nothing Then
            MsgBox("학교를 선택하세요.", MsgBoxStyle.Exclamation, VAR_PROGRAM_TITLE)
            Exit Sub
        End If
        With dgvList.CurrentRow
            strSchoolTitle = .Cells(SchoolTitle.Index).Value.ToString
            ' Both index cells are converted to Integer on assignment, so they must hold numeric
            ' values.
            intSchoolIdx = .Cells(SchoolIdx.Index).Value
            intAddressIdx = .Cells(AddressIdx.Index).Value
        End With
        ' Setting DialogResult closes a dialog shown with ShowDialog and hands back OK.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub dgvList_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvList.CellDoubleClick
        ' Header double-clicks have RowIndex -1 and are ignored; cell double-clicks go through
        ' OK's checks.
        If e.RowIndex >= 0 Then btnOK.PerformClick()
    End Sub
End Class
