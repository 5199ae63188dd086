' Validates and normalises DataGridView cells against a list of coded conditions, and loads Excel
' workbooks into a DataSet or lists their sheets. The validator applies each condition to every
' committed row. It either rewrites a cell into a normalised form or, at the first bad cell, shows
' a message, moves the selection there through fnGridViewCellSelect and ends with False. Both
' Excel readers first call an alternative loader (fnExcelInputApp or fnExcelInputForSheetApp) and
' fall back to OLE DB only when it returns Nothing. The fallback may copy the workbook to a
' temporary file, checks its leading bytes with fnExcelFileType, and builds an ACE connection
' string from the result. fnExcelInput reads every sheet twice, with IMEX=1 and IMEX=0, and merges
' the two reads so that columns come back as text.
Imports System.Data.OleDb
Imports System.IO
Imports System.Windows.Forms

Partial Public Class DF

#Region "DataGridView 관련함수"
    ''' <summary>
    ''' Clears the existing selection first so that only the target cell stays selected. Any
    ''' exception, such as an index outside the grid, is swallowed so that the caller's message flow
    ''' still finishes.
    ''' </summary>
    Public Shared Sub fnGridViewCellSelect(ByVal dgvPreView As DataGridView, ByVal cellItem As DataGridViewCell)
        Try

            For Each selCellItem As DataGridViewCell In dgvPreView.SelectedCells
                selCellItem.Selected = False
            Next

            ' Setting CurrentCell also scrolls the grid to the cell, so the user sees the cell the
            ' message refers to.
            dgvPreView.CurrentCell = dgvPreView.Item(cellItem.ColumnIndex, cellItem.RowIndex)
            dgvPreView.Item(cellItem.ColumnIndex, cellItem.RowIndex).Selected = True
        Catch ex As Exception
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' 입력체크
    ''' </summary>
    Public Shared Function fnGridViewValideCheck(dgvPreView As DataGridView, ParamArray codeCondition As MyCode()) As Boolean
        ' Every failure path leaves through Exit Function, which ends the call with a False
        ' result; reaching the Return means no rule failed.
        Dim blnReturn = True
        ' Conditions run in the order passed, and each is applied to every row before the next one
        ' starts. Cells rewritten by earlier conditions therefore stay rewritten even when a later
        ' condition fails. An empty condition list returns True and changes nothing.
        For Each item In codeCondition
            ' item.fnText names the column; a condition for a column the grid does not have is
            ' skipped without a message.
            If dgvPreView.Columns.Contains(item.fnText) Then
                For Each dRow As DataGridViewRow In dgvPreView.Rows
                    ' The new-row placeholder is skipped so that an empty entry row never triggers
                    ' required-field or format messages.
                    If Not dRow.IsNewRow Then
                        ' item(0) is the rule code and item(1) is the label used in messages (a
                        ' prefix for code 42). item(2) is the default value for code 103.
                        Select Case item(0)
                            Case 0 '반드시 입력해야할 항목이면
                                ' Required field: Nothing fails, and so does any value whose text
                                ' is empty, which includes DBNull because its ToString is empty.
                                If dRow.Cells(item.fnText).Value Is Nothing OrElse dRow.Cells(item.fnText).Value.ToString.Length = 0 Then
                                    fnMessageBox(MessageType.MsgEtcExclamation, item(1) & "입력하세요.", "확인")
                                    fnGridViewCellSelect(dgvPreView, dRow.Cells(item.fnText))
                                    blnReturn = False
                                    Exit Function
                                End If

                            Case 1 '숫자형식
                                ' IsNumeric decides, so any value that IsNumeric accepts passes
                                ' unchanged; the cell is not rewritten.
                                If dRow.Cells(item.fnText).Value Is Nothing OrElse Not IsNumeric(dRow.Cells(item.fnText).Value) Then
                                    fnMessageBox(MessageType.MsgEtcExclamation, item(1) & " 확인하세요. 숫자형으로 입력해야합니다.", "확인")
                                    fnGridViewCellSelect(dgvPreView, dRow.Cells(item.fnText))
                                    blnReturn = False
                                    Exit Function
                                End If

                            ' This rule never fails: Nothing becomes "", and any other value is
                            ' replaced by fnGetNumber of its text with True.
                            Case 11 '숫자 콤마 문자 변환

                                If dRow.Cells(item.fnText).Value Is Nothing Then
                                    dRow.Cells(item.fnText).Value = ""
                                Else
                                    dRow.Cells(item.fnText).Value = fnGetNumber(dRow.Cells(item.fnText).Value.ToString, True)
                                End If

                            ' Codes 2 and 21 share the same checks and differ only in the format
                            ' written back at the end.
                            Case 2, 21 '날짜형식 "-" , "." 로 변환
                                If dRow.Cells(item.fnText).Value Is Nothing Then
                                    fnMessageBox(MessageType.MsgEtcExclamation, item(1) & " 확인하세요. 날짜형식으로 입력해야합니다.", "확인")
                                    fnGridViewCellSelect(dgvPreView, dRow.Cells(item.fnText))
                                    blnReturn = False
                                    Exit Function
                                End If

                                Dim strChkVal = dRow.Cells(item.fnText).Value.ToString
                                ' When the text is not already a date, dots and the year and month
                                ' markers become dashes and the day marker becomes a space. For
                                ' example, text shaped yyyy.MM.dd becomes yyyy-MM-dd, which IsDate
                                ' can accept.
                                If Not IsDate(strChkVal) Then
                                    strChkVal = strChkVal.Replace(".", "-")
                                    strChkVal = strChkVal.Replace("년", "-")
                                    strChkVal = strChkVal.Replace("월", "-")
                                    strChkVal = strChkVal.Replace("일", " ")
                                End If


                                ' fnGetDate is the last attempt, and its result is kept as text
                                ' for the final check.
                                If Not IsDate(strChkVal) Then
                                    strChkVal = fnGetDate(strChkVal)
                                End If

                                ' Rejects text that is still not a date, and any date on or before
                                ' CDate("01-01-01"). Both branches show the same message.
                                If Not IsDate(strChkVal) OrElse CDate(strChkVal) <= CDate("01-01-01") Then
                                    If item(0) = 21 Then
                                        fnMessageBox(MessageType.MsgEtcExclamation, item(1) & " 확인하세요. 날짜형식으로 입력해야합니다." & vbCrLf & "날짜형식 : yyyy-MM-dd HH:mm:ss", "확인")
                                    Else
                                        fnMessageBox(MessageType.MsgEtcExclamation, item(1) & " 확인하세요. 날짜형식으로 입력해야합니다." & vbCrLf & "날짜형식 : yyyy-MM-dd HH:mm:ss", "확인")
                                    End If
                                    fnGridViewCellSelect(dgvPreView, dRow.Cells(item.fnText))
                                    blnReturn = False
                                    Exit Function
                                End If

                                ' Code 21 writes fnFormatDate of the parsed date. Code 2 writes
                                ' text in yyyy-MM-dd HH:mm:ss form, so a date-only input gains
                                ' 00:00:00.
                                Select Case item(0)
                                    Case 21
                                        dRow.Cells(item.fnText).Value = fnFormatDate(CDate(strChkVal))
                                    Case Else
                                        dRow.Cells(item.fnText).Value = CDate(strChkVal).ToString("yyyy-MM-dd HH:mm:ss")
                                End Select

                            Case 3, 31 '전화번호숫자/문자
                                ' The digit string from fnGetNumber must be 10 to 15 characters
                                ' long and start with "01"; the length check runs first, so
                                ' Substring never sees a short string. For example, an
                                ' 11-character result starting with "01" is accepted and written
                                ' back without dots. Code 31 also accepts Nothing or a value with
                                ' no digits, and leaves that cell as it is.
                                If dRow.Cells(item.fnText).Value IsNot Nothing AndAlso fnGetNumber(dRow.Cells(item.fnText).Value.ToString, True).Length >= 10 AndAlso fnGetNumber(dRow.Cells(item.fnText).Value.ToString, True).Length <= 15 AndAlso fnGetNumber(dRow.Cells(item.fnText).Value.ToString, True).Substring(0, 2) = "01" Then
                                    '전화번호 유효성검사
                                    dRow.Cells(item.fnText).Value = fnGetNumber(dRow.Cells(item.fnText).Value.ToString, True).Replace(".", "")
                                ElseIf item(0) = 31 And (dRow.Cells(item.fnText).Value Is Nothing OrElse fnGetNumber(dRow.Cells(item.fnText).Value.ToString, True).Length = 0) Then
                                    '값이 없을 경우를 허용할때...
                                Else
                                    fnMessageBox(MessageType.MsgEtcExclamation, item(1) & " 확인하세요. 휴대전화번호 형식으로 입력해야합니다.", "확인")
                                    fnGridViewCellSelect(dgvPreView, dRow.Cells(item.fnText))
                                    blnReturn = False
                                    Exit Function
                                End If

                            Case 4, 41 '전화번호(지역번호포함)숫자/문자
                                ' Needs 8 to 20 characters from fnGetNumber, but the leading "0"
                                ' is tested on the raw text. So a value that starts with a space
                                ' or a bracket fails even when its digits are fine. Code 41 also
                                ' lets empty values through.
                                If dRow.Cells(item.fnText).Value IsNot Nothing AndAlso fnGetNumber(dRow.Cells(item.fnText).Value.ToString, True).Length >= 8 AndAlso fnGetNumber(dRow.Cells(item.fnText).Value.ToString, True).Length <= 20 AndAlso dRow.Cells(item.fnText).Value.ToString.Substring(0, 1) = "0" Then
                                    '전화번호 유효성검사
                                    dRow.Cells(item.fnText).Value = fnGetNumber(dRow.Cells(item.fnText).Value.ToString, True).Replace(".", "")
                                ElseIf item(0) = 41 And (dRow.Cells(item.fnText).Value Is Nothing OrElse fnGetNumber(dRow.Cells(item.fnText).Value.ToString, True).Length = 0) Then
                                    '값이 없을 경우를 허용할때...
                                Else
                                    fnMessageBox(MessageType.MsgEtcExclamation, item(1) & " 확인하세요. 지역번호를 포함한 번호로 입력해야합니다.", "확인")
                                    fnGridViewCellSelect(dgvPreView, dRow.Cells(item.fnText))
                                    blnReturn = False
                                    Exit Function
                                End If
                            ' This rule never fails. Missing values become "". A digit string that
                            ' does not start with "0" is prefixed so that it does.
                            Case 42
                                If dRow.Cells(item.fnText).Value Is Nothing OrElse dRow.Cells(item.fnText).Value Is DBNull.Value Then
                                    dRow.Cells(item.fnText).Value = ""
                                Else
                                    '공용 -> 전용으로
                                    If fnGetNumber(dRow.Cells(item.fnText).Value.ToString, True).Length > 0 AndAlso fnGetNumber(CStr(dRow.Cells(item.fnText).Value), True).Substring(0, 1) <> "0" Then

                                        If fnGetNumber(dRow.Cells(item.fnText).Value.ToString, True).Length > 8 Then
                                            dRow.Cells(item.fnText).Value = "0" + fnGetNumber(dRow.Cells(item.fnText).Value.ToString, True)
                                        Else
                                            If item(1).ToString = "" Then
                                                dRow.Cells(item.fnText).Value = fnGetNumber(dRow.Cells(item.fnText).Value.ToString, True)
                                            Else
                                                dRow.Cells(item.fnText).Value = item(1).ToString + fnGetNumber(dRow.Cells(item.fnText).Value.ToString, True)
                                            End If
                                        End If
                                    Else
                                        dRow.Cells(item.fnText).Value = fnGetNumber(dRow.Cells(item.fnText).Value.ToString, True)
                                    End If
                                End If

                            Case 5 '주민번호숫자/문자
                                ' Validity is decided entirely by fnValidJumin on the cell text;
                                ' the value is not rewritten.
                                If dRow.Cells(item.fnText).Value Is Nothing OrElse Not fnValidJumin(dRow.Cells(item.fnText).Value.ToString) Then
                                    fnMessageBox(MessageType.MsgEtcExclamation, item(1) & " 확인하세요.", "확인")
                                    fnGridViewCellSelect(dgvPreView, dRow.Cells(item.fnText))
                                    blnReturn = False
                                    Exit Function
                                End If
                            Case 6 '사업자번호
                                ' Needs at least six characters from fnGetNumber. fnGetDate of the
                                ' first six raw characters must also not equal CDate("00:00:00").
                                If dRow.Cells(item.fnText).Value Is Nothing OrElse fnGetNumber(dRow.Cells(item.fnText).Value.ToString, True).Length < 6 OrElse fnGetDate(dRow.Cells(item.fnText).Value.ToString.Substring(0, 6)) = CDate("00:00:00") Then
                                    fnMessageBox(MessageType.MsgEtcExclamation, item(1) & " 확인하세요.", "확인")
                                    fnGridViewCellSelect(dgvPreView, dRow.Cells(item.fnText))
                                    blnReturn = False
                                    Exit Function
                                End If

                            ' Turns missing text into an empty string; present values are left
                            ' untouched.
                            Case 100 '문자형. null>""

                                If dRow.Cells(item.fnText).Value Is Nothing OrElse dRow.Cells(item.fnText).Value Is DBNull.Value Then
                                    dRow.Cells(item.fnText).Value = ""
                                End If

                            ' Missing numbers become 0; otherwise fnGetNumber is applied to the
                            ' raw cell value rather than its text.
                            Case 101 '숫자형. null>0

                                If dRow.Cells(item.fnText).Value Is Nothing OrElse dRow.Cells(item.fnText).Value Is DBNull.Value Then
                                    dRow.Cells(item.fnText).Value = 0
                                Else
                                    dRow.Cells(item.fnText).Value = fnGetNumber(dRow.Cells(item.fnText).Value, True)
                                End If

                            ' A missing value is stamped with the clock time at the moment
                            ' validation runs.
                            Case 102 '확인일자.유형. null>현재시각

                                If dRow.Cells(item.fnText).Value Is Nothing OrElse dRow.Cells(item.fnText).Value Is DBNull.Value Then
                                    dRow.Cells(item.fnText).Value = Now
                                End If

                            ' Fills a missing value with the default carried in item(2).
                            Case 103 '디폴트지정

                                If dRow.Cells(item.fnText).Value Is Nothing OrElse dRow.Cells(item.fnText).Value Is DBNull.Value Then
                                    dRow.Cells(item.fnText).Value = item(2)
                                End If
                        End Select
                    End If
                Next
            End If
        Next
        Return blnReturn
    End Function

#End Region

#Region "Excel 관련함수"

    ''' <summary>
    ''' 엑셀파일(xls)의 실제형식(xls/xlsx)을 확인합니다.
    ''' </summary>
    Private Shared Function fnExcelFileType(ByVal XlsFile As String) As Integer
        ' Two five-byte signature rows. The index of the row that matches the file's first five
        ' bytes is the result, and callers treat 0 as xls and 1 as xlsx. -1 means neither row
        ' matched and -2 means reading failed.
        Dim XlsFileHeader = New Byte(1, 4) {{208, 207, 17, 224, 161}, {80, 75, 3, 4, 20}}
        Dim RealType = -1
        Dim fInf As New IO.FileInfo(XlsFile)

        ' Open runs before the Try, so a failure to open the file reaches the caller instead of
        ' becoming -2.
        Dim fs As FileStream = fInf.Open(FileMode.Open)
        Try
            Dim fByte = New Byte(5) {}
            ' Only five bytes are read. A shorter file leaves the remaining positions at zero,
            ' which then fail the comparison and give -1.
            fs.Read(fByte, 0, 5)
            For i = 0 To 1
                For t = 0 To 4
                    ' The inner loop stops at the first differing byte. Once RealType is set, row
                    ' 1's loop exits after its first comparison, so a row 0 match is never
                    ' overwritten.
                    If fByte(t) <> XlsFileHeader(i, t) Then Exit For
                    If t = 4 Then
                        RealType = i
                    End If
                    If RealType >= 0 Then Exit For
                Next
            Next
        Catch ex As Exception
            fnErrorReportQuariZa("DF:fnExcelFileType", ex)
            RealType = -2
        Finally
            fs.Close()
        End Try
        Return RealType
    End Function

    ''' <summary>
    ''' 엑셀화일을 DataSet로 반환
    ''' </summary>
    ''' <param name="strFileName">파일명</param>
    ''' <param name="blnUseHeaderTF">첫행을제목으로 사용(엑셀의 첫행/csv로법환한경우 1행이 속성명이됨)</param>
    ''' <param name="blnErrorPopupTF">에러발생시 bug내역창에 출력여부</param>
    Public Overloads Shared Function fnExcelInput(strFileName As String, blnUseHeaderTF As Boolean, Optional blnErrorPopupTF As Boolean = True, Optional strSheet As String = "", Optional blnOldMthodTF As Boolean = False) As DataSet

        Dim dsTableCol As DataSet = Nothing
        Dim dsTableChk As DataSet = Nothing
        ' The alternative loader runs unless blnOldMthodTF is set. Any non-Nothing result is
        ' returned untouched, so the OLE DB merging below runs only as a fallback.
        If Not blnOldMthodTF Then
            dsTableCol = fnExcelInputApp(strFileName, strSheet)
        End If

        If dsTableCol IsNot Nothing Then
            Return dsTableCol
        End If
        dsTableCol = New DataSet
        dsTableChk = New DataSet

        Dim strOLEDB As String = "Microsoft.ACE.OLEDB.12.0"
        'exe 파일이 x86 으로 설정되어 있으면 64비트에서도 32비트로 가동됨, anycpu로 설정해야 정상작동 됨

        Dim oleEnumerator As New OleDbEnumerator()
        ' The enumerator lists the installed OLE DB providers. The first name containing
        ' "Microsoft.ACE.OLEDB" (case-sensitive compare) replaces the default; if none matches,
        ' the default stays.
        Dim dtName As DataTable = oleEnumerator.GetElements()
        For Each drTemp As DataRow In dtName.Rows 'sorted
            If InStr(drTemp("SOURCES_NAME").ToString, "Microsoft.ACE.OLEDB", CompareMethod.Binary) > 0 Then
                strOLEDB = drTemp("SOURCES_NAME")
                Exit For
            End If
        Next
        ' {0} is the path, {1} the HDR flag and {2} the IMEX mode; the two connection strings
        ' built below differ only in IMEX.
        Dim strConnFormat As String = "Provider=" + strOLEDB + ";Data Source=""{0}"";Extended Properties='Excel 12.0; HDR={1}; IMEX={2}';Mode=ReadWrite|Share Deny None;Persist Security Info=False"
        Dim arrYesNo As String() = {"NO", "YES"}
        Dim strHrd As String = "", strConnectStr As String = "", strConnectStr2 As String = ""

        '작은 따옴표가 포함된 엑셀 파일(table)을 읽어 들이지 못하는 문제때문에 임시 복제화일(엑셀)을 생성하여 사용한다
        Dim strTempFileName As String = "tempExcel." + strFileName.Split("."c)(strFileName.Split("."c).Length - 1)


        ' HDR=YES makes the sheet's first row supply the column names instead of data.
        If blnUseHeaderTF Then
            strHrd = arrYesNo(1)
        Else
            strHrd = arrYesNo(0)
        End If

        Try
            ' Copies to tempExcel.<extension> in the current directory, overwriting any earlier
            ' copy. The extension is the text after the last dot, or the whole name if there is
            ' none. If copying fails, the original path is used instead.
            File.Copy(strFileName, strTempFileName, True)
            strFileName = strTempFileName
        Catch ex As Exception

        End Try

        ' For -2 and -1 only a message is shown. The connection strings stay empty, so the Open
        ' below throws and lands in the outer Catch.
        Select Case fnExcelFileType(strFileName)
            Case -2
                If blnErrorPopupTF Then
                    MsgBox(strFileName + "의 형식검사중 오류가 발생하였습니다.", MsgBoxStyle.Exclamation)
                End If
            Case -1
                If blnErrorPopupTF Then
                    MsgBox(strFileName + "은 엑셀 파일형식이 아닙니다.", MsgBoxStyle.Exclamation)
                End If
            Case 0  '엑셀이지만 Xls파일인경우
                ' Both file types build the same pair of connections: IMEX=1 for the main read and
                ' IMEX=0 for the comparison read.
                strConnectStr = String.Format(strConnFormat, strFileName, strHrd, "1")
                strConnectStr2 = String.Format(strConnFormat, strFileName, strHrd, "0")
            Case 1  '엑셀이지만 Xlsx파일인경우
                strConnectStr = String.Format(strConnFormat, strFileName, strHrd, "1")
                strConnectStr2 = String.Format(strConnFormat, strFileName, strHrd, "0")
        End Select
        Dim oleDbConn As New OleDbConnection
        Dim oleDbConn2 As New OleDbConnection
        Dim tempTypeCol As New ArrayList
        Try
            ' Both connections stay open for the whole sheet loop and are closed only in the
            ' Finally.
            oleDbConn = New OleDbConnection(strConnectStr)
            oleDbConn.Open()

            oleDbConn2 = New OleDbConnection(strConnectStr2)
            oleDbConn2.Open()

            '스키마테이블정보취득
            Dim schemaTable As DataTable = oleDbConn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})

            ' Starts a fresh DataSet, so the result holds only the tables filled below.
            dsTableCol = New DataSet
            For Each shRow As DataRow In schemaTable.Rows
                ' Doubled quotes in the schema name are halved so that TableDirect gets the
                ' sheet's actual name.
                Dim oleDBDataAdapter As New OleDbDataAdapter(shRow("TABLE_NAME").ToString.Replace("''", "'"), oleDbConn) '실제시트명(table명)으로 변환
                Dim oleDBDataAdapter2 As New OleDbDataAdapter(shRow("TABLE_NAME").ToString.Replace("''", "'"), oleDbConn2) '실제시트명(table명)으로 변환


                '시트명(table명)으로 직접 조회
                oleDBDataAdapter.SelectCommand.CommandType = CommandType.TableDirect

                ' Filled rows are left in the Added state rather than marked unchanged.
                oleDBDataAdapter.AcceptChangesDuringFill = False

                '시트명(table명)으로 직접 조회
                oleDBDataAdapter2.SelectCommand.CommandType = CommandType.TableDirect

                oleDBDataAdapter2.AcceptChangesDuringFill = False

                ' The DataTable name is the sheet name without "$" and quotes. This is also the
                ' key compared with strSheet.
                Dim _strSheet = shRow("TABLE_NAME").ToString.Replace("$", String.Empty).Replace("'", String.Empty)

                ' A sheet that throws is skipped and the loop goes on with the next one.
                Try

                    If shRow("TABLE_TYPE").ToString = "TABLE" Then
                        ' An empty strSheet loads every table; otherwise only the matching sheet
                        ' is loaded.
                        If strSheet = "" Or _strSheet = strSheet Then

                            ' dsTableCol receives the IMEX=1 read and dsTableChk the IMEX=0 read
                            ' of the same sheet.
                            oleDBDataAdapter.Fill(dsTableCol, _strSheet)
                            oleDBDataAdapter2.Fill(dsTableChk, _strSheet)

                            tempTypeCol.Clear()
                            ' Clone copies only the schema. Each non-String column is switched to
                            ' String and its name recorded. Loading the clone through a data
                            ' reader then turns values to text, so a Double 3 becomes "3".
                            Dim tempTable = dsTableCol.Tables(_strSheet).Clone
                            For Each col As DataColumn In tempTable.Columns
                                If Not col.DataType.Name.ToUpper = "String".ToUpper Then
                                    tempTypeCol.Add(col.ColumnName)
                                    col.DataType = GetType(String)
                                End If
                            Next
                            If tempTypeCol.Count > 0 Then
                                tempTable.Load(dsTableCol.Tables(_strSheet).CreateDataReader)
                                dsTableCol.Tables.Remove(_strSheet)
                                dsTableCol.Tables.Add(tempTable)
                            End If

                            ' Works by column position, so it relies on both reads giving the same
                            ' column order and row count. Where IMEX=0 typed a column as
                            ' non-string, its non-empty text overwrites any differing result cell.
                            For col = 0 To dsTableChk.Tables(_strSheet).Columns.Count - 1
                                If Not dsTableChk.Tables(_strSheet).Columns(col).DataType.Name.ToUpper = "String".ToUpper Then
                                    If dsTableCol.Tables(_strSheet).Columns(col).DataType.Name.ToUpper = "String".ToUpper Then
                                        For row = 0 To dsTableChk.Tables(_strSheet).Rows.Count - 1
                                            If dsTableChk.Tables(_strSheet).Rows(row)(col).ToString.Length > 0 AndAlso
                                                    Not dsTableChk.Tables(_strSheet).Rows(row)(col).ToString = dsTableCol.Tables(_strSheet).Rows(row)(col).ToString Then
                                                dsTableCol.Tables(_strSheet).Rows(row)(col) = dsTableChk.Tables(_strSheet).Rows(row)(col).ToString
                                            End If
                                        Next
                                    End If
                                End If
                            Next
                            ' For columns converted above whose IMEX=0 type is String, only empty
                            ' result cells are filled from the IMEX=0 text.
                            For Each colname As String In tempTypeCol
                                If dsTableChk.Tables(_strSheet).Columns(colname).DataType.Name.ToUpper = "String".ToUpper Then
                                    For row = 0 To dsTableChk.Tables(_strSheet).Rows.Count - 1
                                        If dsTableChk.Tables(_strSheet).Rows(row)(colname).ToString.Length > 0 AndAlso
                                        dsTableCol.Tables(_strSheet).Rows(row)(colname).ToString.Length = 0 Then
                                            dsTableCol.Tables(_strSheet).Rows(row)(colname) = dsTableChk.Tables(_strSheet).Rows(row)(colname).ToString
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    End If
                Catch ex As Exception

                End Try
            Next

        Catch ex As Exception
            '오류출력
            If blnErrorPopupTF Then
                ' With popups on, the error is reported and whatever was loaded so far, possibly
                ' an empty DataSet, is returned. Otherwise the exception goes to the caller.
                fnErrorReportQuariZa("DF:fnOpenExcel", ex)
            Else
                Throw ex
            End If
        Finally
            If oleDbConn IsNot Nothing Then
                oleDbConn.Close()
            End If

            If oleDbConn2 IsNot Nothing Then
                oleDbConn2.Close()
            End If
        End Try
        Return dsTableCol
    End Function


    ''' <summary>
    ''' Returns the OLE DB schema table of the workbook's table entries, not sheet data. The
    ''' alternative loader is tried first when blnUseAppTF is set.
    ''' </summary>
    Public Shared Function fnExcelInputForSheet(strFileName As String, blnUseHeaderTF As Boolean, Optional blnErrorPopupTF As Boolean = True, Optional blnTempCopyTF As Boolean = False, Optional blnUseAppTF As Boolean = True) As DataTable

        Dim dSchemaTable As DataTable = Nothing
        If blnUseAppTF Then
            dSchemaTable = fnExcelInputForSheetApp(strFileName)
        End If

        If dSchemaTable IsNot Nothing Then
            Return dSchemaTable
        End If

        ' Uses a fixed provider name; unlike fnExcelInput there is no provider enumeration.
        Dim strConnFormat12 As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=""{0}"";Extended Properties='Excel 12.0; HDR={1}; IMEX={2}';Mode=ReadWrite|Share Deny None;Persist Security Info=False"
        'exe 파일이 x86 으로 설정되어 있으면 64비트에서도 32비트로 가동됨, anycpu로 설정해야 정상작동 됨

        Dim oleDbConn As OleDbConnection = Nothing

        '작은 따옴표가 포함된 엑셀 파일(table)을 읽어 들이지 못하는 문제때문에 임시 복제화일(엑셀)을 생성하여 사용한다
        Dim strTempFileName As String = "tempExcel" + Path.GetExtension(strFileName)
        ' Copies to a temporary file only on request. Path.GetExtension keeps the dot, so the name
        ' matches fnExcelInput's temporary name.
        If blnTempCopyTF Then

            Try
                File.Copy(strFileName, strTempFileName, True)
                strFileName = strTempFileName
            Catch ex As Exception

            End Try
        End If

        Try

            Dim arrYesNo As String() = {"NO", "YES"}
            Dim strHrd As String = "", strConnectStr1 As String = ""

            If blnUseHeaderTF Then
                strHrd = arrYesNo(1) '첫행을 속성(컬럼명)으로 사용
            Else
                strHrd = arrYesNo(0)
            End If

            ' For -2 and -1 the connection string stays empty, so Open throws, the Catch handles
            ' it and Nothing is returned.
            Select Case fnExcelFileType(strFileName)
                Case -2
                    If blnErrorPopupTF Then
                        MsgBox(strFileName + "의 형식검사중 오류가 발생하였습니다.", MsgBoxStyle.Exclamation)
                    End If
                Case -1
                    If blnErrorPopupTF Then
                        MsgBox(strFileName + "은 엑셀 파일형식이 아닙니다.", MsgBoxStyle.Exclamation)
                    End If
                Case 0  '엑셀이지만 Xls파일인경우
                    ' Both file types open in IMEX=1, import mode.
                    strConnectStr1 = String.Format(strConnFormat12, strFileName, strHrd, "1")

                Case 1  '엑셀이지만 Xlsx파일인경우
                    strConnectStr1 = String.Format(strConnFormat12, strFileName, strHrd, "1")
                    'IMEX=0 : Export mode , IMEX=1 : Import mode , IMEX=2 : Linked mode (full update capabilities)
            End Select

            oleDbConn = New OleDbConnection(strConnectStr1)

            oleDbConn.Open()
            '스키마테이블정보취득
            dSchemaTable = oleDbConn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
        Catch ex As Exception
            '오류출력
            If blnErrorPopupTF Then
                ' With popups off, the error is dropped without any message.
                fnErrorReportQuariZa("DF:fnOpenExcel", ex)
            End If
        Finally
            If oleDbConn IsNot Nothing Then
                oleDbConn.Close()
            End If
        End Try
        ' Nothing here means either the alternative loader was skipped or failed, and the OLE DB
        ' path also failed.
        Return dSchemaTable
    End Function

#End Region

End Class
