' Sets up and runs an Excel-driven estimate registration form. The constructors build the mapping
' grid dgvColumn from the parallel strColumnCode/strColumnText arrays and restore the window
' placement that FormClosing saved. Load reads the company's order-closing settings, then either
' opens existing data for editing (intOrderExcelIdx > 0) or adds one blank mapping row and opens a
' file. Choosing a sheet copies its non-empty rows as strings into dgvExcel under numbered columns
' before fnAutoColumn runs. blnFormLoadComplete, set last in Load, gates the month-change preview
' and the placement save, and a find routine walks dgvBidDetail rows from a remembered position
' with one wrap-around restart.
Imports Quariza

Partial Public Class frmEstimateRegByExcel
    Inherits frm1ShowDialogParent

    Dim dsFormSize As New DataSet("FormConfig")
    Dim XmlFileName As String = Application.StartupPath & "\XML\FormSize.xml"

    Dim strExcelSheetName As String = "" '엑셀시트명
    Dim strTempFileName As String = ""

    '시트에서 불러온 값이 2차원 배열로 들어가는데, 여기에 첫번째 ROW 숫자와  마지막 ROW 숫자를 저장한다.
    Dim intHeaderRowFrom As Integer = -1 '엑셀rowset 두번째줄
    Dim intHeaderRowTo As Integer = -1   '엑셀rowset 마지막줄

    Dim aryIdx As New Hashtable   '회사,학교,학년 코드 배열
    Dim blnAutoSaveTFMember As Boolean = False    '발주처 자동저장용 T/F
    Dim blnAutoSaveTFMemberQst As Boolean = False     '발주처 자동등록 확인용
    Dim blnAutoSaveTFSchool As Boolean = False    '학교 자동저장용 T/F
    Dim blnAutoSaveTFSchoolQst As Boolean = False     '학교 자동등록 확인용

    Dim strBeginText As String = ""
    Dim intDateIdx As Integer = 0  '화면에서 호출시 몇번째 날짜를 클릭해서 들어왔는지 
    Dim intOrderExcelIdx As Integer = 0  '다시 수정하는 경우 생성된것을 고쳐야 하므로.

    Dim blnDayTableTF As Boolean = False     'TRUE이면 한달을 년월, 일로 반환이고 FALSE이면 납품일
    Dim strGroupDiv As String = "A" '식자재 그룹

    '검식품목 조회담는 화면 변수
    Dim frm As New frmGoodsSearch("", Now, 100000, strGroupDiv, False, False, False, False, False, Nothing, "")
    Dim blnAllMatchingTF As Boolean = False
    ''' <summary>
    ''' strColumnCode and strColumnText are parallel: index i pairs a column name with its header
    ''' text. The constructors loop over strColumnCode's count, so strColumnText must be at least as
    ''' long.
    ''' </summary>
    Dim strColumnCode() As String = {"ReserveDate", "GoodsCode", "GoodsName", _
                                     "GoodsStd", "UnitText", "GoodsCount", _
                                     "GoodsPriceOrder", "SchoolName", "MemberName", _
                                     "DetailMemo", "FoodGroup", "FoodName", "GoodsCompany", _
                                     "Nation", "GoodsMemo"}

    Dim strColumnText() As String = {"납품일자", "상품코드", "상품명",
                                    "규격", "단위", "수량",
                                    "예상단가", "학교", "발주처",
                                    "비고", "메뉴분류", "메뉴명",
                                    "제조사", "원산지", "식품설명"}

    Dim strColumnIdx() As String = {}
    ''' <summary>
    ''' Starts at -1 so that the first forward search, which increments before scanning, begins at
    ''' row 0.
    ''' </summary>
    Dim intRowStartExcel As Integer = -1

    Private strFindExcel As String = ""
    '********************************************************************************
    '화면로드
    '********************************************************************************
    Sub New(ByVal GroupDiv As String)

        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()
        strGroupDiv = GroupDiv

        '테이블 구성
        Dim i As Integer
        ' ReserveDate, GoodsMemo and GoodsPriceOrder get width 80 and every other column gets 70.
        For i = 0 To strColumnCode.Count - 1

            Select Case strColumnCode(i)
                Case "CompanyNickName", "OutAddress"
                    dgvColumn.fnColumnsAddTextBox(strColumnCode(i), strColumnText(i), 80, DataGridViewContentAlignment.MiddleCenter, VistaGrid.Format._TEXT, False, 5, 20, DataGridViewAutoSizeColumnMode.NotSet, DataGridViewColumnSortMode.Automatic, 100).Visible = False

                Case "ReserveDate", "GoodsMemo", "GoodsPriceOrder" '비고, 가격등 길이가 10자
                    dgvColumn.fnColumnsAddTextBox(strColumnCode(i), strColumnText(i), 80, DataGridViewContentAlignment.MiddleCenter, VistaGrid.Format._TEXT, False, 5, 20, DataGridViewAutoSizeColumnMode.NotSet, DataGridViewColumnSortMode.Automatic, 100)

                Case Else
                    dgvColumn.fnColumnsAddTextBox(strColumnCode(i), strColumnText(i), 70, DataGridViewContentAlignment.MiddleCenter, VistaGrid.Format._TEXT, False, 5, 20, DataGridViewAutoSizeColumnMode.NotSet, DataGridViewColumnSortMode.Automatic, 100)

            End Select

        Next


        Dim strFormCfg As String = fnGetFormCfg(Me.Name)
        ' The config string has the form "M|N,x,y,width,height," as written by FormClosing. With
        ' the trailing comma it splits into six parts, so the length check accepts it, while a
        ' shorter or missing config leaves the designer placement.
        If strFormCfg.Split(",").Length >= 5 Then
            If strFormCfg.Split(",")(0) = "M" Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.Location = New Point(strFormCfg.Split(",")(1), strFormCfg.Split(",")(2))
                Me.Size = New Point(strFormCfg.Split(",")(3), strFormCfg.Split(",")(4))

            End If
        End If

    End Sub

    ''' <summary>
    ''' This overload leaves strGroupDiv at "A". It stores the date index and the round master idx
    ''' that Load uses to choose edit mode.
    ''' </summary>
    Sub New(ByVal Dateidx As Integer, ByVal OrderExcelIdx As Integer)

        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()
        '테이블 구성
        Dim i As Integer
        For i = 0 To strColumnCode.Count - 1
            Select Case strColumnCode(i)
                Case "ReserveDate", "GoodsMemo", "GoodsPriceOrder" '비고, 가격등 길이가 10자
                    dgvColumn.fnColumnsAddTextBox(strColumnCode(i), strColumnText(i), 80, DataGridViewContentAlignment.MiddleCenter, VistaGrid.Format._TEXT, False, 5, 20, DataGridViewAutoSizeColumnMode.NotSet, DataGridViewColumnSortMode.Automatic, 100)
                Case Else
                    dgvColumn.fnColumnsAddTextBox(strColumnCode(i), strColumnText(i), 70, DataGridViewContentAlignment.MiddleCenter, VistaGrid.Format._TEXT, False, 5, 20, DataGridViewAutoSizeColumnMode.NotSet, DataGridViewColumnSortMode.Automatic, 100)
            End Select
        Next
        intDateIdx = Dateidx  '화면에서 호출시 몇번째 날짜를 클릭해서 들어왔는지 
        intOrderExcelIdx = OrderExcelIdx '회차마스터 idx.(다시 수정 요청시)
        Dim strFormCfg As String = fnGetFormCfg(Me.Name)
        If strFormCfg.Split(",").Length >= 5 Then
            If strFormCfg.Split(",")(0) = "M" Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.Location = New Point(strFormCfg.Split(",")(1), strFormCfg.Split(",")(2))
                Me.Size = New Point(strFormCfg.Split(",")(3), strFormCfg.Split(",")(4))

            End If
        End If
    End Sub


    ''' <summary>
    ''' On day 26 or later the month picker moves one month ahead. Setting it here fires
    ''' ValueChanged, but blnFormLoadComplete is still False, so no preview runs yet.
    ''' </summary>
    Private Sub frmLoad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '납품날짜의 전 달을 Default Display
        If Now.Day > 25 Then dtpTartgetMonth.Value = Now.AddMonths(1)
        Try
            Dim drOrderDate As DataRow = Nothing
            '마감시간 select
            drOrderDate = fnGetExecProcDataRow(Me.Text, "USP_Company_SELECT_FOR_OrderCloseTime", _
                                                New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                                New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx))
            ' If the procedure returns no row, indexing drOrderDate throws. Only the settings
            ' assigned before that point change, the error is reported, and loading continues.
            dtOrderCloseTime = drOrderDate("OrderCloseTime")
            blnJobSatTF = drOrderDate("JobSatTF")
            blnJobSunTF = drOrderDate("JobSunTF")
            blnCheckSatTF = drOrderDate("CheckSatTF")
            blnCheckSunTF = drOrderDate("CheckSunTF")
            blnOrderSatTF = drOrderDate("OrderSatTF")
            blnOrderSunTF = drOrderDate("OrderSunTF")
            blnOrderAfterTF = drOrderDate("OrderAfterTF")
            blnOrderAutoObtain = drOrderDate("OrderAutoObtain")                     '발주정보 자동가져오기

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        End Try

        Call fnListSizeLoad(dgvBidDetail, Me.Name)

        ' A positive round idx means an existing round is being edited, so the file-open controls
        ' are hidden and fnUpdateInfo loads the saved data instead.
        If intOrderExcelIdx > 0 Then '수정인 경우 
            btnOpenShow.Visible = False
            pnlExcel.Visible = False
            fnUpdateInfo()
        Else '부분 수정에서 식단을 새로 등록.
            pnlExcel.BringToFront()


            '납품세부의 콤보부터...
            Try
                ' One mapping row is created with an empty string in every cell, giving dgvColumn
                ' an editable row before the file dialog opens through btnOpen.
                dgvColumn.Rows.Add(1)
                For i As Integer = 0 To strColumnCode.Count - 1
                    dgvColumn.Rows(0).Cells(i).Value = ""
                Next

                btnOpen.PerformClick()
            Catch ex As Exception
                fnErrorReport(Me.Text, ex)
            End Try

        End If

        ' Set last so that handlers guarded by this flag ignore events raised while the form is
        ' still being filled.
        blnFormLoadComplete = True

    End Sub

    Private Sub frmLoad_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Nothing is saved if loading never completed, so a previously stored placement is kept.
        If blnFormLoadComplete = False Then Exit Sub
        Dim strFormCfg As String = ""

        Select Case Me.WindowState
            Case FormWindowState.Maximized
                strFormCfg = "M,"
            Case Else
                strFormCfg = "N,"
        End Select

        ' A normal window at (100,50) sized 800x600 gives "N,100,50,800,600,", which the
        ' constructors parse back by comma position.
        strFormCfg = strFormCfg & Me.Location.X & "," & Me.Location.Y & ","
        strFormCfg = strFormCfg & Me.Size.Width & "," & Me.Size.Height & ","
        Call fnSetFormCfg(Me.Name, strFormCfg)

    End Sub

    Private Sub cboSheet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSheet.SelectedIndexChanged

        Dim dtExcelData As New DataTable   '화면에 보여주는 테이블
        Dim drRow As DataRow, blnTF As Boolean = False
        Dim strTemp As String = "", strTemp1 As String = ""
        Dim i As Integer = 0
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The sheet table is looked up in dsExcelData by the value in column 0 of the selected
            ' combo item.
            Dim dtSheetData As DataTable = dsExcelData.Tables(DF.fnComboData(cboSheet, 0).ToString())
            Dim drExcelData As DataRow
            'Excel의 데이터에서 첨부터 안필드 없는 열은 Remove
            '처음에 값이 있을때가 나오면 그 다음열은 그냥 진행...
            For i1 As Integer = dtSheetData.Columns.Count - 1 To 16 Step -1
                ' Only columns from the last one down to index 16 are tested, so the first 17
                ' columns always stay. Any of those later columns that is empty in every row is
                ' removed, even if a non-empty column lies beyond it.
                blnTF = False
                For Each drExcelData In dtSheetData.Rows
                    If drExcelData(i1).ToString <> "" Then
                        blnTF = True
                        Exit For
                    End If
                Next
                If blnTF = False Then
                    ' Walking backwards keeps RemoveAt from shifting columns not yet checked.
                    ' Example: with 20 columns where 18 and 19 are empty, 19 then 18 are removed
                    ' and 18 remain.
                    dtSheetData.Columns.RemoveAt(i1)
                End If
            Next

            '컬럼이 추가 될때마다 계속해서 숫자가 커지는구조...
            For i1 As Integer = 0 To dtSheetData.Columns.Count - 1
                ' Display columns are named "1", "2", … so their names follow position, not the
                ' sheet's own headers.
                dtExcelData.Columns.Add((i1 + 1), GetType(String))
            Next

            'ROW로 돌면서 C#의 DOUBLE또는 NULL로 컬럼의 데이터가 저장되어 있어 VB의 변수에는 없는 문자열로 자동변환이
            '되지않고 에러가 나기때문에 ROW로 돌면서 ITEMBYQRRAY로 변환
            For Each drExcelData In dtSheetData.Rows
                ' A row is copied only if at least one cell has text, so wholly blank sheet rows
                ' never reach dgvExcel.
                blnTF = False
                For icolumn As Integer = 0 To dtSheetData.Columns.Count - 1
                    If drExcelData(icolumn).ToString <> "" Then
                        blnTF = True
                        Exit For
                    End If
                Next

                If blnTF = True Then
                    drRow = dtExcelData.NewRow()
                    For icolumn As Integer = 0 To dtSheetData.Columns.Count - 1
                        ' ToString turns DBNull and numeric cells into strings, so the display
                        ' table holds only text.
                        drRow(icolumn) = drExcelData(icolumn).ToString   'CDBNULL => ""
                    Next
                    dtExcelData.Rows.Add(drRow)
                End If
            Next

            ' Columns from a previously shown sheet are cleared before rebinding, so a sheet with
            ' fewer columns leaves none behind.
            dgvExcel.Columns.Clear()
            dgvExcel.DataSource = dtExcelData

            For i1 As Integer = 0 To dgvExcel.Columns.Count - 1
                dgvExcel.Columns(i1).HeaderText = (i1 + 1)
                dgvExcel.Columns(i1).Name = "COL:" & (i1 + 1)

                dgvExcel.Columns(i1).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            '불규칙적인 테이블 필드를 활용하여 작성함

            fnAutoColumn()
            ' The count is the difference of the header row bounds as they stand after
            ' fnAutoColumn. For example, From 1 and To 11 shows 10.
            lblCount.Text = "*입력건수 : " & DF.fnFormatComma(intHeaderRowTo - intHeaderRowFrom, 2, False, False) & "건"

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub dtpTartgetMonth_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpTartgetMonth.ValueChanged
        If blnFormLoadComplete = False Then Exit Sub

        ' Each month change after load rebuilds the preview for the new target month.
        Call fnPreview(True)

    End Sub

    ''' <summary>
    ''' Also handles Enter in txtFind, and always searches forward.
    ''' </summary>
    Private Sub btnFindExcel_Click(sender As Object, e As EventArgs) Handles btnFindExcel.Click, txtFind.evKeyEnter
        fnFindStrginExcel(txtFind.Text, True)
        btnFindExcel.Focus()
    End Sub
    ''' <summary>
    ''' Searches dgvBidDetail cells for strFind, resuming from intRowStartExcel and moving one row
    ''' forward or backward. A hit is remembered in intRowStartExcel so the next call continues past
    ''' it.
    ''' </summary>
    Sub fnFindStrginExcel(ByVal strFind As String, ByVal blnNextTF As Boolean, Optional ByVal blnInitTF As Boolean = False)
        strFindExcel = strFind

        Dim intRowTo As Integer = 0
        Dim intColumn As Integer = -1
        Dim intStep As Integer = 1
        Dim blnFindTF As Boolean = False

        Dim intRow As Integer = -1, intColumChk As Integer = -1
        Try
            intColumn = -1

            '앞에서부터 하는지 뒤에서부터 하는지
            If blnNextTF = True Then
                '다음 부터...
                intRowStartExcel += 1
                ' The row is advanced before scanning, so the row of the last hit is skipped on
                ' the next call.
                intRowTo = dgvBidDetail.Rows.Count - 1
                intStep = 1
            Else
                '앞으로 부터..
                intRowStartExcel -= 1
                intRowTo = 0
                intStep = -1
            End If

            '처음시작이면 0 or 마지막row를 찾는다.
            If blnInitTF = True Then
                If blnNextTF = True Then
                    ' A restart ignores the remembered row and scans from row 0, or from the last
                    ' row when going backward.
                    intRowStartExcel = 0
                Else
                    intRowStartExcel = dgvBidDetail.Rows.Count - 1
                End If

            End If

            ' If the start is already past the end, for example -2 when going backward from the
            ' initial -1, the loop runs zero times and falls through to the not-found message.
            For intRow = intRowStartExcel To intRowTo Step intStep
                Dim clmColumn As DataGridViewColumn
                If intColumn = -1 Then
                    '전컬럼 찾기.
                    For Each clmColumn In dgvBidDetail.Columns
                        If dgvBidDetail.Rows(intRow).Cells(clmColumn.Index).Value IsNot Nothing Then
                            ' Spaces are removed from the cell text before InStr, so "A B" in a
                            ' cell matches a search for "AB". Nothing and empty cells are skipped.
                            If InStr(dgvBidDetail.Rows(intRow).Cells(clmColumn.Index).Value.ToString.Replace(" ", ""), strFind) > 0 Then
                                intRowStartExcel = intRow
                                intColumChk = clmColumn.Index
                                blnFindTF = True
                                Exit For
                            End If
                        End If
                    Next
                    ' intColumChk is set only on a hit, so this ends the row loop with intRow
                    ' still pointing at the matching row.
                    If intColumChk >= 0 Then
                        Exit For
                    End If
                Else
                    '지정한 컬럼부터 찾기...
                    If dgvBidDetail.Rows(intRow).Cells(intColumn).Value IsNot Nothing Then
                        If InStr(dgvBidDetail.Rows(intRow).Cells(intColumn).Value.ToString.Replace(" ", ""), strFind) > 0 Then
                            intColumChk = intColumn
                            blnFindTF = True
                            Exit For
                        End If
                    End If
                End If
            Next

            If blnFindTF = True Then
                Call DF.fnGridViewCellSelect(dgvBidDetail, intColumChk, intRow)
            Else
                If blnInitTF = False Then
                    ' On a miss the user may restart once. The recursive call passes blnInitTF =
                    ' True, so a second miss only shows the final message and does not ask again.
                    If fnMessageBox(DF.MessageType.Q, "더이상 찾을 수 없습니다. 처음부터 다시 검색하시겠습니까?") = True Then  '확인
                        fnFindStrginExcel(strFind, blnNextTF, True)
                    End If
                Else
                    fnMessageBox(DF.MessageType.S, "더이상 찾을 수 없습니다.")
                End If
            End If

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub


    ''' <summary>
    ''' Any edit to a mapping cell re-runs the preview through btnPreView, so the preview follows
    ''' the current column mapping.
    ''' </summary>
    Private Sub dgvColumn_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvColumn.CellEndEdit
        ' 미리보기를 클릭한다.
        btnPreView.PerformClick()

    End Sub

    ''' <summary>
    ''' Captures a cell's text before editing, using "" for a cell whose value is Nothing, so the
    ''' value before the edit remains available in strBeginText.
    ''' </summary>
    Private Sub dgvBidDetail_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles dgvBidDetail.CellBeginEdit
        If dgvBidDetail.Rows(e.RowIndex).Cells(e.ColumnIndex).Value IsNot Nothing Then
            strBeginText = dgvBidDetail.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString
        Else
            strBeginText = ""
        End If

    End Sub

End Class
