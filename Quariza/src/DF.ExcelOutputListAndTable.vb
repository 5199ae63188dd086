' Exports tabular data to Excel workbooks in two ways. fnExcelOutputApp drives Excel through COM
' Interop: it copies the visible columns of a VistaList into one object array, guesses a number,
' two-decimal or date format for each column from its cell texts, writes the array in a single
' range assignment, then sizes columns, applies formats and borders and saves as .xlsx or .xls.
' fnExcelOutputNonCSV instead opens the target file through the Jet or ACE OLE DB provider,
' creates one sheet whose columns are all text and inserts each DataTable row with a parameterized
' command. Both can ask for the path with a SaveFileDialog that offers a timestamped default name.
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports GCM.GCMServer
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System.Web

Partial Public Class DF
    '--------------------------------------------------------------------------------------------------------------------------------------------
    'DB에서 불러온 테이블을 MS-Excel로 출력
    '--------------------------------------------------------------------------------------------------------------------------------------------
    Public Shared Function fnExcelOutputApp(lvList As VistaList, strFileName As String, blnShowTF As Boolean, strTitle As String) As Boolean
        ' The result stays False unless the workbook is saved without an exception.
        fnExcelOutputApp = False

        Try
            Dim sfd As New SaveFileDialog()
            Dim appExcel As Microsoft.Office.Interop.Excel.Application
            Dim sheetWork As Microsoft.Office.Interop.Excel.Worksheet = Nothing
            Dim bookWork As Microsoft.Office.Interop.Excel.Workbook = Nothing
            Dim rangeWork As Microsoft.Office.Interop.Excel.Range = Nothing
            Dim intCol As Integer
            Dim intRow As Integer
            Dim intAdd As Integer

            ' blnShowTF chooses between asking the user for the path and writing directly to
            ' strFileName.
            If blnShowTF Then
                If strFileName.Length = 0 Then
                    sfd.FileName = Now.ToString("yyyyMMddHHmm") & ".xlsx"
                Else
                    ' The given name is passed to fnRemoveChar with "_" and the characters that
                    ' cannot appear in file names, then gets a minute-precision timestamp and an
                    ' .xlsx extension as the dialog's default.
                    strFileName = fnRemoveChar(strFileName, "_", "\/:;*?""<>|[]")
                    sfd.FileName = strFileName & "_" & Now.ToString("yyyyMMddHHmm") & ".xlsx"
                End If

                sfd.Filter = "Excel file (*.xls,*.xlsx)|*.xls;*.xlsx|All files (*.*)|*.*"
                If sfd.ShowDialog() = DialogResult.OK Then
                    strFileName = sfd.FileName
                Else
                    ' A cancelled dialog leaves the name empty, so the check below skips all Excel
                    ' work.
                    strFileName = ""
                End If
            Else
                If strFileName.Length = 0 Then
                    strFileName = Now.ToString("yyyyMMddHHmm") & ".xlsx"
                End If
            End If

            If strFileName.Length > 0 Then
                appExcel = New Microsoft.Office.Interop.Excel.Application()
                intCol = 0
                intRow = 0
                intAdd = 0

                ' With alerts off, Excel does not stop to ask before overwriting an existing file
                ' in SaveAs.
                appExcel.DisplayAlerts = False

                Try
                    ' Only columns with a width above zero are exported; hidden columns are
                    ' skipped here and in every later loop, so array column indexes count visible
                    ' columns only.
                    For Each chHeader As System.Windows.Forms.ColumnHeader In lvList.Columns
                        If chHeader.Width > 0 Then
                            intCol = intCol + 1
                        End If
                    Next
                    ' VB array bounds are upper limits, so this holds Items.Count + 1 rows (row 0
                    ' for headers) by the visible column count. For example, 5 items and 3 visible
                    ' columns give a 6 x 3 array.
                    Dim bdaryOutput(lvList.Items.Count, intCol - 1) As Object
                    Dim strFormat(intCol - 1) As String
                    Dim blnNumber As Boolean = False
                    Dim blnDate As Boolean = False
                    Dim blnDoble As Boolean = False

                    '워크시트 생성
                    bookWork = appExcel.Workbooks.Add
                    sheetWork = bookWork.ActiveSheet

                    If sheetWork Is Nothing Then
                        sheetWork = bookWork.Sheets(0)
                    End If

                    ' A non-empty title takes row 1 as a merged cell as wide as the list's column
                    ' count, and intAdd shifts all following rows down by one.
                    If strTitle.Length > 0 Then
                        sheetWork.Range(sheetWork.Cells(1, 1), sheetWork.Cells(1, 1)).EntireRow.RowHeight = 30
                        rangeWork = sheetWork.Range(sheetWork.Cells(1, 1), sheetWork.Cells(1, lvList.Columns.Count))
                        rangeWork.Merge()
                        rangeWork.Value = strTitle
                        intAdd = 1
                    End If

                    '데이터 복사
                    intCol = 0
                    For Each chHeader As System.Windows.Forms.ColumnHeader In lvList.Columns
                        If chHeader.Width > 0 Then
                            bdaryOutput(0, intCol) = chHeader.Text
                            blnDate = False
                            blnNumber = False
                            blnDoble = False

                            ' Only right-aligned columns are tested as numbers; all other columns
                            ' are tested as dates.
                            If chHeader.TextAlign = HorizontalAlignment.Right Then
                                For intRow = 0 To lvList.Items.Count - 1
                                    ' The first pass marks a number candidate as soon as one
                                    ' non-empty cell equals its fnFormatInteger result once commas
                                    ' are removed, e.g. "1,234" compared as "1234".
                                    If lvList.Items(intRow).SubItems(chHeader.Index).Text.Length > 0 AndAlso fnFormatInteger(lvList.Items(intRow).SubItems(chHeader.Index).Text).ToString = lvList.Items(intRow).SubItems(chHeader.Index).Text.Replace(",", "") Then
                                        blnNumber = True
                                        Exit For
                                    End If
                                Next

                                If blnNumber Then
                                    ' The second pass drops the number format at the first
                                    ' non-empty cell that fails the same match, and switches to
                                    ' two decimals at the first cell whose text is not reproduced
                                    ' by fnFormatComma with zero decimals; either case ends the
                                    ' scan.
                                    For intRow = 0 To lvList.Items.Count - 1
                                        If lvList.Items(intRow).SubItems(chHeader.Index).Text.Length > 0 AndAlso fnFormatInteger(lvList.Items(intRow).SubItems(chHeader.Index).Text).ToString <> lvList.Items(intRow).SubItems(chHeader.Index).Text.Replace(",", "") Then
                                            blnNumber = False
                                            blnDoble = False
                                            Exit For
                                        ElseIf lvList.Items(intRow).SubItems(chHeader.Index).Text.Length > 0 AndAlso fnFormatComma(fnFormatInteger(lvList.Items(intRow).SubItems(chHeader.Index).Text), 0, False, False).Replace(",", "") <> lvList.Items(intRow).SubItems(chHeader.Index).Text.Replace(",", "") Then
                                            blnDoble = True
                                            Exit For
                                        End If
                                    Next
                                End If
                            Else
                                For intRow = 0 To lvList.Items.Count - 1
                                    ' A column becomes a date candidate when any cell passes
                                    ' IsDate.
                                    If IsDate(lvList.Items(intRow).SubItems(chHeader.Index).Text) Then
                                        blnDate = True
                                        Exit For
                                    End If
                                Next

                                If blnDate Then
                                    For intRow = 0 To lvList.Items.Count - 1
                                        If lvList.Items(intRow).SubItems(chHeader.Index).Text.Length > 0 Then
                                            ' Every non-empty cell must then pass IsDate and
                                            ' contain "." or "-"; a cell using only other
                                            ' separators cancels the date format for the whole
                                            ' column.
                                            If IsDate(lvList.Items(intRow).SubItems(chHeader.Index).Text) = False OrElse (InStr(lvList.Items(intRow).SubItems(chHeader.Index).Text, ".") = 0 And InStr(lvList.Items(intRow).SubItems(chHeader.Index).Text, "-") = 0) Then
                                                blnDate = False
                                                Exit For
                                            End If
                                        End If
                                    Next
                                End If
                            End If

                            ' The chosen format is stored as a tag per visible column and applied
                            ' to the sheet only after the data is written.
                            If blnNumber Then
                                If blnDoble Then
                                    'ex)#,##0.00
                                    strFormat(intCol) = "NUM2"
                                Else
                                    'ex)#,##0
                                    strFormat(intCol) = "NUM"
                                End If
                            ElseIf blnDate Then
                                'ex)yyyy-mm-dd
                                strFormat(intCol) = "DATE"
                            Else
                                strFormat(intCol) = ""
                            End If

                            intCol = intCol + 1
                        End If
                    Next

                    For intRow = 0 To lvList.Items.Count - 1
                        intCol = 0
                        For Each chHeader As System.Windows.Forms.ColumnHeader In lvList.Columns
                            If chHeader.Width > 0 Then
                                If lvList.Items(intRow).SubItems(chHeader.Index).Text IsNot Nothing Then
                                    ' Numeric text longer than one character that starts with "0"
                                    ' but not "0." (e.g. "007") is written with a leading
                                    ' apostrophe so Excel keeps it as text with its zeros.
                                    If lvList.Items(intRow).SubItems(chHeader.Index).Text.Length > 1 AndAlso lvList.Items(intRow).SubItems(chHeader.Index).Text.Substring(0, 1) = "0" AndAlso lvList.Items(intRow).SubItems(chHeader.Index).Text.Substring(0, 2) <> "0." AndAlso IsNumeric(lvList.Items(intRow).SubItems(chHeader.Index).Text) Then
                                        bdaryOutput(intRow + 1, intCol) = "'" & lvList.Items(intRow).SubItems(chHeader.Index).Text
                                    ElseIf IsDate(lvList.Items(intRow).SubItems(chHeader.Index).Text.Replace(".", "").Replace(",", "")) Then
                                        If CDate(lvList.Items(intRow).SubItems(chHeader.Index).Text).ToString("HH:mm:ss") = "00:00:00" Then
                                            bdaryOutput(intRow + 1, intCol) = fnFormatDate(CDate(lvList.Items(intRow).SubItems(chHeader.Index).Text))
                                        Else
                                            bdaryOutput(intRow + 1, intCol) = fnFormatDate(CDate(lvList.Items(intRow).SubItems(chHeader.Index).Text), DateFormat.yyyyMMddHHmmss)
                                        End If
                                    Else
                                        ' When fnFormatComma with two decimals reproduces the cell
                                        ' text exactly, the fnFormatInteger value is stored
                                        ' instead of the text; otherwise the text is stored
                                        ' unchanged.
                                        If fnFormatComma(fnFormatInteger(lvList.Items(intRow).SubItems(chHeader.Index).Text), 2, False, False) = lvList.Items(intRow).SubItems(chHeader.Index).Text Then
                                            bdaryOutput(intRow + 1, intCol) = fnFormatInteger(lvList.Items(intRow).SubItems(chHeader.Index).Text)
                                        Else
                                            bdaryOutput(intRow + 1, intCol) = lvList.Items(intRow).SubItems(chHeader.Index).Text
                                        End If
                                    End If
                                End If
                                ' intCol advances only for visible columns, so after the loops it
                                ' equals the visible column count used as the range width.
                                intCol = intCol + 1
                            End If
                        Next
                    Next

                    '엑셀 내보내기
                    rangeWork = sheetWork.Range(sheetWork.Cells(1 + intAdd, 1), sheetWork.Cells(lvList.Items.Count + 1 + intAdd, intCol))
                    rangeWork.Value = bdaryOutput
                    rangeWork.EntireRow.RowHeight = 25
                    rangeWork.WrapText = True

                    ' The header row is made taller than the 25-point data rows.
                    sheetWork.Range(sheetWork.Cells(1 + intAdd, 1), sheetWork.Cells(1 + intAdd, 1)).EntireRow.RowHeight = 40

                    '칼럼 수정
                    intCol = 1
                    For Each chHeader As System.Windows.Forms.ColumnHeader In lvList.Columns
                        If chHeader.Width > 0 Then
                            ' Pixel widths are scaled by 10/85 and clamped to 10..254; e.g. 170 px
                            ' gives 20, 50 px gives about 5.9 and becomes 10, 3000 px gives about
                            ' 353 and becomes 254.
                            If chHeader.Width * 10 / 85 > 254 Then
                                sheetWork.Range(sheetWork.Cells(1, intCol), sheetWork.Cells(1, intCol)).EntireColumn.ColumnWidth = 254
                            Else
                                If chHeader.Width * 10 / 85 < 10 Then
                                    sheetWork.Range(sheetWork.Cells(1, intCol), sheetWork.Cells(1, intCol)).EntireColumn.ColumnWidth = 10
                                Else
                                    sheetWork.Range(sheetWork.Cells(1, intCol), sheetWork.Cells(1, intCol)).EntireColumn.ColumnWidth = chHeader.Width * 10 / 85
                                End If
                            End If

                            ' intCol counts sheet columns from 1 here, so the format tag is read
                            ' at intCol - 1; the format covers the header row through the last
                            ' data row.
                            Select Case strFormat(intCol - 1)
                                Case "DATE"
                                    sheetWork.Range(sheetWork.Cells(1 + intAdd, intCol), sheetWork.Cells(lvList.Items.Count + 1 + intAdd, intCol)).NumberFormat = "yyyy""-""mm""-""dd;@"
                                Case "NUM"
                                    sheetWork.Range(sheetWork.Cells(1 + intAdd, intCol), sheetWork.Cells(lvList.Items.Count + 1 + intAdd, intCol)).NumberFormat = "#,##0"
                                Case "NUM2"
                                    sheetWork.Range(sheetWork.Cells(1 + intAdd, intCol), sheetWork.Cells(lvList.Items.Count + 1 + intAdd, intCol)).NumberFormat = "#,##0.00"
                            End Select

                            intCol = intCol + 1
                        End If
                    Next

                    ' Borders go on the contiguous block of filled cells around the written range.
                    rangeWork.CurrentRegion.Borders.LineStyle = 1

                    '엑셀 내보내기
                    If fnGetSplit(strFileName, "."c, -1).ToUpper = "XLSX" Then
                        bookWork.SaveAs(strFileName)
                    Else
                        bookWork.SaveAs(strFileName, Microsoft.Office.Interop.Excel.XlFileFormat.xlExcel8)
                    End If
                    bookWork.Close()
                    appExcel.Quit()

                    ' Clearing the reference before the shared cleanup below keeps Excel from
                    ' being told to quit a second time on success.
                    appExcel = Nothing
                    GC.Collect()

                    fnExcelOutputApp = True
                Catch ex As Exception
                    ' On failure the workbook is closed without saving; errors from that close are
                    ' ignored.
                    fnExcelOutputApp = False
                    Try
                        If bookWork IsNot Nothing Then bookWork.Close(False)
                    Catch
                    End Try
                End Try
                ' These references are released on both paths, and Excel is quit here only when
                ' the success path has not already done so.
                rangeWork = Nothing
                sheetWork = Nothing
                bookWork = Nothing
                If appExcel IsNot Nothing Then
                    appExcel.Quit()
                    appExcel = Nothing
                End If
                GC.Collect()
            End If
        Catch ex As System.IO.IOException
            ' The file-in-use or Excel-missing message appears only in dialog mode; any other
            ' exception is swallowed and the result stays False.
            If blnShowTF Then MsgBox("'" & strFileName & "' 파일은" & vbCrLf & "다른 프로세스에서 사용 중이거나 엑셀프로그램 이 설치 되어 있는지 확인하세요.", MsgBoxStyle.Exclamation)
            fnExcelOutputApp = False
        Catch ex As Exception
        End Try

        ' In dialog mode fnRunFile is called with the chosen name whatever the outcome of the
        ' export.
        If blnShowTF Then fnRunFile(strFileName, "")
    End Function

    'ADO 방식으로 엑셀 출력
    Public Overloads Shared Function fnExcelOutputNonCSV(ByVal dtTable As DataTable, ByVal strFileName As String, ByVal blnDirectTF As Boolean _
                                               , Optional blnExitsDelTF As Boolean = True, Optional ByRef blnOldVerExcelTF As Boolean = True, Optional blnRunExcelTF As Boolean = True) As Boolean
        ' The function returns True whenever it reaches the end; failures either return False
        ' early or rethrow.
        Dim blnReturn As Boolean = True
        Dim sfd As New SaveFileDialog()

        ' Without blnDirectTF the name is passed to fnRemoveChar and used only as the base of the
        ' dialog's default name; with it the path is used as given.
        If blnDirectTF = False Then strFileName = fnRemoveChar(strFileName, "_", "\/:;*?""<>|[]")

        If strFileName.Length = 0 Then
            ' blnOldVerExcelTF picks both the .xls extension here and the Jet provider below;
            ' otherwise .xlsx with the ACE provider.
            If blnOldVerExcelTF Then
                sfd.FileName = Now.ToString("yyyyMMddHHmm") & ".xls"
            Else
                sfd.FileName = Now.ToString("yyyyMMddHHmm") & ".xlsx"
            End If
        Else
            If blnOldVerExcelTF Then
                sfd.FileName = strFileName & "_" & Now.ToString("yyyyMMddHHmm") & ".xls"
            Else
                sfd.FileName = strFileName & "_" & Now.ToString("yyyyMMddHHmm") & ".xlsx"
            End If
        End If
        sfd.Filter = "Excel file (*.xls,*.xlsx)|*.xls;*.xlsx|All files (*.*)|*.*"

        ' HDR=YES makes the first sheet row the column names; {0} is the file path and {1}, {2}
        ' are filled by String.Format below.
        Dim strExcelProvider As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=""{0}"";Extended Properties='Excel 8.0; HDR={1}; IMEX={2}';Mode=ReadWrite|Share Deny None;Persist Security Info=False"
        Dim strExcelProvider2 As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=""{0}"";Extended Properties='Excel 12.0; HDR={1}; IMEX={2}';Mode=ReadWrite|Share Deny None;Persist Security Info=False"
        Dim strSaveFile As String = strFileName
        Dim strOleDb As String = ""
        Dim conExcel As New OleDb.OleDbConnection
        Dim oCmd As OleDb.OleDbCommand

        'SUB##################################################################################################
        Dim intTab As Integer = 0 '엑셀 시트
        Dim intPage As Integer = 0

        If blnDirectTF = False Then
            If sfd.ShowDialog() = DialogResult.OK Then
                strFileName = sfd.FileName
            Else
                Return False
            End If
        End If

        ' This checks the file written: the name chosen in the dialog, or the one passed with blnDirectTF True.
        If System.IO.File.Exists(strFileName) Then
            ' An existing file is deleted only when blnExitsDelTF is True; otherwise the export
            ' stops with False before any connection is opened.
            If blnExitsDelTF Then
                '파일이 있으면 삭제
                System.IO.File.Delete(strFileName)
            Else
                Return False
            End If
        End If

        Try
            If blnOldVerExcelTF Then
                strSaveFile = strFileName
                strOleDb = String.Format(strExcelProvider, strSaveFile, "YES", "0")
            Else
                strSaveFile = strFileName
                strOleDb = String.Format(strExcelProvider2, strSaveFile, "YES", "0")
            End If

            conExcel = New OleDb.OleDbConnection(strOleDb)
            conExcel.Open()

            'Excel 파일에 Table 만들기
            Dim strSheetName As String = ""

            ' The table name is "sheet" plus intTab, which stays 0, so every export writes to one
            ' sheet named sheet0.
            strSheetName = "sheet"

            'Create table script start
            Dim sinColTitle As New System.Text.StringBuilder
            Dim sinColInsert As New System.Text.StringBuilder
            ' Both lists follow dtTable.Columns order, so the CREATE TABLE columns, the INSERT
            ' column list and the parameters line up by position.
            For Each adcTable As DataColumn In dtTable.Columns
                If sinColTitle.Length > 0 Then
                    sinColTitle.Append(",")
                    sinColInsert.Append(",")
                End If

                ' Every column is declared as text, so numbers and dates are written as strings.
                sinColTitle.Append("[" & adcTable.ColumnName.Replace("'", "''") & "] text")
                sinColInsert.Append("[" & adcTable.ColumnName.Replace("'", "''") & "]")
            Next
            ' A failure to create the table is ignored, and the inserts are still attempted.
            Try
                oCmd = New OleDb.OleDbCommand("CREATE TABLE [" & strSheetName & intTab.ToString & "] (" & sinColTitle.ToString & ")", conExcel)
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Dim BufferArray As New System.Text.StringBuilder

            intTab = 0
            intPage = 0

            'INSERT INTO
            For Each drRow As DataRow In dtTable.Rows
                BufferArray = New System.Text.StringBuilder
                ' Each row gets a new command so its parameter list starts empty.
                oCmd = New OleDb.OleDbCommand()
                oCmd.Connection = conExcel

                For Each dcColumn As DataColumn In dtTable.Columns
                    If BufferArray.Length > 0 Then
                        BufferArray.Append(",")
                    End If

                    BufferArray.Append("?")
                    ' OLE DB binds "?" placeholders by position, so the @p names only need to be
                    ' distinct; ToString turns DBNull into an empty string.
                    oCmd.Parameters.AddWithValue("@p" & oCmd.Parameters.Count.ToString, drRow(dcColumn.ColumnName).ToString)
                Next

                oCmd.CommandText = "INSERT INTO [" & strSheetName & intTab.ToString & "](" & sinColInsert.ToString & ") VALUES (" & BufferArray.ToString & ")"
                oCmd.ExecuteNonQuery()
            Next

        Catch ex As Exception
            ' The exception is rethrown with the same message and the original as inner exception;
            ' the Finally block still runs first.
            Throw New System.Exception(ex.Message, ex)
        Finally
            If conExcel IsNot Nothing Then conExcel.Close()

            '출력한 파일을 자동으로 실행
            If blnRunExcelTF Then
                Try
                    If System.IO.File.Exists(strSaveFile) Then
                        Process.Start(strSaveFile)
                    End If
                Catch ex As Exception
                End Try
            End If
        End Try

        Return blnReturn
    End Function

End Class
