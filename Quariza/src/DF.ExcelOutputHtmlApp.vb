' Exports the rows of a DataGridView or ListView in one of two ways: as an HTML table saved under
' an .xls name, or as a real workbook built through Excel automation. The HTML path writes its
' parts in order: the table start and caption, then header rows built by splitting each header
' text on underscores and merging equal neighbouring parts, then one row per item from the
' matching private row builder. Every part is converted to code page 949 bytes and written through
' a BinaryWriter. The automation path fills a two-dimensional object array with headers and cell
' values, assigns it to one worksheet range in a single call, then sizes rows and columns and
' saves. Both paths can ask for a file name through SaveFileDialog and open the result afterwards.
Partial Public Class DF

#Region "엑셀로 보냄"

#Region "기존소스(e:\C#\일반전산\Mdi_G\ClsLy.cs 소스에서 전환)"

    '''<summary>
    '''Html 형식으로 엑셀 출력(Grid Wrap처리)
    ''' </summary>
    ''' <param name="dgvList">DataGridView</param>
    ''' <param name="strFileName">저장할 파일명(국가대표PJT파악.xls)</param>
    ''' <param name="strTitle">그리드위 제목</param>
    ''' <param name="intHeaderRowCount">헤더행수</param>
    ''' <remarks>Html 형식으로 엑셀 출력(Grid Wrap처리)</remarks>
    Public Shared Function fnExcelOutputHtml(ByVal dgvList As DataGridView, ByVal strFileName As String, _
                                                        Optional ByVal strTitle As String = "", _
                                                        Optional ByVal intHeaderRowCount As Integer = 0) As Boolean

        ' Stays False unless the dialog is accepted and every write finishes, and the Finally
        ' closes the file either way. Any exception leaves it False, so nothing is opened at the
        ' end.
        fnExcelOutputHtml = False
        Try
            Dim objSaveFileDialog As New SaveFileDialog
            Dim objStream As System.IO.FileStream
            Dim objBr As System.IO.BinaryWriter
            Dim strDiv As String = "", strHeader As String = ""
            Dim bytOutput() As Byte
            Dim intRowIdx As Integer = 0, intSameCount As Integer = 0, intHeaderDepth As Integer = 0
            Dim strMerger As String = "", strTmp As String = ""
            Dim intColumnWidth As Integer = 0

            ' The name is passed through fnRemoveChar before a yyyyMMddHHmm timestamp is added. An
            ' empty result gives a name made only of the timestamp.
            strFileName = fnRemoveChar(strFileName, "_", "\/:;*?""<>|[]")
            If strFileName.Length = 0 Then
                objSaveFileDialog.FileName = DateAndTime.Now.ToString("yyyyMMddHHmm") & ".xls"
            Else
                objSaveFileDialog.FileName = strFileName & "_" & DateAndTime.Now.ToString("yyyyMMddHHmm") & ".xls"
            End If

            objSaveFileDialog.Filter = "Excel file (*.xls)|*.xls|All files (*.*)|*.*"
            If objSaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' From here strFileName holds the full chosen path, which the IOException message
                ' and Process.Start at the end both use.
                strFileName = objSaveFileDialog.FileName
                ' FileMode.Create truncates an existing file. A file held open by another program
                ' raises IOException here, and the first Catch reports it.
                objStream = New System.IO.FileStream(objSaveFileDialog.FileName, IO.FileMode.Create)
                objBr = New System.IO.BinaryWriter(objStream)
                Try

                strDiv = ""
                strHeader = ""
                intRowIdx = 0
                intSameCount = 0
                intHeaderDepth = 0
                strMerger = ""
                strTmp = ""
                intColumnWidth = 0

                ' The table start and caption are written before the header so the file follows
                ' document order. Caption text goes out without escaping.
                strDiv = "<table border=" & DQ & "1" & DQ & ">" & vbCrLf
                If strTitle.Length > 0 Then
                    strDiv &= "<caption>" & strTitle & "</caption>"
                End If
                strDiv &= vbLf

                ' Code page 949 is the Korean code page. Characters it cannot represent are
                ' substituted during conversion.
                bytOutput = System.Text.Encoding.GetEncoding(949).GetBytes(strDiv)

                strDiv = ""

                objBr.Write(bytOutput)

                '' Grid Header출력
                strDiv &= "<thead align=" & DQ & "center" & DQ & ">" & vbCrLf
                ' With the default intHeaderRowCount of 0 this loop does not run, so only an empty
                ' thead is written and no header text appears. Each pass builds header level
                ' intRowIdx from the underscore-separated parts of every column's header text.
                For intRowIdx = 0 To intHeaderRowCount - 1
                    strDiv &= "<tr>" & vbCrLf

                    For intIdx1 As Integer = 0 To dgvList.Columns.Count - 1
                        intSameCount = 0
                        ' Only visible columns not named SelectTF take part in the header, which
                        ' matches the filter in the row builder.
                        If dgvList.Columns(intIdx1).Visible And dgvList.Columns(intIdx1).Name <> "SelectTF" Then ''프린터출력시
                            strHeader = dgvList.Columns(intIdx1).HeaderText
                            intColumnWidth = dgvList.Columns(intIdx1).Width
                            ' The part count is the header's depth. A column with fewer parts than
                            ' intHeaderRowCount has its last part stretched down over the
                            ' remaining rows.
                            intHeaderDepth = strHeader.Split(CType("_", Char)).Length()
                            If strHeader.Split(CType("_", Char)).Length() > intRowIdx Then
                                strMerger = strHeader.Split(CType("_", Char))(intRowIdx)
                                ' Following columns whose part at this level is equal are absorbed
                                ' into one cell. Raising intIdx1 here makes the outer For skip
                                ' them. The look-ahead does not check Visible or the SelectTF
                                ' name.
                                For intIdx2 As Integer = intIdx1 + 1 To dgvList.Columns.Count - 1
                                    If dgvList.Columns(intIdx2).HeaderText.Split(CType("_", Char)).Length <= intRowIdx OrElse strMerger <> dgvList.Columns(intIdx2).HeaderText.Split(CType("_", Char))(intRowIdx) Then
                                        Exit For
                                    Else
                                        intSameCount = intSameCount + 1
                                        intIdx1 = intIdx1 + 1
                                    End If
                                Next

                                If intSameCount = 0 Then
                                    ' For example, with headers Sales_Q1, Sales_Q2 and Name and
                                    ' two header rows, row 0 gives Sales with rowspan 1 and
                                    ' colspan 2, then Name with rowspan 2. Row 1 gives Q1 and Q2,
                                    ' while Name is skipped because it has only one part.
                                    If (intHeaderRowCount - intHeaderDepth + 1) > 0 Then
                                        strDiv &= "<th rowspan=" & intHeaderRowCount - intHeaderDepth + 1 & " width=" & intColumnWidth & ">" & strMerger & "</th>" & vbCrLf
                                    Else
                                        strDiv &= "<th>" & strMerger & "</th>" & vbCrLf
                                    End If
                                Else
                                    If (intHeaderRowCount - intHeaderDepth + 1) > 0 Then
                                        strDiv &= "<th rowspan=" & intHeaderRowCount - intHeaderDepth + 1 & " colspan=" & intSameCount + 1 & ">" & strMerger & "</th>" & vbCrLf
                                    Else
                                        strDiv &= "<th colspan=" & intSameCount + 1 & ">" & strMerger & "</th>" & vbCrLf
                                    End If
                                End If
                            End If
                        End If
                    Next

                    strDiv &= "</tr>" & vbCrLf
                Next

                strDiv &= "</thead>" & vbCrLf

                bytOutput = System.Text.Encoding.GetEncoding(949).GetBytes(strDiv)

                strDiv = ""

                objBr.Write(bytOutput)

                ' The empty new-row placeholder and hidden rows are left out. Each row's bytes are
                ' written as soon as they are built.
                For Each dgvItem As DataGridViewRow In dgvList.Rows
                    If dgvItem.IsNewRow = False Then
                        If dgvItem.Visible Then
                            objBr.Write(fnExcelOutputHtmlRowData(dgvItem, dgvList, "", True))
                        End If
                    End If
                Next

                Finally
                ' Runs whether or not the writes succeed, so the file handle is released before
                ' any message box or Process.Start.
                objBr.Close()
                objStream.Close()
                objStream.Dispose()
                End Try

                fnExcelOutputHtml = True
            End If

            ' Reached only when no exception occurs.
            objSaveFileDialog.Dispose()
        Catch ex As System.IO.IOException
            MsgBox("'" & strFileName & "' 파일은" & CRLF _
                  & "다른 프로세스에서 사용 중이므로 프로세스에서 액세스할 수 없습니다.", MsgBoxStyle.Exclamation)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

        If fnExcelOutputHtml Then
            Try
                ' Starting a document path opens it with the program registered for the extension.
                ' If that fails, a message is shown and the function still returns True.
                Process.Start(strFileName)
            Catch ex As Exception
                MsgBox("엑셀 프로그램을 실행할 수 없습니다.", MsgBoxStyle.Exclamation)
            End Try
        End If
    End Function


    '''<summary>
    '''DataGridViewRow의 Data를 반환
    ''' </summary>
    ''' <param name="dgvItem">DataGridViewRow</param>
    ''' <param name="TargetList">해당 DataGridView</param>
    ''' <remarks>DataGridViewRow의 Data를 반환</remarks>
    Private Shared Function fnExcelOutputHtmlRowData(ByVal dgvItem As DataGridViewRow, _
                                                     ByVal TargetList As DataGridView, _
                                                     ByVal strExcept As String, ByVal ZeroWidthExceptTF As Boolean) As Byte()

        Dim strDiv As String = "", strItem As String = ""
        ' Starts as an empty array, so an exception while building the row returns zero bytes and
        ' that row is silently dropped.
        Dim bytOutput As Byte() = System.Text.Encoding.GetEncoding(949).GetBytes(strDiv)
        Dim intColIdx As Integer = 0

        Try

            strDiv = "<tr>" & vbCrLf
            For intColIdx = 0 To TargetList.Columns.Count - 1
                ' A column is skipped when its header text is found inside strExcept.
                If InStr(strExcept, TargetList.Columns(intColIdx).HeaderText) = 0 Then
                    '' Width가 0보다 크기때문에 크기가 0인 Column은 출력되지 않는다.
                    If ((ZeroWidthExceptTF = False) Or (ZeroWidthExceptTF And TargetList.Columns(intColIdx).Width > 0)) And TargetList.Columns(intColIdx).Visible And TargetList.Columns(intColIdx).Name <> "SelectTF" Then
                        ' Convert.ToString turns a Nothing value into an empty string. Only < and
                        ' > are escaped.
                        strItem = "<td>" & Convert.ToString(dgvItem.Cells(intColIdx).Value).Replace("<", "&lt;").Replace(">", "&gt;") & "</td>"
                        strDiv &= strItem & vbCrLf
                    End If
                End If
            Next
            strDiv &= "</tr>" & vbCrLf

            bytOutput = System.Text.Encoding.GetEncoding(949).GetBytes(strDiv)
        Catch ex As Exception

        End Try

        Return bytOutput
    End Function


    ''' <summary>
    ''' Html 형식으로 엑셀 출력(Grid Wrap처리)
    ''' </summary>
    ''' <param name="lvList">ListView</param>
    ''' <param name="strFileName">저장할 파일명(빈문자열을 전달하면 파일명을 물어보고 저장한 후 자동으로 열어준다)</param>
    ''' <returns>성공여부</returns>
    ''' <remarks>Html 형식으로 엑셀 출력(Grid Wrap처리)</remarks>
    Public Shared Function fnExcelOutputHtml(ByVal lvList As ListView, ByVal strFileName As String, _
                                                Optional ByVal strTitle As String = "", _
                                                Optional ByVal intHeaderRowCount As Integer = 0) As Boolean

        fnExcelOutputHtml = False

        ' Controls both the error message and the automatic opening. It is False when the caller
        ' supplies a path.
        Dim blnShowTF As Boolean = True

        Try
            Dim objSaveFileDialog As New SaveFileDialog
            Dim objStream As System.IO.FileStream
            Dim objBr As System.IO.BinaryWriter
            Dim strDiv As String = "", strHeader As String = ""
            Dim bytOutput() As Byte
            Dim intRowIdx As Integer = 0, intSameCount As Integer = 0, intHeaderDepth As Integer = 0
            Dim strMerger As String = "", strTmp As String = ""
            Dim intColumnWidth As Integer = 0

            ' A prompt is shown only when no path is given. The suggested name comes from the
            ' title, not from strFileName.
            If strFileName.Length = 0 Then

                strTitle = fnRemoveChar(strTitle, "_", "\/:;*?""<>|[]")
                objSaveFileDialog.FileName = strTitle & "_" & DateAndTime.Now.ToString("yyyyMMddHHmm") & ".xls"

                objSaveFileDialog.Filter = "Excel file (*.xls)|*.xls|All files (*.*)|*.*"
                If objSaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    strFileName = objSaveFileDialog.FileName
                Else
                    ' Cancelling returns before any file is created.
                    Return False
                End If
                blnShowTF = True
            Else
                blnShowTF = False
            End If

            ' A caller-supplied path is used exactly as given, without fnRemoveChar.
            objStream = New System.IO.FileStream(strFileName, IO.FileMode.Create)
            objBr = New System.IO.BinaryWriter(objStream)
            Try

            strDiv = ""
            strHeader = ""
            intRowIdx = 0
            intSameCount = 0
            intHeaderDepth = 0
            strMerger = ""
            strTmp = ""
            intColumnWidth = 0

            strDiv = "<table border=" & DQ & "1" & DQ & ">" & vbCrLf
            If strTitle.Length > 0 Then
                strDiv &= "<caption>" & strTitle & "</caption>"
            End If
            strDiv &= vbLf

            bytOutput = System.Text.Encoding.GetEncoding(949).GetBytes(strDiv)

            strDiv = ""

            objBr.Write(bytOutput)

            '' Grid Header출력
            strDiv &= "<thead align=" & DQ & "center" & DQ & ">" & vbCrLf

            For intRowIdx = 0 To intHeaderRowCount - 1
                strDiv &= "<tr>" & vbCrLf

                For intIdx1 As Integer = 0 To lvList.Columns.Count - 1
                    intSameCount = 0
                    ' In the ListView variant, a column counts as present when its Width is
                    ' greater than zero, since a ListView column has no Visible flag.
                    If lvList.Columns(intIdx1).Width > 0 Then '' '프린터출력시
                        strHeader = lvList.Columns(intIdx1).Text
                        intColumnWidth = lvList.Columns(intIdx1).Width
                        intHeaderDepth = strHeader.Split(CType("_", Char)).Length()
                        If strHeader.Split(CType("_", Char)).Length() > intRowIdx Then
                            strMerger = strHeader.Split(CType("_", Char))(intRowIdx)
                            For intIdx2 As Integer = intIdx1 + 1 To lvList.Columns.Count - 1
                                If lvList.Columns(intIdx2).Text.Split(CType("_", Char)).Length <= intRowIdx OrElse strMerger <> lvList.Columns(intIdx2).Text.Split(CType("_", Char))(intRowIdx) Then
                                    Exit For
                                Else
                                    intSameCount = intSameCount + 1
                                    intIdx1 = intIdx1 + 1
                                End If
                            Next

                            If intSameCount = 0 Then
                                If (intHeaderRowCount - intHeaderDepth + 1) > 0 Then
                                    strDiv &= "<th rowspan=" & intHeaderRowCount - intHeaderDepth + 1 & " width=" & intColumnWidth & ">" & strMerger & "</th>" & vbCrLf
                                Else
                                    strDiv &= "<th>" & strMerger & "</th>" & vbCrLf
                                End If
                            Else
                                If (intHeaderRowCount - intHeaderDepth + 1) > 0 Then
                                    strDiv &= "<th rowspan=" & intHeaderRowCount - intHeaderDepth + 1 & " colspan=" & intSameCount + 1 & ">" & strMerger & "</th>" & vbCrLf
                                Else
                                    strDiv &= "<th colspan=" & intSameCount + 1 & ">" & strMerger & "</th>" & vbCrLf
                                End If
                            End If
                        End If
                    End If
                Next

                strDiv &= "</tr>" & vbCrLf
            Next

            strDiv &= "</thead>" & vbCrLf

            bytOutput = System.Text.Encoding.GetEncoding(949).GetBytes(strDiv)

            strDiv = ""

            objBr.Write(bytOutput)

            ' Every item is written. Unlike the grid variant, there is no check for visibility or
            ' placeholder rows.
            For Each lvItem As ListViewItem In lvList.Items
                objBr.Write(fnExcelOutputHtmlRowData(lvItem, lvList, "", True))
            Next

            Finally
            objBr.Close()
            objBr.Dispose()
            objStream.Close()
            objStream.Dispose()
            End Try

            ' Disposed only when no exception occurs.
            objSaveFileDialog.Dispose()

            ' Other exceptions are swallowed, so the caller sees only False.
            fnExcelOutputHtml = True
        Catch ex As System.IO.IOException
            ' With a caller-supplied path, IOException is silent and only the False result reports
            ' it.
            If blnShowTF Then
                MsgBox("'" & strFileName & "' 파일은" & CRLF _
                  & "다른 프로세스에서 사용 중이므로 프로세스에서 액세스할 수 없습니다.", MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception

        End Try

        ' Opening happens only in the prompted case, where the user picked the path.
        If fnExcelOutputHtml And blnShowTF Then
            Try
                Process.Start(strFileName)
            Catch ex As Exception
                MsgBox("엑셀 프로그램을 실행할 수 없습니다.", MsgBoxStyle.Exclamation)
            End Try
        End If
    End Function

    '''<summary>
    '''ListViewRow의 Data를 반환
    ''' </summary>
    ''' <param name="lvItem">ListViewItem</param>
    ''' <param name="TargetList">해당 ListView</param>
    ''' <remarks>ListViewRow의 Data를 반환</remarks>
    Private Shared Function fnExcelOutputHtmlRowData(ByVal lvItem As ListViewItem, _
                                                     ByVal TargetList As ListView, _
                                                     ByVal strExcept As String, ByVal ZeroWidthExceptTF As Boolean) As Byte()

        Dim strDiv As String = "", strItem As String = ""
        Dim bytOutput As Byte() = System.Text.Encoding.GetEncoding(949).GetBytes(strDiv)
        Dim intColIdx As Integer = 0

        Try

            strDiv = "<tr>" & vbCrLf
            For intColIdx = 0 To TargetList.Columns.Count - 1
                If InStr(strExcept, TargetList.Columns(intColIdx).Text) = 0 Then
                    '' Width가 0보다 크기때문에 크기가 0인 Column은 출력되지 않는다.
                    If ((ZeroWidthExceptTF = False) Or (ZeroWidthExceptTF And TargetList.Columns(intColIdx).Width > 0)) And TargetList.Columns(intColIdx).Width > 0 Then
                        ' SubItems is indexed by column position. An item with fewer subitems than
                        ' a shown column's index throws, and the Catch then returns an empty
                        ' array, so the row is lost.
                        strItem = "<td>" & lvItem.SubItems(intColIdx).Text.Replace("<", "&lt;").Replace(">", "&gt;") & "</td>"
                        strDiv &= strItem & vbCrLf
                    End If
                End If
            Next
            strDiv &= "</tr>" & vbCrLf

            bytOutput = System.Text.Encoding.GetEncoding(949).GetBytes(strDiv)
        Catch ex As Exception

        End Try

        Return bytOutput
    End Function

    ''' <summary>
    ''' 엑셀 출력
    ''' </summary>
    ''' <param name="dgvList">DataGridView</param>
    ''' <param name="strFileName">저장할 파일명</param>
    Public Shared Function fnExcelOutputApp(ByVal dgvList As DataGridView, ByVal strFileName As String) As Boolean
        ' Prompts for a name, opens Excel afterwards and adds no title row.
        Return fnExcelOutputApp(dgvList, strFileName, True, "")
    End Function

    ''' <summary>
    ''' 엑셀 출력
    ''' </summary>
    ''' <param name="dgvList">DataGridView</param>
    ''' <param name="strFileName">저장할 파일명</param>
    ''' <param name="blnShowTF">저장후 엑셀 오픈 여부</param>
    ''' <param name="strTitle">타이틀</param>
    Public Shared Function fnExcelOutputApp(ByVal dgvList As DataGridView, ByVal strFileName As String, ByVal blnShowTF As Boolean, ByVal strTitle As String) As Boolean
        ' Any failure inside Excel automation is caught and turned into False without a message.
        fnExcelOutputApp = False

        Try
            Dim SaveFileDialog As New SaveFileDialog
            Dim objXls As Microsoft.Office.Interop.Excel.Application = Nothing
            Dim objSheets As Microsoft.Office.Interop.Excel.Worksheet
            Dim objBooks As Microsoft.Office.Interop.Excel.Workbook
            Dim objRange As Microsoft.Office.Interop.Excel.Range, objItems(,) As Object
            Dim r0 As Integer = 0, c0 As Integer = 0

            ' The dialog is used only when Excel is to be shown. Otherwise the name is used as
            ' given, or a timestamp name is generated.
            If blnShowTF Then
                If strFileName.Length = 0 Then
                    SaveFileDialog.FileName = DateAndTime.Now.ToString("yyyyMMddHHmm") & ".xlsx"
                Else
                    strFileName = fnRemoveChar(strFileName, "_", "\/:;*?""<>|[]")
                    SaveFileDialog.FileName = strFileName & "_" & DateAndTime.Now.ToString("yyyyMMddHHmm") & ".xlsx"
                End If
                SaveFileDialog.Filter = "Excel file (*.xls,*.xlsx)|*.xls;*.xlsx|All files (*.*)|*.*"

                If SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    strFileName = SaveFileDialog.FileName
                Else
                    ' An empty name skips all Excel work below, so a cancel returns False.
                    strFileName = ""
                End If
            Else
                If strFileName.Length = 0 Then
                    strFileName = DateAndTime.Now.ToString("yyyyMMddHHmm") & ".xlsx"
                End If
            End If
            If strFileName.Length > 0 Then
                Try
                    objXls = New Microsoft.Office.Interop.Excel.Application
                    ' The upper bounds give Rows.Count + 1 array rows and Columns.Count columns.
                    ' Row 0 holds headers and grid row r goes to array row r + 1.
                    ReDim objItems(dgvList.Rows.Count, dgvList.Columns.Count - 1)
                    r0 = 0
                    c0 = 0

                    objBooks = objXls.Workbooks.Add
                    ''activesheet를 사용하거나 혹은 처음보는 sheet번호를 사용하거나
                    ''둘 중하나를 사용할 수 있다
                    objSheets = objBooks.ActiveSheet
                    ' Used only when the new workbook reports no active sheet.
                    If objSheets Is Nothing Then
                        objSheets = objBooks.Sheets.Item(0)
                    End If

                    ' ------------------------[1행: 제목 셋팅------------------------------------------]
                    If strTitle.Length > 0 Then
                        ' The title occupies row 1, merged across as many cells as the grid has
                        ' columns. r0 then moves the table down one row.
                        objSheets.Range(objSheets.Cells(1, 1), objSheets.Cells(1, 1)).EntireRow.RowHeight = 30
                        objRange = objSheets.Range(objSheets.Cells(1, 1), objSheets.Cells(1, dgvList.Columns.Count))
                        objRange.Merge()
                        objRange.Value = strTitle
                        r0 = 1
                    End If
                    c0 = 0
                    ' Headers are packed left by a counter that skips zero-width columns, while
                    ' data cells below use the column's own Index. When a zero-width column
                    ' precedes others, headers and data can fall under different columns.
                    For Each headCell As DataGridViewColumn In dgvList.Columns
                        If headCell.Width > 0 Then
                            objItems(0, c0) = headCell.HeaderText
                            c0 = c0 + 1
                        End If
                    Next


                    '' ------------------[ 대부분 부분: 데이터 셋팅------------------------------
                    For r = 0 To dgvList.Rows.Count - 1
                        ' Hidden rows and the new-row placeholder keep their array row empty, so
                        ' they appear as blank sheet rows.
                        If dgvList.Rows(r).IsNewRow = False Then
                            If dgvList.Rows(r).Visible Then
                                For Each celitem As DataGridViewColumn In dgvList.Columns
                                    If celitem.Visible Then
                                        ' Empty cells are left unset, so they stay blank in the
                                        ' sheet.
                                        If dgvList.Rows(r).Cells(celitem.Index).Value IsNot Nothing Then
                                            objItems(r + 1, celitem.Index) = dgvList.Rows(r).Cells(celitem.Index).Value
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                    ' The range matches the array's shape. For example, with a title, 3 rows and 4
                    ' columns it runs from row 2 to row 5 and from column 1 to column 4.
                    objRange = objSheets.Range(objSheets.Cells(1 + r0, 1), objSheets.Cells(dgvList.Rows.Count + 1 + r0 _
                                               , dgvList.Columns.Count))
                    ' The whole block is assigned in one call instead of cell by cell.
                    objRange.Value = objItems
                    objRange.EntireRow.RowHeight = 25 ''엑;필터 줄높이
                    objRange.WrapText = True
                    ' The header row is made taller than the data rows so wrapped header text
                    ' fits.
                    objSheets.Range(objSheets.Cells(1 + r0, 1), objSheets.Cells(1 + r0, 1)).EntireRow.RowHeight = 40

                    '' 열 넓이 설정
                    c0 = 1
                    ' Grid pixel widths are turned into Excel width units by multiplying by 10 and
                    ' dividing by 85. For example, 170 pixels gives 20.
                    For Each Column As DataGridViewColumn In dgvList.Columns
                        If Column.Width > 0 Then
                            ' Widths above 254 are capped, so a 3000-pixel column, which would be
                            ' about 352.9, becomes 254.
                            If (Column.Width * 10) / 85 > 254 Then
                                objSheets.Range(objSheets.Cells(1, c0), objSheets.Cells(1, c0)).EntireColumn.ColumnWidth = 254
                            Else
                                objSheets.Range(objSheets.Cells(1, c0), objSheets.Cells(1, c0)).EntireColumn.ColumnWidth = (Column.Width * 10) / 85
                            End If
                            c0 = c0 + 1
                        End If
                    Next
                    ' If the part fnGetSplit returns for "." and -1 equals XLSX regardless of
                    ' case, the workbook is saved in the default format. Any other name is saved
                    ' in the Excel 97-2003 format.
                    If fnGetSplit(strFileName, CType(".", Char), -1).ToUpper = "XLSX" Then
                        objBooks.SaveAs(strFileName)
                    Else
                        objBooks.SaveAs(strFileName, Microsoft.Office.Interop.Excel.XlFileFormat.xlExcel8)
                    End If
                    ' When shown, Excel is left running with the workbook for the user. Otherwise
                    ' the workbook is closed and Excel quits.
                    If blnShowTF Then
                        objXls.Visible = True
                    Else
                        objBooks.Close()
                        objXls.Quit()
                    End If
                    objXls = Nothing
                    ' Dropping the reference and forcing a collection lets the COM wrapper for
                    ' Excel be released.
                    System.GC.Collect()

                    fnExcelOutputApp = True
                Catch ex As Exception
                    If objXls IsNot Nothing Then
                        ' Turning off alerts stops Quit from asking to save the unsaved workbook.
                        objXls.DisplayAlerts = False
                        objXls.Quit()
                        objXls = Nothing
                        System.GC.Collect()
                    End If
                    fnExcelOutputApp = False
                End Try
            End If
        Catch ex As System.IO.IOException
            ' The message is shown only in interactive use.
            If blnShowTF Then
                MsgBox("'" & strFileName & "' 파일은" & CRLF _
                  & "다른 프로세스에서 사용 중이거나 엑셀프로그램 이 설치 되어 있는지 확인하세요.", MsgBoxStyle.Exclamation)
            End If
            fnExcelOutputApp = False
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' 엑셀 출력
    ''' </summary>
    ''' <param name="lvList">VistaList(ListView)</param>
    ''' <param name="strFileName">저장할 파일명</param>
    Public Shared Function fnExcelOutputApp(ByVal lvList As VistaList, ByVal strFileName As String) As Boolean
        ' Forwards to the four-argument VistaList overload with opening enabled and no title.
        Return fnExcelOutputApp(lvList, strFileName, True, "")
    End Function

#End Region
#End Region
End Class
