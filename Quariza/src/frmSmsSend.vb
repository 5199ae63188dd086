' Lets the user compose an SMS, LMS or MMS and send it to recipients taken from a caller's list
' view or grid, or typed in by hand. A caller builds the form, then calls fnSetListView or
' fnSetGridView. These fill lvMacro with one "[column]" placeholder per source column and lvMember
' with name and mobile rows whose Tag points back to the source row. On load the form checks the
' registered sender numbers and the company's identity record, and together these enable or lock
' the editor. btnOk_Click uploads any attached image first, then sbSendSms expands the
' placeholders for each recipient and sends each message through DF_SMS.fnSmsSend.
' sbContentsLengthCal keeps the message type label in step with the text, the advertising flag and
' the attachment.
Option Explicit On

Imports System.Text.Encoding
Imports System.IO
Imports System.Drawing.Imaging

Public Class frmSmsSend

    ''' <summary>
    ''' Connection and login context from the constructor. It is passed unchanged to the stored
    ''' procedures, the sender control and the recharge form.
    ''' </summary>
    Private strConnectionString As String = ""
    Private strProgramTitle As String = ""
    Private strProgramCode As String = ""
    Private strCompanyTitle As String = ""
    Private strCompanyKey As String = ""
    Private strUserid As String = ""
    Private intUserIdx As Integer = 0

    ''' <summary>
    ''' Source list given by fnSetListView; in that path the lvMacro item Tags are column indexes
    ''' into its items' SubItems.
    ''' </summary>
    Private lvMemberList As New VistaList
    ''' <summary>
    ''' Source grid given by fnSetGridView; lvMember rows built from it carry its DataGridViewRow in
    ''' Tag.
    ''' </summary>
    Private dgvTarget As VistaGrid
    ''' <summary>
    ''' Source column names for key, name and mobile. fnSetListView picks them from its candidate
    ''' arrays, and fnSetGridView takes them from the caller. An empty strColumnMobile leaves the
    ''' manual entry panel showing.
    ''' </summary>
    Private strColumnKey As String = ""
    Private strColumnName As String = ""
    Private strColumnMobile As String = ""

    ''' <summary>
    ''' Byte count of the message as last computed by sbContentsLengthCal, including the advertising
    ''' text when that box is checked.
    ''' </summary>
    Private intSmsByteCount As Integer = 0

    ''' <summary>
    ''' Full local path of the attached image, or empty when none. A non-empty value makes the
    ''' message an MMS in both the label and the send.
    ''' </summary>
    Private strMmsFileName As String = ""
    ''' <summary>
    ''' Server file name of the image uploaded for the current send.
    ''' </summary>
    Private strMmsUploadName As String = ""

    ''' <summary>
    ''' Values chosen in the delay dialog; both reset to 0 when the delay box is cleared.
    ''' </summary>
    Private intDelayCount As Integer = 0
    Private intDelayMinute As Integer = 0

    ''' <summary>
    ''' Stores the caller's context for later queries and child forms; recipients come afterwards
    ''' from fnSetListView, fnSetGridView or manual entry.
    ''' </summary>
    Public Sub New(ByVal ConnectionString As String, ByVal ProgramTitle As String, ByVal ProgramCode As String, ByVal CompanyTitle As String, ByVal CompanyKey As String, ByVal UserId As String, ByVal UserIdx As Integer, ByVal iconProgram As Icon)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.

        strConnectionString = ConnectionString
        strProgramTitle = ProgramTitle
        strProgramCode = ProgramCode
        strCompanyTitle = CompanyTitle
        strCompanyKey = CompanyKey
        strUserid = UserId
        intUserIdx = UserIdx

        ' The form shows the caller's icon and passes Me.Icon on to the notice, special character,
        ' recharge and authentication dialogs.
        Me.Icon = iconProgram
        Me.ShowIcon = True

    End Sub

    ''' <summary>
    ''' Fills the macro list and recipient list from a caller's ListView whose items carry MyCode
    ''' tags. Recipients come from the checked items or, when none are checked, from the selected
    ''' items. Items whose formatted mobile comes back empty are skipped. Unlike fnSetGridView, this
    ''' path does not remove duplicate numbers.
    ''' </summary>
    Public Sub fnSetListView(lvList As VistaList)

        Try
            lvMemberList = lvList
        Catch ex As Exception

        End Try

        If lvMemberList.Items.Count = 0 Then
        End If

        Dim arrMemberKey() As String = {"MemberIdx", "MemberKey"}
        Dim arrMemberName() As String = {"MemberName", "UserName", "CompanyName", "EmpName", "TaxName", "Name", "CompanyNickName", "CompanyTitle", "NickName"}
        Dim arrMemberMobile() As String = {"Mobile", "MemberMobile", "UserMobile", "Mobile1", "Mobile2", "Phone", "MemberPhone", "UserPhone", "PhoneNumber", "Tel", "SenderNumber", "Sender", "Number"}

        Dim intColumn As Integer = 0

        Try
            '1. Macro 구성
            If lvMemberList.Items.Count > 0 Then
                ' One macro per column: the text is "[header]", and Tag is the column index
                ' sbSendSms reads from the source item. The second column shows the first item's
                ' value as a sample.
                For Each CH As ColumnHeader In lvMemberList.Columns
                    With lvMacro.Items.Add("[" & CH.Text & "]", 0)
                        .Tag = CH.Index
                        .SubItems.Add(lvMemberList.Items(0).SubItems(CH.Index).Text)
                    End With
                Next
            End If

            '2. Data Check (temp)
            If lvMemberList.Items.Count = 0 Then
            Else

                '3. 기준 열 찾기.
                '   MemberIdx, MemberName, Mobiles
                If lvMemberList.Items(0).Tag IsNot Nothing Then
                    ' The column names are found only from the first item's tag, so the same code
                    ' names are used for every item.
                    If lvMemberList.Items(0).Tag.GetType.ToString = "Quariza.MyCode" Then

                        ' Each search keeps the first candidate that exists, so array order is
                        ' priority: a tag with both Mobile and Phone uses Mobile.
                        For intColumn = 0 To arrMemberKey.Length - 1
                            If MyCode.fnCtype(lvMemberList.Items(0).Tag).fnCodeExists(arrMemberKey(intColumn)) Then
                                strColumnKey = arrMemberKey(intColumn)
                                Exit For
                            End If
                        Next

                        For intColumn = 0 To arrMemberName.Length - 1
                            If MyCode.fnCtype(lvMemberList.Items(0).Tag).fnCodeExists(arrMemberName(intColumn)) Then
                                strColumnName = arrMemberName(intColumn)
                                Exit For
                            End If
                        Next

                        For intColumn = 0 To arrMemberMobile.Length - 1
                            If MyCode.fnCtype(lvMemberList.Items(0).Tag).fnCodeExists(arrMemberMobile(intColumn)) Then
                                strColumnMobile = arrMemberMobile(intColumn)
                                Exit For
                            End If
                        Next

                    End If
                End If

            End If

            '4. lvMemberList에서 data만 추출.
            If strColumnMobile.Length > 0 Then
                Dim strMobile As String = ""


                ' Checked items win over selected items. If neither exists, no recipient is added
                ' and the manual panel appears.
                If lvMemberList.CheckedItems.Count > 0 Then
                    For Each lvMI As ListViewItem In lvMemberList.CheckedItems

                        If lvMI.Tag.GetType.ToString = "Quariza.MyCode" Then
                            Dim mc As MyCode = MyCode.fnCtype(lvMI.Tag)
                            ' The formatted number is both the filter and the shown value;
                            ' sbSendSms formats SubItems(1) again before sending.
                            strMobile = DF.fnFormatPhoneNumber(mc(strColumnMobile), True, False)

                            If strMobile.Length > 0 Then
                                With lvMember.Items.Add(mc(strColumnName), 0)
                                    ' Tag keeps the source ListViewItem so sbSendSms can read
                                    ' macro values from its SubItems by column index.
                                    .Tag = lvMI
                                    .SubItems.Add(strMobile)
                                End With
                            End If
                        End If
                    Next
                Else

                    If lvMemberList.SelectedItems.Count > 0 Then
                        For Each lvMI As ListViewItem In lvMemberList.SelectedItems

                            If lvMI.Tag.GetType.ToString = "Quariza.MyCode" Then
                                Dim mc As MyCode = MyCode.fnCtype(lvMI.Tag)
                                strMobile = DF.fnFormatPhoneNumber(mc(strColumnMobile), True, False)

                                If strMobile.Length > 0 Then
                                    With lvMember.Items.Add(mc(strColumnName), 0)
                                        .Tag = lvMI
                                        .SubItems.Add(strMobile)
                                    End With
                                End If
                            End If
                        Next
                    End If

                End If

            End If

            '6. lvMember 입력 컨트롤 show/hide
            If strColumnMobile.Length = 0 Or lvMember.Items.Count = 0 Then
                ' With no mobile column or no recipients, the add panel is shown and the list
                ' shrinks from 376 to 304 pixels high, 72 pixels less while the panel is visible.
                pnlMemberAdd.Visible = True
                lvMember.Size = New Size(248, 304)
            Else
                pnlMemberAdd.Visible = False
                lvMember.Size = New Size(248, 376)
            End If

            '7. 전송 대상 자동 계산
            txtMemberCount.Text = lvMember.Items.Count & "명"

        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Does the same job as fnSetListView for a DataGridView source, with the caller naming the
    ''' selection, key, name and mobile columns. Rows whose selection cell is True and whose four
    ''' cells are all non-null are added once per formatted mobile. When no row qualifies, the row
    ''' of the current cell is added alone.
    ''' </summary>
    Public Sub fnSetGridView(Target As VistaGrid, SelectTF As String, ColumnKey As String, MemberName As String, Mobiles As String)

        Dim strSelectTF As String = ""

        Try
            dgvTarget = Target
            strSelectTF = SelectTF
            strColumnKey = ColumnKey
            strColumnName = MemberName
            strColumnMobile = Mobiles

            ' Keyed by formatted mobile, so two rows with the same number, even under different
            ' names, give one recipient; the first row wins.
            Dim htCheck As New Hashtable

            '1. Macro 구성
            If dgvTarget.Rows.Count > 0 Then
                For Each DGVC As DataGridViewColumn In dgvTarget.Columns
                    ' Hidden columns get no macro. Tag is the grid column index, which is the cell
                    ' index sbSendSms reads from the row.
                    If DGVC.Visible Then
                        With lvMacro.Items.Add("[" & DGVC.HeaderText & "]", 0)
                            .Tag = DGVC.Index
                            If dgvTarget.Rows(0).Cells(DGVC.Index).Value Is Nothing Then
                                .SubItems.Add("")
                            Else
                                .SubItems.Add(dgvTarget.Rows(0).Cells(DGVC.Index).Value)
                            End If
                        End With
                    End If
                Next
            End If

            ' Without both the mobile and name columns, no recipients are added and the add panel
            ' is shown.
            If dgvTarget.Columns.Contains(strColumnMobile) AndAlso dgvTarget.Columns.Contains(strColumnName) Then

                If dgvTarget.Columns.Contains(strSelectTF) Then
                    For Each DGVR As DataGridViewRow In dgvTarget.Rows
                        If DGVR.Cells(strSelectTF).Value IsNot Nothing AndAlso DGVR.Cells(strColumnKey).Value IsNot Nothing AndAlso DGVR.Cells(strColumnMobile).Value IsNot Nothing AndAlso DGVR.Cells(strColumnName).Value IsNot Nothing Then
                            If DGVR.Cells(strSelectTF).Value = True Then
                                If DGVR.Cells(strColumnMobile).Value.ToString.Length > 0 Then
                                    If Not htCheck.ContainsKey(DF.fnFormatPhoneNumber(DGVR.Cells(strColumnMobile).Value.ToString, True, False)) Then
                                        htCheck.Add(DF.fnFormatPhoneNumber(DGVR.Cells(strColumnMobile).Value.ToString, True, False), DGVR)
                                        With lvMember.Items.Add(DGVR.Cells(strColumnName).Value.ToString, 0)
                                            .Tag = DGVR
                                            .SubItems.Add(DF.fnFormatPhoneNumber(DGVR.Cells(strColumnMobile).Value.ToString, True, False))
                                        End With
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If

                If lvMember.Items.Count = 0 Then
                    ' Fallback when nothing is ticked: the row holding the current cell becomes
                    ' the single recipient.
                    If dgvTarget.CurrentCell IsNot Nothing Then
                        With lvMember.Items.Add(dgvTarget.Rows(dgvTarget.CurrentCell.RowIndex).Cells(strColumnName).Value.ToString, 0)
                            .Tag = dgvTarget.Rows(dgvTarget.CurrentCell.RowIndex)
                            .SubItems.Add(DF.fnFormatPhoneNumber(dgvTarget.Rows(dgvTarget.CurrentCell.RowIndex).Cells(strColumnMobile).Value.ToString, True, False))
                        End With
                    End If
                End If

            End If

            '6. lvMember 입력 컨트롤 show/hide
            If strColumnMobile.Length = 0 Or lvMember.Items.Count = 0 Then
                pnlMemberAdd.Visible = True
                lvMember.Size = New Size(248, 304)
            Else
                pnlMemberAdd.Visible = False
                lvMember.Size = New Size(248, 376)
            End If

            '7. 전송 대상 자동 계산
            txtMemberCount.Text = lvMember.Items.Count & "명"

        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Sets up the sender control, restores the last saved sender number and check boxes, and
    ''' enables the editor only when at least one sender number is registered.
    ''' </summary>
    Private Sub frmSmsSend_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ucSender.fnSetCompanyKey(strConnectionString, strCompanyKey, strProgramCode, strUserid, strCompanyTitle, intUserIdx)

        ' These are the three settings sbSendSms writes before each send, so the form reopens with
        ' the last choices.
        chkAdverTF.Checked = My.Settings.SMS_SEND_ADVER_TF
        chkDupliCheckTF.Checked = My.Settings.SMS_SEND_DUPLICHECK_TF

        ' The saved number is only put in when one was saved; otherwise the control keeps what
        ' fnSetCompanyKey left.
        If My.Settings.SMS_SENDER_NUMBER.Length > 0 Then
            ucSender.Text = My.Settings.SMS_SENDER_NUMBER
        End If

        Try
            ' Default reservation is this time tomorrow; it is used only when chkReserveTF is
            ' checked.
            dtpReserveDate.Value = Now.AddDays(1)
            dtpReserveTime.Value = Now
        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        End Try

        Try
            ' With no sender number, every editing and send button is locked and txtContents shows
            ' the reason instead of a message.
            If ucSender.fnGetSenderCount = 0 Then
                '발신번호 정보가 없음.
                txtContents.Text = "등록된 발신번호가 없습니다. 발신번호 관리에서 번호를 등록하여 주세요."
                txtContents.Enabled = False
                btnSpCharAdd.Enabled = False
                btnAttachImage.Enabled = False
                btnSaveCurrentMessage.Enabled = False
                btnSaveMessageRemove.Enabled = False
                btnOk.Enabled = False
            Else
                txtContents.Text = ""
                txtContents.Enabled = True
                btnSpCharAdd.Enabled = True
                btnAttachImage.Enabled = True
                btnSaveCurrentMessage.Enabled = True
                btnSaveMessageRemove.Enabled = True
                btnOk.Enabled = True
            End If
        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        End Try

        blnFormLoadComplete = True
        ' This runs after the sender check and sets the same controls again, so when a company row
        ' is found it can disable them; it re-enables them only when a sender number exists.
        sbUpdateInfo_Company()
        sbUpdateList_Message()
    End Sub

    ''' <summary>
    ''' Reads the company row for the identity check and the SMS balance. An empty AuthName locks
    ''' the editor, hides the image and special character buttons, and shows the authentication
    ''' button. A filled AuthName unlocks the editor only when ucSender holds a sender number. The
    ''' balance label shows SmsCharge with a 원 suffix, and with several rows the last row decides.
    ''' </summary>
    Private Sub sbUpdateInfo_Company()

        Try
            ' The Finally restores the cursor even when the query fails.
            Me.Cursor = Cursors.WaitCursor

            dtDataTable = fnGetExecProcSELECT(False, False, strProgramCode, Me.Text, strConnectionString, "PJ_PublicServiceDB..USP_Company_SELECT_FOR_RemindSms",
                                              New SqlClient.SqlParameter("@CompanyKey", strCompanyKey))

            If dtDataTable.Rows.Count > 0 Then
                For Each DR As DataRow In dtDataTable.Rows

                    '실명이 확인되지 않으면 메시지를 전송할 수 없음.
                    If DR("AuthName").ToString.Length = 0 Then
                        txtContents.Text = "개정 정보 통신망법에 따라서 문자 메시지를 보내기 위해서는 반드시 본인 확인을 거쳐야 합니다."
                        txtContents.Enabled = False
                        btnSpCharAdd.Enabled = False
                        btnAttachImage.Enabled = False
                        btnSaveCurrentMessage.Enabled = False
                        btnSaveMessageRemove.Enabled = False
                        btnOk.Enabled = False
                        btnSpCharAdd.Visible = False
                        btnAttachImage.Visible = False
                        btnUserNameAuth.Visible = True
                    Else
                        If ucSender.Text.Length > 0 Then
                            ' Clears the text only when the box was locked, that is when it held a
                            ' notice, so a message already typed survives a refresh after
                            ' recharge.
                            If txtContents.Enabled = False Then
                                txtContents.Text = ""
                            End If
                            txtContents.Enabled = True
                            btnSpCharAdd.Enabled = True
                            btnAttachImage.Enabled = True
                            btnSaveCurrentMessage.Enabled = True
                            btnSaveMessageRemove.Enabled = True
                            btnOk.Enabled = True
                        End If
                        btnSpCharAdd.Visible = True
                        btnAttachImage.Visible = True
                        btnUserNameAuth.Visible = False
                    End If

                    txtSmsMoney.Text = fnFormatComma(DR("SmsCharge"), 2, False, False) & "원"
                Next
            End If
        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Reloads lvMessage from the company's saved messages. Each row shows a one-line preview and
    ''' keeps its DataRow in a MyCode Tag, which lvMessage_SelectedIndexChanged and
    ''' btnSaveMessageRemove_Click read.
    ''' </summary>
    Private Sub sbUpdateList_Message()

        Try
            Me.Cursor = Cursors.WaitCursor

            dtDataTable = fnGetExecProcSELECT(False, False, strProgramCode, Me.Text, strConnectionString, "PJ_PublicServiceDB..USP_Company_FavorMessage_SELECT", New SqlClient.SqlParameter("@CompanyKey", strCompanyKey))
            lvMessage.BeginUpdate()
            ' The old items are cleared before the new rows are added, and EndUpdate in the
            ' Finally repaints the list once.
            lvMessage.Items.Clear()
            If dtDataTable.Rows.Count > 0 Then
                For Each DR As DataRow In dtDataTable.Rows
                    ' vbCr becomes a space and vbLf is dropped, so a CRLF line break shows as one
                    ' space: "a" CRLF "b" gives "a b".
                    With lvMessage.Items.Add(DR("MessageText").ToString.Replace(vbCr, " ").Replace(vbLf, ""), 0)
                        .Tag = New MyCode("", DR)
                    End With
                Next
            End If
        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        Finally
            lvMessage.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Checks for text, may turn on the advertising flag, uploads the attached image if there is
    ''' one, and only then calls sbSendSms. A failed or cancelled upload cancels the whole send.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click

        If txtContents.Text.Length = 0 Then
            MsgBox("전송할 메시지 내용을 먼저 작성하여 주세요.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        '정보통신망법 개정에 따라서 문자전송시 광고여부 표시 안내 메시지.
        Try
            ' The notice applies only to sends to more than one recipient without the advertising
            ' flag. OK on the notice goes on unchanged; otherwise the user is asked to send as
            ' advertising, and No aborts.
            If lvMember.Items.Count > 1 And chkAdverTF.Checked = False Then
                Dim frmNotice As New frmSmsNotice(Me.Icon)
                If frmNotice.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Else
                    If MsgBox("광고 메시지를 체크하면 간편하게, 정보통신망법을 준수하여 메시지를 보낼 수 있습니다." + vbCrLf + "광고 메시지로 전송하시겠습니까? (별도 비용이 발생하지 않으나, 34바이트가 추가되어 LMS로 전송될 수 있습니다.)", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Exit Sub
                    Else
                        ' Checking the box here raises chkAdverTF_CheckedChanged, so the byte
                        ' count and type label include the added 34 bytes before the send.
                        chkAdverTF.Checked = True
                    End If
                End If
            End If

            If strMmsFileName.Length > 0 Then

                Try

                    ' The remove button is off and the progress box visible during upload and
                    ' send; the Finally restores both even when either throws.
                    txtMmsFileRemove.Enabled = False
                    pbUpload.Visible = True

                    Dim arrMyCode As New ArrayList
                    ' The remote name is the company key and the upload's time, so each send has an
                    ' image of its own and an upload never replaces the image of a reserved MMS.
                    strMmsUploadName = strCompanyKey & "_" & Now.ToString("yyyyMMddHHmmssfff") & ".jpg"
                    ' The MyCode pairs the local path with an object array whose first element is
                    ' the remote path under Service\ program code \mms\.
                    arrMyCode.Add(New MyCode(strMmsFileName, New Object() {"Service\" & strProgramCode & "\mms\" & strMmsUploadName, False}))

                    '이미지 업로드.
                    Dim frmUpload As New frmUploadFile(arrMyCode, ftpHostNameVitamin, ftpUserNameVitamin, ftpPasswordVitamin, ftpPortVitamin, "", "A")
                    ' sbSendSms runs only when the upload dialog returns OK, and it sends with the
                    ' name held in strMmsUploadName.
                    If frmUpload.ShowDialog = Windows.Forms.DialogResult.OK Then
                        sbSendSms()
                    Else
                        MsgBox("이미지 업로드에 실패하여, 메시지 전송이 취소되었습니다.", MsgBoxStyle.Exclamation)
                    End If
                    frmUpload.Dispose()
                Catch ex As Exception
                    fnErrorReportQuariZa(Me.Text, ex)
                Finally
                    txtMmsFileRemove.Enabled = True
                    pbUpload.Visible = False
                End Try

            Else
                sbSendSms()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sends one message per recipient in lvMember. The text and reservation are validated first;
    ''' on success the sender number and check boxes are saved, and the advertising text and macros
    ''' are applied for each recipient. The count of sends, and whether any failed for low balance,
    ''' decide the final message and whether the dialog closes with OK.
    ''' </summary>
    Private Sub sbSendSms()

        Dim intSmsSendSingle As Integer = 0
        Dim blnSmsNotSend As Boolean = False

        Try
            Dim reserveDate As Date = Now

            ' Takes the date from dtpReserveDate and the hour and minute from dtpReserveTime, with
            ' seconds set to 0: a date of the 5th with a time of 14:37:52 gives the 5th at
            ' 14:37:00.
            reserveDate = New Date(dtpReserveDate.Value.Year, dtpReserveDate.Value.Month, dtpReserveDate.Value.Day, dtpReserveTime.Value.Hour, dtpReserveTime.Value.Minute, 0)
            ' Validation sees the picker time even when reservation is off; Now replaces it only
            ' after validation passes.
            Dim intValidationCode As Integer = DF_SMS.fnCheckSmsValidate(txtContents.Text, chkReserveTF.Checked, reserveDate)

            ' Code 0 with no recipients is the only case prompted here. A nonzero code leaves its
            ' branch empty, so nothing is sent and the summary below shows the no-send message.
            If intValidationCode = 0 And lvMember.Items.Count = 0 Then
                MsgBox("전송 대상을 입력하여 주세요.", MsgBoxStyle.Exclamation)
                txtUserName.Focus()
                Exit Sub
            ElseIf intValidationCode <> 0 Then

            Else

                ' Settings are saved before any send, so they persist even when every send fails.
                My.Settings.SMS_SENDER_NUMBER = ucSender.Text
                My.Settings.SMS_SEND_ADVER_TF = chkAdverTF.Checked
                My.Settings.SMS_SEND_DUPLICHECK_TF = chkDupliCheckTF.Checked
                My.Settings.Save()

                If chkReserveTF.Checked = False Then
                    reserveDate = Now
                End If

                Dim intSmsSend As Integer = 0
                ' intType is set to 0 for every recipient and passed as is to fnSmsSend.
                Dim intType As Integer = 0
                Dim strDestName As String = ""
                Dim strDestMobile As String = ""
                Dim strSenderMobile As String = ucSender.Text
                Dim strSenderCompanyKey As String = ""
                Dim strMessage As String = ""
                ' Empty unless an image is attached; it is passed to every fnSmsSend call, so all
                ' recipients get the same uploaded image.
                Dim strMmsFileName As String = ""

                Dim arrMobile As New ArrayList
                ' Numbers sent successfully in this run. The list grows on every success but is
                ' consulted only when chkDupliCheckTF is on. A failed number is not added, so a
                ' later row with it is tried again.
                Dim arrDupliMobile As New ArrayList
                Dim strMacroValue As String = ""

                If Me.strMmsFileName.Length > 0 Then
                    ' This local name is the remote file name given to the upload in btnOk_Click.
                    ' It shadows the field, hence Me. above.
                    strMmsFileName = strMmsUploadName
                End If

                '1. SMS 발송.(단건)
                If strSenderMobile.Length > 0 Then

                    For Each LVI As ListViewItem In lvMember.Items
                        intType = 0
                        strDestName = LVI.SubItems(0).Text
                        ' SubItems(1) holds the mobile shown in the list. It is formatted again,
                        ' and an empty result skips the row without counting as a failure.
                        strDestMobile = DF.fnFormatPhoneNumber(LVI.SubItems(1).Text, True, False)

                        If strDestMobile.Length > 0 Then

                            If chkDupliCheckTF.Checked Then
                                If arrDupliMobile.Contains(strDestMobile) Then
                                    strDestMobile = ""
                                End If
                            End If

                            If strDestMobile.Length > 0 Then
                                '정보통신망법 개정에 따라서 "광고" 발송인 경우 메시지 내용에 광고 문구 남기기.
                                strMessage = fnGetAdverFormat(txtContents.Text)

                                '매크로 처리.
                                For Each LVIMacro As ListViewItem In lvMacro.Items
                                    ' The Tag type decides where macro values come from: a
                                    ' DataGridViewRow from fnSetGridView, or the source
                                    ' ListViewItem from fnSetListView. Rows added by sbUserAdd
                                    ' have no Tag and get empty macro values.
                                    If LVI.Tag Is Nothing Then
                                        strMacroValue = ""
                                    ElseIf LVI.Tag.GetType.ToString = "System.Windows.Forms.DataGridViewRow" Then
                                        If CType(LVI.Tag, DataGridViewRow).Cells(CType(LVIMacro.Tag, Integer)).Value Is Nothing Then
                                            strMacroValue = ""
                                        Else
                                            strMacroValue = CType(LVI.Tag, DataGridViewRow).Cells(CType(LVIMacro.Tag, Integer)).Value.ToString
                                        End If
                                    Else
                                        strMacroValue = CType(LVI.Tag, ListViewItem).SubItems(CType(LVIMacro.Tag, Integer)).Text
                                    End If

                                    ' Plain text replace of every "[header]" occurrence: with
                                    ' "[Name]" mapped to "Alpha", "Hi [Name]" becomes "Hi Alpha".
                                    strMessage = strMessage.Replace(LVIMacro.SubItems(0).Text, strMacroValue)
                                Next

                                ' A positive return counts as sent, -1 is treated as a low balance
                                ' failure, and other values are failures with no flag. Sending
                                ' goes on after -1, so later recipients are still tried.
                                intSmsSend = DF_SMS.fnSmsSend(strConnectionString, strProgramCode, strCompanyKey, Me.Text, intType, strDestName, strDestMobile, strMessage, strSenderMobile, reserveDate, strMmsFileName)
                                If intSmsSend > 0 Then
                                    arrDupliMobile.Add(strDestMobile)   '중복제거.
                                    intSmsSendSingle += 1
                                Else
                                    If intSmsSend = -1 Then
                                        blnSmsNotSend = True    '잔액부족으로 인한 발송 실패.
                                    End If
                                End If
                            End If

                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try

        ' Any success shows the count, with a low balance note if some failed, and sets
        ' DialogResult to OK, which closes the form when it was shown with ShowDialog.
        If intSmsSendSingle > 0 Then
            Dim strMessageTitle As String = txtContents.Text
            If strMessageTitle.Length > 20 Then
                strMessageTitle = strMessageTitle.Substring(0, 20) & "..."
            End If

            If blnSmsNotSend Then
                MsgBox(intSmsSendSingle & "건의 SMS 전송되었으며, 일부 SMS는 잔액 부족으로 전송이 되지않았습니다. 전송 목록을 확인하여 주세요.", MsgBoxStyle.Information)
            Else
                MsgBox(intSmsSendSingle & "건의 SMS 전송이 완료되었습니다.", MsgBoxStyle.Information)
            End If

            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            ' With no success, the message tells low balance apart from all other causes, and the
            ' form stays open so the list or message can be changed.
            If blnSmsNotSend Then
                MsgBox("잔액 부족으로 SMS를 전송할 수 없습니다. 충전 후 이용하여 주세요.", MsgBoxStyle.Exclamation)
            Else
                MsgBox("전송된 SMS가 없습니다." & vbCrLf & "SMS 수신 설정 또는 전송 대상을 다시 한번 확인하여 주시기 바랍니다.", MsgBoxStyle.Exclamation)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the message text as sent. It is unchanged when chkAdverTF is off. Otherwise the (광고)
    ''' marker goes in front unless the text already starts with it, and the text is always followed
    ''' by CRLF, the opt-out words, CRLF and the opt-out number. "(광고)세일" keeps its marker and only
    ''' gets the footer; "세일" becomes "(광고)세일" plus the footer.
    ''' </summary>
    Private Function fnGetAdverFormat(MsgText As String) As String
        Dim strReturn As String = ""


        If chkAdverTF.Checked Then
            '광고인 경우, 광고 문구만 메시지에 추가하기.
            '광고 문구는 전화번호, 무료수신거부번호가 들어감.
            If MsgText.Length > 4 Then
                If MsgText.Substring(0, 4) = "(광고)" Then
                    strReturn = MsgText & vbCrLf & "무료수신거부" & vbCrLf & "080-000-0000"
                Else
                    strReturn = "(광고)" & MsgText & vbCrLf & "무료수신거부" & vbCrLf & "080-000-0000"
                End If
            Else
                strReturn = "(광고)" & MsgText & vbCrLf & "무료수신거부" & vbCrLf & "080-000-0000"
            End If
        Else
            strReturn = MsgText
        End If

        Return strReturn
    End Function

    ''' <summary>
    ''' Lets the user pick an image, rejects files over 200 * 1000 = 200,000 bytes before decoding
    ''' them, and shows a preview. The full path goes into strMmsFileName for btnOk_Click to upload.
    ''' </summary>
    Private Sub btnAttachImage_Click(sender As Object, e As EventArgs) Handles btnAttachImage.Click

        Try
            If OpenFileDialog1.ShowDialog = DialogResult.OK Then

                Using input As Stream = OpenFileDialog1.OpenFile()

                    ' The limit is in decimal thousands, so a 204,800-byte file (200 KiB) is
                    ' already refused.
                    If input.Length > 200 * 1000 Then
                        MsgBox("이미지 파일의 크기는 200KB 보다 작아야 합니다.", MsgBoxStyle.Exclamation)
                        ' Exit Sub inside Using still disposes the stream, and an earlier
                        ' attachment, if any, stays in place.
                        Exit Sub
                    End If

                    pnlMmsImage.Visible = True
                    Using imgSource As System.Drawing.Image = System.Drawing.Image.FromStream(input)
                        ' The preview gets its own Bitmap copy, so it does not depend on the
                        ' stream the Using blocks close.
                        picMmsImage.Image = New Bitmap(imgSource)
                    End Using
                    input.Close()
                End Using

                ' Only the short name is shown; the full path is what the upload needs.
                txtMmsFileName.Text = OpenFileDialog1.SafeFileName
                strMmsFileName = OpenFileDialog1.FileName
                sbContentsLengthCal()

            End If
        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Clears the preview, name and path. With strMmsFileName empty, the next send goes without
    ''' upload and the label falls back to SMS or LMS by bytes.
    ''' </summary>
    Private Sub txtMmsFileRemove_Click(sender As Object, e As EventArgs) Handles txtMmsFileRemove.Click

        Try
            pnlMmsImage.Visible = False
            picMmsImage.Image = Nothing
            txtMmsFileName.Text = ""
            strMmsFileName = ""
            sbContentsLengthCal()
        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        End Try

    End Sub

    Private Sub btnSpCharAdd_Click(sender As Object, e As EventArgs) Handles btnSpCharAdd.Click

        Try
            Dim frmSp As New frmSmsSpCharInput(Me.Icon)
            If frmSp.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The chosen characters go at the end of the text, not at the caret.
                txtContents.AppendText(frmSp.fnGetChars)
            End If
        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Enter in the name box moves on to the mobile box, and Enter there adds the recipient.
    ''' </summary>
    Private Sub txtUserName_evKeyEnter(sender As Object, e As EventArgs) Handles txtUserName.evKeyEnter
        txtUserMobile.Focus()
    End Sub

    Private Sub txtUserMobile_evKeyEnter(sender As Object, e As EventArgs) Handles txtUserMobile.evKeyEnter
        sbUserAdd()
    End Sub

    Private Sub btnUserAdd_Click(sender As Object, e As EventArgs) Handles btnUserAdd.Click
        sbUserAdd()
    End Sub

    ''' <summary>
    ''' Adds a typed recipient when the mobile has at least 6 digits per fnGetOnlyNumber. The row is
    ''' not checked against existing rows; repeats are caught only by the duplicate check at send
    ''' time.
    ''' </summary>
    Private Sub sbUserAdd()
        If txtUserMobile.fnGetOnlyNumber.Length >= 6 Then

            Try

                With lvMember.Items.Add(txtUserName.Text, 0)
                    ' The list shows fnGetNumberWithSymbol; sbSendSms formats it again before
                    ' sending.
                    .SubItems.Add(txtUserMobile.fnGetNumberWithSymbol)
                End With

                txtMemberCount.Text = lvMember.Items.Count & "명"

                ' After a named entry the cursor returns to the name box; after a number-only
                ' entry it stays in the mobile box for the next number.
                If txtUserName.Text.Length > 0 Then
                    txtUserName.Text = ""
                    txtUserMobile.Text = ""
                    txtUserName.Focus()
                Else
                    txtUserName.Text = ""
                    txtUserMobile.Text = ""
                    txtUserMobile.Focus()
                End If
            Catch ex As Exception
                fnErrorReportQuariZa(Me.Text, ex)
            End Try
        Else
            MsgBox("휴대폰 번호를 입력하여 주세요.", MsgBoxStyle.Exclamation)
            txtUserMobile.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Double-click removes the first selected recipient and refreshes the count.
    ''' </summary>
    Private Sub lvMember_DoubleClick(sender As Object, e As EventArgs) Handles lvMember.DoubleClick
        If lvMember.SelectedItems.Count = 0 Then
            Exit Sub
        Else
            Try
                lvMember.SelectedItems(0).Remove()
                txtMemberCount.Text = lvMember.Items.Count & "명"
            Catch ex As Exception
                fnErrorReportQuariZa(Me.Text, ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' After a recharge that returns OK, the company row is read again so the balance label
    ''' updates.
    ''' </summary>
    Private Sub btnSmsRecharge_Click(sender As Object, e As EventArgs) Handles btnSmsRecharge.Click

        Try
            Dim frmSms As New frmSmsRechargeAdd(strConnectionString, strProgramTitle, strProgramCode, strCompanyTitle, strCompanyKey, strUserid, intUserIdx, Me.Icon)
            If frmSms.ShowDialog = Windows.Forms.DialogResult.OK Then
                sbUpdateInfo_Company()
            End If
        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        End Try

    End Sub

    ''' <summary>
    ''' A successful authentication reloads the company row, which unlocks the editor when AuthName
    ''' is now filled and a sender number exists.
    ''' </summary>
    Private Sub btnUserNameAuth_Click(sender As Object, e As EventArgs) Handles btnUserNameAuth.Click

        Try
            If DF_SMS.fnAuthRealName(strConnectionString, strProgramTitle, strCompanyKey, Me.Icon) Then
                sbUpdateInfo_Company()
            End If
        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        End Try

    End Sub

    Private Sub btnSaveCurrentMessage_Click(sender As Object, e As EventArgs) Handles btnSaveCurrentMessage.Click

        If txtContents.Text.Length = 0 Then
            fnMessageBox(DF.MessageType.MsgEtcExclamation, "메시지를 입력하세요.")
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            Dim intMessageIdx As Integer = 0
            intMessageIdx = CType(DF.fnGetExecProcScalar(False, strConnectionString, Me.Text, "PJ_PublicServiceDB..USP_Company_FavorMessage_INSERT" _
                                                      , New SqlClient.SqlParameter("@CompanyKey", strCompanyKey) _
                                                      , New SqlClient.SqlParameter("@MessageIdx", 0) _
                                                      , New SqlClient.SqlParameter("@MessageText", txtContents.Text)), Integer)

            If intMessageIdx > 0 Then
                sbUpdateList_Message()
            End If
        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the first selected saved message by the MessageIdx held in its MyCode Tag; a
    ''' positive result reloads the list.
    ''' </summary>
    Private Sub btnSaveMessageRemove_Click(sender As Object, e As EventArgs) Handles btnSaveMessageRemove.Click

        If lvMessage.SelectedItems.Count = 0 Then
            MsgBox("삭제할 메시지를 선택하여 주세요.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            Dim intMessageIdx As Integer = CType(MyCode.fnCtype(lvMessage.SelectedItems(0).Tag)("MessageIdx"), Integer)

            Dim intMessageIdxDelete As Integer = 0
            intMessageIdxDelete = CType(DF.fnGetExecProcScalar(False, strConnectionString, Me.Text, "PJ_PublicServiceDB..USP_Company_FavorMessage_DELETE" _
                                                      , New SqlClient.SqlParameter("@CompanyKey", strCompanyKey) _
                                                      , New SqlClient.SqlParameter("@MessageIdx", intMessageIdx)), Integer)

            If intMessageIdxDelete > 0 Then
                sbUpdateList_Message()
            End If
        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Double-click appends the "[header]" text to the end of the message, and sbSendSms later
    ''' replaces it per recipient.
    ''' </summary>
    Private Sub lvMacro_DoubleClick(sender As Object, e As EventArgs) Handles lvMacro.DoubleClick
        If lvMacro.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        txtContents.AppendText(lvMacro.SelectedItems(0).SubItems(0).Text)
    End Sub

    ''' <summary>
    ''' Loads the full saved text, line breaks included, from the Tag rather than from the one-line
    ''' item text.
    ''' </summary>
    Private Sub lvMessage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvMessage.SelectedIndexChanged

        If lvMessage.SelectedItems.Count = 0 Then Exit Sub

        Try
            txtContents.Text = CType(MyCode.fnCtype(lvMessage.SelectedItems(0).Tag).fnCodeRow("MessageText"), String)
        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        End Try

    End Sub

    Private Sub txtContents_TextChanged(sender As Object, e As EventArgs) Handles txtContents.TextChanged
        sbContentsLengthCal()
    End Sub

    ''' <summary>
    ''' Toggling the advertising box adds or removes the 34 bytes, so the label is recalculated.
    ''' </summary>
    Private Sub chkAdverTF_CheckedChanged() Handles chkAdverTF.CheckedChanged
        sbContentsLengthCal()
    End Sub

    ''' <summary>
    ''' Counts bytes, adds the advertising text when checked, and sets txtSmsDiv: MMS with an
    ''' attachment, otherwise LMS from 80 bytes up and SMS below. 40 Hangul syllables are 80 bytes
    ''' and show as LMS. 39 syllables are 78 bytes and SMS, but with advertising on, 78 + 34 = 112
    ''' gives LMS.
    ''' </summary>
    Private Sub sbContentsLengthCal()
        Try
            ' Bytes in the Korean code page (949), the system default on a Korean Windows; Mono's default is UTF-8.
            intSmsByteCount = GetEncoding(949).GetByteCount(txtContents.Text)

            If chkAdverTF.Checked Then
                ' Under the Korean code page, the text
                ' fnGetAdverFormat adds counts 6 + 2 + 12 + 2 + 12 = 34 bytes: the marker, CRLF,
                ' the opt-out words, CRLF and the number. Change this constant whenever that
                ' wording changes.
                intSmsByteCount += 34
            End If

            ' strMmsFileName is set or cleared by the attach and remove handlers, which call this
            ' method, so the label follows at once.
            If strMmsFileName.Length > 0 Then
                txtSmsDiv.Text = "멀티미디어 메시지(MMS)"
            Else
                ' Without an attachment the label also shows the byte count; the MMS label shows
                ' none.
                If intSmsByteCount >= 80 Then
                    txtSmsDiv.Text = "장문 메시지(LMS) / " & intSmsByteCount & "Bytes"
                Else
                    txtSmsDiv.Text = "단문 메시지(SMS) / " & intSmsByteCount & "Bytes"
                End If
            End If
        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The pickers are editable only while reservation is on, and sbSendSms sends at their time
    ''' only in that case.
    ''' </summary>
    Private Sub chkReserveTF_CheckedChanged() Handles chkReserveTF.CheckedChanged
        dtpReserveDate.Enabled = chkReserveTF.Checked
        dtpReserveTime.Enabled = chkReserveTF.Checked
    End Sub

    ''' <summary>
    ''' Opens the delay dialog when the box is checked and keeps its count and minutes. Cancelling
    ''' unchecks the box, which runs this handler again and zeroes both values.
    ''' </summary>
    Private Sub chkDelayTF_CheckedChanged() Handles chkDelayTF.CheckedChanged

        If chkDelayTF.Checked Then
            Try
                Dim frmDelay As New frmSmsDelaySet
                If frmDelay.ShowDialog = Windows.Forms.DialogResult.OK Then
                    intDelayCount = frmDelay.fnGetDelayCount
                    intDelayMinute = frmDelay.fnGetDelayMinute
                Else
                    chkDelayTF.Checked = False
                End If
            Catch ex As Exception
                fnErrorReportQuariZa(Me.Text, ex)
            End Try
        Else
            intDelayCount = 0
            intDelayMinute = 0
        End If

    End Sub

    Private Sub chkDupliCheckTF_CheckedChanged() Handles chkDupliCheckTF.CheckedChanged
        ' The notice appears only for changes after load; the restore in frmSmsSend_Load raises
        ' this handler while blnFormLoadComplete is still False.
        If blnFormLoadComplete = False Then
            Exit Sub
        End If
        If chkDupliCheckTF.Checked Then
            MsgBox("이름 상관없이 동일한 번호는 한번만 전송합니다. 다량의 문자 전송시 시간이 많이 걸릴 수 있습니다.", MsgBoxStyle.Exclamation)
        End If
    End Sub

End Class
