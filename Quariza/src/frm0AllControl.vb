
' A form that sets up a question grid, pastes tab-separated clipboard text into it, blanks cells
' on Delete or Backspace, reads a chosen text file and opens a map view. Both grids, VistaGrid1
' and dgvList, share the same edit, key and row-removal handlers, so each handler works on
' whichever grid raised the event. Column setup must run before a paste, because the paste only
' writes into columns the grid already has.
Partial Public Class frm0AllControl
    Inherits System.Windows.Forms.Form

    Public WithEvents Button23 As System.Windows.Forms.Button
    Public WithEvents btnExcel As System.Windows.Forms.Button
    Public WithEvents Button24 As System.Windows.Forms.Button
    Public WithEvents Button25 As System.Windows.Forms.Button
    Public WithEvents Button26 As System.Windows.Forms.Button
    Public WithEvents imgList16_16 As System.Windows.Forms.ImageList

    Private Sub btnZip_Click(sender As System.Object, e As System.EventArgs) Handles btnZip.Click

    End Sub

    Private Sub VistaButton4_Click(sender As System.Object, e As System.EventArgs) Handles btnInitGrid.Click
        Call fnInitGridView()

    End Sub

    ''' <summary>
    ''' Adds three text columns keyed ItemText, QstText and QstIdx. QstIdx gets an empty header and
    ''' 0 in the slot where the other two get 100 and 200.
    ''' </summary>
    Private Sub fnInitGridView()
        dgvList.fnColumnsAddTextBox("ItemText", "검사항목", 100, DataGridViewContentAlignment.MiddleLeft, VistaGrid.Format.Nomal, True, 1000, 20, DataGridViewAutoSizeColumnMode.NotSet, DataGridViewColumnSortMode.Automatic, 100)
        dgvList.fnColumnsAddTextBox("QstText", "문항", 200, DataGridViewContentAlignment.MiddleLeft, VistaGrid.Format.Nomal, True, 1000, 20, DataGridViewAutoSizeColumnMode.NotSet, DataGridViewColumnSortMode.Automatic, 100)
        dgvList.fnColumnsAddTextBox("QstIdx", "", 0, DataGridViewContentAlignment.MiddleCenter, VistaGrid.Format.Nomal, True, 1000, 20, DataGridViewAutoSizeColumnMode.NotSet, DataGridViewColumnSortMode.Automatic, 100)
    End Sub

    ''' <summary>
    ''' The same handler serves both grids, so e.ColumnIndex refers to the grid that raised the
    ''' event.
    ''' </summary>
    Private Sub dgvList_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles VistaGrid1.CellEndEdit, dgvList.CellEndEdit
        Dim dt_DanjangList As New DataTable
        Select Case e.ColumnIndex
            Case 0, 1

            Case 4

        End Select
    End Sub

    Private Sub dgvList_CellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles VistaGrid1.CellBeginEdit, dgvList.CellBeginEdit
        Select Case e.ColumnIndex
            Case 0, 1

        End Select
    End Sub

    Private Sub dgvList_RowsRemoved(sender As Object, e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles VistaGrid1.RowsRemoved, dgvList.RowsRemoved
    End Sub

    ''' <summary>
    ''' The grid is taken from sender, not from a field, so the paste and clear logic apply to
    ''' either grid.
    ''' </summary>
    Private Sub dgvList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles VistaGrid1.KeyDown, dgvList.KeyDown
        Dim dgv As DataGridView = DirectCast(sender, System.Windows.Forms.DataGridView)
        If e.Control = True Then
            If e.KeyCode = Keys.V Then
                Dim s As String = ""
                Dim varRow As Integer = 0
                Dim varCol As Integer = 0
                Dim startCol As Integer = 0
                If dgv.SelectedCells.Count > 0 Then
                    ' The smallest row and column among the selected cells are the anchor,
                    ' which is the top-left cell of the selection.
                    varRow = dgv.SelectedCells(0).RowIndex
                    startCol = dgv.SelectedCells(0).ColumnIndex
                    For Each oCell As DataGridViewCell In dgv.SelectedCells
                        varRow = Math.Min(varRow, oCell.RowIndex)
                        startCol = Math.Min(startCol, oCell.ColumnIndex)
                    Next
                Else
                    Exit Sub
                End If
                ' Clipboard.GetText gives an empty string when there is no text, which yields one
                ' blank piece that writes nothing.
                s = Clipboard.GetText
                ' The clipboard text is split on the first character of vbCrLf, the carriage
                ' return. Each later piece keeps a leading line feed, which Trim removes. Example:
                ' a paste starting at row 3 with 4 pieces, the last one blank, into a grid of 5
                ' rows gives 7 > 6, so 1 row is added.
                Dim pieceCount As Integer = s.Split(vbCrLf).Length
                ' A last piece that is not blank adds one more to the count of rows needed.
                If s.Split(vbCrLf)(pieceCount - 1).Trim.Length > 0 Then pieceCount += 1
                If varRow + pieceCount > dgv.Rows.Count + 1 Then
                    ' Rows.Add(n) appends n rows, enough to reach the row that the last piece
                    ' lands on.
                    dgv.Rows.Add(varRow + pieceCount - dgv.Rows.Count - 1)
                End If
                ' Each piece fills one row, going down from the anchor row, and varCol restarts at
                ' the anchor column for each piece.
                For Each r As String In s.Split(vbCrLf)
                    varCol = startCol
                    If r.Trim.Length > 0 Then
                        ' Tab-separated values go to successive visible columns; values beyond the
                        ' last column are dropped for that row.
                        For Each c As String In r.Split(vbTab)
                            Dim dr As DataGridViewRow = dgv.Rows(varRow)
                            If varCol < dgv.ColumnCount Then

                                ' Only the anchor column can be hidden here, since later steps
                                ' jump to visible columns. A value aimed at a hidden anchor is
                                ' skipped, not shifted.
                                If dgv.Columns(varCol).Visible Then
                                    dr.Cells(varCol).Value = c.Trim()
                                End If
                            Else
                                Exit For
                            End If
                            ' Moves to the next visible column. Example: with columns 0 visible, 1
                            ' hidden and 2 visible, starting at 0 the loop passes 1 and stops at
                            ' 2. Starting at 2 in a 3-column grid, the loop does not run.
                            Dim lastCol As Integer = varCol
                            For i As Integer = varCol + 1 To dgv.ColumnCount - 1
                                varCol = i
                                If dgv.Columns(varCol).Visible Then Exit For
                            Next
                            ' When no visible column follows, varCol is set to ColumnCount, so the
                            ' next value on this row takes the Exit For branch.
                            If varCol = lastCol OrElse Not dgv.Columns(varCol).Visible Then varCol = dgv.ColumnCount
                            dr = Nothing
                        Next
                    End If
                    ' Blank pieces still move down a row, so empty lines in the clipboard leave a
                    ' row untouched.
                    varRow += 1
                Next
            End If
        End If

        ' This check runs apart from the Ctrl test, so Delete or Backspace clears every selected
        ' cell with or without Ctrl.
        If (e.KeyCode = Keys.Delete) Or (e.KeyCode = Keys.Back) Then
            For Each oCell2 As DataGridViewCell In dgv.SelectedCells
                oCell2.Value = ""
            Next
        End If
    End Sub

    Private Sub btnMap_Click(sender As System.Object, e As System.EventArgs) Handles btnMap.Click

        ' Passes a fixed address label to the shared map viewer.
        Call Quariza.DF.fnViewWebPageMap("주소")
    End Sub

    Private Sub ComboBox1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        ' KeyData must equal Enter exactly, so Shift+Enter or Ctrl+Enter does not match.
        If e.KeyData = Keys.Enter Then
            SendKeys.Send("{TAB}")  'ヘ転送目的キーを入力
            ' Marking the key handled stops the combo box from also acting on Enter after the Tab
            ' moves focus.
            e.Handled = True
        End If
    End Sub

    Private Sub btnFont_Click(sender As System.Object, e As System.EventArgs) Handles btnFont.Click, Button2.Click
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' The dialog opens in the user's Documents folder and offers .txt files first, then all
        ' files.
        Dim openTextDlg As New OpenFileDialog With {.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments, _
                                   .Filter = "텍스트 파일 (*.txt)|*.txt|모든 파일 (*.*)|*.*" _
         }
        Dim txtFilePath As String = ""
        If openTextDlg.ShowDialog = Windows.Forms.DialogResult.OK Then _
                                    txtFilePath = openTextDlg.FileName

        ' A cancelled dialog leaves the path empty, so nothing is read.
        If txtFilePath = "" Then Exit Sub

        Using reader As New IO.StreamReader(txtFilePath)
            Dim line As String
            Do


                ' ReadLine returns Nothing at end of file, which ends the loop. Lines are read but
                ' not kept.
                line = reader.ReadLine
            Loop While Not line Is Nothing
            reader.Close()
        End Using

        ' The folder dialog is shown only after the file has been read to the end.
        Dim flw As New FolderBrowserDialog

        If flw.ShowDialog = Windows.Forms.DialogResult.OK Then

        End If


    End Sub


    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
    End Sub

    Private Sub frm0AllControl_Load(sender As System.Object, e As System.EventArgs)


    End Sub

    Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub PriviNixColorSelecter21_evColorChange(sender As Object, e As System.EventArgs) Handles PriviNixColorSelecter21.evColorChange

    End Sub

    Private Sub PriviNixColorSelecter22_evColorChange(sender As Object, e As System.EventArgs) Handles PriviNixColorSelecter22.evColorChange

    End Sub
End Class
