''' <summary>
''' Extends a details-mode list view with a built-in context menu (check all, uncheck all, invert,
''' hide checked, find, column settings), live total and checked counts, header-click sorting, a
''' per-column value filter and saved column layouts. BeginUpdate and EndUpdate are the hub. Between
''' them BeginUpdateTF mutes the check, selection and count handlers. EndUpdate then repeats the
''' last header sort, rebuilds the filter value table and refreshes the counts, so bulk changes
''' belong inside that pair. Column widths and order load from an XML file on handle creation and
''' save back from the column-settings item. With auto-size on, recorded widths let OnSizeChanged
''' rescale columns proportionally.
''' </summary>
Public Class VistaList


    '지정 Version 에 따라 다를 가능성 존재하는 부부ㅜㄴ
    Private SelColumnEvent As System.Windows.Forms.ColumnClickEventArgs

    '내가 임의로 추가한 변수
    Private AutoSortTF As Boolean = True
    ''' <summary>
    ''' Enables proportional column rescaling in OnSizeChanged; it is off until fnAutoSizeColumn
    ''' turns it on.
    ''' </summary>
    Private AutoSizeTF As Boolean = False
    ''' <summary>
    ''' When True, EndUpdate repeats the last header-click sort, so rows added during an update end
    ''' up in that order.
    ''' </summary>
    Private AutoSortEndUpdateTF As Boolean = True
    Private blnUseHide As Boolean = False
    ''' <summary>
    ''' A second switch that OnSizeChanged requires before it rescales.
    ''' </summary>
    Private AutoSizeActionTF As Boolean = True
    ''' <summary>
    ''' Cleared while this class sets column widths itself, during resize scaling and when loading
    ''' saved sizes, so OnColumnWidthChanged does not record those widths as the user's proportions.
    ''' </summary>
    Private AutoColumnActionTF As Boolean = True
    ''' <summary>
    ''' Chooses the XML layout file over the database. While True, fnInitListViewColumnSizeDB
    ''' returns at once and OnClickSize saves to XML.
    ''' </summary>
    Private blnListSizeSaveXMLTF As Boolean = True

    '2013 07 02 애 추가
    'AutoSizeAction_Pro
    Private strFindForm As String
    ''' <summary>
    ''' These hold the form name and database keys captured by the layout loaders and reused by
    ''' OnClickSize. A connection string that is unset or empty keeps OnClickSize on the XML path,
    ''' since VB compares Nothing as equal to an empty string.
    ''' </summary>
    Private strConnectionString As String
    Private strCompanyKey As String
    Private strKey1 As String
    Private strKey2 As String
    Private strKey3 As String
    'listviewsearch에서 build파일 이동
    Public frmFind As frmVistaListSearch
    '2014.2.4 팝메뉴 자동 생성으로 변경
    Private PopMenu As New ContextMenuStrip
    ''' <summary>
    ''' These items make up PopMenu. The constructor adds them in this display order: count header,
    ''' separator, check all, uncheck all, invert, separator, hide, find, separator, column
    ''' settings. fnRefreshListData rewrites the header's text.
    ''' </summary>
    Private MenuItemTop As New ToolStripMenuItem("")
    Private MenuItemLine1 As New ToolStripSeparator
    Private MenuItemLine2 As New ToolStripSeparator
    Private MenuItemLine3 As New ToolStripSeparator
    Private MenuItem1 As New ToolStripMenuItem("전체 선택")
    Private MenuItem2 As New ToolStripMenuItem("선택 해제")
    Private MenuItem3 As New ToolStripMenuItem("선택 반전")
    Private MenuItem4 As New ToolStripMenuItem("숨기기")
    Private MenuItem5 As New ToolStripMenuItem("찾기 (Ctrl+F)")
    Private MenuItem6 As New ToolStripMenuItem("컬럼설정")
    '1.2013.03.23 상태창 추가
    Private ToolLabel1 As New ToolStripStatusLabel("")
    ''' <summary>
    ''' These are the default status labels. The two fnSetToolStripLavel properties can swap in
    ''' labels from a form's status strip, so the progress text and counts appear there.
    ''' </summary>
    Private ToolLabel2 As New ToolStripStatusLabel("")

    '2014.04.25
    Public SelectedIndex As Integer = 0


    '2015.03.31 체크된 건수 LIST 로 이동 START
    '---------------------------------------------------------
    ' 리스트의 전체건수와 선택건수를 즉시 전역변수로 관리할 수 있도록 수정 
    ' create    : 2015-03-30
    ' 수정내역
    ' --------------------------------------------------------   
    ' 2014.4.25 VistaList_Check
    Private CheckedCount As Integer = 0
    'END

    ' 2014.08.06
    ' 리스트의 칼럼클릭시 발생되는 인덱스값
    Private intSortColumnIndex As Integer = -1
    'END

    '2014.4.29 나가라 LIST 숨기기
    Private BeginUpdateTF As Boolean = False

    '2013.03.26 
    Private dsFormSize As New DataSet("ListViewConfig")
    ''' <summary>
    ''' The path sits under the startup folder. dsFormSize caches its ListViewSize table, which
    ''' holds one row per form name and list name with a Width string. The load and save methods do
    ''' nothing when the file is absent, and neither creates it.
    ''' </summary>
    Private XmlFileName As String = System.Windows.Forms.Application.StartupPath & "\XML\ListSize.xml"
    '2014.1.6
    Private blnListSizeSaveTF As Boolean = True

    '2014.5.15
    '리스트뷰 칼럼 비율자동대응 
    Private MaxColumnWidth As Integer = 0 'listview의 column width 최대 총합
    ''' <summary>
    ''' Keys are column indices as strings. Each MyCode value is used with (0) as the width and (1)
    ''' as the display index. MaxColumnWidth is their width total; it stays 0, and rescaling stays
    ''' off, until fnCalculateColumnSize first runs.
    ''' </summary>
    Private htColumnWidth As New Hashtable 'widht값이 저장될 해쉬테이블

    '2015.07.08 리스트 칼럼 순서변경시 사이즈 저장위해 추가
    Private blnChangeDisplayIndex As Boolean = False
    '-------------------------------------------------------------------------

    '2015.3.2 여기서부터
    '----------
    'Event 추가
    '----------
    '특정값 변경시
    Public Event evCheckedCountChange(ByVal sender As Object, ByVal intCheckedCount As Integer)
    ''' <summary>
    ''' evCheckedCountChange fires on every fnRefreshListData call, including calls during an
    ''' update. This event fires after the hide command finishes, evFliterComplite only after a
    ''' successful fnSetFilter, and evSortComplite only after a header-click sort.
    ''' </summary>
    Public Event evCheckedItemHide(ByVal sender As Object, ByVal e As EventArgs)
    Public Event evFindComplite(ByVal sender As Object, ByVal e As EventArgs)
    Public Event evPopMenuOpen(ByVal sender As Object, ByVal e As EventArgs)
    Public Event evFliterComplite(ByVal sender As Object, ByVal e As EventArgs)
    Public Event evSortComplite(ByVal e As ColumnClickEventArgs)

    Public Sub New()
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        '초기화
        Me.View = View.Details
        Me.HoverSelection = False
        Me.HideSelection = False
        Me.FullRowSelect = True

        Me.fnAutoSort = True

        Me.AllowColumnReorder = True   '리스트 메뉴에서 열사이즈 변경
        Me.SmallImageList = imgIcon

        '2014.02.04 추가
        '팝메뉴 초기화
        PopMenu.Items.AddRange({MenuItemTop, MenuItemLine1, MenuItem1, MenuItem2, MenuItem3, MenuItemLine2, MenuItem4, MenuItem5, MenuItemLine3, MenuItem6})

        '팝메뉴 이벤트
        AddHandler PopMenu.Opened, AddressOf OnPopMenuOpen '메뉴 열기전 이벤트

        ' Each menu item delegates to the public method of the same action, so callers can trigger
        ' the same behaviour without the menu.
        AddHandler MenuItem1.Click, AddressOf OnClickSelectAll
        AddHandler MenuItem2.Click, AddressOf OnClickUnSelectAll
        AddHandler MenuItem3.Click, AddressOf OnClickInvert
        AddHandler MenuItem4.Click, AddressOf OnClickHide
        AddHandler MenuItem5.Click, AddressOf OnClickFind
        AddHandler MenuItem6.Click, AddressOf OnClickSize

        ' VisibleChanged fires on both opening and closing the menu, and each time it runs a full
        ' BeginUpdate/EndUpdate cycle through OnViewMenu.
        AddHandler Me.PopMenu.VisibleChanged, AddressOf OnViewMenu

        '전체/선택 건수 표시 새로고침
        Call fnRefreshListData()

    End Sub


    '-------------------------------------------------------------------
    '* Subject : 전체 리스트 건수와 선택된 리스트 건수를 업데이트한다.
    '-------------------------------------------------------------------
    Private Sub fnRefreshListData()
        ' The event is raised before the update check, so subscribers hear the checked count even
        ' mid-update; only the text refresh waits for EndUpdate.
        RaiseEvent evCheckedCountChange(Me, CheckedItems.Count)
        If BeginUpdateTF = True Then Return

        '지정 Version 에 따라 다를 가능성 존재하는 부부ㅜㄴ
        If Me.CheckBoxes = True Then
            ' The checked count is shown only in checkbox mode, since without checkboxes nothing
            ' can be checked.
            Me.MenuItemTop.Text = "전체: " & DF.fnFormatComma(Items.Count, 2, False, False) & "건, 선택: " & DF.fnFormatComma(CheckedItems.Count, 2, False, False) & "건"
        Else
            Me.MenuItemTop.Text = "전체: " & DF.fnFormatComma(Items.Count, 2, False, False) & "건"
        End If

        '2013.03.26 상태창건수표시
        Me.ToolLabel1.Text = "전체: " & DF.fnFormatComma(Items.Count, 2, False, False) & "건"
        ' ToolLabel2 is written only in checkbox mode; without checkboxes it keeps whatever text
        ' it last had.
        If Me.CheckBoxes = True Then Me.ToolLabel2.Text = "선택: " & DF.fnFormatComma(CheckedItems.Count, 2, False, False) & "건"

    End Sub


    '-------------------------------------------------------------------
    '* Subject : 팝메뉴를 생성한다.
    '-------------------------------------------------------------------
    Public Sub fnUsePopMenu(ByVal blnUseTF As Boolean)
        ' Assigning the menu triggers OnContextMenuStripChanged. PopMenu already contains the
        ' column-settings item and its separator, so nothing is appended to it.
        If blnUseTF = True Then
            Me.ContextMenuStrip = PopMenu
        Else
            Me.ContextMenuStrip = Nothing
        End If
    End Sub

    '-------------------------------------------------------------------
    '* Subject : 숨기기 사용여부를 설정한다.
    '-------------------------------------------------------------------
    Public Property fnUseHideTF() As Boolean
        Get
            ' The Hide item and the separator above it follow this flag. fnUseFinderTF toggles
            ' that same separator, so whichever setter runs last decides whether it shows.
            Return blnUseHide
        End Get
        Set(ByVal blnUseTF As Boolean)
            blnUseHide = blnUseTF
            MenuItem4.Visible = blnUseHide
            MenuItemLine2.Visible = blnUseHide
        End Set
    End Property

    '-------------------------------------------------------------------
    '* Subject : 찾기 사용여부를 설정한다.
    '-------------------------------------------------------------------
    Private blnFinderUseTF As Boolean = True
    ''' <summary>
    ''' This setting also gates Ctrl+F in VistaList_KeyDown, not only the menu item.
    ''' </summary>
    Public Property fnUseFinderTF() As Boolean
        Get
            Return blnFinderUseTF
        End Get
        Set(ByVal blnUseTF As Boolean)
            blnFinderUseTF = blnUseTF
            MenuItem5.Visible = blnFinderUseTF
            MenuItemLine2.Visible = blnFinderUseTF
        End Set
    End Property

    '-------------------------------------------------------------------
    '* Subject : 정렬 사용여부를 설정한다.
    '-------------------------------------------------------------------
    '2014.02.21 전역변수로 수정
    Public Property fnAutoSort() As Boolean
        Get
            ' OnColumnClick reads this. When it is False, header clicks still raise ColumnClick
            ' but do not sort.
            Return AutoSortTF
        End Get
        Set(ByVal blnSort As Boolean)
            AutoSortTF = blnSort
        End Set
    End Property

    ''' <summary>
    ''' This controls whether EndUpdate repeats the last header-click sort.
    ''' </summary>
    Public Property fnAutoSortEndUpdate() As Boolean
        Get
            Return AutoSortEndUpdateTF
        End Get
        Set(ByVal blnSort As Boolean)
            AutoSortEndUpdateTF = blnSort
        End Set
    End Property

    '2015.03
    '리스트뷰 컬럼 사이즈에 따라 칼럼 비율을 변경

    Public Property fnAutoSizeColumn() As Boolean
        Get
            ' Rescaling also needs MaxColumnWidth above zero.
            Return AutoSizeTF
        End Get
        Set(value As Boolean)
            AutoSizeTF = value
        End Set
    End Property

    '2013.03.26 상태창지원
    '2014.1.6 dsFormSize를 참조할 수 없음 수정
    Public Property fnSetColumnSizeSaveTF() As Boolean
        Get
            ' Only OnHandleCreated reads this, so it must be set before the handle exists to
            ' affect loading.
            Return blnListSizeSaveTF
        End Get
        Set(value As Boolean)
            blnListSizeSaveTF = value
        End Set
    End Property

    '2013.03.26 StatusBar 추가
    Public Property fnSetToolStripLavel_1WorkComplete() As ToolStripStatusLabel
        Get
            ' Returns the label currently receiving the "rows found" and progress text.
            Return ToolLabel1
        End Get
        Set(ByVal lavel As ToolStripStatusLabel)
            ' Nothing is ignored. Any other label takes over all later count and progress text;
            ' the old label keeps its last text.
            If lavel IsNot Nothing Then ToolLabel1 = lavel
        End Set
    End Property

    '2013.03.26 StatusBar 추가
    Public Property fnSetToolStripLavel_2ListItemCount() As ToolStripStatusLabel
        Get
            Return ToolLabel2
        End Get
        Set(ByVal lavel As ToolStripStatusLabel)
            If lavel IsNot Nothing Then ToolLabel2 = lavel
        End Set
    End Property

    '2014.1.7 선택된 리스트 키
    Private strListItemKey As String = ""
    ''' <summary>
    ''' Plain storage for callers; the control does not tie it to the current selection.
    ''' </summary>
    Public Property fnCurrentListItemKey() As String
        Get
            Return strListItemKey
        End Get
        Set(ByVal strKey As String)
            strListItemKey = strKey
        End Set
    End Property


    '****** 현재 리스트 LINE 관리 INTEGER 변수
    Private intSelectIndex As Integer = -1
    ''' <summary>
    ''' A saved row index kept apart from the live selection; it is -1 until set, and
    ''' fnCurrentIndexSelect applies it.
    ''' </summary>
    Public Property fnCurrentIndex() As Integer
        Get
            Return intSelectIndex
        End Get
        Set(ByVal intIndex As Integer)
            intSelectIndex = intIndex
        End Set
    End Property

    '2014.05.13 선택위치 자동설정
    Public Sub fnCurrentIndexSelect()
        ' Goes through fnSelectedIndex, which ignores -1 and any index at or beyond Items.Count.
        fnSelectedIndex = intSelectIndex
    End Sub

    '-------------------------------------------------------------------
    '* Subject : 선택된 row index
    '-------------------------------------------------------------------
    Public Property fnSelectedIndex() As Integer
        Get
            ' Returns the index of the first item in SelectedItems, or -1 when nothing is
            ' selected.
            If SelectedItems.Count > 0 Then
                Return SelectedItems(0).Index
            Else
                Return -1
            End If
        End Get
        Set(ByVal intIndex As Integer)
            ' Out-of-range values such as -1 or Items.Count are ignored silently. MultiSelect is
            ' switched off while the row is selected and scrolled into view, then set back to its
            ' saved value.
            If intIndex >= 0 And intIndex < Items.Count Then
                Dim blnMultiSelect As Boolean = MultiSelect
                MultiSelect = False
                Items.Item(intIndex).Selected = True
                Items.Item(intIndex).EnsureVisible()
                MultiSelect = blnMultiSelect
            End If
        End Set
    End Property


    '-------------------------------------------------------------------
    '* Subject : 적합한 리스트 아이템을 선택했는지 체크한다.
    '-------------------------------------------------------------------
    Public Function fnValidListSelect(ByVal CheckType As DF.ValidListItem) As Boolean
        ' Passes an empty message, so the warning carries no bracketed prefix.
        Return fnValidListSelect(CheckType, "")
    End Function


    '2014.3.10
    '-------------------------------------------------------------------
    '* Subject : Find 닫기.
    '-------------------------------------------------------------------
    Public Sub fnFindFromCLose()
        ' frmFind holds only the most recently opened search form; earlier ones from repeated
        ' Ctrl+F or menu use are not closed here.
        If Not frmFind Is Nothing Then
            frmFind.fnFormClose()
        End If
    End Sub


    ''' <summary>
    ''' Warns and returns False when the required rows are missing. SelectedItemsCount tests
    ''' highlighted rows; any other ValidListItem value tests checked rows. A non-empty strMessage
    ''' is bracketed as a prefix, so "Delete" gives "[Delete] 선택(색반전)하세요.". strMessage must not be
    ''' Nothing, because its Length is read.
    ''' </summary>
    Public Function fnValidListSelect(ByVal CheckType As DF.ValidListItem, ByVal strMessage As String) As Boolean

        Dim blnSelected As Boolean = True

        If CheckType = DF.ValidListItem.SelectedItemsCount Then
            If SelectedItems.Count = 0 Then
                MsgBox(IIf(strMessage.Length > 0, "[" & strMessage & "]", "") & " 선택(색반전)하세요.", MsgBoxStyle.Exclamation, "확인")
                blnSelected = False
            End If
        Else
            If CheckedItems.Count = 0 Then
                MsgBox(IIf(strMessage.Length > 0, "[" & strMessage & "]", "") & " 체크(체크표시)하세요.", MsgBoxStyle.Exclamation, "확인")
                blnSelected = False
            End If
        End If

        Return blnSelected
    End Function

    '2014.07.07 ListView 지정된 컬럼으로 정렬처리
    '-------------------------------------------------------------------
    '* Subject : 리스트의 지정된 칼럼으로 오름차순 정렬
    '-------------------------------------------------------------------
    Public Function fnSortByColumnIndex(ByVal intColumnIndex As Integer) As Boolean
        ' Shorthand for the three-argument overload with blnOrderConvertTF False and
        ' blnAscendingTF True.
        Return Me.fnSortByColumnIndex(intColumnIndex, False)
    End Function

    ''' <summary>
    ''' Passes blnAscendingTF True.
    ''' </summary>
    Public Function fnSortByColumnIndex(ByVal intColumnIndex As Integer, ByVal blnOrderConvertTF As Boolean) As Boolean
        Return Me.fnSortByColumnIndex(intColumnIndex, blnOrderConvertTF, True)
    End Function

    '지정한 칼럼을 오름차순, 내림차순 설정 해준다. (default값 = 오름차순)
    '2014.12.11 blnAscendingTF추가
    Public Function fnSortByColumnIndex(ByVal intColumnIndex As Integer, ByVal blnOrderConvertTF As Boolean, ByVal blnAscendingTF As Boolean) As Boolean
        ' Builds a synthetic ColumnClickEventArgs so header clicks and code share the DF_LIST sort
        ' routine. An index at or beyond Columns.Count is skipped, sort exceptions are swallowed,
        ' and True is returned either way. SelColumnEvent is not updated, so EndUpdate re-sorts by
        ' the last clicked column, and evSortComplite is not raised.
        Try
            If intColumnIndex < Me.Columns.Count Then
                intSortColumnIndex = intColumnIndex
                Dim e As New System.Windows.Forms.ColumnClickEventArgs(intColumnIndex)
                DF_LIST.fnListViewAutoSort(Me, e, True, blnOrderConvertTF, blnAscendingTF)
            End If
        Catch ex As Exception

        End Try


        Return True
    End Function

    '-------------------------------------------------------------------
    '* Subject : 선택된 row tag
    '-------------------------------------------------------------------
    Public Function fnSelectTag() As Object
        ' Returns the Tag of the first selected row, or Nothing when no row is selected.
        If SelectedItems.Count > 0 Then
            Return SelectedItems(0).Tag
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' True only between BeginUpdate and EndUpdate.
    ''' </summary>
    Public Function fnGetUpdateTF() As Boolean
        Return BeginUpdateTF
    End Function

    ''' <summary>
    ''' Returns a boxed Integer, which is -1 when no sort has happened since the last BeginUpdate or
    ''' EndUpdate.
    ''' </summary>
    Public ReadOnly Property fnGetSortColumnIndex() As Object
        Get
            Return Me.intSortColumnIndex
        End Get
    End Property

    ''' <summary>
    ''' When True, a header click opens the value filter instead of sorting, and EndUpdate rebuilds
    ''' dtColumnData.
    ''' </summary>
    Private blnFilterUseTF As Boolean = False
    ''' <summary>
    ''' Rows removed by the filter or the hide command are kept here, so fnSetFilter can move them
    ''' back.
    ''' </summary>
    Private lvHideList As VistaList
    ''' <summary>
    ''' Setting True creates a fresh value table and hidden-row list, so rows held in the previous
    ''' list drop out of reach. Setting False keeps both but stops the popups and rebuilds.
    ''' </summary>
    Public Property fnUseFilterTF() As Boolean
        Get
            Return Me.blnFilterUseTF
        End Get
        Set(ByVal blnUseTF As Boolean)
            blnFilterUseTF = blnUseTF

            If Me.blnFilterUseTF = True Then
                dtColumnData = New DataTable
                With dtColumnData
                    .Columns.Add("ColumnIndex", GetType(Integer))
                    .Columns.Add("FiledText", GetType(String))
                    .Columns.Add("ViewTF", GetType(Boolean))
                    .Columns.Add("ColumnDiv", GetType(String))
                    .Columns.Add("Count", GetType(Integer))

                    ' The composite key lets Rows.Contains and Rows.Find take a {column index,
                    ' cell text} pair, which is how fnSetFilter and fnSetFilterData look up
                    ' values.
                    .PrimaryKey = {.Columns("ColumnIndex"), .Columns("FiledText")}
                End With

                Me.lvHideList = New VistaList
                intFilterColumnIndex = -1
            End If
        End Set
    End Property


    ''' <summary>
    ''' Runs inside an update, so OnItemCheck and OnItemChecked skip their base calls. No ItemCheck
    ''' or ItemChecked events reach subscribers for these changes, and EndUpdate refreshes the
    ''' counts once. Errors are swallowed.
    ''' </summary>
    Public Sub fnSelectAll()
        Try
            BeginUpdate()
            For Each item As ListViewItem In Items
                item.Checked = True
            Next
        Catch ex As Exception

        Finally
            EndUpdate()
        End Try
    End Sub

    '-------------------------------------------------------------------
    '* Subject : 전체 선택 해제
    '-------------------------------------------------------------------
    Public Sub fnSelectAllCancel()
        ' Same update pattern as fnSelectAll, clearing every check instead.
        Try
            BeginUpdate()
            For Each item As ListViewItem In Items
                item.Checked = False
            Next
        Catch ex As Exception

        Finally
            EndUpdate()
        End Try
    End Sub

    '-------------------------------------------------------------------
    '* Subject : 선택 반전
    '-------------------------------------------------------------------
    Public Sub fnSelectInvert()
        ' Same update pattern, flipping each row's check state.
        Try
            BeginUpdate()
            For Each item As ListViewItem In Items
                item.Checked = Not item.Checked
            Next
        Catch ex As Exception

        Finally
            EndUpdate()
        End Try
    End Sub

    '-------------------------------------------------------------------
    '* Subject : 리스트 뷰 메뉴 설정
    '-------------------------------------------------------------------
    Protected Overrides Sub OnContextMenuStripChanged(e As EventArgs)
        ' Makes sure any menu given to the control ends with the column-settings item and its
        ' separator, adding each only if missing. On an empty menu the item is added before the
        ' separator; on a non-empty one, after it.
        MyBase.OnContextMenuStripChanged(e)
        If ContextMenuStrip Is Nothing Then Exit Sub

        If ContextMenuStrip.Items.Count > 0 Then
            If Not ContextMenuStrip.Items.Contains(MenuItemLine3) Then
                Me.ContextMenuStrip.Items.Add(MenuItemLine3)
            End If
            If Not ContextMenuStrip.Items.Contains(MenuItem6) Then
                Me.ContextMenuStrip.Items.Add(MenuItem6)
            End If

        Else
            If Not ContextMenuStrip.Items.Contains(MenuItem6) Then
                Me.ContextMenuStrip.Items.Add(MenuItem6)
            End If
            If Not ContextMenuStrip.Items.Contains(MenuItemLine3) Then
                Me.ContextMenuStrip.Items.Add(MenuItemLine3)
            End If

        End If
    End Sub

    '-------------------------------------------------------------------
    '* Subject : 주어진 칼럼을 기준으로하여 오름/내림 정렬, 자동정렬기능 상속
    '-------------------------------------------------------------------
    '2014.01.22 이벤트 추가
    'sort complite
    'columns click event 채크
    '애어서 정렬중 복호화 될 경우 column click이 걸림
    'listitem을 읽어 데이터가 변조될 경우 꼬임현상

    Protected Overrides Sub OnColumnClick(ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        ' The base call runs first, so ColumnClick subscribers see the click before the sort or
        ' the filter popup.
        MyBase.OnColumnClick(e)

        ' With filtering on, a header click never sorts. It opens frmVistaListFilter for that
        ' column, sharing dtColumnData, modeless near the cursor.
        If blnFilterUseTF = False Then
            If AutoSortTF = True Then   '상속여부의 변수(전역)
                ' The stored click is what EndUpdate later re-sorts by; nothing clears it, so that
                ' column's sort keeps being re-applied after every update.
                SelColumnEvent = e  '전역에서 이벤트 사용위해 선언
                DF_LIST.fnListViewAutoSort(Me, e, True) '오름차순
                intSortColumnIndex = e.Column '칼럼클릭 이벤트발생시 인덱스 저장(add 2014.7.25)
                RaiseEvent evSortComplite(e)
            End If
        Else
            '필터사용 
            '팝업뜨는 좌표
            Dim p As New Point(0, 0)
            '팝창
            Dim lvForm As frmVistaListFilter = New frmVistaListFilter(Me, e.Column, Me.dtColumnData)

            ' The popup is pulled back inside the working area. For example, a right edge of 1920, a
            ' form width of 300 and cursor X 1800 give X = 1920 - 300 - 20 = 1600.
            If Cursor.Position.X + lvForm.Size.Width > Screen.GetWorkingArea(Cursor.Position).Right Then
                p.X = Screen.GetWorkingArea(Cursor.Position).Right - lvForm.Size.Width - 20
            Else
                p.X = Cursor.Position.X
            End If

            ' The vertical position follows the same rule against the working area's bottom edge,
            ' again leaving a 20-pixel margin.
            If Cursor.Position.Y + lvForm.Size.Height > Screen.GetWorkingArea(Cursor.Position).Bottom Then
                p.Y = Screen.GetWorkingArea(Cursor.Position).Bottom - lvForm.Size.Height - 20
            Else
                p.Y = Cursor.Position.Y
            End If

            lvForm.Location = p
            lvForm.Show()
        End If
    End Sub

    '-------------------------------------------------------------------
    '* Subject : 리스트 핸들 생성시
    '2014.07.09 List Column size 읽어 오도록 추가필요
    '-------------------------------------------------------------------
    Protected Overrides Sub OnHandleCreated(e As EventArgs)
        MyBase.OnHandleCreated(e)
        ' In checkbox mode the built-in menu replaces any menu assigned earlier, and multi-select
        ' is forced on. A recreated handle runs this again.
        If CheckBoxes Then
            ContextMenuStrip = PopMenu
            MultiSelect = True
        End If

        '2014.07.09 추가 리스트 칼럼 사이즈 값읽어와 변경
        If blnListSizeSaveTF = True Then
            ' The loader finds the host form through FindForm. If the control has no form yet, the
            ' loader's own handler swallows the failure and the default sizes stay.
            Call fnInitListViewColumnSize("")
        End If

    End Sub


    '2014.4.29 나가라 LIST 숨기기
    Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
        ' During an update the base call is skipped, so SelectedIndexChanged subscribers are not
        ' told and SelectedIndex is not updated.
        If BeginUpdateTF Then Exit Sub
        MyBase.OnSelectedIndexChanged(e)
        ' The public SelectedIndex field holds 0, not -1, when nothing is selected, so it cannot
        ' tell "no selection" from the first row.
        If SelectedItems.Count = 0 Then
            SelectedIndex = 0
        Else
            SelectedIndex = SelectedItems(0).Index
        End If
    End Sub

    '-------------------------------------------------------------------
    '* Subject : 리스트 업데이트 시작 메소드
    '-------------------------------------------------------------------
    Public Overloads Sub BeginUpdate()
        ' Declared Overloads with the base signature, so it hides ListView.BeginUpdate rather than
        ' overriding it. Calls through a ListView-typed reference reach the base method and skip
        ' the flag and status text.
        MyBase.BeginUpdate()
        ' The sort index survives only until the next update, because both BeginUpdate and
        ' EndUpdate reset it.
        intSortColumnIndex = -1
        ' A plain flag, not a counter, so the first EndUpdate clears it even after nested
        ' BeginUpdate calls.
        BeginUpdateTF = True

        '2013.03.26
        '2013.04.21 * 혹 에러가 발생하면 주석처리
        '1.  -> '2. 
        '이부분1번 특정쿼리 실행중 텍스트 변경 실패
        Me.ToolLabel1.Text = "리스트를 새로 고치는 중입니다. 잠시 기다려 주세요."

    End Sub


    '-------------------------------------------------------------------
    '* Subject : 리스트 업데이트 종료 메소드
    '-------------------------------------------------------------------
    Public Overloads Sub EndUpdate()
        ' Order matters here. The re-sort and filter rebuild run while BeginUpdateTF is still set,
        ' and the flag is cleared before fnRefreshListData, which would otherwise return before
        ' writing the counts.
        MyBase.EndUpdate()

        intSortColumnIndex = -1

        ' Repeats the last header-click sort, passing False where a header click passes True as
        ' the third argument.
        If Not SelColumnEvent Is Nothing And AutoSortEndUpdateTF = True Then
            DF_LIST.fnListViewAutoSort(Me, SelColumnEvent, False)
        End If

        ' Rebuilds the value table from the rows now present, keeping the active filter column
        ' marked with *.
        If blnFilterUseTF = True Then
            fnSetFilterData(intFilterColumnIndex)
        End If

        ' The status text written just below replaces the "refreshing" text that BeginUpdate put
        ' on ToolLabel1.
        BeginUpdateTF = False
        fnRefreshListData()

        '2013.03.26
        '2013.04.21 * 혹 에러가 발생하면 주석처리
        '이부분2번
        Me.ToolLabel1.Text = DF.fnFormatComma(Items.Count, 2, False, False) & "건 검색됨."
    End Sub

    '-------------------------------------------------------------------
    '* Subject : 리스트 아이템 체크 이벤트
    '-------------------------------------------------------------------
    Protected Overrides Sub OnItemChecked(ByVal e As ItemCheckedEventArgs)
        ' The whole handler is skipped during updates. With more than one row highlighted, the
        ' base event still fires but the counts are not refreshed.
        If BeginUpdateTF Then Exit Sub
        MyBase.OnItemChecked(e)
        If SelectedItems.Count > 1 Then Exit Sub
        fnRefreshListData()
    End Sub

    ''' <summary>
    ''' During an update no ItemCheck event is raised, so subscribers can neither veto nor observe
    ''' bulk check changes.
    ''' </summary>
    Protected Overrides Sub OnItemCheck(ByVal e As ItemCheckEventArgs)
        If BeginUpdateTF Then Exit Sub
        MyBase.OnItemCheck(e)
    End Sub

    '2014.05.13 리스트 칼럼 사이즈 자동조절
    Private Sub fnCalculateColumnSize(ByVal blnReloadTF As Boolean, ByVal intCOlumnIndex As Integer)
        ' The reload path, also taken while MaxColumnWidth is still zero, totals it again, and a
        ' single column change adjusts it by that column's difference.
        ' OnSizeChanged scales columns only while it is above zero.
        If blnReloadTF = True OrElse MaxColumnWidth = 0 Then
            MaxColumnWidth = 0
            htColumnWidth.Clear()
            For Each col As ColumnHeader In Me.Columns
                MaxColumnWidth += col.Width
                ' Add cannot meet a duplicate key here, since the table was just cleared and each
                ' column index is unique.
                htColumnWidth.Add(col.Index.ToString, New MyCode(col.Index, col.Width, col.DisplayIndex))
            Next
        Else
            ' Example: with MaxColumnWidth 300 and column 1 recorded at 100, resizing it to 150
            ' gives 300 + 150 - 100 = 350. The record then stores 150 and the current display
            ' index. A column with no record changes nothing.
            If htColumnWidth.ContainsKey(Me.Columns(intCOlumnIndex).Index.ToString) Then
                MaxColumnWidth += Me.Columns(intCOlumnIndex).Width - MyCode.fnCtype(htColumnWidth(Me.Columns(intCOlumnIndex).Index.ToString))(0)
                MyCode.fnCtype(htColumnWidth(Me.Columns(intCOlumnIndex).Index.ToString))(0) = Me.Columns(intCOlumnIndex).Width
                MyCode.fnCtype(htColumnWidth(Me.Columns(intCOlumnIndex).Index.ToString))(1) = Me.Columns(intCOlumnIndex).DisplayIndex
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scales each recorded column to its share of the width left after 25 pixels for the
    ''' scrollbar. Example: recorded widths 100 and 200 (total 300) on a control 625 wide give a
    ''' target of 600, so the columns become 200 and 400.
    ''' </summary>
    Protected Overrides Sub OnSizeChanged(e As EventArgs)
        If AutoSizeTF = True Then
            If AutoSizeActionTF = True Then
                If MaxColumnWidth > 0 Then '칼럼세팅이 있을 경우

                    ' OnColumnWidthChanged is blocked during the loop, so scaled widths do not
                    ' overwrite the recorded proportions.
                    AutoColumnActionTF = False

                    Dim NewSizeGap As Integer = 0
                    NewSizeGap = Me.Size.Width - 25 '스크롤바 크기 제외
                    If NewSizeGap < 0 Then NewSizeGap = 0

                    ' Both branches use the same formula, so growing and shrinking behave alike.
                    ' Math.Round rounds midpoints to even, so a share of 62.5 becomes 62.
                    If NewSizeGap > MaxColumnWidth Then
                        For Each col As ColumnHeader In Me.Columns
                            If htColumnWidth.Contains(col.Index.ToString) Then
                                ' Display order is restored from the record along with the width.
                                col.Width = Math.Round(((MyCode.fnCtype(htColumnWidth(col.Index.ToString))(0) / MaxColumnWidth) * NewSizeGap))
                                col.DisplayIndex = MyCode.fnCtype(htColumnWidth(col.Index.ToString))(1)

                            End If
                        Next
                    Else
                        For Each col As ColumnHeader In Me.Columns
                            If htColumnWidth.Contains(col.Index.ToString) Then
                                col.Width = Math.Round(((MyCode.fnCtype(htColumnWidth(col.Index.ToString))(0) / MaxColumnWidth) * NewSizeGap))
                                col.DisplayIndex = MyCode.fnCtype(htColumnWidth(col.Index.ToString))(1)


                            End If
                        Next
                    End If
                    AutoColumnActionTF = True
                End If
            End If
        End If
        ' The base call comes after scaling, so SizeChanged subscribers see the new column widths.
        MyBase.OnSizeChanged(e)

    End Sub

    Protected Overrides Sub OnColumnWidthChanged(e As ColumnWidthChangedEventArgs)
        MyBase.OnColumnWidthChanged(e)
        ' Width changes made by the user, or by code outside the suppressed blocks, update the
        ' recorded width and the total.
        If AutoColumnActionTF = True Then
            fnCalculateColumnSize(False, e.ColumnIndex)
        End If
    End Sub

    ''' <summary>
    ''' Only sets blnChangeDisplayIndex; the next mouse move or mouse leave clears it.
    ''' </summary>
    Protected Overrides Sub OnColumnReordered(e As ColumnReorderedEventArgs)
        MyBase.OnColumnReordered(e)
        '컬럼 생성 순서 변경시
        '2014.7.9 추가
        '컬럼클릭으로 발생된 이벤트 X
        blnChangeDisplayIndex = True
    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If blnChangeDisplayIndex = True Then
            blnChangeDisplayIndex = False
        End If

    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        MyBase.OnMouseLeave(e)
        If blnChangeDisplayIndex = True Then
            blnChangeDisplayIndex = False
        End If
    End Sub

    '-------------------------------------------------------------------
    '* Subject : XML 파일 읽어 리스트뷰 칼럼 사이즈값을 변경한다.
    '-------------------------------------------------------------------
    Private Sub fnInitListViewColumnSize(Optional ByVal FindForm As String = "")
        ' Loads this list's saved widths and display order, which are only applied when every
        ' column has a valid entry.
        If Me.DesignMode Then Exit Sub
        'DB 실행환경
        strFindForm = FindForm
        Try
            '현재 form정보가 설정되어 있지 않을 경우 현재 form 정보 반환

            If strFindForm = "" Then strFindForm = Me.FindForm.Name

            ' Without the XML file nothing is loaded and dsFormSize stays empty, which also keeps
            ' fnSaveListViewColumnSize from writing later.
            If System.IO.File.Exists(XmlFileName) = True Then
                Dim dr As DataRow
                ' Adds the file's rows to dsFormSize without clearing it first, unlike the save
                ' method.
                dsFormSize.ReadXml(XmlFileName)

                Dim i As Integer = 0

                Dim SearchCondition As String = ""
                Dim strSize As String = ""

                ' Names go into the Select expression as they are. A single quote in either name
                ' makes Select throw, which ends the load with default sizes.
                SearchCondition = "FormName='" & strFindForm & "' AND ListName='" & Me.Name & "'"

                Dim drs() As DataRow = dsFormSize.Tables("ListViewSize").Select(SearchCondition)
                ' When several rows match, the last one's Width wins. With none, strSize stays
                ' empty and nothing is applied.
                For Each dr In drs
                    strSize = dr("Width")
                Next

                '칼럼사이즈 해쉬테이블에 적용
                htColumnWidth.Clear()
                ' Width entries take the form index,width,displayIndex joined by |, for example
                ' "0,100,0|1,150,2|". The empty tail after the last | fails the three-part check
                ' and is skipped.
                For Each str As String In strSize.Split("|"c)
                    If str.Split(","c).Length >= 3 Then
                        'col 숫자와  size값 비교
                        If Me.Columns.Count > CInt(str.Split(","c)(0)) Then
                            ' CInt on a non-numeric index throws and abandons the whole load.
                            ' Indices at or beyond the column count are dropped, and a repeated
                            ' index keeps its first entry.
                            If htColumnWidth.Contains(str.Split(","c)(0)) = False Then
                                htColumnWidth.Add(str.Split(","c)(0), New MyCode(str.Split(","c)(0), str.Split(","c)(1), str.Split(","c)(2)))
                                i += 1
                            End If
                        End If
                    End If
                Next

                '칼럼 수 와 row수 비교
                '칼럼 add 되었을 경우 이전에 저장된 칼럼 사이즈 delete
                If htColumnWidth.Count > 0 Then
                    ' i counts accepted entries. If it differs from Columns.Count, for example 4
                    ' saved entries for a list that now has 5 columns, the stale rows are deleted
                    ' only in memory and the columns keep their current sizes.
                    If i <> Me.Columns.Count Then
                        Dim drs2() As DataRow = dsFormSize.Tables("ListViewSize").Select(SearchCondition)
                        For Each dr In drs2
                            dr.Delete()
                        Next
                    Else
                        i = 0
                        ' Suppressed so applying the saved widths does not feed
                        ' OnColumnWidthChanged.
                        Me.AutoColumnActionTF = False
                        For Each col As ColumnHeader In Me.Columns
                            If htColumnWidth.Contains(col.Index.ToString) Then
                                col.Width = MyCode.fnCtype(htColumnWidth(col.Index.ToString))(0)
                                col.DisplayIndex = MyCode.fnCtype(htColumnWidth(col.Index.ToString))(1)
                            End If
                            i += 1
                        Next
                        Me.AutoColumnActionTF = True
                    End If
                End If

                ' When DF_FILE_INFO.fnFileSize reports more than 10000, every row but the first is
                ' removed and the file rewritten, discarding other lists' saved layouts.
                If DF_FILE_INFO.fnFileSize(XmlFileName) > 10000 Then
                    For irow As Integer = dsFormSize.Tables("ListViewSize").Rows.Count - 1 To 1 Step -1
                        dsFormSize.Tables("ListViewSize").Rows.RemoveAt(irow)
                    Next
                    dsFormSize.WriteXml(XmlFileName)
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub


    '-------------------------------------------------------------------
    '* Subject : DB에서 리스트뷰 칼럼 사이즈값을 읽어온다.
    '-------------------------------------------------------------------
    Private Sub fnInitListViewColumnSizeDB(ByVal FindForm As String,
                                           ByVal ConnectionString As String,
                                           ByVal CompanyKey As String,
                                           ByVal Key1 As String,
                                           ByVal Key2 As String,
                                           ByVal Key3 As String)
        ' Returns immediately while blnListSizeSaveXMLTF is True.
        If Me.DesignMode Then Exit Sub
        ' The arguments are kept in fields so OnClickSize can reopen the size dialog with the same
        ' keys.
        If blnListSizeSaveXMLTF = True Then Exit Sub

        'DB 실행환경
        strFindForm = FindForm
        strConnectionString = ConnectionString
        strCompanyKey = CompanyKey
        strKey1 = Key1
        strKey2 = Key2
        strKey3 = Key3

        ' An empty connection string falls back to the XML loader, then sets the XML flag to
        ' False.
        If strConnectionString = "" Then
            Call fnInitListViewColumnSize(FindForm)
            blnListSizeSaveXMLTF = False
        Else
            Try
                Dim dt As DataTable
                Dim dr As DataRow

                '현재 form정보가 설정되어 있지 않을 경우 현재 form 정보 반환
                If strFindForm = "" Then
                    strFindForm = Me.FindForm.Name
                End If

                ' The returned rows are matched to columns by ColumnHeader.Name rather than by
                ' index, and the first matching row is used.
                dt = fnGetExecProcSELECT(False, False, "BrinetecLab", "fnInitListViewColumnSizeDB", strConnectionString, "USP_Cfg_ListSize_Select", {
                                         New SqlClient.SqlParameter("@CompanyKey", strCompanyKey),
                                         New SqlClient.SqlParameter("@Key1", strKey1),
                                         New SqlClient.SqlParameter("@Key2", strKey2),
                                         New SqlClient.SqlParameter("@Key3", strKey3),
                                         New SqlClient.SqlParameter("@FormName", strFindForm)
                                     })

                If dt.Rows.Count > 0 Then
                    Me.AutoColumnActionTF = False
                    For Each col As ColumnHeader In Me.Columns
                        If dt.Select("ColumnName='" & col.Name & "'").Length > 0 Then
                            dr = dt.Select("ColumnName='" & col.Name & "'")(0)

                            ' A row with ShowTF False hides the column by giving it width 0;
                            ' DisplayIndex is applied either way.
                            If dr("ShowTF") = False Then
                                col.Width = 0
                            Else
                                col.Width = dr("ColumnWidth")
                            End If
                            col.DisplayIndex = dr("DisplayIndex")
                        End If
                    Next
                    Me.AutoColumnActionTF = True
                End If
            Catch ex As Exception
                ' Unlike the XML loader, this path shows errors to the user.
                MsgBox(ex.ToString)
            End Try
        End If
    End Sub
    '-------------------------------------------------------------------
    '* Subject : XML로 리스트뷰 칼럼 사이즈 설정
    '-------------------------------------------------------------------
    Private Sub fnSaveListViewColumnSize()
        ' Runs only when the file exists and dsFormSize already has tables, that is, after a load
        ' has read the file at least once; otherwise nothing is saved.
        If Me.DesignMode Then Exit Sub
        Dim SearchCondition As String = ""

        Try
            If System.IO.File.Exists(XmlFileName) = True Then
                If dsFormSize.Tables.Count > 0 Then
                    ' Clearing and re-reading the file keeps rows that other lists wrote since
                    ' this list's last load.
                    dsFormSize.Clear()
                    dsFormSize.ReadXml(XmlFileName)
                    Dim ColWidth As String = ""

                    ' strFindForm comes from the last load, so the row is saved under the same
                    ' form name it was read with.
                    SearchCondition = "FormName='" & strFindForm & "' AND ListName='" & Me.Name & "'"

                    Dim drs() As DataRow = dsFormSize.Tables("ListViewSize").Select(SearchCondition)
                    For Each dr As DataRow In drs
                        dr.Delete()
                    Next
                    For Each col As ColumnHeader In Me.Columns
                        ' Builds the format the loader parses. For example, columns 100 and 150
                        ' wide, with the second shown first, give "0,100,1|1,150,0|".
                        ColWidth = ColWidth & col.Index.ToString & "," & col.Width.ToString & "," & col.DisplayIndex.ToString & "|"
                    Next

                    Dim drow As DataRow
                    drow = dsFormSize.Tables("ListViewSize").NewRow
                    With drow
                        .Item("FormName") = strFindForm
                        .Item("ListName") = Me.Name
                        .Item("Width") = ColWidth
                    End With

                    dsFormSize.Tables("ListViewSize").Rows.Add(drow)
                    dsFormSize.WriteXml(XmlFileName)

                End If
            End If

        Catch ex As Exception
            ' The error text is kept only in a local, so a failed save shows no message.
            SearchCondition = ex.Message
        End Try
    End Sub

    '-------------------------------------------------------------------
    '* Subject : 팝메뉴 클릭 이벤트
    '-------------------------------------------------------------------
    Private Sub OnClickSelectAll(ByVal sender As Object, ByVal e As EventArgs)
        fnSelectAll()
    End Sub
    Private Sub OnClickUnSelectAll(ByVal sender As Object, ByVal e As EventArgs)
        fnSelectAllCancel()
    End Sub
    Private Sub OnClickInvert(ByVal sender As Object, ByVal e As EventArgs)
        fnSelectInvert()
    End Sub
    Private Sub OnClickHide(ByVal sender As Object, ByVal e As EventArgs)

        Try
            ' Exit Sub on a declined prompt still runs the Finally block, so EndUpdate's re-sort
            ' and refresh happen even when nothing is hidden. evCheckedItemHide is raised only
            ' when the prompt is accepted.
            If fnMessageBox(DF.MessageType.MsgEtcQuestion, "체크된 " & DF.fnFormatComma(CheckedItems.Count, 2, False, False) & "건을 숨기시겠습니까?") = False Then Exit Sub

            BeginUpdate()
            For Each item As ListViewItem In CheckedItems
                Items.Remove(item)

                ' With filtering on, hidden rows move to lvHideList so fnSetFilter(-1) can restore
                ' them; otherwise they are only removed.
                If Me.blnFilterUseTF = True Then
                    Me.lvHideList.Items.Add(item)
                End If
            Next

            ' Rebuilds without a filter column; EndUpdate then rebuilds again with the active
            ' filter column.
            If Me.blnFilterUseTF = True Then
                fnSetFilterData()
            End If

        Catch ex As Exception

        Finally
            EndUpdate()
        End Try
        RaiseEvent evCheckedItemHide(Me, e)
    End Sub

    Private Sub OnClickSize(ByVal sender As Object, ByVal e As EventArgs)
        If Me.DesignMode Then Exit Sub

        ' With no connection string, or with the XML flag on, the current layout is saved to the
        ' XML file and confirmed. Otherwise frmVistaListSize opens: OK reloads the layout from the
        ' database, and any other result leaves the columns unchanged.
        If strConnectionString = "" Or blnListSizeSaveXMLTF = True Then
            Call fnSaveListViewColumnSize()
            fnMessageBox(DF.MessageType.MsgCompliteModify, "")
        Else
            Dim dlgListSize As New frmVistaListSize(Me, strFindForm, strConnectionString, strCompanyKey, strKey1, strKey2, strKey3)
            Select Case dlgListSize.ShowDialog
                Case Windows.Forms.DialogResult.OK
                    Call fnInitListViewColumnSizeDB(strFindForm, strConnectionString, strCompanyKey, strKey1, strKey2, strKey3)
                Case Windows.Forms.DialogResult.Yes
                    Exit Sub
            End Select
        End If
    End Sub
    Private Sub OnClickFind(ByVal sender As Object, ByVal e As EventArgs)
        ' Each use opens a new search form and replaces the frmFind reference.
        frmFind = New frmVistaListSearch(Me)
        frmFind.Show()
    End Sub

    ''' <summary>
    ''' Raises evFindComplite with the control as sender.
    ''' </summary>
    Public Sub fnFindComplite()
        RaiseEvent evFindComplite(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' Inside the update, fnRefreshListData only raises evCheckedCountChange and returns. The
    ''' visible counts are written by EndUpdate, which also re-sorts and rebuilds filter data each
    ''' time the menu shows or hides.
    ''' </summary>
    Private Sub OnViewMenu(ByVal sender As Object, ByVal e As EventArgs)
        Try
            BeginUpdate()
            '전체 선택 카운트 새로고침
            fnRefreshListData()
        Catch ex As Exception

        Finally
            EndUpdate()
        End Try
    End Sub


    '------------------------------------------------------------------
    '* Subject : 팝메뉴가 열리기 전에 처리
    '------------------------------------------------------------------
    Private Sub OnPopMenuOpen(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent evPopMenuOpen(sender, e)
    End Sub

    ''' <summary>
    ''' Holds the distinct cell values per column, with counts and a ViewTF visibility flag.
    ''' fnUseFilterTF creates it, and frmVistaListFilter shares it.
    ''' </summary>
    Dim dtColumnData As DataTable
    Dim IdxData() As Integer
    ''' <summary>
    ''' The active filter column, or -1. EndUpdate passes it to fnSetFilterData so the * marker and
    ''' hidden values survive refreshes.
    ''' </summary>
    Private intFilterColumnIndex As Integer = -1

    ''' <summary>
    ''' Applies the ViewTF choices in dtColumnData to one column, or restores every hidden row when
    ''' the index is negative. It does nothing unless filtering is enabled.
    ''' </summary>
    Public Sub fnSetFilter(ByVal intColumnIndex As Integer)
        If blnFilterUseTF = False Then Exit Sub

        ' Reused as the composite key {column index, cell text} for Rows.Contains and Rows.Find.
        Dim Data() As Object = {0, ""}
        Try
            ' Filtering is switched off during the work, so the EndUpdate below skips its own
            ' rebuild. The Finally block turns it back on even after an error.
            blnFilterUseTF = False

            BeginUpdate()
            ' A negative index moves every row in lvHideList back into the list.
            If intColumnIndex < 0 Then
                For Each lvi As ListViewItem In Me.lvHideList.Items
                    Me.lvHideList.Items.Remove(lvi)
                    Me.Items.Add(lvi)
                Next
            Else
                For Each lvi As ListViewItem In Me.Items
                    Data(0) = intColumnIndex
                    Data(1) = lvi.SubItems(intColumnIndex).Text

                    If Me.dtColumnData.Rows.Contains(Data) Then
                        If Me.dtColumnData.Rows.Find(Data).Item("ViewTF") = False Then
                            Me.Items.Remove(lvi)
                            Me.lvHideList.Items.Add(lvi)
                        End If
                    End If
                Next

                ' A trailing * marks the column fnSetFilterData last treated as the filter column.
                ' Only then are hidden rows whose value is now marked visible moved back, such as
                ' rows hidden for value A after A is re-enabled.
                If Strings.Right(Columns(intColumnIndex).Text, 1) = "*" Then
                    For Each lvi As ListViewItem In lvHideList.Items

                        Data(0) = intColumnIndex
                        Data(1) = lvi.SubItems(intColumnIndex).Text

                        If Me.dtColumnData.Rows.Contains(Data) Then
                            If Me.dtColumnData.Rows.Find(Data).Item("ViewTF") = True Then
                                lvHideList.Items.Remove(lvi)
                                Me.Items.Add(lvi)
                            End If
                        End If

                    Next
                End If
            End If
            ' Filtering is still off here, so this EndUpdate re-sorts and refreshes the counts but
            ' leaves the value table alone.
            EndUpdate()

            blnFilterUseTF = True
            intFilterColumnIndex = intColumnIndex
            Call fnSetFilterData(intColumnIndex)

            RaiseEvent evFliterComplite(Me, New EventArgs)
        Catch ex As Exception
            ' Errors go back to the caller, and evFliterComplite is raised only when none
            ' occurred.
            Throw ex
        Finally
            ' Closes the update when the error came before EndUpdate ran.
            If BeginUpdateTF Then EndUpdate()
            blnFilterUseTF = True
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds dtColumnData from the visible rows, one row per distinct column and text with a
    ''' Count and ViewTF True. The given column's hidden values are then added with ViewTF False.
    ''' Example: column 2 showing A, A, B with C hidden gives (2,A,True,2), (2,B,True,1),
    ''' (2,C,False,1). It does nothing while filtering is off.
    ''' </summary>
    Private Sub fnSetFilterData(Optional ByVal intExceptColumn As Integer = -1)
        If blnFilterUseTF = False Then Exit Sub

        Dim dr As DataRow
        Dim Data() As Object = {0, ""}

        ' Clearing happens outside the Try; errors inside are swallowed and can leave the table
        ' partly filled.
        dtColumnData.Rows.Clear()
        Try

            For i As Integer = 0 To Me.Columns.Count - 1

                For Each lvi As ListViewItem In Me.Items

                    ' A row with fewer subitems than the column index contributes nothing to that
                    ' column.
                    If i >= lvi.SubItems.Count Then Continue For
                    Data(0) = i
                    Data(1) = lvi.SubItems(i).Text

                    If dtColumnData.Rows.Contains(Data) = False Then
                        dr = dtColumnData.NewRow

                        dr("ColumnIndex") = i
                        dr("FiledText") = lvi.SubItems(i).Text
                        dr("ViewTF") = True
                        dr("ColumnDiv") = "B"   '필터부분에 사용되어지는 타입설정
                        dr("Count") = 1

                        dtColumnData.Rows.Add(dr)
                    Else
                        dtColumnData.Rows.Find(Data).Item("Count") += 1
                    End If
                Next

                ' TrimEnd removes every trailing *, including one that was part of the original
                ' header text.
                Columns.Item(i).Text = Columns.Item(i).Text.TrimEnd("*")

            Next

            ' A hidden value that is also present among visible rows only raises that row's Count,
            ' so it stays marked visible.
            If intExceptColumn >= 0 Then
                Columns.Item(intExceptColumn).Text += "*"

                For Each lvi As ListViewItem In Me.lvHideList.Items

                    If intExceptColumn >= lvi.SubItems.Count Then Continue For
                    Data(0) = intExceptColumn
                    Data(1) = lvi.SubItems(intExceptColumn).Text

                    If dtColumnData.Rows.Contains(Data) = False Then
                        dr = dtColumnData.NewRow

                        dr("ColumnIndex") = intExceptColumn
                        dr("FiledText") = lvi.SubItems(intExceptColumn).Text
                        dr("ViewTF") = False
                        dr("ColumnDiv") = "B"   '필터부분에 사용되어지는 타입설정
                        dr("Count") = 1

                        dtColumnData.Rows.Add(dr)
                    Else
                        dtColumnData.Rows.Find(Data).Item("Count") += 1
                    End If
                Next
            End If

        Catch ex As Exception
        Finally

        End Try

    End Sub


    '-------------------------------------------------------------------
    '* Subject : 키다운 이벤트(Ctrl+F : 찾기, Ctrl+C : 클립보드 복사)
    '-------------------------------------------------------------------
    Private Sub VistaList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+F opens a new search form when finding is enabled. Ctrl+C copies the selected rows
        ' as text and needs at least one selected row.
        If e.Control Then
            If e.KeyCode = Keys.F Then
                If Me.blnFinderUseTF = True Then
                    frmFind = New frmVistaListSearch(Me)
                    frmFind.Show()
                End If
            ElseIf e.KeyCode = Keys.C Then  '클립보드 기능
                If Me.Items.Count > 0 And Me.SelectedItems.Count > 0 Then
                    Dim str As String = ""
                    Dim rowsum As Integer = 0

                    For Each itm As ListViewItem In Me.SelectedItems
                        ' Each cell, up to the lesser of the column and subitem counts, is
                        ' followed by a tab, and each row ends with a line break, so a row with
                        ' cells A and B gives A, tab, B, tab, CRLF.
                        For rowsum = 0 To Math.Min(Me.Columns.Count - 1, itm.SubItems.Count - 1)
                            str &= (itm.SubItems(rowsum)).Text & vbTab
                        Next rowsum
                        str += vbCrLf
                    Next
                    Clipboard.SetDataObject(str)
                End If

            End If
        End If
    End Sub

End Class
