Imports System.Data.SqlClient
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' The account and session jobs as a user runs them from the login window and the 업무마감/시스템관리 menus:
''' clock in/out, my info and its password, settings, program info, find ID / temporary password, sign-up.
''' They run as user acct6 (shop 601); each test puts back the rows it changes first.
''' </summary>
Public Class AccountTests

    ''' <summary>
    ''' Puts both stored passwords of acct6 (the user row and member 601's ProviderPwd) back to one
    ''' known value, hashed in SQL by MD5, then proves that login works. Tests that change the
    ''' password call it first and again at the end, so every other test can still log in with
    ''' demo1234.
    ''' </summary>
    Private Shared Sub ResetAcct6()
        StandInDb.Query("UPDATE CRM_FoodDB.TB_User SET UserPwd = MD5('demo1234') WHERE UserID = 'acct6'")
        StandInDb.Query("UPDATE CRM_FoodDB.TB_Member SET ProviderPwd = MD5('demo1234') WHERE MemberIdx = 601")
        ' LogIn also fills the session values the forms read, such as VAR_COMPANY_TITLE, which the
        ' sign-up test checks after its own login.
        Assert.True(LogIn("acct6", "demo1234"))
    End Sub

    ''' <summary>
    ''' Newest queued message for a phone, taken as the row with the highest SomqIdx; Scalar reads
    ''' row 0, so a phone with no message throws instead of returning Nothing.
    ''' </summary>
    Private Shared Function LastSms(strPhone As String) As String
        Return CStr(StandInDb.Scalar("SELECT Message FROM CO_SMS.TB_SOMQ WHERE Phone = '" & strPhone & "' ORDER BY SomqIdx DESC LIMIT 1"))
    End Function

    <Fact>
    Public Sub ClockInThenOutIsRecordedOnceADay()
        ResetAcct6()
        ' Clears the attendance rows first, so the "A" run finds nothing recorded today and its
        ' save is offered.
        StandInDb.Query("DELETE FROM CRM_FoodDB.TB_Member_Attend WHERE MemberIdx = 601")
        ' Runs "A" then "B"; both saves must land on the same row for today, which the count and
        ' the two non-null times below prove.
        For Each strDiv In {"A", "B"}
            Using frm As New frmMemberAttendReg(strDiv)
                frm.Show()
                ' The answer is queued before the click because the confirm box is modal and holds
                ' PerformClick until it is closed; the returned list collects the texts of the
                ' boxes shown.
                Dim lstSeen = Answer(DialogResult.Yes)
                Find(Of Button)(frm, "btnOK").PerformClick()
                Assert.Contains(lstSeen, Function(s) s.Contains("저장하시겠습니까"))
                Assert.Equal(DialogResult.OK, frm.DialogResult)
            End Using
        Next
        ' Exactly one row proves the "B" save updated today's row rather than adding a second.
        Dim dt = StandInDb.Query("SELECT InTime, OutTime FROM CRM_FoodDB.TB_Member_Attend WHERE MemberIdx = 601 AND AttendDate = CURDATE()")
        Assert.Equal(1, dt.Rows.Count)
        Assert.False(IsDBNull(dt.Rows(0)("InTime")) OrElse IsDBNull(dt.Rows(0)("OutTime")))

        ' Once recorded, the dialog shows the time and offers no second save.
        Using frm As New frmMemberAttendReg("A")
            frm.Show()
            Assert.NotEqual("", Find(Of Control)(frm, "txtAttendTime").Text)
            Assert.False(Find(Of Button)(frm, "btnOK").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub MyInfoChangesThePasswordTheNextLoginTakes()
        ResetAcct6()
        Using frm As New frmMemberInfo(0)
            frm.Show()
            Assert.Equal("계정초등학교", Find(Of Control)(frm, "txtCompanyTitle").Text)
            ' A wrong old password is tried first; the form stays open, so the same instance is
            ' then retried with only the old password corrected.
            Find(Of Control)(frm, "txtUserPWDOld").Text = "wrong99"
            Find(Of Control)(frm, "txtNewPWD1").Text = "newpass6"
            Find(Of Control)(frm, "txtNewPWD2").Text = "newpass6"
            Dim lstWrong = Answer(DialogResult.OK)
            Find(Of Button)(frm, "btnOK").PerformClick()
            Assert.Contains(lstWrong, Function(s) s.Contains("기존 비밀번호가 일치하지 않습니다"))

            Find(Of Control)(frm, "txtUserPWDOld").Text = "demo1234"
            Find(Of Button)(frm, "btnOK").PerformClick()
            Assert.Equal(DialogResult.OK, frm.DialogResult)
        End Using
        ' The new password must take at the next login; the reset that follows restores demo1234
        ' for other tests.
        Assert.True(LogIn("acct6", "newpass6"))
        ResetAcct6()
    End Sub

    ''' <summary>Sets the four settings and saves them; the settings file is read anew as at the next start.</summary>
    Private Shared Sub SaveSettings(strListSize As String, strStartMenu As String, strEstimateDiv As String, blnAutoStart As Boolean)
        Using frm As New frmSysConfig
            frm.Show()
            ' Items are picked by their data value, the same value fnComboData reads back later.
            DF.fnSetComboIdx(Find(Of ComboBox)(frm, "cboListHeight"), strListSize)
            DF.fnSetComboIdx(Find(Of ComboBox)(frm, "cboStratMenu"), strStartMenu)
            ' The radio buttons are named rdoEstimateDiv_ plus their value, so "A" or "B" selects
            ' one.
            Find(Of RadioButton)(frm, "rdoEstimateDiv_" & strEstimateDiv).Checked = True
            Find(Of CheckBox)(frm, "chkAutoStart").Checked = blnAutoStart
            Find(Of Button)(frm, "btnOK").PerformClick()
            Assert.Equal(DialogResult.OK, frm.DialogResult)
        End Using
        ' The settings type is reached by reflection because this assembly can't name it directly;
        ' Reload drops the in-memory values, so the next frmSysConfig reads what was saved, as at
        ' a fresh start.
        Dim typSettings = GetType(frmSysConfig).Assembly.GetType("ObmeVex.My.MySettings")
        Dim objSettings = typSettings.GetProperty("Default").GetValue(Nothing)
        typSettings.GetMethod("Reload").Invoke(objSettings, Nothing)
    End Sub

    <Fact>
    Public Sub SettingsAreSavedForTheNextStartWithTheAutoStartEntry()
        Assert.True(LogIn("acct6", "demo1234"))
        ' The key as DF.fnSetAutoStart names it: Mono keeps an open key per name until it writes it out.
        Const RUN_KEY As String = "Software\\Microsoft\\Windows\\CurrentVersion\\Run"
        ' The Run key must already exist; otherwise the GetValue calls below would run on Nothing.
        Assert.NotNull(Microsoft.Win32.Registry.LocalMachine.OpenSubKey(RUN_KEY))   ' stubs/registry/setup.sh
        Dim strOld() As String
        Using frm As New frmSysConfig
            frm.Show()
            ' Keeps the current list height, start menu and estimate choice so they can be put
            ' back at the end.
            strOld = {CStr(DF.fnComboData(Find(Of ComboBox)(frm, "cboListHeight"))), CStr(DF.fnComboData(Find(Of ComboBox)(frm, "cboStratMenu"))),
                      DF.fnGetRadioValue(Find(Of Panel)(frm, "rdoEstimateDiv"))}
        End Using

        ' Saves list height 22, start menu "D", estimate "B" and autostart on, then reopens the
        ' form to see that each one was read back.
        SaveSettings("22", "D", "B", True)
        Using frm As New frmSysConfig
            frm.Show()
            Assert.Equal("22", CStr(DF.fnComboData(Find(Of ComboBox)(frm, "cboListHeight"))))
            Assert.Equal("D", CStr(DF.fnComboData(Find(Of ComboBox)(frm, "cboStratMenu"))))
            Assert.True(Find(Of RadioButton)(frm, "rdoEstimateDiv_B").Checked)
            Assert.True(Find(Of CheckBox)(frm, "chkAutoStart").Checked)
        End Using
        ' With autostart on, the value named ObmeVex under Run holds this program's executable
        ' path.
        Assert.Equal(Application.ExecutablePath, Microsoft.Win32.Registry.LocalMachine.OpenSubKey(RUN_KEY).GetValue("ObmeVex"))

        ' Any read estimate value other than "B" goes back as "A", so the name always matches an
        ' existing button; autostart off must remove the Run value, as the next assert checks.
        SaveSettings(strOld(0), strOld(1), If(strOld(2) = "B", "B", "A"), False)
        Assert.Null(Microsoft.Win32.Registry.LocalMachine.OpenSubKey(RUN_KEY).GetValue("ObmeVex"))
    End Sub

    <Fact>
    Public Sub ProgramInfoOpensTheHomepageInTheBrowser()
        ' A fresh log path per run keeps earlier runs' lines out; the homepage click is expected
        ' to append a tab-separated line ending in the address and a line feed.
        Dim strLog = Path.Combine(Path.GetTempPath(), "web-pages-" & Guid.NewGuid().ToString("N") & ".log")
        Environment.SetEnvironmentVariable("WEB_PAGES_LOG", strLog)
        Try
            Using frm As New frmProgramInfo
                frm.Show()
                Assert.StartsWith("두탑Order Ver", Find(Of Label)(frm, "lblProgramName").Text)
                Find(Of Button)(frm, "btnHomepage").PerformClick()
            End Using
            Assert.Contains(vbTab & "http://www.softwarehouse.example" & vbLf, File.ReadAllText(strLog))
        Finally
            ' Runs even when an assert fails, so later tests neither write to nor find this log.
            Environment.SetEnvironmentVariable("WEB_PAGES_LOG", Nothing)
            File.Delete(strLog)
        End Try
    End Sub

    <Fact>
    Public Sub FindIdAndTemporaryPasswordGoBySmsAndTheTemporaryOneLogsIn()
        ResetAcct6()
        Using frm As New frmMainLoginFindPWD
            frm.Show()
            Find(Of Control)(frm, "txtUserName").Text = "이계정"
            Find(Of Control)(frm, "txtMobile").Text = "01099999999"
            ' A phone number no user has gives the not-found notice and sends nothing.
            Dim lstNone = Answer(DialogResult.OK)
            Find(Of Button)(frm, "btnIdFind").PerformClick()
            Assert.Contains(lstNone, Function(s) s.Contains("아이디를 찾을 수 없습니다"))

            ' With acct6's own number the ID is not shown but queued as an SMS, read back here by
            ' LastSms.
            Find(Of Control)(frm, "txtMobile").Text = "01060000006"
            Answer(DialogResult.OK)
            Find(Of Button)(frm, "btnIdFind").PerformClick()
            Assert.Equal("두탑Order 사용자 아이디는 [acct6]입니다.", LastSms("01060000006"))

            Find(Of Control)(frm, "txtUserID").Text = "acct6"
            Answer(DialogResult.OK)
            ' Finding the password by ID queues a temporary password by SMS and closes the dialog
            ' with OK.
            Find(Of Button)(frm, "btnPwdFind").PerformClick()
            Assert.Equal(DialogResult.OK, frm.DialogResult)
        End Using
        ' Group 1 is the six digits inside the brackets; with no match Value is "", and the login
        ' assert fails.
        Dim strTemp = Regex.Match(LastSms("01060000006"), "임시 비밀번호는 \[(\d{6})\]").Groups(1).Value
        Assert.True(LogIn("acct6", strTemp))
        ResetAcct6()
    End Sub

    ''' <summary>
    ''' Answers 휴대폰 인증 as the user does: the phone, 인증번호 받기 (its notice), the code from the SMS it
    ''' queued, 확인.
    ''' </summary>
    Private Shared Sub AnswerPhoneAuth(strPhone As String)
        ' The timer ticks on the UI thread while the modal dialogs run their own message loops, so
        ' every 150 ms it can act on whichever box is on top.
        Dim timer As New Timer With {.Interval = 150}
        AddHandler timer.Tick, Sub()
                                   ' The top box is the last open modal form that is not disposed;
                                   ' with none open, the tick waits.
                                   Dim frmTop = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso Not f.IsDisposed)
                                   If frmTop Is Nothing Then Exit Sub
                                   If Not TypeOf frmTop Is frmMobileAuth Then
                                       ' Any modal box other than the auth dialog, such as the
                                       ' notice after sending, is closed with OK.
                                       frmTop.DialogResult = DialogResult.OK
                                   ElseIf Find(Of Button)(frmTop, "btnAuthSend").Enabled Then
                                       ' The phone box, not the inner box of the same name in the second phone box.
                                       frmTop.Controls.Find("txtPhone", True).OfType(Of PriviNixPhoneValue).First().Text = strPhone
                                       ' Posted, so this tick ends and the next one answers the notice the click shows.
                                       frmTop.BeginInvoke(New Action(AddressOf Find(Of Button)(frmTop, "btnAuthSend").PerformClick))
                                   Else
                                       ' A disabled send button means the code has gone out; the
                                       ' timer stops first, so no later tick touches the dialog as
                                       ' it closes.
                                       timer.Stop()
                                       Find(Of Control)(frmTop, "txtAuth").Text = Regex.Match(LastSms(strPhone), "\[(\d{6})\]").Groups(1).Value
                                       Find(Of Button)(frmTop, "btnOk").PerformClick()
                                   End If
                               End Sub
        ' Started before the click that opens the dialog, because showing it modally holds the
        ' caller until it closes.
        timer.Start()
    End Sub

    <Fact>
    Public Sub SignUpRegistersMailsTheWelcomeAndTheNewUserLogsIn()
        ' The time makes a new ID and phone on each run; for example "0105" plus seven mmssfff
        ' digits gives an 11-digit number.
        Dim strID = "su" & Now.ToString("HHmmssfff")
        Dim strPhone = "0105" & Now.ToString("mmssfff")
        Assert.True(LogIn())   ' sets the program's start constants (title, program codes) as ApplicationEvents does
        Using frm As New frmMainUserReg
            frm.Show()
            ' A typed school name that was not picked through the search is refused.
            Dim lstSeen = Answer(DialogResult.OK)
            Find(Of Control)(frm, "txtCompanyTitle").Text = "학교없는이름"
            Find(Of Button)(frm, "btnOK").PerformClick()
            Assert.Contains(lstSeen, Function(s) s.Contains("학교를 선택하세요"))

            ' The handler drives the school search box: search, select the row with the wanted
            ' title, OK.
            Answer(DialogResult.OK, Sub(f)
                                        Find(Of Button)(f, "btnSearch").PerformClick()
                                        Dim dgv = Find(Of DataGridView)(f, "dgvList")
                                        dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("SchoolTitle").Value) = "강서예시고등학교").Cells("SchoolTitle")
                                        Find(Of Button)(f, "btnOK").PerformClick()
                                    End Sub)
            Find(Of Button)(frm, "btnSchoolSearch").PerformClick()
            Assert.Equal("강서예시고등학교", Find(Of Control)(frm, "txtCompanyTitle").Text)

            Find(Of Control)(frm, "txtUserName").Text = "가입시험"
            ' board13 is already taken, so the check must refuse it before the fresh ID passes.
            Find(Of Control)(frm, "txtUserID").Text = "board13"
            lstSeen = Answer(DialogResult.OK)
            Find(Of Button)(frm, "btnIdCheck").PerformClick()
            Assert.Contains(lstSeen, Function(s) s.Contains("이미 사용중인 아이디입니다"))
            Find(Of Control)(frm, "txtUserID").Text = strID
            lstSeen = Answer(DialogResult.OK)
            Find(Of Button)(frm, "btnIdCheck").PerformClick()
            Assert.Contains(lstSeen, Function(s) s.Contains("사용 가능한 아이디입니다"))

            ' A three-character password is refused by the six-character minimum.
            Find(Of Control)(frm, "txtNewPWD1").Text = "abc"
            Find(Of Control)(frm, "txtNewPWD2").Text = "abc"
            lstSeen = Answer(DialogResult.OK)
            Find(Of Button)(frm, "btnOK").PerformClick()
            Assert.Contains(lstSeen, Function(s) s.Contains("6자 이상"))
            Find(Of Control)(frm, "txtNewPWD1").Text = "signup12"
            Find(Of Control)(frm, "txtNewPWD2").Text = "signup12"

            ' Set up before btnPhone, since that click opens the auth dialog modally.
            AnswerPhoneAuth(strPhone)
            Find(Of Button)(frm, "btnPhone").PerformClick()
            Assert.Equal(strPhone, Find(Of Control)(frm, "txtMobile").Text)
            Find(Of Control)(frm, "txtEmail").Text = strID & "@example.com"
            Find(Of Button)(frm, "btnOK").PerformClick()
            Assert.Equal(DialogResult.OK, frm.DialogResult)
        End Using

        ' Mail lands in the "new" folder under SMTP_MAILDIR, or under smtp-sink in the temp folder
        ' when that variable is unset.
        Dim strSink = Path.Combine(If(Environment.GetEnvironmentVariable("SMTP_MAILDIR"), Path.Combine(Path.GetTempPath(), "smtp-sink")), "new")
        Assert.Contains(Directory.GetFiles(strSink), Function(f) File.ReadAllText(f).Contains("To: " & strID & "@example.com"))
        ' Sign-up also queues a notice to 01000000000 with the new user's name and ID.
        Assert.Equal("두탑Order 가입 고객: 가입시험/" & strID, LastSms("01000000000"))
        Assert.True(LogIn(strID, "signup12"))
        Assert.Equal("강서예시고등학교", VAR_COMPANY_TITLE)
    End Sub

End Class

''' <summary>Text SQL on the stand-in's MariaDB (the Food connection), for a test's own rows and its reads.</summary>
Friend Module StandInDb

    ''' <summary>
    ''' Opens a fresh connection for each call; UPDATE and DELETE also go through here and return an
    ''' empty table.
    ''' </summary>
    Public Function Query(strSql As String) As DataTable
        Dim dt As New DataTable
        Using cn As New SqlConnection(VARS_DBCONNECT.ConnectionStringFood)
            cn.Open()
            Using ad As New SqlDataAdapter(strSql, cn)
                ad.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    Public Function Scalar(strSql As String) As Object
        ' First column of the first row; a query with no rows throws rather than returning
        ' Nothing.
        Return Query(strSql).Rows(0)(0)
    End Function

End Module
