''' <summary>
''' Shows a month as a seven-column grid under a header row of weekday labels, with 42
''' PriviNixCalendarDay cells that the host fills with dated items and context menus.
''' fnInitCarendalControl builds the labels and cells once on Load, and fnCelendarSizeChange later
''' moves and resizes those same controls. Setting fnSetDate, the navigation labels and fnItemClear
''' all go through fnInitCarendalDate, which re-fills every cell from dtCurrDate and records the
''' visible range in dtStartDate and dtEndDate. Cell events are re-raised as this control's own
''' events. A table-driven solar-to-lunar converter, fnSoltoLun, builds lunar dates, and
''' fnGetHoliday turns them into holiday strings.
''' </summary>
<System.ComponentModel.DefaultEvent("evDateChange")> _
Public Class PriviNixCalendar

    Public Event evDateChange(ByVal sender As Object, ByVal e As System.EventArgs)  '날짜 변경 이벤트
    ''' <summary>
    ''' Raised only for cells whose fnGetDay is above zero, with the clicked cell as sender and the
    ''' date the cell passed in.
    ''' </summary>
    Public Event evCellClick(ByVal sender As Object, ByVal e As System.EventArgs, ByVal dtCurrentDate As Date)  '셀 클릭이벤트
    ''' <summary>
    ''' Unlike evCellClick, this event is raised with this control as sender, not the cell.
    ''' </summary>
    Public Event evCellDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs, ByVal dtCurrentDate As Date)  '셀 더블클릭이벤트
    ''' <summary>
    ''' The cell is the sender, and the event fires only for cells with a day above zero.
    ''' </summary>
    Public Event evCellMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs, ByVal dtCurrentDate As Date)  '셀 마우스엔터시
    ''' <summary>
    ''' The item's division and index are passed through unchanged from the cell, with this control
    ''' as sender.
    ''' </summary>
    Public Event evItemDoubleClick(ByVal sender As Object, ByVal ItemDiv As String, ByVal Idx As Integer)  '셀안에 일정 더블클릭시

    ''' <summary>
    ''' Both range ends are overwritten by each fnInitCarendalDate run. Until then they hold the
    ''' construction time, not a grid boundary.
    ''' </summary>
    Dim dtStartDate As Date = Now
    Dim dtEndDate As Date = Now
    ''' <summary>
    ''' The date whose month the grid shows. Clicking a cell also moves it to that cell's date
    ''' without rebuilding the grid.
    ''' </summary>
    Dim dtCurrDate As Date = Now

    Dim lblCalCellLabel(7) As Label '요일로 출력할 라벨 1(일),2(월),3(화),4(수),5(목),6(금),7(토)
    ''' <summary>
    ''' Only indices 1 to 42 are used, numbered left to right and then top to bottom over six week
    ''' rows, so index 0 stays Nothing.
    ''' </summary>
    Dim ucCalendarDay(42) As PriviNixCalendarDay  'Control 형태의 날짜표시 셀
    ''' <summary>
    ''' The cell that currently carries the selected look, cleared again on the next click.
    ''' </summary>
    Dim ucSelectedDay As PriviNixCalendarDay 'Control 형태의 날짜표시 셀

    Private PopMenuCell As ContextMenuStrip 'Cell PopupMenu
    Private PopMenuCellItem As ContextMenuStrip 'Cell에 표시되는 Item PopupMenu
    Private ImgIcon As ImageList

    ''' <summary>
    ''' Set only after the cells exist. fnInitCarendalDate and fnCelendarSizeChange return early
    ''' while it is False, because both index into the cell arrays.
    ''' </summary>
    Private blnFormLoadComplete As Boolean = False

    Private Sub PriviNixCalendar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        pnlCalendarContents.Dock = DockStyle.Fill
        ' The grid gets no dates here. A date appears only when fnSetDate is set, a navigation
        ' label is clicked or fnItemClear is called after Load.
        fnInitCarendalControl()  '캘린더 Control초기화
        blnFormLoadComplete = True

    End Sub

    Public Property fnPopMenuCell() As ContextMenuStrip
        Get
            Return Me.PopMenuCell
        End Get
        Set(ByVal value As ContextMenuStrip)
            ' The menu is copied into each cell only when fnInitCarendalControl creates the cells,
            ' so assigning it after Load does not reach the cells that already exist.
            Me.PopMenuCell = value

        End Set
    End Property
    Public Property fnPopMenuCellitem() As ContextMenuStrip
        Get
            Return Me.PopMenuCellItem
        End Get
        Set(ByVal value As ContextMenuStrip)
            Me.PopMenuCellItem = value
        End Set
    End Property


    Public Property fnSetDate() As Date  '날짜 지정
        Get
            Return dtCurrDate
        End Get
        Set(ByVal value As Date)
            dtCurrDate = value
            ' Before Load this only stores the date, because fnInitCarendalDate exits until
            ' blnFormLoadComplete is True.
            fnInitCarendalDate()
        End Set
    End Property

    Public ReadOnly Property fnGetStartDate() As Date '출력되는 날짜중 가장 앞의 날짜
        Get
            Return dtStartDate
        End Get
    End Property
    ''' <summary>
    ''' Holds the day after the last visible cell, that is, the first cell's date plus 42 days.
    ''' </summary>
    Public ReadOnly Property fnGetEndDate() As Date  '출력되는 날짜중 가장 뒤의 날짜
        Get
            Return dtEndDate
        End Get
    End Property


    Public Property fnSetImageList() As ImageList  '아이콘 이미지 목록
        Get
            Return ImgIcon
        End Get
        Set(ByVal value As ImageList)
            ImgIcon = value
            Dim I As Integer = 0
            ' Before Load the cells are Nothing, so the first access throws and the catch ends the
            ' loop silently. The list is still kept in ImgIcon, and fnItemAdd hands it to each
            ' cell later.
            Try
                For I = 1 To 42
                    ucCalendarDay(I).fnSetImageList = ImgIcon
                Next
            Catch ex As Exception

            End Try
        End Set
    End Property


    ''' <summary>
    ''' Adds one item to the cell showing dtTargetDate, comparing only the date part. If the date is
    ''' outside the 42 visible days, nothing is added and no error is reported.
    ''' </summary>
    Public Sub fnItemAdd(ByVal dtTargetDate As Date, ByVal ItemDiv As String, ByVal Idx As Integer, ByVal ItemName As String, ByVal ItemToolTip As String, ByVal ImageIndex As Integer, ByVal ItemColor As Color)

        Dim cldCalCell As PriviNixCalendarDay = Nothing
        Dim I As Integer = 0

        Try
            For I = 1 To 42
                If ucCalendarDay(I).fnGetDate = dtTargetDate.Date Then
                    cldCalCell = ucCalendarDay(I)
                    Exit For
                End If
            Next

            If cldCalCell IsNot Nothing Then
                ' The image list is assigned again on every add, so items work even when
                ' fnSetImageList was set before the cells existed.
                cldCalCell.fnSetImageList = ImgIcon
                cldCalCell.fnItemAdd(ItemDiv, Idx, ItemName, ItemToolTip, ImageIndex, ItemColor)
            End If

        Catch ex As Exception

        End Try

    End Sub

    Public Sub fnItemClear()
        ' Clearing items is done by rebuilding the whole grid for the current month. Each cell is
        ' reset through fnInitControl and its date and holiday are set again.
        fnInitCarendalDate()

    End Sub

    Private Sub fnInitCarendalControl()

        Dim coni As Integer = 1
        Dim conj As Integer = 1
        Dim i As Integer, j As Integer
        Dim Length As Integer = 0
        Dim LastLength As Integer = 0
        Dim Height As Integer = 0
        Dim LastHeight As Integer = 0

        ' Width is split into seven columns, and the last column takes the remainder. Example: a
        ' width of 702 gives Length = CInt(700 / 7) = 100 and LastLength = 702 - 600 - 2 = 102.
        ' CInt rounds rather than truncates, so LastLength can come out smaller than Length.
        Length = CInt((Me.pnlCalendarContents.Size.Width - 2) / 7)
        LastLength = Me.pnlCalendarContents.Size.Width - Length * 6 - 2

        ' 22 pixels are kept for the header label, which is 20 high at Top 1, and the rest is
        ' split into six week rows. The last row gets the remainder, as with the columns.
        Height = CInt((Me.pnlCalendarContents.Size.Height - 22) / 6)
        LastHeight = Me.pnlCalendarContents.Size.Height - Height * 5 - 22

        Try
            ' Row i = 1 creates the seven weekday labels, and rows 2 to 7 create the 42 day cells.
            ' coni and conj count labels and cells separately, so both run 1 to 7 and 1 to 42.
            For i = 1 To 7
                For j = 1 To 7
                    '요일이름 달기
                    If i = 1 Then
                        lblCalCellLabel(coni) = New Label
                        lblCalCellLabel(coni).Parent = Me.pnlCalendarContents
                        If j = 7 Then
                            lblCalCellLabel(coni).Width = LastLength
                        Else
                            lblCalCellLabel(coni).Width = Length - 1
                        End If
                        lblCalCellLabel(coni).Height = 20
                        lblCalCellLabel(coni).Left = (j - 1) * Length + 1
                        lblCalCellLabel(coni).Top = 1
                        lblCalCellLabel(coni).BackColor = Color.White

                        lblCalCellLabel(coni).TextAlign = ContentAlignment.MiddleCenter
                        Select Case j
                            Case 1
                                lblCalCellLabel(coni).Text = "일"
                                lblCalCellLabel(coni).ForeColor = Color.OrangeRed
                            Case 2
                                lblCalCellLabel(coni).Text = "월"
                            Case 3
                                lblCalCellLabel(coni).Text = "화"
                            Case 4
                                lblCalCellLabel(coni).Text = "수"
                            Case 5
                                lblCalCellLabel(coni).Text = "목"
                            Case 6
                                lblCalCellLabel(coni).Text = "금"
                            Case 7
                                lblCalCellLabel(coni).Text = "토"
                                lblCalCellLabel(coni).ForeColor = Color.DodgerBlue
                        End Select
                        ' The day-name suffix is added only when a column is wider than 50 pixels.
                        ' Narrower columns show the single-character name.
                        If Length > 50 Then
                            lblCalCellLabel(coni).Text &= "요일"
                        End If
                        coni += 1

                    Else
                        ucCalendarDay(conj) = New PriviNixCalendarDay
                        ucCalendarDay(conj).Parent = Me.pnlCalendarContents
                        ' Both menus are captured here at creation time, and nothing later updates
                        ' the cells from the properties.
                        ucCalendarDay(conj).fnPopMenuCell = fnPopMenuCell
                        ucCalendarDay(conj).fnPopMenuCellitem = fnPopMenuCellitem
                        If j = 7 Then
                            ucCalendarDay(conj).Width = LastLength
                        Else
                            ucCalendarDay(conj).Width = Length - 1
                        End If
                        If i = 7 Then
                            ucCalendarDay(conj).Height = LastHeight - 1
                            ucCalendarDay(conj).Left = (j - 1) * Length + 1
                            ' Top works out to (i - 2) * Height + 22, so the first week row starts
                            ' directly below the header. Example: with Height = 80, row 2 is at 22
                            ' and row 3 at 102.
                            ucCalendarDay(conj).Top = (i - 1) * Height + 1 - (Height - 21)

                        Else
                            ucCalendarDay(conj).Height = Height - 1
                            ucCalendarDay(conj).Left = (j - 1) * Length + 1
                            ucCalendarDay(conj).Top = (i - 1) * Height + 1 - (Height - 21)

                        End If
                        Select Case j
                            Case 1
                                ucCalendarDay(conj).ForeColor = Color.OrangeRed
                            Case 7
                                ucCalendarDay(conj).ForeColor = Color.DodgerBlue

                        End Select
                        ' Handlers are attached once per cell. fnCelendarSizeChange reuses these
                        ' same controls, so it must not create cells or add handlers again.
                        AddHandler ucCalendarDay(conj).evCellClick, AddressOf fnCalCellClick
                        AddHandler ucCalendarDay(conj).evCellDoubleClick, AddressOf fnCalCellDoubleClick
                        AddHandler ucCalendarDay(conj).evCellMouseEnter, AddressOf fnCalCellMouseEnter
                        AddHandler ucCalendarDay(conj).evItemDoubleClick, AddressOf fnItemDoubleClick

                        conj += 1
                    End If
                Next
            Next

        Catch ex As Exception
        End Try

    End Sub

    Private Sub fnInitCarendalDate()
        ' Returns early until Load has built the cells, because the loops below index into
        ' ucCalendarDay.
        If blnFormLoadComplete = False Then Exit Sub
        Dim intStartOffset As Integer
        Dim k As Integer
        Dim l As Integer
        Dim k2 As Integer
        Dim Today As Date = Now, dayi As Integer
        Dim strHoliday As String()
        Dim strHolidayText As String = ""
        Dim sColor As Color = Color.Black

        Try
            Me.Cursor = Cursors.WaitCursor

            ' The header and arrow labels are formatted from dtCurrDate. AddMonths and AddYears
            ' clamp the day, so the neighbouring labels always show a valid month.
            lblNow.Text = dtCurrDate.ToString("yyyy년 MM월")

            lblPreMonth.Text = "◁" & dtCurrDate.AddMonths(-1).ToString("MM월")
            lblPreYear.Text = "◀" & dtCurrDate.AddYears(-1).ToString("yyyy년")

            lblNextMonth.Text = dtCurrDate.AddMonths(1).ToString("MM월") & "▷"
            lblNextYear.Text = dtCurrDate.AddYears(1).ToString("yyyy년") & "▶"

            '셀 다시 초기화(새로운 날짜 뿌려야 됨)
            For l = 1 To 42
                ' Every cell is reset before the new dates are set, which also discards items
                ' added with fnItemAdd.
                ucCalendarDay(l).fnInitControl()
            Next

            ' The upper bound for cell indices in the month holiday loop below.
            k = 42
            ' The grid starts on the Sunday on or before the 1st, or a full week earlier when the
            ' 1st is itself a Sunday. Example: if the 1st is a Wednesday, Weekday returns 4, intStartOffset
            ' becomes -3, and the first cell is three days before the 1st.
            k2 = Weekday(New Date(dtCurrDate.Year, dtCurrDate.Month, 1), FirstDayOfWeek.Sunday)   '해당월 초 날짜 요일
            intStartOffset = -k2 + 1  '해당월에서 이전달의 것을 보여주려면 일수 구해야
            ' A month that starts on Sunday gets -7 instead of 0, so the first row always shows at
            ' least one day of the previous month. Over 42 cells, that leaves 42 - 7 -
            ' days-in-month trailing days.
            If intStartOffset = 0 Then intStartOffset = -7  '-8이 월요일 -7이 일요일 로 해야됨

            Today = New Date(dtCurrDate.Year, dtCurrDate.Month, 1)
            Today = Today.AddDays(intStartOffset)
            k2 = 1
            ' Example: for a month whose 1st is a Wednesday, dtStartDate is the 1st minus 3 days,
            ' and after 42 steps dtEndDate is dtStartDate plus 42 days.
            dtStartDate = Today
            For l = 1 To 42
                ' The result is read as an empty string for no holiday, or as a one-character
                ' colour code followed by the text to show in the cell.
                strHolidayText = DF_DATE.fnGetHoliday(Today, False, False)
                ' Days of the shown month get the strong colours (R gives OrangeRed, G gives Gray,
                ' anything else Black). Days of neighbouring months are dimmed (R gives Pink, all
                ' others Gray).
                If dtCurrDate.Month = Today.Month Then
                    If strHolidayText.Length > 0 Then
                        Select Case strHolidayText.Substring(0, 1)
                            Case "R"
                                sColor = Color.OrangeRed
                            Case "G"
                                sColor = Color.Gray
                            Case "B"
                                sColor = Color.Black
                            Case Else
                                sColor = Color.Black
                        End Select
                        ' Substring(1) removes the code character, so a value that is only "R"
                        ' colours the day and shows no text.
                        ucCalendarDay(k2).fnSetDay(Today, Today.Day, strHolidayText.Substring(1), sColor)
                    Else
                        ucCalendarDay(k2).fnSetDay(Today, Today.Day, "", Color.Black)
                    End If
                Else
                    If strHolidayText.Length > 0 Then
                        Select Case strHolidayText.Substring(0, 1)
                            Case "R"
                                sColor = Color.Pink
                            Case "G"
                                sColor = Color.Gray
                            Case "B"
                                sColor = Color.Gray
                            Case Else
                                sColor = Color.Gray
                        End Select
                        ucCalendarDay(k2).fnSetDay(Today, Today.Day, strHolidayText.Substring(1), sColor)
                    Else
                        ucCalendarDay(k2).fnSetDay(Today, Today.Day, "", Color.Gray)
                    End If
                End If
                k2 += 1
                Today = Today.AddDays(1)
            Next
            dtEndDate = Today

            ' Each element is applied to one day of the shown month in order, starting with the
            ' 1st. It overwrites the holiday text and colour set from DF_DATE.fnGetHoliday in the
            ' loop above.
            strHoliday = DF_DATE.fnGetHoliday_FromDB_Month(dtCurrDate.Year, dtCurrDate.Month)

            ' Points at the cell holding the 1st of the month. Example: an offset of -3 gives dayi
            ' 4, because cells 1 to 3 show the previous month.
            dayi = 1 - intStartOffset
            For Each strHolidayText In strHoliday
                If strHolidayText.Length > 0 Then
                    Select Case strHolidayText.Substring(0, 1)
                        Case "R"
                            sColor = Color.OrangeRed
                        Case "G"
                            sColor = Color.Gray
                        Case "B"
                            sColor = Color.Black
                        Case Else
                            sColor = Color.Black
                    End Select
                    ' Each cell keeps its own date and day number, and only the holiday text and
                    ' colour are replaced. Empty elements leave that day's earlier holiday in
                    ' place.
                    ucCalendarDay(dayi).fnSetDay(ucCalendarDay(dayi).fnGetDate, ucCalendarDay(dayi).fnGetDay, strHolidayText.Substring(1), sColor)
                End If

                intStartOffset = intStartOffset + 1
                dayi = dayi + 1
                ' Stops once the index passes the last cell, so a long array cannot index beyond
                ' cell 42.
                If dayi > k Then Exit For
            Next

        Catch ex As Exception
            ' Errors are reported in a message box, and the Finally block restores the cursor on
            ' both paths.
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub pnlCalendarContents_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlCalendarContents.SizeChanged
        fnCelendarSizeChange()
    End Sub


    Private Sub fnCelendarSizeChange()
        ' The panel can resize before Load finishes, when the labels and cells do not exist yet.
        If blnFormLoadComplete = False Then Exit Sub

        Dim coni As Integer = 1
        Dim conj As Integer = 1
        Dim i As Integer, j As Integer
        Dim Length As Integer = 0
        Dim LastLength As Integer = 0
        Dim Height As Integer = 0
        Dim LastHeight As Integer = 0

        Length = CInt((Me.pnlCalendarContents.Size.Width - 2) / 7)
        LastLength = Me.pnlCalendarContents.Size.Width - Length * 6 - 2

        Height = CInt((Me.pnlCalendarContents.Size.Height - 22) / 6)
        LastHeight = Me.pnlCalendarContents.Size.Height - Height * 5 - 22

        ' Columns are kept at least 60 pixels wide, and the panel scrolls instead. Rows are 4
        ' pixels shorter while scrolling is on. With Length forced to 60, the check on the
        ' day-name suffix below always passes.
        If Length < 60 Then
            Length = 60
            LastLength = 60
            Height = Height - 4
            LastHeight = LastHeight - 4
            pnlCalendarContents.AutoScroll = True
        Else
            pnlCalendarContents.AutoScroll = False
        End If
        Try
            For i = 1 To 7
                For j = 1 To 7
                    '요일이름 달기
                    If i = 1 Then
                        If j = 7 Then
                            lblCalCellLabel(coni).Width = LastLength
                        Else
                            lblCalCellLabel(coni).Width = Length - 1
                        End If
                        ' Only widths and Left are changed for labels. Their height, Top and
                        ' colours stay as set at creation.
                        lblCalCellLabel(coni).Left = (j - 1) * Length + 1

                        Select Case j
                            Case 1
                                lblCalCellLabel(coni).Text = "일"
                                lblCalCellLabel(coni).ForeColor = Color.OrangeRed
                            Case 2
                                lblCalCellLabel(coni).Text = "월"
                            Case 3
                                lblCalCellLabel(coni).Text = "화"
                            Case 4
                                lblCalCellLabel(coni).Text = "수"
                            Case 5
                                lblCalCellLabel(coni).Text = "목"
                            Case 6
                                lblCalCellLabel(coni).Text = "금"
                            Case 7
                                lblCalCellLabel(coni).Text = "토"
                                lblCalCellLabel(coni).ForeColor = Color.DodgerBlue
                        End Select
                        If Length > 50 Then
                            lblCalCellLabel(coni).Text &= "요일"
                        End If
                        coni += 1

                    Else
                        If j = 7 Then
                            ucCalendarDay(conj).Width = LastLength
                        Else
                            ucCalendarDay(conj).Width = Length - 1
                        End If
                        If i = 7 Then
                            ucCalendarDay(conj).Height = LastHeight - 1
                            ucCalendarDay(conj).Left = (j - 1) * Length + 1
                            ' The same Top formula as in fnInitCarendalControl keeps the first
                            ' week row just below the header after a resize.
                            ucCalendarDay(conj).Top = (i - 1) * Height + 1 - (Height - 21)

                        Else
                            ucCalendarDay(conj).Height = Height - 1
                            ucCalendarDay(conj).Left = (j - 1) * Length + 1
                            ucCalendarDay(conj).Top = (i - 1) * Height + 1 - (Height - 21)

                        End If
                        conj += 1
                    End If
                Next
            Next

        Catch ex As Exception
        End Try

    End Sub

    '- Cell Click 이벤트 (각 셀이 클릭될때)
    Private Sub fnCalCellClick(ByVal sender As Object, ByVal e As System.EventArgs, ByVal dtCurrentDate As Date)
        ' The sender is converted to a day cell. A sender of another type makes the conversion
        ' throw, and the catch leaves the variable Nothing.
        Dim ucCalCellDay As PriviNixCalendarDay = Nothing
        Try
            '엥간히 클릭돼서들어오는데 우리가 사용하는 날짜만 출력
            ucCalCellDay = sender
        Catch ex As Exception
        End Try

        ' The previous selection is cleared on every click, even when the new cell turns out to
        ' have no day and nothing gets selected.
        If Not ucSelectedDay Is Nothing Then ucSelectedDay.fnSetUnSelectedDay()  '이전날짜는 선택안된것으로
        If Not ucCalCellDay Is Nothing Then
            If ucCalCellDay.fnGetDay > 0 Then
                ucSelectedDay = ucCalCellDay
                ' The cell's own date is taken, so a cell of an adjacent month selects that
                ' month's day. evDateChange is not raised here.
                dtCurrDate = ucCalCellDay.fnGetDate  ' 선택된 날짜로 변경
                ucCalCellDay.fnSetSelectedDay()

                ' The date raised here is the one the cell passed in, and the sender is the cell
                ' itself.
                RaiseEvent evCellClick(sender, e, dtCurrentDate)
            End If
        End If

    End Sub

    '- Cell MouseEnter 이벤트 (각 셀에 마우스가 들어올때)
    Private Sub fnCalCellMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs, ByVal dtCurrnetDate As Date)

        Dim ucCalCellDay As PriviNixCalendarDay = Nothing
        Try
            ucCalCellDay = sender
        Catch ex As Exception
        End Try
        If Not ucCalCellDay Is Nothing Then
            If ucCalCellDay.fnGetDay > 0 Then
                RaiseEvent evCellMouseEnter(ucCalCellDay, e, dtCurrnetDate)
            Else
                ' A cell without a day loses its context menu when the pointer enters, so no menu
                ' opens on it.
                ucCalCellDay.ContextMenuStrip = Nothing
            End If
        End If
    End Sub

    '- Cell Click 이벤트 (각 셀이 더블클릭될때)
    Private Sub fnCalCellDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs, ByVal dtCurrnetDate As Date)
        RaiseEvent evCellDoubleClick(Me, e, dtCurrnetDate)
    End Sub

    '- Control 내부 Item 더블클릭 이벤트
    Private Sub fnItemDoubleClick(ByVal sender As Object, ByVal ItemDiv As String, ByVal ItemIdx As Integer)
        RaiseEvent evItemDoubleClick(Me, ItemDiv, ItemIdx)
    End Sub

    ''' <summary>
    ''' These hold comma-separated texts that fninit_aDaydiff and fninit_aSDay fill, and that
    ''' fnSoltoLun splits on every call.
    ''' </summary>
    Dim strDaydiff As String = ""
    Dim strSDay As String = ""

    '양력날짜차이 배열 초기화
    Public Sub fninit_aDaydiff()
        ' The codes are read as twelve entries per lunar year, starting with the year that
        ' fnSoltoLun maps to index 0 (1841). Every segment but the last ends with a comma, so
        ' Split produces no empty trailing element.
        strDaydiff = "1,2,4,1,1,2,1,2,1,2,2,1,"
        strDaydiff &= "2,2,1,2,1,1,2,1,2,1,2,1,"
        strDaydiff &= "2,2,2,1,2,1,4,1,2,1,2,1,"
        strDaydiff &= "2,2,1,2,1,2,1,2,1,2,1,2,"
        strDaydiff &= "1,2,1,2,2,1,2,1,2,1,2,1,"
        strDaydiff &= "2,1,2,1,5,2,1,2,2,1,2,1,"
        strDaydiff &= "2,1,1,2,1,2,1,2,2,2,1,2,"
        strDaydiff &= "1,2,1,1,2,1,2,1,2,2,2,1,"
        strDaydiff &= "2,1,2,3,2,1,2,1,2,1,2,2,"
        strDaydiff &= "2,1,2,1,1,2,1,1,2,2,1,2,"
        strDaydiff &= "2,2,1,2,1,1,2,1,2,1,5,2,"
        strDaydiff &= "2,1,2,2,1,1,2,1,2,1,1,2,"
        strDaydiff &= "2,1,2,2,1,2,1,2,1,2,1,2,"
        strDaydiff &= "1,2,1,2,1,2,5,2,1,2,1,2,"
        strDaydiff &= "1,1,2,1,2,2,1,2,2,1,2,1,"
        strDaydiff &= "2,1,1,2,1,2,1,2,2,2,1,2,"
        strDaydiff &= "1,2,1,1,5,2,1,2,1,2,2,2,"
        strDaydiff &= "1,2,1,1,2,1,1,2,2,1,2,2,"
        strDaydiff &= "2,1,2,1,1,2,1,1,2,1,2,2,"
        strDaydiff &= "2,1,6,1,1,2,1,1,2,1,2,2,"
        strDaydiff &= "1,2,2,1,2,1,2,1,2,1,1,2,"
        strDaydiff &= "2,1,2,1,2,2,1,2,2,3,1,2,"
        strDaydiff &= "1,2,2,1,2,1,2,2,1,2,1,2,"
        strDaydiff &= "1,1,2,1,2,1,2,2,1,2,2,1,"
        strDaydiff &= "2,1,1,2,4,1,2,2,1,2,2,1,"
        strDaydiff &= "2,1,1,2,1,1,2,2,1,2,2,2,"
        strDaydiff &= "1,2,1,1,2,1,1,2,1,2,2,2,"
        strDaydiff &= "1,2,2,3,2,1,1,2,1,2,2,1,"
        strDaydiff &= "2,2,2,1,1,2,1,1,2,1,2,1,"
        strDaydiff &= "2,2,2,1,2,1,2,1,1,5,2,1,"
        strDaydiff &= "2,2,1,2,2,1,2,1,2,1,1,2,"
        strDaydiff &= "1,2,1,2,2,1,2,1,2,2,1,2,"
        strDaydiff &= "1,1,2,1,2,4,2,1,2,2,1,2,"
        strDaydiff &= "1,1,2,1,2,1,2,1,2,2,2,1,"
        strDaydiff &= "2,1,1,2,1,1,2,1,2,2,2,1,"
        strDaydiff &= "2,2,1,1,5,1,2,1,2,2,1,2,"
        strDaydiff &= "2,2,1,1,2,1,1,2,1,2,1,2,"
        strDaydiff &= "2,2,1,2,1,2,1,1,2,1,2,1,"
        strDaydiff &= "2,2,4,2,1,2,1,1,2,1,2,1,"
        strDaydiff &= "2,1,2,2,1,2,2,1,2,1,1,2,"
        strDaydiff &= "1,2,1,2,1,2,5,2,2,1,2,1,"
        strDaydiff &= "1,2,1,2,1,2,1,2,2,1,2,2,"
        strDaydiff &= "1,1,2,1,1,2,1,2,2,2,1,2,"
        strDaydiff &= "2,1,1,2,3,2,1,2,2,1,2,2,"
        strDaydiff &= "2,1,1,2,1,1,2,1,2,1,2,2,"
        strDaydiff &= "2,1,2,1,2,1,1,2,1,2,1,2,"
        strDaydiff &= "2,2,1,5,2,1,1,2,1,2,1,2,"
        strDaydiff &= "2,1,2,2,1,2,1,1,2,1,2,1,"
        strDaydiff &= "2,1,2,2,1,2,1,2,1,2,1,2,"
        strDaydiff &= "1,5,2,1,2,2,1,2,1,2,1,2,"
        strDaydiff &= "1,2,1,2,1,2,1,2,2,1,2,2,"
        strDaydiff &= "1,1,2,1,1,5,2,2,1,2,2,2,"
        strDaydiff &= "1,1,2,1,1,2,1,2,1,2,2,2,"
        strDaydiff &= "1,2,1,2,1,1,2,1,2,1,2,2,"
        strDaydiff &= "2,1,2,1,5,1,2,1,2,1,2,1,"
        strDaydiff &= "2,2,2,1,2,1,1,2,1,2,1,2,"
        strDaydiff &= "1,2,2,1,2,1,2,1,2,1,2,1,"
        strDaydiff &= "2,1,5,2,2,1,2,1,2,1,2,1,"
        strDaydiff &= "2,1,2,1,2,1,2,2,1,2,1,2,"
        strDaydiff &= "1,2,1,1,2,1,2,5,2,2,1,2,"
        strDaydiff &= "1,2,1,1,2,1,2,1,2,2,2,1,"
        strDaydiff &= "2,1,2,1,1,2,1,2,1,2,2,2,"
        strDaydiff &= "1,2,1,2,3,2,1,1,2,2,1,2,"
        strDaydiff &= "2,2,1,2,1,1,2,1,1,2,2,1,"
        strDaydiff &= "2,2,1,2,2,1,1,2,1,2,1,2,"
        strDaydiff &= "1,2,2,4,1,2,1,2,1,2,1,2,"
        strDaydiff &= "1,2,1,2,1,2,2,1,2,1,2,1,"
        strDaydiff &= "2,1,1,2,2,1,2,1,2,2,1,2,"
        strDaydiff &= "1,5,1,2,1,2,1,2,2,2,1,2,"
        strDaydiff &= "1,2,1,1,2,1,2,1,2,2,2,1,"
        strDaydiff &= "2,1,2,1,1,5,1,2,2,1,2,2,"
        strDaydiff &= "2,1,2,1,1,2,1,1,2,2,1,2,"
        strDaydiff &= "2,2,1,2,1,1,2,1,1,2,1,2,"
        strDaydiff &= "2,2,1,2,5,1,2,1,2,1,1,2,"
        strDaydiff &= "2,1,2,2,1,2,1,2,1,2,1,2,"
        strDaydiff &= "1,2,1,2,1,2,2,1,2,1,2,1,"
        strDaydiff &= "2,3,2,1,2,2,1,2,2,1,2,1,"
        strDaydiff &= "2,1,1,2,1,2,1,2,2,2,1,2,"
        strDaydiff &= "1,2,1,1,2,1,5,2,2,1,2,2,"
        strDaydiff &= "1,2,1,1,2,1,1,2,2,1,2,2,"
        strDaydiff &= "2,1,2,1,1,2,1,1,2,1,2,2,"
        strDaydiff &= "2,1,2,2,3,2,1,1,2,1,2,2,"
        strDaydiff &= "1,2,2,1,2,1,2,1,2,1,1,2,"
        strDaydiff &= "2,1,2,1,2,2,1,2,1,2,1,1,"
        strDaydiff &= "2,1,2,5,2,1,2,2,1,2,1,2,"
        strDaydiff &= "1,1,2,1,2,1,2,2,1,2,2,1,"
        strDaydiff &= "2,1,1,2,1,2,1,2,2,1,2,2,"
        strDaydiff &= "1,5,1,2,1,1,2,2,1,2,2,2,"
        strDaydiff &= "1,2,1,1,2,1,1,2,1,2,2,2,"
        strDaydiff &= "1,2,2,1,1,5,1,2,1,2,2,1,"
        strDaydiff &= "2,2,2,1,1,2,1,1,2,1,2,1,"
        strDaydiff &= "2,2,2,1,2,1,2,1,1,2,1,2,"
        strDaydiff &= "1,2,2,1,6,1,2,1,2,1,1,2,"
        strDaydiff &= "1,2,1,2,2,1,2,2,1,2,1,2,"
        strDaydiff &= "1,1,2,1,2,1,2,2,1,2,2,1,"
        strDaydiff &= "2,1,4,1,2,1,2,1,2,2,2,1,"
        strDaydiff &= "2,1,1,2,1,1,2,1,2,2,2,1,"
        strDaydiff &= "2,2,1,1,2,1,4,1,2,2,1,2,"
        strDaydiff &= "2,2,1,1,2,1,1,2,1,2,1,2,"
        strDaydiff &= "2,2,1,2,1,2,1,1,2,1,2,1,"
        strDaydiff &= "2,2,1,2,2,4,1,1,2,1,2,1,"
        strDaydiff &= "2,1,2,2,1,2,2,1,2,1,1,2,"
        strDaydiff &= "1,2,1,2,1,2,2,1,2,2,1,2,"
        strDaydiff &= "1,1,2,4,1,2,1,2,2,1,2,2,"
        strDaydiff &= "1,1,2,1,1,2,1,2,2,2,1,2,"
        strDaydiff &= "2,1,1,2,1,1,2,1,2,2,1,2,"
        strDaydiff &= "2,5,1,2,1,1,2,1,2,1,2,2,"
        strDaydiff &= "2,1,2,1,2,1,1,2,1,2,1,2,"
        strDaydiff &= "2,2,1,2,1,2,3,2,1,2,1,2,"
        strDaydiff &= "2,1,2,2,1,2,1,1,2,1,2,1,"
        strDaydiff &= "2,1,2,2,1,2,1,2,1,2,1,2,"
        strDaydiff &= "1,2,1,2,4,2,1,2,1,2,1,2,"
        strDaydiff &= "1,2,1,1,2,2,1,2,2,1,2,2,"
        strDaydiff &= "1,1,2,1,1,2,1,2,2,1,2,2,"
        strDaydiff &= "2,1,4,1,1,2,1,2,1,2,2,2,"
        strDaydiff &= "1,2,1,2,1,1,2,1,2,1,2,2,"
        strDaydiff &= "2,1,2,1,2,1,1,5,2,1,2,2,"
        strDaydiff &= "1,2,2,1,2,1,1,2,1,2,1,2,"
        strDaydiff &= "1,2,2,1,2,1,2,1,2,1,2,1,"
        strDaydiff &= "2,1,2,1,2,5,2,1,2,1,2,1,"
        strDaydiff &= "2,1,2,1,2,1,2,2,1,2,1,2,"
        strDaydiff &= "1,2,1,1,2,1,2,2,1,2,2,1,"
        strDaydiff &= "2,1,2,3,2,1,2,1,2,2,2,1,"
        strDaydiff &= "2,1,2,1,1,2,1,2,1,2,2,2,"
        strDaydiff &= "1,2,1,2,1,1,2,1,1,2,2,1,"
        strDaydiff &= "2,2,5,2,1,1,2,1,1,2,2,1,"
        strDaydiff &= "2,2,1,2,2,1,1,2,1,2,1,2,"
        strDaydiff &= "1,2,2,1,2,1,5,2,1,2,1,2,"
        strDaydiff &= "1,2,1,2,1,2,2,1,2,1,2,1,"
        strDaydiff &= "2,1,1,2,2,1,2,1,2,2,1,2,"
        strDaydiff &= "1,2,1,1,5,2,1,2,2,2,1,2,"
        strDaydiff &= "1,2,1,1,2,1,2,1,2,2,2,1,"
        strDaydiff &= "2,1,2,1,1,2,1,1,2,2,2,1,"
        strDaydiff &= "2,2,1,5,1,2,1,1,2,2,1,2,"
        strDaydiff &= "2,2,1,2,1,1,2,1,1,2,1,2,"
        strDaydiff &= "2,2,1,2,1,2,1,5,2,1,1,2,"
        strDaydiff &= "2,1,2,2,1,2,1,2,1,2,1,1,"
        strDaydiff &= "2,2,1,2,1,2,2,1,2,1,2,1,"
        strDaydiff &= "2,1,1,2,1,6,1,2,2,1,2,1,"
        strDaydiff &= "2,1,1,2,1,2,1,2,2,1,2,2,"
        strDaydiff &= "1,2,1,1,2,1,1,2,2,1,2,2,"
        strDaydiff &= "2,1,2,3,2,1,1,2,2,1,2,2,"
        strDaydiff &= "2,1,2,1,1,2,1,1,2,1,2,2,"
        strDaydiff &= "2,1,2,2,1,1,2,1,1,5,2,2,"
        strDaydiff &= "1,2,2,1,2,1,2,1,1,2,1,2,"
        strDaydiff &= "1,2,2,1,2,2,1,2,1,2,1,1,"
        strDaydiff &= "2,1,2,2,1,5,2,2,1,2,1,2,"
        strDaydiff &= "1,1,2,1,2,1,2,2,1,2,2,1,"
        strDaydiff &= "2,1,1,2,1,2,1,2,2,1,2,2,"
        strDaydiff &= "1,2,1,1,5,1,2,1,2,2,2,2,"
        strDaydiff &= "1,2,1,1,2,1,1,2,1,2,2,2,"
        strDaydiff &= "1,2,2,1,1,2,1,1,2,1,2,2,"
        strDaydiff &= "1,2,5,2,1,2,1,1,2,1,2,1,"
        strDaydiff &= "2,2,2,1,2,1,2,1,1,2,1,2,"
        strDaydiff &= "1,2,2,1,2,2,1,5,2,1,1,2,"
        strDaydiff &= "1,2,1,2,2,1,2,1,2,2,1,2,"
        strDaydiff &= "1,1,2,1,2,1,2,2,1,2,2,1,"
        strDaydiff &= "2,1,1,2,3,2,2,1,2,2,2,1,"
        strDaydiff &= "2,1,1,2,1,1,2,1,2,2,2,1,"
        strDaydiff &= "2,2,1,1,2,1,1,2,1,2,2,1,"
        strDaydiff &= "2,2,2,3,2,1,1,2,1,2,1,2,"
        strDaydiff &= "2,2,1,2,1,2,1,1,2,1,2,1,"
        strDaydiff &= "2,2,1,2,2,1,2,1,1,2,1,2,"
        strDaydiff &= "1,5,2,2,1,2,1,2,2,1,1,2,"
        strDaydiff &= "1,2,1,2,1,2,2,1,2,2,1,2,"
        strDaydiff &= "1,1,2,1,2,1,5,2,2,1,2,2,"
        strDaydiff &= "1,1,2,1,1,2,1,2,2,2,1,2,"
        strDaydiff &= "2,1,1,2,1,1,2,1,2,2,1,2,"
        strDaydiff &= "2,2,1,1,5,1,2,1,2,1,2,2,"
        strDaydiff &= "2,1,2,1,2,1,1,2,1,2,1,2,"
        strDaydiff &= "2,1,2,2,1,2,1,1,2,1,2,1,"
        strDaydiff &= "2,1,6,2,1,2,1,1,2,1,2,1,"
        strDaydiff &= "2,1,2,2,1,2,1,2,1,2,1,2,"
        strDaydiff &= "1,2,1,2,1,2,1,2,5,2,1,2,"
        strDaydiff &= "1,2,1,1,2,1,2,2,2,1,2,2,"
        strDaydiff &= "1,1,2,1,1,2,1,2,2,1,2,2,"
        strDaydiff &= "2,1,1,2,3,2,1,2,1,2,2,2,"
        strDaydiff &= "1,2,1,2,1,1,2,1,2,1,2,2,"
        strDaydiff &= "2,1,2,1,2,1,1,2,1,2,1,2,"
        strDaydiff &= "2,1,2,5,2,1,1,2,1,2,1,2,"
        strDaydiff &= "1,2,2,1,2,1,2,1,2,1,2,1,"
        strDaydiff &= "2,1,2,1,2,2,1,2,1,2,1,2,"
        strDaydiff &= "1,5,2,1,2,1,2,2,1,2,1,2,"
        strDaydiff &= "1,2,1,1,2,1,2,2,1,2,2,1,"
        strDaydiff &= "2,1,2,1,1,5,2,1,2,2,2,1,"
        strDaydiff &= "2,1,2,1,1,2,1,2,1,2,2,2,"
        strDaydiff &= "1,2,1,2,1,1,2,1,1,2,2,2,"
        strDaydiff &= "1,2,2,1,5,1,2,1,1,2,2,1,"
        strDaydiff &= "2,2,1,2,2,1,1,2,1,1,2,2,"
        strDaydiff &= "1,2,1,2,2,1,2,1,2,1,2,1,"
        strDaydiff &= "2,1,5,2,1,2,2,1,2,1,2,1,"
        strDaydiff &= "2,1,1,2,1,2,2,1,2,2,1,2,"
        strDaydiff &= "1,2,1,1,2,1,5,2,2,2,1,2,"
        strDaydiff &= "1,2,1,1,2,1,2,1,2,2,2,1,"
        strDaydiff &= "2,1,2,1,1,2,1,1,2,2,1,2,"
        strDaydiff &= "2,2,1,2,1,4,1,1,2,1,2,2,"
        strDaydiff &= "2,2,1,2,1,1,2,1,1,2,1,2,"
        strDaydiff &= "2,2,1,2,1,2,1,2,1,1,2,1,"
        strDaydiff &= "2,2,1,2,5,2,1,2,1,2,1,1,"
        strDaydiff &= "2,1,2,2,1,2,2,1,2,1,2,1,"
        strDaydiff &= "2,1,1,2,1,2,2,1,2,2,1,2,"
        strDaydiff &= "1,5,1,2,1,2,1,2,2,2,1,2,"
        strDaydiff &= "1,2,1,1,2,1,1,2,2,1,2,2"
    End Sub

    ''' <summary>
    ''' February is stored as 0 and is replaced with 28 or 29 by fnSoltoLun before it is used.
    ''' </summary>
    Public Sub fninit_aSDay()
        '일수
        strSDay = "31,0,31,30,31,30,31,31,30,31,30,31"
    End Sub

    '평년/윤년 예외처리
    Function fnDisYoon(ByVal yy As Integer) As Integer

        ' Gregorian leap-year rule, giving 1 for a leap year. Examples: 2023 gives 0, 2024 gives
        ' 1, 1900 gives 0 and 2000 gives 1.
        If yy Mod 4 <> 0 Then
            fnDisYoon = 0
        ElseIf yy Mod 100 <> 0 Then
            fnDisYoon = 1
        ElseIf yy Mod 400 <> 0 Then
            fnDisYoon = 0
        Else
            fnDisYoon = 1
        End If
    End Function

    '양력-음력변환
    '입력:년월일 (년월일 다 받은 후 프로세스)
    '출력:변환후의 년월일
    '처리:날짜차이를 이용해 변환

    Dim aryDaydiff() As String
    Dim arySDay() As String

    ''' <summary>
    ''' Converts a solar date to lunar by counting days from a fixed start and then consuming whole
    ''' lunar years and months from the table. The result is the text "yyyy-MM-dd", and both tables
    ''' are rebuilt on every call.
    ''' </summary>
    Public Function fnSoltoLun(intYear As Integer, intMonth As Integer, intDay As Integer) As [String]

        Dim LvT As Long '기준이 되는 음력날짜 설정
        Dim sDT As Long '양력날짜
        Dim sSumT As Long '양력날짜 총 일수(어느년도이전)
        Dim aDD() As Integer '년도별 음력 총 일수
        Dim k As Integer '배열 처리를 위해-기준이되는 일자
        Dim intMonthIdx As Integer ' 처리를 위해-기준이되는 일
        Dim aSS As Integer
        Dim aTlv As Integer
        Dim aTyy As Integer
        Dim aTsha As Integer
        Dim aTwol As Integer
        Dim strResult As [String]

        '배열 초기화
        fninit_aSDay()
        fninit_aDaydiff()

        ' Split returns String arrays, so each month length and code is converted with Int or CInt
        ' wherever it is used.
        aryDaydiff = Split(strDaydiff, ",")
        arySDay = Split(strSDay, ",")


        ' Subtracting this fixed count and adding 1 makes sSumT a 1-based day number within the
        ' table's first lunar year.
        LvT = 672069
        'LvT = 1841-01 - 01
        'sDT = 1840-12 - 25
        '윤년처리
        If fnDisYoon(intYear) = 1 Then
            ' Only the February entry depends on the year, and assigning the Integer stores it as
            ' text in the String array.
            arySDay(1) = 29
        Else
            arySDay(1) = 28
        End If

        '입력된 년을  1년 = 365를 기준으로 빼야하는 것
        '근데,  1년은 365.25 - 0.25 = 365
        '그래서 4로 나누어서 갯수만큼 뺌
        '근데 100은 365.25-0.01는 365.24
        '그래서 100나누어서 빼
        '400은  365.25-0.01+0.0025  365.2425/400
        '=>  이놈은  365.2425
        sDT = (intYear - 1) * 365 + Int((intYear - 1) / 4) - Int((intYear - 1) / 100) + Int((intYear - 1) / 400)

        '년에 해당되는 일수+월에 해당되는 일수+해당일
        For k = 0 To intMonth - 2
            ' Before this loop, sDT holds the days of all whole years before intYear. Example: for
            ' 2001 it is 2000 * 365 + 500 - 20 + 5 = 730485. The loop then adds each earlier month
            ' of intYear, so for March it adds January and February.
            sDT = sDT + Int(arySDay(k))
        Next k

        '총 양력날짜 구하기
        sDT = sDT + intDay
        'sDT=오늘 양력날짜의 총 일수

        sSumT = sDT - LvT + 1
        'sSumT는 현재 양력날짜에서 기준 양력시점을 뛴 것

        '배열 초기화
        ReDim aDD(intYear - 1841)

        For k = 0 To (intYear - 1841)

            ' Sums one lunar year. Codes 1 and 2 count as a single month of 29 or 30 days, and
            ' codes 3 to 6 count as two months together (58, 59, 59 or 60 days).
            aDD(k) = 0

            'k년에 대한 날짜차이
            For intMonthIdx = 0 To 11
                Select Case CInt(aryDaydiff(k * 12 + intMonthIdx))
                    Case 1 : aSS = 29 '평달
                    Case 2 : aSS = 30 '큰달
                    Case 3 : aSS = 58 '평달-큰달
                    Case 4 : aSS = 59 '평달-평달
                    Case 5 : aSS = 59 '평달-평달
                    Case 6 : aSS = 60 '큰달-큰달
                End Select
                aDD(k) = aDD(k) + aSS
            Next intMonthIdx
        Next k

        ' Whole lunar years are subtracted while the remaining count is larger than the year's
        ' total. Afterwards aTlv is the year index and sSumT is the day within that year.
        aTlv = 0
        '1841년 시작년도 몇년도인지 알아야
        Do While sSumT > aDD(aTlv)
            sSumT = sSumT - aDD(aTlv)
            aTlv = aTlv + 1
            '일수가 넘어가면 년도를 넘김. 넘어가는 동시에 넘는 일수값은 빼주어야
        Loop

        aTyy = 0

        '3 현재시점    12 1년 수식     2  예외처리 
        Do While True
            ' For codes 1 and 2 the month length is code + 28, so 29 or 30 days. The loop
            ' subtracts month lengths until the remainder fits within the current month.
            If Int(aryDaydiff(aTlv * 12 + aTyy)) <= 2 Then
                '평년
                aSS = Int(aryDaydiff(aTlv * 12 + aTyy)) + 28
                If sSumT > aSS Then
                    sSumT = sSumT - aSS
                    aTyy = aTyy + 1
                Else
                    Exit Do
                End If
            Else
                '윤달처리
                Select Case CInt(aryDaydiff(aTlv * 12 + aTyy))
                    ' Codes 3 to 6 describe a pair of months whose lengths are listed here. Both
                    ' are subtracted before aTyy moves on by one.
                    Case 3
                        aTsha = 29
                        aTwol = 29
                    Case 4
                        aTsha = 29
                        aTwol = 30
                    Case 5
                        aTsha = 30
                        aTwol = 29
                    Case 6
                        aTsha = 30
                        aTwol = 30
                End Select

                If sSumT > aTsha Then
                    sSumT = sSumT - aTsha
                    If sSumT > aTwol Then
                        sSumT = sSumT - aTwol
                        aTyy = aTyy + 1
                    End If
                Else
                    Exit Do
                End If
            End If
        Loop
        ' Example: aTlv 0, aTyy 0 and sSumT 5 give "1841-01-05". Month and day are padded to two
        ' digits, so the month and day can be read from position 5.
        strResult = aTlv + 1841 & "-" & CStr(aTyy + 1).PadLeft(2, "0"c) & "-" & CStr(sSumT).PadLeft(2, "0"c)
        Return strResult
    End Function

    '음력명절
    '12.30-01.02: 설 연휴
    '04.08: 부처님오신날
    '08.14-08.16: 추석 연휴
    Private Function fnGetHoliday(ByVal FeteDate As Date) As String

        ' The "G" prefix is the grey colour code that fnInitCarendalDate removes from the text it
        ' shows.
        Const LF As String = "G(음)"
        Dim strMonthDay As String = ""
        Dim strSolLun As String = "" '음력 변환 날짜
        Dim strReturn As String = ""

        '+++++++++ 음력명절 체크 및 변환 ++++++++
        '양력-음력
        strSolLun = fnSoltoLun(FeteDate.Year, FeteDate.Month, FeteDate.Day)

        ' Substring(5) drops the "yyyy-" part of the fnSoltoLun result, which works only while the
        ' year has four digits.
        Select Case strSolLun.Substring(5)
            Case "01-10" : strReturn = LF & "1.10"
            Case "01-20" : strReturn = LF & "1.20"
            Case "02-01" : strReturn = LF & "2.1"
            Case "02-10" : strReturn = LF & "2.10"
            Case "02-20" : strReturn = LF & "2.20"
            Case "03-01" : strReturn = LF & "3.1"
            Case "03-10" : strReturn = LF & "3.10"
            Case "03-20" : strReturn = LF & "3.20"
            Case "04-01" : strReturn = LF & "4.1"
            Case "04-10" : strReturn = LF & "4.10"
            Case "04-20" : strReturn = LF & "4.20"
            Case "05-01" : strReturn = LF & "5.1"
            Case "05-10" : strReturn = LF & "5.10"
            Case "05-20" : strReturn = LF & "5.20"
            Case "06-01" : strReturn = LF & "6.1"
            Case "06-10" : strReturn = LF & "6.10"
            Case "06-20" : strReturn = LF & "6.20"
            Case "07-01" : strReturn = LF & "7.1"
            Case "07-10" : strReturn = LF & "7.10"
            Case "07-20" : strReturn = LF & "7.20"
            Case "08-01" : strReturn = LF & "8.1"
            Case "08-10" : strReturn = LF & "8.10"
            Case "08-20" : strReturn = LF & "8.20"
            Case "09-01" : strReturn = LF & "9.1"
            Case "09-10" : strReturn = LF & "9.10"
            Case "09-20" : strReturn = LF & "9.20"
            Case "10-01" : strReturn = LF & "10.1"
            Case "10-10" : strReturn = LF & "10.10"
            Case "10-20" : strReturn = LF & "10.20"
            Case "11-01" : strReturn = LF & "11.1"
            Case "11-10" : strReturn = LF & "11.10"
            Case "11-20" : strReturn = LF & "11.20"
            Case "12-01" : strReturn = LF & "12.1"
            Case "12-10" : strReturn = LF & "12.10"
            Case "12-20" : strReturn = LF & "12.20"

            ' A bare "R" marks a red day with no label text, since taking Substring(1) of "R"
            ' leaves an empty string.
            Case "12-30" : strReturn = "R"
            Case "01-01" : strReturn = "R설날"
            Case "01-02" : strReturn = "R"
            Case "08-14" : strReturn = "R"
            Case "08-15" : strReturn = "R추석"
            Case "08-16" : strReturn = "R"
            Case "04-08" : strReturn = "R석가탄신일"

        End Select

        '+++++++++ 양력 메모 확인 ++++++++
        '양력계산
        strMonthDay = FeteDate.ToString("MM-dd")

        ' Checked after the lunar match, so a solar holiday replaces it. Example: a day that is
        ' both lunar 08-15 and solar 08-15 returns "R광복절".
        Select Case strMonthDay
            Case "01-01" : strReturn = "R신정"
            Case "03-01" : strReturn = "R삼일절"
            Case "04-05" : strReturn = "B식목일"
            Case "05-01" : strReturn = "B근로자의날"
            Case "05-05" : strReturn = "R어린이날"
            Case "05-08" : strReturn = "B어버이날"
            Case "05-15" : strReturn = "B스승의날"
            Case "06-06" : strReturn = "R현충일"
            Case "06-25" : strReturn = "B6.25사변일"
            Case "07-17" : strReturn = "B제헌절"
            Case "08-15" : strReturn = "R광복절"
            Case "10-01" : strReturn = "B국군의날"
            Case "10-03" : strReturn = "R개천절"
            Case "10-09" : strReturn = "B한글날"
            Case "12-25" : strReturn = "R크리스마스"
        End Select

        ' An empty string means the date matched neither list.
        Return strReturn
    End Function



    Private Sub lblPreYear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPreYear.Click
        ' AddYears clamps a leap day, so 29 February becomes 28 February in the year before.
        dtCurrDate = dtCurrDate.AddYears(-1)
        fnInitCarendalDate()
        RaiseEvent evDateChange(Me, e)
    End Sub

    Private Sub lblPreMonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPreMonth.Click
        ' AddMonths clamps to the month's last day. Example: 31 March minus one month gives 28 or
        ' 29 February, and later moves continue from that day.
        dtCurrDate = dtCurrDate.AddMonths(-1)
        fnInitCarendalDate()
        RaiseEvent evDateChange(Me, e)
    End Sub

    Private Sub lblNextMonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNextMonth.Click
        dtCurrDate = dtCurrDate.AddMonths(1)
        fnInitCarendalDate()
        RaiseEvent evDateChange(Me, e)
    End Sub

    Private Sub lblNextYear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNextYear.Click
        dtCurrDate = dtCurrDate.AddYears(1)
        fnInitCarendalDate()
        RaiseEvent evDateChange(Me, e)
    End Sub

    Private Sub lblNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNow.Click
    End Sub

    Private Sub lbl_curr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_curr.Click
        ' Now carries the current time. Only its year and month matter to the grid, but dtCurrDate
        ' keeps the time until a cell click replaces it with the cell's date.
        dtCurrDate = Now
        fnInitCarendalDate()
        RaiseEvent evDateChange(Me, e)
    End Sub

End Class
