' Shows a dialog for searching member companies by keyword and handing the chosen one back to the
' caller. fnUpdateList runs the USP_Member_Agency_SELECT procedure and fills lvList, storing each
' row as a MyCode in the item's Tag. Selecting an item copies its MemberIdx, CompanyNickName and
' MyCode into fields, and the public getters return those fields once the dialog closes with OK.
' Searches do nothing until the Load handler sets blnFormLoadComplete.
Imports Quariza

Public Class frmMemberSearch
    ''' <summary>
    ''' Only lvList_SelectedIndexChanged sets these three fields, so they stay 0, "" and Nothing if
    ''' no row was ever selected.
    ''' </summary>
    Private intMemberIdx As Integer = 0
    Private strCompanyNickName As String = ""
    Dim codeMember As MyCode
    Private Sub fnUpdateList(lvListItem As VistaList)
        '받아온 리스트를 구성
        If blnFormLoadComplete = False Then Exit Sub
        Dim intSelectedIndex As Integer = -1
        Try
            Cursor = Cursors.WaitCursor
            Dim spParams As New List(Of SqlClient.SqlParameter)
            spParams.Add(New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY))
            spParams.Add(New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx))
            ' @Process gets an empty string when chkUseTF is checked and "A" when it is not.
            spParams.Add(New SqlClient.SqlParameter("@Process", IIf(chkUseTF.Checked, "", "A")))
            spParams.Add(New SqlClient.SqlParameter("@Keyword", txtKeyword.Text))
            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Member_Agency_SELECT", spParams.ToArray)
            ' BeginUpdate is paired with the EndUpdate in Finally, so the list starts repainting
            ' again even when the query throws.
            lvListItem.BeginUpdate()
            lvListItem.Items.Clear()
            If dtDataTable.Rows.Count > 0 Then
                For Each drRow As DataRow In dtDataTable.Rows
                    Dim liListItem As ListViewItem = lvListItem.Items.Add(drRow("CompanyNickName").ToString, 0)
                    liListItem.UseItemStyleForSubItems = False
                    liListItem.ImageIndex = 0
                    ' The whole row is kept in the Tag, and SelectedIndexChanged reads MemberIdx
                    ' and CompanyNickName back from it through MyCode.fnCtype.
                    liListItem.Tag = New MyCode("", drRow)
                    '대표전화
                    liListItem.SubItems.Add(DF.fnFormatPhoneNumber(drRow("RepresentTel").ToString, True, False))
                    '담당자
                    liListItem.SubItems.Add(drRow("MemberName").ToString)
                    '휴대전화
                    liListItem.SubItems.Add(DF.fnFormatPhoneNumber(drRow("Mobile").ToString, True, False))
                    '주소
                    liListItem.SubItems.Add((drRow("Address1").ToString.Trim & " " & drRow("Address2").ToString.Trim).Trim)
                    '상태
                    liListItem.SubItems.Add(drRow("ProcessText").ToString).ForeColor = Drawing.Color.FromArgb(CInt(drRow("ProcessColor")))
                    liListItem = Nothing
                Next
            End If
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally
            lvListItem.EndUpdate()
            Cursor = Cursors.Default
        End Try
        ' This runs after the Try block, even if the query failed, and selects the first row when
        ' any rows were loaded.
        If lvListItem.Items.Count > 0 Then
            lvListItem.fnSelectedIndex = 0
            lvListItem.Focus()
        End If
    End Sub
    Private Function fnDataVelidate() As Boolean
        Dim blnOK As Boolean = True
        ' Fails when lvList has no selected item; "회사를" is the text passed to fnValidListSelect.
        blnOK = lvList.fnValidListSelect(DF.ValidListItem.선택, "회사를")
        If blnOK = False Then Return False
        Return blnOK
    End Function
    Public Sub New(ByVal strKeyword As String)

        ' 이 호출은 Windows Form 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        txtKeyword.Text = strKeyword
        blnInsert = intIdx = 0
    End Sub
    Private Sub frmLoad_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            blnFormLoadComplete = True
            If txtKeyword.Text.Length > 0 Then
                fnUpdateList(lvList)
                ' For an exact single match, the item is deselected and then reselected so that
                ' SelectedIndexChanged fires and fills the fields before the automatic Select
                ' click closes the dialog.
                If lvList.Items.Count = 1 Then
                    lvList.Items(0).Selected = False
                    lvList.Items(0).Selected = True
                    btnSelect.PerformClick()
                ElseIf lvList.Items.Count = 0 Then
                    txtKeyword.Focus()
                ElseIf lvList.Items.Count > 1 Then
                    ' With several matches, the tab order is changed so the list comes before the
                    ' search panel.
                    lvList.TabIndex = 0
                    pnlSearch.TabIndex = 1
                    lvList.Focus()
                End If
            Else
                txtKeyword.Focus()
            End If
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        End Try
    End Sub
    Private Sub txtKeyword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKeyword.KeyDown
        If e.KeyCode = Keys.Down Then
            lvList.Focus()
        End If
    End Sub
    Private Sub txtKeyword_Enter(sender As Object, e As EventArgs) Handles txtKeyword.Enter
        ' While the keyword box has focus, AcceptButton is cleared so that Enter raises evKeyEnter
        ' and starts a search instead of clicking btnSelect.
        AcceptButton = Nothing
    End Sub
    Private Sub txtKeyword_Leave(sender As Object, e As EventArgs) Handles txtKeyword.Leave
        AcceptButton = btnSelect
    End Sub
    Private Sub frmMemberSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.A
                    txtKeyword.Focus()
                Case Keys.S
                    btnOK.PerformClick()
            End Select
        End If
    End Sub
    Private Sub lvList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvList.SelectedIndexChanged
        ' Deselection also raises this event; returning early keeps the values from the last
        ' selected row.
        If CType(sender, ListView).SelectedItems.Count = 0 Then Exit Sub
        Try
            With MyCode.fnCtype(lvList)
                intMemberIdx = CInt(.fnCode("MemberIdx"))
                strCompanyNickName = .fnCode("CompanyNickName").ToString
            End With
            codeMember = MyCode.fnCtype(lvList)
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click, txtKeyword.evKeyEnter
        fnUpdateList(lvList)
    End Sub
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click, lvList.DoubleClick
        ' Disabling the button keeps a double-click or repeated Enter from running validation
        ' twice while one run is still in progress.
        btnSelect.Enabled = False
        If fnDataVelidate() = False Then
            btnSelect.Enabled = True
            Exit Sub
        End If
        ' Setting DialogResult closes the modal dialog, and the caller then reads the getters.
        Me.DialogResult = DialogResult.OK
        btnSelect.Enabled = True
    End Sub
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim frmPopup As New frmMemberRegPopup(0)
        ' The registration popup opens with the current keyword already filled in as the company
        ' nickname.
        frmPopup.txtCompanyNickname.Text = txtKeyword.Text
        If frmPopup.ShowDialog() = Windows.Forms.DialogResult.OK Then
            fnUpdateList(lvList)
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        frmPopup.Dispose()
    End Sub
    Private Sub btnModify_Click(sender As Object, e As EventArgs) Handles btnModify.Click
        If lvList.fnValidListSelect(DF.ValidListItem.선택) = False Then Exit Sub
        ' btnAdd passes 0, while this passes the selected row's MemberIdx taken from the last
        ' selection.
        Dim frmPopup As New frmMemberRegPopup(intMemberIdx)
        If frmPopup.ShowDialog() = Windows.Forms.DialogResult.OK Then
            fnUpdateList(lvList)
        End If
        frmPopup.Dispose()
    End Sub
    ''' <summary>
    ''' 거래처 닉네임 반환
    ''' </summary>
    Public Function fnGetCompanyNickName() As String
        Return strCompanyNickName
    End Function
    ''' <summary>
    ''' 코드 반환
    ''' </summary>
    Public Function fnGetMemberIdx() As Integer
        Return intMemberIdx
    End Function
    ''' <summary>
    ''' Returns the MyCode for the selected row, which holds the full result row.
    ''' </summary>
    Public Function fnGetMember() As MyCode
        Return codeMember
    End Function
End Class
