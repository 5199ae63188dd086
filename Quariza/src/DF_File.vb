' Exports tabular data from a DataGridView, a DataSet or a ListView into Excel workbooks by
' treating the file as an OLE DB database. Each sheet is made with CREATE TABLE, with every column
' typed as text, and is then filled by one parameterised INSERT per row. Each export cleans the
' file name with fnRemoveChar, proposes a name stamped with yyyyMMddHHmm, may ask for a path
' through a SaveFileDialog, and deletes or refuses an existing file before connecting. The Jet
' provider serves .xls and the ACE provider serves the other case; the connection is closed in
' each Finally block, and the file can then be opened in its associated program. The DataGridView
' export copies the visible grid into a DataSet and hands it to the DataSet export, while a
' separate helper collects values from a panel's controls into an ArrayList.
Imports System.IO
Imports System.Text
Imports System.Windows.Forms

Partial Public Class DF
    ''' <summary>
    ''' DataGridView의 데이터를 엑셀로 내보내기
    ''' </summary>
    ''' <param name="dgvList">DataGridView</param>
    ''' <param name="strFileName">파일명</param>
    ''' <param name="blnDirectTF">true:바로 엑셀저장 , false:파일저장창 출력</param>
    ''' <param name="strSheetName">시트명</param>
    ''' <remarks>2015년 11월 30일</remarks>
    Public Overloads Shared Function fnExcelOutput(ByVal dgvList As DataGridView, _
                                         ByVal strFileName As String, _
                                         ByVal blnDirectTF As Boolean, _
                                         ByVal strSheetName As String) As Boolean

        ' The dialog is created on every call but shown only when blnDirectTF is False; until then
        ' its FileName is only the suggested name.
        Dim dlgSave As New SaveFileDialog
        Dim strSetSheetName As String = strSheetName

        ' On the direct path this cleaned name is passed on to the DataSet export as it is,
        ' without the timestamp and extension added below.
        strFileName = fnRemoveChar(strFileName, "_", "\/:;*?""<>|[]")

        ' An empty name gives a suggestion made only of the twelve-digit yyyyMMddHHmm stamp plus
        ' .xls; a name such as Sales becomes Sales, an underscore, the stamp and .xls.
        If strFileName.Length = 0 Then
            dlgSave.FileName = Now.ToString("yyyyMMddHHmm") + ".xls"
        Else
            dlgSave.FileName = strFileName + "_" + Now.ToString("yyyyMMddHHmm") + ".xls"
        End If
        dlgSave.Filter = "Excel file (*.xls)|*.xls|All files (*.*)|*.*"

        '파일 다이로그 확인시
        If Not blnDirectTF Then
            ' Cancelling returns False before any DataSet is built or any file is touched.
            If dlgSave.ShowDialog = DialogResult.OK Then
                strFileName = dlgSave.FileName
            Else
                Return False
            End If
        End If


        Dim ds As DataSet = New DataSet
        Dim dtRow As DataRow
        Dim dtColumns As System.Data.DataColumnCollection
        Try
            ' The table name becomes the worksheet name in the DataSet export, so strSheetName
            ' decides the sheet title.
            ds.Tables.Add(strSetSheetName)
            dtColumns = ds.Tables.Item(strSetSheetName).Columns

            'dataGrid 컬럼 헤더만 추가
            For Each dtCol As DataGridViewColumn In dgvList.Columns
                ' Hidden grid columns are left out. The DataTable column is named by the header
                ' text, so two visible columns with the same header make Add throw, and the catch
                ' below ends the copy.
                If dtCol.Visible Then
                    dtColumns.Add(dtCol.HeaderText)
                End If
            Next
            dtColumns = Nothing

            'dataGrid 데이터 추가
            For Each dtRows As DataGridViewRow In dgvList.Rows
                ' The uncommitted new-row placeholder and hidden rows are skipped.
                If dtRows.IsNewRow = False AndAlso dtRows.Visible Then
                    dtRow = ds.Tables.Item(strSetSheetName).NewRow
                    For Each dtCol As DataGridViewColumn In dgvList.Columns
                        ' Cells are looked up by the grid column's Name but stored under its
                        ' HeaderText, which matches the DataTable columns created above.
                        If dtCol.Visible Then dtRow.Item(dtCol.HeaderText) = dtRows.Cells.Item(dtCol.Name).Value
                    Next
                    ds.Tables.Item(strSetSheetName).Rows.Add(dtRow)
                End If
            Next
        Catch ex As Exception
            ' The error is reported, not rethrown; any rows copied before it are still exported
            ' below.
            fnErrorReportQuariZa("DF:fnExcelOutput(DataGridView을 Excel로 변환)", ex)
        Finally
        End Try

        ' The overload's defaults apply here: an existing file is deleted, the Jet .xls connection
        ' is used, and the file is opened afterwards. The name passed is the dialog path when one
        ' was chosen, written there as it is, without a second dialog.
        Return fnExcelOutput(ds, strFileName, True)
    End Function
    ''' <summary>
    ''' DataSet를 엑셀로 내보내기
    ''' </summary>
    ''' <param name="blnDirectTF">true:바로 엑셀저장 , false:파일저장창 출력</param>
    ''' <param name="blnExitsDelTF">true:기존파일삭제후 재생성 , false:기존파일 유지</param>
    ''' <remarks>2015년 9월 23일</remarks>
    Public Overloads Shared Function fnExcelOutputNonCSV(ByVal dsDataSet As DataSet, _
                            ByVal strFileName As String, _
                            ByVal blnDirectTF As Boolean, _
                            Optional ByVal blnExitsDelTF As Boolean = True, _
                            Optional ByRef blnOldVerExcelTF As Boolean = True, _
                            Optional ByVal blnRunExcelTF As Boolean = True _
                            ) As Boolean
        Dim fnReturn As Boolean = True
        Dim dlgSave As New SaveFileDialog

        ' The result serves both as the suggestion's base and, on the direct path, as the path
        ' that is written.
        strFileName = fnRemoveChar(strFileName, "_", "\/:;*?""<>|[]")

        If strFileName.Length = 0 Then
            dlgSave.FileName = Now.ToString("yyyyMMddHHmm") + ".xls"
        Else
            dlgSave.FileName = strFileName + "_" + Now.ToString("yyyyMMddHHmm") + ".xls"
        End If

        dlgSave.Filter = "Excel file (*.xls)|*.xls|All files (*.*)|*.*"

        ' Both templates take the path, HDR and IMEX in slots 0 to 2; with HDR=YES the first sheet
        ' row holds the column names given by CREATE TABLE.
        Dim OLEDB_CONN_STR_XLS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=""{0}"";" _
                                           & "Extended Properties='Excel 8.0; HDR={1}; IMEX={2}';" _
                                           & "Mode=ReadWrite|Share Deny None;Persist Security Info=False"
        Dim OLEDB_CONN_STR_XLSX As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=""{0}"";" _
                                           & "Extended Properties='Excel 12.0; HDR={1}; IMEX={2}';" _
                                           & "Mode=ReadWrite|Share Deny None;Persist Security Info=False"
        Dim strFilePath As String = strFileName
        Dim strExcelConString As String = String.Empty
        Dim cliCon As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim cliCom As OleDb.OleDbCommand
        Dim intTableCnt As Integer = 0
        Dim intRows As Integer = 0
        Dim intSheet1ColCun As Integer = 0

        ' Without the dialog the cleaned name is the file path; since folder separators are in the
        ' cleaned set, it resolves against the current directory.
        If Not blnDirectTF Then
            If dlgSave.ShowDialog = DialogResult.OK Then
                strFileName = dlgSave.FileName
            Else
                Return False
            End If
        End If

        ' This check runs on the file that is written: the name as passed on the direct path, the
        ' file picked in the dialog otherwise.
        If System.IO.File.Exists(strFileName) Then
            ' With blnExitsDelTF False, an existing file is left alone and the call returns False
            ' without writing.
            If blnExitsDelTF Then
                File.Delete(strFileName)
            Else
                Return False
            End If
        End If

        Try
            ' blnOldVerExcelTF chooses only the provider; the suggested dialog name ends in .xls
            ' either way.
            If blnOldVerExcelTF Then
                strFilePath = strFileName
                strExcelConString = String.Format(OLEDB_CONN_STR_XLS, strFilePath, "YES", "0")
            Else
                strFilePath = strFileName
                strExcelConString = String.Format(OLEDB_CONN_STR_XLSX, strFilePath, "YES", "0")
            End If

            'DB연결
            cliCon = New System.Data.OleDb.OleDbConnection(strExcelConString)

            cliCon.Open()

            ' Each DataTable becomes one sheet. A CREATE or INSERT failure in any table stops the
            ' whole export through the rethrow below, and sheets written earlier stay in the file.
            For Each dtTable As DataTable In dsDataSet.Tables
                Dim tblName As String = ""
                tblName = dtTable.TableName
                Dim tableCreateCommand As New StringBuilder
                Dim tableInsertCommand As New StringBuilder
                Dim sqlCmd As OleDb.OleDbCommand

                '테이블 생성
                For Each col As DataColumn In dtTable.Columns
                    If tableCreateCommand.Length > 0 Then
                        tableCreateCommand.Append(",")
                        tableInsertCommand.Append(",")
                    End If
                    ' Every column is declared as text, and single quotes in a column name are
                    ' doubled.
                    tableCreateCommand.Append("[" + col.ColumnName.Replace("'", "''") + "] text")
                    tableInsertCommand.Append("[" + col.ColumnName.Replace("'", "''") + "]")
                Next

                Try
                    ' The sheet name is the table name with the table's position appended; tables
                    ' Orders and Items in that order become Orders0 and Items1.
                    sqlCmd = New OleDb.OleDbCommand("CREATE TABLE [" + tblName + intTableCnt.ToString() + "] (" + tableCreateCommand.ToString + ")", cliCon)
                    sqlCmd.ExecuteNonQuery()
                Catch ex As Exception
                    Throw New Exception(ex.Message, ex)
                End Try

                'data insert
                Dim addDtString As New StringBuilder

                intRows = 0
                intSheet1ColCun = 0
                ' One INSERT is built and run per row, with no transaction, so rows written before
                ' a failure remain.
                For Each dtRow As DataRow In dtTable.Rows
                    addDtString = New StringBuilder
                    Dim lstValues As New List(Of String)

                    For Each col As DataColumn In dtTable.Columns
                        If addDtString.Length > 0 Then
                            addDtString.Append(",")
                        End If
                        ' OLE DB binds ? placeholders by position, so the parameters must follow
                        ' the column order of tableInsertCommand; both walk dtTable.Columns in the
                        ' same order.
                        addDtString.Append("?")
                        ' ToString turns every value into text to match the text columns, with
                        ' DBNull becoming an empty string.
                        lstValues.Add(dtRow(col.ColumnName).ToString)
                    Next
                    sqlCmd = New OleDb.OleDbCommand("INSERT INTO [" + tblName + intTableCnt.ToString + "]" + "(" + tableInsertCommand.ToString() + ") " + "VALUES (" + addDtString.ToString() + ")" _
                                                      , cliCon)
                    For Each strValue As String In lstValues
                        sqlCmd.Parameters.AddWithValue("?", strValue)
                    Next
                    sqlCmd.ExecuteNonQuery()
                Next

                intTableCnt = intTableCnt + 1 ' 시트RangeNo

            Next

        Catch ex As Exception
            ' The failure is rethrown with the same message, so callers see an exception rather
            ' than False.
            Throw New Exception(ex.Message, ex)
        Finally
            ' The connection is closed whether or not writing succeeded, and before the file is
            ' opened.
            If cliCon IsNot Nothing Then cliCon.Close()

            ' This runs in Finally, so after a failure a partly written file is still opened
            ' before the exception reaches the caller.
            If blnRunExcelTF Then
                '파일열기
                Try
                    ' Process.Start opens the file with the program associated with its extension;
                    ' any failure here is ignored.
                    If System.IO.File.Exists(strFilePath) Then System.Diagnostics.Process.Start(strFilePath)
                Catch ex As Exception
                End Try
            End If

        End Try

        ' fnReturn stays True: a finished write gives True, a cancel or a kept existing file gives
        ' False, and errors throw.
        Return fnReturn
    End Function
    ''' <summary>
    ''' ListView의 데이터를 엑셀로 내보내기(리스트뷰 Hidden 가능)
    ''' </summary>
    ''' <param name="TargetList">리스트뷰</param>
    ''' <param name="strFileName">파일명</param>
    ''' <param name="blnExitsDelTF">true:기존파일삭제후 재생성 , false:기존파일 유지</param>
    Public Overloads Shared Function fnExcelOutputNonCSV(ByVal TargetList As ListView, _
                                                         ByVal strFileName As String, _
                                                         Optional ByVal blnExitsDelTF As Boolean = True, _
                                                         Optional ByRef blnOldVerExcelTF As Boolean = False, _
                                                         Optional ByVal blnRunExcelTF As Boolean = True) As Boolean
        Dim fnReturn As Boolean = True
        Dim strOldFileName As String = strFileName
        Dim dlgSave As New SaveFileDialog

        strFileName = fnRemoveChar(strFileName, "_", "\/:;*?""<>|[]")

        ' The extension follows blnOldVerExcelTF, which defaults to False here, so the suggestion
        ' normally ends in .xlsx to match the ACE connection below.
        If strFileName.Length = 0 Then
            If blnOldVerExcelTF Then
                dlgSave.FileName = Now.ToString("yyyyMMddHHmm") + ".xls"
            Else
                dlgSave.FileName = Now.ToString("yyyyMMddHHmm") + ".xlsx"
            End If
        Else
            If blnOldVerExcelTF Then
                dlgSave.FileName = strFileName + "_" + Now.ToString("yyyyMMddHHmm") + ".xls"
            Else
                dlgSave.FileName = strFileName + "_" + Now.ToString("yyyyMMddHHmm") + ".xlsx"
            End If
        End If

        dlgSave.Filter = "Excel file (*.xls,*.xlsx)|*.xls;*.xlsx|All files (*.*)|*.*"

        Dim OLEDB_CONN_STR_XLS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=""{0}"";" _
                                            & "Extended Properties='Excel 8.0; HDR={1}; IMEX={2}';" _
                                            & "Mode=ReadWrite|Share Deny None;Persist Security Info=False"
        ' This template uses 'Excel 12.0 Xml', the ACE type for .xlsx workbooks, where the other
        ' exports use 'Excel 12.0'.
        Dim OLEDB_CONN_STR_XLSX As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=""{0}"";" _
                                            & "Extended Properties='Excel 12.0 Xml; HDR={1}; IMEX={2}';" _
                                            & "Mode=ReadWrite|Share Deny None;Persist Security Info=False"
        Dim strFilePath As String = strFileName
        Dim strExcelConString As String = String.Empty
        Dim cliCon As OleDb.OleDbConnection = New OleDb.OleDbConnection

        ' This overload has no direct mode: the dialog always appears, and cancelling returns
        ' False.
        If dlgSave.ShowDialog = DialogResult.OK Then
            strFileName = dlgSave.FileName
        Else
            Return False
        End If

        If System.IO.File.Exists(strFileName) Then
            If blnExitsDelTF Then
                File.Delete(strFileName)
            Else
                Return False
            End If
        End If

        Try
            ' Both branches build the connection on strFileName, the path the dialog returned.
            If blnOldVerExcelTF Then
                strFilePath = strFilePath
                strExcelConString = String.Format(OLEDB_CONN_STR_XLS, strFileName, "YES", "0")

            Else
                strFilePath = strFilePath
                strExcelConString = String.Format(OLEDB_CONN_STR_XLSX, strFileName, "YES", "0")

            End If


            'DB연결
            cliCon = New System.Data.OleDb.OleDbConnection(strExcelConString)

            cliCon.Open()

            '테이블 생성
            Dim sqlCmd As OleDb.OleDbCommand
            Dim tableCreateCommand As New StringBuilder
            Dim tableInsertCommand As New StringBuilder

            ' A column counts as visible when its Width is above zero, so zero-width columns are
            ' left out of both the sheet and the inserts.
            For columnIndex As Integer = 0 To TargetList.Columns.Count - 1
                ' Only show visible columns
                If TargetList.Columns(columnIndex).Width > 0 Then
                    If tableCreateCommand.Length > 0 Then
                        tableCreateCommand.Append(",")
                        tableInsertCommand.Append(",")
                    End If
                    ' A header already used as a column name gets "1" appended, then "2" or the
                    ' next free number. For example, three visible columns titled Qty become Qty,
                    ' Qty1 and Qty2.
                    If InStr(tableInsertCommand.ToString(), "[" + TargetList.Columns(columnIndex).Text.Replace("'", "''").Replace(ControlChars.CrLf, "") + "]") = 0 Then
                        ' Header text has single quotes doubled and CR LF pairs removed, so a
                        ' two-line header becomes a one-line column name.
                        tableCreateCommand.Append("[" + TargetList.Columns(columnIndex).Text.Replace("'", "''").Replace(ControlChars.CrLf, "") + "] text")
                        tableInsertCommand.Append("[" + TargetList.Columns(columnIndex).Text.Replace("'", "''").Replace(ControlChars.CrLf, "") + "]")
                    Else
                        If InStr(tableInsertCommand.ToString(), "[" + TargetList.Columns(columnIndex).Text.Replace("'", "''").Replace(ControlChars.CrLf, "") + "1]") = 0 Then
                            tableCreateCommand.Append("[" + TargetList.Columns(columnIndex).Text.Replace("'", "''").Replace(ControlChars.CrLf, "") + "1] text")
                            tableInsertCommand.Append("[" + TargetList.Columns(columnIndex).Text.Replace("'", "''").Replace(ControlChars.CrLf, "") + "1]")
                        Else
                            Dim intDupNo As Integer = 2
                            ' Counts up from 2 until the numbered name is not yet in the insert
                            ' list.
                            While InStr(tableInsertCommand.ToString(), "[" + TargetList.Columns(columnIndex).Text.Replace("'", "''").Replace(ControlChars.CrLf, "") + intDupNo.ToString() + "]") > 0
                                intDupNo += 1
                            End While
                            tableCreateCommand.Append("[" + TargetList.Columns(columnIndex).Text.Replace("'", "''").Replace(ControlChars.CrLf, "") + intDupNo.ToString() + "] text")
                            tableInsertCommand.Append("[" + TargetList.Columns(columnIndex).Text.Replace("'", "''").Replace(ControlChars.CrLf, "") + intDupNo.ToString() + "]")
                        End If
                    End If
                End If

            Next

            Try
                ' The sheet name is fixed. If CREATE fails, the error is passed on and no rows
                ' are inserted.
                sqlCmd = New OleDb.OleDbCommand("CREATE TABLE sheet1(" + tableCreateCommand.ToString + ")", cliCon)
                sqlCmd.ExecuteNonQuery()
            Catch ex As Exception
                Throw New Exception(ex.Message, ex)
            End Try


            'data insert
            Dim addDtString As New StringBuilder

            ' Each ListViewItem becomes one row, with values in the same column order as the
            ' header list.
            For Each row As ListViewItem In TargetList.Items

                addDtString = New StringBuilder
                Dim lstValues As New List(Of String)

                For columnIndex As Integer = 0 To TargetList.Columns.Count - 1
                    ' Only show visible columns
                    If TargetList.Columns(columnIndex).Width > 0 Then
                        If addDtString.Length > 0 Then
                            addDtString.Append(",")
                        End If
                        addDtString.Append("?")
                        ' SubItems(0) is the item's own text, so the column index maps straight to
                        ' the sub-item; an item with fewer sub-items than columns throws here.
                        lstValues.Add(row.SubItems(columnIndex).Text)
                    End If
                Next
                ' The target is the same fixed sheet1 made by the CREATE above.
                sqlCmd = New OleDb.OleDbCommand("INSERT INTO [sheet1" + "]" + "(" + tableInsertCommand.ToString() + ") " + "VALUES (" + addDtString.ToString() + ")" _
                                                , cliCon)
                For Each strValue As String In lstValues
                    sqlCmd.Parameters.AddWithValue("?", strValue)
                Next
                sqlCmd.ExecuteNonQuery()
            Next

        Catch ex As Exception
            ' Errors are not rethrown; the function returns False.
            fnReturn = False
        Finally
            ' The connection is closed before the file is opened, on success and failure alike.
            If cliCon IsNot Nothing Then cliCon.Close()

            If blnRunExcelTF Then
                '파일열기
                Try
                    ' This runs in Finally, so the chosen file is opened even when the export
                    ' ended with False.
                    If File.Exists(strFileName) Then Process.Start(strFileName)
                Catch ex As Exception
                    strFilePath = strFilePath

                End Try
            End If

        End Try

        ' True only when the sheet was created and every item was inserted.
        Return fnReturn
    End Function
    ''' <summary>
    ''' ArrayList에 Control에 있는 Text 담기
    ''' </summary>
    Public Shared Function fnSetTextFromDataRowToAry(ByRef aryPara As ArrayList _
                                              , ByVal pnTarget As Panel _
                                              ) As System.Data.SqlClient.SqlParameter
        ' Only direct children of pnTarget are visited, so the list order follows its Controls
        ' collection.
        Try
            For Each ctlControl As System.Windows.Forms.Control In pnTarget.Controls
                ' The first three characters of the control name decide whether it is collected; a
                ' name shorter than three characters makes Substring throw, and the error is
                ' rewrapped below with the panel's name.
                Select Case ctlControl.Name.Substring(0, 3)
                    Case "lbl", "txt", "cbo", "chk", "rdo", "clr", "dtp"
                        ' Each result of fnSetTextFromDataRow, called without a row, is appended
                        ' to the caller's list.
                        aryPara.Add(fnSetTextFromDataRow(Nothing, ctlControl))
                    Case Else

                End Select
            Next
        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" + ex.Message + vbNewLine + pnTarget.Name, ex)
        Finally
        End Try
        ' No SqlParameter is produced; the collected values reach the caller only through aryPara.
        Return Nothing
    End Function
    ''' <summary>
    ''' DataSet 데이터를 엑셀로 내보내기(테이블 Hidden 가능)
    ''' </summary>
    ''' <param name="dsDataSet">dataset</param>
    ''' <param name="strFileName">파일명</param>
    ''' <param name="blnDirectTF">true:바로 엑셀저장 , false:파일저장창 출력</param>
    Public Overloads Shared Function fnExcelOutput(ByVal dsDataSet As DataSet, _
                                         ByVal strFileName As String, _
                                         ByVal blnDirectTF As Boolean, _
                                         Optional ByVal blnExitsDelTF As Boolean = True, _
                                         Optional ByRef blnOldVerExcelTF As Boolean = True, _
                                         Optional ByVal blnRunExcelTF As Boolean = True _
                                         ) As Boolean
        Dim fnReturn As Boolean = True
        Dim dlgSave As New SaveFileDialog

        ' The name is cleaned only for the dialog. On the direct path it is used as given, so a
        ' full path with a drive and folders can be passed in.
        If Not blnDirectTF Then strFileName = fnRemoveChar(strFileName, "_", "\/:;*?""<>|[]")

        If strFileName.Length = 0 Then
            dlgSave.FileName = Now.ToString("yyyyMMddHHmm") + ".xls"
        Else
            dlgSave.FileName = strFileName + "_" + Now.ToString("yyyyMMddHHmm") + ".xls"
        End If

        dlgSave.Filter = "Excel file (*.xls)|*.xls|All files (*.*)|*.*"

        Dim OLEDB_CONN_STR_XLS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=""{0}"";" _
                                           & "Extended Properties='Excel 8.0; HDR={1}; IMEX={2}';" _
                                           & "Mode=ReadWrite|Share Deny None;Persist Security Info=False"
        Dim OLEDB_CONN_STR_XLSX As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=""{0}"";" _
                                           & "Extended Properties='Excel 12.0; HDR={1}; IMEX={2}';" _
                                           & "Mode=ReadWrite|Share Deny None;Persist Security Info=False"
        Dim strFilePath As String = strFileName
        Dim strExcelConString As String = String.Empty
        Dim cliCon As OleDb.OleDbConnection = New OleDb.OleDbConnection

        If Not blnDirectTF Then
            If dlgSave.ShowDialog = DialogResult.OK Then
                strFileName = dlgSave.FileName
            Else
                Return False
            End If
        End If

        ' With blnExitsDelTF True, the old file is gone before any write is tried.
        If System.IO.File.Exists(strFileName) Then
            If blnExitsDelTF Then
                File.Delete(strFileName)
            Else
                Return False
            End If
        End If

        Try
            If blnOldVerExcelTF Then
                strFilePath = strFileName
                strExcelConString = String.Format(OLEDB_CONN_STR_XLS, strFilePath, "YES", "0")
            Else
                strFilePath = strFileName
                strExcelConString = String.Format(OLEDB_CONN_STR_XLSX, strFilePath, "YES", "0")
            End If

            'DB연결
            cliCon = New OleDb.OleDbConnection(strExcelConString)

            cliCon.Open()


            ' Each DataTable becomes one sheet named exactly by its TableName, without the
            ' position number the NonCSV export appends.
            For Each dtTable As DataTable In dsDataSet.Tables
                Dim tblName As String
                tblName = dtTable.TableName
                Dim tableCreateCommand As New StringBuilder
                Dim tableInsertCommand As New StringBuilder
                Dim sqlCmd As OleDb.OleDbCommand

                '테이블 생성
                For Each col As DataColumn In dtTable.Columns
                    If tableCreateCommand.Length > 0 Then
                        tableCreateCommand.Append(",")
                        tableInsertCommand.Append(",")
                    End If
                    tableCreateCommand.Append("[" + col.ColumnName.Replace("'", "''") + "] text")
                    tableInsertCommand.Append("[" + col.ColumnName.Replace("'", "''") + "]")
                Next

                Try
                    ' A failed CREATE is ignored and the rows are still sent to a table of that
                    ' name; if none exists, the first INSERT fails and the outer catch rethrows.
                    sqlCmd = New OleDb.OleDbCommand("CREATE TABLE [" + tblName + "] (" + tableCreateCommand.ToString + ")", cliCon)
                    sqlCmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try

                'data insert
                Dim addDtString As New StringBuilder
                For Each dtRow As DataRow In dtTable.Rows
                    addDtString = New StringBuilder
                    Dim lstValues As New List(Of String)

                    For Each col As DataColumn In dtTable.Columns
                        If addDtString.Length > 0 Then
                            addDtString.Append(",")
                        End If
                        addDtString.Append("?")
                        ' Values go in as text via ToString, in column order, matching the
                        ' positional ? parameters.
                        lstValues.Add(dtRow(col.ColumnName).ToString)
                    Next
                    sqlCmd = New OleDb.OleDbCommand("INSERT INTO [" + tblName + "]" + "(" + tableInsertCommand.ToString() + ") " + "VALUES (" + addDtString.ToString() + ")" _
                                                    , cliCon)
                    For Each strValue As String In lstValues
                        sqlCmd.Parameters.AddWithValue("?", strValue)
                    Next
                    sqlCmd.ExecuteNonQuery()
                Next
            Next

        Catch ex As Exception
            ' The error reaches the caller as an exception carrying the same message.
            Throw New Exception(ex.Message, ex)
        Finally
            If cliCon IsNot Nothing Then cliCon.Close()

            If blnRunExcelTF Then
                '파일열기
                Try
                    ' strFilePath is the written path on both the direct and the dialog route;
                    ' being in Finally, it is opened even after a failure.
                    If File.Exists(strFilePath) Then Process.Start(strFilePath)
                Catch ex As Exception
                End Try
            End If


        End Try

        ' True whenever no early return or exception occurred.
        Return fnReturn
    End Function
    ''' <summary>
    ''' ListView의 데이터를 엑셀로 내보내기
    ''' </summary>
    ''' <param name="TargetList">리스트뷰</param>
    ''' <param name="strFileName">파일명</param>
    ''' <param name="blnExitsDelTF">true:기존파일삭제후 재생성 , false:기존파일 유지</param>
    Public Shared Function fnExcelOutput2(ByVal TargetList As ListView, _
                                          ByVal strFileName As String, _
                                          Optional ByVal blnExitsDelTF As Boolean = True, _
                                          Optional ByRef blnOldVerExcelTF As Boolean = True, _
                                          Optional ByVal blnRunExcelTF As Boolean = True) As Boolean
        Dim fnReturn As Boolean = True
        ' The name as passed, before cleaning, is kept to name the sheet.
        Dim strOldFileName As String = strFileName
        Dim dlgSave As New SaveFileDialog

        ' The cleaned name is used only for the dialog's suggestion.
        strFileName = fnRemoveChar(strFileName, "_", "\/:;*?""<>|[]")

        If strFileName.Length = 0 Then
            dlgSave.FileName = Now.ToString("yyyyMMddHHmm") + ".xls"
        Else
            dlgSave.FileName = strFileName + "_" + Now.ToString("yyyyMMddHHmm") + ".xls"
        End If
        dlgSave.Filter = "Excel file (*.xls)|*.xls|All files (*.*)|*.*"

        Dim OLEDB_CONN_STR_XLS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=""{0}"";" _
                                            & "Extended Properties='Excel 8.0; HDR={1}; IMEX={2}';" _
                                            & "Mode=ReadWrite|Share Deny None;Persist Security Info=False"
        Dim OLEDB_CONN_STR_XLSX As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=""{0}"";" _
                                            & "Extended Properties='Excel 12.0; HDR={1}; IMEX={2}';" _
                                            & "Mode=ReadWrite|Share Deny None;Persist Security Info=False"
        Dim strFilePath As String = strFileName
        Dim strExcelConString As String = String.Empty
        Dim cliCon As OleDb.OleDbConnection = New OleDb.OleDbConnection

        ' The dialog always appears here; cancelling returns False before any file is touched.
        If dlgSave.ShowDialog = DialogResult.OK Then
            strFileName = dlgSave.FileName
        Else
            Return False
        End If

        If System.IO.File.Exists(strFileName) Then
            If blnExitsDelTF Then
                File.Delete(strFileName)
            Else
                Return False
            End If
        End If

        Try

            If blnOldVerExcelTF Then
                strFilePath = strFilePath
                strExcelConString = String.Format(OLEDB_CONN_STR_XLS, strFileName, "YES", "0")
            Else
                strFilePath = strFilePath
                strExcelConString = String.Format(OLEDB_CONN_STR_XLSX, strFileName, "YES", "0")
            End If

            'DB연결
            cliCon = New OleDb.OleDbConnection(strExcelConString)

            cliCon.Open()

            '테이블 생성
            Dim sqlCmd As OleDb.OleDbCommand
            Dim tableCreateCommand As New StringBuilder
            Dim tableInsertCommand As New StringBuilder

            ' All columns are exported, including zero-width ones, and duplicate header text gets
            ' no renumbering.
            For columnIndex As Integer = 0 To TargetList.Columns.Count - 1
                If tableCreateCommand.Length > 0 Then
                    tableCreateCommand.Append(",")
                    tableInsertCommand.Append(",")
                End If
                tableCreateCommand.Append("[" + TargetList.Columns(columnIndex).Text.Replace("'", "''") + "] text")
                tableInsertCommand.Append("[" + TargetList.Columns(columnIndex).Text.Replace("'", "''") + "]")
            Next

            Try
                ' The sheet is named by the raw name passed in, and any CREATE error is swallowed.
                sqlCmd = New OleDb.OleDbCommand("CREATE TABLE [" + strOldFileName + "] (" + tableCreateCommand.ToString + ")", cliCon)
                sqlCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try


            'data insert
            Dim addDtString As New StringBuilder

            For Each row As ListViewItem In TargetList.Items

                addDtString = New StringBuilder
                Dim lstValues As New List(Of String)

                ' Every column index reads a sub-item, so each item needs one sub-item per column.
                For columnIndex As Integer = 0 To TargetList.Columns.Count - 1
                    If addDtString.Length > 0 Then
                        addDtString.Append(",")
                    End If
                    addDtString.Append("?")
                    lstValues.Add(row.SubItems(columnIndex).Text)
                Next

                ' The trailing $ addresses the worksheet of that name, which is the sheet the
                ' CREATE above made.
                sqlCmd = New OleDb.OleDbCommand("INSERT INTO [" + strOldFileName + "$" + "]" + "(" + tableInsertCommand.ToString() + ") " + "VALUES (" + addDtString.ToString() + ")" _
                                                , cliCon)
                For Each strValue As String In lstValues
                    sqlCmd.Parameters.AddWithValue("?", strValue)
                Next
                sqlCmd.ExecuteNonQuery()
            Next

        Catch ex As Exception
            ' Any error, including an item short of sub-items, ends the export with False rather
            ' than an exception.
            fnReturn = False
        Finally
            If cliCon IsNot Nothing Then cliCon.Close()

            If blnRunExcelTF Then
                '파일열기
                Try
                    ' The chosen file is opened from Finally, whether the export succeeded or not.
                    If File.Exists(strFileName) Then Process.Start(strFileName)
                Catch ex As Exception

                End Try
            End If

        End Try

        Return fnReturn
    End Function
End Class
