''' <summary>
''' A drop-down filter for one column of a VistaGrid: it lists that column's rows from a shared
''' DataTable (keyed by column index and value text, with FilterTF, ViewTF, Count and KeywordTF
''' fields) as checkable items with counts. The constructor stores the grid, column and table, and
''' Load fills the list. OK writes each item's check state back into ViewTF and asks the grid to
''' refilter the column. Init marks the listed values visible and calls the grid with -1, while the
''' sort buttons hand sorting to the grid. Each of these actions, Cancel, or losing activation
''' closes the form.
''' </summary>
Public Class frmVistaGridFilter
    Dim dgvTarget As VistaGrid
    Dim intColumnIndex As Integer
    Dim dtColumnData As DataTable
    ''' <summary>
    ''' Stays False until the first fill ends, so ItemCheck ignores the checks set while items are
    ''' built.
    ''' </summary>
    Dim blnFormLoadedTF As Boolean = False
    ''' <summary>
    ''' True only while the left button is held on the resize label; MouseMove then changes the form
    ''' height.
    ''' </summary>
    Dim blnSizeTF As Boolean = False

    ''' <summary>
    ''' 리스트 컬럼 정보
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub fnUpdateList(Optional ByVal strKeyword As String = "")

        Dim FieldIsNull As Boolean = False
        Dim FieldIsNullViewTF As Boolean = False
        ' Starts True and turns False if any row of the column has ViewTF False, whether or not it
        ' matched the keyword; it sets the header's check.
        Dim CheckAll As Boolean = True
        Dim FieldNullCount As Integer = 0
        Try

            lvList.BeginUpdate()

            lvList.Items.Clear()
            ' The select-all header is added only when there is no keyword. Its count is the sum
            ' over all filterable rows, so counts 3, 5 and 2 give 10.
            If strKeyword.Length = 0 Then
                Dim TopDatas As DataRow() = dtColumnData.Select("ColumnIndex=" & intColumnIndex & " AND FilterTF=True", "FiledText")
                For Each Row In TopDatas
                    FieldNullCount += Row("Count")
                Next
                Dim TopItem As ListViewItem = lvList.Items.Add("(모두선택)", 0)
                TopItem.UseItemStyleForSubItems = False
                TopItem.Tag = New MyCode("(모두선택)", "A", FieldNullCount)
                TopItem.SubItems.Add(DF.fnFormatComma(FieldNullCount, 2, False, False)).ForeColor = Color.DodgerBlue
                TopItem = Nothing
            End If

            ' Reused from here on to hold the count of the row with empty text.
            FieldNullCount = 0
            Dim ListDatas As DataRow() = dtColumnData.Select("ColumnIndex=" & intColumnIndex & " AND FilterTF=True", "FiledText")
            For Each Row In ListDatas
                ' InStr is 1-based, so any result above 0 means the keyword occurs in the value.
                If strKeyword.Length = 0 Or InStr(Row("FiledText").ToString, strKeyword) > 0 Then
                    ' The row with empty text is held back so its item is added after all the
                    ' sorted values.
                    If Row("FiledText").ToString.Length = 0 Then
                        FieldIsNull = True
                        FieldIsNullViewTF = Row("ViewTF")
                        FieldNullCount = Row("Count")
                    Else
                        Dim Item As ListViewItem = lvList.Items.Add(Row("FiledText").ToString, 0)
                        Item.UseItemStyleForSubItems = False
                        Item.Tag = New MyCode(Row("FiledText").ToString, "B", Row("Count"))
                        Item.Checked = Row("ViewTF")
                        Item.SubItems.Add(DF.fnFormatComma(Row("Count"), 2, False, False)).ForeColor = Color.DodgerBlue
                        ' Marks matched rows; nothing in this method clears the mark.
                        Row("KeywordTF") = True

                        Item = Nothing
                    End If

                End If
                If Row("ViewTF") = False Then
                    CheckAll = False
                End If
            Next
            If FieldIsNull Then
                Dim Item As ListViewItem = lvList.Items.Add("(필드 값 없음)", 0)
                ' Tag text is empty, so OK and Init look up the key (column, "") for this item.
                Item.Tag = New MyCode("", "B", FieldNullCount)
                Item.Checked = FieldIsNullViewTF
                Item.SubItems.Add(DF.fnFormatComma(FieldNullCount, 2, False, False)).ForeColor = Color.DodgerBlue

                Item = Nothing
            End If


            ' Set before blnFormLoadedTF turns True on first load, so this check does not spread
            ' to the other items.
            If strKeyword.Length = 0 AndAlso lvList.Items.Count > 0 Then
                lvList.Items(0).Checked = CheckAll
            End If

            btnInit.Enabled = True

            lvList.EndUpdate()
            blnFormLoadedTF = True

        Catch ex As Exception

        Finally

        End Try
    End Sub

    Sub New(ByVal Tartget As VistaGrid, ByVal ColumnIndex As Integer, ByVal ColumnData As DataTable)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        dgvTarget = Tartget
        intColumnIndex = ColumnIndex
        dtColumnData = ColumnData
    End Sub


    Private Sub frmVistaGridFilter_Deactivate(sender As Object, e As System.EventArgs) Handles Me.Deactivate
        Me.Close()
    End Sub
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Dim PrimaryKey(1) As Object
        '-> 컬럼 선택 자료 전체 False 변경

        PrimaryKey(0) = 0
        PrimaryKey(1) = ""
        ' Every row of the column is hidden first, so rows not shown in the list end up hidden
        ' after OK, for example when a keyword search left them out.
        Dim Datas As DataRow() = dtColumnData.Select("ColumnIndex=" & intColumnIndex)
        For Each Row In Datas
            Row("ViewTF") = False
        Next

        For Each Item As ListViewItem In lvList.Items
            PrimaryKey(0) = intColumnIndex
            PrimaryKey(1) = MyCode.fnCtype(Item.Tag).fnText
            ' Contains and Find take the two-value key (column index, value text). The header item
            ' is looked up by its own text and changes a row only if the table holds that exact
            ' value.
            If dtColumnData.Rows.Contains(PrimaryKey) Then
                dtColumnData.Rows.Find(PrimaryKey)("ViewTF") = Item.Checked
            End If
        Next
        dgvTarget.fnSetFilter(intColumnIndex)
        Me.Close()
    End Sub

    Private Sub btnOrderDownToUp_Click(sender As System.Object, e As System.EventArgs) Handles btnOrderDownToUp.Click
        dgvTarget.fnSortByColumnIndex(intColumnIndex, False, True)
        Me.Close()
    End Sub

    Private Sub btnOrderUpToDown_Click(sender As System.Object, e As System.EventArgs) Handles btnOrderUpToDown.Click
        dgvTarget.fnSortByColumnIndex(intColumnIndex, False, False)
        Me.Close()
    End Sub

    Private Sub btnInit_Click(sender As System.Object, e As System.EventArgs) Handles btnInit.Click
        Dim PrimaryKey(1) As Object

        PrimaryKey(0) = 0
        PrimaryKey(1) = ""
        ' Only listed items are reset. Passing -1 to the grid is the reset case, unlike OK, which
        ' passes the column index.
        For Each Item As ListViewItem In lvList.Items
            PrimaryKey(0) = intColumnIndex
            PrimaryKey(1) = MyCode.fnCtype(Item.Tag).fnText
            If dtColumnData.Rows.Contains(PrimaryKey) Then
                dtColumnData.Rows.Find(PrimaryKey)("ViewTF") = True
            End If
        Next
        dgvTarget.fnSetFilter(-1)
        Me.Close()
    End Sub

    Private Sub frmVistaGridFilter_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        fnUpdateList()
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the change, so e.CurrentValue is the old state. Unchecking a checked
    ''' header clears every other item, and any other header change checks them all. Checking a
    ''' single value does not update the header.
    ''' </summary>
    Private Sub lvList_ItemCheck(sender As Object, e As System.Windows.Forms.ItemCheckEventArgs) Handles lvList.ItemCheck
        If blnFormLoadedTF = False Then Exit Sub
        ' The text test is needed because a keyword search builds the list without a header, and
        ' item 0 is then a real value.
        If e.Index = 0 AndAlso lvList.Items(0).Text = "(모두선택)" Then
            lvList.BeginUpdate()
            For Index As Integer = 1 To lvList.Items.Count - 1
                If e.CurrentValue = CheckState.Checked Then
                    lvList.Items(Index).Checked = False
                Else
                    lvList.Items(Index).Checked = True
                End If
            Next
            lvList.EndUpdate()
        End If
    End Sub


    Private Sub lbl_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lbl.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            blnSizeTF = True
        End If
    End Sub

    Private Sub lbl_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lbl.MouseUp
        blnSizeTF = False
    End Sub

    Private Sub lbl_MouseLeave(sender As Object, e As System.EventArgs) Handles lbl.MouseLeave
        blnSizeTF = False
    End Sub

    Private Sub lbl_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lbl.MouseMove
        If blnSizeTF Then
            ' The new height is the cursor's screen Y minus the form's top edge. The width is
            ' kept.
            Me.Size = New System.Drawing.Size(Me.Size.Width, Cursor.Position.Y - Me.Location.Y)
        End If
    End Sub

    Private Sub lvList_Resize(sender As Object, e As System.EventArgs) Handles lvList.Resize
        ' The first column fills the list width except for 75 pixels left for the rest.
        ch1.Width = lvList.Width - 75
    End Sub


    ''' <summary>
    ''' Pressing Enter in the keyword box also runs the search through its evKeyEnter event.
    ''' </summary>
    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click, txtKeyword.evKeyEnter
        fnUpdateList(txtKeyword.Text)
    End Sub

    Private Sub txtKeyword_Enter(sender As Object, e As System.EventArgs) Handles txtKeyword.Enter
        ' Enter in the keyword box should search, so AcceptButton is cleared while the box has
        ' focus, and OK is not triggered.
        Me.AcceptButton = Nothing
    End Sub

    Private Sub txtKeyword_Leave(sender As Object, e As System.EventArgs) Handles txtKeyword.Leave
        Me.AcceptButton = Me.btnOK
    End Sub

    Private Sub btnSearch_Click_1(sender As System.Object, e As System.EventArgs)
        fnUpdateList(txtKeyword.Text)
    End Sub


End Class
