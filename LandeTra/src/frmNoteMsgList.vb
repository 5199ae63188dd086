' Shows the current user's notes in a dialog with three boxes: received (tag "A"), sent ("B") and
' archived ("C"). Picking a box in lvMsgDiv sets strMsgDiv, relabels the columns and calls
' sbUpdateList_MsgList. That method reloads the new and total counts and the rows for that box
' from stored procedures. Each row's data is kept in its item's Tag. Selecting a row copies its
' DateIdx and NoteMsgIdx into form fields, which the view, archive and delete actions then pass to
' further procedures before reloading the list.
Imports Quariza
Imports Quariza.DF

Public Class frmNoteMsgList
    Inherits Quariza.frm0ParentsShowDialog


#Region "(Local) Form Variable"

    ''' <summary>
    ''' Reused for both queries in sbUpdateList_MsgList; after a refresh it holds the message rows,
    ''' not the count row.
    ''' </summary>
    Private dtDataTable As New System.Data.DataTable
    ''' <summary>
    ''' Current box tag ("A", "B" or "C"); it chooses the query parameters, the column layout and
    ''' which actions are allowed.
    ''' </summary>
    Private strMsgDiv As String = "A"
    ''' <summary>
    ''' With intNoteMsgIdx, the key of the selected message; both are zero when no row is selected,
    ''' and the actions treat a zero intNoteMsgIdx as "nothing selected".
    ''' </summary>
    Private intDateIdx As Integer = 0
    Private intNoteMsgIdx As Integer = 0

#End Region


#Region "Form Leaded Function"
    Public Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        If mdGlobalVars.VAR_MemberTF = False Then btnNodify.Visible = True

    End Sub

    ''' <summary>
    ''' Adds the three boxes, using their Tag values as strMsgDiv codes, then selects the first one;
    ''' that selection raises lvMsgDiv_SelectedIndexChanged, which does the first load of the list.
    ''' </summary>
    Private Sub frmNoteMsgList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '작업설정을 추가한다.
        lvMsgDiv.Items.Add("받은 쪽지함", 0).Tag = "A"
        lvMsgDiv.Items.Add("보낸 쪽지함", 0).Tag = "B"
        lvMsgDiv.Items.Add("쪽지 보관함", 0).Tag = "C"

        '첫번째 것을 선택한다.
        lvMsgDiv.Items(0).Selected = True
    End Sub


    ''' <summary>
    ''' 쪽지 구분인덱스 변경
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lvMsgDiv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvMsgDiv.SelectedIndexChanged

        ' Moving from one box to another also fires this event with nothing selected; that pass
        ' falls back to "A" and returns without querying, so the list loads once, for the new box.
        If lvMsgDiv.SelectedItems.Count > 0 Then
            strMsgDiv = lvMsgDiv.SelectedItems(0).Tag.ToString
        Else
            strMsgDiv = "A"
            Return
        End If

        ' The sent box shows a read-status column 100 wide and narrows the message column from 400
        ' to 320; the other boxes hide that column with a width of zero.
        Select Case strMsgDiv
            Case "A"
                chSendName.Text = "보낸사람"
                chSendDate.Text = "보낸날짜"
                chMsg.Width = 400
                chRead.Width = 0
            Case "B"
                chSendName.Text = "받는사람"
                chSendDate.Text = "보낸날짜"
                chMsg.Width = 320
                chRead.Width = 100
            Case "C"
                chSendName.Text = "보낸사람"
                chSendDate.Text = "보낸날짜"
                chMsg.Width = 400
                chRead.Width = 0
        End Select

        ' The old row selection belongs to the previous box, so the keys are cleared before the
        ' list is rebuilt.
        intDateIdx = 0
        intNoteMsgIdx = 0

        '목록 업데이트
        sbUpdateList_MsgList()
    End Sub


    ''' <summary>
    ''' 목록 업데이트
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub sbUpdateList_MsgList()

        ' Runs two queries: one for the user's new and total note counts, then one for the rows of
        ' the current box, which replace the contents of lvMsg.
        Try : Me.Cursor = Cursors.WaitCursor

            '내가 받은 메시지 업체/유저를 가져온다.
            dtDataTable = fnGetExecProcSELECT(Me.Text, "CRM_FoodAdDB..USP_Board_NoteMsg_SELECT_For_Stats", _
            New SqlClient.SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY), _
            New SqlClient.SqlParameter("@UserIdx", mdGlobalVars.VAR_USER_Idx))

            If dtDataTable.Rows.Count > 0 Then

                ' Each row overwrites the two text boxes, so if several rows come back the last
                ' one's counts are shown.
                For Each dr As System.Data.DataRow In dtDataTable.Rows
                    '쪽지 전체건수
                    txtNewMsgCnt.Text = fnFormatComma(dr.Item("NewMsgCnt"), 2, False, False)
                    txtAllMsgCnt.Text = fnFormatComma(dr.Item("AllMsgCnt"), 2, False, False)

                Next
            End If


            '----------------------------------------------
            '조회 방법
            '----------------------------------------------
            Dim strRcvCompanyKey As String = ""
            Dim intRcvUserIdx As Integer = 0
            Dim blnRcvMemberTF As Boolean = False
            Dim strSenderCompanyKey As String = ""
            Dim intSenderUserIdx As Integer = 0
            Dim blnSenderMemberTF As Boolean = False
            ' -1 is passed for the sent box; received uses 0 and archive uses 1, so those two
            ' boxes differ only by this flag.
            Dim intKeepTF As Integer = -1

            ' Only one side is filled with the current user. For example, in box "C" the receiver
            ' fields get the company key, user index and member flag, the sender fields stay "", 0
            ' and False, and KeepTF is 1.
            Select Case strMsgDiv
                Case "A"
                    'Receive Data
                    strRcvCompanyKey = mdGlobalVars.VAR_COMPANY_KEY
                    intRcvUserIdx = mdGlobalVars.VAR_USER_Idx
                    blnRcvMemberTF = mdGlobalVars.VAR_MemberTF

                    intKeepTF = 0
                Case "B"
                    'Sender Data
                    strSenderCompanyKey = mdGlobalVars.VAR_COMPANY_KEY
                    intSenderUserIdx = mdGlobalVars.VAR_USER_Idx
                    blnSenderMemberTF = mdGlobalVars.VAR_MemberTF

                Case "C"
                    'Receive Data
                    strRcvCompanyKey = mdGlobalVars.VAR_COMPANY_KEY
                    intRcvUserIdx = mdGlobalVars.VAR_USER_Idx
                    blnRcvMemberTF = mdGlobalVars.VAR_MemberTF

                    intKeepTF = 1
            End Select

            '선택한 타입에 따라서 목록을 가져온다.
            dtDataTable = fnGetExecProcSELECT(Me.Text, "CRM_FoodAdDB..USP_Board_NoteMsg_SELECT_For_Rcv", _
           New SqlClient.SqlParameter("@RcvCompanyKey", strRcvCompanyKey), _
           New SqlClient.SqlParameter("@RcvUserIdx", intRcvUserIdx), _
           New SqlClient.SqlParameter("@RcvMemberTF", blnRcvMemberTF), _
           New SqlClient.SqlParameter("@SenderCompanyKey", strSenderCompanyKey), _
           New SqlClient.SqlParameter("@SenderUserIdx", intSenderUserIdx), _
           New SqlClient.SqlParameter("@SenderMemberTF", blnSenderMemberTF), _
           New SqlClient.SqlParameter("@KeepTF", intKeepTF))

            '----------------------------------------------
            '목록을 업데이트
            '----------------------------------------------
            lvMsg.BeginUpdate() : lvMsg.Items.Clear()

            ' Received and archived rows show the sender; sent rows show the receiver. Either way
            ' each item gets five columns, to match the header.
            If dtDataTable.Rows.Count > 0 Then
                For Each dr As System.Data.DataRow In dtDataTable.Rows

                    Select Case strMsgDiv
                        Case "A", "C"
                            With lvMsg.Items.Add(dr.Item("SenderCompanyTitle").ToString, 0)
                                .UseItemStyleForSubItems = True
                                ' The whole DataRow is wrapped into the Tag so that
                                ' lvMsg_SelectedIndexChanged can read DateIdx and NoteMsgIdx back
                                ' from the selected item.
                                .Tag = New MyCode("", dr)

                                '읽지않은 쪽지
                                If Not CBool(dr.Item("ReadTF")) Then
                                    .ForeColor = Color.DodgerBlue
                                End If

                                .SubItems.Add(dr.Item("SenderUserName").ToString)
                                .SubItems.Add(dr.Item("NoteMsg").ToString)
                                .SubItems.Add(fnFormatDate(dr.Item("SendDate"), DateFormat.YYYYMMddHm02))
                                ' An empty fifth column keeps the layout the same as in the sent
                                ' box; here that column has width zero.
                                .SubItems.Add("")
                            End With

                        Case "B"
                            With lvMsg.Items.Add(dr.Item("RcvCompanyTitle").ToString, 0)
                                .UseItemStyleForSubItems = True
                                .Tag = New MyCode("", dr)

                                ' In the sent box the blue colour comes from NotifyTF, not from
                                ' the read state used in the other boxes.
                                If CBool(dr.Item("NotifyTF")) Then
                                    '글작성자인 경우
                                    .ForeColor = Color.DodgerBlue
                                End If

                                ' The last column shows the read date when ReadTF is true, and the
                                ' unread text in OrangeRed otherwise.
                                .SubItems.Add(dr.Item("RcvUserName").ToString)
                                .SubItems.Add(dr.Item("NoteMsg").ToString)
                                .SubItems.Add(fnFormatDate(dr.Item("SendDate"), DateFormat.YYYYMMddHm02))
                                '읽지않음인 경우
                                If CBool(dr.Item("ReadTF")) Then
                                    .SubItems.Add(fnFormatDate(dr.Item("ReadDate"), DateFormat.YYYYMMddHm02))
                                Else
                                    .SubItems.Add("읽지않음").ForeColor = Color.OrangeRed
                                End If
                            End With

                    End Select
                Next
            End If


        Catch ex As Exception : FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally : lvMsg.EndUpdate() : Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' The popup result is not used, and the list is not reloaded afterwards.
    ''' </summary>
    Private Sub btnMsgDeny_Click(sender As Object, e As EventArgs) Handles btnMsgDeny.Click
        Dim frmPopup As New LandeTra.frmNoteDeny

        If frmPopup.ShowDialog() = Windows.Forms.DialogResult.OK Then

        End If
    End Sub

    Private Sub btnNodify_Click(sender As Object, e As EventArgs) Handles btnNodify.Click
        Dim frmPopup As New LandeTra.frmNoteMsgSend(True)

        If frmPopup.ShowDialog() = Windows.Forms.DialogResult.OK Then

        End If
    End Sub

    ''' <summary>
    ''' Two steps: frmNoteUser picks a recipient, and only if it returns OK is frmNoteMsgSend opened
    ''' with that user's index and name under the current company key.
    ''' </summary>
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click

        Dim frmPopup As New LandeTra.frmNoteUser("")

        If frmPopup.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim frmPopup2 As New frmNoteMsgSend(VAR_COMPANY_KEY, frmPopup.fnGetUserIdx, frmPopup.fnGetUserName, False)

            If frmPopup2.ShowDialog() = Windows.Forms.DialogResult.OK Then

            End If
        End If
    End Sub

    Private Sub btnNoteMsgView_Click(sender As Object, e As EventArgs) Handles btnNoteMsgView.Click
        sbNoteMsgView()
    End Sub

    Private Sub lvMsg_DoubleClick(sender As Object, e As EventArgs) Handles lvMsg.DoubleClick
        sbNoteMsgView()
    End Sub

    ''' <summary>
    ''' Shared by the view button and a double-click on the list; it needs a row to be selected
    ''' first.
    ''' </summary>
    Private Sub sbNoteMsgView()


        If intNoteMsgIdx = 0 Then
            MsgBox("메시지를 선택하여 주세요.", MsgBoxStyle.Exclamation)
        Else

            Try
                ' The view form receives the selected keys; the list is reloaded only when it
                ' closes with OK.
                Dim frmPopup As New frmNoteMsgView(intDateIdx, intNoteMsgIdx, False)

                '저장버튼으로 종료시 리프레시
                If frmPopup.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    sbUpdateList_MsgList()
                End If

            Catch ex As Exception : FUNC_REPORT.fnErrorReport(Me.Text, ex)
            End Try
        End If
    End Sub

    Private Sub btnNoteMsgKeep_Click(sender As Object, e As EventArgs) Handles btnNoteMsgKeep.Click

        ' Archiving is allowed only from the received box; the procedure gets just the two message
        ' keys.
        If strMsgDiv <> "A" Then
            MsgBox("받은 메시지함만 보관할 수 있습니다.")
            Return
        End If

        If intNoteMsgIdx = 0 Then
            MsgBox("보관할 메시지를 선택하여 주세요.", MsgBoxStyle.Exclamation)
        Else
            Try : Me.Cursor = Cursors.WaitCursor

                Dim intResult As Integer = fnGetExecProcScalar(Me.Text, "CRM_FoodAdDB..USP_Board_NoteMsg_UPDATE_For_Keep", _
                                                                New SqlClient.SqlParameter("@DateIdx", intDateIdx), _
                                                                New SqlClient.SqlParameter("@NoteMsgIdx", intNoteMsgIdx))

                ' A result of zero or less shows no message and leaves the list as it is.
                If intResult > 0 Then
                    Call fnShowMsg("보관함으로 이동하였습니다.")

                    '목록 업데이트
                    sbUpdateList_MsgList()
                End If

            Catch ex As Exception : FUNC_REPORT.fnErrorReport(Me.Text, ex)
            Finally : Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub btnNoteMsgRemove_Click(sender As Object, e As EventArgs) Handles btnNoteMsgRemove.Click
        If intNoteMsgIdx = 0 Then
            MsgBox("삭제할 메시지를 선택하여 주세요.", MsgBoxStyle.Exclamation)
        Else
            Try : Me.Cursor = Cursors.WaitCursor

                ' The box tag is passed as well, so the procedure knows which box the delete comes
                ' from.
                Dim intResult As Integer = fnGetExecProcScalar(Me.Text, "CRM_FoodAdDB..USP_Board_NoteMsg_DELETE", _
                                                               New SqlClient.SqlParameter("@DateIdx", intDateIdx), _
                                                               New SqlClient.SqlParameter("@NoteMsgIdx", intNoteMsgIdx), _
                                                               New SqlClient.SqlParameter("@MsgDiv", strMsgDiv))

                If intResult > 0 Then
                    Call fnShowMsg(DF.MessageList.DoDeleteYes)

                    '목록 업데이트
                    sbUpdateList_MsgList()
                End If

            Catch ex As Exception : FUNC_REPORT.fnErrorReport(Me.Text, ex)
            Finally : Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub btnShowAll_Click(sender As Object, e As EventArgs) Handles btnShowAll.Click
        '메시지 정보를 보낸다.
        If fnMessageBox(MessageType.Msg_YesNo_Quesion, "모두 읽음으로 변경하시겠습니까?") = False Then Return

        Try : Me.Cursor = Cursors.WaitCursor

            ' The scalar result is ignored. Unless the call throws, the success message is always
            ' shown and the list reloaded.
            fnGetExecProcScalar(Me.Text, "CRM_FoodAdDB..USP_Board_NoteMsg_UPDATE_FOR_RealAll", _
                                New SqlClient.SqlParameter("@CompanyKey", mdGlobalVars.VAR_COMPANY_KEY), _
                                New SqlClient.SqlParameter("@UserIdx", mdGlobalVars.VAR_USER_Idx), _
                                New SqlClient.SqlParameter("@MemberTF", mdGlobalVars.VAR_MemberTF))

            '적요에 로그 업데이트
            Call fnShowMsg(DF.MessageList.DoEditYes)

            '목록 업데이트
            sbUpdateList_MsgList()


        Catch ex As Exception : FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally : Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Overloads Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub lvMsg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvMsg.SelectedIndexChanged

        ' Clearing the selection resets both keys to zero, which disables view, archive and delete
        ' until another row is picked.
        If lvMsg.SelectedItems.Count = 0 Then
            intDateIdx = 0
            intNoteMsgIdx = 0
        Else
            Try
                ' The Tag holds the object set while the list was filled; if the cast or the key
                ' lookup fails, the error is reported and the keys keep their previous values.
                Dim objMyCode As MyCode = DirectCast(lvMsg.SelectedItems(0).Tag, MyCode)

                intDateIdx = objMyCode.fnCode("DateIdx")
                intNoteMsgIdx = objMyCode.fnCode("NoteMsgIdx")


            Catch ex As Exception : FUNC_REPORT.fnErrorReport(Me.Text, ex)
            End Try
        End If
    End Sub

#End Region

End Class
