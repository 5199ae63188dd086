' Implements an editable goods order grid as a user control. Rows come from a DataTable through
' fnSetDataSource, through keyboard and button commands, or from the goods search dialog, which
' fills one row at a time or many rows at once. After each change, fnUpdateMoney formats every row
' again, recomputes the per-row sum, tax and net amounts, updates the count and price totals, and
' colours rows with a zero price or quantity. Deleted rows with a stored DetailIdx are collected
' in aryDeleteRow. The blnBeginEditTF flag silences the grid event handlers while fnSetDataSource
' fills the grid, and the close-time settings read at load are passed on to every search dialog.
Imports Quariza
Imports Quariza.DF

Public Class ucGoodsList
    ''' <summary>
    ''' Digit argument passed to fnFormatComma when the price and count cells are formatted in
    ''' fnUpdateMoney. It defaults to 2 and is set through fnSetUnderDotCount.
    ''' </summary>
    Dim intUnderDotCount As Integer = 2
    Dim blnShowColPriceTotalTax As Boolean = True
    Dim blnShowColPrice As Boolean = True
    Dim strCurrentGoodsName As String = ""
    ''' <summary>
    ''' True only while fnSetDataSource fills the grid. The key, current-cell and edit handlers
    ''' return at once while it is set, so a bulk load does not open dialogs or raise events.
    ''' </summary>
    Dim blnBeginEditTF As Boolean = False
    ''' <summary>
    ''' Passed unchanged to every frmGoodsSearch dialog opened by this control, and exposed through
    ''' fnGetGoodsCount.
    ''' </summary>
    Dim intGoodsCount As Integer = 1000
    ''' <summary>
    ''' Holds a MyCode for each removed row whose DetailIdx was non-zero. Callers read it through
    ''' fnSetDeleteRow, and fnSetDataSource clears it whenever new data is loaded.
    ''' </summary>
    Dim aryDeleteRow As New ArrayList()

    Public Event evGoodsRemove()
    Public Event evChangeData()
    Public Event evChangeGoodsIdx(ByVal sender As Object, ByVal codeItem As MyCode)

    Dim aryIdx As New Hashtable

    Private strMeText As String = "ucGoodsList"

    ''' <summary>
    ''' Group code passed to each frmGoodsSearch dialog. It defaults to "A" and is changed through
    ''' fnSetGroupDiv.
    ''' </summary>
    Private strGroupDiv As String = "A"

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Sets up the grid columns and row height, then reads the company's order close time and
    ''' weekday/weekend flags once into shared variables that the search dialogs receive. A failed
    ''' read is reported and the flags keep their previous values.
    ''' </summary>
    Private Sub ucGoodsList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dgvGoods.fnInitListViewColumnSize("")
        dgvGoods.RowTemplate.Height = My.Settings.SET_LIST_SIZE + 5
        Try
            Dim drCloseTime As DataRow = mdCommonFunction.fnGetExecProcDataRow(strMeText, "USP_Company_SELECT_FOR_OrderCloseTime", New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx))
            dtOrderCloseTime = drCloseTime("OrderCloseTime")
            blnJobSatTF = drCloseTime("JobSatTF")
            blnJobSunTF = drCloseTime("JobSunTF")
            blnCheckSatTF = drCloseTime("CheckSatTF")
            blnCheckSunTF = drCloseTime("CheckSunTF")
            blnOrderSatTF = drCloseTime("OrderSatTF")
            blnOrderSunTF = drCloseTime("OrderSunTF")
            blnOrderAfterTF = drCloseTime("OrderAfterTF")
            blnOrderAutoObtain = drCloseTime("OrderAutoObtain")
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(strMeText, ex)
        End Try
    End Sub
    Public Property fnSetGroupDiv() As String
        Get
            Return strGroupDiv
        End Get
        Set(ByVal strCode As String)
            strGroupDiv = strCode
        End Set
    End Property
    Public Property fnSetCountName() As String
        Get
            Return GoodsCount.HeaderText
        End Get
        Set(ByVal value As String)
            GoodsCount.HeaderText = value
        End Set
    End Property
    Public Property fnSetDateName() As String
        Get
            Return ReserveDate.HeaderText
        End Get
        Set(ByVal value As String)
            ReserveDate.HeaderText = value
        End Set
    End Property
    Public Property fnSetShowDate() As Boolean
        Get
            Return ReserveDate.Visible
        End Get
        Set(ByVal blnTF As Boolean)
            ReserveDate.Visible = blnTF
        End Set
    End Property
    Public Property fnSetShowSchoolName() As Boolean
        Get
            Return SchoolName.Visible
        End Get
        Set(ByVal blnTF As Boolean)
            SchoolName.Visible = blnTF
        End Set
    End Property
    Public Property fnSetShowMemberName() As Boolean
        Get
            Return MemberName.Visible
        End Get
        Set(ByVal blnTF As Boolean)
            MemberName.Visible = blnTF
        End Set
    End Property


    Public Property fnSetUnderDotCount() As Integer
        Get
            Return intUnderDotCount
        End Get
        Set(ByVal intCount As Integer)
            intUnderDotCount = intCount
        End Set
    End Property
    ''' <summary>
    ''' Replaces the whole grid with the rows of Value, mapping each grid column by name. Rows whose
    ''' GoodsIdx is 1 or negative are skipped, so only 0 or values above 1 are loaded. A null or
    ''' empty table leaves the grid empty.
    ''' </summary>
    Public WriteOnly Property fnSetDataSource() As DataTable
        Set(ByVal Value As DataTable)
            ' Setting the flag before Rows.Clear keeps CurrentCellChanged and the edit handlers
            ' from firing while the rows are removed and added.
            blnBeginEditTF = True
            Try
                dgvGoods.Rows.Clear()
                aryDeleteRow.Clear()

                If Value IsNot Nothing Then
                    If Value.Rows.Count > 0 Then

                        Dim intRow As Integer = 0
                        For Each drItem As DataRow In Value.Rows

                            If (drItem("GoodsIdx") > 1) Or (drItem("GoodsIdx") = 0) Then
                                intRow = dgvGoods.Rows.Add(1)
                                With dgvGoods.Rows(intRow)
                                    For Each rsColumn As DataGridViewColumn In dgvGoods.Columns
                                        Select Case rsColumn.Name
                                            Case "GoodsCount"
                                                '수량
                                                .Cells(rsColumn.Name).Value = fnFormatComma(drItem(rsColumn.DataPropertyName), 2, False, False)
                                            Case "ReserveDate"
                                                .Cells(rsColumn.Name).Value = fnFormatDate(drItem(rsColumn.DataPropertyName))
                                            Case "GoodsPriceShowNon"
                                                If drItem("TaxDiv") = "A" Then
                                                    ' For TaxDiv "A" the stored show price is treated as
                                                    ' tax-inclusive and divided by 1.1, with no
                                                    ' decimals. For example, 11000 gives 10000.
                                                    .Cells(rsColumn.Name).Value = fnFormatComma(drItem("GoodsPriceShow") / 1.1, 0, False, False)
                                                Else
                                                    .Cells(rsColumn.Name).Value = fnFormatComma(drItem("GoodsPriceShow"), 2, False, False)
                                                End If
                                            Case "GoodsTax", "GoodsPriceSum"
                                                '부가세, 합계금액
                                                .Cells(rsColumn.Name).Value = fnFormatComma(drItem(rsColumn.DataPropertyName), 2, False, False)
                                            Case "GoodsPriceNon" 'GoodsPriceNon
                                                '미포함가
                                                .Cells(rsColumn.Name).Value = fnFormatComma(drItem("GoodsPrice") - drItem("GoodsTax"), 2, False, False)
                                            Case PointOrderTF.Name
                                                ' The boolean flag is shown as the mark "○" or "X".
                                                ' Later code in the count editor checks for the same
                                                ' "○" text.
                                                If drItem("PointOrderTF") Then
                                                    .Cells(rsColumn.Name).Value = "○"
                                                Else
                                                    .Cells(rsColumn.Name).Value = "X"
                                                End If
                                            Case Else
                                                ' Other columns are copied only when the source
                                                ' table has a column of the same DataPropertyName,
                                                ' so missing source columns leave the cell empty and
                                                ' raise no error.
                                                If Value.Columns.Contains(rsColumn.DataPropertyName) Then
                                                    .Cells(rsColumn.Name).Value = drItem(rsColumn.DataPropertyName)
                                                End If
                                        End Select
                                    Next
                                End With
                                intRow += 1
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
                FUNC_REPORT.fnErrorReport(strMeText, ex)
            Finally
                ' The flag is reset in Finally so that the grid handlers work again even when
                ' loading fails partway.
                blnBeginEditTF = False
            End Try

            ' Called after the load so that loaded rows get the same formatting, sums and colours
            ' as edited rows.
            fnUpdateMoney(False)
        End Set
    End Property
    Public Property fnSetReadOlnyGoodsStd() As Boolean
        Get
            Return GoodsStd.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            GoodsStd.ReadOnly = value
        End Set
    End Property
    Public Property fnSetReadOlnyUnitText() As Boolean
        Get
            Return UnitText.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            UnitText.ReadOnly = value
        End Set
    End Property

    Public ReadOnly Property fnSetDeleteRow() As ArrayList
        Get
            Return aryDeleteRow
        End Get

    End Property


    Public ReadOnly Property fnGetDGV() As VistaGrid
        Get
            Return dgvGoods
        End Get
    End Property

    ''' <summary>
    ''' The Integer total read back from txtTotPrice, which fnUpdateMoney fills.
    ''' </summary>
    Public ReadOnly Property fnGetTotPrice() As Integer
        Get
            Return txtTotPrice.fnMoneyValue
        End Get
    End Property


    Public Property fnGetGoodsCount() As Integer
        Get
            Return intGoodsCount
        End Get
        Set(ByVal value As Integer)
            intGoodsCount = value
        End Set
    End Property

    ''' <summary>
    ''' Walks every non-new row twice. The first pass normalizes cells and computes per-row amounts
    ''' and totals. The second pass colours rows. When blnSaveTF is true, non-numeric price cells
    ''' are also forced to 0 before the calculation, which fnDataVelidate uses before a save.
    ''' Exceptions are reported and end the walk where they occur.
    ''' </summary>
    Public Sub fnUpdateMoney(ByVal blnSaveTF As Boolean)
        Dim dblGoodsPrice As Double = 0
        Dim dblTotPrice As Double = 0
        Dim dblTotCount As Double = 0
        Dim dblGoodsTax As Double = 0
        Dim dblGoodsSum As Double = 0
        Dim strTaxDiv As String = "A"
        Dim intRowCount As Integer = 1
        Try
            For Each drItem As DataGridViewRow In dgvGoods.Rows
                If (drItem.IsNewRow = False) Then
                    dblGoodsPrice = 0
                    If blnSaveTF Then
                        If drItem.Cells("GoodsPriceShow").Value Is Nothing OrElse IsNumeric(drItem.Cells("GoodsPriceShow").Value) = False Then
                            drItem.Cells("GoodsPriceShow").Value = 0
                        End If
                        If drItem.Cells("GoodsCount").Value Is Nothing OrElse IsNumeric(drItem.Cells("GoodsCount").Value) = False Then
                            drItem.Cells("GoodsCount").Value = 0
                        End If
                    End If

                    ' Any count that is missing or non-numeric becomes 0, whatever blnSaveTF is,
                    ' so the later numeric work on GoodsCount does not fail on empty cells.
                    If drItem.Cells("GoodsCount").Value Is Nothing OrElse IsNumeric(fnGetNumber(drItem.Cells("GoodsCount").Value, False)) = False Then
                        drItem.Cells("GoodsCount").Value = 0
                    End If
                    If drItem.Cells("GoodsName").Value Is Nothing Then
                        drItem.Cells("GoodsName").Value = ""
                    End If
                    strTaxDiv = drItem.Cells("TaxDiv").Value
                    intRowCount += 1 'RowIndex + 1
                    ' Rows with an empty GoodsName keep their cells unformatted and add nothing to
                    ' the totals, but the second pass below still colours them.
                    If drItem.Cells("GoodsName").Value.ToString.Length > 0 Then
                        If IsNumeric(drItem.Cells(GoodsPriceShow.Index).Value) Then
                            ' A non-numeric price cell leaves dblGoodsPrice at the 0 set at the
                            ' top of the loop, and the cell is then rewritten as a formatted zero.
                            dblGoodsPrice = drItem.Cells(GoodsPriceShow.Index).Value
                        End If
                        drItem.Cells("GoodsPriceShow").Value = fnFormatComma(dblGoodsPrice, intUnderDotCount, False, False)

                        If drItem.Cells("GoodsCount").Value IsNot Nothing AndAlso IsNumeric(fnGetNumber(drItem.Cells("GoodsCount").Value, False)) Then
                            drItem.Cells("GoodsCount").Value = fnFormatComma(fnFormatInteger(drItem.Cells("GoodsCount").Value), intUnderDotCount, False, False)
                            ' Adds the formatted cell text, which VB converts back to a number, so
                            ' the total uses the count as it is displayed.
                            dblTotCount += drItem.Cells("GoodsCount").Value

                            ' Row sum equals price times count. For example, a price of 5500 with
                            ' a count of 2 gives 11000.
                            drItem.Cells("GoodsPriceSum").Value = fnFormatComma(dblGoodsPrice * fnFormatInteger(drItem.Cells("GoodsCount").Value), 2, False, False)
                            If drItem.Cells(TaxDiv.Index).Value = "A" Then
                                drItem.Cells(GoodsTax.Index).Value = fnFormatComma(fnFormatInteger(drItem.Cells("GoodsPriceSum").Value) / 11, 0, False, False)
                            Else
                                drItem.Cells(GoodsTax.Index).Value = 0
                            End If

                            drItem.Cells(GoodsPriceNon.Index).Value = fnFormatComma(fnFormatInteger(drItem.Cells(GoodsPriceSum.Index).Value) - fnFormatInteger(drItem.Cells(GoodsTax.Index).Value), 2, False, False)
                            dblTotPrice += fnFormatInteger(drItem.Cells("GoodsPriceSum").Value)
                        End If
                    End If
                End If
            Next
            ' The count total is formatted and converted back to a number before it is shown, so
            ' the displayed total matches the displayed row counts.
            txtTotCount.fnSetMoneyValue = fnFormatInteger(fnFormatComma(dblTotCount, 2, False, False))
            txtTotPrice.fnSetMoneyValue = dblTotPrice
            '금액 0 체크
            For Each drItem As DataGridViewRow In dgvGoods.Rows
                If drItem.IsNewRow = False Then
                    ' VB evaluates And before Or, so a row is coloured when the price column is
                    ' visible and the price is 0, or when the count is 0, whether or not the price
                    ' is visible.
                    If dgvGoods.Columns(GoodsPriceShow.Index).Visible And fnFormatInteger(drItem.Cells("GoodsPriceShow").Value) = 0 _
                        Or fnFormatInteger(drItem.Cells("GoodsCount").Value) = 0 Then
                        ' Only visible columns are recoloured. Hidden cells keep whatever colour
                        ' they had.
                        For rowIdx As Integer = 0 To dgvGoods.Columns.Count - 1 Step 1
                            If dgvGoods.Columns(rowIdx).Visible Then
                                drItem.Cells(rowIdx).Style.ForeColor = Color.OrangeRed
                            End If
                        Next
                    Else

                        For rowIdx As Integer = 0 To dgvGoods.Columns.Count - 1 Step 1
                            If dgvGoods.Columns(rowIdx).Visible Then
                                drItem.Cells(rowIdx).Style.ForeColor = Color.Black
                            End If
                        Next

                    End If
                End If
            Next
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(strMeText, ex)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Removes the row of the first selected cell only, even when several cells or rows are
    ''' selected. It refuses when nothing is selected, when the row is the new-row placeholder, or
    ''' when the row's GoodsName cell is read-only. When blnQustionTF is true, the user must confirm
    ''' first.
    ''' </summary>
    Public Sub fnRowDelete(Optional ByVal blnQustionTF As Boolean = True)
        If dgvGoods.SelectedCells.Count = 0 Then
            fnMessageBox(MessageType.Critical, "삭제할 상품을 선택하세요.")
        ElseIf (dgvGoods.Rows(dgvGoods.SelectedCells(0).RowIndex).IsNewRow) Then
            fnMessageBox(MessageType.Critical, "삭제할 상품을 선택하세요.")
        ElseIf (dgvGoods.Rows(dgvGoods.SelectedCells(0).RowIndex).Cells(GoodsName.Index).ReadOnly) Then
            fnMessageBox(MessageType.Critical, "삭제할 수 없는 상품입니다.")
        Else
            Try
                If blnQustionTF Then
                    If Not fnMessageBox(MessageType.Question, "선택한 상품을 삭제하시겠습니까?") Then Exit Sub
                End If

                ' Only rows with a non-null, non-DBNull, non-zero DetailIdx are recorded for
                ' deletion. Rows added in this session have no DetailIdx and are simply dropped.
                If (dgvGoods.Rows(dgvGoods.SelectedCells(0).RowIndex).Cells(DetailIdx.Index).Value IsNot Nothing) AndAlso (Not dgvGoods.Rows(dgvGoods.SelectedCells(0).RowIndex).Cells(DetailIdx.Index).Value Is System.DBNull.Value) AndAlso (dgvGoods.Rows(dgvGoods.SelectedCells(0).RowIndex).Cells(DetailIdx.Index).Value <> 0) Then
                    aryDeleteRow.Add(New MyCode("", dgvGoods.Rows(dgvGoods.SelectedCells(0).RowIndex).Cells(DetailIdx.Index).Value))
                End If
                ' The row is removed only after its DetailIdx has been read. Removing it first
                ' would make SelectedCells point at another row.
                dgvGoods.Rows.RemoveAt(dgvGoods.SelectedCells(0).RowIndex)
                fnUpdateMoney(False)
            Catch ex As Exception
                FUNC_REPORT.fnErrorReport(strMeText, ex)
            Finally

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Moves the cursor to an empty row rather than always adding one. It picks the first new-row
    ''' placeholder or the first row with an empty GoodsName, scanning top-down, and adds a row only
    ''' when neither exists.
    ''' </summary>
    Public Sub fnRowAdd()
        Try
            Dim intIdx As Integer = -1
            For Each drItem As DataGridViewRow In dgvGoods.Rows
                If drItem.IsNewRow Then
                    intIdx = drItem.Index
                    Exit For
                Else
                    If drItem.Cells(GoodsName.Index).Value Is Nothing OrElse drItem.Cells(GoodsName.Index).Value.ToString = "" Then
                        intIdx = drItem.Index
                        Exit For
                    End If

                End If
            Next

            If intIdx < 0 Then
                intIdx = dgvGoods.Rows.Add(1)
            End If
            If ReserveDate.Visible Then
                ' A row below another takes the reserve date of the row above it. The first row
                ' defaults to tomorrow. The cursor then starts on the date column if it is
                ' visible, otherwise on the name column.
                If intIdx > 0 Then
                    dgvGoods.Rows(intIdx).Cells(ReserveDate.Index).Value = dgvGoods.Rows(intIdx - 1).Cells(ReserveDate.Index).Value
                Else
                    dgvGoods.Rows(intIdx).Cells(ReserveDate.Index).Value = fnFormatDate(Now.AddDays(1))
                End If
                fnGridViewCellSelect(dgvGoods, ReserveDate.Index, intIdx)
            Else
                fnGridViewCellSelect(dgvGoods, GoodsName.Index, intIdx)

            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(strMeText, ex)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Inserts one blank row above the current row, with no date or goods defaults. Nothing happens
    ''' when no cell is current.
    ''' </summary>
    Public Sub fnRowInsert()
        If dgvGoods.CurrentCell IsNot Nothing Then
            Dim intIdx As Integer = dgvGoods.CurrentCell.RowIndex
            dgvGoods.Rows.Insert(intIdx, 1)
        End If
    End Sub
    ''' <summary>
    ''' Returns False only when the date is in the future, blnCloseCheckTF is set, and the user
    ''' declines to continue. Otherwise it normalizes the grid with fnUpdateMoney(True) and returns
    ''' True. dtpOrgDoDate does not affect the result.
    ''' </summary>
    Public Function fnDataVelidate(ByVal dtpOrgDoDate As Date, ByVal dtpDoDate As Date, ByVal blnCloseCheckTF As Boolean) As Boolean
        Dim blnResult As Boolean = False
        blnResult = True
        ' Both dates are compared as yyyy-MM-dd strings. In that fixed-width form, string order is
        ' the same as date order, and the time of day is ignored.
        If dtpDoDate.ToString("yyyy-MM-dd") > Now.ToString("yyyy-MM-dd") And blnCloseCheckTF Then
            '미래의 날짜 입니다.
            If Not fnMessageBox(MessageType.Question, "미래 날짜입니다. 계속하시겠습니까?") Then
                Return False
            End If
        End If
        fnUpdateMoney(True) '퇴장전에 입고기준으론 + - 와, 수량 0를 체크 

        Return blnResult

    End Function
    ''' <summary>
    ''' Sends the distinct goods of all visible rows to a stored procedure as a table-valued
    ''' parameter, together with the current member and each row's reserve date. For each returned
    ''' price row it then works out a price and writes the row's Process value into the grid.
    ''' </summary>
    Public Function fnPriceUpdate() As Integer
        Dim intCount As Integer = 0
        Dim intUpdateRow As Integer = 0
        Dim intPrice As Integer = 0
        Dim strPriceLevel As String = "A"
        Dim dtTarget As New DataTable
        With dtTarget.Columns
            .Add("GoodsIdx", GetType(System.Int32))
            .Add("TargetDate", GetType(System.DateTime))
            .Add("TargetInt", GetType(System.Int32))
            .Add("MemberIdx", GetType(System.Int32))
        End With
        ' The key (GoodsIdx, MemberIdx) lets Rows.Contains find goods already added, so each goods
        ' is sent once. The first row's reserve date wins for goods that repeat.
        dtTarget.PrimaryKey = New DataColumn() {dtTarget.Columns("GoodsIdx"), dtTarget.Columns("MemberIdx")}
        Dim drTarget As DataRow
        Try
            Me.Cursor = Cursors.WaitCursor
            For Each drDGV As DataGridViewRow In dgvGoods.Rows
                If drDGV.Cells(GoodsIdx.Index).Value IsNot Nothing _
                    AndAlso drDGV.Visible Then
                    If (drDGV.Cells(GoodsIdx.Index).Value > 0) Then
                        If Not dtTarget.Rows.Contains(New Object() {drDGV.Cells(GoodsIdx.Index).Value, VAR_MEMBER_Idx}) _
                            OrElse (dtTarget.Select("GoodsIdx=" & drDGV.Cells(GoodsIdx.Index).Value & " AND MemberIdx=" & VAR_MEMBER_Idx)).Length = 0 Then
                            drTarget = dtTarget.NewRow()
                            drTarget("GoodsIdx") = drDGV.Cells(GoodsIdx.Index).Value
                            drTarget("TargetDate") = drDGV.Cells(ReserveDate.Index).Value
                            ' TargetInt is the reserve date written as a yyyyMMdd integer. A row
                            ' whose ReserveDate cell is not a date makes CDate throw, and the
                            ' whole update goes to the Catch block.
                            drTarget("TargetInt") = CDate(drDGV.Cells(ReserveDate.Index).Value).ToString("yyyyMMdd")
                            drTarget("MemberIdx") = VAR_MEMBER_Idx
                            dtTarget.Rows.Add(drTarget)
                        End If
                    End If
                End If
            Next
            If dtTarget.Rows.Count > 0 Then
                dtDataTable = mdCommonFunction.fnGetExecProcSELECT(strMeText, "USP_Do_Bid_DetailTot_SELECT_FOR_UpdatePrice", New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlClient.SqlParameter("@GoodsIdxTB", dtTarget))
                Dim drPrice As DataRow()
                For Each drDGV As DataGridViewRow In dgvGoods.Rows
                    If drDGV.Cells(GoodsIdx.Index).Value IsNot Nothing _
                        AndAlso drDGV.Visible Then
                        If (drDGV.Cells(GoodsIdx.Index).Value > 0) Then

                            ' Every returned row that matches the goods and the current member is
                            ' applied in turn, so when several match, the last one decides the
                            ' Process cell.
                            drPrice = dtDataTable.Select("GoodsIdx=" & drDGV.Cells(GoodsIdx.Index).Value & " AND MemberIdx=" & VAR_MEMBER_Idx)
                            'latest Price
                            For Each foundRow In drPrice
                                With drDGV
                                    ' A member-specific price entry takes precedence. Otherwise
                                    ' the price column is chosen by PriceLevel "A" to "F". An
                                    ' unknown level leaves intPrice at the value from the previous
                                    ' row.
                                    If foundRow("PriceMemberDateIdx") > 0 Then
                                        intPrice = foundRow("PriceMember")
                                    Else
                                        Select Case foundRow("PriceLevel")
                                            Case "A"
                                                intPrice = foundRow("PriceBuy")
                                            Case "B"
                                                intPrice = foundRow("PriceSell")
                                            Case "C"
                                                intPrice = foundRow("PriceSchool")
                                            Case "D"
                                                intPrice = foundRow("PriceAgent")
                                            Case "E"
                                                intPrice = foundRow("PriceEtc")
                                            Case "F"
                                                intPrice = foundRow("PriceSpecial")
                                        End Select

                                        ' Adds the margin on top of the cost. For example, 9000
                                        ' with a MaginRate of 10 gives 9000 / 0.9 = 10000. The
                                        ' result is stored in an Integer, so fractions are
                                        ' rounded.
                                        intPrice = intPrice / (1 - (foundRow("MaginRate") / 100))
                                    End If

                                    If intPrice = 0 Then
                                        ' A zero price changes the returned row to "B" before it
                                        ' is copied, so such goods show "B" in the grid's Process
                                        ' column whatever the procedure returned.
                                        foundRow("Process") = "B" 'No Execute.
                                    End If
                                    .Cells(Process.Index).Value = foundRow("Process")

                                End With
                            Next

                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(strMeText, ex)
        Finally
            Me.Cursor = Cursors.Default

        End Try
        Return intCount
    End Function

    ''' <summary>
    ''' Clicking a row header switches the grid to full-row selection and selects that row. Clicking
    ''' a cell switches back to cell selection below, so fnRowDelete can work from either kind of
    ''' selection.
    ''' </summary>
    Private Sub dgvGoods_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvGoods.RowHeaderMouseClick
        dgvGoods.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        If e.RowIndex >= 0 Then
            dgvGoods.Rows(e.RowIndex).Selected = True
        End If
    End Sub
    Private Sub dgvGoods_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGoods.CellClick
        dgvGoods.SelectionMode = DataGridViewSelectionMode.CellSelect
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            dgvGoods.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
        End If
    End Sub

#Region "Control Key"

    Private Sub dgvGoods_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGoods.KeyDown
        If blnBeginEditTF Then Exit Sub
        If e.Control Then
            If e.KeyCode = Keys.I Then fnRowInsert()
            If e.KeyCode = Keys.A Then
                fnRowAdd()
            End If
            If e.KeyCode = Keys.D Then
                fnRowDelete()
            End If
        End If
        If e.KeyCode = Keys.Delete Then
            fnRowDelete()
        End If
    End Sub

    ''' <summary>
    ''' Announces the goods under the cursor through evChangeGoodsIdx whenever the current cell
    ''' moves onto a row with a GoodsIdx above 0 and a non-empty name cell.
    ''' </summary>
    Private Sub dgvGoods_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvGoods.CurrentCellChanged
        If blnBeginEditTF Then Exit Sub
        If dgvGoods.CurrentCell IsNot Nothing _
            AndAlso (dgvGoods.Rows(dgvGoods.CurrentCell.RowIndex).Cells("GoodsIdx").Value IsNot Nothing _
            And Not dgvGoods.Rows(dgvGoods.CurrentCell.RowIndex).Cells("GoodsIdx").Value Is System.DBNull.Value) Then '현재 Row 의 ItemIdx 추출
            If (dgvGoods.Rows(dgvGoods.CurrentCell.RowIndex).Cells("GoodsIdx").Value > 0) AndAlso (dgvGoods.Rows(dgvGoods.CurrentCell.RowIndex).Cells("GoodsName").Value IsNot Nothing) Then
                RaiseEvent evChangeGoodsIdx(Me, New MyCode(dgvGoods.Rows(dgvGoods.CurrentCell.RowIndex).Cells("GoodsName").Value.ToString, dgvGoods.Rows(dgvGoods.CurrentCell.RowIndex).Cells("GoodsIdx").Value))
            End If
        End If
    End Sub


    ''' <summary>
    ''' Remembers the goods name before editing starts, so CellEndEdit can put it back if the user
    ''' clears the name and then refuses deletion, or cancels the search.
    ''' </summary>
    Private Sub dgvGoods_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvGoods.CellBeginEdit
        If blnBeginEditTF Then Exit Sub
        Select Case e.ColumnIndex
            Case GoodsName.Index
                If dgvGoods.Rows(e.RowIndex).Cells("GoodsName").Value IsNot Nothing Then
                    strCurrentGoodsName = dgvGoods.Rows(e.RowIndex).Cells("GoodsName").Value.ToString
                Else
                    strCurrentGoodsName = ""
                End If
        End Select

    End Sub
    ''' <summary>
    ''' After any cell edit, this makes sure the row has a valid reserve date. It then handles name
    ''' and count edits, checks the order close time when dates are shown, and raises evChangeData,
    ''' except when the row was deleted.
    ''' </summary>
    Private Sub dgvPlace_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGoods.CellEndEdit
        If blnBeginEditTF Then Exit Sub

        If e.RowIndex < 0 Then Exit Sub
        Dim strGoodsName As String = ""
        Dim dtReserveDate As Date = Now
        Dim dblQty As Double = 0
        Try
            ' Tomorrow is the fallback date used when no row above has a valid date and the typed
            ' text cannot be parsed.
            dtReserveDate = Now.AddDays(1)

            Select Case e.ColumnIndex
                Case ReserveDate.Index
                    ' Takes the nearest valid date above the edited row as the base for day-only
                    ' input and as the fallback.
                    For rowIdx As Integer = e.RowIndex - 1 To 0 Step -1
                        If IsDate(dgvGoods.Rows(rowIdx).Cells(ReserveDate.Index).Value) Then
                            dtReserveDate = dgvGoods.Rows(rowIdx).Cells(ReserveDate.Index).Value
                            Exit For
                        End If
                    Next
                    With dgvGoods.Rows(e.RowIndex)
                        If .Cells(e.ColumnIndex).Value IsNot Nothing Then
                            ' Dots are replaced with dashes before parsing, so dotted and dashed
                            ' date forms are handled alike.
                            .Cells(e.ColumnIndex).Value = .Cells(e.ColumnIndex).Value.ToString.Replace(".", "-")


                            If IsDate(.Cells(e.ColumnIndex).Value.ToString) Then
                                dtReserveDate = fnFormatDate(.Cells(e.ColumnIndex).Value)

                            Else
                                ' Text that IsDate rejects is passed to fnGetDate. Its result
                                ' counts only if it is a date and compares after the fixed lower
                                ' bound in the code.
                                If IsDate(fnGetDate(.Cells(e.ColumnIndex).Value)) AndAlso fnGetDate(.Cells(e.ColumnIndex).Value) > "2000-01-01" Then
                                    dtReserveDate = fnFormatDate(fnGetDate(.Cells(e.ColumnIndex).Value))
                                Else
                                    If IsNumeric(.Cells(e.ColumnIndex).Value) Then
                                        ' A bare number from 1 to 31 is read as a day of the base
                                        ' date's month. For example, typing 15 gives the 15th of
                                        ' that month. A day the month lacks, such as 31 in a
                                        ' 30-day month, fails IsDate and keeps the base date.
                                        If ((.Cells(e.ColumnIndex).Value > 0) AndAlso (.Cells(e.ColumnIndex).Value < 32)) Then
                                            If IsDate(dtReserveDate.ToString("yyyy-MM-") & .Cells(e.ColumnIndex).Value.ToString) Then
                                                dtReserveDate = dtReserveDate.ToString("yyyy-MM-") & .Cells(e.ColumnIndex).Value.ToString
                                            End If
                                        End If
                                    End If

                                End If
                            End If

                        End If
                        ' The cell is always rewritten with a formatted date, so input that cannot
                        ' be parsed is replaced by the base date instead of being left as typed.
                        .Cells(e.ColumnIndex).Value = fnFormatDate(dtReserveDate)
                    End With
                Case Else
                    ' Editing any other column fills an empty reserve date from the nearest dated
                    ' row above, or from tomorrow.
                    If dgvGoods.Rows(e.RowIndex).Cells(ReserveDate.Index).Value Is Nothing Then
                        For rowIdx As Integer = e.RowIndex - 1 To 0 Step -1
                            If IsDate(dgvGoods.Rows(rowIdx).Cells(ReserveDate.Index).Value) Then
                                dtReserveDate = dgvGoods.Rows(rowIdx).Cells(ReserveDate.Index).Value
                                Exit For
                            End If
                        Next
                        dgvGoods.Rows(e.RowIndex).Cells(ReserveDate.Index).Value = fnFormatDate(dtReserveDate)
                    End If

            End Select

            Select Case e.ColumnIndex
                Case GoodsName.Index
                    With dgvGoods.Rows(e.RowIndex)
                        If .Cells("GoodsIdx").Value Is Nothing _
                            OrElse .Cells("GoodsIdx").Value Is System.DBNull.Value Then
                            ' A missing GoodsIdx becomes 0, so the numeric comparisons with
                            ' GoodsIdx below do not fail on Nothing or DBNull.
                            .Cells("GoodsIdx").Value = 0
                        End If

                        If .Cells(e.ColumnIndex).Value IsNot Nothing _
                        AndAlso Not .Cells(e.ColumnIndex).Value Is System.DBNull.Value Then
                            strGoodsName = .Cells(e.ColumnIndex).Value
                        End If


                        ' Clearing the name of an existing row asks whether to delete it. If the
                        ' user refuses, a row that was linked to goods gets its old name back. An
                        ' unlinked row stays blank.
                        If strGoodsName.Length = 0 Then
                            If Not dgvGoods.Rows(e.RowIndex).IsNewRow Then
                                If fnMessageBox(MessageType.Question, "삭제하시겠습니까?") Then
                                    If (.Cells(DetailIdx.Index).Value IsNot Nothing) AndAlso (Not .Cells(DetailIdx.Index).Value Is System.DBNull.Value) AndAlso (.Cells(DetailIdx.Index).Value <> 0) Then
                                        aryDeleteRow.Add(New MyCode("", .Cells(DetailIdx.Index).Value))
                                    End If
                                    dgvGoods.Rows.RemoveAt(e.RowIndex)
                                    fnUpdateMoney(False)
                                    RaiseEvent evChangeData()
                                    ' Leaving here skips the close-time check and the final
                                    ' evChangeData, which was already raised above.
                                    Exit Sub
                                Else
                                    If strCurrentGoodsName.Length > 0 And .Cells("GoodsIdx").Value > 0 Then
                                        .Cells("GoodsName").Value = strCurrentGoodsName
                                    End If
                                End If
                            End If
                        Else
                            If IsDate(dgvGoods.Rows(e.RowIndex).Cells(ReserveDate.Index).Value) Then
                                dtReserveDate = dgvGoods.Rows(e.RowIndex).Cells(ReserveDate.Index).Value
                            End If
                            ' A typed name opens the goods search. On OK, two Tab keystrokes move
                            ' the cursor past the next two columns.
                            If fnGetGoodsIdx(dgvGoods.Rows(e.RowIndex), strGoodsName, dtReserveDate) Then
                                System.Windows.Forms.SendKeys.Send("{TAB}")
                                System.Windows.Forms.SendKeys.Send("{TAB}")
                            Else
                                ' On cancel, a row already linked to goods keeps its previous
                                ' name. Otherwise the goods fields are reset to empty defaults
                                ' with TaxDiv "A", and the totals are recomputed.
                                If (strCurrentGoodsName.Length > 0 And .Cells("GoodsIdx").Value > 0) Then
                                    .Cells("GoodsName").Value = strCurrentGoodsName
                                Else
                                    .Cells("GoodsIdx").Value = 0
                                    .Cells("GoodsName").Value = ""
                                    .Cells("GoodsDiv").Value = "A"
                                    .Cells("UnitText").Value = ""
                                    .Cells(Nation.Index).Value = ""
                                    .Cells(GoodsPriceShow.Index).Value = 0
                                    .Cells(GoodsPriceShowNon.Index).Value = 0
                                    .Cells("TaxDiv").Value = "A"

                                End If
                                fnUpdateMoney(False)
                            End If
                        End If
                    End With
                Case GoodsCount.Index
                    With dgvGoods.Rows(e.RowIndex)

                        If .Cells(e.ColumnIndex).Value Is Nothing Then
                            .Cells(e.ColumnIndex).Value = 0
                        End If
                        If .Cells(GoodsIdx.Index).Value Is Nothing Then
                            .Cells(GoodsIdx.Index).Value = 0
                        End If

                        ' A blank point mark defaults to "○", so rows typed by hand without a
                        ' goods link are never warned about fractional counts.
                        If .Cells(PointOrderTF.Index).Value Is Nothing Then .Cells(PointOrderTF.Index).Value = "○"
                        .Cells(e.ColumnIndex).Value = fnFormatInteger(.Cells(e.ColumnIndex).Value)
                        ' Warns only when the row is linked to goods not marked "○" and the count
                        ' is not whole. For example, 1.5 differs from CInt(1.5) = 2. The value is
                        ' kept either way.
                        If .Cells(GoodsIdx.Index).Value > 0 _
                            AndAlso .Cells(PointOrderTF.Index).Value.ToString <> "○" AndAlso fnFormatInteger(.Cells(GoodsCount.Index).Value) <> CInt(fnFormatInteger(.Cells(GoodsCount.Index).Value)) _
                            Then
                            fnMessageBox(MessageType.Critical, "소수점 발주가 불가능한 상품입니다. 수량을 확인하세요.")
                        End If

                        fnUpdateMoney(False)

                    End With

            End Select
            ' The close-time check runs only when the date column is shown and the edit touched
            ' the name or the date, because only those two can change the goods or its reserve
            ' date.
            If ReserveDate.Visible Then


                Select Case e.ColumnIndex
                    Case GoodsName.Index, ReserveDate.Index
                        With dgvGoods.Rows(e.RowIndex)
                            If .Cells(GoodsIdx.Index).Value Is Nothing _
                                OrElse .Cells(GoodsIdx.Index).Value Is System.DBNull.Value Then
                                .Cells(GoodsIdx.Index).Value = 0
                            End If

                            If .Cells(OrderDDay.Index).Value Is Nothing _
                                OrElse .Cells(OrderDDay.Index).Value Is System.DBNull.Value Then
                                ' Missing OrderDDay and OrderDTime become 0, so that the CInt
                                ' conversions below do not fail.
                                .Cells(OrderDDay.Index).Value = 0
                            End If


                            If .Cells(OrderDTime.Index).Value Is Nothing _
                                OrElse .Cells(OrderDTime.Index).Value Is System.DBNull.Value Then
                                .Cells(OrderDTime.Index).Value = 0
                            End If
                            If (.Cells(GoodsIdx.Index).Value > 0) Then '소모품 제외
                                If IsDate(.Cells(ReserveDate.Index).Value) Then
                                    ' fnGetCloseTime returns -1 to -4 for a reserve date on a
                                    ' Saturday, a Sunday, a holiday, or past the order deadline.
                                    ' Each code shows its own warning. Any other value passes
                                    ' silently, and the date is kept either way.
                                    Select Case fnGetCloseTime(CInt(.Cells(OrderDDay.Index).Value), CInt(.Cells(OrderDTime.Index).Value), .Cells(ReserveDate.Index).Value, Now)
                                        Case -1 : fnMessageBox(MessageType.Critical, "토요일은 발주가 불가능합니다. 입고일을 확인하세요")
                                        Case -2 : fnMessageBox(MessageType.Critical, "일요일은 발주가 불가능합니다. 입고일을 확인하세요")
                                        Case -3 : fnMessageBox(MessageType.Critical, "휴일은 발주가 불가능합니다. 입고일을 확인하세요")
                                        Case -4 : fnMessageBox(MessageType.Critical, "마감일이 지나간 날짜입니다. 입고일을 확인하세요")
                                    End Select
                                End If
                            End If
                        End With
                End Select
            End If
            RaiseEvent evChangeData()
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(strMeText, ex)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Opens the goods search with the typed name, the target date and the shared close-time
    ''' settings. On OK it copies the chosen goods into drItem, announces it, recomputes the totals
    ''' and returns True. Cancel or an error returns False and leaves the row unchanged.
    ''' </summary>
    Private Function fnGetGoodsIdx(ByVal drItem As DataGridViewRow, ByVal strGoodsName As String, ByVal dtTargetDate As Date) As Boolean
        Dim blnResult As Boolean = False
        Dim dblPrice As Double = 0
        Dim dblPriceMargin As Double = 0
        Dim strErrVar As String = "" 'Errer Variable
        Try
            ' strErrVar records how far the method got (A, B, C) together with its inputs, so an
            ' error report shows whether the dialog construction, the dialog itself, or copying
            ' the result failed.
            strErrVar = "A:" & strGoodsName & "/" & dtTargetDate.ToString & "/" & intGoodsCount.ToString & "/" & strGroupDiv.ToString & "/" & dtTargetDate.ToString
            Using frmSearch As New frmGoodsSearch(strGoodsName, dtTargetDate, intGoodsCount, strGroupDiv, _
                                        blnJobSatTF, blnJobSunTF, blnOrderSatTF, blnOrderSunTF, _
                                        blnOrderAfterTF, dtHoliday, dtOrderCloseTime)
            strErrVar = "B:" & strGoodsName & "/" & dtTargetDate.ToString & "/" & intGoodsCount.ToString & "/" & strGroupDiv.ToString & "/" & dtTargetDate.ToString
            If frmSearch.ShowDialog() = Windows.Forms.DialogResult.OK Then
                strErrVar = "C:" & strGoodsName & "/" & dtTargetDate.ToString & "/" & intGoodsCount.ToString & "/" & strGroupDiv.ToString & "/" & dtTargetDate.ToString
                With drItem
                    .Cells("GoodsIdx").Value = frmSearch.fnGetGoodsIdx()
                    .Cells(GoodsCompany.Index).Value = frmSearch.fnGetDataRow("GoodsCompany").ToString
                    .Cells("GoodsName").Value = frmSearch.fnGetGoodsName()
                    .Cells("GoodsStd").Value = frmSearch.fnGetDataRow("GoodsStd")
                    .Cells("UnitText").Value = frmSearch.fnGetDataRow("UnitText")
                    .Cells("GoodsInfo").Value = frmSearch.fnGetDataRow("GoodsInfo")
                    .Cells(Nation.Index).Value = frmSearch.fnGetDataRow("Nation")
                    ' An existing count is kept when the goods is replaced. Only an empty count
                    ' becomes 0.
                    If (.Cells("GoodsCount").Value Is Nothing) Or (.Cells("GoodsCount").Value Is System.DBNull.Value) Then .Cells("GoodsCount").Value = 0
                    .Cells(GoodsPriceShow.Index).Value = frmSearch.fnGetDataRow("PriceShow")
                    .Cells("TaxDiv").Value = frmSearch.fnGetDataRow("TaxDiv")

                    If frmSearch.fnGetDataRow("TaxDiv") = "A" Then
                        ' The tax-inclusive split used by fnSetDataSource is applied here too: for
                        ' TaxDiv "A", a show price of 11000 gives 10000 without tax.
                        .Cells(GoodsPriceShowNon.Index).Value = fnFormatComma(frmSearch.fnGetDataRow("PriceShow") / 1.1, 0, False, False)
                    Else
                        .Cells(GoodsPriceShowNon.Index).Value = fnFormatComma(frmSearch.fnGetDataRow("PriceShow"), 2, False, False)
                    End If

                    .Cells(OrderDDay.Index).Value = frmSearch.fnGetDataRow("OrderDDay")
                    .Cells(OrderDTime.Index).Value = frmSearch.fnGetDataRow("OrderDTime")
                    If frmSearch.fnGetDataRow("PointOrderTF") Then
                        .Cells(PointOrderTF.Index).Value = "○"
                    Else
                        .Cells(PointOrderTF.Index).Value = "X"
                    End If
                    ' The memo is cleared because it belonged to the goods that was replaced.
                    .Cells("DetailMemo").Value = ""

                    'NewFeed
                    If (.Cells(ReserveDate.Index).Value Is Nothing) OrElse (.Cells(ReserveDate.Index).Value.ToString.Length = 0) Then
                        If drItem.Index = 0 Then
                            .Cells(ReserveDate.Index).Value = fnFormatDate(Now.AddDays(1))
                        Else
                            If IsDate(dgvGoods.Rows(drItem.Index - 1).Cells(ReserveDate.Index).Value) Then
                                .Cells(ReserveDate.Index).Value = fnFormatDate(dgvGoods.Rows(drItem.Index - 1).Cells(ReserveDate.Index).Value)
                            End If
                        End If
                    End If


                    dblPrice = frmSearch.fnGetDataRow("PriceShow")

                    RaiseEvent evChangeGoodsIdx(Me, New MyCode(frmSearch.fnGetGoodsName, frmSearch.fnGetGoodsIdx))
                End With
                fnUpdateMoney(False)
                blnResult = True
            End If
            End Using
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(strMeText, ex, strErrVar)
        Finally

        End Try
        Return blnResult
    End Function
#End Region


    ''' <summary>
    ''' evChangeData is raised whether or not fnRowDelete removed a row, including when the user
    ''' declined or nothing was selected.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        fnRowDelete()
        RaiseEvent evChangeData()
    End Sub
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        fnRowAdd()
    End Sub

    ''' <summary>
    ''' Opens the goods search in multi-select mode and appends one new grid row for each ticked
    ''' result. All the new rows share one reserve date: that of the last row in the grid that has a
    ''' valid date, or tomorrow if no row has one.
    ''' </summary>
    Private Sub btnAddAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddAll.Click
        Dim intRowIdx As Integer = 0

        Dim intQty As Integer = 0
        Dim dtTargetDate As Date = Now.AddDays(1)
        Dim strErrVar As String = ""
        Try
            ' The loop does not stop at the first match, so a later dated row overrides an earlier
            ' one.
            For Each drItem As DataGridViewRow In dgvGoods.Rows
                If Not drItem.IsNewRow Then
                    If IsDate(drItem.Cells(ReserveDate.Index).Value) Then
                        dtTargetDate = drItem.Cells(ReserveDate.Index).Value
                    End If
                End If
            Next
            strErrVar = "A:" & dtTargetDate.ToString & "/" & intGoodsCount.ToString & "/" & strGroupDiv.ToString & "/" & dtTargetDate.ToString
            Using sfrmSearch As New frmGoodsSearch("", dtTargetDate, intGoodsCount, strGroupDiv, _
                                                 blnJobSatTF, blnJobSunTF, blnOrderSatTF, blnOrderSunTF, _
                                                 blnOrderAfterTF, dtHoliday, dtOrderCloseTime)
            strErrVar = "B:" & dtTargetDate.ToString & "/" & intGoodsCount.ToString & "/" & strGroupDiv.ToString & "/" & dtTargetDate.ToString
            ' Showing the SelectTF column is what lets the user tick several goods in the dialog.
            sfrmSearch.SelectTF.Visible = True

            If sfrmSearch.ShowDialog() = Windows.Forms.DialogResult.OK Then
                strErrVar = "C:" & dtTargetDate.ToString & "/" & intGoodsCount.ToString & "/" & strGroupDiv.ToString & "/" & dtTargetDate.ToString
                For Each drSFIRM As DataGridViewRow In sfrmSearch.fnGetDataGrid.Rows
                    ' Only ticked rows are copied, in the dialog's row order. Every pick is added
                    ' as a new row, even when the same goods is already in the grid.
                    If drSFIRM.Cells("SelectTF").Value Then
                        intRowIdx = dgvGoods.Rows.Add(1)
                        With dgvGoods.Rows(intRowIdx)
                            .Cells("GoodsIdx").Value = drSFIRM.Cells("GoodsIdx").Value

                            .Cells(GoodsCompany.Index).Value = drSFIRM.Cells("GoodsCompany").Value.ToString
                            .Cells("GoodsName").Value = drSFIRM.Cells("GoodsName").Value.ToString
                            .Cells("GoodsStd").Value = drSFIRM.Cells("GoodsStd").Value.ToString
                            .Cells("UnitText").Value = drSFIRM.Cells("UnitText").Value.ToString
                            .Cells("GoodsInfo").Value = drSFIRM.Cells("GoodsInfo").Value.ToString
                            ' Each row here is freshly added, so its count is always empty and is
                            ' set to 0 here.
                            If (.Cells("GoodsCount").Value Is Nothing) Or (.Cells("GoodsCount").Value Is System.DBNull.Value) Then .Cells("GoodsCount").Value = 0
                            .Cells(GoodsPriceShow.Index).Value = drSFIRM.Cells("PriceShow").Value.ToString
                            .Cells("TaxDiv").Value = drSFIRM.Cells("TaxDiv").Value.ToString

                            .Cells(OrderDDay.Index).Value = drSFIRM.Cells("OrderDDay").Value.ToString
                            .Cells(OrderDTime.Index).Value = drSFIRM.Cells("OrderDTime").Value.ToString

                            .Cells("DetailMemo").Value = ""
                            If drSFIRM.Cells("PointOrderTF").Value Then
                                .Cells(PointOrderTF.Index).Value = "○"
                            Else
                                .Cells(PointOrderTF.Index).Value = "X"
                            End If


                            If (.Cells(ReserveDate.Index).Value Is Nothing) OrElse (.Cells(ReserveDate.Index).Value.ToString.Length = 0) Then
                                .Cells(ReserveDate.Index).Value = fnFormatDate(dtTargetDate)

                            End If
                        End With
                    End If
                Next
            End If
            End Using
            ' Totals are recomputed once after all the picks are added, and also after a cancelled
            ' dialog.
            fnUpdateMoney(False)
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(strMeText, ex, strErrVar)
        Finally

        End Try
    End Sub

End Class
