''' <summary>
''' Wraps a start picker, an end picker and previous/next/today/term buttons into a control that
''' pages a date range by a chosen unit: one day, one week, one month, three months or one year. The
''' blnisEvent flag mutes the pickers' ValueChanged handlers while the code sets values itself.
''' Setting the flag back to blnLoadTF keeps the handlers muted until Load has run.
''' fnChangeViewTermButton and fnViewTermStatusChange keep visibility and display formats in step
''' with the single-date or range mode. fnGetStartDate and fnGetEndDate turn the shown values into a
''' start and end snapped to the paging unit.
''' </summary>
<System.ComponentModel.DefaultEvent("evDateValueChanged")> _
Public Class PriviNixDateTermPicker

    Private blnViewTermTF As Boolean = False
    Private blnViewTermEnabledTF As Boolean = True
    ''' <summary>
    ''' Gates evDateValueChanged for edits made directly in either picker; the button handlers raise
    ''' the event whatever this is set to.
    ''' </summary>
    Private blnCalendarEventTF As Boolean = False
    ''' <summary>
    ''' The paging unit, which decides the step size, the display format and how the getters snap
    ''' dates; it defaults to month.
    ''' </summary>
    Private PreNextTerm As PreNextTermDiv = PreNextTermDiv.TermOneMonth
    ''' <summary>
    ''' The largest allowed gap between the two pickers, in calendar months, enforced by
    ''' MaxTermCheck; zero or less turns the limit off.
    ''' </summary>
    Private intMaxTerm As Integer = 36
    ''' <summary>
    ''' While False, both picker ValueChanged handlers exit at once, so values set by code don't
    ''' cascade back into each other.
    ''' </summary>
    Private blnisEvent As Boolean = False
    ''' <summary>
    ''' Becomes True once the first Load has run; every place that restores blnisEvent copies this,
    ''' so handlers stay muted before Load.
    ''' </summary>
    Private blnLoadTF As Boolean = False

    Private blnCustomFormatUseTF As Boolean = False
    Private strCusTomFormat As String
    Private blnEnterToTabTF As Boolean = False


    Public Enum PreNextTermDiv
        TermOneDay = 1
        TermOneWeek = 2
        TermOneMonth = 3
        TermOneYear = 4
        TermThreeMonth = 5

        ''' <summary>
        ''' Shares the value 1 with TermOneDay, so Select Case treats it as a day term.
        ''' </summary>
        Term = 1

        ' Names the other parts' designers use, each on the term it pages by.
        PreNextDay = TermOneDay
        TermDay = TermOneDay
        Month = TermOneMonth
        Bulan = TermOneMonth
        DayMonth = TermOneMonth
        DiffOutMonth = TermOneMonth
        Monthly_Plus = TermOneMonth
        MonthlyMiddleMonth = TermOneMonth
        YM_AddSubtract = TermOneMonth
        YEAR = TermOneYear

    End Enum

    Public Event evDateValueChanged(sender As Object, e As System.EventArgs)
    Public Event evViewStatusChanged(sender As Object, e As System.EventArgs)

    Private Sub PriviNixDateTermPicker_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Runs the setup only on the first Load, so the start date isn't reset if Load fires
        ' again.
        If blnLoadTF = False Then
            Call fnChangeViewTermButton()
            ' At this point blnisEvent is still False, so setting the start date here doesn't
            ' trigger the ValueChanged handler.
            Select Case PreNextTerm
                Case PreNextTermDiv.TermOneDay, PreNextTermDiv.TermOneWeek
                    Me.dtpStartDate.Value = Now
                Case PreNextTermDiv.TermOneMonth, PreNextTermDiv.TermOneYear, PreNextTermDiv.TermThreeMonth
                    ' Units of a month or longer start on the first of the current month, for
                    ' example the first of May when loaded on 17 May.
                    Me.dtpStartDate.Value = New DateTime(Now.Year, Now.Month, 1)
            End Select
            blnLoadTF = True
            ' Turns the picker handlers on only after the start date is in place.
            blnisEvent = blnLoadTF
            ' Captures the start picker's format after the refresh above, so fnSetCustomFormat has
            ' a value to return even when never set.
            strCusTomFormat = Me.dtpStartDate.CustomFormat
        End If
    End Sub

#Region "오픈속성"
    Public Property fnSetEnterToTabTF() As Boolean
        Get
            Return blnEnterToTabTF
        End Get
        Set(ByVal value As Boolean)
            blnEnterToTabTF = value
        End Set
    End Property

    ''' <summary>
    ''' When True, strCusTomFormat replaces the unit-based format chosen in fnViewTermStatusChange.
    ''' </summary>
    Public Property fnSetCustomFormatUseTF() As Boolean
        Get
            Return blnCustomFormatUseTF
        End Get
        Set(ByVal value As Boolean)
            blnCustomFormatUseTF = value
            Call fnChangeViewTermButton()
        End Set
    End Property

    Public Property fnSetCustomFormat() As String
        Get
            Return strCusTomFormat
        End Get
        Set(ByVal value As String)
            strCusTomFormat = value
            Call fnChangeViewTermButton()
        End Set
    End Property


    Public Property fnSetViewDefaultTerm() As Boolean
        Get
            Return blnViewTermTF
        End Get
        Set(ByVal value As Boolean)
            blnViewTermTF = value
            Call fnChangeViewTermButton()
        End Set
    End Property

    Public Property fnSetCalendarEnentEnabled() As Boolean
        Get
            Return blnCalendarEventTF
        End Get
        Set(ByVal value As Boolean)
            blnCalendarEventTF = value
        End Set
    End Property

    ''' <summary>
    ''' Turning this off hides the term button and end picker and forces range mode off through
    ''' fnChangeViewTermButton.
    ''' </summary>
    Public Property fnSetViewTermEnabled() As Boolean
        Get
            Return blnViewTermEnabledTF
        End Get
        Set(ByVal value As Boolean)
            blnViewTermEnabledTF = value
            Call fnChangeViewTermButton()
        End Set
    End Property

    ''' <summary>
    ''' Counted in months, whatever the paging unit.
    ''' </summary>
    Public Property fnSetMaxTerm() As Integer
        Get
            Return intMaxTerm
        End Get
        Set(ByVal value As Integer)
            intMaxTerm = value
        End Set
    End Property

    Public Property fnSetPreNextTerm() As PreNextTermDiv
        Get
            Return PreNextTerm
        End Get
        Set(ByVal value As PreNextTermDiv)
            PreNextTerm = value
            Call fnChangeViewTermButton()
        End Set
    End Property

#End Region


#Region "시작일자"
    ''' <summary>
    ''' Formats the picker value as text and converts it back to Date, which drops the time and
    ''' snaps to the start of the unit. For example, 17 May 14:20 with a month term gives 1 May
    ''' 00:00, and the same value with a year term gives 1 January 00:00.
    ''' </summary>
    Public Function fnGetStartDate() As Date
        Dim dtRtn As Date = Now
        Try

            Select Case PreNextTerm
                Case PreNextTermDiv.TermOneDay, PreNextTermDiv.TermOneWeek
                    dtRtn = Me.dtpStartDate.Value.ToString("yyyy-MM-dd")
                Case PreNextTermDiv.TermOneMonth, PreNextTermDiv.TermThreeMonth
                    dtRtn = Me.dtpStartDate.Value.ToString("yyyy-MM-01")
                Case PreNextTermDiv.TermOneYear
                    dtRtn = Me.dtpStartDate.Value.ToString("yyyy-01-01")
                Case Else
                    dtRtn = Me.dtpStartDate.Value.ToString("yyyy-MM-dd")
            End Select

        Catch ex As Exception
            ' Wraps any failure with the class and method name prefixed, keeping the original as
            ' inner exception.
            Throw New Exception("PriviNixDateTermPicker:fnGetStartDate:0" & ex.Message & vbCrLf, ex)
        End Try
        Return dtRtn
    End Function

    Public WriteOnly Property fnSetStartDate() As Date
        Set(ByVal value As Date)
            ' Mutes the handlers so setting the value doesn't realign the end picker or raise
            ' events.
            blnisEvent = False
            Select Case PreNextTerm
                Case PreNextTermDiv.TermOneDay, PreNextTermDiv.TermOneWeek
                    Me.dtpStartDate.Value = value
                Case PreNextTermDiv.TermOneMonth, PreNextTermDiv.TermOneYear, PreNextTermDiv.TermThreeMonth
                    ' Month, quarter and year terms store the first of the month; the year is not
                    ' snapped here, only in fnGetStartDate.
                    Me.dtpStartDate.Value = New DateTime(value.Year, value.Month, 1)
            End Select
            blnisEvent = blnLoadTF
        End Set
    End Property
#End Region

#Region "마지막일자"
    ''' <summary>
    ''' Builds the first instant after the range, then subtracts 31 seconds. In range mode, the end
    ''' picker's unit is advanced by one. In single mode, the start picker is advanced by the term
    ''' length. For example, a single-mode month term on 1 March gives 1 April 00:00, returned as 31
    ''' March 23:59:29.
    ''' </summary>
    Public Function fnGetEndDate() As Date
        Dim dtRtn As Date = Now
        Try
            If Me.blnViewTermTF Then
                Select Case PreNextTerm
                    Case PreNextTermDiv.TermOneDay, PreNextTermDiv.TermOneWeek
                        ' In range mode the end picker shows the last day included, so one day is
                        ' added before the offset at the end; a week term adds one day here, not
                        ' seven.
                        dtRtn = Me.dtpEndDate.Value.AddDays(1).ToString("yyyy-MM-dd")
                    Case PreNextTermDiv.TermOneMonth, PreNextTermDiv.TermThreeMonth
                        dtRtn = Me.dtpEndDate.Value.AddMonths(1).ToString("yyyy-MM-01")
                    Case PreNextTermDiv.TermOneYear
                        dtRtn = Me.dtpEndDate.Value.AddYears(1).ToString("yyyy-01-01")
                    Case Else
                        dtRtn = Me.dtpEndDate.Value.ToString("yyyy-MM-dd")
                End Select
            Else
                Select Case PreNextTerm
                    Case PreNextTermDiv.TermOneDay
                        dtRtn = Me.dtpStartDate.Value.AddDays(1).ToString("yyyy-MM-dd")
                    Case PreNextTermDiv.TermOneWeek
                        ' In single mode a week covers seven days counted from the start date.
                        dtRtn = Me.dtpStartDate.Value.AddDays(7).ToString("yyyy-MM-dd")
                    Case PreNextTermDiv.TermOneMonth
                        dtRtn = Me.dtpStartDate.Value.AddMonths(1).ToString("yyyy-MM-01")
                    Case PreNextTermDiv.TermThreeMonth
                        dtRtn = Me.dtpStartDate.Value.AddMonths(3).ToString("yyyy-MM-01")
                    Case PreNextTermDiv.TermOneYear
                        dtRtn = Me.dtpStartDate.Value.AddYears(1).ToString("yyyy-01-01")
                    Case Else
                        dtRtn = Me.dtpStartDate.Value.ToString("yyyy-MM-dd")
                End Select

            End If
        Catch ex As Exception
            Throw New Exception("PriviNixDateTermPicker:fnGetEndDate:0" & ex.Message & vbCrLf, ex)
        End Try

        Return dtRtn.AddSeconds(-31)
    End Function

    Public WriteOnly Property fnSetEndDate() As Date
        Set(ByVal value As Date)
            blnisEvent = False
            Select Case PreNextTerm
                Case PreNextTermDiv.TermOneDay, PreNextTermDiv.TermOneWeek
                    Me.dtpEndDate.Value = value
                Case PreNextTermDiv.TermOneMonth, PreNextTermDiv.TermOneYear, PreNextTermDiv.TermThreeMonth
                    Me.dtpEndDate.Value = New DateTime(value.Year, value.Month, 1)
            End Select
            blnisEvent = blnLoadTF
        End Set
    End Property

    ''' <summary>
    ''' Takes the first of the next month and subtracts one day; for 10 February 2024 that is 1
    ''' March minus a day, giving 29 February.
    ''' </summary>
    Public WriteOnly Property fnSetMonthEnd() As DateTime
        Set(ByVal value As DateTime)
            blnisEvent = False
            Me.dtpEndDate.Value = CDate(value.AddMonths(1).ToString("yyyy-MM-01")).AddDays(-1)
            blnisEvent = blnLoadTF
        End Set
    End Property

    Public WriteOnly Property fnSetMonthStart() As DateTime
        Set(ByVal value As DateTime)
            blnisEvent = False
            ' The formatted text is converted implicitly to a Date on the first of the given
            ' month.
            Me.dtpStartDate.Value = value.ToString("yyyy-MM-01")
            blnisEvent = blnLoadTF
        End Set
    End Property

#End Region


#Region "이벤트"
    ''' <summary>
    ''' Applies the enabled and range-mode settings to the term button and end picker, then
    ''' refreshes formats through fnViewTermStatusChange. Property setters call this, so it can run
    ''' before Load while events are still muted.
    ''' </summary>
    Private Sub fnChangeViewTermButton()
        If blnViewTermEnabledTF Then
            Me.btnViewTermTF.Visible = True
            If blnViewTermTF Then
                Me.dtpEndDate.Visible = True
            Else
                Me.dtpEndDate.Visible = False
            End If
        Else
            Me.btnViewTermTF.Visible = False
            Me.dtpEndDate.Visible = False
            ' Clearing the range flag keeps the mode consistent when the term button is hidden.
            blnViewTermTF = False
        End If
        fnViewTermStatusChange()
    End Sub

    Private Sub btnViewTermTF_Click(sender As System.Object, e As System.EventArgs) Handles btnViewTermTF.Click
        ' Guards clicks when term view is disabled; the button is normally hidden then.
        If blnViewTermEnabledTF = False Then Exit Sub
        blnViewTermTF = Not blnViewTermTF
        ' evViewStatusChanged fires before the refresh, so handlers see the new mode but the old
        ' formats and visibility.
        RaiseEvent evViewStatusChanged(Me, New System.EventArgs)
        fnViewTermStatusChange()
    End Sub

    ''' <summary>
    ''' Switches between range mode, which shows the end picker and hides the paging buttons, and
    ''' single mode, which does the reverse. It then sets the display format for the unit and raises
    ''' evDateValueChanged if handlers are live.
    ''' </summary>
    Private Sub fnViewTermStatusChange()

        If blnViewTermTF Then
            If PreNextTerm = PreNextTermDiv.TermOneDay Then
                btnViewTermTF.ButtonType2 = PriviNixButtonMini.ButonTypeText.TypeTermDay
            Else
                btnViewTermTF.ButtonType2 = PriviNixButtonMini.ButonTypeText.TypeTermMonth
            End If
            Me.dtpEndDate.Visible = True
            Me.btnPrev.Visible = False
            Me.btnNext.Visible = False
            Me.btnToday.Visible = False
        Else
            btnViewTermTF.ButtonType2 = PriviNixButtonMini.ButonTypeText.TypeTerm
            ' Leaving range mode keeps the end picker's date as the single shown date.
            Me.dtpStartDate.Value = Me.dtpEndDate.Value
            Me.dtpEndDate.Visible = False
            Me.btnPrev.Visible = True
            Me.btnNext.Visible = True
            Me.btnToday.Visible = True
        End If

        Select Case PreNextTerm
            Case PreNextTermDiv.TermOneDay, PreNextTermDiv.TermOneWeek
                dtpStartDate.CustomFormat = "yyyy-MM-dd"
            Case PreNextTermDiv.TermOneMonth, PreNextTermDiv.TermThreeMonth
                dtpStartDate.CustomFormat = "yyyy년 MM월"
            Case PreNextTermDiv.TermOneYear
                dtpStartDate.CustomFormat = "yyyy년"
            Case Else
                dtpStartDate.CustomFormat = "yyyy-MM-dd"
        End Select


        If blnCustomFormatUseTF Then dtpStartDate.CustomFormat = Me.strCusTomFormat
        ' The end picker uses the same format with a leading tilde, so the two pickers read as a
        ' range.
        Me.dtpEndDate.CustomFormat = "~" & Me.dtpStartDate.CustomFormat

        If blnisEvent Then
            RaiseEvent evDateValueChanged(Me, New System.EventArgs)
        End If
    End Sub


    ''' <summary>
    ''' The handlers are muted while stepping back one unit, so the term-span alignment in
    ''' dtpStartDate_ValueChanged is not applied.
    ''' </summary>
    Private Sub btnPrev_Click(sender As System.Object, e As System.EventArgs) Handles btnPrev.Click
        blnisEvent = False
        Select Case PreNextTerm
            Case PreNextTermDiv.TermOneDay
                Me.dtpStartDate.Value = Me.dtpStartDate.Value.AddDays(-1)
            Case PreNextTermDiv.TermOneWeek
                Me.dtpStartDate.Value = Me.dtpStartDate.Value.AddDays(-7)
            Case PreNextTermDiv.TermOneMonth
                Me.dtpStartDate.Value = Me.dtpStartDate.Value.AddMonths(-1)
            Case PreNextTermDiv.TermThreeMonth
                Me.dtpStartDate.Value = Me.dtpStartDate.Value.AddMonths(-3)
            Case PreNextTermDiv.TermOneYear
                Me.dtpStartDate.Value = Me.dtpStartDate.Value.AddYears(-1)
            Case Else
                Me.dtpStartDate.Value = Me.dtpStartDate.Value.AddDays(-1)
        End Select
        ' In single mode the end picker gets exactly the start value, not start plus a span.
        If blnViewTermTF = False Then Me.dtpEndDate.Value = Me.dtpStartDate.Value
        blnisEvent = blnLoadTF
        ' Raised whatever blnCalendarEventTF holds, and also before Load.
        RaiseEvent evDateValueChanged(Me, New System.EventArgs)
    End Sub

    Private Sub btnNext_Click(sender As System.Object, e As System.EventArgs) Handles btnNext.Click
        blnisEvent = False
        Select Case PreNextTerm
            Case PreNextTermDiv.TermOneDay
                Me.dtpStartDate.Value = Me.dtpStartDate.Value.AddDays(1)
            Case PreNextTermDiv.TermOneWeek
                Me.dtpStartDate.Value = Me.dtpStartDate.Value.AddDays(7)
            Case PreNextTermDiv.TermOneMonth
                Me.dtpStartDate.Value = Me.dtpStartDate.Value.AddMonths(1)
            Case PreNextTermDiv.TermThreeMonth
                Me.dtpStartDate.Value = Me.dtpStartDate.Value.AddMonths(3)
            Case PreNextTermDiv.TermOneYear
                Me.dtpStartDate.Value = Me.dtpStartDate.Value.AddYears(1)
            Case Else
                Me.dtpStartDate.Value = Me.dtpStartDate.Value.AddDays(1)
        End Select
        If blnViewTermTF = False Then Me.dtpEndDate.Value = Me.dtpStartDate.Value
        blnisEvent = blnLoadTF
        RaiseEvent evDateValueChanged(Me, New System.EventArgs)
    End Sub

    Private Sub btnToday_Click(sender As System.Object, e As System.EventArgs) Handles btnToday.Click
        blnisEvent = False
        ' Today keeps the current time of day; it is not snapped to the first of the month.
        Me.dtpStartDate.Value = Now
        If blnViewTermTF = False Then Me.dtpEndDate.Value = Me.dtpStartDate.Value

        blnisEvent = blnLoadTF
        RaiseEvent evDateValueChanged(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Keeps the end at or after the start. In single mode it also moves the end to the last unit
    ''' covered: 6 days on for a week, 2 months on for three months, and the same value otherwise.
    ''' The gap is then clamped to intMaxTerm months.
    ''' </summary>
    Private Sub dtpStartDate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpStartDate.ValueChanged
        If blnisEvent = False Then Exit Sub
        If DateTime.Compare(Me.dtpStartDate.Value, Me.dtpEndDate.Value) > 0 Then
            blnisEvent = False
            Me.dtpEndDate.Value = Me.dtpStartDate.Value
            blnisEvent = blnLoadTF
        End If

        If blnViewTermTF = False Then
            blnisEvent = False

            Select Case PreNextTerm
                Case PreNextTermDiv.TermOneDay
                    Me.dtpEndDate.Value = Me.dtpStartDate.Value
                Case PreNextTermDiv.TermOneWeek
                    Me.dtpEndDate.Value = Me.dtpStartDate.Value.AddDays(6)
                Case PreNextTermDiv.TermOneMonth
                    Me.dtpEndDate.Value = Me.dtpStartDate.Value
                Case PreNextTermDiv.TermThreeMonth
                    Me.dtpEndDate.Value = Me.dtpStartDate.Value.AddMonths(2)
                Case PreNextTermDiv.TermOneYear
                    Me.dtpEndDate.Value = Me.dtpStartDate.Value
            End Select
            blnisEvent = blnLoadTF
        End If
        If MaxTermCheck() = False Then
            blnisEvent = False
            ' Clamps the end to start plus intMaxTerm; for example, start 15 January 2023 with a
            ' 36-month limit gives an end of 15 January 2026.
            Me.dtpEndDate.Value = Me.dtpStartDate.Value.AddMonths(intMaxTerm)
            blnisEvent = blnLoadTF
        End If

        If blnCalendarEventTF Then RaiseEvent evDateValueChanged(Me, New System.EventArgs)
    End Sub


    ''' <summary>
    ''' Mirrors the start handler from the other side: a start after the end is pulled back, and an
    ''' over-long range moves the start to intMaxTerm months before the end.
    ''' </summary>
    Private Sub dtpEndDate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpEndDate.ValueChanged
        If blnisEvent = False Then Exit Sub

        If DateTime.Compare(dtpEndDate.Value, dtpStartDate.Value) < 0 Then
            blnisEvent = False
            Me.dtpStartDate.Value = Me.dtpEndDate.Value
            blnisEvent = blnLoadTF
        End If

        If MaxTermCheck() = False Then
            blnisEvent = False
            Me.dtpStartDate.Value = Me.dtpEndDate.Value.AddMonths(intMaxTerm * -1)
            blnisEvent = blnLoadTF
        End If

        If blnCalendarEventTF Then RaiseEvent evDateValueChanged(Me, New System.EventArgs)

    End Sub


    ''' <summary>
    ''' DateDiff by month counts month boundaries crossed and ignores days. For example, 31 January
    ''' to 1 February counts as 1, and 15 January 2023 to 1 February 2026 counts as 37, which fails
    ''' the default limit of 36.
    ''' </summary>
    Private Function MaxTermCheck() As Boolean
        Dim rtntf As Boolean = True
        Dim intDiffMonth As Integer = 0
        If intMaxTerm > 0 Then
            intDiffMonth = (CInt(System.Math.Abs(DateDiff(DateInterval.Month, Me.dtpStartDate.Value, Me.dtpEndDate.Value))))
            If intDiffMonth > intMaxTerm Then rtntf = False
        End If
        Return rtntf
    End Function

#End Region

#Region "컴포넌트 설정"
    ''' <summary>
    ''' Fills a combo box with the five terms in the order day, month, week, year, three months,
    ''' then selects the first, the day entry. BeginUpdate and EndUpdate wrap the batch of changes.
    ''' </summary>
    Public Shared Sub fnSetComboPreNextTerm(cboCombo As ComboBox)
        cboCombo.BeginUpdate()
        cboCombo.Items.Clear()

        cboCombo.Items.Add(New Quariza.MyCode("하루", PreNextTermDiv.TermOneDay))
        cboCombo.Items.Add(New Quariza.MyCode("한달", PreNextTermDiv.TermOneMonth))
        cboCombo.Items.Add(New Quariza.MyCode("한주", PreNextTermDiv.TermOneWeek))
        cboCombo.Items.Add(New Quariza.MyCode("1년", PreNextTermDiv.TermOneYear))
        cboCombo.Items.Add(New Quariza.MyCode("3개월", PreNextTermDiv.TermThreeMonth))

        cboCombo.SelectedIndex = 0
        cboCombo.EndUpdate()
    End Sub

#End Region

    ''' <summary>
    ''' Handles both pickers. OnKeyDown passes the key to this control's own KeyDown listeners, then
    ''' Enter is turned into Tab to move focus on when enabled.
    ''' </summary>
    Private Sub dtpStartDate_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpStartDate.KeyDown, dtpEndDate.KeyDown
        MyBase.OnKeyDown(e)
        If blnEnterToTabTF Then
            If e.KeyData = Keys.Enter Then
                SendKeys.Send("{TAB}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes the control's enabled state to both ButtonEnabled and Enabled on each of the four
    ''' buttons.
    ''' </summary>
    Protected Overrides Sub OnEnabledChanged(e As System.EventArgs)
        MyBase.OnEnabledChanged(e)
        btnViewTermTF.ButtonEnabled = Me.Enabled
        btnNext.ButtonEnabled = Me.Enabled
        btnPrev.ButtonEnabled = Me.Enabled
        btnToday.ButtonEnabled = Me.Enabled

        btnViewTermTF.Enabled = Me.Enabled
        btnNext.Enabled = Me.Enabled
        btnPrev.Enabled = Me.Enabled
        btnToday.Enabled = Me.Enabled
    End Sub


End Class
