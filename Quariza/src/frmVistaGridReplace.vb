''' <summary>
''' Lets the user pick editable text columns of a target grid and then either replace a substring in
''' those columns or add text to the front or end of their values in every row. On load,
''' fnUpdateListGrid fills dgvSize with one row per qualifying column, in display order. The Replace
''' and Add buttons, and the evKeyEnter events of txtTo and txtAdd, all run fnReplace, which checks
''' every target row against every checked dgvSize row. fnFormClose closes the form and clears the
''' target grid's frmFind reference.
''' </summary>
Public Class frmVistaGridReplace
    Dim dgvTarget As VistaGrid
    Dim blnChangeTF As Boolean = False

    Public Sub New(ByVal dgvList As VistaGrid)

        InitializeComponent()
        dgvTarget = dgvList

    End Sub

    ''' <summary>
    ''' Rebuilds the column list from scratch, so calling it again does not add duplicate rows.
    ''' </summary>
    Private Sub fnUpdateListGrid()

        Dim intCount As Integer = 0
        Dim intColumnNo As Integer = 0
        Dim intColumnNoRead As Integer = -1

        Dim intGridCount As Integer

        Try
            dgvSize.Rows.Clear()

            intGridCount = dgvTarget.Columns.Count()
            intColumnNo = 0

            ' Each pass of the outer loop looks for the column whose DisplayIndex equals
            ' intColumnNo, so rows follow screen order. For example, columns with display indexes
            ' 2, 0, 1 are added in the order 0, 1, 2.
            Do While intColumnNo <= intGridCount
                For Each dgvColumn As DataGridViewColumn In dgvTarget.Columns

                    If dgvColumn.CellType.ToString() = GetType(System.Windows.Forms.DataGridViewTextBoxCell).ToString Then
                        ' A column is listed when its Name differs from its HeaderText, ignoring
                        ' case, or when its header is "email".
                        If dgvColumn.Name.ToLower <> dgvColumn.HeaderText.ToLower Or dgvColumn.HeaderText.ToLower = "email" Then
                            If intColumnNo = dgvColumn.DisplayIndex Then
                                If dgvColumn.ReadOnly = False AndAlso dgvColumn.Visible = True Then
                                    intCount = dgvSize.Rows.Add
                                    With dgvSize.Rows(intCount)
                                        .Cells(SelectTF.Index).Value = False
                                        .Cells(ColumnName.Index).Value = dgvColumn.Name
                                        .Cells(HeaderText.Index).Value = dgvColumn.HeaderText
                                    End With
                                End If
                            End If
                        End If

                    End If
                Next

                intColumnNo += 1
            Loop
        Catch exp As Exception
        Finally
        End Try
    End Sub

    Private Sub fnReplace(ByVal blnAddTF As Boolean)

        Dim intCount As Integer

        ' When no column is checked, the method shows a warning and returns before the Try block,
        ' so blnChangeTF is not set.
        If dgvSize.fnCheckedCount = 0 Then
            fnMessageBox(DF.MessageType.MsgEtcExclamation, "컬럼을 선택하세요.")
            Exit Sub
        End If

        intCount = 0

        Try
            For Each rowData As DataGridViewRow In dgvTarget.Rows
                For Each rowSize As DataGridViewRow In dgvSize.Rows
                    If rowSize.Cells(SelectTF.Index).Value = True Then

                        If blnAddTF Then
                            ' Empty cells become "" so that the ToString calls below do not fail
                            ' on Nothing.
                            If rowData.Cells(rowSize.Cells(ColumnName.Index).Value.ToString).Value Is Nothing Then rowData.Cells(rowSize.Cells(ColumnName.Index).Value.ToString).Value = ""

                            ' With "abc" in the cell and "x" in txtAdd, Front gives "xabc" and the
                            ' other choice gives "abcx".
                            If rdoDiv_Front.Checked = True Then
                                rowData.Cells(rowSize.Cells(ColumnName.Index).Value.ToString).Value = _
                                    txtAdd.Text & _
                                    rowData.Cells(rowSize.Cells(ColumnName.Index).Value.ToString).Value.ToString
                            Else
                                rowData.Cells(rowSize.Cells(ColumnName.Index).Value.ToString).Value = _
                                    rowData.Cells(rowSize.Cells(ColumnName.Index).Value.ToString).Value.ToString & _
                                    txtAdd.Text
                            End If
                        Else
                            ' Counts cells that contain txtFrom, not occurrences. A cell with "aa"
                            ' and txtFrom "a" adds 1 even though both letters are replaced. The
                            ' count is taken before the Replace call.
                            If rowData.Cells(rowSize.Cells(ColumnName.Index).Value.ToString).Value IsNot Nothing AndAlso InStr(rowData.Cells(rowSize.Cells(ColumnName.Index).Value.ToString).Value.ToString, txtFrom.Text) > 0 Then intCount = intCount + 1

                            If rowData.Cells(rowSize.Cells(ColumnName.Index).Value.ToString).Value Is Nothing = False Then
                                ' An empty txtFrom makes String.Replace throw, and the error is
                                ' shown by the Catch block.
                                rowData.Cells(rowSize.Cells(ColumnName.Index).Value.ToString).Value = rowData.Cells(rowSize.Cells(ColumnName.Index).Value.ToString).Value.ToString.Replace(txtFrom.Text, txtTo.Text)
                            End If
                        End If
                    End If
                Next
            Next

            If blnAddTF Then
                fnMessageBox(DF.MessageType.MsgEtcInformation, "추가되었습니다.")
            Else
                If intCount > 0 Then
                    fnMessageBox(DF.MessageType.MsgEtcInformation, DF.fnFormatComma(CStr(intCount), 2, False, False) & "건 변경되었습니다.")
                Else
                    fnMessageBox(DF.MessageType.MsgEtcInformation, "변경 내용이 없습니다.")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Runs on success and on error, so any finished call marks the grid as changed.
            blnChangeTF = True
        End Try

    End Sub
    Private Sub frmVistaGridReplace_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Keeps this dialog in front of the form that holds the target grid.
        Me.TopMost = True

        fnUpdateListGrid()

    End Sub

    Private Sub btnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace.Click, txtTo.evKeyEnter
        fnReplace(False)
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click, txtAdd.evKeyEnter
        fnReplace(True)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Public Sub fnFormClose()
        Me.Close()
        ' Runs after Close, so the target grid no longer refers to this form.
        dgvTarget.frmFind = Nothing
    End Sub

End Class
