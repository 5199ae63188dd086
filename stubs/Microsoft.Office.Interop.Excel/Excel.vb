' Stand-in for Microsoft.Office.Interop.Excel, Excel's COM interop, which cannot be had here (no
' Excel, no COM). It holds only the types and members that Quariza's DF (workbook imports and exports) and
' ObmeVex's frmDoOutputCart call, under Excel's names, and does the work on the workbook files themselves
' (.xlsx and .xls) through the NPOI package. Rows and columns count from 1, as in Excel.
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports NPOI.XSSF.UserModel

Public Enum XlFileFormat
    ' Excel's add-in format, a binary (Excel 97-2003) file.
    xlAddIn = 18
    ' A binary (Excel 97-2003) workbook.
    xlExcel8 = 56
End Enum

Public Class Application
    Public ReadOnly Property Workbooks As New Workbooks
    Public Property DisplayAlerts As Boolean = True
    Private blnVisible As Boolean

    ' Excel shows its window with the open workbooks. There is no window here: each open workbook
    ' that has a file is opened with the program the desktop has for it.
    Public Property Visible As Boolean
        Get
            Return blnVisible
        End Get
        Set(value As Boolean)
            blnVisible = value
            If value Then
                For Each book As Workbook In Workbooks.lstOpen
                    If book.strFullName <> "" Then
                        Try
                            Process.Start(book.strFullName)
                        Catch ex As ComponentModel.Win32Exception
                            ' No program for the file on this desktop.
                        End Try
                    End If
                Next
            End If
        End Set
    End Property

    ' Closes every workbook without saving it.
    Public Sub Quit()
        Workbooks.lstOpen.Clear()
    End Sub
End Class

Public Class Workbooks
    Friend ReadOnly lstOpen As New List(Of Workbook)

    ' A new workbook as Excel makes it: one empty sheet, Sheet1, in the .xlsx format.
    Public Function Add() As Workbook
        Dim book As New XSSFWorkbook()
        book.CreateSheet("Sheet1")
        Dim result As New Workbook(Me, book, "")
        lstOpen.Add(result)
        Return result
    End Function

    ' Reads an .xlsx or .xls file, told apart by its content. The file is not kept open.
    Public Function Open(Filename As String) As Workbook
        Using stream As New FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Dim result As New Workbook(Me, WorkbookFactory.Create(stream), Path.GetFullPath(Filename))
            lstOpen.Add(result)
            Return result
        End Using
    End Function
End Class

Public Class Workbook
    Private ReadOnly owner As Workbooks
    Friend Book As IWorkbook
    Friend strFullName As String
    ' NPOI shares one style among many cells, while Excel formats each cell: a changed style is made
    ' once per (style, change) and reused.
    Private ReadOnly dicStyle As New Dictionary(Of String, ICellStyle)

    Friend Sub New(owner As Workbooks, book As IWorkbook, strFullName As String)
        Me.owner = owner
        Me.Book = book
        Me.strFullName = strFullName
    End Sub

    Public ReadOnly Property ActiveSheet As Worksheet
        Get
            Return New Worksheet(Me, Book.GetSheetAt(Book.ActiveSheetIndex))
        End Get
    End Property

    Public ReadOnly Property Sheets As Sheets
        Get
            Return New Sheets(Me)
        End Get
    End Property

    Public ReadOnly Property Worksheets As Sheets
        Get
            Return New Sheets(Me)
        End Get
    End Property

    ' Without a format the workbook keeps the one it has (a new one: .xlsx), whatever the name's
    ' extension, as in Excel. xlExcel8 and xlAddIn write a binary workbook; Excel would also mark the latter an add-in.
    ' Formula results are saved freshly worked out.
    Public Sub SaveAs(Filename As String, Optional FileFormat As Object = Nothing)
        If FileFormat IsNot Nothing Then
            If CInt(FileFormat) <> XlFileFormat.xlAddIn AndAlso CInt(FileFormat) <> XlFileFormat.xlExcel8 Then Throw New NotSupportedException("FileFormat " & CInt(FileFormat))
            If TypeOf Book IsNot HSSFWorkbook Then
                Book = fnToBinary(Book)
                dicStyle.Clear()
            End If
        End If
        Dim evaluator As IFormulaEvaluator = Book.GetCreationHelper().CreateFormulaEvaluator()
        For intSheet As Integer = 0 To Book.NumberOfSheets - 1
            For Each row As IRow In Book.GetSheetAt(intSheet)
                For Each cell As ICell In row
                    Calculate(evaluator, cell)
                Next
            Next
        Next
        Using stream As New FileStream(Filename, FileMode.Create, FileAccess.Write)
            Book.Write(stream)
        End Using
        strFullName = Path.GetFullPath(Filename)
    End Sub

    ' Closes without saving, as after DisplayAlerts = False or with SaveChanges False.
    Public Sub Close(Optional SaveChanges As Object = Nothing)
        owner.lstOpen.Remove(Me)
    End Sub

    ' Excel keeps formulas calculated. NPOI works out most functions; where it cannot, the result
    ' saved with the formula stands.
    Friend Sub Calculate(evaluator As IFormulaEvaluator, cell As ICell)
        If cell.CellType <> CellType.Formula Then Exit Sub
        Try
            evaluator.EvaluateFormulaCell(cell)
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub SetStyle(cell As ICell, strChange As String, change As Action(Of ICellStyle))
        Dim strKey As String = cell.CellStyle.Index & "|" & strChange
        Dim style As ICellStyle = Nothing
        If Not dicStyle.TryGetValue(strKey, style) Then
            style = Book.CreateCellStyle()
            style.CloneStyleFrom(cell.CellStyle)
            change(style)
            dicStyle(strKey) = style
        End If
        cell.CellStyle = style
    End Sub

    ' Copies an .xlsx workbook into a binary one with what this stand-in writes: values, number
    ' formats, wrapping, alignment, borders, merged cells, row heights and column widths.
    Private Shared Function fnToBinary(source As IWorkbook) As IWorkbook
        Dim target As New HSSFWorkbook()
        Dim dicCopy As New Dictionary(Of Short, ICellStyle)
        For intSheet As Integer = 0 To source.NumberOfSheets - 1
            Dim sheetFrom As ISheet = source.GetSheetAt(intSheet)
            Dim sheetTo As ISheet = target.CreateSheet(sheetFrom.SheetName)
            Dim intLastColumn As Integer = 0
            For Each rowFrom As IRow In sheetFrom
                Dim rowTo As IRow = sheetTo.CreateRow(rowFrom.RowNum)
                rowTo.Height = rowFrom.Height
                intLastColumn = Math.Max(intLastColumn, rowFrom.LastCellNum)
                For Each cellFrom As ICell In rowFrom
                    Dim cellTo As ICell = rowTo.CreateCell(cellFrom.ColumnIndex)
                    Select Case cellFrom.CellType
                        Case CellType.Numeric : cellTo.SetCellValue(cellFrom.NumericCellValue)
                        Case CellType.String : cellTo.SetCellValue(cellFrom.StringCellValue)
                        Case CellType.Boolean : cellTo.SetCellValue(cellFrom.BooleanCellValue)
                        Case CellType.Error : cellTo.SetCellErrorValue(cellFrom.ErrorCellValue)
                        Case CellType.Formula : cellTo.SetCellFormula(cellFrom.CellFormula)
                    End Select
                    Dim styleFrom As ICellStyle = cellFrom.CellStyle
                    If Not dicCopy.ContainsKey(styleFrom.Index) Then
                        Dim styleTo As ICellStyle = target.CreateCellStyle()
                        styleTo.DataFormat = target.CreateDataFormat().GetFormat(styleFrom.GetDataFormatString())
                        styleTo.WrapText = styleFrom.WrapText
                        styleTo.Alignment = styleFrom.Alignment
                        styleTo.VerticalAlignment = styleFrom.VerticalAlignment
                        styleTo.BorderTop = styleFrom.BorderTop
                        styleTo.BorderBottom = styleFrom.BorderBottom
                        styleTo.BorderLeft = styleFrom.BorderLeft
                        styleTo.BorderRight = styleFrom.BorderRight
                        dicCopy(styleFrom.Index) = styleTo
                    End If
                    cellTo.CellStyle = dicCopy(styleFrom.Index)
                Next
            Next
            For intColumn As Integer = 0 To intLastColumn - 1
                sheetTo.SetColumnWidth(intColumn, sheetFrom.GetColumnWidth(intColumn))
            Next
            For intMerge As Integer = 0 To sheetFrom.NumMergedRegions - 1
                sheetTo.AddMergedRegion(sheetFrom.GetMergedRegion(intMerge))
            Next
        Next
        Return target
    End Function
End Class

Public Class Sheets
    Implements IEnumerable
    Private ReadOnly owner As Workbook

    Friend Sub New(owner As Workbook)
        Me.owner = owner
    End Sub

    ' A number counts from 1; a text is the sheet's name. Anything else is Excel's "invalid index".
    Default Public ReadOnly Property Item(Index As Object) As Worksheet
        Get
            Dim sheet As ISheet = Nothing
            If TypeOf Index Is String Then
                sheet = owner.Book.GetSheet(CStr(Index))
            ElseIf CInt(Index) >= 1 AndAlso CInt(Index) <= owner.Book.NumberOfSheets Then
                sheet = owner.Book.GetSheetAt(CInt(Index) - 1)
            End If
            If sheet Is Nothing Then Throw New COMException("Invalid index.", &H8002000B)
            Return New Worksheet(owner, sheet)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Dim lstSheet As New List(Of Worksheet)
        For intSheet As Integer = 0 To owner.Book.NumberOfSheets - 1
            lstSheet.Add(New Worksheet(owner, owner.Book.GetSheetAt(intSheet)))
        Next
        Return lstSheet.GetEnumerator()
    End Function
End Class

Public Class Worksheet
    Friend ReadOnly Owner As Workbook
    Friend ReadOnly Sheet As ISheet

    Friend Sub New(owner As Workbook, sheet As ISheet)
        Me.Owner = owner
        Me.Sheet = sheet
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return Sheet.SheetName
        End Get
    End Property

    ' Every cell of the sheet; Cells(row, column) is one of them.
    Public ReadOnly Property Cells As Range
        Get
            Return New Range(Me, 1, 1, Owner.Book.SpreadsheetVersion.MaxRows, Owner.Book.SpreadsheetVersion.MaxColumns)
        End Get
    End Property

    ' From the first to the last cell the sheet holds (a value or a format); A1 on an empty sheet.
    Public ReadOnly Property UsedRange As Range
        Get
            Dim intRow1 As Integer = Integer.MaxValue, intColumn1 As Integer = Integer.MaxValue
            Dim intRow2 As Integer = 0, intColumn2 As Integer = 0
            For Each row As IRow In Sheet
                If row.LastCellNum > 0 Then
                    intRow1 = Math.Min(intRow1, row.RowNum + 1)
                    intRow2 = Math.Max(intRow2, row.RowNum + 1)
                    intColumn1 = Math.Min(intColumn1, row.FirstCellNum + 1)
                    intColumn2 = Math.Max(intColumn2, CInt(row.LastCellNum))
                End If
            Next
            If intRow2 = 0 Then Return New Range(Me, 1, 1, 1, 1)
            Return New Range(Me, intRow1, intColumn1, intRow2, intColumn2)
        End Get
    End Property

    ' The block spanning Cell1 and Cell2, each a Range or an address such as "A1" or "A1:C3".
    Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
        Get
            Dim first As Range = fnArea(Cell1)
            Dim last As Range = If(Cell2 Is Nothing, first, fnArea(Cell2))
            Return New Range(Me, Math.Min(first.Row1, last.Row1), Math.Min(first.Column1, last.Column1),
                             Math.Max(first.Row2, last.Row2), Math.Max(first.Column2, last.Column2))
        End Get
    End Property

    Private Function fnArea(cell As Object) As Range
        If TypeOf cell Is Range Then Return CType(cell, Range)
        Dim address As CellRangeAddress = CellRangeAddress.ValueOf(CStr(cell).Replace("$", ""))
        Return New Range(Me, address.FirstRow + 1, address.FirstColumn + 1, address.LastRow + 1, address.LastColumn + 1)
    End Function
End Class

Public Class Borders
    Private ReadOnly owner As Range

    Friend Sub New(owner As Range)
        Me.owner = owner
    End Sub

    ' Sets every edge of every cell, inner ones included, as Range.Borders does in Excel.
    ' Values are XlLineStyle's: 1 continuous, -4115 dash, -4118 dot, -4119 double, -4142 none.
    Public WriteOnly Property LineStyle As Object
        Set(value As Object)
            Dim border As BorderStyle
            Select Case CInt(value)
                Case -4142 : border = BorderStyle.None
                Case -4115 : border = BorderStyle.Dashed
                Case -4118 : border = BorderStyle.Dotted
                Case -4119 : border = BorderStyle.Double
                Case Else : border = BorderStyle.Thin
            End Select
            owner.SetStyle("B" & border, Sub(style As ICellStyle)
                                               style.BorderTop = border
                                               style.BorderBottom = border
                                               style.BorderLeft = border
                                               style.BorderRight = border
                                           End Sub)
        End Set
    End Property
End Class

Public Class Range
    Private Enum CountBy
        Cells
        Rows
        Columns
    End Enum

    Private ReadOnly owner As Worksheet
    Friend ReadOnly Row1, Column1, Row2, Column2 As Integer
    Private ReadOnly enCount As CountBy

    Friend Sub New(owner As Worksheet, intRow1 As Integer, intColumn1 As Integer, intRow2 As Integer, intColumn2 As Integer)
        Me.New(owner, intRow1, intColumn1, intRow2, intColumn2, CountBy.Cells)
    End Sub

    Private Sub New(owner As Worksheet, intRow1 As Integer, intColumn1 As Integer, intRow2 As Integer, intColumn2 As Integer, enCount As CountBy)
        Me.owner = owner
        Row1 = intRow1
        Column1 = intColumn1
        Row2 = intRow2
        Column2 = intColumn2
        Me.enCount = enCount
    End Sub

    ' The cell at (RowIndex, ColumnIndex) counted from this range's first cell.
    Default Public ReadOnly Property Item(RowIndex As Object, ColumnIndex As Object) As Range
        Get
            Dim intRow As Integer = Row1 + CInt(RowIndex) - 1, intColumn As Integer = Column1 + CInt(ColumnIndex) - 1
            Return New Range(owner, intRow, intColumn, intRow, intColumn)
        End Get
    End Property

    ' The number of the range's first row and first column.
    Public ReadOnly Property Row As Integer
        Get
            Return Row1
        End Get
    End Property

    Public ReadOnly Property Column As Integer
        Get
            Return Column1
        End Get
    End Property

    Public ReadOnly Property Rows As Range
        Get
            Return New Range(owner, Row1, Column1, Row2, Column2, CountBy.Rows)
        End Get
    End Property

    Public ReadOnly Property Columns As Range
        Get
            Return New Range(owner, Row1, Column1, Row2, Column2, CountBy.Columns)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Select Case enCount
                Case CountBy.Rows : Return Row2 - Row1 + 1
                Case CountBy.Columns : Return Column2 - Column1 + 1
                Case Else : Return (Row2 - Row1 + 1) * (Column2 - Column1 + 1)
            End Select
        End Get
    End Property

    Public ReadOnly Property EntireRow As Range
        Get
            Return New Range(owner, Row1, 1, Row2, owner.Owner.Book.SpreadsheetVersion.MaxColumns)
        End Get
    End Property

    Public ReadOnly Property EntireColumn As Range
        Get
            Return New Range(owner, 1, Column1, owner.Owner.Book.SpreadsheetVersion.MaxRows, Column2)
        End Get
    End Property

    ' One cell gives its value; more give a two-dimensional array counted from 1. An empty cell is
    ' Nothing, a date-formatted number a Date, an error Excel's error code.
    Public Property Value(Optional RangeValueDataType As Object = Nothing) As Object
        Get
            Return fnRead(True)
        End Get
        Set(value As Object)
            Write(value)
        End Set
    End Property

    ' As Value, but dates stay numbers.
    Public ReadOnly Property Value2 As Object
        Get
            Return fnRead(False)
        End Get
    End Property

    ' Points, per row.
    Public WriteOnly Property RowHeight As Object
        Set(value As Object)
            For intRow As Integer = Row1 To Row2
                fnRow(intRow).HeightInPoints = CSng(value)
            Next
        End Set
    End Property

    ' Characters of the default font (7 pixels each, plus 5 pixels of margin), per column.
    Public WriteOnly Property ColumnWidth As Object
        Set(value As Object)
            For intColumn As Integer = Column1 To Column2
                owner.Sheet.SetColumnWidth(intColumn - 1, CInt((CDbl(value) * 7 + 5) / 7 * 256))
            Next
        End Set
    End Property

    Public WriteOnly Property WrapText As Object
        Set(value As Object)
            SetStyle("W" & CBool(value), Sub(style As ICellStyle) style.WrapText = CBool(value))
        End Set
    End Property

    Public WriteOnly Property NumberFormat As Object
        Set(value As Object)
            Dim intFormat As Short = owner.Owner.Book.CreateDataFormat().GetFormat(CStr(value))
            SetStyle("N" & intFormat, Sub(style As ICellStyle) style.DataFormat = intFormat)
        End Set
    End Property

    Public ReadOnly Property Borders As Borders
        Get
            Return New Borders(Me)
        End Get
    End Property

    ' The block around this range bounded by empty rows and columns.
    Public ReadOnly Property CurrentRegion As Range
        Get
            Dim intRow1 As Integer = Row1, intColumn1 As Integer = Column1, intRow2 As Integer = Row2, intColumn2 As Integer = Column2
            Dim blnGrown As Boolean = True
            While blnGrown
                blnGrown = False
                Dim intTop As Integer = Math.Max(1, intRow1 - 1), intLeft As Integer = Math.Max(1, intColumn1 - 1)
                If intRow1 > 1 AndAlso fnFilled(intRow1 - 1, intLeft, intRow1 - 1, intColumn2 + 1) Then intRow1 -= 1 : blnGrown = True
                If fnFilled(intRow2 + 1, intLeft, intRow2 + 1, intColumn2 + 1) Then intRow2 += 1 : blnGrown = True
                If intColumn1 > 1 AndAlso fnFilled(intTop, intColumn1 - 1, intRow2 + 1, intColumn1 - 1) Then intColumn1 -= 1 : blnGrown = True
                If fnFilled(intTop, intColumn2 + 1, intRow2 + 1, intColumn2 + 1) Then intColumn2 += 1 : blnGrown = True
            End While
            Return New Range(owner, intRow1, intColumn1, intRow2, intColumn2)
        End Get
    End Property

    ' Excel keeps the first cell's value and clears the others. One cell is left as it is.
    Public Sub Merge()
        If Row1 = Row2 AndAlso Column1 = Column2 Then Exit Sub
        For intRow As Integer = Row1 To Row2
            For intColumn As Integer = Column1 To Column2
                If intRow <> Row1 OrElse intColumn <> Column1 Then owner.Sheet.GetRow(intRow - 1)?.GetCell(intColumn - 1)?.SetBlank()
            Next
        Next
        owner.Sheet.AddMergedRegion(New CellRangeAddress(Row1 - 1, Row2 - 1, Column1 - 1, Column2 - 1))
    End Sub

    Friend Sub SetStyle(strChange As String, change As Action(Of ICellStyle))
        For intRow As Integer = Row1 To Row2
            For intColumn As Integer = Column1 To Column2
                owner.Owner.SetStyle(fnCell(intRow, intColumn), strChange, change)
            Next
        Next
    End Sub

    Private Function fnRow(intRow As Integer) As IRow
        Return If(owner.Sheet.GetRow(intRow - 1), owner.Sheet.CreateRow(intRow - 1))
    End Function

    Private Function fnCell(intRow As Integer, intColumn As Integer) As ICell
        Dim row As IRow = fnRow(intRow)
        Return If(row.GetCell(intColumn - 1), row.CreateCell(intColumn - 1))
    End Function

    Private Function fnFilled(intRow1 As Integer, intColumn1 As Integer, intRow2 As Integer, intColumn2 As Integer) As Boolean
        For intRow As Integer = intRow1 To intRow2
            For intColumn As Integer = intColumn1 To intColumn2
                If fnCellValue(intRow, intColumn, False, Nothing) IsNot Nothing Then Return True
            Next
        Next
        Return False
    End Function

    Private Function fnRead(blnDate As Boolean) As Object
        Dim evaluator As IFormulaEvaluator = owner.Owner.Book.GetCreationHelper().CreateFormulaEvaluator()
        If Row1 = Row2 AndAlso Column1 = Column2 Then Return fnCellValue(Row1, Column1, blnDate, evaluator)
        Dim values As Object(,) = CType(Array.CreateInstance(GetType(Object), {Row2 - Row1 + 1, Column2 - Column1 + 1}, {1, 1}), Object(,))
        For intRow As Integer = Row1 To Row2
            For intColumn As Integer = Column1 To Column2
                values(intRow - Row1 + 1, intColumn - Column1 + 1) = fnCellValue(intRow, intColumn, blnDate, evaluator)
            Next
        Next
        Return values
    End Function

    ' A formula gives its result. Dates come as COM gives them (day 0 is 1899-12-30).
    Private Function fnCellValue(intRow As Integer, intColumn As Integer, blnDate As Boolean, evaluator As IFormulaEvaluator) As Object
        Dim cell As ICell = owner.Sheet.GetRow(intRow - 1)?.GetCell(intColumn - 1)
        If cell Is Nothing Then Return Nothing
        If evaluator IsNot Nothing Then owner.Owner.Calculate(evaluator, cell)
        Dim enType As CellType = If(cell.CellType = CellType.Formula, cell.CachedFormulaResultType, cell.CellType)
        Select Case enType
            Case CellType.String : Return cell.StringCellValue
            Case CellType.Boolean : Return cell.BooleanCellValue
            Case CellType.Error : Return &H800A07D0 + cell.ErrorCellValue
            Case CellType.Numeric
                If blnDate AndAlso DateUtil.IsCellDateFormatted(cell) Then Return Date.FromOADate(cell.NumericCellValue)
                Return cell.NumericCellValue
        End Select
        Return Nothing
    End Function

    ' An array fills the range from its first element; cells past its end get #N/A. Any other
    ' value goes into every cell. Cells hidden by a merge keep nothing, as in Excel.
    Private Sub Write(value As Object)
        Dim values As Array = TryCast(value, Array)
        If values IsNot Nothing AndAlso values.Rank <> 2 Then values = Nothing
        For intRow As Integer = Row1 To Row2
            For intColumn As Integer = Column1 To Column2
                If fnHiddenByMerge(intRow - 1, intColumn - 1) Then Continue For
                If values Is Nothing Then
                    PutValue(fnCell(intRow, intColumn), value)
                ElseIf intRow - Row1 < values.GetLength(0) AndAlso intColumn - Column1 < values.GetLength(1) Then
                    PutValue(fnCell(intRow, intColumn), values.GetValue(values.GetLowerBound(0) + intRow - Row1, values.GetLowerBound(1) + intColumn - Column1))
                Else
                    fnCell(intRow, intColumn).SetCellErrorValue(FormulaError.NA.Code)
                End If
            Next
        Next
    End Sub

    Private Function fnHiddenByMerge(intRow As Integer, intColumn As Integer) As Boolean
        For intMerge As Integer = 0 To owner.Sheet.NumMergedRegions - 1
            Dim merged As CellRangeAddress = owner.Sheet.GetMergedRegion(intMerge)
            If merged.IsInRange(intRow, intColumn) AndAlso (intRow <> merged.FirstRow OrElse intColumn <> merged.FirstColumn) Then Return True
        Next
        Return False
    End Function

    ' A text is taken as Excel takes typed text: "'" keeps the rest as text, a number becomes a
    ' number, a date or time a date with a date format; "" empties the cell. A cell formatted as
    ' text ("@") keeps any text.
    Private Sub PutValue(cell As ICell, value As Object)
        Dim dblNumber As Double
        Dim dtmValue As Date
        If value Is Nothing OrElse value Is DBNull.Value OrElse (TypeOf value Is String AndAlso CStr(value) = "") Then
            cell.SetBlank()
        ElseIf TypeOf value Is Boolean Then
            cell.SetCellValue(CBool(value))
        ElseIf TypeOf value Is Date Then
            PutDate(cell, CDate(value))
        ElseIf TypeOf value IsNot String AndAlso IsNumeric(value) Then
            cell.SetCellValue(CDbl(value))
        ElseIf TypeOf value IsNot String OrElse cell.CellStyle.GetDataFormatString() = "@" Then
            cell.SetCellValue(value.ToString)
        ElseIf CStr(value).StartsWith("'") Then
            cell.SetCellValue(CStr(value).Substring(1))
        ElseIf Double.TryParse(CStr(value), NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.CurrentCulture, dblNumber) Then
            cell.SetCellValue(dblNumber)
        ElseIf Date.TryParse(CStr(value), CultureInfo.CurrentCulture, DateTimeStyles.NoCurrentDateDefault, dtmValue) Then
            PutDate(cell, dtmValue)
        Else
            cell.SetCellValue(CStr(value))
        End If
    End Sub

    Private Sub PutDate(cell As ICell, dtmValue As Date)
        Dim strFormat As String
        If dtmValue.Date = Date.MinValue Then
            cell.SetCellValue(dtmValue.TimeOfDay.TotalDays)
            strFormat = "h:mm"
        Else
            cell.SetCellValue(dtmValue)
            strFormat = If(dtmValue.TimeOfDay = TimeSpan.Zero, "yyyy-mm-dd", "yyyy-mm-dd h:mm")
        End If
        If cell.CellStyle.DataFormat = 0 Then
            Dim intFormat As Short = owner.Owner.Book.CreateDataFormat().GetFormat(strFormat)
            owner.Owner.SetStyle(cell, "N" & intFormat, Sub(style As ICellStyle) style.DataFormat = intFormat)
        End If
    End Sub
End Class
