''' <summary>
''' A popup that filters one column of a VistaList. The user checks that column's distinct values,
''' which come from a shared DataTable whose rows carry ColumnIndex, FiledText, Count and a ViewTF
''' flag. fnUpdateList turns the rows into checkable items, and the OK button writes each item's
''' check state back into ViewTF and then asks the target list to reapply the filter. The sort and
''' reset buttons call the target directly. Every button except search closes the form, and so does
''' losing activation.
''' </summary>
Public Class frmVistaListFilter

    Private lvTarget As VistaList
    Private intColumnIndex As Integer
    Private dtColumnData As DataTable

    ''' <summary>
    ''' Stays False until the first fill finishes, so lvList_ItemCheck ignores the checks set while
    ''' the items are first built.
    ''' </summary>
    Private blnFormLoadedTF As Boolean = False
    ''' <summary>
    ''' True only when the list was built with no keyword, which is the only case where item 0 is
    ''' the select-all row.
    ''' </summary>
    Private blnSelectAllTF As Boolean = False
    ''' <summary>
    ''' Rebuilds the list from this column's rows, which Select sorts by FiledText; an optional
    ''' keyword keeps only the values that contain it.
    ''' </summary>
    Private Sub fnUpdateList(Optional ByVal strKeyword As String = "")
        Dim blnAL As Boolean '(빈값)추가 되었는지
        Dim blnALC As Boolean '(빈값)체크 되었는지
        ' Starts True and turns False if any row of this column has ViewTF False, including rows
        ' the keyword hides.
        Dim blnCL As Boolean = True
        Dim intCount As Integer = 0

        Try
            Me.Cursor = Cursors.WaitCursor
            lvList.BeginUpdate()
            lvList.Items.Clear()
            blnSelectAllTF = (strKeyword.Length = 0)

            If strKeyword.Length = 0 Then
                '(모두선택)
                Dim rows As DataRow() = dtColumnData.Select("ColumnIndex=" & CStr(intColumnIndex), "FiledText")
                ' The select-all count is the sum of every value's Count, so counts 3 and 5 show
                ' 8.
                For Each row As DataRow In rows
                    intCount += row("Count")
                Next
                Dim li As ListViewItem = lvList.Items.Add("(모두선택)", 0)
                li.UseItemStyleForSubItems = False
                li.Tag = New MyCode("(모두선택)", "A", intCount)
                li.ForeColor = Color.OrangeRed
                li.SubItems.Add(DF.fnFormatComma(intCount, 2, False, False)).ForeColor = Color.DodgerBlue
                li = Nothing
            End If
            intCount = 0

            Dim rows2 As DataRow() = dtColumnData.Select("ColumnIndex=" & CStr(intColumnIndex), "FiledText")
            For Each row2 As DataRow In rows2
                If strKeyword.Length = 0 Or InStr(row2("FiledText").ToString, strKeyword) > 0 Then
                    '공백과 검색어
                    If row2("FiledText").ToString.Length = 0 Then
                        blnAL = True
                        blnALC = row2("ViewTF")
                        intCount = row2("Count")
                    Else
                        Dim li As ListViewItem = lvList.Items.Add(row2("FiledText").ToString, 0)
                        li.UseItemStyleForSubItems = False
                        li.Tag = New MyCode(row2("FiledText").ToString, "B", row2("Count"))
                        li.Checked = row2("ViewTF")
                        li.SubItems.Add(DF.fnFormatComma(row2("Count"), 2, False, False)).ForeColor = Color.DodgerBlue
                        li = Nothing
                    End If
                End If
                If row2("ViewTF") = False Then blnCL = False
            Next

            If blnAL Then
                Dim li As ListViewItem = lvList.Items.Add("(필드 값 없음)", 0)
                ' An empty Tag text lets btnOK find the table row whose FiledText is empty.
                li.Tag = New MyCode("", "B", intCount)
                li.ForeColor = Color.OrangeRed
                li.Checked = blnALC
                li.SubItems.Add(DF.fnFormatComma(intCount, 2, False, False)).ForeColor = Color.DodgerBlue
                li = Nothing
            End If

            ' The select-all item is checked only when no value of the column is hidden.
            If strKeyword.Length = 0 Then lvList.Items.Item(0).Checked = blnCL

            '모두선택 체크 확인
            btnInit.Enabled = Not blnCL

            lvList.EndUpdate()
            blnFormLoadedTF = True
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub frmVistaListFilter_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        '취소
        Me.Close()
    End Sub

    ''' <summary>
    ''' Looks up each item by the pair (column index, item text) and copies its check state into
    ''' ViewTF; an item with no matching row, such as select-all, writes nothing.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        '확인
        Dim dtRowKey(1) As Object
        dtRowKey(0) = 0
        dtRowKey(1) = ""

        '순서대로 돌고
        For Each ListViewItem As ListViewItem In lvList.Items
            dtRowKey(0) = intColumnIndex
            dtRowKey(1) = MyCode.fnCtype(ListViewItem.Tag).fnText
            If dtColumnData.Rows.Contains(dtRowKey) Then
                '가지고 온 데이터 순서대로 업데이트
                dtColumnData.Rows.Find(dtRowKey).Item("ViewTF") = ListViewItem.Checked
            End If
        Next

        ''레포트 새로고침
        lvTarget.fnSetFilter(intColumnIndex)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both sort buttons make the same call and differ only in the last argument.
    ''' </summary>
    Private Sub btnOrderDownToUp_Click(sender As Object, e As EventArgs) Handles btnOrderDownToUp.Click
        '역순
        lvTarget.fnSortByColumnIndex(intColumnIndex, False, True)
        Me.Close()
    End Sub

    Private Sub btnOrderUpToDown_Click(sender As Object, e As EventArgs) Handles btnOrderUpToDown.Click
        '내림차순
        lvTarget.fnSortByColumnIndex(intColumnIndex, False, False)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Passes -1 rather than this column's index.
    ''' </summary>
    Private Sub btnInit_Click(sender As Object, e As EventArgs) Handles btnInit.Click
        '초기화
        lvTarget.fnSetFilter(-1)
        Me.Close()
    End Sub

    ''' <summary>
    ''' The table is held by reference, so btnOK's edits land in the caller's DataTable.
    ''' </summary>
    Public Sub New(ByVal Tartget As VistaList, ByVal ColumnIndex As Integer, ByVal ColumnData As DataTable)
        InitializeComponent()
        lvTarget = Tartget
        intColumnIndex = ColumnIndex
        dtColumnData = ColumnData
    End Sub


    Private Sub frmVistaListFilter_Load(sender As Object, e As EventArgs) Handles Me.Load
        fnUpdateList()
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the state changes, so CurrentValue is the old state; unchecking
    ''' select-all clears every other item and checking it sets them all.
    ''' </summary>
    Private Sub lvList_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles lvList.ItemCheck
        If blnFormLoadedTF = False Then Exit Sub
        If e.Index = 0 AndAlso blnSelectAllTF Then
            lvList.BeginUpdate()
            ' Starts at 1 so that the select-all row itself is skipped.
            For I As Integer = 1 To lvList.Items.Count - 1 Step 1
                If e.CurrentValue = CheckState.Checked Then
                    lvList.Items.Item(I).Checked = False
                Else
                    lvList.Items.Item(I).Checked = True
                End If
            Next
            lvList.EndUpdate()
        End If
    End Sub

    Dim blnSizeTF As Boolean = False
    Private Sub lbl_MouseDown(sender As Object, e As MouseEventArgs) Handles lbl.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then blnSizeTF = True
    End Sub
    Private Sub lbl_MouseUp(sender As Object, e As MouseEventArgs) Handles lbl.MouseUp
        blnSizeTF = False
    End Sub
    Private Sub lbl_MouseLeave(sender As Object, e As EventArgs) Handles lbl.MouseLeave
        blnSizeTF = False
    End Sub
    Private Sub lbl_MouseMove(sender As Object, e As MouseEventArgs) Handles lbl.MouseMove
        ' While dragging, the height is the cursor's screen Y minus the form's top; a form top of
        ' 200 and a cursor at 560 give 360.
        If blnSizeTF Then Me.Size = New System.Drawing.Size(Me.Size.Width, Cursor.Position.Y - Me.Location.Y)
    End Sub

    Private Sub lvList_Resize(sender As Object, e As EventArgs) Handles lvList.Resize
        ' Leaves 75 pixels of the list width for the count column.
        ch1.Width = lvList.Width - 75
    End Sub

    ''' <summary>
    ''' Pressing Enter in the keyword box, through evKeyEnter, searches like the button does.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click, txtKeyword.evKeyEnter
        fnUpdateList(txtKeyword.Text)
    End Sub

    ''' <summary>
    ''' Clears AcceptButton while typing so that Enter does not also press OK; the Leave handler
    ''' restores it.
    ''' </summary>
    Private Sub txtKeyword_Enter(sender As Object, e As EventArgs) Handles txtKeyword.Enter
        Me.AcceptButton = Nothing
    End Sub

    Private Sub txtKeyword_Leave(sender As Object, e As EventArgs) Handles txtKeyword.Leave
        Me.AcceptButton = btnOK
    End Sub
End Class
