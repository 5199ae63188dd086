' Imports menu plans from an Excel workbook. A chosen sheet is copied into dgvExcel, and each
' target field is mapped to one or more sheet columns through dgvColumn. btnPreView_Click applies
' that mapping by renaming mapped grid columns to field codes or by building combined columns
' tagged ADD, and it stores the mapping in My.Settings between sessions. Validation then resolves
' time division, food division and menu names to Idx values in that order, caching lookups in
' aryIdx and asking the user through selection dialogs when a name is unknown. Saving runs fnSave
' on BackgroundWorker1, which replaces each recipe's goods, creates one menu per date and time
' division and links recipes to menus, while Timer1 shows progress from shared counters.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports Quariza


Public Class frmMenuManagerRegExcel
    ''' <summary>
    ''' Holds one DataTable per workbook sheet; cboSheet lists their names, and choosing one copies
    ''' that table into dgvExcel.
    ''' </summary>
    Dim dsExcelData As DataSet 'Excel 에서 읽어온 자료를 담는 data set 변수
    ''' <summary>
    ''' Keys built during validation are the column code, a colon and the lower-cased name or Idx
    ''' text, plus a "/FoodDivIdx/TimeDivIdx" suffix for RecipeName; each value is the Idx.
    ''' fnDataVelidate clears it at the start of each run.
    ''' </summary>
    Dim aryIdx As New Hashtable  ' 선택후 Idx 를 담을 변수 aryIdx.add("변수명:"+소문자Value,idx)
    ''' <summary>
    ''' Used only when the sheet has no time division column: picked once in a dialog and written
    ''' into every row's TimeDivIdx.
    ''' </summary>
    Dim intDefaultTimeDIvIdx As Integer = 0 '기본 시간구분Idx
    ''' <summary>
    ''' Used only when the sheet has no food division column; the name is kept as well because the
    ''' recipe dialog takes a food division name.
    ''' </summary>
    Dim intDefaultFoodDIvIdx As Integer = 0 '기본 주/부식구분Idx
    Dim strDefaultFoodDivName As String = ""  '기본 주/부식구분 Name

    ''' <summary>
    ''' Each Auto flag is passed to later selection dialogs of its kind, and each Qst flag makes the
    ''' "add all" question come up at most once per validation run; fnDataVelidate resets all six.
    ''' </summary>
    Dim blnAutoSaveTFTimeDiv As Boolean = False '자동으로 시간구분 추가 Y/N
    Dim blnAutoSaveTFTimeDivQst As Boolean = False '자동으로 시간구분 추가 Y/N 질문했는지 여부
    Dim blnAutoSaveTFFoodDiv As Boolean = False '자동으로 주/부식구분 추가 Y/N
    Dim blnAutoSaveTFFoodDivQst As Boolean = False '자동으로 주/부식구분 추가 Y/N 질문했는지 여부
    Dim blnAutoSaveTFRecipeName As Boolean = False '자동으로 메뉴명 추가 Y/N
    Dim blnAutoSaveTFRecipeNameQst As Boolean = False '자동으로 메뉴명 추가 Y/N 질문했는지 여부

    Dim strTempFileName As String = "" '엑셀 파일명
    Dim dtTargetDate As DateTime = Now() '자료가 결재된 날자 default -> 오늘
    ''' <summary>
    ''' Set to OK by the completion handler after a save that stored at least one row.
    ''' </summary>
    Dim dlg As DialogResult = DialogResult.Cancel

    ''' <summary>
    ''' Full path of the chosen workbook, passed to fnExcelInputApp.
    ''' </summary>
    Dim strFileName As String = ""
    ''' <summary>
    ''' intSuccessCount and intDoCount are raised by fnSave once per saved row on the worker thread;
    ''' Timer1 and the completion handler read them.
    ''' </summary>
    Dim intSuccessCount As Integer = 0
    ''' <summary>
    ''' Start of the current save; the timer divides the rows done by the seconds since this time.
    ''' </summary>
    Dim dtProgessStrat As DateTime = Now()
    Dim intDoCount As Integer = 0

    ''' <summary>
    ''' strColumnCode and strColumnText are parallel: position j gives a field's grid column name
    ''' and its label, and both the dgvColumn rows and the saved mapping string follow this same
    ''' order.
    ''' </summary>
    Dim strColumnCode() As String = {"TimeDIvName", "FoodDIvName", "DoDate", "RecipeName", "BidGoodsName", "BidGoodsStd", "Unit", "BidGoodsMemo", "GoodsCountOne", "ServingCount", "GoodsPriceOrg"}
    Dim strColumnText() As String = {"시간구분", "주/부식구분", "일자", "메뉴명", "식품명", "규격", "단위", "식품설명", "1인단량(g)", "예상인원", "예상단가"}
    ''' <summary>
    ''' Hidden Idx columns that validation adds when absent; they are tagged ADD, so the next
    ''' preview removes them again.
    ''' </summary>
    Dim strColumnIdx() As String = {"RecipeIdx", "TimeDivIdx", "FoodDivIdx"}
    ''' <summary>
    ''' Rebuilds dgvColumn with one row per field and fills ExcelColumn from the saved setting by
    ''' position. When the string was saved by the preview it ends with "|", so splitting yields one
    ''' extra empty item, which the length check ignores.
    ''' </summary>
    Private Sub fnUpdateList_Column()
        Dim strTemp As String = ""
        Dim i As Integer = 0
        Dim strSETColumn() As String = {"1"}
        Try
            Cursor = Cursors.WaitCursor
            strSETColumn = My.Settings.SET_AL_EXCEL_ORDER_Recipe.Split("|")
            dgvColumn.Rows.Clear()
            dgvColumn.Rows.Add(strColumnCode.Length)
            With dgvColumn
                For j As Integer = 0 To strColumnCode.Length - 1
                    .Rows(i).Cells("ColName").Value = strColumnCode(j)
                    ' A saved list shorter than the field list leaves the trailing fields blank,
                    ' which means unmapped.
                    If j < strSETColumn.Length Then .Rows(i).Cells("ExcelColumn").Value = strSETColumn(j)
                    .Rows(i).Cells("ColumnName").Value = strColumnText(j)
                    .Rows(i).Cells("ColumnName").Style.BackColor = Color.LightYellow
                    i += 1
                Next
            End With
            ' Selects a cell through the shared helper and then drops the selection, so no mapping
            ' cell appears selected after loading.
            fnGridViewCellSelect(dgvColumn, 1, 0)
            dgvColumn.SelectedCells(0).Selected = False

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Writes the validated rows to the database in one pass in grid order, inserting one goods
    ''' line per row. Three hashtables make sure each recipe's old goods are deleted once, each date
    ''' and time-division menu is inserted once, and each recipe is linked once per menu. An
    ''' exception is reported and ends the loop; this method makes no attempt to undo the calls
    ''' already made.
    ''' </summary>
    Private Function fnSave() As Boolean
        Dim blnResult As Boolean = False
        Dim dr As DataRow = Nothing
        Dim strSaveKey As String = ""
        Dim aryParameter As New ArrayList
        Dim i As Integer = 0
        Dim intCount As Integer = 0
        Dim hsMenuAdd As New Hashtable
        Dim hsMenuDetailRecipeAdd As New Hashtable
        Dim hsMenuDetailGoodsAdd As New Hashtable
        Dim intDateIdx As Integer = 0
        Dim intMenuIdx As Integer = 0

        Try
            intCount = 0
            With dgvExcel
                For Each DRow As DataGridViewRow In .Rows
                    If DRow.IsNewRow = False Then
                        With DRow
                            ' RecipeIdx was filled in by validation; its text is the key for the
                            ' once-per-recipe delete.
                            strSaveKey = DRow.Cells("RecipeIdx").Value.ToString
                            '엑셀에서 사용되는 식단이 처음 나오는경우 기존 세부식단을 Clear한다
                            If hsMenuDetailGoodsAdd.ContainsKey(strSaveKey) = False Then
                                ' The delete runs before the first goods insert of a recipe in
                                ' this run, so a re-import replaces that recipe's goods instead of
                                ' adding to them, while later rows of the same recipe append to
                                ' the fresh list.
                                aryParameter.Clear()
                                aryParameter.Add(New SqlParameter("@CompanyKey", VAR_COMPANY_KEY))
                                fnSaveGoodsPara(aryParameter, DRow, "RecipeIdx")
                                dr = fnGetExecProcDataRow(Me.Text, "USP_Do_Recipe_Detail_Delete", aryParameter)
                                ' Only the key matters here; the stored MyCode value is never read
                                ' back.
                                hsMenuDetailGoodsAdd.Add(strSaveKey, New MyCode("", DRow.Cells("RecipeIdx").Value))
                            End If

                            '세부식단(식품)등록
                            aryParameter.Clear()
                            aryParameter.Add(New SqlParameter("@CompanyKey", VAR_COMPANY_KEY))
                            aryParameter.Add(New SqlParameter("@MemberIdx", VAR_MEMBER_Idx))
                            fnSaveGoodsPara(aryParameter, DRow, "RecipeIdx")
                            aryParameter.Add(New SqlParameter("@DetailIdx", -1))
                            ' Type N makes fnSaveGoodsPara send a number, with 0 when the cell
                            ' text isn't numeric.
                            fnSaveGoodsPara(aryParameter, DRow, "GoodsCountOne", "N")
                            fnSaveGoodsPara(aryParameter, DRow, "BidGoodsName")
                            fnSaveGoodsPara(aryParameter, DRow, "BidGoodsStd")
                            fnSaveGoodsPara(aryParameter, DRow, "Unit")
                            fnSaveGoodsPara(aryParameter, DRow, "BidGoodsMemo")
                            fnSaveGoodsPara(aryParameter, DRow, "GoodsPriceOrg")
                            dr = fnGetExecProcDataRow(Me.Text, "USP_Do_Recipe_Detail_INSERT", aryParameter)

                            '메뉴(급식) 등록
                            strSaveKey = fnFormatDate(DRow.Cells("DoDate").Value) + "/" & DRow.Cells("TimeDivIdx").Value

                            ' One menu per date and time division: the first row of a pair inserts
                            ' it, and only that row's ServingCount is sent. For example, three
                            ' rows for day D at lunch make one menu insert. The returned DateIdx
                            ' and Idx are cached for the pair's later rows.
                            If hsMenuAdd.ContainsKey(strSaveKey) = False Then
                                aryParameter.Clear()
                                aryParameter.Add(New SqlParameter("@CompanyKey", VAR_COMPANY_KEY))
                                aryParameter.Add(New SqlParameter("@MemberIdx", VAR_MEMBER_Idx))

                                fnSaveGoodsPara(aryParameter, DRow, "DoDate")
                                fnSaveGoodsPara(aryParameter, DRow, "TimeDivIdx")
                                fnSaveGoodsPara(aryParameter, DRow, "ServingCount", "N")
                                dr = fnGetExecProcDataRow(Me.Text, "USP_Do_Menu_INSERT", aryParameter)
                                ' When the procedure returns no positive Idx, zeros are cached, so
                                ' later rows of the same pair also link with 0.
                                If dr("Idx") > 0 Then
                                    intDateIdx = dr("DateIdx")
                                    intMenuIdx = dr("Idx")
                                Else
                                    intDateIdx = 0
                                    intMenuIdx = 0
                                End If
                                hsMenuAdd.Add(strSaveKey, New MyCode("", intDateIdx, intMenuIdx))
                            Else
                                ' fnCode(0) and fnCode(1) read the DateIdx and menu Idx back in
                                ' the order they were stored above.
                                intDateIdx = MyCode.fnCtype(hsMenuAdd(strSaveKey)).fnCode(0)
                                intMenuIdx = MyCode.fnCtype(hsMenuAdd(strSaveKey)).fnCode(1)
                            End If

                            '세부급식 등록 (메뉴와 레서피는 1:N관계. 식단(레서피)는 세부급식에 종속적임)
                            strSaveKey = fnFormatDate(DRow.Cells("DoDate").Value) + "/" & DRow.Cells("TimeDivIdx").Value & "/" & DRow.Cells("RecipeIdx").Value
                            ' The key is date, TimeDivIdx and RecipeIdx, so a recipe in two time
                            ' divisions on the same date is linked to each of those menus.
                            If hsMenuDetailRecipeAdd.ContainsKey(strSaveKey) = False Then
                                ' The link insert sends the DateIdx and MenuIdx resolved in the
                                ' menu step, so that step has to run first for every row.
                                aryParameter.Clear()
                                aryParameter.Add(New SqlParameter("@CompanyKey", VAR_COMPANY_KEY))
                                aryParameter.Add(New SqlParameter("@DateIdx", intDateIdx))
                                aryParameter.Add(New SqlParameter("@MenuIdx", intMenuIdx))
                                aryParameter.Add(New SqlParameter("@DetailRecipeTF", True))
                                fnSaveGoodsPara(aryParameter, DRow, "RecipeIdx")
                                dr = fnGetExecProcDataRow(Me.Text, "USP_Do_Menu_Detail_INSERT", aryParameter)
                                hsMenuDetailRecipeAdd.Add(strSaveKey, New MyCode("", 0, 0))
                            End If
                        End With
                        ' i decides the return value, while the two shared counters feed the
                        ' progress timer and the completion message.
                        i += 1
                        intSuccessCount += 1
                        intDoCount += 1
                    End If
                Next
            End With

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
        End Try
        ' Any processed row yields True, even when a later row raised an exception.
        Select Case i
            Case 0
            Case Else
                blnResult = True
        End Select

        Return blnResult
    End Function
    ''' <summary>
    ''' Adds one parameter named "@" plus the column name, holding the row's cell text trimmed. When
    ''' the grid lacks the column or the cell holds Nothing, no parameter is added. With type N the
    ''' text goes through fnGetNumber and is sent when the result is numeric, otherwise 0 is sent.
    ''' Errors are reported with the column name, and the method returns True either way.
    ''' </summary>
    Private Function fnSaveGoodsPara(ByVal aryParameter As ArrayList, ByVal dgvItem As DataGridViewRow, ByVal strColmnName As String, Optional ByVal strType As String = "") As Boolean
        Try
            If dgvExcel.Columns.Contains(strColmnName) AndAlso Not dgvItem.Cells(strColmnName).Value Is Nothing Then
                Select Case strType
                    Case "N"
                        'GoodsCountOne
                        If IsNumeric(fnGetNumber(dgvItem.Cells(strColmnName).Value.ToString.Trim, True)) Then
                            aryParameter.Add(New SqlParameter("@" + strColmnName, fnGetNumber(dgvItem.Cells(strColmnName).Value.ToString.Trim, True)))
                        Else
                            aryParameter.Add(New SqlParameter("@" + strColmnName, 0))
                        End If
                    Case Else
                        aryParameter.Add(New SqlParameter("@" + strColmnName, dgvItem.Cells(strColmnName).Value.ToString.Trim))
                End Select
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex, strColmnName)
        Finally
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Adds "@" plus strColumnIdx holding the Idx cached in aryIdx under "column:cell value", with
    ''' the value used as is and not lower-cased. When the column, the cell or the cache entry is
    ''' missing, objDefault is sent instead, and with no default nothing is added. It always returns
    ''' True.
    ''' </summary>
    Private Function fnSaveGoodsParaCode(ByVal aryParameter As ArrayList, ByVal dgvItem As DataGridViewRow,
                                         ByVal strColmnName As String, ByVal strColumnIdx As String, Optional ByVal objDefault As Object = Nothing) As Boolean
        Try
            If dgvExcel.Columns.Contains(strColmnName) AndAlso Not dgvItem.Cells(strColmnName).Value Is Nothing Then
                If aryIdx.ContainsKey(strColmnName + ":" & dgvItem.Cells(strColmnName).Value) Then
                    aryParameter.Add(New SqlParameter("@" + strColumnIdx, aryIdx(strColmnName + ":" & dgvItem.Cells(strColmnName).Value)))
                Else
                    If objDefault Is Nothing = False Then aryParameter.Add(New SqlParameter("@" + strColumnIdx, objDefault))
                End If
            Else
                If objDefault Is Nothing = False Then aryParameter.Add(New SqlParameter("@" + strColumnIdx, objDefault))
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex, strColmnName)
        Finally
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Prepares dgvExcel for saving. It checks the required fields, gets defaults for absent
    ''' division columns and runs the shared grid check. It then resolves every row's time division,
    ''' food division and menu name to Idx values. Order matters because the menu lookup reads each
    ''' row's FoodDivIdx and TimeDivIdx. It returns False as soon as a step fails or the user
    ''' cancels, and btnSave_Click stops in that case.
    ''' </summary>
    Private Function fnDataVelidate() As Boolean
        Dim blnReturn As Boolean = True
        Dim strHeaderText As String = ""
        Dim strHeaderCode As String = ""
        Dim strHeaderIdx As String = ""
        Dim dgvAddColumn As DataGridViewTextBoxColumn
        Dim blnCheck As Boolean = False
        Dim strValue As String = ""
        Dim strValueCode As String = ""
        Dim strSetCode As String = ""
        Dim dblForCount As Single = 1
        Dim dblForCountMax As Single = 1
        Try
            Cursor = Cursors.WaitCursor
            blnAutoSaveTFTimeDiv = False '자동으로 시간구분 추가 Y/N
            blnAutoSaveTFTimeDivQst = False '자동으로 시간구분 추가 Y/N 질문했는지 여부
            blnAutoSaveTFFoodDiv = False '자동으로 주/부식구분 추가 Y/N
            blnAutoSaveTFFoodDivQst = False '자동으로 주/부식구분 추가 Y/N 질문했는지 여부
            blnAutoSaveTFRecipeName = False  '자동으로 메뉴명 추가 Y/N
            blnAutoSaveTFRecipeNameQst = False  '자동으로 메뉴명 추가 Y/N 질문했는지 여부

            ' btnPreView_Click removes these ADD columns, and the save path always previews first,
            ' so each validation adds them again.
            For Each strItem As String In strColumnIdx
                If dgvExcel.Columns.Contains(strItem) = False Then
                    dgvAddColumn = New DataGridViewTextBoxColumn
                    dgvAddColumn.Name = strItem
                    dgvAddColumn.Visible = False
                    dgvAddColumn.Tag = "ADD"
                    dgvExcel.Columns.Add(dgvAddColumn)
                End If
            Next
            ' RecipeName, DoDate and BidGoodsName must be mapped; the first one missing ends
            ' validation with a notice.
            If dgvExcel.Columns.Contains("RecipeName") = False Then
                fnMessageBox(Quariza.DF.MessageType.Notice_Ok, "메뉴명은 반드시 포함되어야 합니다.")
                blnReturn = False
                Exit Function
            End If
            If dgvExcel.Columns.Contains("DoDate") = False Then
                fnMessageBox(Quariza.DF.MessageType.Notice_Ok, "일자은 반드시 포함되어야 합니다.")
                blnReturn = False
                Exit Function
            End If
            If dgvExcel.Columns.Contains("BidGoodsName") = False Then
                fnMessageBox(Quariza.DF.MessageType.Notice_Ok, "식품명은 반드시 포함되어야 합니다.")
                blnReturn = False
                Exit Function
            End If

            ' Without a time division column, the user either picks one value for all rows or
            ' validation stops; the food division block below works the same way.
            If dgvExcel.Columns.Contains("TimeDIvName") = False Then
                If fnMessageBox(Quariza.DF.MessageType.Notice_Yn, "시간구분이 포함되지않았습니다. 시간구분을 선택하시겠습니까?") = False Then
                    blnReturn = False
                    Exit Function
                End If
                Dim frmSelect As New frmSelectTimeDIvName("", False, False)
                If frmSelect.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Cursor = Cursors.WaitCursor
                    intDefaultTimeDIvIdx = frmSelect.fnGetTimeDivIdx
                Else
                    blnReturn = False
                    Exit Function
                End If
            End If

            If dgvExcel.Columns.Contains("FoodDIvName") = False Then
                If fnMessageBox(Quariza.DF.MessageType.Notice_Yn, "주/부식구분이 포함되지않았습니다. 주/부식구분을 선택하시겠습니까?") = False Then
                    blnReturn = False
                    Exit Function
                End If
                Dim frmSelect As New frmSelectFoodDIvName("", False, False)
                If frmSelect.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Cursor = Cursors.WaitCursor
                    intDefaultFoodDIvIdx = frmSelect.fnGetFoodDivIdx
                    strDefaultFoodDivName = frmSelect.fnGetFoodDivName
                Else
                    blnReturn = False
                    Exit Function
                End If
            End If
            '숫자형에대해서 숫자를 제외한건 모두 제거한다.
            For Each DRow As DataGridViewRow In dgvExcel.Rows
                If DRow.IsNewRow = False Then
                    ' Only applies when some column is named GoodsCount: empty cells become empty
                    ' strings and the others go through fnFormatInteger.
                    If dgvExcel.Columns.Contains("GoodsCount") Then
                        If DRow.Cells("GoodsCount").Value Is Nothing Then
                            DRow.Cells("GoodsCount").Value = ""
                        Else
                            DRow.Cells("GoodsCount").Value = fnFormatInteger(DRow.Cells("GoodsCount").Value)
                        End If
                    End If
                End If
            Next
            ' The shared grid check gets one MyCode per field, carrying the column name, a check
            ' code and a label or default; its result decides whether validation goes on.
            blnReturn = fnGridViewValideCheck(dgvExcel, {New MyCode("TimeDIvName", 0, "시간구분"),
                                             New MyCode("FoodDIvName", 0, "주/부식구분"),
                                             New MyCode("RecipeName", 0, "메뉴명을"),
                                             New MyCode("DoDate", 2, "일자"),
                                             New MyCode("BidGoodsName", 100, ""),
                                             New MyCode("BidGoodsStd", 100, ""),
                                             New MyCode("Unit", 100, ""),
                                             New MyCode("BidGoodsMemo", 100, ""),
                                             New MyCode("GoodsCountOne", 101, "", 0),
                                             New MyCode("ServingCount", 101, "", 0),
                                             New MyCode("GoodsPriceOrg", 101, "", 0)}
                                        )

            If blnReturn = False Then
                Exit Function
            End If
            If blnReturn = False Then
                Exit Function
            End If
            ' Cleared so that each run refills the cache from the lookup procedures and the
            ' dialogs.
            aryIdx.Clear()
            '------------------------------------------------------------------------------------

            '-------------------------------------------------------------
            '시간구분 처리
            If dgvExcel.Columns.Contains("TimeDIvName") Then
                ' Each row is resolved by fnDataVelidate_Item with kind A; a cancelled dialog or
                ' an error stops validation at that row.
                strHeaderText = "TimeDIvName"
                strHeaderIdx = "TimeDivIdx"
                For Each DRow As DataGridViewRow In dgvExcel.Rows
                    If DRow.IsNewRow = False Then
                        blnReturn = fnDataVelidate_Item(DRow, strHeaderText, strHeaderIdx, "USP_Do_Recipe_TimeDiv_SELECT_FOR_Combo", "A")
                        If blnReturn = False Then
                            Exit Function
                        End If
                    End If
                Next
            Else
                '시간구분 처리
                For Each DRow As DataGridViewRow In dgvExcel.Rows
                    If DRow.IsNewRow = False Then
                        ' Without the column, every row gets the default Idx picked earlier.
                        DRow.Cells("TimeDivIdx").Value = intDefaultTimeDIvIdx
                    End If
                Next
            End If
            '-------------------------------------------------------------


            '-------------------------------------------------------------
            '주/부식구분 처리 
            If dgvExcel.Columns.Contains("FoodDIvName") Then
                strHeaderText = "FoodDIvName"
                strHeaderIdx = "FoodDivIdx"
                For Each DRow As DataGridViewRow In dgvExcel.Rows
                    If DRow.IsNewRow = False Then
                        ' Kind B resolves food division names in the same way, from its own lookup
                        ' procedure.
                        blnReturn = fnDataVelidate_Item(DRow, strHeaderText, strHeaderIdx, "USP_Do_Recipe_FoodDiv_SELECT_FOR_Combo", "B")
                        If blnReturn = False Then
                            Exit Function
                        End If
                    End If
                Next
            Else
                '주/부식구분 처리
                For Each DRow As DataGridViewRow In dgvExcel.Rows
                    If DRow.IsNewRow = False Then
                        DRow.Cells("FoodDivIdx").Value = intDefaultFoodDIvIdx
                    End If
                Next
            End If
            ' ------------------------------------------------------------

            ' ------------------------------------------------------------
            '메뉴명 처리
            If dgvExcel.Columns.Contains("RecipeName") Then
                strHeaderText = "RecipeName"
                strHeaderIdx = "RecipeIdx"
                For Each DRow As DataGridViewRow In dgvExcel.Rows
                    If DRow.IsNewRow = False Then
                        ' Kind C reads the row's FoodDivIdx and TimeDivIdx set by the two passes
                        ' above, so this pass has to come last.
                        blnReturn = fnDataVelidate_Item(DRow, strHeaderText, strHeaderIdx, "USP_Do_Recipe_SELECT_For_List", "C")
                        If blnReturn = False Then
                            Exit Function
                        End If
                    End If
                Next
            End If
            ' ------------------------------------------------------------

            '-------------------------------------------------------------
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
            blnReturn = False
        Finally
            Cursor = Cursors.Default
        End Try
        Return blnReturn
    End Function

    ''' <summary>
    ''' Resolves one row's name cell to an Idx. It tries the aryIdx cache first; on a miss it loads
    ''' the whole list from strProc into the cache; if the name is still missing it opens the
    ''' selection dialog of kind A (time division), B (food division) or C (menu). The chosen name
    ''' and Idx are written to this row and to later rows with the same typed text. It returns False
    ''' when the user cancels a dialog or an error occurs.
    ''' </summary>
    Private Function fnDataVelidate_Item(ByVal dgvRow As DataGridViewRow,
                                         ByVal strHeaderText As String,
                                         ByVal strHeaderIdx As String,
                                         ByVal strProc As String,
                                         ByVal strValideDiv As String,
                                         Optional ByVal intSno As Integer = 0) As Boolean
        Dim blnReturn As Boolean = True
        Dim strValue As String = ""
        Dim strValueCode As String = ""
        Dim strSetCode As String = "0"
        Dim intRecipeDiv As Integer = 0 '구분(1: 주식,2: 부식,3:양념)
        Dim intTimeDivIdx As Integer = 0 '시간구분Idx
        Dim strFoodDivName As String = "" '주/부식 구분
        Dim strOtherSearch As String = ""
        Try
            Cursor = Cursors.WaitCursor
            '메뉴검색 목록을위한 구분/시간구분/주/부식구분을 먼저 설정한다.
            If strValideDiv = "C" Then
                ' For menus the key suffix is "/FoodDivIdx/TimeDivIdx", for example "/2/15" for
                ' food division 2 and time division 15, so the same menu name is resolved
                ' separately for each division pair.
                intRecipeDiv = dgvRow.Cells("FoodDivIdx").Value
                intTimeDivIdx = dgvRow.Cells("TimeDivIdx").Value
                If dgvExcel.Columns.Contains("FoodDIvName") Then
                    strFoodDivName = dgvRow.Cells("FoodDIvName").Value
                Else
                    strFoodDivName = strDefaultFoodDivName
                End If
                strOtherSearch = "/" & intRecipeDiv & "/" & intTimeDivIdx
            End If

            ' An empty name clears the Idx cell to DBNull and leaves the name cell unchanged.
            If dgvRow.Cells(strHeaderText).Value Is Nothing OrElse dgvRow.Cells(strHeaderText).Value.ToString.Trim = "" Then
                If dgvRow.DataGridView.Columns.Contains(strHeaderIdx) Then dgvRow.Cells(strHeaderIdx).Value = DBNull.Value
            Else
                strValue = dgvRow.Cells(strHeaderText).Value.ToString.Trim.ToLower
                ' On a cache hit the cell is rewritten with the trimmed, lower-cased text that
                ' formed the key.
                If aryIdx.ContainsKey(strHeaderText & ":" + strValue + strOtherSearch) Then
                    If dgvRow.DataGridView.Columns.Contains(strHeaderIdx) Then dgvRow.Cells(strHeaderIdx).Value = aryIdx(strHeaderText & ":" + strValue + strOtherSearch)
                    dgvRow.Cells(strHeaderText).Value = strValue
                Else
                    '한번에 읽어온 값이 있는경우 해당값에 대해서 Idx 추가
                    '한번에 읽어오기
                    If strProc.Length > 0 Then
                        ' On a miss the whole list is fetched again, and kind C also passes
                        ' PublicTF False; keys that already exist are kept.
                        Select Case strValideDiv
                            Case "A", "B"
                                '콤보박스를 위한 자료 추가
                                dtDataTable = fnGetExecProcSELECT(Me.Text, strProc,
                                                                  {New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                                        New SqlParameter("@MemberIdx", VAR_MEMBER_Idx)}
                                                                  )

                            Case "C" '주/부식구분/시간구분/메뉴검색용
                                dtDataTable = fnGetExecProcSELECT(Me.Text, strProc, {New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                                                       New SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
                                                                                       New SqlParameter("@PublicTF", False)
                                                                                       })
                            Case Else
                        End Select
                        If dtDataTable.Rows.Count > 0 Then
                            ' Each list row is cached twice, by its lower-cased name and by its
                            ' Idx text, both with this row's suffix, so a sheet cell may hold
                            ' either one; a row named Salad with Idx 15 gives "TimeDIvName:salad"
                            ' and "TimeDIvName:15".
                            For Each dtData As DataRow In dtDataTable.Rows
                                'Hashtable 추가 시간구분:샐러드,15
                                If aryIdx.ContainsKey(strHeaderText & ":" & dtData(strHeaderText).ToString.ToLower + strOtherSearch) = False Then
                                    aryIdx.Add(strHeaderText & ":" + dtData(strHeaderText).ToString.ToLower + strOtherSearch, dtData(strHeaderIdx))
                                End If
                                If aryIdx.ContainsKey(strHeaderText & ":" & dtData(strHeaderIdx).ToString.ToLower + strOtherSearch) = False Then
                                    aryIdx.Add(strHeaderText & ":" + dtData(strHeaderIdx).ToString.ToLower + strOtherSearch, dtData(strHeaderIdx))
                                End If
                            Next
                        End If

                    End If
                    ' Second lookup, now against the freshly loaded list.
                    If aryIdx.ContainsKey(strHeaderText & ":" + strValue + strOtherSearch) Then
                        If dgvRow.DataGridView.Columns.Contains(strHeaderIdx) Then dgvRow.Cells(strHeaderIdx).Value = aryIdx(strHeaderText & ":" + strValue + strOtherSearch)
                        dgvRow.Cells(strHeaderText).Value = strValue
                    Else
                        ' The name is still unknown, so the row's cell is selected to show which
                        ' row is being asked about. The dialog starts with the typed text and the
                        ' auto-add flag, and cancelling it returns False, which ends validation.
                        Select Case strValideDiv
                            Case "A" '+시간구분
                                Dim frm As New frmSelectTimeDIvName(strValue, blnAutoSaveTFTimeDiv, False)
                                fnGridViewCellSelect(dgvExcel, dgvRow.Cells(strHeaderText).ColumnIndex, dgvRow.Index)
                                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                                    strValueCode = frm.fnGetTimeDIvName
                                    strSetCode = frm.fnGetTimeDivIdx
                                    Cursor = Cursors.WaitCursor
                                    ' The first time a dialog reports a new entry, the user is
                                    ' asked once whether to add all later ones; a Yes sets the
                                    ' flag that later dialogs of this kind receive.
                                    If frm.fnGetNewTF And blnAutoSaveTFTimeDivQst = False Then
                                        blnAutoSaveTFTimeDivQst = True
                                        If fnMessageBox(DF.MessageType.Notice_Yn, "앞으로 모두 추가하시겠습니까?") Then blnAutoSaveTFTimeDiv = True
                                    End If
                                Else
                                    Return False
                                End If
                                ' The chosen name is cached without a suffix, which matches the
                                ' empty suffix used by kinds A and B.
                                If aryIdx.ContainsKey(strHeaderText & ":" & strValueCode.ToLower) = False Then
                                    aryIdx.Add(strHeaderText & ":" & strValueCode.ToLower, strSetCode)
                                End If

                            Case "B" '+주부식구분
                                Dim frm As New frmSelectFoodDIvName(strValue, blnAutoSaveTFFoodDiv, False)
                                fnGridViewCellSelect(dgvExcel, dgvRow.Cells(strHeaderText).ColumnIndex, dgvRow.Index)
                                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                                    strValueCode = frm.fnGetFoodDivName
                                    strSetCode = frm.fnGetFoodDivIdx
                                    Cursor = Cursors.WaitCursor
                                    ' Same one-time question as for time divisions, tracked by the
                                    ' food division flags.
                                    If frm.fnGetNewTF And blnAutoSaveTFFoodDivQst = False Then
                                        blnAutoSaveTFFoodDivQst = True
                                        If fnMessageBox(DF.MessageType.Notice_Yn, "앞으로 모두 추가하시겠습니까?") Then blnAutoSaveTFFoodDiv = True
                                    End If
                                Else
                                    Return False
                                End If
                                If aryIdx.ContainsKey(strHeaderText & ":" & strValueCode.ToLower) = False Then
                                    aryIdx.Add(strHeaderText & ":" & strValueCode.ToLower, strSetCode)
                                End If
                            Case "C" '+메뉴명
                                ' The recipe dialog also gets the row's food and time divisions,
                                ' the food division name and the current time.
                                Dim frm As New frmSelectRecipe(strValue,
                                                                  blnAutoSaveTFRecipeName,
                                                                  intRecipeDiv,
                                                                  intTimeDivIdx,
                                                                  strFoodDivName,
                                                                  Now
                                                                    )
                                fnGridViewCellSelect(dgvExcel, dgvRow.Cells(strHeaderText).ColumnIndex, dgvRow.Index)
                                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                                    strValueCode = frm.fnGetRecipeName
                                    strSetCode = frm.fnGetRecipeIdx
                                    Cursor = Cursors.WaitCursor
                                    If frm.fnGetNewTF And blnAutoSaveTFRecipeNameQst = False Then
                                        blnAutoSaveTFRecipeNameQst = True
                                        If fnMessageBox(DF.MessageType.Notice_Yn, "앞으로 모두 추가하시겠습니까?") Then blnAutoSaveTFRecipeName = True
                                    End If
                                Else
                                    Return False
                                End If
                                ' Cached with this row's suffix, so later rows with the same name
                                ' and divisions hit the cache without a dialog.
                                If aryIdx.ContainsKey(strHeaderText & ":" & strValueCode.ToLower + strOtherSearch) = False Then
                                    aryIdx.Add(strHeaderText & ":" & strValueCode.ToLower + strOtherSearch, strSetCode)
                                End If

                        End Select
                        ' The cell now shows the name returned by the dialog rather than the typed
                        ' text.
                        dgvRow.Cells(strHeaderText).Value = strValueCode
                        ' strValue still holds the typed text, so this loop updates this row and
                        ' the rows below whose trimmed, lower-cased text equals that text.
                        ' For menu names it ignores the division suffix, so every such row gets
                        ' this RecipeIdx whatever its time or food division.
                        For j As Integer = dgvRow.Index To dgvExcel.Rows.Count - 1
                            If dgvExcel.Rows(j).IsNewRow = False Then
                                If dgvExcel.Rows(j).Cells(strHeaderText).Value Is Nothing OrElse
                                    dgvExcel.Rows(j).Cells(strHeaderText).Value.ToString.Trim = "" Then

                                Else
                                    If j = dgvRow.Index OrElse strValue = dgvExcel.Rows(j).Cells(strHeaderText).Value.ToString.Trim.ToLower Then
                                        Try
                                            ' Errors on single cells are ignored so that one bad
                                            ' cell doesn't stop the fill.
                                            If dgvRow.DataGridView.Columns.Contains(strHeaderIdx) Then dgvExcel.Rows(j).Cells(strHeaderIdx).Value = strSetCode
                                            dgvExcel.Rows(j).Cells(strHeaderText).Value = strValueCode
                                        Catch ex As Exception
                                        End Try
                                    End If
                                End If
                            End If
                        Next
                        fnGridViewCellSelect(dgvExcel, dgvRow.Cells(strHeaderText).ColumnIndex, dgvRow.Index)
                    End If
                End If
            End If
        Catch ex As Exception
            ' The exception is reported and the row fails validation.
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
            blnReturn = False
        Finally
        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' Replaces each listed punctuation mark, tab and line break with strChangeTo, a space by
    ''' default; for example "a-b(c)" becomes "a b c ".
    ''' </summary>
    Private Function fnRemoveSymple(ByVal strTarget As String, Optional ByVal strChangeTo As String = " ") As String
        Dim strSymple() As String = {"-", ".", "/", "|", ",", "'", """", "(", ")", "{", "}", "[", "]", "<", ">", vbCrLf, vbTab, vbLf, ":", ";"}
        For Each SympleItem As String In strSymple
            strTarget = strTarget.Replace(SympleItem, strChangeTo)
        Next
        Return strTarget
    End Function

    ''' <summary>
    ''' Fills the mapping grid and then sets blnFormLoadComplete, which the edit handler and the
    ''' timer check so that earlier events do nothing.
    ''' </summary>
    Private Sub frmLoad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            fnUpdateList_Column()
            blnFormLoadComplete = True
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Every finished edit of a mapping cell reapplies the whole mapping at once.
    ''' </summary>
    Private Sub dgvColumn_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvColumn.CellEndEdit
        If blnFormLoadComplete = False Then Exit Sub
        btnPreView.PerformClick()
    End Sub

    Private Sub dgvList_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvExcel.RowsAdded
        ' The minus 1 leaves out the new-row placeholder that the other loops skip through
        ' IsNewRow.
        lblCount.Text = "*입력건수 : " + fnFormatComma(dgvExcel.Rows.Count - 1, 2, False, False) + "건"
    End Sub

    Private Sub dgvList_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvExcel.RowsRemoved

    End Sub

    ''' <summary>
    ''' Ctrl+V pastes clipboard text as a block starting at the first selected cell: lines go to
    ''' successive rows and tab-separated values to successive visible columns. Delete or Backspace
    ''' empties every selected cell.
    ''' </summary>
    Private Sub dgvList_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvExcel.KeyDown
        Dim dgvList As DataGridView = sender
        If e.Control Then
            If e.KeyCode = Keys.V Then
                Dim strCopyText As String = ""
                Dim intStartRow As Integer = 0
                Dim intStartCell As Integer = 0
                Dim intSetCell As Integer = 0
                If dgvList.SelectedCells.Count > 0 Then
                    intStartRow = dgvList.SelectedCells(0).RowIndex
                    intSetCell = dgvList.SelectedCells(0).ColumnIndex
                Else
                    Exit Sub
                End If

                strCopyText = Clipboard.GetText
                '행추가
                ' Rows are added so the pasted lines fit below the start row in rows of their
                ' own: Rows.Count includes the placeholder row, and a line break ending the
                ' clipboard text adds no line.
                Dim intAddCount As Integer = intStartRow + strCopyText.TrimEnd(vbCr, vbLf).Split(vbCrLf).Length - (dgvList.Rows.Count - 1)
                If intAddCount > 0 AndAlso strCopyText.Trim <> "" Then
                    ' A bound grid gets its new rows through its DataTable, since rows can't be
                    ' added directly to a data-bound DataGridView.
                    If TypeOf dgvList.DataSource Is DataTable Then
                        Dim dtBound As DataTable = CType(dgvList.DataSource, DataTable)
                        For k As Integer = 1 To intAddCount
                            dtBound.Rows.Add(dtBound.NewRow)
                        Next
                    Else
                        dgvList.Rows.Add(intAddCount)
                    End If
                End If

                Dim strRows() As String = strCopyText.Split(vbCrLf)
                ' Blank lines write nothing but still move on to the next row.
                For Each strRow As String In strRows
                    intStartCell = intSetCell
                    If strRow.Trim.Length > 0 Then
                        Dim strCells() As String = strRow.Split(vbTab)
                        For Each strCell As String In strCells
                            ' Each value is written only into a visible column; the target then
                            ' moves right to the next visible column, so hidden columns are
                            ' skipped.
                            With dgvList.Rows(intStartRow)
                                If intStartCell < dgvList.ColumnCount Then
                                    If dgvList.Columns(intStartCell).Visible Then
                                        .Cells(intStartCell).Value = strCell.Trim
                                    End If
                                Else
                                    Exit For
                                End If
                                For i As Integer = intStartCell + 1 To dgvList.ColumnCount - 1
                                    intStartCell = i
                                    If dgvList.Columns(intStartCell).Visible Then
                                        Exit For
                                    End If
                                Next
                            End With
                        Next
                    End If
                    intStartRow += 1
                Next

            End If
        End If
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then
            For Each cel As DataGridViewCell In dgvList.SelectedCells
                cel.Value = ""
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen sheet into a new table of string columns named 1, 2, 3 and so on, dropping
    ''' rows with no text and empty columns beyond the first 16. It binds the table to dgvExcel and
    ''' names the grid columns "COL:n", which is the name btnPreView_Click treats as not yet mapped.
    ''' </summary>
    Private Sub cboSheet_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSheet.SelectedIndexChanged
        Dim dtDateTable As New DataTable
        Dim dr As DataRow
        Dim blnValue As Boolean = False
        Dim strValue As String = ""
        Dim strCombValue As String = ""
        Dim intValue As Integer = 0
        Try
            Cursor = Cursors.WaitCursor
            Dim dt As DataTable = dsExcelData.Tables(fnComboData(cboSheet, 0).ToString)
            '빈 셀 삭제 (셀에 내용이 없는건 아예  제거(무조건 줄을칸을 맞추어야해서 우선 빈열로 제작후 값이있는칸만 제거함))
            For j As Integer = dt.Columns.Count - 1 To 16 Step -1
                blnValue = False
                For Each dr In dt.Rows
                    If dr(j).ToString <> "" Then
                        blnValue = True
                        Exit For
                    End If
                Next
                If blnValue = False Then dt.Columns.RemoveAt(j)
            Next

            '윗행은 데이터셋트 제목으로 결정하기때문에 모자라는 column 을 추가해준다.
            '추후 rows 추가로 인해 column이 모자랄경우 추가해줄수 있도록한다.

            For i As Integer = 0 To dt.Columns.Count - 1
                ' Column names are 1-based numbers as text.
                dtDateTable.Columns.Add(i + 1, GetType(String))
            Next


            Dim drNew As DataRow
            For Each dr In dt.Rows
                '빈행은 제거
                blnValue = False
                For j As Integer = 0 To dt.Columns.Count - 1
                    If dr(j).ToString <> "" Then
                        blnValue = True
                        Exit For
                    End If
                Next
                ' A row is kept when any cell has text, and each value is copied in its string
                ' form.
                If blnValue Then
                    drNew = dtDateTable.NewRow
                    For j As Integer = 0 To dt.Columns.Count - 1
                        drNew(j) = dr(j).ToString
                    Next
                    dtDateTable.Rows.Add(drNew)
                End If
            Next

            ' Clearing first drops the field names and ADD columns left over from a previous sheet
            ' before binding.
            dgvExcel.Columns.Clear()
            dgvExcel.DataSource = dtDateTable
            For i As Integer = 0 To dgvExcel.Columns.Count - 1
                dgvExcel.Columns(i).HeaderText = i + 1
                dgvExcel.Columns(i).Name = "COL:" & i + 1
            Next
            lblCount.Text = "*입력건수 : " + fnFormatComma(dgvExcel.Rows.Count - 1, 2, False, False) + "건"
            '------------------------------
            '자동컬럼조정
            If fnMessageBox(Quariza.DF.MessageType.Notice_Yn, "자동컬럼조정하시겠습니까?") Then
                ' Auto mapping overwrites the ExcelColumn entries in dgvColumn and then runs the
                ' preview.
                fnAutoColumn()
            End If
            '------------------------------

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Guesses the header row and maps fields from it. The column with the most numeric cells
    ''' (ignoring commas and 원) is taken as the data column, and the row above its first numeric row
    ''' after row 0 is taken as the header row. Each field's aliases are then searched in the rows
    ''' up to and including that row. For example, if the data column first holds a number in row 3,
    ''' rows 0 to 2 are searched.
    ''' </summary>
    Private Sub fnAutoColumn()
        Dim intValueCount(dgvExcel.ColumnCount - 1) As Integer
        Dim intAutoColumn As Integer = -1 '가능성이 가장높은 컬럼.. 숫자가 들어있는 Cell이 가장많은 컬럼을 기본으로 한다
        Dim intAutoColumnCount As Integer = -1 '컬럼내에 숫자가 가장 많은 컬럼의 숫자가 몇개인가?
        Dim intLineStart As Integer = -1 '숫자가 처음나오는 행..

        Try
            For i As Integer = 0 To intValueCount.Length - 1
                intValueCount(i) = 0
            Next

            '1. 가능성이 가장높은 값 확인 -------------------------------
            For Each DRow As DataGridViewRow In dgvExcel.Rows
                If DRow.IsNewRow = False Then
                    For i As Integer = 0 To dgvExcel.ColumnCount - 1
                        If DRow.Cells(i).Value Is Nothing = False Then
                            If IsNumeric(DRow.Cells(i).Value.ToString.Replace(",", "").Replace("원", "")) Then intValueCount(i) += 1
                        End If
                    Next
                End If
            Next
            '검사결과중 수량이 가장많은 열의 index 확인
            For i As Integer = 0 To intValueCount.Count - 1
                ' The strict comparison keeps the earliest column on ties; because the counts
                ' start at -1, column 0 wins when no cell is numeric.
                If intAutoColumnCount < intValueCount(i) Then
                    intAutoColumnCount = intValueCount(i)
                    intAutoColumn = i
                End If
            Next
            ''-------------------------------------------------------

            ''2. 숫자가 처음나오는곳 확인 ----------------------------
            For Each DRow As DataGridViewRow In dgvExcel.Rows
                If DRow.IsNewRow = False Then
                    If Not DRow.Cells(intAutoColumn).Value Is Nothing Then
                        ' Row 0 is never taken, so intLineStart is at least 0 when set; it stays
                        ' -1, and nothing is mapped, when no later row holds a number.
                        If IsNumeric(fnGetNumber(DRow.Cells(intAutoColumn).Value.ToString, True)) And DRow.Index >= 1 Then
                            intLineStart = DRow.Index - 1
                            Exit For
                        End If
                    End If
                End If
            Next
            ''-------------------------------------------------------

            If intLineStart >= 0 Then
                ' Each entry is a field code, a colon and comma-separated header texts, matched
                ' after symbols and spaces are removed.
                Dim strHeaderAliases() As String = {
                         "TimeDIvName:시간구분,중식,석식",
                         "FoodDIvName:주부식구분",
                         "DoDate:일자,급식일,날짜",
                         "RecipeName:메뉴명,식단,레시피",
                         "BidGoodsName:식품명",
                         "BidGoodsStd:규격",
                         "Unit:단위",
                         "BidGoodsMemo:메모,식품설명",
                         "GoodsCountOne:단량,1인단량,1인단량g",
                         "ServingCount:예상인원",
                         "GoodsPriceOrg:예상단가"
                    }
                For j As Integer = 0 To strHeaderAliases.Count - 1
                    For Each DRow As DataGridViewRow In dgvColumn.Rows
                        If DRow.Cells("ColName").Value = strHeaderAliases(j).Split(":")(0) Then
                            ' Every field listed here gets a value, so a field with no header
                            ' match receives empty text and ends up unmapped.
                            DRow.Cells("ExcelColumn").Value = fnAutoColumnTextCount(intLineStart, strHeaderAliases(j))
                        End If
                    Next
                Next
                btnPreView.PerformClick()
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' 지정된 행번호까지에서 찾으려는 문자열이 어느 열에 있는지 리턴
    ''' </summary>
    ''' <param name="intHeaderRowIndex">헤더가 존재하는 행번호</param>
    ''' <param name="strFindText">찾으려는 문자열</param>
    ''' <returns>찾으려는 문자열이 있는 열 번호</returns>
    ''' <remarks></remarks>
    Private Function fnAutoColumnTextCount(ByVal intHeaderRowIndex As Integer, ByVal strFindText As String) As String
        ' Compares each cell of rows 0 to intHeaderRowIndex, with symbols and all spaces removed,
        ' to every alias after the colon. It returns the 1-based column number of the match as
        ' text, and the last match found wins, scanning rows top to bottom and columns left to
        ' right; with no match it returns empty text. For example, a header "1인 단량(g)" cleans to
        ' "1인단량g" and matches GoodsCountOne.
        Dim strValue As String = ""
        Dim intAutoColumn As Integer = -1 '가능성이 가장높은 컬럼.. 숫자가 들어있는 Cell이 가장많은 컬럼을 기본으로 한다
        Dim intAutoColumnCount As Integer = -1
        Dim intValueCount(dgvExcel.ColumnCount - 1) As Integer
        Dim strTempValue As String = ""

        For i As Integer = 0 To intValueCount.Length - 1
            intValueCount(i) = 0
        Next
        For i As Integer = 0 To intHeaderRowIndex
            With dgvExcel.Rows(i)
                If .IsNewRow = False Then
                    '1. 가능성이 가장높은 값 확인 -------------------------------
                    For j As Integer = 0 To dgvExcel.ColumnCount - 1
                        If .Cells(j).Value Is Nothing = False Then
                            strTempValue = fnRemoveSympleGoodsCompany(.Cells(j).Value.ToString, " ").Replace(" ", "")
                            If strTempValue.Length > 0 Then
                                For Each strValueItem As String In strFindText.Split(":")(1).Split(",")
                                    If strTempValue = strValueItem Then
                                        strValue = j + 1
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
            End With
        Next
        Return strValue
    End Function

    ''' <summary>
    ''' Same replacement as fnRemoveSymple with "_" and "#" added; header matching uses it.
    ''' </summary>
    Private Function fnRemoveSympleGoodsCompany(ByVal strTarget As String, Optional ByVal strChangeTo As String = " ") As String
        Dim strSymple() As String = {"-", ".", "/", "|", ",", "'", """", "(", ")", "{", "}", "[", "]", "<", ">", "_", "#", vbCrLf, vbTab, vbLf, ":", ";"}
        For Each SympleItem As String In strSymple
            strTarget = strTarget.Replace(SympleItem, strChangeTo)
        Next
        Return strTarget
    End Function

    Private Sub dgvList_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgvExcel.DataError
        ' Cancelling suppresses the grid's default error dialog for values that don't fit a cell.
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Runs fnSave off the UI thread; its result isn't used, and the completion handler reads
    ''' intSuccessCount instead.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        If fnSave() Then
        End If
    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim strWorkingMsg As String
        ' Only a save that stored at least one row reports success, logs the count and asks
        ' whether to continue; answering No sets the form's DialogResult to OK, which closes a
        ' modally shown form.
        If intSuccessCount > 0 Then
            strWorkingMsg = "상품등록:" + fnFormatComma(intSuccessCount, 2, False, False)
            DF.fnShowMsg(DF.MessageList.Save_Ok)
            fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Insert, strWorkingMsg)
            If fnMessageBox(DF.MessageType.Notice_Yn, "추가로 입력하시겠습니까?") = False Then Me.DialogResult = DialogResult.OK
            dlg = DialogResult.OK
        End If
        ' The progress display is hidden and the panels are re-enabled whether or not anything was
        ' saved.
        ProgressBar1.Visible = False
        lblProgress.Visible = False
        Timer1.Stop()
        pnlContents.Enabled = True
        pnlSearch.Enabled = True
        pnlSearch.Enabled = True

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If blnFormLoadComplete = False Then Exit Sub
        ' Rows done divided by elapsed seconds, rounded: 150 rows in 30 seconds gives 5 per
        ' second.
        Dim intSpeedTime As Integer = CType(intDoCount / (Now() - dtProgessStrat).TotalSeconds, Integer)
        Dim intRemainShecond As Integer = 0
        '총건수 - 매장건수 / 
        If intSpeedTime > 0 Then
            ' Remaining rows divided by the rate: with a maximum of 550, 150 done and 5 per
            ' second, this is 80 seconds.
            intRemainShecond = CType((ProgressBar1.Maximum - intDoCount) / intSpeedTime, Integer)
        End If
        ProgressBar1.Value = intDoCount
        ' Above 60 seconds the time shows as minutes and seconds, so 80 gives "1:20"; otherwise it
        ' shows "00:" and the seconds.
        lblProgress.Text = fnFormatComma(intDoCount, 2, False, False) + "/" + fnFormatComma(ProgressBar1.Maximum, 2, False, False) + "   남은시간 " &
            IIf(intRemainShecond > 60, Int(intRemainShecond / 60) & ":" & intRemainShecond Mod 60, "00:" & intRemainShecond) &
            "  (" & fnFormatComma(intSpeedTime, 2, False, False) & "건/초)"
    End Sub

    ''' <summary>
    ''' Removes every row from the lowest to the highest selected row index, including unselected
    ''' rows in between, and then drops rows left fully empty. With no selection intMin stays
    ''' 999999999 and intMax stays 0, so the first pass removes nothing.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If fnMessageBox(DF.MessageType.Notice_Yn, "삭제하시겠습니까?") = False Then Exit Sub
        Dim intMin As Integer = 999999999
        Dim intMax As Integer = 0
        Dim blnEmpty As Boolean
        For i As Integer = 0 To dgvExcel.SelectedCells.Count - 1
            If intMin > dgvExcel.SelectedCells(i).RowIndex Then
                intMin = dgvExcel.SelectedCells(i).RowIndex
            End If
            If intMax < dgvExcel.SelectedCells(i).RowIndex Then
                intMax = dgvExcel.SelectedCells(i).RowIndex
            End If
        Next
        ' Removing from the bottom up keeps the indexes of the rows still to be removed valid.
        For i As Integer = intMax To intMin Step -1
            If Not dgvExcel.Rows(i).IsNewRow Then
                dgvExcel.Rows.RemoveAt(i)
            End If
        Next
        blnEmpty = True
        ' Second pass, also bottom up: a row counts as empty when every cell is Nothing or has
        ' zero-length text.
        For i As Integer = dgvExcel.Rows.Count - 1 To 0 Step -1
            blnEmpty = True
            If dgvExcel.Rows(i).IsNewRow = False Then
                For j As Integer = 0 To dgvExcel.ColumnCount - 1
                    If dgvExcel.Rows(i).Cells(j).Value Is Nothing = False Then
                        If dgvExcel.Rows(i).Cells(j).Value.ToString.Length > 0 Then
                            blnEmpty = False
                            Exit For
                        End If
                    End If
                Next
                If blnEmpty Then dgvExcel.Rows.RemoveAt(dgvExcel.Rows(i).Index)
            End If

        Next
        lblCount.Text = "입력건수 " + fnFormatComma(dgvExcel.Rows.Count - 1, 2, False, False) + "건"
    End Sub

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        Dim open As OpenFileDialog = New OpenFileDialog
        open.Filter = "엑셀 파일 (*.xls,*.xlsx)|*.xls;*.xlsx|모든 파일 (*.*)|*.*"
        Try
            If open.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Cursor = Cursors.WaitCursor
                strFileName = open.FileName
                Me.Text = "상품정보 엑셀입력 - " + open.SafeFileName
                strTempFileName = open.SafeFileName
                cboSheet.Items.Clear()
                '파이를 열고
                dsExcelData = fnExcelInputApp(strFileName, "")
                '시트정리
                For Each dt As DataTable In dsExcelData.Tables
                    cboSheet.Items.Add(New MyCode(dt.TableName, dt.TableName))
                Next

                If cboSheet.Items.Count > 0 Then
                    cboSheet.Enabled = True
                    ' Setting the index to 0 after clearing the items raises SelectedIndexChanged,
                    ' which loads the first sheet.
                    cboSheet.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            ' Every failure in this block shows the same notice, asking the user to close the
            ' workbook if it is open.
            fnMessageBox(DF.MessageType.Notice_Ok, "열려있는 엑셀문서를 닫고 선택하세요.")
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Applies the dgvColumn mapping to dgvExcel. It first removes the ADD columns and resets every
    ''' other column to "COL:n". For each field it then either renames one sheet column to the field
    ''' code, or, for a comma-separated list, builds an ADD column that joins those columns' text
    ''' with single spaces. Finally it saves the mapping text of all fields to My.Settings, joined
    ''' with "|".
    ''' </summary>
    Private Sub btnPreView_Click(sender As Object, e As EventArgs) Handles btnPreView.Click
        Dim strAddColumnCode As String = ""
        Dim strAddColumnIdx As String = ""
        Dim strColumnName As String = ""
        Dim dgvAddColumn As DataGridViewTextBoxColumn
        Dim strTempValue As String = ""
        Dim strValueJoin As String
        Dim strValue As String
        Try

            '다시 읽어들이려면 다 지워야함
            For i As Integer = dgvExcel.Columns.Count - 1 To 0 Step -1
                ' Walks backwards so removing a column doesn't shift the ones still to be checked.
                If dgvExcel.Columns(i).Tag Is Nothing = False AndAlso dgvExcel.Columns(i).Tag.ToString = "ADD" Then
                    dgvExcel.Columns.RemoveAt(i)
                End If
            Next

            For i As Integer = 0 To dgvExcel.Columns.Count - 1
                dgvExcel.Columns(i).HeaderText = i + 1
                dgvExcel.Columns(i).Name = "COL:" & i + 1
                dgvExcel.Columns(i).Tag = ""
            Next

            strAddColumnCode = ""
            strColumnName = ""
            strValue = ""
            strAddColumnIdx = ""

            strTempValue = ""
            For Each DRow As DataGridViewRow In dgvColumn.Rows
                If DRow.IsNewRow = False Then
                    ' A blank or DBNull mapping becomes empty text, which IsNumeric rejects, so
                    ' the field stays unmapped.
                    If DRow.Cells("ExcelColumn").Value Is Nothing OrElse DRow.Cells("ExcelColumn").Value Is DBNull.Value Then
                        DRow.Cells("ExcelColumn").Value = ""
                    End If
                    strColumnName = DRow.Cells("ExcelColumn").Value.ToString
                    If strColumnName.Split(",").Length = 1 Then
                        strValue = strColumnName.Trim
                        ' A single number n maps column n only while that column still has its COL
                        ' name, so when two fields name the same column the earlier field in the
                        ' list keeps it. For example, "3" for RecipeName renames the third column
                        ' to RecipeName with the header "(3)메뉴명".
                        If IsNumeric(strValue) AndAlso CInt(strValue) <= dgvExcel.Columns.Count AndAlso dgvExcel.Columns(CInt(strValue) - 1).Name.Split(":")(0) = "COL" Then
                            If CInt(strValue) - 1 < dgvExcel.Columns.Count Then
                                dgvExcel.Columns(CInt(strValue) - 1).HeaderText = "(" & CInt(strValue) & ")" & DRow.Cells("ColumnName").Value
                                dgvExcel.Columns(CInt(strValue) - 1).Name = DRow.Cells("ColName").Value
                            End If
                        End If
                    Else
                        ' A list such as "5,6" fills a new column named after the field, so cells
                        ' "A" and "B" give "A B". The source columns keep their COL names, and
                        ' numbers beyond the column count are skipped.
                        strAddColumnIdx = DRow.Cells("ColName").Value
                        If dgvExcel.Columns.Contains(strAddColumnIdx) = False Then
                            dgvAddColumn = New DataGridViewTextBoxColumn
                            dgvAddColumn.Name = strAddColumnIdx
                            dgvAddColumn.HeaderText = DRow.Cells("ColumnName").Value
                            dgvAddColumn.Tag = "ADD"
                            dgvExcel.Columns.Add(dgvAddColumn)
                        End If
                        For Each drDgvExcel As DataGridViewRow In dgvExcel.Rows
                            If drDgvExcel.IsNewRow = False Then
                                strValueJoin = ""
                                For Each strValueDiv As String In strColumnName.Split(",")
                                    strValue = strValueDiv
                                    strValue = strValue.Trim
                                    If IsNumeric(strValue) Then
                                        If CInt(strValue) - 1 < dgvExcel.Columns.Count Then
                                            dgvExcel.Columns(CInt(strValue) - 1).HeaderText = "(" & CInt(strValue) & ")" & DRow.Cells("ColumnName").Value
                                            If Not drDgvExcel.Cells(CInt(strValue) - 1).Value Is Nothing Then
                                                strValueJoin += " " + drDgvExcel.Cells(CInt(strValue) - 1).Value.ToString
                                                strValueJoin = strValueJoin.Trim
                                            End If
                                        End If
                                    End If
                                Next
                                ' Each Replace turns double spaces into single ones, collapsing
                                ' the runs left by cells with leading or trailing spaces.
                                strValueJoin = strValueJoin.Replace("  ", " ").Replace("  ", " ").Replace("  ", " ").Replace("  ", " ")
                                strValueJoin = strValueJoin.Replace("  ", " ").Replace("  ", " ").Replace("  ", " ").Replace("  ", " ")
                                drDgvExcel.Cells(strAddColumnIdx).Value = strValueJoin.Trim
                            End If
                        Next
                    End If
                    ' Every field's text is appended in grid order, even when empty, so the
                    ' positions line up with the read in fnUpdateList_Column.
                    strAddColumnCode = strAddColumnCode + strColumnName + "|"
                End If
            Next
            My.Settings.SET_AL_EXCEL_ORDER_Recipe = strAddColumnCode
            My.Settings.Save()

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Reapplies the mapping, validates and asks for confirmation, then starts BackgroundWorker1.
    ''' The panels stay disabled until the completion handler runs, while this button is re-enabled
    ''' as soon as the worker starts.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim btn As PriviNixButtonTop = btnSave
        btn.Enabled = False
        btnPreView_Click(Nothing, Nothing)
        If fnDataVelidate() = False Then
            btn.Enabled = True
            Exit Sub
        End If
        If fnMessageBox(Quariza.DF.MessageType.Notice_Yn, "유효성 확인이 완료되었습니다. 저장하시겠습니까? 자료량이 많을경우 다소 많은 시간이 걸릴수 있습니다.") = False Then
            btn.Enabled = True
            Exit Sub
        End If
        intDoCount = 0
        intSuccessCount = 0
        ' The bar's maximum is the grid's row count, and the timer derives the remaining time from
        ' it.
        ProgressBar1.Maximum = dgvExcel.RowCount
        ProgressBar1.Value = 0
        ProgressBar1.Visible = True
        dtProgessStrat = Now()
        lblProgress.Text = fnFormatComma(0, 2, False, False) + "/" + fnFormatComma(dgvExcel.RowCount, 2, False, False)

        lblProgress.Visible = True
        lblProgress.BringToFront()
        ProgressBar1.BringToFront()
        Timer1.Start()
        pnlContents.Enabled = False
        pnlSearch.Enabled = False
        BackgroundWorker1.RunWorkerAsync()

        btn.Enabled = True

    End Sub

    ''' <summary>
    ''' Fills blanks downward in the division, date, menu and serving columns with the last
    ''' non-blank value above; "L", "", "" becomes "L" in all three, and blanks above the first
    ''' value get empty text. The preview runs first so that the columns carry their field names.
    ''' </summary>
    Private Sub btnDataInit_Click(sender As Object, e As EventArgs) Handles btnDataInit.Click
        If fnMessageBox(DF.MessageType.Notice_Yn, "시간구분,주/부식구분,일자,메뉴명이 자동으로 입력됩니다. 계속하시겠습니까?") = False Then Exit Sub
        btnPreView_Click(Nothing, Nothing)
        Dim strBefour As String = ""
        Try
            For i As Integer = 0 To dgvExcel.ColumnCount - 1
                strBefour = ""
                Select Case dgvExcel.Columns(i).Name
                    Case "TimeDIvName", "FoodDIvName", "DoDate", "RecipeName", "ServingCount"
                        For Each DRow As DataGridViewRow In dgvExcel.Rows
                            If DRow.IsNewRow = False Then
                                If DRow.Cells(i).Value.ToString.Trim = "" Then
                                    DRow.Cells(i).Value = strBefour
                                Else
                                    strBefour = DRow.Cells(i).Value
                                End If
                            End If
                        Next
                    Case Else
                End Select

            Next


        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Removes rows whose BidGoodsName is empty, bottom up so the indexes stay valid; nothing is
    ''' removed when that field isn't mapped.
    ''' </summary>
    Private Sub btnDeleteEmpty_Click(sender As Object, e As EventArgs) Handles btnDeleteEmpty.Click
        If fnMessageBox(DF.MessageType.Notice_Yn, "식품명이 입려되지 않은 항목이 삭제 됩니다. 계속하시겠습니까?") = False Then Exit Sub
        btnPreView_Click(Nothing, Nothing)
        Try
            If dgvExcel.Columns.Contains("BidGoodsName") Then
                For i As Integer = dgvExcel.Rows.Count - 1 To 0 Step -1
                    With dgvExcel.Rows(i)
                        If .IsNewRow = False Then
                            If .Cells("BidGoodsName").Value Is Nothing OrElse
                                .Cells("BidGoodsName").Value.ToString.Trim.Length = 0 Then
                                dgvExcel.Rows.RemoveAt(i)
                            End If
                        End If
                    End With
                Next
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
        End Try
        lblCount.Text = "*입력건수 : " + fnFormatComma(dgvExcel.Rows.Count - 1, 2, False, False) + "건"
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnParentClose.Click
        Me.Close()
    End Sub

End Class
