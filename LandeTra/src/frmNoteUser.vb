' Searches users by keyword through a stored procedure, lists them with masked IDs, and returns
' the chosen user to the caller of this modal dialog. Load runs the search when the constructor
' was given a keyword. One match is selected and confirmed at once, several move focus to the
' list, and none sends focus back to the keyword box. Selecting a row copies its index, name and
' company title into fields, and the public getters return those values once the dialog has closed
' with OK.
Option Explicit On

Imports Quariza
Imports System.Data.SqlClient

Public Class frmNoteUser
    Inherits frm0ParentsShowDialog

    ''' <summary>
    ''' These three fields keep their defaults of 0 and empty until a row is selected, and the
    ''' getters below return whatever is current.
    ''' </summary>
    Private intUserIdx As Integer = 0
    Private strUserName As String = ""
    Private strCompanyTitle As String = ""

    Private blnFormLoadComplete As Boolean = False

    Private dtDataTable As DataTable
    Private codeItem As MyCode

    ''' <summary>
    ''' 리스트 새로고침
    ''' </summary>
    ''' <param name="lvListItem">VistaListView</param>
    ''' <remarks></remarks>
    Private Sub fnUpdateList(lvListItem As VistaList)
        ' Skips any call made before Load, so no query runs while the form is still being built.
        If Not blnFormLoadComplete Then Exit Sub
        Try
            ' The query is scoped to the current company and the current user's index, with the
            ' keyword box supplying the filter parameter.
            Me.Cursor = Cursors.WaitCursor

            ''***************************************************************************************************
            '' [ 결과 데이터 ]
            dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_User_SELECT_FOR_Note" _
                                                       , New SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                                                       , New SqlParameter("@UserIdx", VAR_USER_Idx) _
                                                       , DF.fnSetTextFromDataRow(Nothing, txtKeyword)
                                                       )


            lvListItem.BeginUpdate()
            lvListItem.Items.Clear()

            If dtDataTable.Rows.Count > 0 Then
                For Each drDataRow As DataRow In dtDataTable.Rows
                    ' Pads the ID before cutting it, so short IDs cannot make Substring throw:
                    ' "ab" becomes "ab***", then "ab*", then "ab******", and "john" becomes
                    ' "joh*****".
                    Dim lvwItem As ListViewItem = lvListItem.Items.Add(((drDataRow("UserID").ToString + "***").Substring(0, 3)) + "*****", 0)
                    lvwItem.UseItemStyleForSubItems = False
                    lvwItem.ImageIndex = 0
                    ' The tag keeps the whole row, so the selection handler can read columns that
                    ' are not displayed.
                    lvwItem.Tag = New MyCode(drDataRow("UserIdx").ToString, drDataRow)
                    lvwItem.SubItems.Add(drDataRow("UserName").ToString)

                    lvwItem = Nothing
                Next
            End If


        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            lvListItem.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try

        If lvListItem.Items.Count > 0 Then
            lvListItem.fnSelectedIndex = 0

            lvListItem.Focus()
        End If
    End Sub

    ''' <summary>
    ''' 입력데이터 검사
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function fnDataVelidate() As Boolean
        Dim blnValidate As Boolean = True

        '사용자 선택확인
        blnValidate = lvList.fnValidListSelect(DF.ValidListItem.DEFAULT, "사용자를")
        If Not blnValidate Then Return False

        Return blnValidate
    End Function

    Sub New(strKeyword As String)

        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        Me.txtKeyword.Text = strKeyword
    End Sub

    Private Sub frmLoad_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Must be set before fnUpdateList runs, or its guard would exit without searching.
            Me.blnFormLoadComplete = True

            If txtKeyword.Text.Length > 0 Then
                Call fnUpdateList(lvList)

                If lvList.Items.Count = 1 Then
                    ' Clearing and then setting the selection makes sure SelectedIndexChanged runs
                    ' and fills the user fields before the automatic confirm reads them.
                    lvList.Items(0).Selected = False
                    lvList.Items(0).Selected = True

                    ' With exactly one match, the dialog confirms it without waiting for the user.
                    Call btnSelect_Click(btnSelect, EventArgs.Empty)
                ElseIf lvList.Items.Count = 0 Then
                    txtKeyword.Focus()
                ElseIf lvList.Items.Count > 1 Then
                    lvList.Items(0).Selected = False
                    lvList.Items(0).Selected = True
                    ' With several matches, the list moves ahead of the search panel in tab order.
                    lvList.TabIndex = 0
                    pnlSearch.TabIndex = 1
                    lvList.Focus()
                End If
            End If

        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    Private Sub txtKeyword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKeyword.KeyDown
        If e.KeyCode = Keys.Down Then
            lvList.Focus()
            ' Pressing Down leaves the keyword box and makes Enter pick the highlighted user.
            Me.AcceptButton = btnSelect
        End If
    End Sub

    Private Sub txtKeyword_Enter(sender As Object, e As EventArgs) Handles txtKeyword.Enter
        ' While the keyword box has focus there is no accept button, so Enter raises evKeyEnter
        ' and searches instead of selecting.
        Me.AcceptButton = Nothing
    End Sub

    Private Sub txtKeyword_Leave(sender As Object, e As EventArgs) Handles txtKeyword.Leave
        Me.AcceptButton = btnSelect
    End Sub

    Private Sub lvList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvList.SelectedIndexChanged
        If DirectCast(sender, ListView).SelectedItems.Count = 0 Then
            ' When nothing is selected the key is cleared, but the user fields keep their earlier
            ' values.
            DirectCast(sender, VistaList).fnCurrentListItemKey = ""

        Else
            Me.AcceptButton = btnSelect
            ' TAG에 담긴 변수에 접근할 수 있다.
            Dim code As MyCode
            code = MyCode.fnCtype(DirectCast(sender, ListView))

            ' 값은 aItem.fnCode 혹은 aItem.get_fnCode 로 접근가능
            ' 키는 aItem.fnText 혹은 aItem.get_fnText 로 접근가능
            DirectCast(sender, VistaList).fnCurrentListItemKey = code.fnText

            intUserIdx = CInt(code.fnCode("UserIdx"))
            strUserName = code.fnCode("UserName").ToString
            strCompanyTitle = code.fnCode("CompanyTitle").ToString

            codeItem = DirectCast(DirectCast(sender, ListView).SelectedItems(0).Tag, MyCode)

            code = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Both the Search button and Enter in the keyword box run the same query.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click, txtKeyword.evKeyEnter
        Call fnUpdateList(lvList)
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click, lvList.DoubleClick
        ' The button is disabled during validation to block repeated clicks, and both branches
        ' turn it back on.
        btnSelect.Enabled = False

        If Not fnDataVelidate() Then
            btnSelect.Enabled = True
        Else
            ' Setting DialogResult closes the dialog, and the caller then reads the getters.
            Me.DialogResult = DialogResult.OK

            btnSelect.Enabled = True
        End If
    End Sub


    Public Function fnGetCompanyTitle() As String
        Return strCompanyTitle
    End Function

    Public Function fnGetUserName() As String
        Return strUserName
    End Function

    Public Function fnGetUserIdx() As Integer
        Return intUserIdx
    End Function

    Public Function fnGetDataRow() As MyCode
        Return codeItem
    End Function


    ''' <summary>
    ''' Ctrl+A jumps to the search box, and Ctrl+S clicks btnOk.
    ''' </summary>
    Private Sub frmNoteUser_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Control = True Then
            Select Case e.KeyCode
                Case Keys.A
                    txtKeyword.Focus()
                Case Keys.S
                    btnOk.PerformClick()
            End Select

        End If
    End Sub

End Class
