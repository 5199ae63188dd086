Imports System.Data.SqlClient
Imports System.Net.Sockets
Imports Quariza
Imports Xunit

''' <summary>
''' The note box jobs through LandeTra's own forms and FUNC_INIT, against the SQL Server stand-in
''' (stubs/start.sh) and the push server stand-in (stubs/PushRelay/start.sh), as the seeded users demo
''' (1, auth code M0000001) and demo2 (2, auth code M0000002) of one company.
''' </summary>
Public Class NoteBoxTests
    Implements IDisposable

    ''' <summary>
    ''' This is the company key of the seeded users, and every login and form in these tests uses
    ''' it.
    ''' </summary>
    Private Const CompanyKey As String = "0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01"
    Private ReadOnly objForms As New List(Of Form)
    Private ReadOnly objSockets As New List(Of TcpClient)

    ''' <summary>
    ''' Notes, their files and refusals are deleted before each test so counts start from zero, and
    ''' each table gets its own connection. The session then starts as user 1.
    ''' </summary>
    Public Sub New()
        For Each strTable In {"TB_Board_NoteMsg", "TB_Board_NoteMsg_File", "TB_User_MsgDeny"}
            Using cn As New SqlConnection(VARS_DBCONNECT.ConnectionStringFood)
                cn.Open()
                Call New SqlCommand("DELETE FROM CRM_FoodAdDB." & strTable, cn).ExecuteNonQuery()
            End Using
        Next
        LogIn(1)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The push connection lives in a shared module variable, so it is cleared before the
        ' sockets close. That keeps a later test from writing to a closed socket.
        FUNC_INIT.fnInitTcpClient(Nothing)
        objSockets.ForEach(Sub(s) s.Close())
        objForms.ForEach(Sub(f) f.Dispose())
    End Sub

    ' The session as frmMainLogin leaves it.
    Private Shared Sub LogIn(intUserIdx As Integer)
        ' This sets the session globals frmMainLogin would. The auth code is built from the index,
        ' so 1 gives M0000001, and the member index equals the user index.
        VAR_COMPANY_KEY = CompanyKey
        VAR_USER_Idx = intUserIdx
        VAR_MEMBER_Idx = intUserIdx
        VAR_USER_NAME = If(intUserIdx = 1, "홍길동", "김영희")
        VAR_USER_AUTHCODE = "M000000" & intUserIdx
    End Sub

    ''' <summary>
    ''' Forms are shown so their load code runs, and they are kept for Dispose.
    ''' </summary>
    Private Function Open(Of T As Form)(frm As T) As T
        objForms.Add(frm)
        frm.Show()
        Return frm
    End Function

    Private Shared Function Find(Of T As Control)(frm As Form, strName As String) As T
        ' This searches nested controls and takes the first match. A missing name throws, which
        ' fails the test.
        Return DirectCast(frm.Controls.Find(strName, True)(0), T)
    End Function

    ' A push connection as frmMainMDI.fnSocketOpen opens it, registered by its ping.
    Private Function PushConnect(strAuthCode As String) As TcpClient
        ' The push server address, port and key come from CisoCfg, as the main window reads them.
        Dim dr = DF.fnGetExecProcDataRow(False, VARS_DBCONNECT.ConnectionStringFood, "test", "CRM_FoodAdDB..USP_CisoCfg_SELECT")
        Dim client As New TcpClient(dr("CisoMSIP").ToString, CInt(dr("CisoMSPort")))
        objSockets.Add(client)
        ' The key and auth code are set before the ping because fnSendPushPC encrypts with
        ' VAR_PS_KEY and sends VAR_USER_AUTHCODE as snd. The new socket replaces the shared one,
        ' so every later send goes out on the most recent connection.
        FUNC_INIT.fnInitPS_KEY(dr("CisoPSKey").ToString)
        FUNC_INIT.fnInitAUTHCODE(strAuthCode)
        FUNC_INIT.fnInitTcpClient(client)
        ' The ping returns True only when the socket is connected and the write succeeded. The
        ' pause gives the relay time to register the auth code.
        Assert.True(FUNC_INIT.fnSendPushPC("ping", "", "", "", "", "", 0, 0))
        Threading.Thread.Sleep(300)
        Return client
    End Function

    ' One read decrypted and split as frmMainMDI.fnSocketDoRead does.
    Private Shared Function ReadPush(client As TcpClient) As Dictionary(Of String, String)
        ' The array holds 1025 bytes but one Read takes at most 1024, so each push is expected to
        ' arrive whole in a single read.
        Dim buffer(1024) As Byte
        client.GetStream().ReadTimeout = 5000
        Dim intRead = client.GetStream().Read(buffer, 0, 1024)
        Dim strText = DF.fnGetDecryptAES(System.Text.Encoding.UTF8.GetString(buffer, 0, intRead), VAR_PS_KEY)
        ' Each key=value pair becomes an entry with its key lowercased, so NoteMsgIdx is looked up
        ' as notemsgidx. Values stay escaped, which matters only for text fields.
        Return strText.Split("&"c).ToDictionary(Function(p) p.Split("="c)(0).ToLower, Function(p) p.Split("="c)(1))
    End Function

    ' Closes the next modal dialog (MsgBox, question) with the given answer.
    Private Shared Sub Answer(result As DialogResult)
        ' The timer is started before the click that opens the dialog. Its ticks run inside the
        ' dialog's message loop, find the first modal form, stop the timer and close the form with
        ' the answer.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each frm As Form In Application.OpenForms
                                       If frm.Modal Then timer.Stop() : frm.DialogResult = result : Exit For
                                   Next
                               End Sub
        timer.Start()
    End Sub

    <Fact>
    Public Sub NoteToOneUserIsPushedToThatUserAndListedInTheBox()
        ' The receiver registers first and the sender last, so the shared socket that sends is the
        ' sender's.
        Dim receiver = PushConnect("M0000002")
        PushConnect("M0000001")

        Dim frmSend = Open(New frmNoteMsgSend(CompanyKey, 2, "김영희", False))
        Find(Of VistaBox)(frmSend, "txtNoteMsg").Text = "내일 우유 10개 추가"
        ' This sends to user 2 only, and OK as the form's result means the send finished.
        frmSend.btnOk.PerformClick()
        Assert.Equal(DialogResult.OK, frmSend.DialogResult)

        ' The push read on the receiver's socket must be a msg addressed to M0000002.
        Dim push = ReadPush(receiver)
        Assert.Equal("msg", push("div"))
        Assert.Equal("M0000002", push("rcv"))

        ' Logged in as the receiver, the box lists the note, its NoteMsgIdx matches the pushed
        ' one, and the new count is 1.
        LogIn(2)
        Dim frmList = Open(New frmNoteMsgList())
        Dim lvMsg = Find(Of ListView)(frmList, "lvMsg")
        Assert.Equal(1, lvMsg.Items.Count)
        Assert.Equal("내일 우유 10개 추가", lvMsg.Items(0).SubItems(2).Text)
        Assert.Equal(push("notemsgidx"), MyCode.fnCtype(lvMsg.Items(0).Tag)("NoteMsgIdx").ToString)
        Assert.Equal("1", Find(Of Label)(frmList, "txtNewMsgCnt").Text)
    End Sub

    <Fact>
    Public Sub AttachedPictureIsUploadedAndShownToTheReceiver()
        ' This is an 8x8 PNG with one red pixel, so the picture shown to the receiver can be
        ' checked after the upload.
        Dim strFile = IO.Path.Combine(IO.Path.GetTempPath(), "식단표.png")
        Using bmp As New Bitmap(8, 8)
            bmp.SetPixel(1, 1, Color.Red)
            bmp.Save(strFile, Imaging.ImageFormat.Png)
        End Using
        Dim frmSend = Open(New frmNoteMsgSend(CompanyKey, 2, "김영희", False))
        Find(Of VistaBox)(frmSend, "txtNoteMsg").Text = "식단표 보냅니다"
        ' The row btnFile adds for the file the user picked.
        Dim dgvGoods = Find(Of DataGridView)(frmSend, "dgvGoods")
        dgvGoods.Rows(dgvGoods.Rows.Add(1)).SetValues("제외", "식단표.png", strFile)
        frmSend.btnOk.PerformClick()
        Assert.Equal(DialogResult.OK, frmSend.DialogResult)

        LogIn(2)
        ' fnCheckNewMsg returns count/DateIdx/NoteMsgIdx, so items 1 and 2 identify the newest
        ' note for the view form.
        Dim strNew = FUNC_INIT.fnCheckNewMsg(Now.AddDays(-1)).Split("/"c)
        Dim frmView = Open(New frmNoteMsgView(CInt(strNew(1)), CInt(strNew(2)), True))
        Assert.Equal("식단표.png", Find(Of DataGridView)(frmView, "dgvGoods").Rows(0).Cells(1).Value)
        Dim bmpShown = DirectCast(Find(Of PictureBox)(frmView, "picPartImage1").Image, Bitmap)
        ' Colors are compared through ToArgb, because Color equality also compares names.
        Assert.Equal(Color.Red.ToArgb, bmpShown.GetPixel(1, 1).ToArgb)
    End Sub

    <Fact>
    Public Sub FailedUploadStillEndsTheSendSoOkCannotSendAgain()
        Dim strFile = IO.Path.GetTempFileName()
        ' The real FTP port is saved here and restored in Finally so other tests upload normally.
        Dim intPort = VARS_DBCONNECT.ftpPortWEB
        VARS_DBCONNECT.ftpPortWEB = 1   ' the file server cannot be reached
        Dim frmSend = Open(New frmNoteMsgSend(CompanyKey, 2, "김영희", False))
        Find(Of VistaBox)(frmSend, "txtNoteMsg").Text = "견적서 첨부"
        Dim dgvGoods = Find(Of DataGridView)(frmSend, "dgvGoods")
        dgvGoods.Rows(dgvGoods.Rows.Add(1)).SetValues("제외", "견적서.txt", strFile)
        ' Cancels the upload dialog if it is still up and closes the error box.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList.ForEach(Sub(f) f.DialogResult = DialogResult.Cancel)
        timer.Start()
        Try
            frmSend.btnOk.PerformClick()
        Finally
            timer.Stop()
            VARS_DBCONNECT.ftpPortWEB = intPort
        End Try
        ' Even with the upload failed, the form must have ended with OK.
        Assert.Equal(DialogResult.OK, frmSend.DialogResult)
    End Sub

    <Fact>
    Public Sub NewNoteFoundAtStartOpensReadAndShowsReadInTheSendersBox()
        ' The note is sent straight through FUNC_INIT with no attachments and no notice flag.
        FUNC_INIT.fnSendMsg("A0", "회의 10시", CompanyKey, 2, "김영희", False, "", New ArrayList, False, Now)

        LogIn(2)
        Dim strNew = FUNC_INIT.fnCheckNewMsg(Now.AddDays(-7)).Split("/"c)
        Assert.Equal("1", strNew(0))
        Dim frmView = Open(New frmNoteMsgView(CInt(strNew(1)), CInt(strNew(2)), True))
        ' Opening the note as receiver shows its text and offers a reply. Afterwards the new count
        ' is 0, so viewing the note marked it read.
        Assert.Equal("회의 10시", Find(Of Control)(frmView, "txtNoteMsg").Text)
        Assert.Equal("답장", frmView.btnOk.Text)
        Assert.Equal("0", FUNC_INIT.fnCheckNewMsg(Now.AddDays(-7)).Split("/"c)(0))

        LogIn(1)
        Dim frmList = Open(New frmNoteMsgList())
        ' The second folder is selected, and its newest entry must show the receiver's name and a
        ' read state.
        Find(Of ListView)(frmList, "lvMsgDiv").Items(1).Selected = True
        Dim lvMsg = Find(Of ListView)(frmList, "lvMsg")
        Assert.Equal("김영희", lvMsg.Items(0).SubItems(1).Text)
        Assert.NotEqual("읽지않음", lvMsg.Items(0).SubItems(4).Text)
    End Sub

    <Fact>
    Public Sub KeptNoteMovesToTheKeepFolder()
        FUNC_INIT.fnSendMsg("A0", "보관할 쪽지", CompanyKey, 2, "김영희", False, "", New ArrayList, False, Now)
        LogIn(2)
        Dim frmList = Open(New frmNoteMsgList())
        Dim lvMsg = Find(Of ListView)(frmList, "lvMsg")
        ' Keeping the selected note empties the current list, and the third folder then shows it.
        lvMsg.Items(0).Selected = True
        Find(Of Button)(frmList, "btnNoteMsgKeep").PerformClick()

        Assert.Equal(0, lvMsg.Items.Count)
        Find(Of ListView)(frmList, "lvMsgDiv").Items(2).Selected = True
        Assert.Equal("보관할 쪽지", lvMsg.Items(0).SubItems(2).Text)
    End Sub

    <Fact>
    Public Sub DeletedNoteLeavesTheReceiversBoxOnly()
        FUNC_INIT.fnSendMsg("A0", "지울 쪽지", CompanyKey, 2, "김영희", False, "", New ArrayList, False, Now)
        LogIn(2)
        Dim frmList = Open(New frmNoteMsgList())
        Dim lvMsg = Find(Of ListView)(frmList, "lvMsg")
        lvMsg.Items(0).Selected = True
        ' The receiver deletes the note, yet the sender's second folder still lists it.
        Find(Of Button)(frmList, "btnNoteMsgRemove").PerformClick()
        Assert.Equal(0, lvMsg.Items.Count)

        LogIn(1)
        frmList = Open(New frmNoteMsgList())
        Find(Of ListView)(frmList, "lvMsgDiv").Items(1).Selected = True
        Assert.Equal(1, Find(Of ListView)(frmList, "lvMsg").Items.Count)
    End Sub

    <Fact>
    Public Sub MarkAllReadAfterYesClearsTheNewCount()
        FUNC_INIT.fnSendMsg("A0", "하나", CompanyKey, 2, "김영희", False, "", New ArrayList, False, Now)
        FUNC_INIT.fnSendMsg("A0", "둘", CompanyKey, 2, "김영희", False, "", New ArrayList, False, Now)
        LogIn(2)
        Dim frmList = Open(New frmNoteMsgList())
        Assert.Equal("2", Find(Of Label)(frmList, "txtNewMsgCnt").Text)

        ' The Yes answer is queued before the click because the question blocks until it is
        ' answered. The new count then drops to 0 while the total stays 2.
        Answer(DialogResult.Yes)
        Find(Of Button)(frmList, "btnShowAll").PerformClick()
        Assert.Equal("0", Find(Of Label)(frmList, "txtNewMsgCnt").Text)
        Assert.Equal("2", Find(Of Label)(frmList, "txtAllMsgCnt").Text)
    End Sub

    <Fact>
    Public Sub ReceiverIsPickedByNameAmongTheOtherUsers()
        ' Searching by part of demo2's name must find exactly one user, shown with a masked ID.
        ' Selecting that user returns index 2.
        Dim frmUser = Open(New frmNoteUser(""))
        Find(Of TextBox)(frmUser, "txtKeyword").Text = "영희"
        ' btnSearch is a PriviNixButtonMini (a UserControl); its inner button raises its Click.
        Find(Of Button)(frmUser, "btnHiddenButton").PerformClick()
        Dim lvList = Find(Of ListView)(frmUser, "lvList")
        Assert.Equal("dem*****", lvList.Items.Cast(Of ListViewItem).Single().Text)
        lvList.Items(0).Selected = True
        Find(Of Button)(frmUser, "btnSelect").PerformClick()
        Assert.Equal(DialogResult.OK, frmUser.DialogResult)
        Assert.Equal(2, frmUser.fnGetUserIdx())
    End Sub

    <Fact>
    Public Sub RefusedKindOfNoteIsNotDelivered()
        LogIn(2)
        Dim frmDeny = Open(New frmNoteDeny())
        Dim lvList = Find(Of ListView)(frmDeny, "lvList")
        ' User 2 refuses kind C1. The list is reloaded after the change, so the item is looked up
        ' again before its state is checked.
        Dim itmOrder = lvList.Items.Cast(Of ListViewItem).Single(Function(i) MyCode.fnCtype(i.Tag)("MsgDiv").ToString = "C1")
        itmOrder.Selected = True
        Find(Of Button)(frmDeny, "btnViewModify").PerformClick()
        itmOrder = lvList.Items.Cast(Of ListViewItem).Single(Function(i) MyCode.fnCtype(i.Tag)("MsgDiv").ToString = "C1")
        Assert.Equal("거부", itmOrder.SubItems(1).Text)

        ' To the whole company (other parts' seed users too): every other user gets both kinds but demo2.
        LogIn(1)
        ' Receiver index 0 sends to the whole company, and the first tab-separated field of the
        ' result is the count.
        Dim intOrderSent = CInt(FUNC_INIT.fnSendMsg("C1", "웹발주 등록:점심", CompanyKey, 0, "", False, "1/1", "", "").Split(vbTab)(0))
        Dim intClaimSent = CInt(FUNC_INIT.fnSendMsg("C3", "클레임 등록:점심", CompanyKey, 0, "", False, "1/1", "", "").Split(vbTab)(0))
        ' demo2 refused only C1, so the order note reaches one receiver fewer than the claim note.
        Assert.Equal(intClaimSent - 1, intOrderSent)
    End Sub

    <Fact>
    Public Sub NoticeGoesToTheCompanyAndCannotBeAnswered()
        ' The notice form is opened with an end date three days ahead. The receiver's view must be
        ' titled as a notice and hide the reply button.
        Dim frmSend = Open(New frmNoteMsgSend(True))
        Find(Of VistaBox)(frmSend, "txtNoteMsg").Text = "금요일 휴무"
        Find(Of DateTimePicker)(frmSend, "dtpNotifyEndDate").Value = Now.AddDays(3)
        frmSend.btnOk.PerformClick()

        LogIn(2)
        Dim strNew = FUNC_INIT.fnCheckNewMsg(Now.AddDays(-1)).Split("/"c)
        Dim frmView = Open(New frmNoteMsgView(CInt(strNew(1)), CInt(strNew(2)), True))
        Assert.Equal("공지사항", frmView.Text)
        Assert.False(frmView.btnOk.Visible)
    End Sub
End Class
