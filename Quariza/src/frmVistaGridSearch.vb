''' <summary>
''' 그리드 검색 클래스
''' </summary>
Public Class frmVistaGridSearch
    ''' <summary>
    ''' The grid this form searches, supplied by the constructor and used by every handler,
    ''' including the one that clears the grid's frmFind link on close.
    ''' </summary>
    Dim dgvTarget As VistaGrid

    Public Sub New(ByVal dgvList As VistaGrid)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하십시오.
        dgvTarget = dgvList
    End Sub

    ''' <summary>
    ''' intStep is 1 for forward and -1 for backward, and it is used both as the loop step and to
    ''' choose the scan bounds; the search starts just past the current selection and stops at the
    ''' first visible cell whose text contains the keyword.
    ''' </summary>
    Private Sub fnFind_Search(ByVal intStep As Integer)
        Dim intRowStart As Integer = -1
        Dim intRowEnd As Integer = -1
        Dim intColumnStart As Integer = -1
        Dim intColumnEnd As Integer = -1
        Dim intResColIndex As Integer = -1
        Dim blnFound As Boolean = False

        Try

            ' In cell-select mode the scan resumes in the selected cell's row, one column over;
            ' e.g. cell (row 3, col 2) going forward starts at row 3, col 3.
            If dgvTarget.SelectionMode = DataGridViewSelectionMode.CellSelect Then

                If intStep > 0 Then

                    If dgvTarget.SelectedCells.Count > 0 Then
                        intRowStart = dgvTarget.SelectedCells(0).RowIndex
                        ' If the selected cell is in the last column, this start is past the end,
                        ' so the inner loop runs zero times and the scan goes on from column 0 of
                        ' the next row.
                        intColumnStart = dgvTarget.SelectedCells(0).ColumnIndex + 1
                    Else
                        intRowStart = 0
                        intColumnStart = 0
                    End If

                    intRowEnd = dgvTarget.Rows.Count - 1
                    intColumnEnd = dgvTarget.Columns.Count - 1

                Else

                    If dgvTarget.SelectedCells.Count > 0 Then
                        intRowStart = dgvTarget.SelectedCells(0).RowIndex
                        intColumnStart = dgvTarget.SelectedCells(0).ColumnIndex - 1
                    Else
                        intRowStart = dgvTarget.Rows.Count - 1
                        intColumnStart = dgvTarget.Columns.Count - 1
                    End If

                    intRowEnd = 0
                    intColumnEnd = 0

                End If

            Else

                ' In row selection every row is scanned across all columns, starting one row past
                ' the selected row; going backward from row 0 gives -1 To 0 Step -1, which runs no
                ' iterations and leads straight to the wrap prompt.
                intColumnStart = If(intStep > 0, 0, dgvTarget.Columns.Count - 1)
                intColumnEnd = If(intStep > 0, dgvTarget.Columns.Count - 1, 0)

                If intStep > 0 Then
                    If dgvTarget.SelectedRows.Count > 0 Then
                        intRowStart = dgvTarget.SelectedRows(0).Index + 1
                    Else
                        intRowStart = 0
                    End If
                    intRowEnd = dgvTarget.Rows.Count - 1
                Else

                    If dgvTarget.SelectedRows.Count > 0 Then
                        intRowStart = dgvTarget.SelectedRows(0).Index - 1
                    Else
                        intRowStart = dgvTarget.Rows.Count - 1
                    End If

                    intRowEnd = 0
                End If

            End If

            ' Clearing the selection before the scan means a recursive call after the wrap prompt
            ' sees no selection and starts from the first or last cell.
            For Each objCell As DataGridViewCell In dgvTarget.SelectedCells
                objCell.Selected = False
            Next

            For intRow As Integer = intRowStart To intRowEnd Step intStep

                If dgvTarget.Rows(intRow).Visible Then

                    For intCol As Integer = intColumnStart To intColumnEnd Step intStep

                        ' Hidden columns and columns 10 pixels wide or narrower are skipped.
                        If dgvTarget.Columns(intCol).Visible AndAlso dgvTarget.Columns(intCol).Width > 10 Then

                            With dgvTarget

                                With .Rows(intRow).Cells(intCol)

                                    If .Value IsNot Nothing Then
                                        ' InStr returns the 1-based position of the keyword, or 0
                                        ' when it is absent; an empty keyword returns 1 and so
                                        ' matches any cell that has a value.
                                        If InStr(.Value.ToString, txtKeyword.Text) > 0 Then
                                            ' intRowStart is reused to carry the matched row to
                                            ' the selection call below.
                                            intRowStart = intRow
                                            intResColIndex = intCol

                                            blnFound = True
                                            ' This only leaves the column loop; the blnFound check
                                            ' after the column reset leaves the row loop.
                                            Exit For
                                        End If
                                    End If

                                End With

                            End With

                        End If

                    Next

                    ' After the first row the columns run over the full width, so only the
                    ' starting row begins mid-row.
                    If intStep > 0 Then
                        intColumnStart = 0
                        intColumnEnd = dgvTarget.Columns.Count - 1

                    Else
                        intColumnStart = dgvTarget.Columns.Count - 1
                        intColumnEnd = 0

                    End If

                    If blnFound Then
                        Exit For
                    End If

                End If

            Next

            If blnFound Then

                Call DF.fnGridViewCellSelect(dgvTarget, intResColIndex, intRowStart)

            Else
                If intStep > 0 Then
                    If mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcQuestion, "마지막까지 검색하였습니다. 처음부터 다시 검색하시겠습니까?") Then
                        ' Because the selection was cleared above, this call scans again from the
                        ' first cell, or from the last when going backward.
                        Call fnFind_Search(intStep)
                    End If
                Else
                    If mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcQuestion, "처음까지 검색하였습니다. 마지막부터 다시 검색하시겠습니까?") Then
                        Call fnFind_Search(intStep)
                    End If
                End If
            End If

        Catch exp As Exception
            MsgBox(exp.ToString)
        Finally

        End Try
    End Sub


    Private Sub frmVistaGridSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps the search window above other windows while the grid is used.
        Me.TopMost = True
    End Sub

    Private Sub frmVistaGridSearch_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        dgvTarget.frmFind = Nothing
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Radio value "1" closes the form instead of searching, "2" searches forward, and any
        ' other value does nothing.
        Dim objResult As Object = DF.fnGetRadioValue(rdoDiv)

        If objResult = "1" Then
            Me.Close()

        ElseIf objResult = "2" Then
            Call fnFind_Search(1)

        End If
    End Sub

    Private Sub btnPre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPre.Click
        Dim objResult As Object = DF.fnGetRadioValue(rdoDiv)

        If objResult = "1" Then
            Me.Close()

        ElseIf objResult = "2" Then
            ' Searches backward, scanning rows and columns in descending order.
            Call fnFind_Search(-1)

        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' 폼 종료시 이벤트
    ''' </summary>
    Public Sub fnFormClose()
        Me.Close()
        ' The grid's frmFind link is cleared here as well as in the FormClosing handler.
        dgvTarget.frmFind = Nothing
    End Sub
End Class
