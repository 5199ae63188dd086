' Fills an Excel supply-confirmation template with member details and per-day goods counts taken
' from the goods grid, then lets the user save the result. The export handler first picks a
' template from the EXCEL folder under the startup path. It then builds a hashtable that maps each
' braced placeholder to its value. Next it scans the template's cells, swapping every token it
' finds for its value. The file is saved only after the user confirms a save dialog. A visible-row
' check on the grid and a print button handler sit alongside.
Imports Excel = Microsoft.Office.Interop.Excel
Imports Quariza
Imports Quariza.DF
Imports Quariza.Values

Partial Public Class frmDoOutputCart
    Inherits frm1MdiChildParentNew

    Private Function fnPrintCartCheckTF(ByVal intDateIdx As Integer, ByVal intDoIdx As Integer, ByVal intDetailIdx As Integer, ByVal drRow As DataRow, ByVal blnAllTF As Boolean) As Boolean
        Dim blnCheck As Boolean = False

        ' Scans the grid from the top and stops at the first visible row whose date, obtain and
        ' detail index cells all equal the arguments; hidden rows never match, and an empty grid
        ' returns False.
        For Each dgvRow As DataGridViewRow In dgvGoods.Rows
            If dgvRow.Visible = True AndAlso dgvRow.Cells(DateIdx.Index).Value = intDateIdx AndAlso dgvRow.Cells(ObtainIdx.Index).Value = intDoIdx AndAlso dgvRow.Cells(DetailIdx.Index).Value = intDetailIdx Then
                blnCheck = True
                Exit For
            End If
        Next

        Return blnCheck
    End Function

    Private Sub btnParentPrint3_Click(sender As Object, e As EventArgs) Handles btnParentPrint3.Click
        ' Hands printing to fnPrintCartStat with fixed arguments.
        fnPrintCartStat(7, True)
    End Sub

    Private Sub btnOutExcel_Click(sender As Object, e As EventArgs) Handles btnOutExcel.Click
        Dim strFileName As String = "OutputSta_" & VAR_COMPANY_KEY & ".xlsx"
        ' Tries a template named for the current company key first and falls back to the shared
        ' OutputSta.xlsx; if neither exists the click silently does nothing.
        If IO.File.Exists(Application.StartupPath & "\EXCEL\" & strFileName) = False Then
            strFileName = "OutputSta.xlsx"
        End If
        If IO.File.Exists(Application.StartupPath & "\EXCEL\" & strFileName) = False Then Exit Sub

        Dim strOutName As String = ""
        Dim strOutFileName As String = "공급확인서_" & dtpDate.fnGetStartDate.ToString("yyyy년MM월")
        Dim blnError As Boolean = False
        Dim strLoc As String = ""
        Dim strRangeText As String = ""

        Dim dr As DataRow
        Dim ht As New Hashtable

        Dim appExcel As Excel.Application
        Dim appWorksheet As Excel.Worksheet
        Dim appWorkbook As Excel.Workbook

        Dim appRange As Excel.Range
        Dim appRangeOrg As Excel.Range

        Dim strText As String
        Dim strChangeText As String

        Try
            ' Takes the first returned row, so an empty result throws here and is reported by the
            ' outer handler with just "B", since no location has been set yet.
            dr = fnGetExecProcSELECT("", "USP_Member_SELECT_FOR_Notify2", New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx), New SqlClient.SqlParameter("@StoreIdx", 0)).Rows(0)

            Me.Cursor = Cursors.WaitCursor
            appExcel = New Excel.Application

            strLoc = "1"
            Try

                ' Header placeholders; {학교명} and {거래처명} both receive the member company title.
                ht.Add("{년월}", dtpDate.fnGetStartDate.ToString("yyyy년 MM월"))
                ht.Add("{회사명}", dr("StoreCompanyTitle").ToString)
                ht.Add("{학교명}", dr("MemberCompanyTitle").ToString)
                ht.Add("{거래처명}", dr("MemberCompanyTitle").ToString)
                ht.Add("{주소}", dr("MemberAddress1").ToString & " " & dr("MemberAddress2").ToString)
                ht.Add("{출력일}", Now.ToString("yyyy년 MM월 dd일"))

                For Each dgvRow As DataGridViewRow In dgvGoods.Rows
                    If dgvRow.Cells(DetailIdx.Index).Value IsNot Nothing Then
                        ' Key is built from the reserve date's day of month and the goods code,
                        ' e.g. day 5 and code A01 give {count_5_A01}; rows with no detail index
                        ' are skipped. Because only the day is used, same-day rows with the same
                        ' code are summed, so counts 3 and 4 become 7.
                        strRangeText = "{count_" & CDate(dgvRow.Cells(ReserveDate.Index).Value).Day & "_" & dgvRow.Cells(GoodsCode.Index).Value & "}"
                        If ht.ContainsKey(strRangeText) Then
                            ' 동일 번호가 존재하면 합계 
                            ht(strRangeText) = fnFormatInteger(ht(strRangeText)) + fnFormatInteger(dgvRow.Cells(GoodsCount.Index).Value)
                        Else
                            ' 없으면 새로 등록 
                            ht.Add(strRangeText, fnFormatInteger(dgvRow.Cells(GoodsCount.Index).Value))
                        End If
                    End If
                Next

                strText = ""
                strChangeText = ""

                appExcel.DisplayAlerts = False
                ' Turning alerts off stops Excel prompts, such as the overwrite question on SaveAs
                ' or the save question on Close.
                appWorkbook = appExcel.Workbooks.Open(Application.StartupPath & "\EXCEL\" & strFileName)

                appWorksheet = appWorkbook.ActiveSheet
                If appWorksheet Is Nothing Then appWorksheet = appWorkbook.Sheets(0)


                strLoc = "2"
                appRangeOrg = appWorksheet.UsedRange

                ' Visits cells from A1 to one column and one row past the used range's end,
                ' column by column.
                For intX As Integer = 1 To appRangeOrg.Column + appRangeOrg.Columns.Count
                    For intY As Integer = 1 To appRangeOrg.Row + appRangeOrg.Rows.Count
                        appRange = appWorksheet.Cells(intY, intX)
                        strText = appRange.Value
                        If strText Is Nothing Then strText = ""
                        ' 해당 셀 값을 { 문자로 나눔 => 문자 존재 없음 빈 배열 
                        For Each strChangeText In strText.Split("{")
                            ' 빈 문자열 제외 배열 요소 잘림 
                            If strChangeText.Length > 0 Then
                                ' 문자열 삽입일 경우 "}" 앞부분 문자열만 임시 보관 
                                ' } 문자 있을 경우 앞부분 문자열 }에서 잘림, 없을 경우 문자열 전체 
                                strRangeText = "{" & strChangeText.Split("}")(0) & "}"

                                ' 해쉬테이블에서 해당 문자열 존재 여부 확인 
                                ' 존재하면 해쉬테이블에 해당 문자열 key 값에 해당하는 값으로 치환 
                                ' 없으면 문자열만 제거 
                                If ht.ContainsKey(strRangeText) Then
                                    ' Reads the cell's current value each time, so several tokens
                                    ' in one cell are replaced in turn; "합계 {count_5_A01}개" with a
                                    ' total of 7 becomes "합계 7개".
                                    appRange.Value = appRange.Value.ToString.Replace(strRangeText, ht(strRangeText))
                                Else
                                    ' An unknown token is cleared only when it is the cell's whole
                                    ' text, so days with no deliveries show blank; unknown tokens
                                    ' mixed with other text are left as written.
                                    If strRangeText = strText Then
                                        appRange.Value = appRange.Value.ToString.Replace(strRangeText, "")
                                    Else
                                        ' 문자열 있으면 값 담기, 없으면 빈문자열 담기 
                                        strText = appRange.Value2
                                    End If
                                End If
                            End If
                        Next
                    Next
                Next

                strLoc = "6"
                Me.Cursor = Cursors.Default
                Dim SaveFileDialog1 As New SaveFileDialog
                SaveFileDialog1.FileName = fnRemoveChar(strOutFileName, "_", "\/:*?""<>|[]") & ".xlsx"
                SaveFileDialog1.Filter = "Excel file (*.xls,*.xlsx)|*.xls;*.xlsx|All files (*.*)|*.*"
                ' If the dialog is cancelled, strOutName stays empty and the filled workbook is
                ' closed without being saved.
                If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    appWorkbook.SaveAs(SaveFileDialog1.FileName)
                    strOutName = SaveFileDialog1.FileName
                End If
                appWorkbook.Close()
                appExcel.Quit()
                appExcel = Nothing

                blnError = True
            Catch ex As Exception
                ' The report tag combines the level letter with the last location, so "A2" means
                ' the failure happened during the cell scan.
                FUNC_REPORT.fnErrorReport(Me.Text, ex, "A" & strLoc)
            Finally
                ' Quits Excel here only when an exception came before the normal Quit; otherwise
                ' the reference is already Nothing.
                If appExcel IsNot Nothing Then
                    appExcel.Quit()
                    appExcel = Nothing
                End If
                GC.Collect()
            End Try

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex, "B" & strLoc)
        Finally
            Me.Cursor = Cursors.Default
            GC.Collect()

        End Try

        ' Runs with strOutName, which is still empty after a cancel or a failure.
        fnRunFile(strOutName, "")

    End Sub
End Class
