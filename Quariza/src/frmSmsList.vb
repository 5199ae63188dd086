''' <summary>SMS 전송 현황</summary>
Public Class frmSmsList
    Inherits Quariza.frm0ParentsMdiChildNew
    '****************************************************************************************
    ' 02. 변수 선언
    '****************************************************************************************
    Private strConnectionString As String = ""
    ''' <summary>
    ''' Fields 9 to 15 hold the values handed to the constructor, so the query and cancel calls can
    ''' use the same connection, program code and company key.
    ''' </summary>
    Private strProgramTitle As String = ""
    Private strProgramCode As String = ""
    Private strCompanyTitle As String = ""
    Private strCompanyKey As String = ""
    Private strUserid As String = ""
    Private intUserIdx As Integer = 0
    Private intPayIdx As Integer = 0

    '****************************************************************************************
    ' 03. 폼 및 컨트롤 이벤트 관련 프로시저
    '****************************************************************************************
#Region "Public Sub New(ByVal ConnectionString As String, ByVal ProgramTitle As String, ByVal ProgramCode As String, ByVal CompanyTitle As String, ByVal CompanyKey As String, ByVal UserId As String, ByVal UserIdx As Integer, ByVal iconProgram As Icon)"
    ''' <summary>
    ''' Copies the caller's connection, program and company identifiers into the fields. It also
    ''' shows the caller's icon on this child form. No data is loaded here; the first query runs
    ''' from the Load handler.
    ''' </summary>
    Public Sub New(ByVal ConnectionString As String, ByVal ProgramTitle As String, ByVal ProgramCode As String, ByVal CompanyTitle As String, ByVal CompanyKey As String, ByVal UserId As String, ByVal UserIdx As Integer, ByVal iconProgram As Icon)
        MyBase.New()
        InitializeComponent()   ' 이 호출은 디자이너에 필요합니다.

        strConnectionString = ConnectionString
        strProgramTitle = ProgramTitle
        strProgramCode = ProgramCode
        strCompanyTitle = CompanyTitle
        strCompanyKey = CompanyKey
        strUserid = UserId
        intUserIdx = UserIdx

        ' Without ShowIcon set to True, the caller's icon is assigned but not drawn in the title
        ' bar.
        Me.Icon = iconProgram
        Me.ShowIcon = True
    End Sub
#End Region

    '****************************************************************************************
    ' 04. 화면(Form)에서 발생하는 모든 이벤트 프로시저
    '****************************************************************************************
    '----------------------------------------------------------------------------------------
    '   Form Load 
    '----------------------------------------------------------------------------------------
#Region "Private Sub frmLoad_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load"
    ''' <summary>
    ''' The list is filled as soon as the form loads, using whatever date is set in dtpSendDate at
    ''' that moment.
    ''' </summary>
    Private Sub frmLoad_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' The load flag is set before the first UpdateList_SMS call, so it is already True by the
        ' time any list query runs.
        blnFormLoadComplete = True  ' 로딩 체크
        Call UpdateList_SMS()
    End Sub
#End Region

    '----------------------------------------------------------------------------------------
    '   User Functions Start......
    '----------------------------------------------------------------------------------------
#Region "Private Sub UpdateList_SMS()"
    ''' <summary>
    ''' Rebuilds lvSms from one query filtered by program code, company key, the picker's start date
    ''' and the keyword. The date picker's change event and the refresh button both call this, as
    ''' does the cancel handler after at least one successful cancel. Each row's DataRow is kept in
    ''' the item's Tag, and the detail and cancel handlers later read its Idx from there.
    ''' </summary>
    Private Sub UpdateList_SMS()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The picker's start date is sent twice: its day number as @SendDay and its month as a
            ' yyyyMM string in @SendDate. A start date on the 7th of a month gives @SendDay 7 and
            ' @SendDate equal to that month's yyyyMM text. @MemberIdx is fixed at 0 and the
            ' keyword is sent as typed, empty included.
            dtDataTable = DF.fnGetExecProcSELECT(False, strConnectionString, Me.Text, "PJ_PublicServiceDB..USP_SMS_SELECT",
                                New SqlClient.SqlParameter("@ProgramCode", strProgramCode),
                                New SqlClient.SqlParameter("@CompanyKey", strCompanyKey),
                                New SqlClient.SqlParameter("@MemberIdx", 0),
                                New SqlClient.SqlParameter("@SendDay", dtpSendDate.fnGetStartDate.Day),
                                New SqlClient.SqlParameter("@SendDate", dtpSendDate.fnGetStartDate.ToString("yyyyMM")),
                                New SqlClient.SqlParameter("@Keyword", txtKeyword.Text)
                                )

            ' The list is cleared and refilled inside BeginUpdate, so it redraws once instead of
            ' once per added row. The matching EndUpdate sits in Finally, so an exception cannot
            ' leave the list frozen.
            Call lvSms.BeginUpdate()
            lvSms.Items.Clear()

            ' blnResv is set again in both branches for every row, so a scheduled row never
            ' carries its flag into the next row.
            Dim blnResv As Boolean = False
            If dtDataTable.Rows.Count > 0 Then
                For Each dataRow As DataRow In dtDataTable.Rows
                    With lvSms.Items.Add("", 0)
                        ' Per-subitem ForeColor only takes effect when UseItemStyleForSubItems is
                        ' False; otherwise every result column would use the item's own colour.
                        .UseItemStyleForSubItems = False
                        ' Storing the whole DataRow lets sbSmsDetail and btnSmsCancel_Click read
                        ' Idx later without running another query.
                        .Tag = New MyCode("", dataRow)
                        '시간
                        If CDate(dataRow("SendDate")) > Now Then
                            blnResv = True
                            .Text = "예약"
                        Else
                            blnResv = False
                            .Text = DF.fnFormatDate(CDate(dataRow("SendDate")), DF.DateFormat.HHmm)
                        End If
                        '이름
                        .SubItems.Add(dataRow("MemberName").ToString)
                        '전화번호
                        .SubItems.Add(DF.fnFormatPhoneNumber(dataRow("Phone").ToString, True, False))
                        '구분
                        Select Case dataRow("SendDiv").ToString
                            ' "S" rows are read against one set of result codes. "L" and "M" rows
                            ' below use a different set, so the same numeric code can get a
                            ' different label depending on SendDiv.
                            Case "S"
                                .SubItems.Add("SMS")
                                If blnResv = True Then
                                    .SubItems.Add(CDate(dataRow("SendDate")).ToString("MM-dd HH:mm")).ForeColor = Color.DodgerBlue
                                Else
                                    '결과
                                    Select Case dataRow("Result").ToString
                                        ' "-1" is labelled as still sending, in blue. Only "6"
                                        ' gets the green success label here; every other code,
                                        ' including ones not listed, is shown in orange-red.
                                        Case "-1" : .SubItems.Add("전송중").ForeColor = Color.DodgerBlue
                                        Case "6" : .SubItems.Add("성공").ForeColor = Color.FromArgb(0, 192, 0)
                                        Case "7" : .SubItems.Add("결번").ForeColor = Color.OrangeRed
                                        Case "8" : .SubItems.Add("전원꺼짐").ForeColor = Color.OrangeRed
                                        Case "9" : .SubItems.Add("음영지역").ForeColor = Color.OrangeRed
                                        Case "11" : .SubItems.Add("기타실패").ForeColor = Color.OrangeRed
                                        Case Else : .SubItems.Add("실패").ForeColor = Color.OrangeRed
                                    End Select
                                End If
                            ' "L" and "M" share one branch. The label depends only on file1: an
                            ' empty file1 gives LMS and any value gives MMS, whatever the SendDiv
                            ' letter is.
                            Case "L", "M"
                                If dataRow("file1").ToString.Length = 0 Then
                                    .SubItems.Add("LMS")
                                Else
                                    .SubItems.Add("MMS")
                                End If
                                If blnResv = True Then
                                    .SubItems.Add(CDate(dataRow("SendDate")).ToString("MM-dd HH:mm")).ForeColor = Color.DodgerBlue
                                Else
                                    '결과
                                    Select Case dataRow("Result").ToString
                                        Case "-1" : .SubItems.Add("전송중").ForeColor = Color.DodgerBlue
                                        ' For this message type the success code is "1000" instead
                                        ' of "6". Any code not listed falls to the generic failure
                                        ' label.
                                        Case "1000" : .SubItems.Add("성공").ForeColor = Color.FromArgb(0, 192, 0)
                                        Case "2001" : .SubItems.Add("주소오류").ForeColor = Color.OrangeRed
                                        Case "3000" : .SubItems.Add("미지원").ForeColor = Color.OrangeRed
                                        Case "3002" : .SubItems.Add("시간초과").ForeColor = Color.OrangeRed
                                        Case "3004" : .SubItems.Add("전원꺼짐").ForeColor = Color.OrangeRed
                                        Case "3005" : .SubItems.Add("음영지역").ForeColor = Color.OrangeRed
                                        Case "4000" : .SubItems.Add("서버실패").ForeColor = Color.OrangeRed
                                        Case "4003" : .SubItems.Add("일시적오류").ForeColor = Color.OrangeRed
                                        Case Else : .SubItems.Add("실패").ForeColor = Color.OrangeRed
                                    End Select
                                End If
                        End Select

                        '메시지
                        .SubItems.Add(dataRow("Message").ToString)
                        '발송번호
                        .SubItems.Add(DF.fnFormatPhoneNumber(dataRow("Sender").ToString, True, False))

                    End With
                Next
            End If
            ' The count label is updated even when no rows come back, showing 0 in that case. If
            ' the query throws, this line is skipped and the previous count stays on screen.
            lblText1.Text = "검색 " & DF.fnFormatComma(dtDataTable.Rows.Count) & "건"
        Catch ex As Exception
            ' Errors are reported and swallowed, so the form stays open with whatever items were
            ' added before the failure.
            DF.fnErrorReportQuariZa(Me.Text, ex)
        Finally
            Call lvSms.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

    '----------------------------------------------------------------------------------------
    '   UI Event Start......
    '----------------------------------------------------------------------------------------
#Region "Private Sub btnParentRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnParentRefresh.Click"
    ''' <summary>
    ''' The refresh button reruns the same query with the current date and keyword.
    ''' </summary>
    Private Sub btnParentRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnParentRefresh.Click
        Call UpdateList_SMS()
    End Sub
#End Region

#Region "Private Sub dtpSendDate_evDateValueChanged(sender As Object, e As System.EventArgs) Handles dtpSendDate.evDateValueChanged"
    ''' <summary>
    ''' Every change in the date picker triggers a fresh query straight away.
    ''' </summary>
    Private Sub dtpSendDate_evDateValueChanged(sender As Object, e As System.EventArgs) Handles dtpSendDate.evDateValueChanged
        Call UpdateList_SMS()
    End Sub
#End Region

#Region "Private Sub btnSmsDetail_Click(sender As System.Object, e As System.EventArgs) Handles btnSmsDetail.Click"
    ''' <summary>
    ''' The detail button and a double-click on the list open the same detail dialog.
    ''' </summary>
    Private Sub btnSmsDetail_Click(sender As System.Object, e As System.EventArgs) Handles btnSmsDetail.Click
        Call sbSmsDetail()
    End Sub
#End Region

#Region "Private Sub lvSms_DoubleClick(sender As System.Object, e As System.EventArgs) Handles lvSms.DoubleClick"
    Private Sub lvSms_DoubleClick(sender As System.Object, e As System.EventArgs) Handles lvSms.DoubleClick
        Call sbSmsDetail()
    End Sub
#End Region

    '----------------------------------------------------------------------------------------
    '   User Functions Start......
    '----------------------------------------------------------------------------------------
#Region "Private Sub sbSmsDetail()"
    ''' <summary>
    ''' Only the first selected item is opened, even when several are selected. The month passed to
    ''' the detail form is the picker's yyyyMM, the same month used by the list query.
    ''' </summary>
    Private Sub sbSmsDetail()
        Try
            If lvSms.SelectedItems.Count = 0 Then
                MsgBox("SMS 내역을 선택하여 주세요.", MsgBoxStyle.Exclamation)
            Else
                ' Idx is read back from the DataRow stored in the item's Tag by UpdateList_SMS.
                Dim intSmsIdx As Integer = MyCode.fnCtype(lvSms.SelectedItems(0).Tag).Item("Idx")
                Dim frmSmsDetail = New frmSmsDetail(strConnectionString, strProgramCode, strCompanyKey, intSmsIdx, dtpSendDate.fnGetStartDate.ToString("yyyyMM"), Me.Icon)
                If frmSmsDetail.ShowDialog = Windows.Forms.DialogResult.OK Then
                End If
            End If
        Catch ex As Exception
            DF.fnErrorReportQuariZa(Me.Text, ex)
        End Try
    End Sub
#End Region

#Region "Private Sub btnSmsCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnSmsCancel.Click"
    ''' <summary>
    ''' Cancels every selected row, one call each, after the user confirms. Rows whose cancel is
    ''' rejected are skipped without a message of their own; only the total is reported.
    ''' </summary>
    Private Sub btnSmsCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnSmsCancel.Click
        If lvSms.SelectedItems.Count = 0 Then
            MsgBox("취소할 SMS 내역을 선택하여 주세요.", MsgBoxStyle.Exclamation)
        Else
            Dim intSendCnt As Integer = 0
            ' Answering No leaves the handler before any cancel call is made.
            If MsgBox("SMS 전송 취소는 아직 발송되지 않은 예약 SMS만 취소할 수 있으며, 시스템 상황에따라 취소가 불가능할 수 있습니다.", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
            Try
                ' UpdateList_SMS, called inside this block, makes its own BeginUpdate/EndUpdate
                ' pair nested within this one.
                Call lvSms.BeginUpdate()
                intSendCnt = 0
                For Each lvi As ListViewItem In lvSms.SelectedItems
                    Dim intSmsIdx As Integer = MyCode.fnCtype(lvi.Tag).Item("Idx")
                    ' fnSmsCancel catches its own errors and returns False, so one failed cancel
                    ' does not stop the loop. Selecting three rows where only one can be cancelled
                    ' gives intSendCnt 1.
                    If fnSmsCancel(intSmsIdx) = True Then
                        intSendCnt += 1
                    End If
                Next
                ' The list is reloaded only when at least one cancel succeeded; otherwise the
                ' current rows stay as they were.
                If intSendCnt > 0 Then
                    MsgBox(intSendCnt & "건의 예약 SMS가 취소되었습니다.", MsgBoxStyle.Information)
                    Call UpdateList_SMS()
                Else
                    MsgBox("취소할 수 있는 SMS가 없습니다.", MsgBoxStyle.Exclamation)
                End If
            Catch ex As Exception
                DF.fnErrorReportQuariZa(Me.Text, ex)
            Finally
                Call lvSms.EndUpdate()
            End Try
        End If
    End Sub
#End Region

#Region "Private Function fnSmsCancel(ByVal intSmsIdx As Integer) As Boolean"
    ''' <summary>
    ''' Returns True only when the cancel procedure's scalar result equals exactly 1. Zero, any
    ''' other count and an exception all give False.
    ''' </summary>
    Private Function fnSmsCancel(ByVal intSmsIdx As Integer) As Boolean
        fnSmsCancel = False
        Try
            ' The cursor is set here and reset in Finally on every call, so a multi-row cancel
            ' switches the wait cursor on and off once per row.
            Me.Cursor = Cursors.WaitCursor
            ' The scalar result is stored in an Integer variable, so it is compared with 1 as a
            ' number.
            Dim objCnt As Integer = DF.fnGetExecProcScalar(False, strConnectionString, Me.Text, "PJ_PublicServiceDB..USP_SMS_UPDATE_CANCEL",
                            New SqlClient.SqlParameter("@ProgramCode", strProgramCode),
                            New SqlClient.SqlParameter("@CompanyKey", strCompanyKey),
                            New SqlClient.SqlParameter("@SmsIdx", intSmsIdx)
                            )
            If objCnt = 1 Then
                fnSmsCancel = True
            End If
        Catch ex As Exception
            DF.fnErrorReportQuariZa(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function
#End Region

    '----------------------------------------------------------------------------------------
    '   Others Start......
    '----------------------------------------------------------------------------------------
#Region "Private Sub btnParentExcel_Click(sender As System.Object, e As System.EventArgs) Handles btnParentExcel.Click"
    Private Sub btnParentExcel_Click(sender As System.Object, e As System.EventArgs) Handles btnParentExcel.Click
        ' The export is built from the list control itself, so it contains the rows and labels
        ' currently on screen rather than the raw query data.
        Call DF.fnExcelOutput(lvSms, Me.Text)
    End Sub
#End Region

End Class
