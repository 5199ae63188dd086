' Extends the WinForms DataGridView with a checked-row tracker for a single checkbox column, a
' manually painted highlight for the current row, multi-column tie-break sorting, a per-column
' value filter, a two-level header painted from "_" parts of header texts, and saving and
' restoring column widths and order to an XML file or a database. Setting DataSource drives most
' of it: tagged columns are reformatted, checks are cleared, colour rules are reapplied and the
' filter table is rebuilt. The shared state is intCheckedIndex with htCheckItem for checks,
' intSelectRow with aryColor for the highlight, arySortedColumn for sort history and dtColumnData
' for filtering. fnUseFilterTF must be set True before data is loaded, since only that setter
' creates dtColumnData.
Imports System.Data.SqlClient

''' <summary>
''' Makes CurrentCellChanged the event the designer wires up when the control is double-clicked on a
''' form.
''' </summary>
<System.ComponentModel.DefaultEvent("CurrentCellChanged")>
Public Class VistaGrid
    Inherits System.Windows.Forms.DataGridView

    ''' <summary>
    ''' Backs fnUseHideTF; its setter shows or hides the hide-checked menu item and the separator
    ''' above it.
    ''' </summary>
    Private blnUseHide As Boolean = False
    ''' <summary>
    ''' Key is the row index and value is the DataGridViewRow, so Count is the checked total
    ''' returned by fnCheckedCount. Rows are added and removed in OnCellValueChanged, and the table
    ''' is emptied on each DataSource set and when the checkbox column is removed.
    ''' </summary>
    Private htCheckItem As New Hashtable '체크된 항목
    ''' <summary>
    ''' -1 means no checkbox column, and a value of 0 or more is the one checkbox column found by
    ''' OnColumnAdded. -2 means a second checkbox column was added; every check feature tests for a
    ''' value of 0 or more, so with two checkbox columns those features stay off.
    ''' </summary>
    Private intCheckedIndex As Integer = -1  '체크컬럼 인덱스
    ''' <summary>
    ''' True while DataSource is being assigned, or between a caller's fnDataUpdateTF(True) and
    ''' fnDataUpdateTF(False); OnCurrentCellChanged skips the row highlight while it is set.
    ''' </summary>
    Private blnIsDataUpdate As Boolean = False 'Database 조회중일 경우(화면업데지 정지)
    ''' <summary>
    ''' Read by OnRowPostPaint, which draws the numbers into the row header.
    ''' </summary>
    Private blnRowNumberTF As Boolean = False 'Row No 표시여부
    Private blnEnterToTabTF As Boolean = False 'Enter Key->탭변환
    ''' <summary>
    ''' OnPaint sets it to 1 and Timer1_Tick counts it down; at 0 the header overlay is drawn once
    ''' more and the value drops to -1, where it waits for the next paint.
    ''' </summary>
    Private intRedraw As Integer = 0 '페인팅 횟수
    Private blnHearderCombineTF As Boolean = False '상하2단,1단 헤더 스타일
    ''' <summary>
    ''' When False, OnCurrentCellChanged no longer repaints the current row with the highlight
    ''' colours.
    ''' </summary>
    Private blnFullRowSelectTF As Boolean = True 'Row 풀선택

    ''' <summary>
    ''' Index of the row now painted with the highlight colours, or -1 when none is. Its original
    ''' colours are held in aryColor, so anything that moves or reloads rows resets this to -1 after
    ''' restoring them.
    ''' </summary>
    Private intSelectRow As Int32 = -1
    ''' <summary>
    ''' Set during programmatic and header-click sorts so the current-cell changes that sorting
    ''' fires do not repaint the highlight halfway through.
    ''' </summary>
    Private blnSortingTF As Boolean = False
    Public frmFind As frmVistaGridSearch 'Ctrl+F 버튼으로 띄운 찾기폼
    Public frmReplace As frmVistaGridReplace 'Ctrl+H 버튼으로 띄운 바꾸기폼
    ''' <summary>
    ''' One MyCode per column whose items 0 and 1 hold the back and fore colour the highlighted row
    ''' had before it was painted. sbFullRowSelected rebuilds the list whenever its length differs
    ''' from ColumnCount.
    ''' </summary>
    Public aryColor As New ArrayList ' 색상 Roll Back
    Private blnFinderUseTF As Boolean = True
    ''' <summary>
    ''' Backs fnUseTopRowTF. When True, row 0 is an editable blank filter row inserted by
    ''' fnDataUpdateTF(False), ignored by sorting and by CurrentCellChanged.
    ''' </summary>
    Private blnTopRowIsFilterTF As Boolean = False '첫번째 Row를 필터로사용
    ''' <summary>
    ''' Sort history of up to four MyCode entries (column index, sort order), newest first, kept by
    ''' OnSorted and used by OnSortCompare to break ties.
    ''' </summary>
    Private arySortedColumn As New ArrayList '정렬된 칼럼
    '이벤트 선언
    Public Event evCheckedCountChange(sender As Object, intCheckedCount As Integer) '체크건수 변경
    ''' <summary>
    ''' Raised after OnClickHide has hidden the checked rows; not raised when the user declines the
    ''' confirmation.
    ''' </summary>
    Public Event evCheckedItemHide(sender As Object, e As EventArgs) '체크된 아이템 숨기기
    ''' <summary>
    ''' Raised from the PopMenu.Opened handler with the menu as sender.
    ''' </summary>
    Public Event evPopMenuOpen(sender As Object, e As EventArgs) '팝업메뉴 오픈
    ''' <summary>
    ''' Raised at the end of fnSetFilter once rows are shown or hidden and the filter table is
    ''' recounted.
    ''' </summary>
    Public Event evFliterComplite(sender As Object, e As EventArgs)
    ''' <summary>
    ''' Raised from ProcessDialogKey for every dialog key, before the key itself is handled.
    ''' </summary>
    Public Event evCellTextChanged(sender As Object, e As EventArgs) 'CtrlText 변경시 발생

    '생성자
    Public Sub New()
        ' The base grid must exist before InitializeComponent attaches the menus and Timer1 to it.
        MyBase.New()
        InitializeComponent()
        Me.DoubleBuffered = True '더블버퍼 적용(화면 깜빡임 제거)
    End Sub
    '	DESCRIPTION:	그리드에 출력될 DataSource 제어
    Public Shadows Property DataSource() As Object
        Get
            ' Returns the base value, so the getter behaves like the ordinary DataGridView
            ' property.
            Return MyBase.DataSource
        End Get
        Set(Values As Object)
            ' Binding fires CurrentCellChanged many times; the flag keeps OnCurrentCellChanged
            ' from painting the highlight onto rows that are about to be reformatted.
            blnIsDataUpdate = True
            ' Sort history refers to column indexes of the previous data, which may not match the
            ' new columns.
            arySortedColumn.Clear()
            MyBase.DataSource = Values

            Try
                ' Each column gets two passes: the checkbox column is reset to False in every real
                ' row, and a column with a Tag has its cell values rewritten according to the
                ' Format stored in the tag.
                For Each dgvColumn As DataGridViewColumn In Me.Columns
                    ' fnCheckedIndex is -1 or -2 when there is no single checkbox column, so no
                    ' column index matches and nothing is unchecked.
                    If dgvColumn.Index = fnCheckedIndex() Then
                        For Each dgvRow As DataGridViewRow In Me.Rows
                            If Not dgvRow.IsNewRow Then
                                dgvRow.Cells(fnCheckedIndex).Value = False
                            End If
                        Next
                    End If
                    ' Columns built by the fnColumnsAdd methods carry a MyCode tag whose item 0 is
                    ' the Format chosen there; columns without a tag keep their values.
                    If Not dgvColumn.Tag Is Nothing Then
                        Select Case CType(MyCode.fnCtype(dgvColumn.Tag)(0), Format)
                            ' Phone columns: each non-null value is replaced by the result of
                            ' DF.fnFormatPhoneNumber called with flags True and False;
                            ' STR_TEL_Hide below differs only in passing True as the last flag.
                            Case Format.STR_TEL
                                For Each dgvRow As DataGridViewRow In Me.Rows
                                    If Not dgvRow.IsNewRow Then
                                        If Not dgvRow.Cells(dgvColumn.Name).Value Is Nothing AndAlso Not dgvRow.Cells(dgvColumn.Name).Value Is DBNull.Value Then
                                            dgvRow.Cells(dgvColumn.Name).Value = DF.fnFormatPhoneNumber(dgvRow.Cells(dgvColumn.Name).Value, True, False)
                                        End If
                                    End If
                                Next
                            Case Format.STR_TEL_Hide
                                For Each dgvRow As DataGridViewRow In Me.Rows
                                    If Not dgvRow.IsNewRow Then
                                        If Not dgvRow.Cells(dgvColumn.Name).Value Is Nothing AndAlso Not dgvRow.Cells(dgvColumn.Name).Value Is DBNull.Value Then
                                            dgvRow.Cells(dgvColumn.Name).Value = DF.fnFormatPhoneNumber(dgvRow.Cells(dgvColumn.Name).Value, True, True)
                                        End If
                                    End If
                                Next
                            ' The date cases all follow one pattern: Nothing and DBNull are
                            ' skipped, IsDate filters out values that cannot be converted, and the
                            ' DateTime is replaced by DF.fnFormatDate output for the listed
                            ' DF.DateFormat.
                            Case Format.DATE_yyyyMMdd
                                For Each dgvRow As DataGridViewRow In Me.Rows
                                    If Not dgvRow.IsNewRow Then
                                        If Not dgvRow.Cells(dgvColumn.Name).Value Is Nothing AndAlso Not dgvRow.Cells(dgvColumn.Name).Value Is DBNull.Value Then
                                            ' As with the formats below, a value that is not a
                                            ' date is left as it is.
                                            If IsDate(dgvRow.Cells(dgvColumn.Name).Value) Then
                                                dgvRow.Cells(dgvColumn.Name).Value = DF.fnFormatDate(CType(dgvRow.Cells(dgvColumn.Name).Value, DateTime))
                                            End If
                                        End If
                                    End If
                                Next
                            ' Same steps as DATE_yyyyMMdd, with DF.DateFormat.yyMMdd passed to the
                            ' formatter.
                            Case Format.DATE_yyMMdd
                                For Each dgvRow As DataGridViewRow In Me.Rows
                                    If Not dgvRow.IsNewRow Then
                                        If Not dgvRow.Cells(dgvColumn.Name).Value Is Nothing AndAlso Not dgvRow.Cells(dgvColumn.Name).Value Is DBNull.Value Then
                                            If IsDate(dgvRow.Cells(dgvColumn.Name).Value) Then
                                                dgvRow.Cells(dgvColumn.Name).Value = DF.fnFormatDate(CType(dgvRow.Cells(dgvColumn.Name).Value, DateTime), DF.DateFormat.yyMMdd)
                                            End If
                                        End If
                                    End If
                                Next
                            ' Same steps with DF.DateFormat.MMdd.
                            Case Format.DATE_MMdd
                                For Each dgvRow As DataGridViewRow In Me.Rows
                                    If Not dgvRow.IsNewRow Then
                                        If Not dgvRow.Cells(dgvColumn.Name).Value Is Nothing AndAlso Not dgvRow.Cells(dgvColumn.Name).Value Is DBNull.Value Then
                                            If IsDate(dgvRow.Cells(dgvColumn.Name).Value) Then
                                                dgvRow.Cells(dgvColumn.Name).Value = DF.fnFormatDate(CType(dgvRow.Cells(dgvColumn.Name).Value, DateTime), DF.DateFormat.MMdd)
                                            End If
                                        End If
                                    End If
                                Next
                            ' Same steps with DF.DateFormat.MMddHHmm.
                            Case Format.DATE_MMddHHmm
                                For Each dgvRow As DataGridViewRow In Me.Rows
                                    If Not dgvRow.IsNewRow Then
                                        If Not dgvRow.Cells(dgvColumn.Name).Value Is Nothing AndAlso Not dgvRow.Cells(dgvColumn.Name).Value Is DBNull.Value Then
                                            If IsDate(dgvRow.Cells(dgvColumn.Name).Value) Then
                                                dgvRow.Cells(dgvColumn.Name).Value = DF.fnFormatDate(CType(dgvRow.Cells(dgvColumn.Name).Value, DateTime), DF.DateFormat.MMddHHmm)
                                            End If
                                        End If
                                    End If
                                Next
                            ' Same steps with DF.DateFormat.MMddHHmmss.
                            Case Format.DATE_MMddHHmmss
                                For Each dgvRow As DataGridViewRow In Me.Rows
                                    If Not dgvRow.IsNewRow Then
                                        If Not dgvRow.Cells(dgvColumn.Name).Value Is Nothing AndAlso Not dgvRow.Cells(dgvColumn.Name).Value Is DBNull.Value Then
                                            If IsDate(dgvRow.Cells(dgvColumn.Name).Value) Then
                                                dgvRow.Cells(dgvColumn.Name).Value = DF.fnFormatDate(CType(dgvRow.Cells(dgvColumn.Name).Value, DateTime), DF.DateFormat.MMddHHmmss)
                                            End If
                                        End If
                                    End If
                                Next
                            ' These three formats, and every Format not named in this Select,
                            ' leave the cell values as they are; number formats are applied
                            ' through DefaultCellStyle.Format in fnColumnsAddTextBox.
                            Case Format.DATE_yyMMddtthhmm
                            Case Format.DATE_tthhmm
                            Case Format.DATE_HHmm
                        End Select
                    End If
                Next
            Catch ex As Exception
                ' The error text is prefixed so the caller can tell a formatting failure from a
                ' binding failure, and the original exception is kept as InnerException.
                Throw New Exception("DataSource Format Error:" & ex.Message, ex)
            End Try

            ' Runs after the reset above, so any rows htCheckItem still held from the old data are
            ' dropped and the checked total starts at zero.
            htCheckItem.Clear()
            ' Colour rules added through fnSetCellColorAdd are applied to the new rows here.
            fnUpDateCellColor()
            ' Lowered before the filter rebuild so later current-cell changes repaint the
            ' highlight again.
            blnIsDataUpdate = False

            ' Rebuilds dtColumnData from scratch with every distinct value visible, which also
            ' discards the previous filter choices.
            If blnFilterUseTF Then fnSetFilterData()
        End Set
    End Property
    '	DESCRIPTION:	Grid 데이터 변경 종료 이벤트
    Public Property fnDataUpdateTF() As Boolean
        Get
            ' Exposes the same flag the DataSource setter raises while binding.
            Return blnIsDataUpdate
        End Get
        Set(blnTF As Boolean)
            ' True starts a manual load: the current cell, the sort history, the highlight index
            ' and the colour rules are all cleared, so colour rules must be added again for the
            ' new data.
            If blnTF Then
                Me.CurrentCell = Nothing
                arySortedColumn.Clear()
                intSelectRow = -1
                fnSetCellColorInit()    ' 추가
            Else
                ' False ends the load. In top-row filter mode a blank row is inserted at index 0,
                ' every cell in it is emptied and made editable, and the row is frozen so it stays
                ' in view while scrolling.
                If blnTopRowIsFilterTF Then
                    ' Needs more than one row, so a load that produced a single row gets no filter
                    ' row.
                    If Rows.Count > 1 Then
                        ' The array sets only the first cell; the loop below blanks the rest.
                        Rows.Insert(0, New Object() {""})

                        For Each dgvColumn As DataGridViewColumn In Me.Columns
                            With Rows(0)
                                .Cells(dgvColumn.Index).Value = ""
                                .Cells(dgvColumn.Index).ReadOnly = False
                                .Frozen = True
                            End With
                        Next
                    End If
                End If
            End If

            ' Stored after the insert, so the insert runs while highlighting is still suppressed.
            blnIsDataUpdate = blnTF
            ' Once loading ends, the filter table is rebuilt from the rows now in the grid,
            ' including any inserted filter row.
            If Not blnTF Then
                If blnFilterUseTF Then
                    fnSetFilterData()
                End If
            End If
        End Set
    End Property
    '	DESCRIPTION:	Row Number 표시여부
    Public Property fnSetShowRowNumber() As Boolean
        Get
            ' The numbers themselves are drawn by OnRowPostPaint.
            Return blnRowNumberTF
        End Get
        Set(Values As Boolean)
            blnRowNumberTF = Values
            ' The header column is made visible because OnRowPostPaint draws the numbers inside
            ' it.
            Me.RowHeadersVisible = True
        End Set
    End Property
    '	DESCRIPTION:	숨기기 사용여부
    Public Property fnUseHideTF() As Boolean
        Get
            ' Only the menu items depend on this flag; OnClickHide itself does not read it.
            Return blnUseHide
        End Get
        Set(Values As Boolean)
            blnUseHide = Values
            ' MenuItemLine2 is shared with fnUseFinderTF, so whichever of the two properties is
            ' set last decides whether the separator shows.
            MenuItem4.Visible = blnUseHide
            MenuItemLine2.Visible = blnUseHide
        End Set
    End Property
    '	DESCRIPTION:	찾기/바꾸기 사용여부
    Public Property fnUseFinderTF() As Boolean
        Get
            ' Read by OnKeyDown before Ctrl+F or Ctrl+H opens a search or replace form.
            Return blnFinderUseTF
        End Get
        Set(Values As Boolean)
            blnFinderUseTF = Values
            ' MenuItem5 opens the search form; its separator is the one also driven by
            ' fnUseHideTF.
            MenuItem5.Visible = blnFinderUseTF
            MenuItemLine2.Visible = blnFinderUseTF
        End Set
    End Property
    ''' <summary>
    ''' Must be set before fnDataUpdateTF(False) runs, because that setter decides whether to insert
    ''' the filter row; OnCurrentCellChanged and OnSortCompare read it as well.
    ''' </summary>
    Public Property fnUseTopRowTF() As Boolean
        Get
            Return blnTopRowIsFilterTF
        End Get
        Set(Values As Boolean)
            blnTopRowIsFilterTF = Values
        End Set
    End Property

    '	DESCRIPTION:	DB에 칼럼사이즈 보관여부
    Private blnListSizeSaveTF As Boolean = True '사이즈변경시 자동저장여부
    Private MaxColumnWidth As Integer = 0
    ''' <summary>
    ''' Filled by fnInitListViewColumnSize: the key is the column index as a string, and the MyCode
    ''' value holds the saved width at item 0 and display index at item 1.
    ''' </summary>
    Private htColumnWidth As New Hashtable
    Private blnChangeDisplayIndex As Boolean = False '사이즈저장,읽기 모드 
    Private AutoSizeActionTF As Boolean = True
    ''' <summary>
    ''' Lowered while saved widths and display indexes are being applied, and raised again
    ''' afterwards.
    ''' </summary>
    Private AutoColumnActionTF As Boolean = True

    ''' <summary>
    ''' True, the default, selects the XML file for column layout. fnInitListViewColumnSizeDB
    ''' returns at once while it is True, so database layout needs this set False first.
    ''' </summary>
    Private blnListSizeSaveXMLTF As Boolean = True '사이즈변경시 자동저장여부
    'XML파일사용
    Private dsFormSize As New DataSet("ListViewConfig")
    ''' <summary>
    ''' The file lives under the application's startup folder; fnSaveListViewColumnSize writes only
    ''' when it already exists, so it has to be created outside this class.
    ''' </summary>
    Private XmlFileName As String = System.Windows.Forms.Application.StartupPath + "\XML\GridSize.xml"
    Public Property fnSetColumnSizeSaveTF() As Boolean
        Get
            ' Only stored and returned here.
            Return blnListSizeSaveTF
        End Get
        Set(Values As Boolean)
            blnListSizeSaveTF = Values
        End Set
    End Property

    '	DESCRIPTION:	칼럼사이즈 보관여부(DB 아님)
    Public Property fnSetColumnSizeSaveXMLTF() As Boolean
        Get
            ' Read by fnInitListViewColumnSize, fnInitListViewColumnSizeDB,
            ' fnSaveListViewColumnSize and OnListSizeSave to choose between the XML file and the
            ' database.
            Return blnListSizeSaveXMLTF
        End Get
        Set(Values As Boolean)
            blnListSizeSaveXMLTF = Values
        End Set
    End Property

    ''' <summary>
    ''' A caller-supplied key that the grid stores and returns without using it.
    ''' </summary>
    Private strListItemKey As String = ""
    Public Property fnCurrentListItemKey() As String
        Get
            Return strListItemKey
        End Get
        Set(Values As String)
            strListItemKey = Values
        End Set
    End Property
    '	DESCRIPTION:	선택row Index
    Public Property fnSelectedIndex() As Integer
        Get
            ' Returns the index of SelectedRows(0), or -1 when no whole row is selected, which
            ' includes cell-selection modes where only cells are selected.
            If SelectedRows.Count > 0 Then
                Return SelectedRows(0).Index
            Else
                Return -1
            End If
        End Get
        Set(value As Integer)
            ' Indexes outside 0 to Rows.Count - 1 are ignored without error; for example 3 on a
            ' ten-row grid selects row 3 and makes its first cell current.
            If value >= 0 And value < Rows.Count Then
                ' MultiSelect is turned off for the selection and then put back, so the caller's
                ' multi-select setting is kept.
                Dim blnMultiSelect As Boolean = MultiSelect
                MultiSelect = False
                Rows(value).Selected = True
                CurrentCell = Item(0, value)
                MultiSelect = blnMultiSelect
            End If
        End Set
    End Property

    '	DESCRIPTION:	체크검증
    Public Function fnValidListSelect(CheckType As DF.ValidListItem) As Boolean
        ' Same check with no prefix in the message.
        Return fnValidListSelect(CheckType, "")
    End Function
    ''' <summary>
    ''' Shows an exclamation box and returns False when nothing qualifies; otherwise returns True
    ''' without a message.
    ''' </summary>
    Public Function fnValidListSelect(CheckType As DF.ValidListItem, strMessage As String) As Boolean
        Dim blnRtn As Boolean = True

        ' SelectedItemsCount counts highlighted rows; any other DF.ValidListItem value counts
        ' checked rows through fnCheckedCount.
        If CheckType = DF.ValidListItem.SelectedItemsCount Then

            If SelectedRows.Count = 0 Then
                ' A non-empty strMessage is wrapped in brackets ahead of the prompt; an empty one
                ' adds nothing.
                MsgBox(IIf(strMessage.Length > 0, "[" & strMessage & "]", "") & " 선택(색반전)하세요.", MsgBoxStyle.Exclamation, "확인")
                blnRtn = False
            End If
        Else
            If fnCheckedCount() = 0 Then
                MsgBox(IIf(strMessage.Length > 0, "[" & strMessage & "]", "") & " 체크(체크표시)하세요.", MsgBoxStyle.Exclamation, "확인")
                blnRtn = False
            End If
        End If

        Return blnRtn
    End Function
    '	DESCRIPTION:	칼럼정렬
    Public Function fnSortByColumnIndex(intColumnIndex As Integer, Optional blnOrderConvertTF As Boolean = False, Optional blnAscendingTF As Boolean = False) As Boolean
        Try
            ' The highlighted row gets its saved colours back before rows move; otherwise the
            ' highlight colours would stay on whatever row ends up at that position after sorting.
            If intSelectRow > -1 And intSelectRow < Rows.Count Then
                For i As Integer = 0 To Me.ColumnCount - 1
                    Me.Rows(intSelectRow).Cells(i).Style.BackColor = MyCode.fnCtype(aryColor(i))(0)
                    Me.Rows(intSelectRow).Cells(i).Style.ForeColor = MyCode.fnCtype(aryColor(i))(1)
                Next
            End If
            ' Keeps OnCurrentCellChanged from repainting during the sort.
            blnSortingTF = True
            Dim dgcFocus As DataGridViewColumn = SortedColumn

            ' An index past the last column skips sorting, but the filter reset and highlight
            ' refresh below still run.
            If intColumnIndex < Columns.Count Then
                ' With blnOrderConvertTF the direction flips from the grid's current SortOrder:
                ' Ascending becomes Descending, and None or Descending becomes Ascending.
                If blnOrderConvertTF Then
                    If SortOrder = SortOrder.Ascending Then
                        Me.Sort(Me.Columns(intColumnIndex), System.ComponentModel.ListSortDirection.Descending)
                    Else
                        Me.Sort(Me.Columns(intColumnIndex), System.ComponentModel.ListSortDirection.Ascending)
                    End If
                Else
                    ' Otherwise blnAscendingTF chooses the direction, so a call with only the
                    ' column index sorts descending.
                    If blnAscendingTF Then
                        Me.Sort(Me.Columns(intColumnIndex), System.ComponentModel.ListSortDirection.Ascending)
                    Else
                        Me.Sort(Me.Columns(intColumnIndex), System.ComponentModel.ListSortDirection.Descending)
                    End If
                End If
            End If
            ' Marks every value in the filter table as shown again, so sorting discards any filter
            ' choices.
            If blnFilterUseTF Then
                For Each dr As DataRow In dtColumnData.Rows
                    dr("ViewTF") = True
                Next
            End If

            ' Passes no column, so fnSetFilterData clears and recounts dtColumnData from the
            ' sorted rows.
            If blnFilterUseTF Then fnSetFilterData()

            ' Reset before sbFullRowSelected so it does not restore saved colours onto whatever
            ' row now sits at the old index; it then highlights the selected row where it landed.
            intSelectRow = -1
            blnSortingTF = False
            sbFullRowSelected()
        Catch ex As Exception
            ' Cleared on failure too, so highlighting resumes; the False result is the caller's
            ' only sign of the error.
            blnSortingTF = False
            Return False
        End Try
        ' Returns True unless an exception was caught, in which case False is returned.
        Return True
    End Function

    '	DESCRIPTION:	체크건수
    Public Function fnCheckedCount() As Integer
        ' Counts entries in htCheckItem, which OnCellValueChanged keeps in step with the check
        ' column.
        Return htCheckItem.Count
    End Function
    '	DESCRIPTION:	체크box 칼럼인덱스
    Public Function fnCheckedIndex() As Integer
        ' -1 when there is no checkbox column and -2 when more than one was added; callers must
        ' test for a value of 0 or more before using it as an index.
        Return intCheckedIndex
    End Function

    ''' <summary>
    ''' Lowered by fnSetFilter while it changes rows and restored at its end; fnSetFilterData does
    ''' nothing while it is False.
    ''' </summary>
    Private blnFilterUseTF As Boolean = False 'Filter 사용유무
    ''' <summary>
    ''' One row per distinct (column index, cell text) pair, created by fnUseFilterTF(True) and
    ''' shared with frmVistaGridFilter.
    ''' </summary>
    Private dtColumnData As DataTable
    Public Property fnUseFilterTF() As Boolean
        Get
            Return blnFilterUseTF
        End Get
        Set(Values As Boolean)
            ' Each True assignment replaces the table with a new empty one; setting False keeps
            ' the old table.
            blnFilterUseTF = Values
            If blnFilterUseTF Then
                dtColumnData = New DataTable
                With dtColumnData
                    ' ViewTF marks a value as chosen to stay visible, Count holds how many rows
                    ' contain it, and FilterTF marks values that occur in a visible row;
                    ' fnSetFilterData fills all seven columns.
                    .Columns.Add(New DataColumn("ColumnIndex", GetType(Int32)))
                    .Columns.Add(New DataColumn("FiledText", GetType(String)))
                    .Columns.Add(New DataColumn("ViewTF", GetType(Boolean)))
                    .Columns.Add(New DataColumn("ColumnDiv", GetType(String)))
                    .Columns.Add(New DataColumn("Count", GetType(Integer)))
                    .Columns.Add(New DataColumn("KeywordTF", GetType(Boolean)))
                    .Columns.Add(New DataColumn("FilterTF", GetType(Boolean)))
                    ' The composite key lets fnSetFilter and fnSetFilterData look up a pair with
                    ' Rows.Contains and Rows.Find by passing an {index, text} array, and it
                    ' prevents duplicate pairs.
                    .PrimaryKey = New DataColumn() {
                        .Columns("ColumnIndex"),
                        .Columns("FiledText")
                    }
                End With

            End If
        End Set
    End Property

    ''' <summary>
    ''' Read in OnHandleCreated, which starts Timer1, and in OnPaint, so it must be set before the
    ''' control's handle is created for the timer to run.
    ''' </summary>
    Public Property fnSetHearderCombineTF() As Boolean
        Get
            Return blnHearderCombineTF
        End Get
        Set(Values As Boolean)
            blnHearderCombineTF = Values
        End Set
    End Property
    ''' <summary>
    ''' Read by OnCurrentCellChanged to decide whether the current row is repainted with the
    ''' highlight colours.
    ''' </summary>
    Public Property fnFullRowSelectTF() As Boolean
        Get
            Return blnFullRowSelectTF
        End Get
        Set(Values As Boolean)
            blnFullRowSelectTF = Values
        End Set
    End Property

    '	DESCRIPTION:	창닫을 때
    Public Sub fnFindFromCLose()
        ' Only the most recently opened search and replace forms are closed, since each Ctrl+F or
        ' Ctrl+H overwrites the field with a new form.
        If Not frmFind Is Nothing Then
            frmFind.fnFormClose()
        End If
        If Not frmReplace Is Nothing Then
            frmReplace.fnFormClose()
        End If
    End Sub


    ''' <summary>
    ''' Read by both key-processing overrides below.
    ''' </summary>
    Public Property fnSetEnterToTabTF() As Boolean
        Get
            Return blnEnterToTabTF
        End Get
        Set(Values As Boolean)
            blnEnterToTabTF = Values
        End Set
    End Property

    '	DESCRIPTION:	엔터->탭
    <System.Security.Permissions.UIPermission(System.Security.Permissions.SecurityAction.LinkDemand, Window:=System.Security.Permissions.UIPermissionWindow.AllWindows)>
    Protected Overrides Function ProcessDialogKey(keyData As System.Windows.Forms.Keys) As Boolean
        ' Masking with Keys.KeyCode drops Shift, Ctrl and Alt, so Shift+Enter also matches the
        ' Enter case.
        Dim KeyCode As Keys = keyData And Keys.KeyCode

        '20180626추가
        RaiseEvent evCellTextChanged(Me, New EventArgs)

        ' Only Enter is handled here; other keys fall through to the base handler.
        Select Case KeyCode
            Case Keys.Enter
                ' In EditProgrammatically mode Enter commits the edit and is consumed, so the grid
                ' does not move to the next row.
                If EditMode = DataGridViewEditMode.EditProgrammatically Then
                    Me.EndEdit()
                    Return True
                Else
                    ' With Enter-to-Tab on, the original keyData with its modifiers goes to
                    ' ProcessTabKey, so Shift+Enter moves backwards as Shift+Tab would.
                    If blnEnterToTabTF Then
                        Return Me.ProcessTabKey(keyData)
                    End If
                End If
            Case Else
        End Select

        ' Enter with Enter-to-Tab off, outside EditProgrammatically mode, also reaches the base
        ' handler here.
        Return MyBase.ProcessDialogKey(keyData)
    End Function
    '	DESCRIPTION:	엔터->탭
    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.LinkDemand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)>
    Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
        ' Handles Enter while no cell editor is open, where ProcessDialogKey does not see it; in
        ' EditProgrammatically mode the key is swallowed without moving to the next row.
        If e.KeyCode() = Keys.Enter Then
            If EditMode = DataGridViewEditMode.EditProgrammatically Then
                Return True
            ElseIf blnEnterToTabTF Then
                Return Me.ProcessTabKey(e.KeyData)
            End If
        End If
        Return MyBase.ProcessDataGridViewKey(e)
    End Function

    ''' <summary>
    ''' Colour rules as MyCode items whose fnText picks the rule kind "A" or "B"; Nothing until
    ''' fnSetCellColorAdd is first called.
    ''' </summary>
    Private aryCellColor As ArrayList   '컬러목록
    '	DESCRIPTION:	Cell컬러 초기화
    Public Sub fnSetCellColorInit()
        ' Empties the list but keeps the object; fnUpDateCellColor then does nothing until rules
        ' are added again.
        If Not aryCellColor Is Nothing Then aryCellColor.Clear()
    End Sub
    '	DESCRIPTION:	Cell컬러 추가
    Public Sub fnSetCellColorAdd(ParamArray codeColor() As MyCode)
        ' A new list replaces the old one, so each call drops the rules added by earlier calls.
        aryCellColor = New ArrayList
        aryCellColor.AddRange(codeColor)
    End Sub
    '	DESCRIPTION:	Cell컬러 Update
    Public Sub fnUpDateCellColor()
        ' No rules means nothing to apply, and grids over 50000 rows are skipped to bound the cost
        ' of walking every row and rule.
        If aryCellColor Is Nothing Then Exit Sub
        If aryCellColor.Count = 0 Then Exit Sub 'No Color Option
        If Me.RowCount > 50000 Then Exit Sub
        For Each dgvRow As DataGridViewRow In Me.Rows
            If Not dgvRow.IsNewRow Then
                For Each itemCode As MyCode In aryCellColor
                    ' Rule "A" takes the colour from another column of the same row; rule "B"
                    ' looks the cell's own value up in a Hashtable.
                    Select Case itemCode.fnText
                        ' Item 0 names the column to colour and item 1 names the column holding an
                        ' ARGB integer; for example -65536, which is 0xFFFF0000, gives opaque red
                        ' text.
                        Case "A" 'colharItemCode A설정
                            If Me.Columns.Contains(itemCode(0)) Then
                                ' A DBNull colour value leaves that cell's fore colour unchanged.
                                If Not dgvRow.Cells(CStr(itemCode(1))).Value Is DBNull.Value Then
                                    dgvRow.Cells(itemCode(0)).Style.ForeColor = Color.FromArgb(dgvRow.Cells(CStr(itemCode(1))).Value)
                                End If
                            End If
                        ' Item 0 names the column and item 1 is a Hashtable from cell value to
                        ' Color; the lookup uses the value's own equality, so keys must have the
                        ' same type as the cell values, and values with no key are left alone.
                        Case "B"
                            If CType(itemCode(1), Hashtable).ContainsKey(dgvRow.Cells(itemCode(0).ToString()).Value) Then
                                dgvRow.Cells(itemCode(0)).Style.ForeColor = CType(itemCode(1), Hashtable).Item(dgvRow.Cells(itemCode(0).ToString).Value)
                            End If
                    End Select
                Next
            End If
        Next
    End Sub
    '	DESCRIPTION:	전체선택, 전체해제, 전체반전
    Public Sub fnSelectAll(Optional blnTrue As Boolean = True, Optional blnInvers As Boolean = False)
        ' BeginEdit before and EndEdit in Finally bracket the change, and the Finally also runs
        ' when the method exits early for lack of a checkbox column.
        Try
            Me.BeginEdit(False)
            If intCheckedIndex < 0 Then Exit Sub
            For Each dgvRow As DataGridViewRow In Me.Rows
                ' Invert flips each row's value; otherwise every row gets blnTrue. Each write goes
                ' through OnCellValueChanged, which updates htCheckItem and raises
                ' evCheckedCountChange.
                If blnInvers Then
                    CType(dgvRow.Cells(intCheckedIndex), DataGridViewCheckBoxCell).Value = Not CType(CType(dgvRow.Cells(intCheckedIndex), DataGridViewCheckBoxCell).Value, Boolean)
                Else
                    CType(dgvRow.Cells(intCheckedIndex), DataGridViewCheckBoxCell).Value = blnTrue
                End If
            Next
            ' Forces a repaint so every changed checkbox shows its new state at once.
            Me.Invalidate()
        Catch ex As Exception
        Finally
            Me.EndEdit()
        End Try
    End Sub
    Protected Overrides Sub OnCurrentCellChanged(e As System.EventArgs)
        ' The highlight follows the current cell only outside sorting and data loading, and only
        ' in full-row mode.
        If Not blnSortingTF And blnFullRowSelectTF And Not blnIsDataUpdate Then
            sbFullRowSelected()
        End If

        ' When the current cell is in the filter row, the base is not called, so clicking into the
        ' filter row raises no CurrentCellChanged event.
        If Not CurrentCell Is Nothing AndAlso blnTopRowIsFilterTF AndAlso CurrentCell.RowIndex = 0 Then
        Else
            MyBase.OnCurrentCellChanged(e)
        End If
    End Sub

    ''' <summary>
    ''' Restores the previously highlighted row's saved colours, then saves and repaints the row of
    ''' the first selected cell. Errors are swallowed, so a failure leaves the grid as it was at
    ''' that point.
    ''' </summary>
    Private Sub sbFullRowSelected()
        Try
            ' Starts a white-on-black entry per column whenever the column count changed, so
            ' indexes into aryColor match the columns.
            If aryColor.Count = 0 Or Not aryColor.Count = Me.ColumnCount Then
                aryColor.Clear()
                For i As Integer = 0 To Me.Columns.Count - 1
                    aryColor.Add(New MyCode("", {Color.White, Color.Black}))
                Next
            End If

            '라인 원상복귀
            If intSelectRow > -1 And intSelectRow < Rows.Count Then
                For i As Integer = 0 To ColumnCount - 1
                    Me.Rows(intSelectRow).Cells(i).Style.BackColor = MyCode.fnCtype(aryColor(i))(0)
                    Me.Rows(intSelectRow).Cells(i).Style.ForeColor = MyCode.fnCtype(aryColor(i))(1)
                Next
            Else
                intSelectRow = -1
            End If

            '선택라인
            If SelectedCells.Count = 0 Then intSelectRow = -1 : Exit Sub
            ' The highlighted row is the row of the first selected cell, which need not be the
            ' current cell's row when several cells are selected.
            intSelectRow = SelectedCells.Item(0).RowIndex

            ' Colours are saved before painting. A cell with no style of its own reports
            ' Color.Empty, so restoring Empty gives it back the inherited default instead of a
            ' fixed colour.
            For i As Integer = 0 To Me.ColumnCount - 1
                '백업
                MyCode.fnCtype(aryColor(i))(0) = Me.Rows(intSelectRow).Cells(i).Style.BackColor
                ' The saved fore colour goes into item 1 of the same entry as the back colour.
                MyCode.fnCtype(aryColor(i))(1) = Me.Rows(intSelectRow).Cells(i).Style.ForeColor
                '적용
                Me.Rows(SelectedCells.Item(0).RowIndex).Cells(i).Style.BackColor = Color.FromKnownColor(KnownColor.HotTrack)
                Me.Rows(SelectedCells.Item(0).RowIndex).Cells(i).Style.ForeColor = Color.White
            Next

        Catch ex As Exception
        Finally
        End Try
    End Sub

    '	DESCRIPTION:	폭바뀜
    Protected Overrides Sub OnColumnWidthChanged(e As System.Windows.Forms.DataGridViewColumnEventArgs)
        MyBase.OnColumnWidthChanged(e)
    End Sub

    '	DESCRIPTION:	칼럼추가시 CheckBox있으면 체크BOX칼럼잡기
    Protected Overrides Sub OnColumnAdded(e As System.Windows.Forms.DataGridViewColumnEventArgs)
        ' The base handler runs first so the column has its final index. Checkbox columns are
        ' recognised by the exact cell template type name, so a subclassed checkbox cell is not
        ' detected.
        MyBase.OnColumnAdded(e)
        If e.Column.CellTemplate.GetType().Name = "DataGridViewCheckBoxCell" Then
            ' The first checkbox column becomes the check column and gets PopMenu as its context
            ' menu, which triggers OnContextMenuStripChanged; a second checkbox column sets -2 and
            ' turns the check features off.
            If intCheckedIndex = -1 Then
                intCheckedIndex = e.Column.Index
                Me.ContextMenuStrip = Me.PopMenu
            Else
                intCheckedIndex = -2
            End If
        End If

    End Sub
    Protected Overrides Sub OnColumnRemoved(e As System.Windows.Forms.DataGridViewColumnEventArgs)
        MyBase.OnColumnRemoved(e)
        ' Removing any checkbox column while one is tracked clears the checks and resets to -1, so
        ' the next checkbox column added is taken; in the -2 state removal does not reset the
        ' index.
        If intCheckedIndex >= 0 AndAlso e.Column.CellTemplate.GetType().Name = "DataGridViewCheckBoxCell" Then
            htCheckItem.Clear()
            intCheckedIndex = -1
        End If

    End Sub
    '정렬 설정 항목
    Protected Overrides Sub OnSortCompare(e As System.Windows.Forms.DataGridViewSortCompareEventArgs)
        ' Values that are Nothing become "" so fnOnCompare can call ToString on them.
        Dim objA As [Object]
        Dim objB As [Object]
        Try
            objA = e.CellValue1
            objB = e.CellValue2
            If objA Is Nothing Then
                objA = ""
            End If
            If objB Is Nothing Then
                objB = ""
            End If

            ' A comparison whose first row is the filter row reports equal.
            If blnTopRowIsFilterTF And e.RowIndex1 = 0 Then
                e.SortResult = 0
            Else
                ' fnOnCompare returns a boxed Integer of -1, 0 or 1, or a String.Compare result
                ' for text.
                e.SortResult = CInt(fnOnCompare(objA, objB))

                ' Ties are broken by the earlier sort columns in arySortedColumn, newest first,
                ' skipping the column now being sorted and any index past the last column; the
                ' first column that differs decides.
                If (e.SortResult = 0) AndAlso (0 < arySortedColumn.Count) Then
                    For Each MyItem As MyCode In arySortedColumn
                        ' 헤더가 보여지고 있는 화면 상에서 존재하는 칼럼인데
                        ' Sorting 되고 있는 현재칼럼이 아니라면..
                        If (CInt(MyItem(0)) < Columns.Count) AndAlso (CInt(MyItem(0)) <> SortedColumn.Index) Then
                            ' Values are read straight from the rows by index because the event
                            ' arguments only carry the primary column's values.
                            objA = Rows(e.RowIndex1).Cells(CInt(MyItem(0))).Value
                            objB = Rows(e.RowIndex2).Cells(CInt(MyItem(0))).Value

                            If objA Is Nothing Then
                                objA = ""
                            End If
                            If objB Is Nothing Then
                                objB = ""
                            End If

                            e.SortResult = CInt(fnOnCompare(objA, objB))

                            If (e.SortResult <> 0) Then
                                ' MyItem(1) is the order that column was last sorted in. The grid
                                ' itself negates SortResult for a descending sort, so flipping the
                                ' sign when the orders differ keeps the earlier column's own
                                ' direction; for example a current Descending sort with an
                                ' Ascending earlier column turns a raw 1 into -1, which the grid
                                ' negates back to 1.
                                If (MyItem(1) <> SortOrder) Then
                                    ' 지금 소팅 되어지고 있는 칼럼이 역순 옵션이라면
                                    ' 해당칼럼에서 설정된 SortResult 가 양수 값일 때
                                    ' 그 값의 부호를 반대로 바꾸어 주어야 한다.
                                    If (e.SortResult = 1) Then
                                        e.SortResult = -1
                                    Else
                                        e.SortResult = 1
                                    End If
                                End If
                                ' 소팅할 필요성이 찾아 졌으면.. 루프 킬.
                                Exit For
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
        Finally
        End Try
        ' Set on every path, so the grid always uses SortResult instead of its own comparison,
        ' even when an error left the result at its last value.
        e.Handled = True

    End Sub

    '	DESCRIPTION:	칼럼 Sorting
    Private Function fnOnCompare(ByVal x As Object, ByVal y As Object) As Object
        ' Tries three comparisons in turn: numbers, then dates, then text. Any exception counts as
        ' equal.
        Try
            ' Commas and percent signs are removed first, so "1,200" against "950" compares 1200
            ' with 950 and returns 1, whereas a text comparison would put "1,200" first.
            If IsNumeric(x.ToString().Replace(",", "").Replace("%", "")) And IsNumeric(y.ToString().Replace(",", "").Replace("%", "")) Then
                If CDbl(x.ToString().Replace(",", "").Replace("%", "")) = CDbl(y.ToString().Replace(",", "").Replace("%", "")) Then
                    Return 0
                Else
                    Return IIf(CDbl(x.ToString().Replace(",", "").Replace("%", "")) > CDbl(y.ToString().Replace(",", "").Replace("%", "")), 1, -1)
                End If
            Else
                ' Reached only when at least one side is not numeric after stripping; both sides
                ' must pass IsDate to be compared as dates.
                If IsDate(x.ToString) And IsDate(y.ToString) Then
                    If DateTime.Compare(CDate(x.ToString), CDate(y.ToString)) = 0 Then
                        Return 0
                    Else
                        Return IIf(DateTime.Compare(CDate(x.ToString), CDate(y.ToString)) > 0, 1, -1)
                    End If
                Else
                    ' The fallback is the culture-aware String.Compare, which can return any
                    ' sign-carrying integer, not only -1 or 1.
                    If x.ToString = y.ToString Then
                        Return 0
                    Else
                        Return String.Compare(x.ToString, y.ToString)
                    End If
                End If
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Protected Overrides Sub OnSorted(ByVal e As EventArgs)
        ' Called first so SortedColumn and SortOrder already describe the sort that just finished.
        MyBase.OnSorted(e)

        Dim bDup As Boolean = False

        ' A column already in the history only has its stored order updated and keeps its place in
        ' the list.
        For Each MyItem As MyCode In arySortedColumn
            ' 이전에 소팅 되어진 칼럼이 다시 소팅 대상이 된경우 메뉴를 Order를 변경.
            If (MyItem(0) = SortedColumn.Index) Then
                MyItem(1) = SortOrder
                bDup = True
            End If
        Next

        ' 이전에 소팅 되어지지 않은 칼럼이라면.. Array에 추가한다.
        If (bDup = False) Then
            ' A new column goes to the front: the list is reversed, the entry is appended, the
            ' oldest entry is removed once there are more than four, and the list is reversed
            ' back. For example [c,b,a,z] plus d gives [z,a,b,c,d], then [a,b,c,d], then
            ' [d,c,b,a].
            arySortedColumn.Reverse()
            arySortedColumn.Add(New MyCode("", {SortedColumn.Index, SortOrder}))

            If (4 < arySortedColumn.Count) Then ' 역순. 즉, 첫번째 소팅 구분기준이 최 우선.
                arySortedColumn.RemoveAt(0)
            End If

            ' 다시 원상 복귀.. ( 어쩔수 없다.. 추가는 뒤로 해야하는데.. 첫번째 걸 지워야 하니까. )
            arySortedColumn.Reverse()
        End If
        ' Reapplies the colour rules after the rows have been reordered.
        fnUpDateCellColor()
    End Sub
    '	DESCRIPTION:	체크box 칼럼 체크가능
    Protected Overrides Sub OnCellMouseUp(ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        ' A click on the check column toggles the value in code instead of relying on the cell's
        ' own editing; header and row-header clicks carry -1 indexes and are ignored.
        MyBase.OnCellMouseUp(e)
        If intCheckedIndex >= 0 Then
            If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
                If e.ColumnIndex = intCheckedIndex Then
                    ' A DBNull value becomes False, not True, on the first click.
                    If CType(Me.Rows(e.RowIndex).Cells(intCheckedIndex), DataGridViewCheckBoxCell).Value Is DBNull.Value Then
                        CType(Me.Rows(e.RowIndex).Cells(intCheckedIndex), DataGridViewCheckBoxCell).Value = False
                    Else
                        CType(Me.Rows(e.RowIndex).Cells(intCheckedIndex), DataGridViewCheckBoxCell).Value = Not CType(CType(Me.Rows(e.RowIndex).Cells(intCheckedIndex), DataGridViewCheckBoxCell).Value, Boolean)
                    End If

                    ' Commits the value so OnCellValueChanged updates htCheckItem straight away.
                    Me.EndEdit()
                End If
            End If
        End If
    End Sub

    '	DESCRIPTION:	체크box 칼럼 체크가능Space 키
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)
        ' Space toggles checks for the selection; CancelEdit first drops any pending edit so it
        ' cannot overwrite the new values.
        If e.KeyCode = Keys.Space Then
            If intCheckedIndex >= 0 Then
                Me.CancelEdit()

                ' In full-row mode each selected row is flipped on its own, so a mix of checked
                ' and unchecked rows stays mixed.
                If SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
                    For Each dgvSelectedRow As DataGridViewRow In SelectedRows
                        CType(dgvSelectedRow.Cells(intCheckedIndex), DataGridViewCheckBoxCell).Value = Not CType(CType(dgvSelectedRow.Cells(intCheckedIndex), DataGridViewCheckBoxCell).Value, Boolean)
                    Next
                Else
                    ' In cell modes one target value is worked out as the opposite of the check on
                    ' the row of the first selected cell, and then applied to the rows of all
                    ' selected cells. For example, if rows 2 and 5 are selected and that first row
                    ' is checked, both become unchecked.
                    Dim blnCheck As Boolean = True
                    For Each dgvCell As DataGridViewCell In SelectedCells
                        blnCheck = Not CType(CType(Me.Rows(SelectedCells(0).RowIndex).Cells(intCheckedIndex), DataGridViewCheckBoxCell).Value, Boolean)
                    Next
                    For Each dgvCell As DataGridViewCell In SelectedCells
                        CType(Me.Rows(dgvCell.RowIndex).Cells(intCheckedIndex), DataGridViewCheckBoxCell).Value = blnCheck
                    Next
                End If
            End If
        ElseIf e.Control Then
            ' Each Ctrl+F opens a new search form, and frmFind then points to the newest one.
            If e.KeyCode = Keys.F Then
                If blnFinderUseTF Then
                    Dim FindForm As New frmVistaGridSearch(Me)
                    frmFind = FindForm
                    FindForm.Show()
                End If
            ElseIf e.KeyCode = Keys.H Then
                If blnFinderUseTF Then
                    Dim FindForm As New frmVistaGridReplace(Me)
                    frmReplace = FindForm
                    FindForm.Show()
                End If
            End If
        End If
    End Sub

    '	DESCRIPTION:	Box 클릭시 체크목록 유지
    Protected Overrides Sub OnCellValueChanged(ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Holds the checked total from before this change so the event fires only on a real
        ' difference.
        Dim intCheckedCount As Int32

        MyBase.OnCellValueChanged(e)

        ' Applies to any DataGridViewCheckBoxColumn, matched by exact type name, not only the
        ' column at intCheckedIndex.
        If Columns(e.ColumnIndex).GetType().Name = "DataGridViewCheckBoxColumn" Then
            intCheckedCount = fnCheckedCount()
            If e.RowIndex >= 0 Then
                ' Nothing and empty values are turned into False; each of these writes raises this
                ' method again for the same cell, which then takes the False branch.
                If CType(Me.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewCheckBoxCell).Value Is Nothing Then
                    CType(Me.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewCheckBoxCell).Value = False
                End If
                If CType(Me.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewCheckBoxCell).Value.ToString = "" Then
                    CType(Me.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewCheckBoxCell).Value = False
                End If
                If Not CType(Me.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewCheckBoxCell).Value Is DBNull.Value Then
                    ' True adds the row index once; False or DBNull removes it, so htCheckItem
                    ' holds exactly the rows whose check is True.
                    If CType(Me.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewCheckBoxCell).Value Then
                        If Not htCheckItem.ContainsKey(e.RowIndex) Then
                            htCheckItem.Add(e.RowIndex, Me.Rows(e.RowIndex))
                        End If
                    Else
                        If htCheckItem.ContainsKey(e.RowIndex) Then
                            htCheckItem.Remove(e.RowIndex)
                        End If
                    End If
                Else
                    If htCheckItem.ContainsKey(e.RowIndex) Then
                        htCheckItem.Remove(e.RowIndex)
                    End If
                End If
                ' Compared with the count taken at entry, so re-setting a value to what it already
                ' was raises no event.
                If intCheckedCount <> fnCheckedCount() Then
                    RaiseEvent evCheckedCountChange(Me, fnCheckedCount())
                End If
            End If
        End If
    End Sub
    '	DESCRIPTION:	항상 도구메뉴 있도록
    Protected Overrides Sub OnContextMenuStripChanged(e As System.EventArgs)
        MyBase.OnContextMenuStripChanged(e)
        ' Makes sure every context menu given to the grid ends with the layout-save item MenuItem6
        ' and the separator MenuItemLine3; the Contains checks stop them being added twice when a
        ' menu is assigned again.
        If Me.ContextMenuStrip Is Nothing Then Exit Sub
        ' A menu that already has items gets the separator and then the save item; an empty menu
        ' gets the save item and then the separator.
        If Me.ContextMenuStrip.Items.Count > 0 Then
            If Not Me.ContextMenuStrip.Items.Contains(MenuItemLine3) Then
                Me.ContextMenuStrip.Items.Add(Me.MenuItemLine3)
            End If
            If Not Me.ContextMenuStrip.Items.Contains(MenuItem6) Then
                Me.ContextMenuStrip.Items.Add(Me.MenuItem6)
            End If
        Else
            If Not Me.ContextMenuStrip.Items.Contains(MenuItem6) Then
                Me.ContextMenuStrip.Items.Add(Me.MenuItem6)
            End If
            If Not Me.ContextMenuStrip.Items.Contains(MenuItemLine3) Then
                Me.ContextMenuStrip.Items.Add(Me.MenuItemLine3)
            End If
        End If
    End Sub

    Protected Overrides Sub OnPreviewKeyDown(e As System.Windows.Forms.PreviewKeyDownEventArgs)
        MyBase.OnPreviewKeyDown(e)
        ' Keys.ProcessKey is the code an input method reports while composing text, so an edit is
        ' started to let composition such as Korean input begin inside the cell.
        If e.KeyValue = Keys.ProcessKey Then Me.BeginEdit(True)
    End Sub
    '	DESCRIPTION:	칼럼클릭 시 선택된 Row 배경색 변환
    Protected Overrides Sub OnColumnHeaderMouseClick(ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        ' Restores the highlighted row's own colours before the base handler sorts, for the same
        ' reason as in fnSortByColumnIndex.
        blnSortingTF = True
        If intSelectRow > -1 And intSelectRow < Rows.Count Then
            For i As Integer = 0 To Me.ColumnCount - 1
                Me.Rows(intSelectRow).Cells(i).Style.BackColor = MyCode.fnCtype(aryColor(i))(0)
                Me.Rows(intSelectRow).Cells(i).Style.ForeColor = MyCode.fnCtype(aryColor(i))(1)
            Next
        End If

        ' The base handler performs any automatic sort for the clicked column.
        MyBase.OnColumnHeaderMouseClick(e)
        ' In filter mode a click on the check column header toggles all checks, and any other
        ' header opens the filter form for that column; without filtering only the check-column
        ' toggle remains.
        If blnFilterUseTF Then
            Dim pos As New Point(0, 0)

            If e.ColumnIndex = intCheckedIndex Then
                If Me.Rows.Count > 0 Then
                    ' Row 0 decides the direction: if it is checked, every row is unchecked,
                    ' otherwise every row is checked.
                    If CBool(CType(Me.Rows(0).Cells(intCheckedIndex), DataGridViewCheckBoxCell).Value) Then
                        fnSelectAll(False)
                    Else
                        fnSelectAll(True)
                    End If
                End If
            Else
                ' The form receives the grid, the clicked column and the shared dtColumnData, so
                ' choices made in it are read back by fnSetFilter.
                Dim FindForm As New frmVistaGridFilter(Me, e.ColumnIndex, dtColumnData)
                ' Keeps the filter form inside the working area with a 20 px margin. Example:
                ' right edge 1920, form 300, cursor X 1800 gives 2100 > 1920, so X becomes 1600.
                If Windows.Forms.Cursor.Position.X + FindForm.Size.Width > Screen.GetWorkingArea(Cursor.Position).Right Then
                    pos.X = Screen.GetWorkingArea(Cursor.Position).Right - FindForm.Size.Width - 20
                Else
                    pos.X = Windows.Forms.Cursor.Position.X
                End If
                ' Same working-area clamp on the vertical axis, using the bottom edge and the form
                ' height.
                If System.Windows.Forms.Cursor.Position.Y + FindForm.Size.Height > Screen.GetWorkingArea(Cursor.Position).Bottom Then
                    pos.Y = Screen.GetWorkingArea(Cursor.Position).Bottom - FindForm.Size.Height - 20
                Else
                    pos.Y = Windows.Forms.Cursor.Position.Y
                End If

                ' The position is in screen coordinates taken from the cursor, not relative to the
                ' grid.
                FindForm.Location = pos
                FindForm.Show()
            End If
        Else
            If e.ColumnIndex = intCheckedIndex Then
                If Me.Rows.Count > 0 Then
                    If CBool(CType(Me.Rows(0).Cells(intCheckedIndex), DataGridViewCheckBoxCell).Value) Then
                        fnSelectAll(False)
                    Else
                        fnSelectAll(True)
                    End If
                End If
            End If
        End If
        ' After the click the highlight is repainted on the selected row wherever it now sits.
        intSelectRow = -1
        blnSortingTF = False
        sbFullRowSelected()

    End Sub

    '	DESCRIPTION:	그리드 로딩전 부모윈도우 NULL일 경우
    Protected Overrides Sub OnHandleCreated(ByVal e As System.EventArgs)
        MyBase.OnHandleCreated(e)
        ' The timer that redraws the two-level header is started only if header combining was
        ' turned on before the handle was created.
        If blnHearderCombineTF Then
            Me.Timer1.Start()
        End If
    End Sub

#Region "상단에 헤더 2줄로 표시"
    '	상단에 헤더 2줄로 표시
    Protected Overrides Sub OnRowPostPaint(e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs)
        ' Draws RowIndex + 1 into a 45-pixel-wide box at the row's left edge, so the first row
        ' shows 1; in top-row filter mode the filter row is numbered too.
        If blnRowNumberTF Then
            Dim rectangle1 As New Rectangle()
            Dim format1 As New StringFormat()

            ' Draw the row numbers on the RowHeader of the DataGridView.
            rectangle1 = New Rectangle(e.RowBounds.X, e.RowBounds.Y + 2, 45, e.RowBounds.Height)

            format1.LineAlignment = StringAlignment.Center
            ' Right-to-left layout lines the numbers up against the right side of the box.
            format1.FormatFlags = StringFormatFlags.DirectionRightToLeft

            e.Graphics.DrawString((DF.fnFormatComma(e.RowIndex + 1, 2, False, False)), Me.Font, Brushes.Black, rectangle1, format1)
        End If

    End Sub
    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' The designer surface gets only the base painting.
        If MyBase.DesignMode Then Exit Sub


        ' Marks that a paint happened. dataGridView1_Paint_Do then counts this down to 0, so the
        ' next Timer1 tick draws the header overlay once more after the base painting has settled.
        Me.intRedraw = 1
        If blnHearderCombineTF Then
            dataGridView1_Paint_Do(e)
        End If
    End Sub

    ''' <summary>
    ''' Counts intRedraw down. At 0 it draws the header overlay through CreateGraphics and sets -1,
    ''' so further ticks do nothing until the next OnPaint sets the counter again.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If MyBase.DesignMode Then Exit Sub

        If Me.intRedraw > 0 Then
            Me.intRedraw -= 1


        ElseIf Me.intRedraw = 0 Then
            Using g As Graphics = Me.CreateGraphics()
                ' Drawing with the grid's own Graphics lets the overlay be repeated outside a
                ' paint event.
                dataGridView1_Paint_Do(New Windows.Forms.PaintEventArgs(g, Me.DisplayRectangle))
            End Using
            Me.intRedraw -= 1
        End If
    End Sub

    ''' <summary>
    ''' Splits each header text on "_" into levels and paints one band per level across the header
    ''' row, merging adjacent columns whose text at that level is the same. For example, headers
    ''' "Sales_Qty", "Sales_Amt" and "Memo" give a top band "Sales" spanning the first two columns,
    ''' bottom cells "Qty" and "Amt", and "Memo" filling its full header height.
    ''' </summary>
    Private Sub dataGridView1_Paint_Do(e As System.Windows.Forms.PaintEventArgs)
        If MyBase.DesignMode Then Exit Sub

        ' Counts down the value OnPaint set, which lets the timer's extra redraw follow.
        If Me.intRedraw > 0 Then
            Me.intRedraw -= 1
        End If

        If Me.Columns.Count <= 0 Then
            Return
        Else
            Dim hi As Int32 = 0
            Dim i As Int32 = 0
            Dim hiMax As Int32 = 0
            Dim strHeaderName As String = ""
            Dim strNextHeaderName As String = ""
            Dim sf As StringFormat = New StringFormat()
            Dim isFirst As Boolean = True
            Dim isRowKey As Boolean = False

            Dim rectHeader As Rectangle

            Try
                rectHeader = Me.GetCellDisplayRectangle(i, -1, True)
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Center

                ' hiMax is the largest number of "_" parts in any header; "Sales_Qty" has 2.
                For Each col As DataGridViewColumn In Me.Columns
                    strHeaderName = col.HeaderText
                    If strHeaderName.Split("_").Length > hiMax Then
                        hiMax = strHeaderName.Split("_").Length
                    End If
                Next

                ' With no "_" in any header the grid's own header painting is left as it is.
                If hiMax = 1 Then Exit Sub

                ' Every header cell is first filled grey so the base header text does not show
                ' under the bands.
                For Each col As DataGridViewColumn In Me.Columns
                    rectHeader = Me.GetCellDisplayRectangle(col.Index, -1, True)
                    Using brHeader As New SolidBrush(Color.FromArgb(213, 213, 213))
                        e.Graphics.FillRectangle(brHeader, rectHeader)
                    End Using
                Next

                ' For each level the columns are walked left to right while rectHeader grows
                ' across a run of matching columns; isFirst marks the start of a new run.
                For hi = 0 To hiMax - 1
                    i = 0
                    While i < Me.ColumnCount
                        isRowKey = False

                        strHeaderName = Me.Columns(i).HeaderText
                        If i + 1 < Me.ColumnCount Then
                            strNextHeaderName = Me.Columns(i + 1).HeaderText
                        Else
                            strNextHeaderName = ""
                        End If

                        If isFirst Then
                            isFirst = False
                            rectHeader = Me.GetCellDisplayRectangle(i, -1, True)
                            ' The header height is divided by the part count of the column that
                            ' starts the run; for a height of 40 and two parts, level 1 starts 20
                            ' pixels down and is 19 pixels tall.
                            rectHeader.Y = rectHeader.Y + (rectHeader.Height / strHeaderName.Split("_").Length) * hi
                            rectHeader.Width = rectHeader.Width - 1
                            rectHeader.Height = rectHeader.Height / strHeaderName.Split("_").Length - 1
                        Else
                            ' A hidden column has an empty display rectangle, so it adds no width
                            ' to the run.
                            rectHeader.Width = rectHeader.Width + Me.GetCellDisplayRectangle(i, -1, True).Width
                        End If

                        ' A run ends at the last column, when either neighbour has no text at this
                        ' level, or when the texts at this level differ.
                        If strNextHeaderName.Length = 0 Then
                            If strHeaderName.Split("_").Length > hi Then isRowKey = True
                        Else
                            If strHeaderName.Split("_").Length > hi AndAlso strNextHeaderName.Split("_").Length > hi Then
                                If strHeaderName.Split("_")(hi) <> strNextHeaderName.Split("_")(hi) Then
                                    isRowKey = True
                                End If
                            Else
                                isRowKey = True
                            End If
                        End If

                        ' Closing a run restarts the next one and paints its band with the text at
                        ' this level; a column whose header has fewer parts gets nothing drawn at
                        ' deeper levels.
                        If isRowKey Then
                            isFirst = True
                            If strHeaderName.Split("_").Length > hi Then
                                Using brLevel As New SolidBrush(Color.FromArgb(247, 248, 250))
                                    e.Graphics.FillRectangle(brLevel, rectHeader)
                                End Using
                                e.Graphics.DrawString(strHeaderName.Split("_")(hi), Me.ColumnHeadersDefaultCellStyle.Font, Brushes.Black, rectHeader, sf)
                            End If
                        End If

                        i = i + 1
                    End While
                Next
            Catch ex As Exception
            Finally
                ' The StringFormat is released even when drawing throws, since the Catch swallows
                ' the error.
                sf.Dispose()
            End Try
        End If
    End Sub

#End Region

    '	DESCRIPTION:	칼럼사이즈 Xml Load
    Public Sub fnInitListViewColumnSize(Optional ByVal FindForm As String = "")
        If MyBase.DesignMode Then Exit Sub

        Dim xDataRow As DataRow
        ' Stored in strFindForm for later saves. An empty name falls back to the host form's Name;
        ' when the grid is not on a form the resulting error is shown in a message box.
        strFindForm = FindForm

        Try
            If strFindForm = "" Then strFindForm = Me.FindForm.Name
            ' Exits after the form name is recorded, so DB mode still gets a name to save under.
            If Not blnListSizeSaveXMLTF Then Exit Sub

            If System.IO.File.Exists(XmlFileName) Then
                dsFormSize.ReadXml(XmlFileName)


                Dim intColumnCount As Integer = 0
                Dim FormatString As String = ""
                Dim ItemString As String = ""
                ' Selects this grid's row by form name and grid name.
                FormatString = "FormName='" & strFindForm & "' AND ListName='" & Me.Name & "'"

                Dim dRows As DataRow() = dsFormSize.Tables("ListViewSize").Select(FormatString)

                ' When several rows match, the last one's Width string is used.
                For Each xDataRow In dRows
                    ItemString = xDataRow.Item("Width")
                Next
                htColumnWidth.Clear()

                ' Width holds "index,width,displayIndex|" per column; for example
                ' "0,120,1|1,80,0|" gives column 0 width 120 at display position 1. The trailing
                ' empty piece fails the three-part check, as do indexes past the last column, and
                ' a repeated index keeps its first entry.
                For Each sItem As String In ItemString.Split("|"c)
                    If sItem.Split(","c).Length >= 3 Then
                        If Me.Columns.Count > CInt(sItem.Split(","c)(0)) Then
                            If Not htColumnWidth.Contains(sItem.Split(","c)(0)) Then
                                htColumnWidth.Add(sItem.Split(","c)(0), New MyCode(sItem.Split(","c)(0), {sItem.Split(","c)(1), sItem.Split(","c)(2)}))
                                intColumnCount = intColumnCount + 1
                            End If
                        End If
                    End If
                Next

                If htColumnWidth.Count > 0 Then
                    ' Saved entries are applied only if they cover exactly the current column
                    ' count. Otherwise the stored row is marked deleted in dsFormSize, which
                    ' reaches the file only through a later WriteXml.
                    If Not intColumnCount = Me.Columns.Count Then

                        Dim dRows2 As DataRow() = dsFormSize.Tables("ListViewSize").Select(FormatString)

                        For Each xDataRow2 As DataRow In dRows2
                            xDataRow2.Delete()
                        Next
                    Else
                        intColumnCount = 0
                        AutoColumnActionTF = False
                        For Each dgvColumn As DataGridViewColumn In Me.Columns
                            If htColumnWidth.Contains(dgvColumn.Index.ToString) Then
                                ' Width and display index come from items 0 and 1 of the MyCode
                                ' built above.
                                dgvColumn.Width = MyCode.fnCtype(htColumnWidth.Item(dgvColumn.Index.ToString))(0)
                                dgvColumn.DisplayIndex = MyCode.fnCtype(htColumnWidth.Item(dgvColumn.Index.ToString))(1)
                            End If
                            intColumnCount = intColumnCount + 1
                        Next
                        AutoColumnActionTF = True
                    End If
                End If
                '20190412위치변경
                If DF_FILE_INFO.fnFileSize(XmlFileName) > 1200000 Then
                    For i As Integer = dsFormSize.Tables("ListViewSize").Rows.Count - 1 To 1 Step -1
                        dsFormSize.Tables("ListViewSize").Rows.RemoveAt(i)
                    Next
                    dsFormSize.WriteXml(XmlFileName)

                End If

            End If
        Catch ex As Exception
            ' Any error is shown to the user instead of being passed to the caller.
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' strFindForm and the connection and key fields are stored by fnInitListViewColumnSizeDB so
    ''' OnListSizeSave can open frmVistaListSize and reload the layout with the same values.
    ''' </summary>
    Private strFindForm As String
    Private strConnectionString As String
    Private strCompanyKey As String
    Private strKey1 As String
    Private strKey2 As String
    Private strKey3 As String
    ''' <summary>
    ''' 칼럼사이즈 DB
    ''' </summary>
    ''' <param name="FindForm">폼이름</param>
    ''' <param name="ConnectionString">접속문자열</param>
    ''' <param name="CompanyKey"></param>
    ''' <param name="Key1"></param>
    ''' <param name="Key2"></param>
    ''' <param name="Key3"></param>
    ''' <remarks></remarks>
    Public Sub fnInitListViewColumnSizeDB(ByVal FindForm As String, ByVal ConnectionString As String, ByVal CompanyKey As String, ByVal Key1 As String, ByVal Key2 As String, ByVal Key3 As String)
        If MyBase.DesignMode Then Exit Sub
        ' In XML mode nothing is stored or loaded, so the values used by OnListSizeSave stay
        ' empty.
        If blnListSizeSaveXMLTF Then Exit Sub
        strFindForm = FindForm : strConnectionString = ConnectionString : strCompanyKey = CompanyKey : strKey1 = Key1 : strKey2 = Key2 : strKey3 = Key3
        ' An empty connection string goes to fnInitListViewColumnSize; with blnListSizeSaveXMLTF
        ' False at this point, that call records the form name and returns.
        If strConnectionString = "" Then
            Me.fnInitListViewColumnSize(FindForm)
            blnListSizeSaveXMLTF = False
        Else
            Try
                If strFindForm = "" Then strFindForm = Me.FindForm.Name
                Dim intFrozen As Int32 = -1
                Dim dt As DataTable
                ' The stored procedure USP_Cfg_ListSize_Select is called with the company key, the
                ' three keys, the form name and the grid name, and its rows describe one column
                ' each.
                dt = mdCommonFunction.fnGetExecProcSELECT(False, False, "PelneLor", "fnInitListViewColumnSizeDB", strConnectionString, "USP_Cfg_ListSize_Select", _
                                                          New SqlParameter("@CompanyKey", strCompanyKey), New SqlParameter("@Key1", strKey1), _
                                                         New SqlParameter("@Key2", strKey2), New SqlParameter("@Key3", strKey3), _
                                                         New SqlParameter("@FormName", strFindForm), New SqlParameter("@ListName", Me.Name))

                ' With no saved rows the current layout is left as it is.
                If dt.Rows.Count > 0 Then

                    AutoColumnActionTF = False
                    ' Every column is hidden and unfrozen first, walking from the last index down,
                    ' so only columns named in the saved rows reappear; intFrozen remembers the
                    ' highest-index frozen column so the freeze survives when no saved row sets
                    ' one.
                    For colHide As Int32 = Me.Columns.Count - 1 To 0 Step -1
                        If Me.Columns(colHide).Frozen Then
                            If intFrozen = -1 Then
                                intFrozen = colHide
                            End If
                            Me.Columns(colHide).Frozen = False
                        End If
                        Me.Columns(colHide).Visible = False
                    Next

                    Dim dRowArray As DataRow()

                    ' Only shown columns are taken, in ascending DisplayIndex, so each assignment
                    ' moves a column into its final slot from left to right.
                    dRowArray = dt.Select("ShowTF=1", "DisplayIndex")
                    For Each dRow As DataRow In dRowArray
                        If Me.Columns.Contains(dRow("ColumnName").ToString) Then
                            With Me.Columns(dRow("ColumnName").ToString)
                                ' Columns whose header is empty or equal to their name stay hidden
                                ' even when a saved row names them.
                                If .Name <> .HeaderText And .HeaderText.Length > 0 Then
                                    .Width = dRow("ColumnWidth")
                                    .DisplayIndex = dRow("DisplayIndex")
                                    .Visible = dRow("ShowTF")

                                    ' A saved FrozenTF row overrides the remembered column; when
                                    ' several rows are flagged, the last in display order wins.
                                    If dRow("FrozenTF") = True Then
                                        intFrozen = .Index
                                    End If
                                End If
                            End With
                        End If
                    Next
                    ' The grid freezes every column to the left of a frozen column in display
                    ' order, so setting one column restores the whole frozen block.
                    If intFrozen >= 0 Then
                        For Each dgvColumn As DataGridViewColumn In Me.Columns
                            If intFrozen = dgvColumn.Index Then
                                dgvColumn.Frozen = True
                            End If
                        Next
                    End If

                    AutoColumnActionTF = True
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
            Finally
            End Try
        End If
    End Sub
    '	DESCRIPTION:	칼럼사이즈 Xml Save
    Private Sub fnSaveListViewColumnSize()
        If MyBase.DesignMode Then Exit Sub
        ' Saves only in XML mode; the database layout is saved through the frmVistaListSize dialog
        ' instead.
        If Not blnListSizeSaveXMLTF Then Exit Sub

        Dim strString As String = ""

        Try
            If strFindForm = "" Then strFindForm = Me.FindForm.Name

            ' Nothing is written when the file does not exist, and no error is raised in that
            ' case.
            If System.IO.File.Exists(XmlFileName) Then
                ' Tables are cleared so reading the file does not merge into a copy left by an
                ' earlier read.
                If dsFormSize.Tables.Count > 0 Then dsFormSize.Tables.Clear()

                dsFormSize.ReadXml(XmlFileName)

                If dsFormSize.Tables.Count > 0 Then
                    Dim xDataRow As DataRow
                    Dim strItemString As String = ""
                    ' Same filter as the loader, so the new row replaces the one
                    ' fnInitListViewColumnSize reads.
                    strString = "FormName='" & strFindForm & "' AND ListName='" & Me.Name & "'"
                    Dim dRows As DataRow() = dsFormSize.Tables("ListViewSize").Select(strString)
                    'attribute 삭제
                    For Each xDataRow In dRows
                        ' Old rows for this grid are marked deleted, and WriteXml leaves deleted
                        ' rows out of the file.
                        xDataRow.Delete()
                    Next
                    For Each dgvColumn As DataGridViewColumn In Me.Columns
                        ' Writes the format the loader parses; two columns of widths 120 and 80 at
                        ' display positions 1 and 0 give "0,120,1|1,80,0|".
                        strItemString = strItemString & dgvColumn.Index.ToString & "," & dgvColumn.Width.ToString & "," & dgvColumn.DisplayIndex.ToString & "|"
                    Next

                    ' Relies on the file already defining the ListViewSize table with FormName,
                    ' ListName and Width columns.
                    xDataRow = dsFormSize.Tables("ListViewSize").NewRow
                    With xDataRow
                        .Item("FormName") = strFindForm
                        .Item("ListName") = Me.Name
                        .Item("Width") = strItemString
                    End With
                    dsFormSize.Tables("ListViewSize").Rows.Add(xDataRow)

                    dsFormSize.WriteXml(XmlFileName)
                End If
            End If
        Catch ex As Exception
            ' Errors are kept in strString and passed on to the caller.
            strString = ex.Message
            ' Rethrown so OnListSizeSave shows the error instead of its completion message.
            Throw
        End Try
    End Sub
#Region "팝업 메뉴"
    '	DESCRIPTION:	전체선택
    Private Sub OnClickSelectAll(sender As Object, e As System.EventArgs) Handles MenuItem1.Click
        ' Checks every row through fnSelectAll with its defaults.
        fnSelectAll()
    End Sub
    '	DESCRIPTION:	전체해제
    Private Sub OnClickUnSelectAll(sender As Object, e As System.EventArgs) Handles MenuItem2.Click
        ' Unchecks every row.
        fnSelectAll(False)
    End Sub
    '	DESCRIPTION:	전체반전
    Private Sub OnClickInvert(sender As Object, e As System.EventArgs) Handles MenuItem3.Click
        ' Flips each row's check.
        fnSelectAll(, True)
    End Sub
    '	DESCRIPTION:	비선택숨기기/선택숨기기
    Private Sub OnClickHide(sender As Object, e As System.EventArgs) Handles MenuItem4.Click
        Try
            ' Asks for confirmation, showing the checked count; declining leaves the method before
            ' any row is hidden or the event is raised.
            If Not mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcQuestion, "체크된 " & DF.fnFormatComma(htCheckItem.Count, 2, False, False) & "건을 숨기시겠습니까?") Then Exit Sub
            For Each dgvRow As DataGridViewRow In Me.Rows
                ' Each checked row is unchecked before it is hidden, which also removes it from
                ' htCheckItem; CurrentCell is cleared first because the grid refuses to hide the
                ' row that holds the current cell.
                If CType(dgvRow.Cells(intCheckedIndex), DataGridViewCheckBoxCell).Value = True Then
                    If fnCheckedIndex() >= 0 Then dgvRow.Cells(fnCheckedIndex).Value = False
                    Me.CurrentCell = Nothing
                    dgvRow.Visible = False
                End If
            Next

            ' Recounts the filter table so values found only in the hidden rows lose their visible
            ' mark.
            If blnFilterUseTF Then fnSetFilterData()
        Catch ex As Exception
        Finally
        End Try


        RaiseEvent evCheckedItemHide(Me, e)
    End Sub

    '	DESCRIPTION:	체크건수 변경 이벤트
    Private Sub OnViewMenu(sender As Object, e As System.EventArgs) Handles PopMenu.VisibleChanged
        ' Runs on every change of the menu's visibility, opening and closing alike, so the top
        ' item always shows the current total row count, plus the checked count when a checkbox
        ' column exists.
        Try
            If Not intCheckedIndex < 0 Then
                MenuItemTop.Text = "전체: " & DF.fnFormatComma(Rows.Count, 2, False, False) & "건, 선택: " & DF.fnFormatComma(htCheckItem.Count, 2, False, False) & "건"
            Else
                MenuItemTop.Text = "전체: " & DF.fnFormatComma(Rows.Count, 2, False, False) & "건"
            End If


        Catch ex As Exception
        End Try
    End Sub
    '	DESCRIPTION:	팝업메뉴 노출
    Private Sub OnPopMenuOpen(sender As Object, e As System.EventArgs) Handles PopMenu.Opened
        ' Forwards the menu's Opened event so the host can adjust items before the user sees them.
        RaiseEvent evPopMenuOpen(sender, e)
    End Sub
    '	DESCRIPTION:	사이즈 저장
    Private Sub OnListSizeSave(sender As Object, e As System.EventArgs) Handles MenuItem6.Click
        If MyBase.DesignMode Then Exit Sub
        ' With no connection string, or in XML mode, the layout goes to the XML file and a
        ' completion message is shown; any error is shown in a message box.
        If strConnectionString = "" Or blnListSizeSaveXMLTF Then
            Try
                fnSaveListViewColumnSize()
                mdCommonFunction.fnMessageBox(DF.MessageType.MsgCompliteModify, "")
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        Else
            ' Otherwise the database dialog is opened with the values stored by
            ' fnInitListViewColumnSizeDB, and the layout is reloaded from the database when it
            ' returns OK.
            Dim oForm As New frmVistaListSize(Me, strFindForm, strConnectionString, strCompanyKey, strKey1, strKey2, strKey3)
            Select Case oForm.ShowDialog()
                Case DialogResult.OK

                    Me.fnInitListViewColumnSizeDB(strFindForm, strConnectionString, strCompanyKey, strKey1, strKey2, strKey3)
                Case DialogResult.Yes
                Case Else
            End Select
        End If
    End Sub
#End Region

    '	DESCRIPTION:	찾기
    Public Sub fnSetFilter(intColumnIndex As Integer)
        ' Applies the ViewTF choices in dtColumnData to row visibility, unchecks rows that became
        ' hidden, then recounts the table with the filtered column excepted.
        If Not blnFilterUseTF Then Exit Sub

        Dim iRowIndex() As Object = New Object() {0, ""}
        Dim blnTF As Boolean = False
        Try
            ' Lowered while rows change and put back in the Finally block, so the flag is True
            ' again on every exit, even after an error.
            blnFilterUseTF = False

            ' A negative column index clears the filter by showing every hidden row.
            If intColumnIndex < 0 Then
                For Each dgvRow As DataGridViewRow In Me.Rows
                    If Not dgvRow.Visible Then dgvRow.Visible = True
                Next
            Else
                ' A row whose value in the filtered column is unticked is hidden. Otherwise it is
                ' shown only if no visible column holds an unticked value; values with no entry in
                ' the table neither show nor hide the row.
                For Each dgvRow As DataGridViewRow In Me.Rows
                    iRowIndex(0) = intColumnIndex
                    If dgvRow.Cells(intColumnIndex).Value Is Nothing Then
                        iRowIndex(1) = ""
                    Else
                        iRowIndex(1) = dgvRow.Cells(intColumnIndex).Value.ToString
                    End If

                    If dtColumnData.Rows.Contains(iRowIndex) Then
                        If dtColumnData.Rows.Find(iRowIndex)("ViewTF") = False Then
                            ' The grid refuses to hide the row holding the current cell, so the
                            ' current cell is cleared first.
                            Me.CurrentCell = Nothing
                            dgvRow.Visible = False
                        Else
                            blnTF = True
                            For Each dgvColumn As DataGridViewColumn In Me.Columns
                                If dgvColumn.Visible Then
                                    iRowIndex(0) = dgvColumn.Index
                                    If dgvRow.Cells(dgvColumn.Index).Value Is Nothing Then
                                        iRowIndex(1) = ""
                                    Else
                                        iRowIndex(1) = dgvRow.Cells(dgvColumn.Index).Value.ToString
                                    End If
                                    If dtColumnData.Rows.Contains(iRowIndex) Then

                                        If dtColumnData.Rows.Find(iRowIndex)("ViewTF") = False Then
                                            blnTF = False
                                            Exit For
                                        End If
                                    Else
                                    End If
                                End If
                            Next
                            dgvRow.Visible = blnTF
                        End If
                    End If

                Next
            End If


            ' Hidden rows are unchecked so the checked count covers only visible rows; Nothing is
            ' set to False first so the comparison with True has a value to test.
            For Each dgvRow As DataGridViewRow In Me.Rows
                If Not fnCheckedIndex() < 0 Then
                    If Not dgvRow.Visible Then
                        If dgvRow.Cells(fnCheckedIndex()).Value Is Nothing Then dgvRow.Cells(fnCheckedIndex()).Value = False
                        If dgvRow.Cells(fnCheckedIndex()).Value = True Then dgvRow.Cells(fnCheckedIndex()).Value = False
                    End If
                End If
            Next

            blnFilterUseTF = True
            ' Passing the filtered column keeps that column's ViewTF choices and marks its header
            ' with "*".
            fnSetFilterData(intColumnIndex)
            RaiseEvent evFliterComplite(Me, New EventArgs)
        Catch ex As Exception
            Throw ex
        Finally
            blnFilterUseTF = True
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the distinct-value table that the filter form shows. With -1 it starts from
    ''' scratch, so every value is marked visible; with a column index it keeps the existing rows
    ''' and their ViewTF choices and only resets Count and FilterTF before recounting.
    ''' </summary>
    Private Sub fnSetFilterData(Optional intExceptColumn As Integer = -1)
        If Not blnFilterUseTF Then Exit Sub
        Dim iRowIndex() As Object = New Object() {0, ""}
        Dim drNewRow As DataRow

        Try
            If intExceptColumn = -1 Then
                dtColumnData.Rows.Clear()
            Else
                For Each dr As DataRow In dtColumnData.Rows
                    dr("Count") = 0
                    dr("FilterTF") = False
                Next
            End If

            ' Every cell of every column is visited, hidden rows and hidden columns included, so
            ' Count covers all rows.
            For i As Integer = 0 To Me.Columns.Count - 1
                For Each dgvRow As DataGridViewRow In Me.Rows
                    iRowIndex(0) = i
                    If dgvRow.Cells(i).Value Is Nothing Then
                        iRowIndex(1) = ""
                    Else
                        iRowIndex(1) = dgvRow.Cells(i).Value.ToString
                    End If


                    ' A new pair starts with Count 1 and is marked visible. For example, column 1
                    ' holding "A", "A", "B" in visible rows gives ("A", 2) and ("B", 1), both with
                    ' FilterTF True.
                    If Not dtColumnData.Rows.Contains(iRowIndex) Then
                        drNewRow = dtColumnData.NewRow
                        drNewRow("ColumnIndex") = i
                        If dgvRow.Cells(i).Value Is Nothing Then
                            drNewRow("FiledText") = ""
                        Else
                            drNewRow("FiledText") = dgvRow.Cells(i).Value.ToString
                        End If
                        drNewRow("ViewTF") = True
                        drNewRow("KeywordTF") = True
                        drNewRow("ColumnDiv") = "B"
                        drNewRow("Count") = 1
                        ' Values from the excepted column are flagged even in hidden rows, so the
                        ' filter form for that column still lists the values that are hidden right
                        ' now.
                        drNewRow("FilterTF") = dgvRow.Visible Or intExceptColumn = i

                        dtColumnData.Rows.Add(drNewRow)
                    Else
                        dtColumnData.Rows.Find(iRowIndex)("Count") += 1

                        If dgvRow.Visible Or intExceptColumn = i Then
                            dtColumnData.Rows.Find(iRowIndex)("FilterTF") = True
                        End If
                    End If

                Next
                ' Visible columns lose any trailing "*" and are made NotSortable, so header clicks
                ' no longer sort while filtering; fnSortByColumnIndex can still sort through the
                ' Sort method.
                If Me.Columns(i).Visible Then
                    Me.Columns(i).HeaderText = Me.Columns(i).HeaderText.TrimEnd("*")
                    Me.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                End If
            Next

            ' Only the most recently filtered column carries the "*"; a rebuild with -1 leaves no
            ' column starred.
            If intExceptColumn >= 0 Then Me.Columns(intExceptColumn).HeaderText &= "*"
        Catch ex As Exception
            Throw ex
        Finally
        End Try

    End Sub
#Region "칼럼생성"

    '	DESCRIPTION:	컬럼추가- 텍스트박스
    Public Function fnColumnsAddTextBox(ByVal pDataPropertyName As String, _
                             Optional pHeaderText As String = "", _
                             Optional pWith As Integer = 0, _
                             Optional pAlignment As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleCenter, _
                             Optional pTextFormat As Format = Format.Nomal, _
                             Optional pReadOnly As Boolean = True, _
                             Optional pMaxInputLength As Int32 = 1000, _
                             Optional pMinimumWith As Integer = 20, _
                             Optional pAutoSizeMode As DataGridViewAutoSizeColumnMode = DataGridViewAutoSizeColumnMode.NotSet, _
                             Optional pSortMode As DataGridViewColumnSortMode = DataGridViewColumnSortMode.Automatic, _
                             Optional MaxInputLength As Int32 = 100 _
                             ) As System.Windows.Forms.DataGridViewColumn

        ' Width 0 creates the column hidden, because Visible is set from pWith > 0 further down.
        Dim pColumn As New System.Windows.Forms.DataGridViewTextBoxColumn()

        ' An empty header text falls back to the data property name.
        If pHeaderText.Length = 0 Then pHeaderText = pDataPropertyName

        With pColumn
            .Width = pWith
            .MinimumWidth = pMinimumWith
            .DataPropertyName = pDataPropertyName                 ' DataTable 에 정의 되어진 칼럼 명
            .HeaderText = pHeaderText                       ' 데이터 화면 상에 표시되어지는 헤더 칼럼 명
            .Name = pDataPropertyName
            ' Assigned again from the last parameter MaxInputLength near the end of the block, so
            ' that value, 100 by default, is the limit that applies.
            .MaxInputLength = pMaxInputLength
            .ReadOnly = pReadOnly


            ' The number and date cases use .NET standard format strings: C0 is currency without
            ' decimals, N0 a grouped integer, N2 two decimals and g the short date with short
            ' time. The other text formats are applied to the values themselves by the DataSource
            ' setter.
            Select Case pTextFormat
                Case Format.NUM_Money
                    .DefaultCellStyle.Format = "C0"
                Case Format.NUM_INT
                    .DefaultCellStyle.Format = "N0"
                Case Format.NUM_INTPOINT
                    .DefaultCellStyle.Format = "N2"
                Case Format.DATE_yyyyMMddHHmm
                    .DefaultCellStyle.Format = "g"
                Case Format.STR_TEL
                    .DefaultCellStyle.Format = "TEL"
            End Select

            .Resizable = DataGridViewTriState.[True]
            .AutoSizeMode = pAutoSizeMode

            .SortMode = pSortMode

            .DefaultCellStyle.Alignment = pAlignment
            .Visible = pWith > 0
            .MaxInputLength = MaxInputLength

            ' The tag holds a kind code, "1" for text boxes, and the format, which the DataSource
            ' setter reads back as item 0.
            .Tag = New MyCode("1", pTextFormat)
        End With
        ' Adding the column fires OnColumnAdded.
        Me.Columns.Add(pColumn)

        Return pColumn
    End Function

    '	DESCRIPTION:	컬럼추가- COMBOBOX
    Public Sub fnColumnsAddComboBox(ByVal pDataPropertyName As String, _
                                      ByVal pHeaderText As String, _
                                      ByVal pWith As Integer, _
                                       ByVal pDataTable As System.Data.DataTable, _
                                      ByVal pDisplayMember As String, _
                                       ByVal pValueMember As String, _
                                       Optional pAlignment As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft, _
                                       Optional pTextFormat As Format = Format.Nomal, _
                                      Optional pReadOnly As Boolean = True, _
                                         Optional pMinimumWith As Integer = 20, _
                                         Optional pAutoSizeMode As DataGridViewAutoSizeColumnMode = DataGridViewAutoSizeColumnMode.NotSet, _
                                         Optional pSortMode As DataGridViewColumnSortMode = DataGridViewColumnSortMode.NotSortable)
        ' Without a lookup table no column is added and the call returns quietly.
        If pDataTable Is Nothing Then Exit Sub
        Dim cbCol As New System.Windows.Forms.DataGridViewComboBoxColumn
        With cbCol
            .Width = pWith
            .MinimumWidth = pMinimumWith
            .AutoSizeMode = pAutoSizeMode
            .DataPropertyName = pDataPropertyName
            .HeaderText = pHeaderText                          ' 데이터 화면 상에 표시되어지는 헤더 칼럼 명
            .Name = pDataPropertyName

            ' The combo list binds to pDataTable, showing pDisplayMember and storing pValueMember
            ' in the cell.
            .DataSource = pDataTable
            .DisplayMember = pDisplayMember
            .ValueMember = pValueMember
            .ReadOnly = pReadOnly

            .SortMode = pSortMode
            .DefaultCellStyle.Alignment = pAlignment
            .Visible = pWith > 0
            ' Kind code "2" marks a combo box column; the DataSource setter reads only the format.
            .Tag = New MyCode("2", pTextFormat)
        End With
        Me.Columns.AddRange(New DataGridViewColumn() {cbCol})

    End Sub
    '	DESCRIPTION:	컬럼추가- CheckBox
    Public Sub fnColumnsAddCheckBox(ByVal pDataPropertyName As String, _
                                    ByVal pHeaderText As String, _
                                    Optional pWith As Integer = 20, _
                                       Optional pTrueValue As String = "", _
                                       Optional pFalseValue As String = "", _
                                     Optional pAlignment As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft, _
                                      Optional pTextFormat As Format = Format.Nomal, _
                                     Optional pReadOnly As Boolean = False, _
                                        Optional pMinimumWith As Integer = 20, _
                                        Optional pAutoSizeMode As DataGridViewAutoSizeColumnMode = DataGridViewAutoSizeColumnMode.NotSet, _
                                        Optional pSortMode As DataGridViewColumnSortMode = DataGridViewColumnSortMode.Automatic)

        ' The first checkbox column added becomes the grid's check column through OnColumnAdded; a
        ' second one turns the check features off.
        Dim cbCol As New System.Windows.Forms.DataGridViewCheckBoxColumn
        With cbCol
            .Width = pWith
            .MinimumWidth = pMinimumWith
            .AutoSizeMode = pAutoSizeMode
            .DataPropertyName = pDataPropertyName
            .HeaderText = pHeaderText                          ' 데이터 화면 상에 표시되어지는 헤더 칼럼 명
            .Name = pDataPropertyName
            ' Two-state, with DBNull as the indeterminate value, which the check handlers treat as
            ' unchecked.
            .ThreeState = False
            .IndeterminateValue = DBNull.Value
            .ReadOnly = pReadOnly
            .SortMode = pSortMode
            .DefaultCellStyle.Alignment = pAlignment
            .Visible = pWith > 0
            ' Kind code "3" marks a checkbox column.
            .Tag = New MyCode("3", pTextFormat)

        End With

        Me.Columns.AddRange(New DataGridViewColumn() {cbCol})
    End Sub
    '	DESCRIPTION:	컬럼추가- Button
    Public Sub fnColumnsAddButton(ByVal pDataPropertyName As String, _
                                          ByVal pTrueValue As String, _
                                          ByVal pFalseValue As String, _
                                          ByVal pHeaderText As String, _
                                          ByVal pWith As Integer, _
                                          Optional pToolTipText As String = "", _
                                       Optional pAlignment As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft, _
                                        Optional pTextFormat As Format = Format.Nomal, _
                                       Optional pReadOnly As Boolean = True, _
                                          Optional pMinimumWith As Integer = 20, _
                                          Optional pAutoSizeMode As DataGridViewAutoSizeColumnMode = DataGridViewAutoSizeColumnMode.NotSet, _
                                          Optional pSortMode As DataGridViewColumnSortMode = DataGridViewColumnSortMode.NotSortable)

        Dim cbCol As New System.Windows.Forms.DataGridViewButtonColumn
        With cbCol
            .Width = pWith
            .MinimumWidth = pMinimumWith
            .AutoSizeMode = pAutoSizeMode
            .DataPropertyName = pDataPropertyName
            .HeaderText = pHeaderText                          ' 데이터 화면 상에 표시되어지는 헤더 칼럼 명
            .Name = pDataPropertyName
            ' The tooltip text shows when the mouse is over a cell of this column.
            .ToolTipText = pToolTipText

            .ReadOnly = pReadOnly
            .SortMode = pSortMode

            .DefaultCellStyle.Alignment = pAlignment
            .Visible = pWith > 0
            ' Kind code "4" marks a button column.
            .Tag = New MyCode("4", pTextFormat)

        End With

        Me.Columns.AddRange(New DataGridViewColumn() {cbCol})
    End Sub

#End Region


    ''' <summary>
    ''' Reports the current checked total when editing of the check column ends, whether or not the
    ''' total changed.
    ''' </summary>
    Private Sub VistaGrid_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles Me.CellEndEdit
        If e.ColumnIndex = Me.intCheckedIndex Then
            RaiseEvent evCheckedCountChange(Me, fnCheckedCount())
        End If
    End Sub


    ''' <summary>
    ''' Opens the same search form as Ctrl+F; the menu item is hidden when fnUseFinderTF is False.
    ''' </summary>
    Private Sub MenuItem5_Click(sender As Object, e As EventArgs) Handles MenuItem5.Click
        Dim FindForm As New frmVistaGridSearch(Me)
        frmFind = FindForm
        FindForm.Show()
    End Sub

    ''' <summary>
    ''' Opens the replace form, as Ctrl+H does.
    ''' </summary>
    Private Sub MenuItem7_Click(sender As Object, e As EventArgs) Handles MenuItem7.Click
        Dim FindForm As New frmVistaGridReplace(Me)
        frmReplace = FindForm
        FindForm.Show()
    End Sub
#Region "서식"
    ''' <summary>
    ''' The numbers do not follow declaration order: 22 comes after 14, and the number and phone
    ''' values interleave (17 to 21). The DataSource setter and fnColumnsAddTextBox select by these
    ''' members through the column tags.
    ''' </summary>
    Enum Format
        Nomal = 0
        DATE_yyMMdd = 1
        DATE_yyMMddtthhmm = 2
        DATE_tthhmm = 3

        DATE_MMddHHmm = 4
        DATE_HHmm = 5
        DATE_yyyyMMdd = 6

        DATE_MMdd = 7
        DATE_MMddHHmmss = 8
        DATE_YMD = 9
        DATE_HHmmss = 10
        DATE_YYYYMM = 11
        DATE_mmss = 12
        DATE_yyMMddHHmm = 13
        DATE_yyyyMMddHHmm = 14 '보여줄땐 12 문자로 포장할땐 13이 유리하다. 
        DATE_yyyyMMddHHmmss = 22

        DATE_yyyyMMdd_dw = 15 '자리가부족...이땐 15만 사용하자
        DATE_MMdd_dw = 16

        NUM_Money = 17
        NUM_INT = 19
        NUM_INTPOINT = 20
        STR_TEL = 18
        STR_TEL_Hide = 21
        ' Names the other parts use for a column shown as it is.
        NONE = Nomal
        _TEXT = Nomal
    End Enum
#End Region

End Class
