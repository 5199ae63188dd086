' Goods picker dialog used when placing an order: the user enters keyword filters, fnUpdateList
' runs one of two search procedures and fills dgvGoods, and moving the current cell caches the
' chosen goods' index, name, price, row and image names in fields that the public fnGet functions
' return after the dialog closes with OK. OK, a double click and Enter in the grid all go through
' fnDataVelidate, which checks the selection and the order-closing rules the constructor stores.
' Images load lazily: Timer2 notices a new selection and starts BackgroundWorker1 to refresh
' locally cached files, and the completion handler shows them only if the selection has not moved
' on. The three picture boxes also accept pasted or browsed images, which fnSaveImage records
' through a stored procedure and uploads.
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data
Imports System.IO
Imports Quariza
Public Class frmGoodsSearch
    Inherits frm1ShowDialogParent


    Dim intGoodsIdx As Integer = 0          '상품주문서의 상품Idx
    ''' <summary>
    ''' Goods index whose images were last refreshed by the worker, or which had no image names;
    ''' Timer2 compares it with intGoodsIdx to decide whether a new load is needed.
    ''' </summary>
    Dim intGoodsIdxTimer As Integer = 0
    ''' <summary>
    ''' PriceShow of the current row, returned by fnGetPrice.
    ''' </summary>
    Dim intPriceShow As Integer = 0
    Dim strGoodsName As String = ""
    Dim codeItem As Quariza.MyCode           '단가에서 선택시 리턴할 상품정보
    Dim drMemberInfo As Quariza.MyCode

    ''' <summary>
    ''' Target date passed in by the caller; frmLoad_Load copies it into dtpDate, which the search
    ''' and the close-time checks read.
    ''' </summary>
    Dim dtTargetDate As DateTime = Now()
    ''' <summary>
    ''' Total goods count from the caller; above 10000 a search must have at least one criterion
    ''' (see fnUpdateList).
    ''' </summary>
    Dim intAllGoodsCount As Integer = 10000
    ''' <summary>
    ''' Grid row that was current at the last cell change, returned by fnGetGoodsInfo.
    ''' </summary>
    Dim dgvRow As DataGridViewRow

    Dim strGroupDiv As String = "A"
    ''' <summary>
    ''' Edit time of the current goods; a cached image file older than this is downloaded again.
    ''' </summary>
    Dim dtEditDate As Date


    ''' <summary>
    ''' Image names of the current row for slots 1 to 3; an empty name means the slot has no picture
    ''' and its box is cleared at once.
    ''' </summary>
    Dim strImage1 As String = ""
    Dim strImage2 As String = ""
    Dim strImage3 As String = ""

    Dim strImage1Path As String = ""
    Dim strImage2Path As String = ""
    Dim strImage3Path As String = ""

    Dim dtCellChagngeDate As Date = Now()

    ''' <summary>
    ''' Validates the criteria, turns the five keyword boxes into comma lists without empty terms or
    ''' duplicates, runs the search procedure, derives display columns for each row and binds the
    ''' result to dgvGoods. Returns at once until frmLoad_Load has finished, so calls made before
    ''' the form is loaded do nothing.
    ''' </summary>
    Private Sub fnUpdateList()
        If Not blnFormLoadComplete Then Return

        Dim strKeyword As String = ""
        Dim strCompanyKeyword As String = ""
        Dim strKeywordExept As String = ""
        Dim Keyword2 As String = ""
        Dim KeywordSynonym As String = ""

        Dim dtTimeCheck As New DF_TESTER
        Dim strSQL As String = ""
        Dim strSQLP As String = ""

        Try

            ' With more than 10000 goods a search needs some criterion: a company, main or second
            ' keyword, a goods group other than 0, or a non-empty group division; otherwise a
            ' warning appears and focus goes to the company box. Smaller catalogues only ask for
            ' confirmation when all three text boxes are empty.
            If intAllGoodsCount > 10000 Then ' 약 7만건
                If txtCompanyKeyword.Text.Length = 0 And txtKeyword.Text.Length = 0 And txtKeyword2.Text.Length = 0 And DF.fnComboData(cboGoodsGroupIdx, 0) = 0 And DF.fnComboData(cboGroupDiv, 0).Length = 0 Then
                    MsgBox("최소 하나 이상의 검색어를 입력하여 주세요.", MsgBoxStyle.Exclamation)
                    txtCompanyKeyword.Focus()
                    Return
                End If
            Else
                If txtCompanyKeyword.Text.Length = 0 And txtKeyword.Text.Length = 0 And txtKeyword2.Text.Length = 0 Then
                    If fnMessageBox(Quariza.DF.MessageType.Message, "검색 조건없이 검색하시겠습니까?" & vbCrLf & "검색시 시간이 오래걸릴수 있습니다.") = False Then Return
                End If
            End If

            ' Spaces and slashes become commas so any of them separates terms; "onion / garlic"
            ' becomes "onion,,,garlic" before the cleanup loops below.
            txtKeyword.Text = txtKeyword.Text.Replace(" ", ",").Replace("/", ",")
            txtCompanyKeyword.Text = txtCompanyKeyword.Text.Replace(" ", ",").Replace("/", ",")
            txtKeywordExept.Text = txtKeywordExept.Text.Replace(" ", ",").Replace("/", ",")
            txtKeyword2.Text = txtKeyword2.Text.Replace(" ", ",").Replace("/", ",")
            txtKeywordSynonym.Text = txtKeywordSynonym.Text.Replace(" ", ",").Replace("/", ",")

            ' Only the main keyword passes through fnGetSynonymKeyword, and it does so before
            ' duplicate removal so that output is cleaned too.
            txtKeyword.Text = fnGetSynonymKeyword(txtKeyword.Text)

            Cursor = Cursors.WaitCursor

            ' Each loop keeps the first occurrence of every term. The list starts as the empty
            ' string, whose split yields one empty entry, so an empty term always counts as
            ' already present and is dropped: "onion,,,garlic,onion" becomes "onion,garlic".
            For Each tStr As String In txtKeyword.Text.Split(","c)
                If strKeyword.Split(","c).Contains(tStr) = False Then strKeyword &= tStr & ","
            Next
            strKeyword = strKeyword.TrimEnd(","c)

            For Each tStr As String In txtCompanyKeyword.Text.Split(","c)
                If strCompanyKeyword.Split(","c).Contains(tStr) = False Then strCompanyKeyword &= tStr & ","
            Next
            strCompanyKeyword = strCompanyKeyword.TrimEnd(","c)

            For Each tStr As String In txtKeywordExept.Text.Split(","c)
                If strKeywordExept.Split(","c).Contains(tStr) = False Then strKeywordExept &= tStr & ","
            Next
            strKeywordExept = strKeywordExept.TrimEnd(","c)

            For Each tStr As String In txtKeyword2.Text.Split(","c)
                If Keyword2.Split(","c).Contains(tStr) = False Then Keyword2 &= tStr & ","
            Next
            Keyword2 = Keyword2.TrimEnd(","c)

            For Each tStr As String In txtKeywordSynonym.Text.Split(","c)
                If KeywordSynonym.Split(","c).Contains(tStr) = False Then KeywordSynonym &= tStr & ","
            Next
            KeywordSynonym = KeywordSynonym.TrimEnd(","c)

            ' The cleaned lists are written back so the boxes show exactly what is sent to the
            ' database.
            txtKeyword.Text = strKeyword.TrimEnd(","c)
            txtCompanyKeyword.Text = strCompanyKeyword
            txtKeywordExept.Text = strKeywordExept
            txtKeyword2.Text = Keyword2
            txtKeywordSynonym.Text = KeywordSynonym

            ' Selection is cleared until a row of the new result becomes current again.
            intGoodsIdx = 0
            strGoodsName = ""

            txtKeyword.Text = strKeyword
            txtCompanyKeyword.Text = strCompanyKeyword
            txtKeywordExept.Text = strKeywordExept

            ' A non-empty main keyword selects OrderSearch1, otherwise OrderSearch2; both receive
            ' the same parameter set.
            If txtKeyword.Text.Length > 0 Then
                strSQLP = "USP_Goods_SELECT_FOR_OrderSearch1"
            Else
                strSQLP = "USP_Goods_SELECT_FOR_OrderSearch2"
            End If

            ' @Process is empty when chkProcessTF is checked and "A" otherwise; group index and
            ' division come from the combos, whose head entries carry 0 and an empty value.
            dtDataTable = fnGetExecProcSELECT(Text, strSQLP, _
                {New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                 New SqlClient.SqlParameter("@Keyword", strKeyword), _
                 New SqlClient.SqlParameter("@CompanyKeyword", strCompanyKeyword), _
                 New SqlClient.SqlParameter("@KeywordExept", strKeywordExept), _
                 New SqlClient.SqlParameter("@MemberIdxOut", VAR_MEMBER_Idx), _
                 New SqlClient.SqlParameter("@Process", IIf(chkProcessTF.Checked, "", "A")), _
                 New SqlClient.SqlParameter("@TargetDate", dtpDate.Value), _
                 New SqlClient.SqlParameter("@Keyword2", Keyword2), _
                 New SqlClient.SqlParameter("@GoodsGroupIdx", DF.fnComboData(cboGoodsGroupIdx, 0)), _
                 New SqlClient.SqlParameter("@GroupDiv", DF.fnComboData(cboGroupDiv, 0)), _
                 New SqlClient.SqlParameter("@KeywordSynonym", KeywordSynonym) _
                 })
            dtTimeCheck.fnSetPoint("db 완료")

            For Each dRow As DataRow In dtDataTable.Rows

                ' Derived columns per row start with PriceDate, formatted from DateIdx.
                dRow("PriceDate") = Quariza.DF.fnFormatDate(Quariza.DF.fnGetDate(dRow("DateIdx")))


                ' LastPriceString is slash-separated, with the price in part 1 and the date in
                ' part 2; only a date after 2000-01-01 counts as a real last price. A value with
                ' fewer than three parts throws, the Catch reports it and the grid is not rebound.
                If dRow("LastPriceString").ToString.Split("/"c)(2) > CDate("2000-01-01") Then
                    dRow("LastPrice") = Quariza.DF.fnFormatInteger(dRow("LastPriceString").ToString.Split("/"c)(1))
                    dRow("LastDate") = Quariza.DF.fnFormatDate(dRow("LastPriceString").ToString.Split("/"c)(2))
                    ' When PriceLastTF is set, the last price replaces PriceShow, so both the sort
                    ' and the price returned by fnGetPrice use it.
                    If dRow("PriceLastTF") = True Then
                        dRow("PriceShow") = Quariza.DF.fnFormatInteger(dRow("LastPriceString").ToString.Split("/"c)(1))
                    End If
                Else
                    dRow("LastPrice") = 0
                    dRow("LastDate") = ""
                End If

                ' For TaxDiv "A" the net price is PriceShow divided by 1.1, rounded by CInt to the
                ' nearest integer with ties to even: 11000 gives 10000 and 1000 gives 909. Other
                ' tax kinds copy the price unchanged.
                If dRow("TaxDiv") = "A" Then
                    dRow("PriceShowNon") = CInt(dRow("PriceShow") / 1.1)
                Else
                    dRow("PriceShowNon") = CInt(dRow("PriceShow"))
                End If
                dRow("PriceShow") = CInt(dRow("PriceShow"))
                ' A negative fnGetCloseTime result (the codes fnDataVelidate handles) gives the
                ' row an OrangeRed CloseColor, the column the constructor registered with the
                ' grid's colour rules together with GoodsName.
                If fnGetCloseTime(dRow("OrderDDay"), dRow("OrderDTime"), dtpDate.Value, Now) < 0 Then dRow("CloseColor") = Color.OrangeRed.ToArgb
            Next
            ' Binding comes after every derived column is filled, so the grid shows only finished
            ' rows.
            dgvGoods.DataSource = dtDataTable
            dtTimeCheck.fnSetPoint("체우기 완료1")


            ' Rows are ordered by PriceShow before a cell is selected.
            dgvGoods.fnSortByColumnIndex(PriceShow.Index, False, True)
            dtTimeCheck.fnSetPoint("정렬")
            dtTimeCheck.fnSetPoint("체우기 완료2")

            ' With rows present, OK becomes the accept button and focus moves to the grid; with
            ' none, focus returns to the keyword box for retyping.
            If dgvGoods.Rows.Count > 0 Then
                Me.AcceptButton = btnOK
                DF.fnGridViewCellSelect(dgvGoods, 0, 0)
                dgvGoods.Focus()
                Me.AcceptButton = btnOK
            Else
                txtKeyword.Focus()

            End If
        Catch ex As Exception
            Call fnErrorReport(Text, ex)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Returns False, after telling the user why, when the dialog may not close with OK. When the
    ''' SelectTF checkbox column is visible, all checked rows are validated; otherwise only the
    ''' single goods held in intGoodsIdx and codeItem. Close-time rules apply only when
    ''' dtOrderCloseTime is non-empty.
    ''' </summary>
    Private Function fnDataVelidate() As Boolean
        Dim blnRtn As Boolean = True

        '묶음 발주시에는
        If SelectTF.Visible = True Then
            '선택된 상품이 없으면 에러
            Dim isCheck As Boolean = False
            ' At least one row must be checked.
            For Each dgvr As DataGridViewRow In dgvGoods.Rows
                If dgvr.Cells(SelectTF.Index).Value = True Then
                    isCheck = True
                    Exit For
                End If
            Next
            If isCheck = False Then
                fnMessageBox(DF.MessageType.Information, "상품을 체크하세요.")
                Return False
            End If

            If dtOrderCloseTime.Length > 0 Then
                ' Checked rows are tested in grid order. Codes -1 to -3 always fail; -4 fails only
                ' when blnOrderAfterTF is False, otherwise the user is warned that approval is
                ' needed and the result stays True.
                For Each dgvr As DataGridViewRow In dgvGoods.Rows
                    If dgvr.Cells(SelectTF.Index).Value = True Then
                        Select Case fnGetCloseTime(dgvr.Cells(OrderDDay.Index).Value, dgvr.Cells(OrderDTime.Index).Value, dtpDate.Value, Now)
                            Case -1 '토요일 인경우
                                blnRtn = False
                                fnMessageBox(DF.MessageType.Information, "토요일은 발주가 불가능합니다. 입고일을 확인하세요")
                            Case -2 '일요일 인경우
                                blnRtn = False
                                fnMessageBox(DF.MessageType.Information, "일요일은 발주가 불가능합니다. 입고일을 확인하세요")
                            Case -3 '휴일 인경우
                                blnRtn = False
                                fnMessageBox(DF.MessageType.Information, "휴일은 발주가 불가능합니다. 입고일을 확인하세요")
                            Case -4 '마감시간 지난 경우
                                If blnOrderAfterTF = False Then
                                    fnMessageBox(DF.MessageType.Information, "마감일이 지나간 날짜입니다. 입고일을 확인하세요")
                                    blnRtn = False
                                Else
                                    fnMessageBox(DF.MessageType.Information, "마감일이 지나간 날짜입니다. 관리자 승인후 등록됩니다.")
                                End If
                        End Select
                        ' The first failing row is selected in its GoodsName cell and checking
                        ' stops, so the user sees one message and the row it concerns.
                        If blnRtn = False Then
                            DF.fnGridViewCellSelect(dgvGoods, dgvr.Cells(GoodsName.Index))
                            Exit For
                        End If
                    End If
                Next
            End If

        Else
            '단품 발주 관련 체크
            If intGoodsIdx = 0 Then
                fnMessageBox(DF.MessageType.Information, "상품을 선택하세요.")
                Return False
            End If

            If dtOrderCloseTime.Length > 0 Then
                ' Single mode reads the order day and time from codeItem, the row snapshot taken
                ' in dgvGoods_CurrentCellChanged.
                Select Case fnGetCloseTime(codeItem.fnCode("OrderDDay"), codeItem.fnCode("OrderDTime"), dtpDate.Value, Now)
                    Case -1 '토요일 인경우
                        blnRtn = False
                        fnMessageBox(DF.MessageType.Information, "토요일은 발주가 불가능합니다. 입고일을 확인하세요")
                    Case -2 '일요일 인경우
                        blnRtn = False
                        fnMessageBox(DF.MessageType.Information, "일요일은 발주가 불가능합니다. 입고일을 확인하세요")
                    Case -3 '휴일 인경우
                        blnRtn = False
                        fnMessageBox(DF.MessageType.Information, "휴일은 발주가 불가능합니다. 입고일을 확인하세요")
                    Case -4 '마감시간 지난 경우
                        If blnOrderAfterTF = False Then
                            fnMessageBox(DF.MessageType.Information, "마감일이 지나간 날짜입니다. 입고일을 확인하세요")
                            blnRtn = False
                        Else
                            fnMessageBox(DF.MessageType.Information, "마감일이 지나간 날짜입니다. 관리자 승인후 등록됩니다.")
                        End If
                End Select
            End If
        End If
        Return blnRtn
    End Function
    ''' <summary>
    ''' Stores the caller's order-rule flags, holiday table and closing-time text in the form's
    ''' fields, restores the saved window layout, and splits the incoming keyword between the main
    ''' and company boxes.
    ''' </summary>
    Public Sub New(ByVal strKeyword As String, ByVal TargetDate As DateTime, ByVal AllGoodsCount As Integer, ByVal GroupDiv As String, ByVal JobSatTF As Boolean, ByVal JobSunTF As Boolean, ByVal OrderSatTF As Boolean, ByVal OrderSunTF As Boolean, ByVal OrderAfterTF As Boolean, ByRef Holiday As DataTable, ByVal OrderCloseTime As String)
        MyBase.New()

        Try
            ' InitializeComponent runs in its own Try, so a designer failure is reported on its
            ' own and the settings below are still attempted.
            Call InitializeComponent()
        Catch ex As Exception
            Call fnErrorReport(Text, ex, "InitializeComponent")
        Finally

        End Try

        Try
            blnJobSatTF = JobSatTF
            blnJobSunTF = JobSunTF
            blnOrderSatTF = OrderSatTF
            blnOrderSunTF = OrderSunTF
            blnOrderAfterTF = OrderAfterTF
            dtHoliday = Holiday
            dtOrderCloseTime = OrderCloseTime

            ' The saved layout is "M" or "N" followed by x, y, width and height, as FormClosing
            ' writes it; "N,100,50,800,600," places the form at 100,50 with size 800 by 600, while
            ' "M" only maximises. Fewer than five parts leave the designer layout.
            Dim strFormInfo As String = fnGetFormCfg(Name)
            If strFormInfo.Split(","c).Length >= 5 Then
                If strFormInfo.Split(","c)(0) = "M" Then
                    Me.WindowState = FormWindowState.Maximized
                Else
                    Me.Location = New Point(strFormInfo.Split(","c)(1), strFormInfo.Split(","c)(2))
                    Me.Size = New Point(strFormInfo.Split(","c)(3), strFormInfo.Split(","c)(4))
                End If
            End If
            intAllGoodsCount = AllGoodsCount

            ' The first word, with slashes treated as spaces, becomes the main keyword and the
            ' remainder the company keyword: "apple/fuji farm" gives "apple" and "fuji farm".
            txtKeyword.Text = strKeyword.Replace("/", " ").Split(" "c)(0)
            If strKeyword.Replace("/", " ").Split(" "c).Length > 1 Then
                txtCompanyKeyword.Text = strKeyword.Replace("/", " ").Replace(strKeyword.Replace("/", " ").Split(" "c)(0) & " ", "")
            End If
            dtTargetDate = TargetDate
            ' The second = is a comparison, so blnInsert becomes True exactly when intIdx is 0.
            blnInsert = intIdx = 0
            strGroupDiv = GroupDiv


            drMemberInfo = fnGetMemberInfo(VAR_MEMBER_Idx)

            dgvGoods.fnSetCellColorInit()
            ' GoodsName and CloseColor are registered with the grid's cell-colour rules;
            ' fnUpdateList writes CloseColor for rows past their closing time.
            dgvGoods.fnSetCellColorAdd({New MyCode("A", {"GoodsName", "CloseColor"})})

            ' The splitter position restored here is saved again in FormClosing.
            Splitter2.SplitPosition = fnGetSplitPosition(Me.Name, Splitter2)
        Catch ex As Exception
            Call fnErrorReport(Text, ex)
        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Reinitialises an existing instance for another search: the company keyword is used as given,
    ''' the main keyword is cut at the first parenthesis or comma ("Onion(Large)" gives "Onion"),
    ''' the other boxes are cleared and chkAutoCall is shown. No search is run here.
    ''' </summary>
    Public Sub fnNew(ByVal strCompanyKeyword As String, ByVal strKeyword As String, ByVal TargetDate As DateTime, ByVal GroupDiv As String)
        Try
            txtKeywordExept.Text = ""
            txtCompanyKeyword.Text = strCompanyKeyword
            txtKeyword.Text = strKeyword.Replace("(", ",").Replace(")", "").Split(","c)(0)
            txtKeyword2.Text = ""
            txtKeywordSynonym.Text = ""
            dtTargetDate = TargetDate
            strGroupDiv = GroupDiv

            blnInsert = intIdx = 0

            chkAutoCall.Visible = True
        Catch ex As Exception
            Call fnErrorReport(Text, ex)
        Finally

        End Try
    End Sub
    Private Sub frmLoad_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            ' The head entries of both combos carry the values fnUpdateList counts as no
            ' criterion: an empty division and group index 0.
            DF_Combo.fnSetComboMenual(cboGroupDiv, {New MyCode("구분", ""), New MyCode("일반", "A"), New MyCode("양념", "B"), New MyCode("소모품", "C")})
            cboGoodsGroupIdx.Items.Add(New MyCode("상품분류", 0))
            fnSetComboGoodsGroupIdx(cboGoodsGroupIdx, True)

            fnListSizeLoad(dgvGoods, Name)

            ' Searches and close-time checks read dtpDate, not dtTargetDate.
            dtpDate.Value = dtTargetDate

            picPartImage1.ContextMenuStrip = ContextMenuStrip2
            picPartImage2.ContextMenuStrip = ContextMenuStrip2
            picPartImage3.ContextMenuStrip = ContextMenuStrip2

            ' Set before the automatic search, because fnUpdateList and Timer2_Tick return early
            ' until it is True.
            blnFormLoadComplete = True

            ' A keyword passed to the constructor triggers an immediate search.
            If txtKeyword.Text.Length > 0 Then
                fnUpdateList()
                dgvGoods.Focus()
            End If

            Timer2.Start()

        Catch ex As Exception
            Call fnErrorReport(Text, ex)
        End Try
    End Sub
    Private Sub frmGoodsSearch_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        Try
            ' Focus goes to the results when there are any; otherwise the keyword text is selected
            ' for retyping.
            If dgvGoods.Rows.Count > 0 Then
                dgvGoods.Focus()
            Else
                txtKeyword.SelectAll()
                txtKeyword.Focus()
            End If
        Catch ex As Exception
            Call fnErrorReport(Text, ex)
        Finally

        End Try
    End Sub
    ' 폼종료
    Private Sub frmGoodsSearch_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Writes the layout string the constructor reads back, trailing comma included, and stores
        ' the splitter position.
        Dim strFormInfo As String = ""

        Select Case Me.WindowState
            Case FormWindowState.Maximized
                strFormInfo = "M,"
            Case Else
                strFormInfo = "N,"
        End Select
        strFormInfo &= Me.Location.X & "," & Me.Location.Y & ","
        strFormInfo &= Me.Size.Width & "," & Me.Size.Height & ","
        Call fnSetFormCfg(Name, strFormInfo)
        Call fnSetSplitPosition(Me.Name, Splitter2)
    End Sub
    ''' <summary>
    ''' While a search box has focus there is no accept button, so Enter raises that box's
    ''' evKeyEnter search instead of pressing OK; leaving the box restores OK.
    ''' </summary>
    Private Sub txtKeyword_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtKeyword.Enter, txtCompanyKeyword.Enter, txtKeywordExept.Enter, txtKeywordSynonym.Enter, txtKeyword2.Enter
        Me.AcceptButton = Nothing
    End Sub
    Private Sub txtKeyword_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtKeyword.Leave, txtCompanyKeyword.Leave, txtKeywordExept.Leave, txtKeywordSynonym.Leave, txtKeyword2.Leave
        Me.AcceptButton = btnOK
    End Sub
    Private Sub dgvGoods_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles dgvGoods.Enter
        Me.AcceptButton = btnOK
    End Sub
    ''' <summary>
    ''' Caches what other members need from the current row: index and name for the getters, image
    ''' names and edit date for the timer, codeItem for validation and fnGetDataRow, and the price.
    ''' </summary>
    Private Sub dgvGoods_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvGoods.CurrentCellChanged
        If dgvGoods.CurrentCell Is Nothing Then Return
        Me.AcceptButton = btnOK

        Dim dgvr As DataGridViewRow = dgvGoods.CurrentRow
        intGoodsIdx = dgvr.Cells(GoodsIdx.Index).Value
        strGoodsName = dgvr.Cells(GoodsName.Index).Value
        strImage1 = dgvr.Cells(Image1.Index).Value.ToString
        strImage2 = dgvr.Cells(Image2.Index).Value.ToString
        strImage3 = dgvr.Cells(Image3.Index).Value.ToString
        dtEditDate = dgvr.Cells(EditDate.Index).Value

        ' Slots without an image name are cleared at once; slots with one keep the old picture
        ' until the worker has loaded the new file.
        If strImage1.Length = 0 Then picPartImage1.Image = Nothing
        If strImage2.Length = 0 Then picPartImage2.Image = Nothing
        If strImage3.Length = 0 Then picPartImage3.Image = Nothing

        dtCellChagngeDate = Now()

        ' codeItem wraps the bound DataRow, keyed by the goods index.
        codeItem = New MyCode(intGoodsIdx.ToString, CType(dgvr.DataBoundItem.row, DataRow))
        intPriceShow = dgvr.Cells(PriceShow.Index).Value

        dgvr = Nothing

        dgvRow = dgvGoods.CurrentRow
    End Sub
    Private Sub txtKeyword_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtKeyword.KeyDown, txtCompanyKeyword.KeyDown, txtKeywordSynonym.KeyDown, txtKeywordExept.KeyDown, txtKeyword2.KeyDown
        ' Up and Down move from any search box into the grid.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            dgvGoods.Focus()
            Me.AcceptButton = btnOK
        End If
    End Sub
    ''' <summary>
    ''' Polls for selection changes. Only one worker runs at a time, so fast row changes start one
    ''' load after another, and a later tick picks up whatever row is current.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        If Not blnFormLoadComplete Then Return
        Try
            If intGoodsIdxTimer <> intGoodsIdx Then
                If strImage1.Length > 0 Or strImage2.Length > 0 Or strImage3.Length > 0 Then
                    If BackgroundWorker1.IsBusy Then Return
                    ' The worker receives its own array of index, names and edit date, so later
                    ' selection changes do not alter what it fetches.
                    BackgroundWorker1.RunWorkerAsync(New Object() {intGoodsIdx, strImage1, strImage2, strImage3, dtEditDate})
                Else
                    ' With no image names there is nothing to fetch, so this index is marked as
                    ' done.
                    intGoodsIdxTimer = intGoodsIdx
                End If
            End If

        Catch ex As Exception
            Call fnErrorReport(Text, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the worker thread and only refreshes the local cache (download mode); the images are
    ''' read on the UI thread in RunWorkerCompleted.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            Dim arg As Object() = DirectCast(e.Argument, Object())
            ' Result is set before the downloads, so the completion handler still receives the
            ' index when a download throws into the Catch below.
            e.Result = arg
            fnUpdateInfoImage(CInt(arg(0)).ToString & "_1", CStr(arg(1)), CDate(arg(4)), True)
            fnUpdateInfoImage(CInt(arg(0)).ToString & "_2", CStr(arg(2)), CDate(arg(4)), True)
            fnUpdateInfoImage(CInt(arg(0)).ToString & "_3", CStr(arg(3)), CDate(arg(4)), True)
        Catch ex As Exception
            Call fnErrorReport(Text, ex)
        Finally

        End Try
    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            Dim arg As Object() = DirectCast(e.Result, Object())
            ' The finished index is recorded even when stale; if the user has moved on, the
            ' handler returns and the next Timer2 tick sees the mismatch and starts a new load.
            intGoodsIdxTimer = CInt(arg(0))
            If intGoodsIdxTimer <> intGoodsIdx Then Return
            ' The fields read here belong to the same goods index the worker just refreshed.
            picPartImage1.Image = fnUpdateInfoImage(intGoodsIdx & "_1", strImage1, dtEditDate, False)
            picPartImage2.Image = fnUpdateInfoImage(intGoodsIdx & "_2", strImage2, dtEditDate, False)
            picPartImage3.Image = fnUpdateInfoImage(intGoodsIdx & "_3", strImage3, dtEditDate, False)
        Catch ex As Exception
            Call fnErrorReport(Text, ex)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Two modes share the cache path .\Image\{key}.{extension}. With blnDownTF True it downloads
    ''' strFileName unless the cached file is at least as new as dtpEditDate, and returns Nothing;
    ''' with False it reads the cached file into an Image when one exists. Key "1234_2" with name
    ''' "x/photo.png" gives ".\Image\1234_2.png".
    ''' </summary>
    Private Function fnUpdateInfoImage(ByVal strKey As String, ByVal strFileName As String, ByVal dtpEditDate As DateTime, blnDownTF As Boolean) As Image
        If strFileName.Length = 0 Then Return Nothing

        '기등록된 파일존재를 체크한다.
        Dim imReturn As Image = Nothing


        Dim blnDown As Boolean = True
        ' The extension is the text after the last dot; a name without a dot is used whole.
        Dim strExt As String = strFileName.Split("."c)(strFileName.Split("."c).Length - 1)
        If strFileName.Length > 0 Then
            Try
                If blnDownTF = True Then
                    ' A relative path, so the cache lives under the current working directory.
                    If Directory.Exists(".\Image") = False Then Directory.CreateDirectory(".\Image")

                    '기존 파일정보 체크
                    If File.Exists(".\Image\" & strKey & "." & strExt) Then
                        Dim fInfo As New System.IO.FileInfo(".\Image\" & strKey & "." & strExt)
                        ' A cached file written at or after the goods' edit time counts as current
                        ' and is not fetched again.
                        If fInfo.LastWriteTime >= dtpEditDate Then
                            blnDown = False
                        End If
                    End If

                    If blnDown Then
                        Dim wDown As New DF_WEB_DOWNLOADER
                        wDown.fnDownLoad(".\Image\" & strKey & "." & strExt, strFileName)
                    End If
                Else
                    If File.Exists(".\Image\" & strKey & "." & strExt) Then
                        Using fs = New System.IO.FileStream(".\Image\" & strKey & "." & strExt, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                            imReturn = Image.FromStream(fs)
                        End Using
                    End If
                End If
            Catch ex As Exception
                ' Errors are reported, and Nothing is returned.
                Call fnErrorReport(Text, ex)
            Finally

            End Try
        End If
        Return imReturn
    End Function
    ''' <summary>
    ''' Clears the five search boxes without running a search.
    ''' </summary>
    Private Sub btnInit_Click(sender As Object, e As EventArgs) Handles btnInit.Click
        txtKeyword.Text = ""
        txtCompanyKeyword.Text = ""
        txtKeyword2.Text = ""
        txtKeywordSynonym.Text = ""
        txtKeywordExept.Text = ""
    End Sub
    Private Sub btnOption_Click(sender As Object, e As EventArgs) Handles btnOption.Click
        ' Toggles the search panel between 40 and 70 pixels high, moving the list down and
        ' shrinking it by 32 pixels, or back again.
        If pnlSearch.Size.Height = 40 Then
            pnlSearch.Size = New Size(pnlSearch.Size.Width, 70)
            pnlList.Location = New Point(8, 80)
            pnlList.Size = New Size(pnlList.Size.Width, pnlList.Size.Height - 32)
        Else
            pnlSearch.Size = New Size(pnlSearch.Size.Width, 40)
            pnlList.Location = New Point(8, 48)
            pnlList.Size = New Size(pnlList.Size.Width, pnlList.Size.Height + 32)
        End If
    End Sub
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' Exports the grid and logs the export as a print action.
        DF.fnExcelOutput(dgvGoods, Me.Text)
        fnAddWorking(Me.Text, WorkingLogDiv.Print, "엑셀출력")
    End Sub
    ''' <summary>
    ''' The search button and Enter in any of the five search boxes run the same search.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click, txtCompanyKeyword.evKeyEnter, txtKeyword.evKeyEnter, txtKeyword2.evKeyEnter, txtKeywordExept.evKeyEnter, txtKeywordSynonym.evKeyEnter
        fnUpdateList()
    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' OK stays disabled while validation shows its messages and is enabled again on both
        ' paths; setting DialogResult closes the modal dialog, after which the caller reads the
        ' getters.
        btnOK.Enabled = False
        If fnDataVelidate() = False Then
            btnOK.Enabled = True
            Return
        End If
        MyBase.DialogResult = Windows.Forms.DialogResult.OK
        btnOK.Enabled = True
    End Sub
    Private Sub dgvGoods_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvGoods.CellMouseDoubleClick
        ' A double click accepts like OK, through the same validation.
        If fnDataVelidate() = False Then
            btnOK.Enabled = True
            Return
        End If
        MyBase.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub dgvGoods_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvGoods.KeyDown
        ' Enter in the grid accepts like OK.
        If e.KeyCode = Keys.Enter Then
            If fnDataVelidate() = False Then
                btnOK.Enabled = True
                Return
            End If
            MyBase.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    ''' <summary>
    ''' Each picture box's Tag (1 to 3) is the slot passed to fnSaveImage and fnGetImage. An empty
    ''' box takes a clipboard image if there is one, otherwise opens a file dialog; a filled box
    ''' opens the viewer.
    ''' </summary>
    Private Sub picPartImage2_MouseClick(sender As Object, e As MouseEventArgs) Handles picPartImage1.MouseClick, picPartImage2.MouseClick, picPartImage3.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If DirectCast(sender, PictureBox).Image Is Nothing Then
                Try
                    If System.Windows.Forms.Clipboard.ContainsImage Then
                        DirectCast(sender, PictureBox).Image = Clipboard.GetImage
                        fnSaveImage(sender.tag, False)
                    Else
                        fnGetImage(sender.tag)
                    End If

                Catch ex As Exception
                    Call fnErrorReport(Text, ex)
                Finally

                End Try
            Else
                Dim frm As New Quariza.frmShowImage(DirectCast(sender, PictureBox).Image)
                frm.ShowDialog()
            End If
        End If
    End Sub
    Private Sub mnuPicShow_Click(sender As Object, e As EventArgs) Handles mnuPicShow.Click
        Dim tBox As PictureBox = picPartImage1
        ' The Tag of the control the menu was opened on selects the slot; any other tag falls back
        ' to picPartImage1.
        Select Case CInt(Me.ContextMenuStrip2.SourceControl.Tag)
            Case 1
                tBox = picPartImage1
            Case 2
                tBox = picPartImage2
            Case 3
                tBox = picPartImage3
        End Select
        If tBox.Image IsNot Nothing Then

            Dim frm As New Quariza.frmShowImage(tBox.Image)
            frm.ShowDialog()
        End If
    End Sub
    Private Sub mnuPicPasta_Click(sender As Object, e As EventArgs) Handles mnuPicPasta.Click
        Dim tBox As PictureBox = picPartImage1
        Dim intIndex As Integer = Me.ContextMenuStrip2.SourceControl.Tag
        Select Case intIndex
            Case 1
                tBox = picPartImage1
            Case 2
                tBox = picPartImage2
            Case 3
                tBox = picPartImage3
        End Select
        If System.Windows.Forms.Clipboard.ContainsImage Then
            ' The pasted picture replaces the current one, and fnSaveImage then asks whether to
            ' save it.
            tBox.Image = Clipboard.GetImage
            fnSaveImage(intIndex, False)
        End If
    End Sub
    Private Sub mnuPicReg_Click(sender As Object, e As EventArgs) Handles mnuPicReg.Click
        fnGetImage(Me.ContextMenuStrip2.SourceControl.Tag)
    End Sub
    ''' <summary>
    ''' Lets the user choose a file, loads it through fnConvertImageSIze with 800 and saves it to
    ''' slot intTarget; cancelling the dialog changes nothing.
    ''' </summary>
    Private Sub fnGetImage(ByVal intTarget As Integer)
        Dim tBox As PictureBox = picPartImage1
        Dim myDialog = New OpenFileDialog
        Dim strFile As String = Application.StartupPath & "\Image\temp" & intTarget.ToString & ".jpg"

        Dim strOFile As String = ""

        Select Case intTarget
            Case 1
                tBox = picPartImage1
            Case 2
                tBox = picPartImage2
            Case 3
                tBox = picPartImage3
        End Select

        myDialog.Filter = "이미지 파일 (*.jpg,*.png,*.gif)|*.jpg;*.png;*.gif|모든 파일 (*.*)|*.*"

        Try
            If myDialog.ShowDialog = DialogResult.OK Then
                strOFile = myDialog.FileName
                tBox.Image = fnConvertImageSIze(strOFile, 800)
                fnSaveImage(intTarget, False)
            End If
        Catch ex As Exception
            Call fnErrorReport(Text, ex)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' The box is cleared first; fnSaveImage then asks for confirmation and, on yes, records the
    ''' deletion and empties the grid cell. On no the box stays empty and no procedure is called.
    ''' </summary>
    Private Sub mnuPicDelete_Click(sender As Object, e As EventArgs) Handles mnuPicDelete.Click
        Dim tBox As PictureBox = picPartImage1
        Dim intIndex As Integer = Me.ContextMenuStrip2.SourceControl.Tag
        Dim strFile As String = ""
        Select Case intIndex
            Case 1
                tBox = picPartImage1
            Case 2
                tBox = picPartImage2
            Case 3
                tBox = picPartImage3
        End Select
        tBox.Image = Nothing
        fnSaveImage(intIndex, True)

    End Sub
    ''' <summary>
    ''' Records the picture in box intIndex for the current goods and does nothing without a goods
    ''' selection. Declining the confirmation clears the box, so an unsaved paste or browse does not
    ''' stay on screen.
    ''' </summary>
    Private Sub fnSaveImage(ByVal intIndex As Integer, ByVal blnDeleteTF As Boolean)
        If intGoodsIdx = 0 Then Return
        Dim tBox As PictureBox = picPartImage1
        Select Case intIndex
            Case 1
                tBox = picPartImage1
            Case 2
                tBox = picPartImage2
            Case 3
                tBox = picPartImage3
        End Select

        If fnMessageBox(Quariza.DF.MessageType.Message, "저장하시겠습니까?") = False Then
            tBox.Image = Nothing
        Else
            Dim strFile As String = ""

            Dim sqls = New ArrayList
            Dim dr As DataRow = Nothing

            Dim strFileType As String = ""
            Dim fins As New ArrayList


            Try
                Cursor = Cursors.WaitCursor

                If System.IO.Directory.Exists(Application.StartupPath & "\Image") = False Then System.IO.Directory.CreateDirectory(Application.StartupPath & "\Image")

                If tBox.Image IsNot Nothing Then
                    ' The picture is written to a local file so it can be uploaded. The procedure
                    ' below receives only the extension. (GetFullPath: GDI+ writes the file itself, past
                    ' Mono's mapping of the backslashes.)
                    strFile = Application.StartupPath & "\Image\img_" & intGoodsIdx & "_" & intIndex.ToString & ".jpg"
                    tBox.Image.Save(IO.Path.GetFullPath(strFile))
                Else
                    If blnDeleteTF Then strFile = "aa"
                End If
                ' The parameter name is built from the slot, so slot 2 sends @Image2.
                With sqls
                    .Clear()
                    .Add(New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY))
                    .Add(New SqlClient.SqlParameter("@GoodsIdx", intGoodsIdx))
                    .Add(New SqlClient.SqlParameter("@Image" & intIndex.ToString, strFile.Split("."c)(strFile.Split("."c).Length - 1)))
                    .Add(New SqlClient.SqlParameter("@DeleteTF", blnDeleteTF))
                End With

                dr = fnGetExecProcDataRow(Text, "USP_Goods_UPDATE_FOR_OrderImage", sqls)
                ' An Idx above 0 means success and becomes the goods index; any other result
                ' carries ErrorMessage, which is shown and reported.
                Select Case dr("Idx")
                    Case Is > 0
                        '있으면 Update
                        intGoodsIdx = dr("Idx")

                        If blnDeleteTF = False Then
                            If File.Exists(strFile) Then
                                strFileType = DF_FILE_INFO.fnFileType(strFile)
                                ' The remote name spreads files over ten folders by the last digit
                                ' of the goods index: goods 1234, slot 2, type jpg gives
                                ' {company}/4/Goods_1234_2.jpg.
                                fins.Add(New MyCode(strFile, {VAR_COMPANY_KEY & "/" & (intGoodsIdx Mod 10).ToString & "/Goods_" & intGoodsIdx.ToString & "_" & intIndex.ToString & "." & strFileType, False, ""}))
                            End If
                            If fins.Count > 0 Then
                                Dim ftpWeb As New frmUploadFile(fins, ftpHostNameWEB, ftpUserNameWEB, ftpPasswordWEB, ftpPortWEB, "/service/weldero/goods/", "A")
                                ' Only when the upload dialog returns OK is the current row's
                                ' image cell set to the web address of the uploaded file.
                                If ftpWeb.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                    Dim dgRow As DataGridViewRow = dgvGoods.Rows(dgvGoods.CurrentCell.RowIndex)
                                    Select Case intIndex
                                        Case 1
                                            dgRow.Cells(Image1.Index).Value = "http://images.example/service/weldero/goods/" & VAR_COMPANY_KEY & "/" & (intGoodsIdx Mod 10).ToString & "/Goods_" & intGoodsIdx.ToString & "_" & intIndex.ToString & "." & strFileType
                                        Case 2
                                            dgRow.Cells(Image2.Index).Value = "http://images.example/service/weldero/goods/" & VAR_COMPANY_KEY & "/" & (intGoodsIdx Mod 10).ToString & "/Goods_" & intGoodsIdx.ToString & "_" & intIndex.ToString & "." & strFileType
                                        Case 3
                                            dgRow.Cells(Image3.Index).Value = "http://images.example/service/weldero/goods/" & VAR_COMPANY_KEY & "/" & (intGoodsIdx Mod 10).ToString & "/Goods_" & intGoodsIdx.ToString & "_" & intIndex.ToString & "." & strFileType
                                    End Select

                                    dgRow = Nothing
                                End If
                                ' The upload form is disposed whether or not the upload succeeded.
                                ftpWeb.Dispose()
                            End If

                        Else
                            ' A deletion empties the image cell of the current row.
                            Dim dgRow As DataGridViewRow = dgvGoods.Rows(dgvGoods.CurrentCell.RowIndex)
                            Select Case intIndex
                                Case 1
                                    dgRow.Cells(Image1.Index).Value = ""
                                Case 2
                                    dgRow.Cells(Image2.Index).Value = ""
                                Case 3
                                    dgRow.Cells(Image3.Index).Value = ""
                            End Select

                            dgRow = Nothing
                        End If

                    Case Else
                        fnMessageBox(DF.MessageType.Information, dr("ErrorMessage"))
                        fnErrorReport(Text, "fnSave오류", dr(0), dr("ErrorMessage"))
                End Select
            Catch ex As Exception
                fnErrorReport(Text, ex)
            Finally
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
    Private Sub pnlLeft_SizeChanged(sender As Object, e As EventArgs) Handles TableLayoutPanel1.SizeChanged
        ' Keeps btnSplitter left of TableLayoutPanel1 inside pnlList, with an 8 pixel gap.
        btnSplitter.Location = New Point(pnlList.Width - TableLayoutPanel1.Width - 8, btnSplitter.Location.Y)
    End Sub

    Private Sub btnSplitter_Click(sender As Object, e As EventArgs) Handles btnSplitter.Click
        sbSplitter()
    End Sub
    ''' <summary>
    ''' Positions below 100 open the side panel to 200; anything else collapses it to 0.
    ''' </summary>
    Private Sub sbSplitter()
        If Splitter2.SplitPosition < 100 Then
            Splitter2.SplitPosition = 200
        Else
            Splitter2.SplitPosition = 0
        End If
        Splitter2.ResumeLayout()
    End Sub




    '--------------------------------외부 정보 리턴 부분--------------------------------
    Public Function fnGetGoodsName() As String
        Return strGoodsName
    End Function
    Public Function fnGetGoodsIdx() As Integer
        ' After fnSaveImage this is the Idx the procedure returned.
        Return intGoodsIdx
    End Function
    Public Function fnGetGoodsInfo() As DataGridViewRow
        ' Row that was current at the last cell change; it belongs to the grid, so later edits to
        ' the grid show through it.
        Return dgvRow
    End Function
    Public Function fnGetDataRow() As MyCode
        Return codeItem
    End Function
    Public Function fnGetDataGrid() As Quariza.VistaGrid
        ' Returns the grid itself, including the SelectTF checks used when several goods are
        ' chosen.
        Return dgvGoods
    End Function
    Public Function fnGetPrice() As Integer
        Return intPriceShow
    End Function

    '--------------------------------외부 정보 리턴 부분--------------------------------
    Private Sub frmGoodsSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+A jumps to the keyword box, and Ctrl+S presses OK with its validation.
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.A
                    txtKeyword.Focus()
                Case Keys.S
                    btnOK.PerformClick()
            End Select
        End If
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Closing without setting DialogResult makes ShowDialog return Cancel.
        Me.Close()
    End Sub
End Class
