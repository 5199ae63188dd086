' Refreshes the menu manager's left-hand list grid when the MDI parent signals a list update.
' fnFormUpdate passes only the List flag on to fnUpdateListLeft. That method reloads rows from a
' stored procedure filtered by company, member, date range and keyword, formats each cell by
' column, and locks some cells on rows that already have an estimate before calling fnUpdateMoney.
' blnBeginEditTF stays True for the whole reload, and the refresh is skipped until
' blnFormLoadComplete is set.
Option Explicit On

Imports System.Data.SqlClient
Imports Quariza

Partial Public Class frmMenuManager2
    Inherits frm1MdiChildParentNew

    Public WithEvents btnSendOrder As Quariza.PriviNixButtonTop
    Public WithEvents btnInputCount As Quariza.PriviNixButtonTop

#Region "FORM FUNCTION"

    ''' <summary>
    ''' Update flags other than List fall through the Select and do nothing here.
    ''' </summary>
    Public Overrides Sub fnFormUpdate(intUpdateItem As frmMainMDI.UpdateFlage)
        Select Case intUpdateItem
            Case frmMainMDI.UpdateFlage.List
                fnUpdateListLeft()
        End Select

    End Sub

    Private Sub fnUpdateListLeft()
        ' A refresh requested before the form finishes loading is dropped, not queued.
        If blnFormLoadComplete = False Then Exit Sub

        Dim intRowIndex As Integer = 0
        Dim strMsg As String = ""

        Me.Cursor = Cursors.WaitCursor
        Try
            ' Held True across the whole reload; the Finally block resets it even when the query
            ' or formatting throws.
            blnBeginEditTF = True

            ' The rows are cleared before the query runs, so a failed query leaves the grid empty
            ' rather than showing stale rows.
            dgvList.Rows.Clear()

            ' SQL Parameter 설정
            dtDataTable = mdCommonFunction.fnGetExecProcSELECT(Me.Text, "USP_Do_Menu_SELECT_For_List2",
                                                               {
                                                                   New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                                   New SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
                                                                   New SqlParameter("@StartDate", dtpSearchDoDate.fnGetStartDate),
                                                                   New SqlParameter("@EndDate", dtpSearchDoDate.fnGetEndDate),
                                                                   New SqlParameter("@Keyword", txtKeyword.Text)
                                                               })

            ' An empty result leaves the grid empty, but fnUpdateMoney still runs below.
            If dtDataTable.Rows.Count > 0 Then
                For Each dtRow As DataRow In dtDataTable.Rows
                    intRowIndex = dgvList.Rows.Add(1)
                    With dgvList.Rows(intRowIndex)
                        ' Each cell is filled by matching its column index, using the column's
                        ' DataPropertyName as the result column name.
                        For Each ccTemp As DataGridViewColumn In dgvList.Columns
                            Select Case ccTemp.Index
                                Case SelectTF.Index
                                    ' Every loaded row starts out selected.
                                    .Cells(ccTemp.Index).Value = True
                                Case DoDate.Index, ReserveDate.Index
                                    .Cells(ccTemp.Index).Value = DF.fnFormatDate(CDate(dtRow(ccTemp.DataPropertyName)))
                                Case PointOrderTF.Index
                                    If dtRow("PointOrderTF") = True Then
                                        .Cells(ccTemp.Index).Value = "가능"
                                    Else
                                        .Cells(ccTemp.Index).Value = "불가능"
                                    End If
                                Case OrderTF.Index
                                    ' A row with an estimate and an obtain index shows ○, a row
                                    ' with an estimate but no obtain shows an orange-red △, and a
                                    ' row with no estimate shows blank.
                                    If dtRow("EstimateIdx") > 0 Then
                                        If dtRow("ObtainIdx") > 0 Then
                                            .Cells(ccTemp.Index).Value = "○"
                                        Else
                                            .Cells(ccTemp.Index).Value = "△"
                                            .Cells(ccTemp.Index).Style.ForeColor = Color.OrangeRed
                                        End If
                                    Else
                                        .Cells(ccTemp.Index).Value = ""
                                    End If
                                Case GoodsCountOne.Index
                                    ' Formatted with 4 as the second argument, where other
                                    ' right-aligned numbers use 2.
                                    .Cells(ccTemp.Index).Value = DF.fnFormatComma(CStr(dtRow(ccTemp.DataPropertyName)), 4, False)
                                Case Else
                                    ' Grid columns with no matching result column are left empty.
                                    ' Right-aligned numeric values get comma formatting, and
                                    ' everything else is shown as plain text.
                                    If dtDataTable.Columns.Contains(ccTemp.DataPropertyName) Then
                                        If dgvList.Columns(ccTemp.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight AndAlso
                                            IsNumeric(dtRow(ccTemp.DataPropertyName)) Then
                                            .Cells(ccTemp.Index).Value = DF.fnFormatComma(CStr(dtRow(ccTemp.DataPropertyName)), 2, False)
                                        Else
                                            .Cells(ccTemp.Index).Value = dtRow(ccTemp.DataPropertyName).ToString
                                        End If
                                    End If
                            End Select
                        Next

                        ' Once an estimate exists, the reserve date and goods count can no longer
                        ' be edited in the grid.
                        If dtRow("EstimateIdx") > 0 Then
                            .Cells(ReserveDate.Index).ReadOnly = True
                            .Cells(GoodsCount.Index).ReadOnly = True
                            .Cells(ReserveDate.Index).ReadOnly = True
                        End If

                    End With

                Next
            End If

            ' Totals are recalculated only after every row has been filled.
            fnUpdateMoney()

        Catch ex As Exception
            ' Errors are reported under the form's caption and not rethrown, so the caller
            ' continues normally.
            Call FUNC_REPORT.fnErrorReport(Text, ex)
        Finally
            Me.Cursor = Cursors.Default
            blnBeginEditTF = False
        End Try

    End Sub

#End Region

End Class
