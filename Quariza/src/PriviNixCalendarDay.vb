''' <summary>
''' A calendar day cell that shows a day number and holiday text, colours itself by weekday and by
''' whether it is today, and holds item controls in pnlItems. The day number and holiday text are
''' set by fnSetDay, which also works out the cell's date and background. fnItemAdd gives each new
''' item the image list and item menu that are current when it is added, so fnSetImageList and
''' fnPopMenuCellitem must be set first. Label clicks, double-clicks, mouse entry on the item panel,
''' and item double-clicks are raised again as cell events that carry dtCurrDate or the item's keys.
''' </summary>
<System.ComponentModel.DefaultEvent("evCellClick")> _
Public Class PriviNixCalendarDay
    Sub New()
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

    End Sub
#Region "Property Declare"
    Private ImgIcon As ImageList
    Private dtCurrDate As DateTime
    Private dtToday As DateTime = Now
    ''' <summary>
    ''' The day of the month shown in lblDays. It is 0 until fnSetDay runs and after fnInitControl.
    ''' </summary>
    Private intSelDay As Integer = 0

    ''' <summary>
    ''' The menu passed to each item when fnItemAdd runs. It is not applied to items that already
    ''' exist.
    ''' </summary>
    Private WithEvents PopMenuCellItem As ContextMenuStrip
#End Region


    Public Event evCellClick(ByVal sender As Object, ByVal e As System.EventArgs, ByVal dtSelectDate As DateTime)
    Public Event evCellDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs, ByVal dtSelectDate As DateTime)
    Public Event evCellMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs, ByVal dtSelectDate As DateTime)
    Public Event evItemDoubleClick(ByVal sender As Object, ByVal ItemDiv As String, ByVal ItemIdx As Integer)


    ''' <summary>
    ''' Load calls fnInitControl, which clears the date, day and labels. A fnSetDay call made before
    ''' the control first loads is therefore wiped out.
    ''' </summary>
    Private Sub PriviNixCalendarDay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fnInitControl()
    End Sub

#Region "Property  Define"
    ''' <summary>
    ''' Cell의 팝업메뉴 설정
    ''' </summary>
    Public Property fnPopMenuCell() As ContextMenuStrip
        Get
            ' Maps to the control's own ContextMenuStrip, so this menu belongs to the cell itself,
            ' not to its items.
            Return Me.ContextMenuStrip
        End Get
        Set(ByVal value As ContextMenuStrip)
            Me.ContextMenuStrip = value
        End Set
    End Property

    Public Property fnPopMenuCellitem() As ContextMenuStrip
        Get
            Return PopMenuCellItem
        End Get
        Set(ByVal value As ContextMenuStrip)
            PopMenuCellItem = value
        End Set
    End Property


    ''' <summary>
    ''' Control 초기화
    ''' </summary>
    Public Sub fnInitControl()
        Try
            fnItemClear()
            ' Sets the date to the current date and time. fnGetDate drops the time part.
            dtCurrDate = Now()
            intSelDay = 0
            lblDays.Text = ""
            lblHoliday.Text = ""

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' ImageList 설정
    ''' </summary>
    ''' <value>설정할 ImageList</value>
    Public WriteOnly Property fnSetImageList() As ImageList
        Set(ByVal value As ImageList)
            ImgIcon = value
        End Set
    End Property
    ''' <summary>
    ''' 선택된 날짜의 배경색 설정
    ''' </summary>
    Public Sub fnSetSelectedDay()
        ' fnSetUnSelectedDay is the call that removes this highlight.
        Me.BackColor = Color.Silver

    End Sub
    ''' <summary>
    ''' 선택되지 않은 날짜의 배경색 설정
    ''' </summary>
    Public Sub fnSetUnSelectedDay()
        ' This tests for the same year and month as now.
        If dtCurrDate.Year = Now().Year AndAlso dtCurrDate.Month = Now().Month Then

            ' A cell is marked as today only when dtCurrDate has the current year and month and
            ' intSelDay equals today's day. For example, if today is day 14, a cell in this month
            ' with intSelDay 14 turns Moccasin, while day 15 or any cell in another month turns
            ' WhiteSmoke.
            If intSelDay = Now().Day Then
                Me.BackColor = Color.Moccasin
            Else
                Me.BackColor = Color.WhiteSmoke
            End If
        Else
            Me.BackColor = Color.WhiteSmoke

        End If
    End Sub
    ''' <summary>
    ''' Item 등록
    ''' </summary>
    ''' <param name="ItemDiv">Item 고유 구분자(필수)</param>
    ''' <param name="Idx">Item key(필수)</param>
    ''' <param name="ItemName">출력할 Item 명(필수)</param>
    ''' <param name="ItemToolTip">Item에 입력되는 ToolTip(필수-공백 가능)</param>
    ''' <param name="ImageIndex">Item에 나타나는 Image 번호</param>
    Public Sub fnItemAdd(ByVal ItemDiv As String, ByVal Idx As Integer, ByVal ItemName As String, ByVal ItemToolTip As String, ByVal ImageIndex As Integer, ByVal ItemColor As Color)
        Try
            ' Setting Parent adds the item to pnlItems. The item's double-click is routed to
            ' InItemDoubleClick. Any exception is ignored, so a failed add shows nothing.
            With New PriviNixCalendarDayItem(ItemDiv, Idx, ImageIndex, ItemName, ItemColor)
                .Parent = pnlItems
                .fnSetImageList = ImgIcon
                .fnSetToolTip = ItemToolTip
                .fnPopMenuCellitem = Me.fnPopMenuCellitem
                .BringToFront()
                AddHandler .evItemDoubleClick, AddressOf InItemDoubleClick
            End With
        Catch ex As Exception
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Item Clear
    ''' </summary>
    Public Sub fnItemClear()
        Dim ItemCnt As Integer = 0
        Try
            ' Disposing a control inside For Each removes it from the collection being walked, so
            ' some items can be skipped. The second pass counts the items left, and the loop
            ' repeats until none remain. Items are matched by type name, so other controls in the
            ' panel stay.
            Do
                ItemCnt = 0

                For Each obj In pnlItems.Controls
                    If obj.GetType.Name = "PriviNixCalendarDayItem" Then
                        obj.dispose()
                    End If
                Next

                For Each obj In pnlItems.Controls
                    If obj.GetType.Name = "PriviNixCalendarDayItem" Then
                        ItemCnt = ItemCnt + 1
                    End If
                Next
            Loop Until ItemCnt = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' 위치된 날짜 반환
    ''' </summary>
    Public Function fnGetDay() As Integer
        Return intSelDay
    End Function
    ''' <summary>
    ''' 위치한 기준 날짜의 정보 반환
    ''' </summary>
    Public Function fnGetDate() As DateTime
        Return dtCurrDate.Date
    End Function
    ''' <summary>
    ''' Day의 기본 날짜 및 정보 설정 
    ''' </summary>
    ''' <param name="InCurrDate">Day에 설정된 날짜 </param>
    ''' <param name="Days">표현하고자하는 날짜</param>
    ''' <param name="Holiday">Day에 표시할 정보(Holiday)</param>
    ''' <param name="HColor">Holiday 글자색</param>
    Public Sub fnSetDay(ByVal InCurrDate As DateTime, ByVal Days As Integer, ByVal Holiday As String, ByVal HColor As System.Drawing.Color)
        Try
            ' The cell's actual date is built from this date's year and month plus Days. If Days
            ' is 31 in a 30-day month, the DateTime constructor throws. The exception is caught,
            ' so lblDays already shows 31 while the colours, Tag and holiday text keep their old
            ' values.
            dtCurrDate = InCurrDate
            intSelDay = Days
            lblDays.Text = intSelDay.ToString
            ' HColor selects the mode and also colours the holiday text. Black gives the normal
            ' weekday colours, Gray gives pale tints, and any other colour is used directly for
            ' the day number. Color equality also compares the known-colour name, so a FromArgb
            ' black does not match Color.Black.
            Select Case HColor
                Case Drawing.Color.Black
                    Dim weekday As DayOfWeek = (New DateTime(dtCurrDate.Year, dtCurrDate.Month, Days)).DayOfWeek
                    Select Case weekday
                        Case DayOfWeek.Sunday
                            lblDays.ForeColor = Color.OrangeRed
                        Case DayOfWeek.Saturday
                            lblDays.ForeColor = Color.DodgerBlue
                        Case Else
                            lblDays.ForeColor = Color.Black
                    End Select


                Case System.Drawing.Color.Gray
                    Dim weekday As DayOfWeek = (New DateTime(dtCurrDate.Year, dtCurrDate.Month, Days)).DayOfWeek
                    Select Case weekday
                        Case DayOfWeek.Sunday
                            ' These are pale versions of the Sunday red, the Saturday blue and the
                            ' weekday black.
                            lblDays.ForeColor = Color.FromArgb(255, 225, 225)
                        Case DayOfWeek.Saturday
                            lblDays.ForeColor = Color.FromArgb(202, 238, 238)
                        Case Else
                            lblDays.ForeColor = Color.FromArgb(235, 235, 235)
                    End Select

                Case Else
                    lblDays.ForeColor = HColor

            End Select

            ' Tag holds the cell's date at midnight. The cell events pass dtCurrDate instead,
            ' which keeps the time and day that were passed to fnSetDay.
            Me.Tag = New DateTime(dtCurrDate.Year, dtCurrDate.Month, Days)
            lblHoliday.Text = Holiday
            lblHoliday.ForeColor = HColor

            ' The background is worked out again because the date may have moved into or out of
            ' the current month.
            Call fnSetUnSelectedDay()

        Catch ex As Exception
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Both labels raise the same click, so clicking the number or the holiday text behaves the
    ''' same.
    ''' </summary>
    Private Sub lblHoliday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblHoliday.Click, lblDays.Click
        RaiseEvent evCellClick(Me, e, dtCurrDate)
    End Sub
    ''' <summary>
    ''' Only the item panel raises this event, not the labels.
    ''' </summary>
    Private Sub pnlItems_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles pnlItems.MouseEnter
        RaiseEvent evCellMouseEnter(Me, e, dtCurrDate)
    End Sub

    Private Sub lblDays_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lblDays.DoubleClick, lblHoliday.DoubleClick
        RaiseEvent evCellDoubleClick(Me, e, dtCurrDate)
    End Sub

    ''' <summary>
    ''' The event is raised again with the cell as sender, so listeners only need to subscribe to
    ''' cells, not to each item.
    ''' </summary>
    Private Sub InItemDoubleClick(sender As Object, ItemDiv As String, ItemIdx As Integer)
        RaiseEvent evItemDoubleClick(Me, ItemDiv, ItemIdx)
    End Sub

    Private Sub pnlItems_Paint(sender As Object, e As PaintEventArgs) Handles pnlItems.Paint

    End Sub

End Class
