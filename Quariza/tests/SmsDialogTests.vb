Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports Xunit

' Test classes of this assembly answer modal windows by looking at every open form of the process, so they run
' one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Quariza's SMS, top-up and service-fee dialogs opened as a caller opens them (constructor arguments, then Show),
''' against the SQL Server stand-in (stubs/start.sh), each test with a company of its own whose service account
''' (identity on record, balance, fee paid up to) the test sets in the database.
''' </summary>
Public Class SmsDialogTests
    Implements IDisposable

    ''' <summary>
    ''' Every dialog opened here gets this same connection string, so whatever a dialog writes is
    ''' what the test's own procedure calls read back.
    ''' </summary>
    Private Const ConnectionString As String = "Data Source=127.0.0.1,14330;Initial Catalog=PJ_PublicServiceDB;User ID=standin;Password=standin"
    ''' <summary>
    ''' The queue lookup in Queued and the picture path on the FTP server both use this code, so it
    ''' must match what the dialogs are given.
    ''' </summary>
    Private Const ProgramCode As String = "QuarizaTests"

    ' The test's own way to set a company's service account, to read the SMS queue of vendor messages (codes) and to
    ' add a program's release notes.
    Private Shared ReadOnly arrScratchProcedures As String() = {
        "CREATE DATABASE IF NOT EXISTS QuarizaSmsTests",
        "CREATE OR REPLACE PROCEDURE QuarizaSmsTests.USP_Test_Company_SET(IN CompanyKey CHAR(36), IN RealName VARCHAR(50), IN SmsCharge INT, IN LimitDate DATETIME) " &
        "BEGIN REPLACE INTO PJ_PublicServiceDB.TB_Company_Service (CompanyKey, CompanyTitle, EmpName, EmpMobile, SmsCharge, PriceService, LimitDate, RealName, AuthDate, AuthMobile) " &
        "VALUES (CompanyKey, '테스트급식', '홍길동', '01012345678', SmsCharge, 30000, LimitDate, RealName, IF(RealName = '', NULL, NOW()), IF(RealName = '', '', '01012345678')); END",
        "CREATE OR REPLACE PROCEDURE QuarizaSmsTests.USP_Test_SOMQ_SELECT(IN Phone VARCHAR(20)) " &
        "BEGIN SELECT q.Message FROM CO_SMS.TB_SOMQ q WHERE q.Phone = Phone ORDER BY q.SomqIdx DESC LIMIT 1; END",
        "CREATE OR REPLACE PROCEDURE QuarizaSmsTests.USP_Test_UpdateMemo_INSERT(IN ProgramCode VARCHAR(50), IN EtcMemo TEXT, IN RegDate DATETIME) " &
        "BEGIN INSERT INTO PJ_PublicServiceDB.TB_Program_UpdateMemo (ProgramCode, EtcMemo, RegDate) VALUES (ProgramCode, EtcMemo, RegDate); END"}

    ''' <summary>
    ''' xUnit builds a new instance for each test case, so each test gets a fresh company key, and
    ''' rows keyed by it never show up in another test's queries.
    ''' </summary>
    Private ReadOnly strCompanyKey As String = Guid.NewGuid().ToString()
    ''' <summary>
    ''' Forms registered by Open, disposed together in Dispose.
    ''' </summary>
    Private ReadOnly objForms As New List(Of Form)
    ''' <summary>
    ''' Type names of the modal windows Answer replied to, in the order they came. Tests compare
    ''' this list to prove which windows appeared, and that no others did.
    ''' </summary>
    Private ReadOnly lstAnswered As New List(Of String)

    ''' <summary>
    ''' Runs for every test instance, before any helper calls the scratch procedures. The statements
    ''' go in array order because the procedures live in the database the first statement creates.
    ''' IF NOT EXISTS and CREATE OR REPLACE make each rerun harmless.
    ''' </summary>
    Public Sub New()
        Using cn As New SqlConnection(ConnectionString)
            cn.Open()
            For Each strSql In arrScratchProcedures
                Call New SqlCommand(strSql, cn).ExecuteNonQuery()
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Disposing the forms takes them out of Application.OpenForms, so a later test's Answer does
    ''' not meet them.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        objForms.ForEach(Sub(f) f.Dispose())
    End Sub

    ''' <summary>
    ''' REPLACE INTO overwrites this company's service row. An empty real name leaves AuthDate NULL
    ''' and AuthMobile empty, which makes the company unverified. SmsCharge is the balance that
    ''' Balance reads back.
    ''' </summary>
    Private Sub SetCompany(strRealName As String, intSmsCharge As Integer, dtLimitDate As Date)
        DF.fnGetExecProcScalar(False, ConnectionString, "test", "QuarizaSmsTests..USP_Test_Company_SET",
                               New SqlParameter("@CompanyKey", strCompanyKey), New SqlParameter("@RealName", strRealName),
                               New SqlParameter("@SmsCharge", intSmsCharge), New SqlParameter("@LimitDate", dtLimitDate))
    End Sub

    ''' <summary>
    ''' Registers an active sender number for this company through the program's own insert
    ''' procedure, just as the dialogs would find one.
    ''' </summary>
    Private Sub AddSenderNumber(strNumber As String)
        DF.fnGetExecProcScalar(False, ConnectionString, "test", "PJ_PublicServiceDB..USP_Company_SenderNum_INSERT",
                               New SqlParameter("@CompanyKey", strCompanyKey), New SqlParameter("@SenderKey", 0),
                               New SqlParameter("@SenderName", "사무실"), New SqlParameter("@SenderNumber", strNumber), New SqlParameter("@UseTF", True))
    End Sub

    ''' <summary>
    ''' The company's current SmsCharge, read from the row the reminder procedure returns. Tests
    ''' compare it before and after a send to get the price charged.
    ''' </summary>
    Private Function Balance() As Integer
        Return CInt(DF.fnGetExecProcDataRow(False, ConnectionString, "test", "PJ_PublicServiceDB..USP_Company_SELECT_FOR_RemindSms",
                                            New SqlParameter("@CompanyKey", strCompanyKey))("SmsCharge"))
    End Function

    ''' <summary>
    ''' Picks a day by splitting the date in two: SendDay is the day of the month and SendDate is
    ''' the year and month as yyyyMM. For the fifth of a month, SendDay is 5 and SendDate holds that
    ''' month's six digits.
    ''' </summary>
    Private Function Queued(dtDay As Date) As DataTable
        Return DF.fnGetExecProcSELECT(False, ConnectionString, "test", "PJ_PublicServiceDB..USP_SMS_SELECT",
                                      New SqlParameter("@ProgramCode", ProgramCode), New SqlParameter("@CompanyKey", strCompanyKey),
                                      New SqlParameter("@MemberIdx", 0), New SqlParameter("@SendDay", dtDay.Day),
                                      New SqlParameter("@SendDate", dtDay.ToString("yyyyMM")), New SqlParameter("@Keyword", ""))
    End Function

    ''' <summary>
    ''' The form is registered before Show, so Dispose still closes it when Show or a later assert
    ''' throws. Show is modeless, so the test goes on driving the form.
    ''' </summary>
    Private Function Open(Of T As Form)(frm As T) As T
        objForms.Add(frm)
        frm.Show()
        Return frm
    End Function

    ''' <summary>
    ''' Searches nested controls too. A name that matches nothing fails at the (0) index, and a
    ''' control of another type fails the cast.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(frm As Form, strName As String) As T
        Return DirectCast(frm.Controls.Find(strName, True)(0), T)
    End Function

    ' Answers the modal windows that open next (MsgBox, question, dialog), one answer each in order, and notes
    ' which kind of window each was. A modal window that is hidden or already has its result (one left closing by an
    ' earlier test) is not one of them, nor the upload dialog, which closes itself.
    Private Sub Answer(ParamArray results() As DialogResult)
        ' One result per window, taken in queue order.
        Dim queResults As New Queue(Of DialogResult)(results)
        Dim frmLast As Form = Nothing
        ' A WinForms timer ticks only while a message loop runs. A PerformClick that opens a modal
        ' window runs that window's loop, which fires these ticks, so Answer must be called before
        ' the click, not after it.
        Dim tmrWatch As New Timer With {.Interval = 150}
        AddHandler tmrWatch.Tick, Sub()
                                      ' The open forms are copied to a list so the collection can
                                      ' change while it is scanned.
                                      For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                          ' Skipping the window just answered keeps one window
                                          ' from taking two answers while it is still closing.
                                          If frm.Modal AndAlso frm.Visible AndAlso frm.DialogResult = DialogResult.None AndAlso frm IsNot frmLast AndAlso TypeOf frm IsNot frmUploadFile Then
                                              frmLast = frm
                                              lstAnswered.Add(frm.GetType().Name)
                                              ' Setting DialogResult ends that window's modal
                                              ' loop. The timer stops only after the last queued
                                              ' answer, so a test queues exactly as many answers
                                              ' as the windows it expects.
                                              frm.DialogResult = queResults.Dequeue()
                                              If queResults.Count = 0 Then tmrWatch.Stop()
                                              ' Only one window is answered per tick, so windows
                                              ' opened one inside another are answered in the
                                              ' order they appear.
                                              Exit For
                                          End If
                                      Next
                                  End Sub
        tmrWatch.Start()
    End Sub

    ' The caller's list of recipients as its procedures return them, every row checked.
    Private Shared Function Recipients(ParamArray arrPeople As String()) As VistaList
        ' The arguments come in pairs of name and mobile. ("A","1","B","2") gives i = 0 and 2,
        ' that is two rows. An odd count fails at arrPeople(i + 1).
        Dim dt As New DataTable
        dt.Columns.Add("MemberName")
        dt.Columns.Add("Mobile")
        Dim lvMembers As New VistaList With {.CheckBoxes = True}
        lvMembers.Columns.Add("이름")
        lvMembers.Columns.Add("휴대폰")
        For i = 0 To arrPeople.Length - 1 Step 2
            Dim dr = dt.Rows.Add(arrPeople(i), arrPeople(i + 1))
            With lvMembers.Items.Add(arrPeople(i))
                .SubItems.Add(arrPeople(i + 1))
                ' Each item's Tag wraps the DataRow holding the same name and mobile, with an
                ' empty first argument.
                .Tag = New MyCode("", dr)
                .Checked = True
            End With
        Next
        Return lvMembers
    End Function

    ''' <summary>
    ''' The recipient list is handed over before Show, and the message is typed into txtContents
    ''' after the form is up.
    ''' </summary>
    Private Function OpenSmsSend(lvMembers As VistaList, strText As String) As frmSmsSend
        Dim frm As New frmSmsSend(ConnectionString, "테스트", ProgramCode, "테스트급식", strCompanyKey, "demo", 1, SystemIcons.Application)
        frm.fnSetListView(lvMembers)
        Open(frm)
        Find(Of TextBox)(frm, "txtContents").Text = strText
        Return frm
    End Function

    <Fact>
    Public Sub MessageToCheckedRecipientsIsQueuedWithTheirNamesAndTheChosenSender()
        SetCompany("홍길동", 1000, Today.AddMonths(1))
        AddSenderNumber("0212345678")
        ' The bracketed tag is expected to be replaced by each recipient's own name, as the
        ' asserts below check.
        Dim frm = OpenSmsSend(Recipients("김영희", "01012345679", "박철수", "01055556666"), "[이름]님 내일 급식 안내")

        ' Two recipients and no advert mark: the notice (sent as it is), then the count sent.
        Answer(DialogResult.OK, DialogResult.OK)
        frm.btnOk.PerformClick()

        Assert.Equal(DialogResult.OK, frm.DialogResult)
        ' The notice window came first and the count message second, and nothing else appeared.
        Assert.Equal({"frmSmsNotice", "MessageBoxForm"}, lstAnswered)
        Dim dt = Queued(Now)
        ' The rows are expected in the reverse order of the list: the second recipient's message
        ' comes first.
        Assert.Equal({"박철수님 내일 급식 안내", "김영희님 내일 급식 안내"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("Message").ToString))
        ' Mobiles typed as bare digits are queued with dashes, for example 01055556666 becomes
        ' 010-5555-6666.
        Assert.Equal({"010-5555-6666", "010-1234-5679"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("Phone").ToString))
        Assert.All(dt.Rows.Cast(Of DataRow), Sub(r) Assert.Equal("0212345678", r("Sender")))
        ' Each SMS costs 20, so two recipients leave 1000 - 40 = 960.
        Assert.Equal(1000 - 2 * 20, Balance())
    End Sub

    <Fact>
    Public Sub ReservedMmsKeepsItsPictureWhenAnotherMmsIsSentBeforeIt()
        SetCompany("홍길동", 1000, Today.AddMonths(1))
        AddSenderNumber("0212345678")
        ' True comes first in the loop, so index 0 is the red picture of the reserved message and
        ' index 1 the blue one sent at once.
        Dim lstPictures As New List(Of Byte())
        For Each blnReserve In {True, False}
            Dim strPicture = IO.Path.GetTempFileName()
            Using bmp As New Bitmap(8, 8)
                Graphics.FromImage(bmp).Clear(If(blnReserve, Color.Red, Color.Blue))
                bmp.Save(strPicture, Imaging.ImageFormat.Jpeg)
            End Using
            lstPictures.Add(IO.File.ReadAllBytes(strPicture))
            ' The picture as btnAttachImage keeps it, the reservation at its default (tomorrow), then the count sent.
            Dim frm = OpenSmsSend(Recipients("김영희", "01012345679"), "사진 안내")
            ' Writing the private field by reflection stands in for btnAttachImage, so no file
            ' dialog opens.
            GetType(frmSmsSend).GetField("strMmsFileName", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(frm, strPicture)
            Find(Of CheckBox)(frm, "chkReserveTF").Checked = blnReserve
            Answer(DialogResult.OK)
            frm.btnOk.PerformClick()
            Assert.Equal(DialogResult.OK, frm.DialogResult)
        Next

        ' Only the reserved message is queued for tomorrow, so row 0 is the red picture's entry,
        ' and file1 holds its name on the server.
        Dim strReserved = Queued(Today.AddDays(1)).Rows(0)("file1").ToString
        ' The MMS picture FTP stand-in (app.config MmsFtpHost/MmsFtpPort, the code's FTP user).
        Using wc As New Net.WebClient With {.Credentials = New Net.NetworkCredential("FTP_USER_NAME", "FTP_PASSWORD")}
            ' A byte-for-byte match shows the blue picture, sent second, neither replaced the
            ' reserved file nor took its name.
            Assert.Equal(lstPictures(0), wc.DownloadData("ftp://127.0.0.1:14322/Service/" & ProgramCode & "/mms/" & strReserved))
        End Using
    End Sub

    <Fact>
    Public Sub SendingWithoutBalanceIsRefusedAndNothingIsQueued()
        SetCompany("홍길동", 0, Today.AddMonths(1))
        AddSenderNumber("0212345678")
        Dim frm = OpenSmsSend(Recipients("김영희", "01012345679"), "내일 급식 안내")

        ' The one OK answers the refusal message, and the dialog stays open with no result.
        Answer(DialogResult.OK)
        frm.btnOk.PerformClick()

        Assert.NotEqual(DialogResult.OK, frm.DialogResult)
        Assert.Equal(0, Queued(Now).Rows.Count)
    End Sub

    ' 80 bytes in the Korean code page (two a Hangul letter) still go as one SMS; more go as a long message.
    <Theory>
    <InlineData(40, "S", 20)>
    <InlineData(41, "M", 50)>
    Public Sub TextOver80BytesIsQueuedAsLongMessage(intLetters As Integer, strSendDiv As String, intPrice As Integer)
        SetCompany("홍길동", 1000, Today.AddMonths(1))
        ' fnSmsSend is called directly, without the dialog. 40 letters make 80 bytes, queued as
        ' "S" at 20, leaving 980. 41 letters make 82 bytes, queued as "M" at 50, leaving 950.
        Assert.True(DF_SMS.fnSmsSend(ConnectionString, ProgramCode, strCompanyKey, "test", 0, "김영희", "010-1234-5679", New String("가"c, intLetters), "0212345678", Now) > 0)

        Assert.Equal(strSendDiv, Queued(Now).Rows(0)("SendDiv"))
        Assert.Equal(1000 - intPrice, Balance())
    End Sub

    <Fact>
    Public Sub WithoutIdentityCheckNothingCanBeWrittenOrSent()
        ' An empty real name leaves the company without an identity check on record.
        SetCompany("", 1000, Today.AddMonths(1))
        AddSenderNumber("0212345678")
        ' The text is left empty, so only the company's state can be disabling the controls.
        Dim frm = OpenSmsSend(Recipients("김영희", "01012345679"), "")

        Assert.False(frm.btnOk.Enabled)
        Assert.False(Find(Of TextBox)(frm, "txtContents").Enabled)
    End Sub

    <Fact>
    Public Sub WithoutSenderNumberNothingCanBeWrittenOrSent()
        SetCompany("홍길동", 1000, Today.AddMonths(1))
        ' No sender number is registered here, unlike the other send tests.
        Dim frm = OpenSmsSend(Recipients("김영희", "01012345679"), "")

        Assert.False(frm.btnOk.Enabled)
        Assert.False(Find(Of TextBox)(frm, "txtContents").Enabled)
    End Sub

    <Fact>
    Public Sub SenderComboCountsEveryRegisteredNumber()
        ' No service row is set up for this company; only the sender number exists.
        AddSenderNumber("0212345678")
        Dim ucSender As New ucSmsCallBackCombo
        ' The combo is used without a form, and its count is read once the company key has been
        ' given.
        ucSender.fnSetCompanyKey(ConnectionString, strCompanyKey, ProgramCode, "demo", "테스트급식", 1)

        Assert.Equal(1, ucSender.fnGetSenderCount)
    End Sub

    <Fact>
    Public Sub SenderNumberSetBeforeTheCompanyKeyLeavesTheComboEmpty()
        Dim ucSender As New ucSmsCallBackCombo
        ' The combo has no company key yet when its Text is set.
        ucSender.Text = "0212345678"

        Assert.Equal("", ucSender.Text)
    End Sub

    <Fact>
    Public Sub MoreReleaseNotesReadOnPastTheFirstTen()
        ' The program code is unique to this run, so the eleven notes below are the only ones
        ' listed under it.
        Dim strProgram = "NOTES" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' Eleven notes, one more than the first page of ten. RegDate puts note1 eleven days ago
        ' and note11 yesterday.
        For i = 1 To 11
            DF.fnGetExecProcScalar(False, ConnectionString, "test", "QuarizaSmsTests..USP_Test_UpdateMemo_INSERT",
                                   New SqlParameter("@ProgramCode", strProgram), New SqlParameter("@EtcMemo", "note" & i & ";"),
                                   New SqlParameter("@RegDate", Now.AddDays(i - 12)))
        Next
        Dim frm = Open(New frmShowUpdateMemo(ConnectionString, strProgram))
        Dim btnMore = Find(Of Button)(frm, "btnMore")
        ' More is enabled because a note remains past the first ten.
        Assert.True(btnMore.Enabled)

        btnMore.PerformClick()

        ' After More, all eleven notes are listed newest first, note11 down to note1. The regex
        ' pulls each "note" number out of the memo text.
        Assert.Equal(Enumerable.Range(1, 11).Reverse().Select(Function(i) "note" & i), Regex.Matches(Find(Of TextBox)(frm, "txtMemo").Text, "note\d+").Cast(Of Match).Select(Function(m) m.Value))
        ' Once every note has been read, More is hidden.
        Assert.False(btnMore.Visible)
    End Sub

    <Fact>
    Public Sub ReservedMessageIsListedOnItsDayAndCancelledWithItsPriceBack()
        SetCompany("홍길동", 1000, Today.AddMonths(1))
        Dim dtReserve = Today.AddDays(1).AddHours(9)
        ' Reserved for 9:00 tomorrow at the SMS price of 20, so 1000 - 20 = 980 is left.
        Assert.True(DF_SMS.fnSmsSend(ConnectionString, ProgramCode, strCompanyKey, "test", 0, "김영희", "010-1234-5679", "내일 9시 배식", "0212345678", dtReserve) > 0)
        Assert.Equal(980, Balance())

        Dim frm = Open(New frmSmsList(ConnectionString, "테스트", ProgramCode, "테스트급식", strCompanyKey, "demo", 1, SystemIcons.Application))
        ' The list's start date is set to the reservation day, and btnParentRefresh reloads the
        ' list for it.
        Find(Of PriviNixDateTermPicker)(frm, "dtpSendDate").fnSetStartDate = dtReserve
        frm.btnParentRefresh.PerformClick()
        Dim lvSms = Find(Of VistaList)(frm, "lvSms")
        Assert.Equal(1, lvSms.Items.Count)
        ' The first four columns are the reserved status, the name, the mobile as queued, and the
        ' kind.
        Assert.Equal({"예약", "김영희", "010-1234-5679", "SMS"}, lvSms.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(4).Select(Function(s) s.Text))

        ' The question (Yes), then the count cancelled.
        lvSms.Items(0).Selected = True
        Answer(DialogResult.Yes, DialogResult.OK)
        Find(Of Button)(frm, "btnSmsCancel").PerformClick()

        Assert.Equal(0, lvSms.Items.Count)
        Assert.Equal(0, Queued(dtReserve).Rows.Count)
        ' Cancelling refunds the 20, so the balance is back to 1000.
        Assert.Equal(1000, Balance())
    End Sub

    <Fact>
    Public Sub SenderNumberIsAddedAfterItsCodeComesBack()
        SetCompany("홍길동", 0, Today.AddMonths(1))
        ' A random mobile, so the newest vendor queue row for this phone is this test's code.
        Dim strPhone = "010" & New Random().Next(10000000, 99999999).ToString
        Dim frm = Open(New frmSmsSenderNumAdd(ConnectionString, ProgramCode, strCompanyKey, SystemIcons.Application))
        Find(Of RadioButton)(frm, "rdoPhoneDiv_Sms").Checked = True
        Find(Of PriviNixPhoneValue)(frm, "txtPhone").fnSetNumber = strPhone
        ' The OK answers the message that follows sending the code.
        Answer(DialogResult.OK)
        Find(Of Button)(frm, "btnSendAuthNum").PerformClick()

        ' The code as the phone received it: the vendor's SMS queue.
        Dim strMessage = DF.fnGetExecProcDataRow(False, ConnectionString, "test", "QuarizaSmsTests..USP_Test_SOMQ_SELECT", New SqlParameter("@Phone", strPhone))("Message").ToString
        ' The code is the four digits in square brackets in the queued message.
        Find(Of VistaBox)(frm, "txtAuthNum").Text = Regex.Match(strMessage, "\[(\d{4})\]").Groups(1).Value
        Find(Of VistaBox)(frm, "txtSenderName").Text = "조리실"
        frm.btnOk.PerformClick()

        Assert.Equal(DialogResult.OK, frm.DialogResult)
        ' The company had no sender number before, so the first row returned is the one just
        ' added.
        Dim dr = DF.fnGetExecProcDataRow(False, ConnectionString, "test", "PJ_PublicServiceDB..USP_Company_SenderNum_SELECT",
                                         New SqlParameter("@CompanyKey", strCompanyKey))
        Assert.Equal(strPhone, dr("SenderNumber"))
        Assert.Equal("조리실", dr("SenderName"))
    End Sub

    <Fact>
    Public Sub EleventhSenderNumberIsRefusedBeforeTheAddDialogOpens()
        SetCompany("홍길동", 0, Today.AddMonths(1))
        ' Ten numbers, 0212345000 to 0212345009, through the "000" format.
        For i = 0 To 9
            AddSenderNumber("0212345" & i.ToString("000"))
        Next
        Dim frm = Open(New frmSmsSenderNumberList(ConnectionString, "테스트", ProgramCode, "테스트급식", strCompanyKey, "demo", 1, SystemIcons.Application))
        Dim btnAdd = Find(Of Button)(frm, "btnSendNumAdd")
        Assert.True(btnAdd.Enabled)

        Answer(DialogResult.OK)
        ' Had the add dialog opened as a modal window, Answer would have recorded it too. Only the
        ' message box shows that the add was refused before the dialog opened.
        btnAdd.PerformClick()

        Assert.Equal({"MessageBoxForm"}, lstAnswered)
    End Sub

    ''' <summary>
    ''' Enters the amount and picks bank transfer, leaving only the OK click to the test.
    ''' </summary>
    Private Function OpenRecharge(strAmount As String) As frmSmsRechargeAdd
        Dim frm = Open(New frmSmsRechargeAdd(ConnectionString, "테스트", ProgramCode, "테스트급식", strCompanyKey, "demo", 1, SystemIcons.Application))
        Find(Of VistaBox)(frm, "txtRechargeMoney").fnSetMoneyValue = strAmount
        Find(Of RadioButton)(frm, "rdoPayDiv_Banking").Checked = True
        Return frm
    End Function

    ''' <summary>
    ''' Today's payments of kind "A" for this company; the range starts and ends today.
    ''' </summary>
    Private Function Payments() As DataTable
        Return DF.fnGetExecProcSELECT(False, ConnectionString, "test", "PJ_PublicServiceDB..USP_Company_Pay_SELECT",
                                      New SqlParameter("@CompanyKey", strCompanyKey), New SqlParameter("@PayDiv", "A"),
                                      New SqlParameter("@StartDate", Today), New SqlParameter("@EndDate", Today))
    End Function

    <Fact>
    Public Sub TopUpByTransferIsRequestedAndStaysUnpaid()
        SetCompany("홍길동", 100, Today.AddMonths(1))
        Dim frm = OpenRecharge("30000")

        ' The question (Yes), the vendor's account shown, then the request noted.
        Answer(DialogResult.Yes, DialogResult.Cancel, DialogResult.OK)
        frm.btnOk.PerformClick()

        Assert.Equal(DialogResult.OK, frm.DialogResult)
        Assert.Equal({"MessageBoxForm", "frmZalsanixBankView", "MessageBoxForm"}, lstAnswered)
        ' Single fails if the request was stored twice or not at all.
        Dim dr = Payments().Rows.Cast(Of DataRow).Single()
        Assert.Equal(30000, CInt(dr("ReqPrice")))
        Assert.Equal("홍길동", dr("ReqUserName"))
        ' A transfer request is stored unpaid, and the balance stays at its 100 until the payment
        ' is made.
        Assert.False(CBool(dr("PayTF")))
        Assert.Equal(100, Balance())
    End Sub

    <Fact>
    Public Sub TopUpBelowFiveThousandIsRefused()
        SetCompany("홍길동", 100, Today.AddMonths(1))
        ' 4000 is below the 5000 minimum the test name gives.
        Dim frm = OpenRecharge("4000")

        Answer(DialogResult.OK)
        frm.btnOk.PerformClick()

        Assert.Equal({"MessageBoxForm"}, lstAnswered)
        ' The refusal leaves no payment row for today.
        Assert.Equal(0, Payments().Rows.Count)
    End Sub

    <Theory>
    <InlineData(-31, True)>
    <InlineData(-30, False)>
    <InlineData(20, False)>
    Public Sub FeeReminderHoldsItsCloseButtonOnlyMoreThan30DaysPastTheLimit(intDaysFromToday As Integer, blnHeld As Boolean)
        ' A limit 31 days past holds the close button; exactly 30 days past, or 20 days ahead,
        ' does not.
        SetCompany("홍길동", 0, Today.AddDays(intDaysFromToday))
        Dim frm = Open(New frmZalsanixPaymentAlarm(ConnectionString, strCompanyKey, SystemIcons.Application))

        Assert.Equal(Not blnHeld, frm.btnCancel.Enabled)
        If blnHeld Then
            ' Holding starts with a four-second countdown shown on the button.
            Assert.Equal("4초 남음", frm.btnCancel.Text)
            Dim watch = Diagnostics.Stopwatch.StartNew()
            ' DoEvents pumps the message loop so the form's countdown timer can tick while the
            ' test waits up to 8 seconds.
            Do Until frm.btnCancel.Enabled OrElse watch.Elapsed.TotalSeconds > 8
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            Loop
            Assert.True(frm.btnCancel.Enabled)
            ' A window of 3 to 8 seconds allows for timer slack around the four-second countdown.
            Assert.InRange(watch.Elapsed.TotalSeconds, 3, 8)
        End If
    End Sub

End Class
