' Reads Excel workbooks through Excel automation, and writes ListView or DataGridView contents to
' CSV files. The two input functions copy the workbook to a temp file next to the executable and
' open that copy in an Excel instance. They read each sheet's used range as one array, then quit
' Excel, and they return Nothing if anything fails. Every output overload ends in one ListView
' writer. It asks for a save path, writes optional title, group and header lines, then one quoted
' line per item in code page 949, and opens the saved file. The DataGridView overload first copies
' the grid into a temporary ListView, so the same writer serves both.
Imports System.IO
Imports System.Text

Imports Newtonsoft.Json

Partial Public Class DF

    '================================================================================
    '기능설명 : Excel 내용을 DataSet으로 변환(Application) - Sheet 전체가 한개의 Table로 인식
    '인수목록 : strFileName - Excel Full Name
    '             strSheet - 특정 Sheet명
    '반환값   : DataSet
    '================================================================================
    Public Shared Function fnExcelInputApp(ByVal strFileName As String, Optional ByVal strSheet As String = "") As DataSet
        ' Each sheet that is read becomes one table named after the sheet, with string columns
        ' named "1", "2", ... by position in the used range.
        Dim fnRtn As New DataSet
        ' Only the text after the last dot is kept, so "D:\in\book.v2.xlsx" gives
        ' StartupPath\tempExcel.xlsx. Reading a copy leaves the user's file untouched, and each
        ' call overwrites the same temp file.
        Dim tmpFN As String = Application.StartupPath & "\tempExcel." &
                                strFileName.Split(CChar("."))(strFileName.Split(CChar(".")).Length - 1)
        Dim ErrPointName As String

        ' If the copy fails, the error is ignored and strFileName stays the original path, so the
        ' original workbook is opened instead.
        Try
            File.Copy(strFileName, tmpFN, True)
            strFileName = tmpFN
        Catch ex As Exception

        End Try
        ErrPointName = ""
        Dim excelApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Try
            excelApp = New Microsoft.Office.Interop.Excel.Application

            Dim sheet As Microsoft.Office.Interop.Excel.Worksheet
            Dim wb As Microsoft.Office.Interop.Excel.Workbook = excelApp.Workbooks.Open(strFileName)
            Dim r As Microsoft.Office.Interop.Excel.Range
            Dim myValues As Object(,)
            Dim row As DataRow
            Dim strRowText As String = ""
            Dim emptyRowCount As Integer = 0
            Dim emptyColumnCount As Integer = 0

            ' With strSheet empty, every sheet is read. Otherwise only a sheet whose name matches
            ' it exactly is read.
            For Each sheet In wb.Worksheets
                If strSheet = "" Or sheet.Name = strSheet Then
                    r = sheet.UsedRange
                    ' The value of a multi-cell range comes back as a 1-based two-dimensional
                    ' array, which is why the reads below add 1 to both indexes. A sheet with no
                    ' used cells yields Nothing and is skipped.
                    myValues = r.Value(Type.Missing)
                    If myValues Is Nothing Then Continue For
                    If myValues.Length > 0 Then
                        fnRtn.Tables.Add(sheet.Name)
                        ' The used range can start below row 1 or right of column A, so column "1"
                        ' is the first used column and not necessarily column A.
                        For columnIndex = 0 To r.Columns.Count - 1
                            fnRtn.Tables(sheet.Name).Columns.Add(CStr(columnIndex + 1), GetType(String))
                        Next

                        '행단위로
                        emptyRowCount = 0
                        For rowIndex = 0 To r.Rows.Count - 1
                            ErrPointName = rowIndex & "_A"
                            row = fnRtn.Tables(sheet.Name).NewRow
                            ErrPointName = rowIndex & "_B"
                            emptyColumnCount = 0
                            strRowText = ""
                            '컬럼단위로
                            For columnIndex = 0 To r.Columns.Count - 1
                                ErrPointName = rowIndex & "_" & columnIndex & "_1"
                                ' Cells that the loop never reaches keep DBNull in the row.
                                row(columnIndex) = myValues(rowIndex + 1, columnIndex + 1)
                                ErrPointName = rowIndex & "_" & columnIndex & "_2"
                                ' DBNull.Value.ToString gives "", so blank cells count as empty
                                ' here.
                                If row(columnIndex).ToString.Length > 0 Then
                                    emptyColumnCount = 0
                                    strRowText = strRowText & row(columnIndex).ToString
                                Else
                                    emptyColumnCount = emptyColumnCount + 1
                                End If
                                ' In a 300-column row with text only in the first cell, the count
                                ' reaches 201 at columnIndex 201. The loop then exits and columns
                                ' 202 onward stay DBNull.
                                If emptyColumnCount > 200 Then Exit For '연속적으로 빈 컬럼이 200건 이상시 다음행으로 넘어감
                            Next
                            ' The row is added even when it is blank, so blank rows up to the
                            ' cut-off appear in the table.
                            fnRtn.Tables(sheet.Name).Rows.Add(row)
                            ErrPointName = rowIndex & "_C"
                            ' A row counts as empty when none of its cells has text. The counter
                            ' is reset by a non-empty row and at the start of each sheet.
                            If strRowText.Length = 0 Then emptyRowCount = emptyRowCount + 1 Else emptyRowCount = 0
                            ' The 201st consecutive blank row has already been added when the
                            ' sheet is left.
                            If emptyRowCount > 200 Then Exit For '연속적으로 빈 행이 200건 이상시 다음시트로 넘어감
                        Next
                    End If
                End If
            Next

            ' Turning alerts off before Close lets the workbook close without a save prompt.
            excelApp.DisplayAlerts = False
            ErrPointName = "D"
            wb.Close()

            ErrPointName = "E"
            excelApp.Quit()
            ErrPointName = "F"
            excelApp = Nothing
            ErrPointName = "G"
        Catch ex As Exception
            ' Any failure returns Nothing, never a partly filled DataSet. Excel is quit without
            ' saving, which closes the workbook, so no hidden Excel stays running.
            fnRtn = Nothing
            If excelApp IsNot Nothing Then
                excelApp.DisplayAlerts = False
                excelApp.Quit()
            End If
        Finally
            ' Forcing a collection on both the success and failure paths lets the runtime wrappers
            ' around the Excel COM objects be released.
            GC.Collect()
        End Try

        Return fnRtn
    End Function

    '================================================================================
    '기능설명 : Excel 내용을 DataTable로 변환(Application)
    '인수목록 : strFileName - Excel Full Name
    '반환값   : DataTable
    '================================================================================
    Public Shared Function fnExcelInputForSheetApp(ByVal strFileName As String) As DataTable
        ' The result is a one-column list of sheet names, one row for each sheet whose used range
        ' returned data, in workbook order.
        Dim fnRtn As New DataTable
        Dim tmpFN As String = Application.StartupPath & "\tempExcel." &
                                strFileName.Split(CChar("."))(strFileName.Split(CChar(".")).Length - 1)
        Dim ErrPointName As String

        Try
            ' The column is added before the copy, so it still exists when the copy fails and the
            ' rest of this block is skipped.
            fnRtn.Columns.Add("TABLE_NAME", GetType(String))
            File.Copy(strFileName, tmpFN, True)
            strFileName = tmpFN
        Catch ex As Exception

        End Try
        ErrPointName = ""
        Dim excelApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Try
            excelApp = New Microsoft.Office.Interop.Excel.Application

            Dim sheet As Microsoft.Office.Interop.Excel.Worksheet
            Dim wb As Microsoft.Office.Interop.Excel.Workbook = excelApp.Workbooks.Open(strFileName)
            Dim r As Microsoft.Office.Interop.Excel.Range
            Dim myValues As Object(,)
            Dim row As DataRow

            For Each sheet In wb.Worksheets
                r = sheet.UsedRange
                myValues = r.Value(Type.Missing)
                ' Uses the same emptiness test as fnExcelInputApp, so this list names the same
                ' sheets that function would turn into tables.
                If myValues Is Nothing Then Continue For
                If myValues.Length > 0 Then
                    row = fnRtn.NewRow
                    row("TABLE_NAME") = sheet.Name
                    fnRtn.Rows.Add(row)
                End If
            Next

            ErrPointName = "D"
            excelApp.DisplayAlerts = False
            wb.Close()
            ErrPointName = "E"
            excelApp.Quit()
            ErrPointName = "F"
            excelApp = Nothing
            ErrPointName = "G"
        Catch ex As Exception
            ' Any failure returns Nothing rather than a partial list. Excel is quit without
            ' saving, which closes the workbook, so no hidden Excel stays running.
            fnRtn = Nothing
            If excelApp IsNot Nothing Then
                excelApp.DisplayAlerts = False
                excelApp.Quit()
            End If
        Finally
            GC.Collect()
        End Try

        Return fnRtn
    End Function

#Region "fnExcelOutput"
    ''' <param name="TargetList">Output할 ListView Object</param>
    Public Overloads Shared Sub fnExcelOutput(ByVal TargetList As ListView, ByVal ZeroWidthExceptTF As Boolean)
        ' These short overloads all forward to the full version, exporting all items with no
        ' excluded captions. When not given, zero-width columns are kept.
        fnExcelOutput(TargetList, "", "", enExcelOutput.All, ZeroWidthExceptTF)
    End Sub
    ''' <param name="TargetList">Output할 ListView Object</param>
    Public Overloads Shared Sub fnExcelOutput(ByVal TargetList As ListView)
        fnExcelOutput(TargetList, "", "", enExcelOutput.All, False)
    End Sub
    ''' <param name="TargetList">Output할 ListView Object</param>
    ''' <param name="FileName">자동으로 만들어지는 저장파일명에 추가될 문자열</param>
    Public Overloads Shared Sub fnExcelOutput(ByVal TargetList As ListView, ByVal FileName As String,
                                              ByVal ZeroWidthExceptTF As Boolean)
        fnExcelOutput(TargetList, "", FileName, enExcelOutput.All, ZeroWidthExceptTF)
    End Sub
    ''' <param name="TargetList">Output할 ListView Object</param>
    ''' <param name="FileName">자동으로 만들어지는 저장파일명에 추가될 문자열</param>
    Public Overloads Shared Function fnExcelOutput(ByVal TargetList As ListView, ByVal FileName As String) As Boolean
        ' This is the only short overload that passes the success flag back to its caller.
        Return fnExcelOutput(TargetList, "", FileName, enExcelOutput.All, False)
    End Function
    Public Overloads Shared Sub fnExcelOutput(ByVal TargetList As ListView, ByVal strExcept As String, ByVal FileName As String)
        fnExcelOutput(TargetList, strExcept, FileName, enExcelOutput.All, False)
    End Sub
    ''' <param name="TargetList">Output할 ListView Object</param>
    ''' <param name="strExcept">Output 제외할 Column Caption(ex:**순위,**등락)</param>
    ''' <param name="FileName">자동으로 만들어지는 저장파일명에 추가될 문자열</param>
    Public Overloads Shared Function fnExcelOutput(ByVal TargetList As ListView, ByVal strExcept As String, ByVal FileName As String,
                                              ByVal OutputTarget As enExcelOutput, ByVal ZeroWidthExceptTF As Boolean,
                                              Optional ByVal blnDoubleHeaderTF As Boolean = False,
                                              Optional ByVal strTitle As String = "", Optional ByVal strTitleSub As String = "") As Boolean
        Dim Success As Boolean = False
        Try
            Dim dlgSave As New SaveFileDialog
            ' The cleaned name only seeds the dialog's suggested name, and the user may change it.
            FileName = fnRemoveChar(FileName, "_", "\/:;*?""<>|[]")
            If FileName.Length = 0 Then
                dlgSave.FileName = Now.ToString("yyyyMMddHHmm") & ".csv"
            Else
                ' A name of "Sales" suggests "Sales_" followed by the 12-digit yyyyMMddHHmm stamp
                ' and ".csv".
                dlgSave.FileName = FileName & "_" & Now.ToString("yyyyMMddHHmm") & ".csv"
            End If
            dlgSave.Filter = "Excel file (*.csv)|*.csv;*.xls|All files (*.*)|*.*"
            If dlgSave.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' FileMode.Create truncates an existing file of the same name.
                Dim FS As New FileStream(dlgSave.FileName, FileMode.Create)
                Dim binWrtr As New BinaryWriter(FS)

                Dim NameStr As String = ""
                Dim TitleStr As String = ""
                Dim i As Integer = 0
                ' Title lines are written as raw text without quoting, and each one ends in a bare
                ' LF.
                If strTitle.Length > 0 Then
                    TitleStr = strTitle
                    TitleStr += vbLf
                    Dim arrResultData As Byte() = System.Text.Encoding.GetEncoding(949).GetBytes(TitleStr)
                    TitleStr = ""
                    binWrtr.Write(arrResultData)
                End If
                If strTitleSub.Length > 0 Then
                    TitleStr = strTitleSub
                    TitleStr += vbLf
                    Dim arrResultData As Byte() = System.Text.Encoding.GetEncoding(949).GetBytes(TitleStr)
                    TitleStr = ""
                    binWrtr.Write(arrResultData)
                End If
                ' The group line shows the text before the first "_" once per run of equal groups.
                ' For "Q1_Sales","Q1_Cost","Q2_Sales" it builds "Q1,", then "Q1,,", then
                ' "Q1,,Q2,".
                If blnDoubleHeaderTF Then
                    Dim strGroupName As String = ""
                    For i = 0 To TargetList.Columns.Count - 1
                        ' InStr tests whether the caption appears anywhere in strExcept, so
                        ' exclusion works by substring. With "Rank,Change", columns "Rank",
                        ' "Change" and "an" are all dropped.
                        If InStr(strExcept, TargetList.Columns(i).Text) = 0 Then
                            ' A column is kept when zero-width filtering is off, or when its width
                            ' is above 0. The group line, header and fnReturnExcelRowData repeat
                            ' both filters, so every line has the same field count.
                            If ZeroWidthExceptTF = False Or (ZeroWidthExceptTF And TargetList.Columns(i).Width > 0) Then
                                If strGroupName = TargetList.Columns(i).Text.Split(CChar("_"))(0) Then
                                    TitleStr = TitleStr & ","
                                Else
                                    strGroupName = TargetList.Columns(i).Text.Split(CChar("_"))(0)
                                    TitleStr = TitleStr & strGroupName & ","
                                End If
                            End If
                        End If
                    Next
                    ' TrimEnd removes every trailing comma, so blank group cells at the end
                    ' vanish. "Q1_A","Q1_B" gives "Q1,," and then "Q1".
                    TitleStr = TitleStr.TrimEnd(","c)
                    TitleStr += vbLf
                    Dim arrResultData As Byte() = System.Text.Encoding.GetEncoding(949).GetBytes(TitleStr)
                    TitleStr = ""
                    binWrtr.Write(arrResultData)
                End If

                For i = 0 To TargetList.Columns.Count - 1
                    If InStr(strExcept, TargetList.Columns(i).Text) = 0 Then
                        If ZeroWidthExceptTF = False Or (ZeroWidthExceptTF And TargetList.Columns(i).Width > 0) Then
                            If blnDoubleHeaderTF Then
                                ' The header shows the part after the first "_", or the whole
                                ' caption when there is no "_". Text after a second "_" is
                                ' dropped.
                                If TargetList.Columns(i).Text.Split(CChar("_")).Length > 1 Then
                                    TitleStr = TitleStr & TargetList.Columns(i).Text.Split(CChar("_"))(1) & ","
                                Else
                                    TitleStr = TitleStr & TargetList.Columns(i).Text.Split(CChar("_"))(0) & ","
                                End If
                            Else
                                ' Header captions are written unquoted, unlike the data fields.
                                TitleStr = TitleStr & TargetList.Columns(i).Text & ","
                            End If
                        End If
                    End If
                Next
                TitleStr = TitleStr.TrimEnd(","c)
                TitleStr += vbLf
                Dim arrResultData2 As Byte() = System.Text.Encoding.GetEncoding(949).GetBytes(TitleStr)
                TitleStr = ""
                binWrtr.Write(arrResultData2)

                ' Checked and Selected write only those items, in the order of their collections.
                Select Case OutputTarget
                    Case enExcelOutput.All
                        Dim TarLvItem As ListViewItem
                        For Each TarLvItem In TargetList.Items
                            binWrtr.Write(fnReturnExcelRowData(TarLvItem, TargetList, strExcept, ZeroWidthExceptTF))
                        Next
                    Case enExcelOutput.Checked
                        Dim TarLvItem As ListViewItem
                        For Each TarLvItem In TargetList.CheckedItems
                            binWrtr.Write(fnReturnExcelRowData(TarLvItem, TargetList, strExcept, ZeroWidthExceptTF))
                        Next
                    Case enExcelOutput.Selected
                        Dim TarLvItem As ListViewItem
                        For Each TarLvItem In TargetList.SelectedItems
                            binWrtr.Write(fnReturnExcelRowData(TarLvItem, TargetList, strExcept, ZeroWidthExceptTF))
                        Next
                End Select

                ' FileName now holds the saved path, which Process.Start uses below.
                FileName = dlgSave.FileName
                binWrtr.Close()
                FS.Close()
                Success = True
            Else
                FileName = ""
            End If
            dlgSave.Dispose()
        Catch ex As IOException
            ' The message reports the file as in use by another process. Any other exception is
            ' ignored and the function returns False.
            MsgBox("'" & FileName & "' 파일은" & vbCrLf & "다른 프로세스에서 사용 중이므로 프로세스에서 액세스할 수 없습니다.", MsgBoxStyle.Exclamation)
        Catch ex As Exception

        End Try
        If Success Then
            Try
                ' Opens the saved file with the program Windows associates with its extension.
                System.Diagnostics.Process.Start(FileName)
            Catch ex As Exception
                MsgBox("엑셀 프로그램을 실행할 수 없습니다.", MsgBoxStyle.Exclamation)
            End Try
        End If
        Return Success
    End Function

    ''' <summary>
    ''' Builds one CSV line for an item, using the same caption and width filters as the header so
    ''' the field count matches.
    ''' </summary>
    Private Shared Function fnReturnExcelRowData(ByVal TarLvItem As ListViewItem, ByVal TargetList As ListView,
                                                 ByVal strExcept As String, ByVal ZeroWidthExceptTF As Boolean) As Byte()
        Dim myString As String = "", data As String = ""
        ' The array starts empty, and it is returned unchanged if anything fails, so such an item
        ' adds nothing to the file.
        Dim arrResultData As Byte() = System.Text.Encoding.GetEncoding(949).GetBytes(myString)
        Dim i As Integer = 0
        Try
            For i = 0 To TargetList.Columns.Count - 1
                If InStr(strExcept, TargetList.Columns(i).Text) = 0 Then
                    If ZeroWidthExceptTF = False Or (ZeroWidthExceptTF And TargetList.Columns(i).Width > 0) Then
                        ' Each field is quoted with inner quotes doubled, so a"b becomes "a""b".
                        ' An ideographic space becomes LF, giving a multi-line cell. SubItems(i)
                        ' is read by column position, so subitems must line up with columns.
                        data = """" & TarLvItem.SubItems(i).Text.Replace("　", vbLf).Replace("""", """""") & """"
                        myString = myString & data & ","
                    End If
                End If
            Next
            myString = myString.TrimEnd(","c)
            myString += vbLf
            arrResultData = System.Text.Encoding.GetEncoding(949).GetBytes(myString)
        Catch ex As Exception

        End Try
        Return arrResultData
    End Function

    ''' <summary>
    ''' Copies the grid into a temporary ListView and passes it to the two-argument ListView
    ''' overload. The CSV therefore holds every visible row, with no excluded captions.
    ''' </summary>
    Public Shared Overloads Function fnExcelOutput(ByVal dgvList As DataGridView, ByVal strFileName As String) As Boolean
        Dim lvList As New ListView
        Dim iColIDx As Integer = -1
        Dim i, j As Integer
        Dim j2 As Integer = 0
        Dim strValue As String = ""

        Try
            ' j2 walks display positions 0, 1, 2 and so on. The loop runs Columns.Count+1 times,
            ' and the last pass finds nothing because the largest DisplayIndex is Count-1.
            For j = 0 To dgvList.Columns.Count

                iColIDx = -1
                For Each x As DataGridViewColumn In dgvList.Columns
                    ' Hidden and checkbox columns are skipped, so the ListView columns follow
                    ' on-screen order without them.
                    If x.Visible And x.GetType.Name <> "DataGridViewCheckBoxColumn" Then
                        If x.DisplayIndex = j2 Then
                            iColIDx = x.Index
                            Exit For
                        End If
                    End If
                Next

                If iColIDx >= 0 Then
                    ' Tag holds the grid column index, so the cell lookups below map each ListView
                    ' column back to its source column.
                    lvList.Columns.Add(dgvList.Columns(iColIDx).HeaderText).Tag = iColIDx
                End If

                j2 = j2 + 1
            Next
            If dgvList.Columns.Count > 0 Then
                For Each dgvRow As DataGridViewRow In dgvList.Rows
                    ' The new-row placeholder and hidden rows are not exported.
                    If dgvRow.IsNewRow = False Then
                        If dgvRow.Visible Then
                            ' The first mapped column becomes the item text, and both Nothing and
                            ' DBNull become "".
                            If dgvRow.Cells.Item(lvList.Columns.Item(0).Tag).Value IsNot Nothing Then
                                If dgvRow.Cells.Item(lvList.Columns.Item(0).Tag).Value Is DBNull.Value Then
                                    strValue = ""
                                Else
                                    strValue = dgvRow.Cells.Item(lvList.Columns.Item(0).Tag).Value
                                End If
                            Else
                                strValue = ""
                            End If

                            With lvList.Items.Add(strValue, 0)
                                ' The remaining columns become subitems in the same order, so
                                ' subitem i matches column i as fnReturnExcelRowData expects.
                                For i = 1 To lvList.Columns.Count - 1
                                    If dgvRow.Cells.Item(lvList.Columns.Item(i).Tag).Value IsNot Nothing Then
                                        If dgvRow.Cells.Item(lvList.Columns.Item(i).Tag).Value Is DBNull.Value Then
                                            .SubItems.Add("")
                                        Else
                                            .SubItems.Add(dgvRow.Cells.Item(lvList.Columns.Item(i).Tag).Value.ToString)
                                        End If
                                    Else
                                        .SubItems.Add("")
                                    End If

                                Next
                            End With
                        End If
                    End If
                Next
            End If
        Catch ex As Exception

        End Try

        ' An exception during copying ends the copy, but the ListView built up to that point is
        ' still exported.
        Return fnExcelOutput(lvList, strFileName)

    End Function
#End Region

End Class
