' Hosts the MDI main window that runs startup, login, logout and exit, and keeps a push-message
' socket alive. On load it deals with a bad settings file, asks before running a second instance
' and runs the update checks, then hands over to fnLoginProcessMain. That method runs the login
' dialog, loads session data, sets which menus are visible and starts Timer1. Each tick of the
' timer updates the clock and restarts the bgwMemo worker, which pings the server and reopens the
' socket whenever it is closed; every ten minutes it also checks for a duplicate login. Socket
' data is decrypted with the key read when the socket opens and then marshalled onto the UI thread
' as note popups. Closing and logout both pass through fnProgramEnd, which clears the global
' session values before login can run again.
Imports System.ComponentModel
Imports Quariza.DF
Imports Quariza.DBA
Imports Quariza.FUNC_COMPRESS
Imports LandeTra

Public Class frmMainMDI

    ''' <summary>
    ''' Set only after login has shown the window. FormClosing runs fnProgramEnd only while this is
    ''' True, and fnProgramEnd sets it back to False, so a later Me.Close does not run the logout
    ''' steps a second time.
    ''' </summary>
    Private blnFormLoadComplete As Boolean = False
    ''' <summary>
    ''' Set True by Activated and False by Deactivate; fnReceiveTcpReal branches on it for type "A"
    ''' messages.
    ''' </summary>
    Private blnAct As Boolean = True
    ''' <summary>
    ''' One-shot flag: the first Activated event clears it and checks for new notes, so later
    ''' activations skip the check.
    ''' </summary>
    Private blnMemoCheckTF As Boolean = True

    ''' <summary>
    ''' While True, every activation of the main window calls fnUpdateAllForm with the Sms flag.
    ''' </summary>
    Public blnChargePayTF As Boolean = False

    ''' <summary>
    ''' Reset to 0 by fnPermition on every login.
    ''' </summary>
    Public intSelectIndex As Integer = 0 '현재선택된 인덱스

    Private intMemberIdx As Integer      '사용자 IDx
    Private intStoreIdx As Integer       '지점 IDX

    ''' <summary>
    ''' Runs the whole login and returns True only if every step succeeds; load, logout and account
    ''' switch call it. With blnChangeIDTF True the current session is replaced in place, so all
    ''' child forms are closed and the open-windows strip is emptied first. If any step throws,
    ''' SET_IS_UPDATE is set and saved, so the next start passes True to fnInitProgramUpdate.
    ''' </summary>
    Private Function fnLoginProcessMain(ByVal blnChangeIDTF As Boolean) As Boolean
        Dim fnReturn As Boolean = False
        Try
            Dim dr As DataRow

            '로그인
            Dim frm As New frmMainLogin
            frm.fnSetChangeIDTF(blnChangeIDTF)
            ' Any result other than OK returns False before any window or menu state changes.
            If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Return False
            End If

            ' The login dialog must have filled in the global user index and company key; if
            ' either is still zero or empty, the login counts as failed.
            If VAR_USER_Idx = 0 Then Return False
            If VAR_COMPANY_KEY = "" Then Return False

            If blnChangeIDTF Then
                '폼 속성 조정 및 복사
                For Each ActivechildForm As Form In Me.MdiChildren
                    ' Closing a child raises its FormClosed event, and that can also dispose the
                    ' child's strip item through ChildForm_FormClosed.
                    ActivechildForm.Close()
                Next

                '메뉴 정리 Nothing 인덱스 때문에 역순 처리
                For intMenuClear As Integer = mnuMainOpenWindows.Items.Count - 1 To 0 Step -1
                    ' Runs from the last index down because disposing an item removes it from the
                    ' collection. With three items it disposes indices 2, 1 and 0 in turn; a
                    ' forward loop would skip items and pass the shrinking count.
                    mnuMainOpenWindows.Items(intMenuClear).Dispose()
                Next
            End If

            '프로그램 로그인 처리
            If fnProgramLogin() = False Then Return False

            ' The window is shown and activated before fnPermition runs, so the Activated handler,
            ' including its one-time new-note check, can run during login.
            Me.Visible = True
            Me.Activate()
            ' From this point a close of the form passes through fnProgramEnd.
            blnFormLoadComplete = True

            '지점 설정 및 담당자 설정 불러오기
            If fnPermition() Then
                Me.Visible = True
                Me.Activate()
                blnFormLoadComplete = True
                ' The timer starts only after fnPermition succeeds, so the worker restarts and
                ' duplicate-login checks begin only once a session exists.
                Timer1.Start()
            Else
                Return False
            End If

            '멀티 지점 ID 관리자 처리
            If VAR_MULTI_ID = "zalsanix0" Then
                ' One hard-coded multi-ID value turns on admin rights for this session;
                ' fnProgramEnd sets VAR_IS_ADMIN back to False.
                VAR_IS_ADMIN = True
            End If

            ' Loads the company's synonym table into the global DT_SYNONYM before any start screen
            ' opens.
            DT_SYNONYM = fnGetExecProcSELECT(Me.Text, "USP_Cfg_Synonym_SELECT",
                                             New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY))

            Me.Text = VAR_COMPANY_TITLE & "/" & VAR_COMPANY_TITLE_Member & " - 두탑Order"

            Me.mnuMainMenu.Renderer = New BackgroundImageRenderer()
            ' Both branches set all five menus, so switching from a user with VAR_USER_AUTH_Etc to
            ' one without it hides them again.
            If VAR_USER_AUTH_Etc Then
                mnuReports.Visible = True
                mnuAttend.Visible = True
                mnuPayment.Visible = True
                mnuMenuReg.Visible = True
                mnuMenuConfig.Visible = True
            Else
                mnuReports.Visible = False
                mnuAttend.Visible = False
                mnuPayment.Visible = False
                mnuMenuReg.Visible = False
                mnuMenuConfig.Visible = False
            End If

            ' Opens at most one start screen by simulating its menu click; any other saved code
            ' opens none.
            Select Case My.Settings.SET_START_MENU
                Case "A"
                    mnuMenuReg.PerformClick()
                Case "B"
                    mnuOutputCart.PerformClick()
                Case "C"
                    mnuEstimateReg.PerformClick()
                Case "D"
                    mnuCommunityList.PerformClick()
            End Select

            ' Sets an old timestamp, so even if the worker is still busy and does not start here,
            ' the next timer tick sees the term as passed and starts it.
            VAR_MEMO_NOW = "2010-01-01"
            ' Starts the worker only when it is idle, because RunWorkerAsync on a busy
            ' BackgroundWorker throws.
            If bgwMemo.IsBusy = False Then
                bgwMemo.RunWorkerAsync()
            End If

            ' Multi-ID sessions get the account-switch menu and skip the check-in prompt; other
            ' sessions hide the menu.
            If VAR_MULTI_ID.Length > 0 Then
                mnuChangeID.Visible = True
            Else
                '관리자의 아이디 전환이 아닌 경우
                mnuChangeID.Visible = False
                '출근 체크
                If VAR_USER_AUTH_Etc Then
                    ' The attendance procedure returns a slash-separated string. Here the first
                    ' field is read as check-in, and fnProgramEnd reads the second field as
                    ' check-out.
                    Dim strAttend As String = fnGetExecProcScalar(Me.Text, "USP_Member_Attend_SELECT",
                           New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                           New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx))
                    ' Example: "0/0" gives 0 in the first field, so the check-in dialog opens in
                    ' mode "A"; "1/0" opens nothing here.
                    If fnFormatInteger(strAttend.Split("/")(0)) = 0 Then
                        Dim frmAttend As New frmMemberAttendReg("A")
                        frmAttend.ShowDialog()
                    End If
                End If
            End If

            ' Reads the member's auth code. fnSocketDoRead acts only on messages whose rcv value
            ' equals this code.
            dr = fnGetExecProcDataRow(Me.Text, "USP_Member_SELECT_FOR_AuthCode",
                                      New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                      New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx))
            VAR_USER_AUTHCODE = dr("CisoAuth")
            ' bgwMemo may have pinged the push server before this, with no or the previous user's code;
            ' this ping registers the connection under the new one.
            FUNC_INIT.fnSendPushPC("ping", "", "", "", "", "", 0, 0)


            ' Reached only when every step above has passed.
            fnReturn = True

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)

            My.Settings.SET_IS_UPDATE = True
            My.Settings.Save()

            fnReturn = False
        End Try
        Return fnReturn
    End Function

    ''' <summary>
    ''' Restores size, position, window state and status-bar visibility from settings, then shows
    ''' the user label; returns False only if something throws.
    ''' </summary>
    Private Function fnProgramLogin() As Boolean
        Dim fnReturn As Boolean = False

        Try
            '폼의 크기, 위치 설정
            If My.Settings.SET_MAINFORM_SIZE.Width < 920 Or My.Settings.SET_MAINFORM_SIZE.Height < 572 Then
                Me.Size = New Size(920, 572)
            Else
                Me.Size = My.Settings.SET_MAINFORM_SIZE
            End If

            ' The empty Then branch keeps the default location. The saved location is used only
            ' when both coordinates are non-negative and neither is more than 50 pixels past the
            ' working area. Example: width 1920 and saved X 1980 give 1920 < 1930, so the default
            ' is kept.
            If My.Settings.SET_MAINFORM_LOCATION.X < 0 Or
               My.Settings.SET_MAINFORM_LOCATION.Y < 0 Or
               Screen.GetWorkingArea(Me.Location).Width < My.Settings.SET_MAINFORM_LOCATION.X - 50 Or
               Screen.GetWorkingArea(Me.Location).Height < My.Settings.SET_MAINFORM_LOCATION.Y - 50 Then
            Else
                Me.Location = My.Settings.SET_MAINFORM_LOCATION
            End If

            If My.Settings.SET_MAINFORM_WINDOW_STATUS = FormWindowState.Maximized Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.WindowState = My.Settings.SET_MAINFORM_WINDOW_STATUS
            End If
            '창 윈도우 바 설정
            Me.StatusStrip.Visible = My.Settings.SET_MAINFORM_IS_STATUSBAR

            lblUser.Text = VAR_USER_ID & "(" & VAR_USER_NAME & ")"
            fnReturn = True
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
            fnReturn = False
        End Try
        Return fnReturn
    End Function


    ''' <summary>
    ''' Resets the selection index and calls fnPermitionPriceName. fnReturn is set True before that
    ''' call, and the callee catches its own exceptions, so in practice this returns True.
    ''' </summary>
    Private Function fnPermition() As Boolean
        Dim fnReturn As Boolean = False
        Dim strReturn As String = ""

        Try
            '지점 가격 설정 목록
            intSelectIndex = 0 '현재 선택되어 있는 인덱스           
            fnReturn = True

            fnPermitionPriceName()

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally
            Cursor = Windows.Forms.Cursors.Default
        End Try

        Return fnReturn
    End Function

    ''' <summary>
    ''' Only sets True and restores the default cursor.
    ''' </summary>
    Private Function fnPermitionPriceName() As Boolean
        Dim fnReturn As Boolean = False

        Try
            fnReturn = True
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally
            Cursor = Windows.Forms.Cursors.Default
        End Try
        Return fnReturn
    End Function

    ''' <summary>
    ''' Ends a session for logout or exit. It returns False only when the user declines the exit
    ''' prompt, and callers then cancel the close. With no company key (no session), it skips the
    ''' check-out and the prompt but still logs, sends "dis", resets the globals and saves settings.
    ''' </summary>
    Private Function fnProgramEnd(ByVal blnMessageTF As Boolean, ByVal closeType As CloseReason) As Boolean
        '프로그램 종료(로그아웃)
        If VAR_COMPANY_KEY.Length > 0 Then
            '퇴근 체크
            Try
                ' The check-out prompt follows the same rule as the check-in prompt in
                ' fnLoginProcessMain: only non-multi-ID users with VAR_USER_AUTH_Etc.
                If VAR_MULTI_ID.Length = 0 Then
                    If VAR_USER_AUTH_Etc Then
                        Dim strAttend As String = fnGetExecProcScalar(Me.Text, "USP_Member_Attend_SELECT",
                                       New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                       New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx))
                        ' Example: "1/0" means checked in but not out, so dialog "B" opens; "1/1"
                        ' and "0/0" open nothing. A result with no slash throws on index 1; the
                        ' Catch reports it and shutdown continues.
                        If fnFormatInteger(strAttend.Split("/")(0)) > 0 AndAlso fnFormatInteger(strAttend.Split("/")(1)) = 0 Then
                            Dim frmAttend As New frmMemberAttendReg("B")
                            frmAttend.ShowDialog()
                        End If
                    End If
                End If

            Catch ex As Exception
                fnErrorReport(Me.Text, ex)
            Finally
            End Try

            '종료 메시지
            If blnMessageTF And VAR_PROGRAM_RUN Then
                If fnMessageBox(MessageType.ProgramEnd, "") = False Then
                    Return False
                End If
            End If
        End If

        ' Writes one working-log entry for the close reason; fnLogout passes CloseReason.None,
        ' which is logged as a logout.
        Select Case closeType
            Case CloseReason.ApplicationExitCall
                fnAddWorking(Me.Text, WorkingLogDiv.Run, "프로그램 종료(ExitCall)")
            Case CloseReason.FormOwnerClosing
                fnAddWorking(Me.Text, WorkingLogDiv.Run, "프로그램 종료(OwnerClosing)")
            Case CloseReason.MdiFormClosing
                fnAddWorking(Me.Text, WorkingLogDiv.Run, "프로그램 종료(FormClosing)")
            Case CloseReason.None
                fnAddWorking(Me.Text, WorkingLogDiv.Run, "프로그램 종료(Logout)")
            Case CloseReason.TaskManagerClosing
                fnAddWorking(Me.Text, WorkingLogDiv.Run, "프로그램 종료(작업관리자 강제종료)")
            Case CloseReason.UserClosing
                fnAddWorking(Me.Text, WorkingLogDiv.Run, "프로그램 종료(사용자종료)")
            Case CloseReason.WindowsShutDown
                fnAddWorking(Me.Text, WorkingLogDiv.Run, "프로그램 종료(윈도우종료)")
        End Select

        '현재 상태를 dis로 설정
        FUNC_INIT.fnSendPushPC("dis", "", "", "", "", "", 0, 0)

        ' After this reset, fnLoginProcessMain rejects the session until the login dialog fills
        ' these values again, and a repeated fnProgramEnd skips attendance and the prompt.
        VAR_USER_Idx = 0
        VAR_MEMBER_Idx = 0
        VAR_COMPANY_KEY = ""
        VAR_USER_MAINUSERTF = False
        VAR_IS_ADMIN = False
        VAR_IS_GUEST = False

        ' Size and location are saved only in the normal state, so maximized bounds never replace
        ' the restore bounds. The state is saved unless minimized, so a minimized exit keeps the
        ' last non-minimized state.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.SET_MAINFORM_WINDOW_STATUS = Me.WindowState
            My.Settings.SET_MAINFORM_SIZE = Me.Size
            My.Settings.SET_MAINFORM_LOCATION = Me.Location
        End If
        If Me.WindowState <> FormWindowState.Minimized Then
            My.Settings.SET_MAINFORM_WINDOW_STATUS = Me.WindowState
        End If

        ' Set on every session end, so the next start passes True to fnInitProgramUpdate.
        My.Settings.SET_IS_UPDATE = True
        My.Settings.Save()

        ' Prevents FormClosing from running fnProgramEnd again when logout or failed login then
        ' calls Me.Close.
        blnFormLoadComplete = False


        Return True
    End Function

#Region "수신 메시지 처리"

    '수신된 메시지 처리
    Public Delegate Sub fnReceiveTCP_ShowDele(ByVal strMessage As String)
    ''' <summary>
    ''' Uses Invoke to run fnReceiveTcpReal on the UI thread and waits until it finishes.
    ''' </summary>
    Private Sub fnReceiveTCP(ByVal strMessage As String)
        Dim d As New fnReceiveTCP_ShowDele(AddressOf fnReceiveTcpReal)
        Me.Invoke(d, strMessage)
    End Sub

    ''' <summary>
    ''' Expects "DateIdx:CounselIdx;Type". Example: "12:34;B" gives DateIdx 12 and CounselIdx 34 and
    ''' calls fnPopupCall(12, 34). A non-numeric index or a missing separator throws and is reported
    ''' by the outer Catch.
    ''' </summary>
    Private Sub fnReceiveTcpReal(ByVal strMessage As String)
        Dim CounselIdx As Integer = 0
        Dim DateIdx As Integer = 0
        Try
            DateIdx = strMessage.Split(";")(0).Split(":")(0)
            CounselIdx = strMessage.Split(";")(0).Split(":")(1)

            ' For type "A", both branches of blnAct do the same thing: a CounselIdx of 0 or less
            ' is reported through fnErrorReport.
            Select Case strMessage.Split(";")(1)
                Case "A"
                    If blnAct = False Then
                        Try
                            If CounselIdx > 0 Then
                            Else
                                fnErrorReport(Me.Text, "fnReceiveTcpReal", strMessage, "")
                            End If

                        Catch ex As Exception
                            fnErrorReport(Me.Text, ex)
                        End Try
                    Else
                        Try
                            If CounselIdx > 0 Then
                            Else
                                fnErrorReport(Me.Text, "fnReceiveTcpReal", strMessage, "")
                            End If

                        Catch ex As Exception
                            fnErrorReport(Me.Text, ex)
                        End Try
                    End If
                Case "B"
                    fnPopupCall(DateIdx, CounselIdx)
            End Select

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally

        End Try
    End Sub

    '팝업 처리
    Public Sub fnPopupCall(ByVal DateIdx As Integer, ByVal CounselIdx As Integer)
    End Sub

    '전체 폼 업데이트
    Public Enum UpdateFlage
        ''' <summary>
        ''' All is 0, Member 1, Sms 2 and PhoneCall 3; every alias below is also 0, so comparing a
        ''' flag with any alias gives the same result as comparing it with All.
        ''' </summary>
        All         '전체 업데이트
        Member      '로그인 멤버 변경 업데이트
        Sms         '수신된 SMS 
        PhoneCall   '전화 수신 업데이트
        ' The names each child form's fnFormUpdate reloads on; each is a whole-form update.
        AllFormUpdate = All
        DataAll = All
        frmItemUpdate = All
        Information = All
        Left = All
        LeftList = All
        List = All
        ListUpdate = All
        Update = All
        UpdateMst = All
    End Enum

    Public Sub fnUpdateAllForm(ByVal intFlag As UpdateFlage)
        For Each ActivechildForm As Form In Me.MdiChildren
            Try

            Catch ex As Exception

            End Try
        Next
    End Sub
#End Region


    ''' <summary>
    ''' Every change of the active child rebuilds the strip items and the highlight.
    ''' </summary>
    Private Sub frmMainMDI_MdiChildActivate(sender As Object, e As EventArgs) Handles Me.MdiChildActivate
        sbActiveFormList2()
    End Sub

    '현재 창 목록
    Private Sub sbActiveFormList2()
        ' When this setting is off, the strip is not kept up to date and no FormClosed handlers
        ' are attached.
        If My.Settings.SET_MAINFORM_IS_WINDOW_ACTIVEFORM = False Then Exit Sub

        Try
            Dim strActiveFormName As String = ""
            Dim menuItem As ToolStripMenuItem

            If Me.ActiveMdiChild IsNot Nothing Then
                strActiveFormName = Me.ActiveMdiChild.Name
            End If

            If MdiChildren.Length > 0 Then
                For Each ActivechildForm As Form In Me.MdiChildren
                    If ActivechildForm IsNot Nothing Then
                        If ActivechildForm.Disposing = False Then
                            ' Items are keyed by form Name, so a second open child with the same
                            ' Name gets no item of its own.
                            If mnuMainOpenWindows.Items(ActivechildForm.Name) Is Nothing Then
                                menuItem = New System.Windows.Forms.ToolStripMenuItem
                                menuItem.Name = ActivechildForm.Name
                                menuItem.Tag = ActivechildForm
                                menuItem.Text = ActivechildForm.Text
                                menuItem.DoubleClickEnabled = True
                                AddHandler menuItem.Click, AddressOf MenuItem_Click
                                AddHandler menuItem.DoubleClick, AddressOf MenuItem_DoubleClick
                                ' The handler is attached only when the item is created, and
                                ' ChildForm_FormClosed removes it again, so each child holds at
                                ' most one subscription.
                                AddHandler ActivechildForm.FormClosed, AddressOf ChildForm_FormClosed

                                mnuMainOpenWindows.Items.Add(menuItem)
                            End If
                        Else
                            ' A child that is disposing loses its item here, even if its
                            ' FormClosed handler did not run.
                            If mnuMainOpenWindows.Items(ActivechildForm.Name) IsNot Nothing Then
                                mnuMainOpenWindows.Items(ActivechildForm.Name).Dispose()
                            End If
                        End If
                    End If
                Next

                '선택된것 이외의 색상 변경
                For Each CrtMenuItem As ToolStripMenuItem In mnuMainOpenWindows.Items
                    ' All items are reset first, then only the active child's item is highlighted.
                    ' With no active child the key is empty and matches nothing.
                    CrtMenuItem.BackColor = Color.Transparent
                    CrtMenuItem.ForeColor = Color.Black
                Next

                If mnuMainOpenWindows.Items.Count > 0 Then
                    If mnuMainOpenWindows.Items(strActiveFormName) Is Nothing Then
                        '현재 선택된 폼이 없는 경우
                    Else
                        mnuMainOpenWindows.Items(strActiveFormName).BackColor = Color.Silver
                        mnuMainOpenWindows.Items(strActiveFormName).ForeColor = Color.White
                    End If
                End If
            End If

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Tag holds the child form. sender is late-bound, and the form goes back through
    ''' fnAddUniqueForm, the same call the menu handlers use to open screens.
    ''' </summary>
    Private Sub MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If sender.Tag IsNot Nothing Then
                fnAddUniqueForm(Me, sender.Tag, "", False)
            End If

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Removes its own subscription, then walks the strip backwards and disposes every item tagged
    ''' with the closed form.
    ''' </summary>
    Private Sub ChildForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        Try
            Dim frmClosed As Form = DirectCast(sender, Form)
            RemoveHandler frmClosed.FormClosed, AddressOf ChildForm_FormClosed
            For intIdx As Integer = mnuMainOpenWindows.Items.Count - 1 To 0 Step -1
                If mnuMainOpenWindows.Items(intIdx).Tag Is frmClosed Then
                    mnuMainOpenWindows.Items(intIdx).Dispose()
                End If
            Next
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    '메뉴 더블클릭
    Private Sub MenuItem_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        End Try
    End Sub

#Region "TCP 메시지 수신 처리"
    ''' <summary>
    ''' Shared by fnSocketOpen and the read callback; set to Nothing after any socket error.
    ''' </summary>
    Private client As System.Net.Sockets.TcpClient
    Private Const READ_BUFFER_SIZE As Integer = 1024
    ''' <summary>
    ''' In VB this declares an upper bound of 1024, so the array holds 1025 bytes; each read asks
    ''' for at most 1024.
    ''' </summary>
    Private readBuffer(READ_BUFFER_SIZE) As Byte
    ''' <summary>
    ''' Read from the config row when the socket opens; used to decrypt every incoming chunk and
    ''' passed on to FUNC_INIT.
    ''' </summary>
    Private PS_KEY As String

    ''' <summary>
    ''' Runs on the bgwMemo worker thread. It reads the server address, port and key, connects,
    ''' starts the first asynchronous read and then passes the key and client to FUNC_INIT before
    ''' pinging. Any failure passes Nothing to FUNC_INIT; the worker calls this method again
    ''' whenever fnGetTcpClientTF returns False.
    ''' </summary>
    Public Sub fnSocketOpen()
        Try
            Dim dr = fnGetExecProcDataRow(Me.Text, "CRM_FoodAdDB..USP_CisoCfg_SELECT")
            PS_KEY = dr("CisoPSKey")
            'open client connection
            client = New System.Net.Sockets.TcpClient(dr("CisoMSIP").ToString, dr("CisoMSPort"))
            ' Passes the current user's auth code to FUNC_INIT before any data is read.
            FUNC_INIT.fnInitAUTHCODE(VAR_USER_AUTHCODE)

            ' The first read starts before the key and client are handed over; each completed read
            ' in fnSocketDoRead starts the next one.
            client.GetStream().BeginRead(readBuffer, 0, READ_BUFFER_SIZE, AddressOf fnSocketDoRead, Nothing)
            'start the read loop

            FUNC_INIT.fnInitPS_KEY(PS_KEY)
            FUNC_INIT.fnInitTcpClient(client)
            FUNC_INIT.fnSendPushPC("ping", "", "", "", "", "", 0, 0)
            ' VAR_CID_OPEN is set only after every step above has passed.
            VAR_CID_OPEN = True

        Catch ex As Exception
            client = Nothing
            FUNC_INIT.fnInitTcpClient(Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread. It finishes the read, decodes it as UTF-8, decrypts it, parses
    ''' the "&amp;"-separated key=value pairs with case-insensitive keys, acts on them and then
    ''' starts the next read. A read of zero bytes returns without starting another read, which ends
    ''' the loop.
    ''' </summary>
    Private Sub fnSocketDoRead(ByVal ar As System.IAsyncResult)
        Dim read As Integer
        Dim AUTHCODE As String = ""
        Dim DIV As String = ""
        Dim strDateIdx As String = ""
        Dim strNoteMsgIdx As String = ""

        Dim st As String

        Try
            'finish asynchronous read into readBuffer and return number of bytes read 
            read = client.GetStream().EndRead(ar)
            If read < 1 Then Exit Sub

            ' Each read is decoded and decrypted on its own, so a message must arrive within one
            ' read of at most 1024 bytes.
            st = System.Text.Encoding.UTF8.GetString(readBuffer, 0, read)
            st = fnGetDecryptAES(st, PS_KEY)

            If st.Length > 0 Then
                ' Example: "div=MSG&rcv=K&DateIdx=5&NoteMsgIdx=9" gives DIV "msg", AUTHCODE "K"
                ' and indices "5" and "9". Unknown keys are ignored; a known key with no "="
                ' throws and ends the loop through the Catch.
                For Each strPair In st.Split("&")
                    Select Case strPair.Split("=")(0).ToLower
                        Case "div".ToLower
                            DIV = strPair.Split("=")(1).ToLower
                        Case "rcv".ToLower
                            AUTHCODE = strPair.Split("=")(1)
                        Case "DateIdx".ToLower
                            strDateIdx = strPair.Split("=")(1)
                        Case "NoteMsgIdx".ToLower
                            strNoteMsgIdx = strPair.Split("=")(1)
                    End Select
                Next

                ' DIV is lower-cased, but the auth code must match exactly, including case.
                If AUTHCODE = VAR_USER_AUTHCODE Then
                    Select Case DIV
                        Case "msg"
                            ' Both strings must be numeric; they are converted implicitly to
                            ' Integer when passed.
                            If IsNumeric(strDateIdx) AndAlso IsNumeric(strNoteMsgIdx) Then
                                fnReceiveShowTempString(strDateIdx, strNoteMsgIdx)
                            End If

                    End Select
                End If
            End If

            ' The next read starts only after this message is handled, so at most one read is
            ' pending and readBuffer is never shared between two reads.
            client.GetStream().BeginRead(readBuffer, 0, READ_BUFFER_SIZE, AddressOf fnSocketDoRead, Nothing) 'continue the read loop

        Catch ex As Exception
            ' Drops the client; the next bgwMemo run sees the socket as closed and reopens it.
            client = Nothing
            FUNC_INIT.fnInitTcpClient(Nothing)
        End Try
    End Sub

    '메시지 처리 임시 (이곳에서 리시브 문자를 처리 한다.)
    Public Delegate Sub fnReceiveShowDeleTemp(ByVal DateIdx As Integer, ByVal NoteMsgIdx As Integer)
    ''' <summary>
    ''' Invoke blocks the read thread until the popup is shown. Exceptions are swallowed here, so
    ''' the read loop carries on.
    ''' </summary>
    Private Sub fnReceiveShowTempString(ByVal DateIdx As Integer, ByVal NoteMsgIdx As Integer)
        Dim d As New fnReceiveShowDeleTemp(AddressOf fnReceiveShowRealTemp)
        Try
            Me.Invoke(d, DateIdx, NoteMsgIdx)
        Catch ex As Exception

        End Try
    End Sub

    '팝업을 띄운다.
    Private Sub fnReceiveShowRealTemp(ByVal DateIdx As Integer, ByVal NoteMsgIdx As Integer)
        Try
            ' Each message opens a new non-modal view; repeated messages give separate windows.
            Dim newForm As New frmNoteMsgView(DateIdx, NoteMsgIdx, True)
            newForm.Show()
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        End Try
    End Sub
#End Region

#Region "Form Control"
    '이 방법을 사용하려면 반드시 SingleInstance를 False로 설정해야 합니다.
    Private Sub frmMainMDI_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        blnAct = True
        If blnChargePayTF Then
            fnUpdateAllForm(UpdateFlage.Sms)
        End If

        If blnMemoCheckTF Then
            blnMemoCheckTF = False

            ' The result is slash-separated with a count first. Example: "1/12/34" opens
            ' frmNoteMsgView(12, 34) directly; "3/..." opens the note list; "0" or a non-numeric
            ' count opens nothing.
            Dim strMsg As String = FUNC_INIT.fnCheckNewMsg(Now.AddDays(-7))

            If IsNumeric(strMsg.Split("/")(0)) Then
                If CInt(strMsg.Split("/")(0)) > 0 Then
                    If CInt(strMsg.Split("/")(0)) = 1 Then
                        Dim frmNoteMsgView As New frmNoteMsgView(strMsg.Split("/")(1), strMsg.Split("/")(2), True)
                        ' Giving the popup its own icon and taskbar entry keeps it reachable apart
                        ' from the main window.
                        frmNoteMsgView.ShowIcon = True
                        frmNoteMsgView.ShowInTaskbar = True
                        frmNoteMsgView.Show()
                    Else
                        Dim frmNoteMsgList As New frmNoteMsgList
                        frmNoteMsgList.Show()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub frmMainMDI_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        blnAct = False
    End Sub

#End Region

    ''' <summary>
    ''' Runs only after login has completed. Windows shutdown skips the confirmation, and a False
    ''' result from fnProgramEnd cancels the close.
    ''' </summary>
    Private Sub frmMainMdi_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If blnFormLoadComplete Then
            Select Case e.CloseReason
                Case CloseReason.WindowsShutDown
                    If fnProgramEnd(False, e.CloseReason) = False Then
                        e.Cancel = True
                    End If
                Case Else
                    If fnProgramEnd(True, e.CloseReason) = False Then
                        e.Cancel = True
                    End If
            End Select
        End If
    End Sub


    'formLoad
    Private Sub frmMainMdi_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' fnProgramEnd shows the exit prompt only while this is True.
        VAR_PROGRAM_RUN = True
        lblStatus1.Text = "Ver " & Application.ProductVersion
        Dim strUpdateUrl As String = ""


        Try
            ' If reading this setting throws, the Catch deletes the app's settings folders and
            ' ends the process so the next start uses fresh settings.
            If My.Settings.SET_IS_DEVELOPER Then
            End If

        Catch ex As Exception
            '환경설정 파일 문제 발생
            Dim di1 As New IO.DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Zalsanix")
            If di1.Exists Then
                For Each di2 In di1.GetDirectories
                    ' InStr returns the match position, so any nonzero value means the folder path
                    ' contains the assembly name and the folder is deleted with all its contents.
                    If InStr(di2.FullName, My.Application.Info.AssemblyName) Then
                        di2.Delete(True)
                    End If
                Next
            End If
            MsgBox("프로그램 환경설정 오류가 발생하여 설정을 초기화하였습니다. 프로그램을 다시 실행하여 주세요.", MsgBoxStyle.Information)
            Me.Close()
            End
        End Try

        Try
            '이미 프로그램이 실행 중이면 종료(상용화 프로그램 중 실행 가능한 이중화 프로그램 제외)
            If UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
                If fnMessageBox(MessageType.YesNo, "이미 실행되어 있습니다. 계속하시겠습니까?" & vbCrLf &
                                            "업데이터가 실행 될 경우 모든 프로그램을 종료하고 다시 실행하세요.") = False Then
                    Me.Close()
                    End
                End If
            End If

            '개발자 전환
            VAR_IS_ADMIN = False
            ' The developer flag is cleared and saved on every start.
            My.Settings.SET_IS_DEVELOPER = False

            Dim strName = My.Application.Info.AssemblyName

            ' "-1" ends the program, "-2" warns and continues, "1" clears the update flag and
            ' ends, and "100" clears it and continues. Any other non-empty result replaces
            ' dbconnServerFood; an empty result keeps it.
            strUpdateUrl = fnInitProgramUpdate(VAR_PROGRAM_CODE, strName, My.Settings.SET_IS_UPDATE)
            '-1=점검중 -2 확인실패, 1=업데이트 실행, 0=정상실행
            Select Case strUpdateUrl
                Case "-1"
                    fnMessageBox(MessageType.OK, "지금은 서버 점검중으로 프로그램을 이용할 수 없습니다." & vbCrLf &
                                                 "보다 자세한 사항은 홈페이지를 참고하시기 바랍니다.")
                    End
                    '업데이트 확인 실패
                Case "-2"
                    fnMessageBox(MessageType.OK, "업데이트 확인을 실패하였습니다." & vbCrLf &
                                                 "기존 버젼으로 실행됩니다.")
                Case "1"
                    My.Settings.SET_IS_UPDATE = False
                    My.Settings.Save()
                    End

                Case "100"
                    My.Settings.SET_IS_UPDATE = False
                    My.Settings.Save()

                Case Else
                    '정상적을 DB가 반환된 경우 멀티 할 경우 하나의 DB가 잘못되면 전체가 못들어오기 때문이다.
                    If strUpdateUrl.Length > 0 Then dbconnServerFood = strUpdateUrl

            End Select

            ' A required update forces the flag, runs fnInitProgramUpdate again with True, then
            ' exits.
            If fnInitProgramUpdateMustCheck(VAR_PROGRAM_CODE, ConnectionStringVitamin(), "") Then
                My.Settings.SET_IS_UPDATE = True
                My.Settings.Save()
                strUpdateUrl = fnInitProgramUpdate(VAR_PROGRAM_CODE, strName, My.Settings.SET_IS_UPDATE)
                Me.Close()
                End
            End If


            '프로그램 로그인 처리
            If fnLoginProcessMain(False) = False Then
                ' A failed login ends the program. At this point blnFormLoadComplete is still
                ' False, so FormClosing skips fnProgramEnd.
                Me.Close()
                End
            End If

        Catch ex As Exception
            ' Any load failure is reported and flags an update check for the next start before the
            ' program exits.
            fnErrorReport(Me.Text, ex)
            My.Settings.SET_IS_UPDATE = True
            My.Settings.Save()
            Me.Close()
            End
        End Try
    End Sub

#Region "메뉴 선택"

    '출근/퇴근 근태관리
    Private Sub mnuUserAttend_Click(sender As Object, e As EventArgs) Handles mnuUserAttend.Click
        ' Always opens in check-in mode "A", whatever the current attendance state.
        Dim frmAttend As New frmMemberAttendReg("A")
        frmAttend.ShowDialog()
    End Sub
    '근태관리
    Private Sub mnuAttend_Click(sender As Object, e As EventArgs) Handles mnuAttend.Click
        Dim frmAttend As New frmAttendReg
        ' Screens open through fnAddUniqueForm with the main form as owner.
        fnAddUniqueForm(Me, frmAttend, "", False)
    End Sub
    '매출관리
    Private Sub mnuPayment_Click(sender As Object, e As EventArgs) Handles mnuPayment.Click
        Dim frmPayment As New frmPayment
        fnAddUniqueForm(Me, frmPayment, "", False)
    End Sub
    '경비관리
    Private Sub mnuPayReg_Click(sender As Object, e As EventArgs) Handles mnuPayReg.Click
        Dim frmpayReg As New frmPayReg
        fnAddUniqueForm(Me, frmpayReg, "", False)
    End Sub

    '재고조사
    Private Sub mnuRealStock_Click(sender As Object, e As EventArgs) Handles mnuRealStock.Click
        Dim frmRealStockReg As New frmRealStockReg
        fnAddUniqueForm(Me, frmRealStockReg, "", False)
    End Sub
    '손익되이터 생성
    Private Sub mnuReportsList_Click(sender As Object, e As EventArgs) Handles mnuReportsList.Click
        Dim frmReportsList As New frmReportsList
        fnAddUniqueForm(Me, frmReportsList, "", False)
    End Sub
    '메뉴관리
    Private Sub mnuMenuReg_Click(sender As Object, e As EventArgs) Handles mnuMenuReg.Click
        Dim frmMenuManager2 As New frmMenuManager2
        fnAddUniqueForm(Me, frmMenuManager2, "", False)
    End Sub
    '입고내역
    Private Sub mnuOutputCart_Click(sender As Object, e As EventArgs) Handles mnuOutputCart.Click
        sbCallOutputCart()
    End Sub

    '입고내역
    Private Sub sbCallOutputCart()
        Dim frmDoOutputCart As New frmDoOutputCart
        fnAddUniqueForm(Me, frmDoOutputCart, "", False)
    End Sub

    '발주등록
    Private Sub mnuEstimateReg_Click(sender As Object, e As EventArgs) Handles mnuEstimateReg.Click
        ' "A" opens frmEstimateReg; any other value opens frmEstimateReg2.
        If My.Settings.SET_EstimateDiv = "A" Then
            Dim frmEstimateReg As New frmEstimateReg
            fnAddUniqueForm(Me, frmEstimateReg, "", False)
        Else
            Dim frmEstimateReg2 As New frmEstimateReg2
            fnAddUniqueForm(Me, frmEstimateReg2, "", False)
        End If
    End Sub

    '커뮤니티 (쪽지함: mnuNoteMsgList and the board's own button)
    Private Sub mnuCommunityList_Click(sender As Object, e As EventArgs) Handles mnuCommunityList.Click
        Try
            Dim newForm As New frmCommunityList
            fnAddUniqueForm(Me, newForm, "", False)
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        End Try

    End Sub
   
    '내정보
    Private Sub mnuMemberInfo_Click(sender As Object, e As EventArgs) Handles mnuMemberInfo.Click
        ' The dialog result is not used.
        Dim frmMemberInfo As New frmMemberInfo(0)
        If frmMemberInfo.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If
    End Sub

    '환경설정
    Private Sub mnuSysConfig_Click(sender As Object, e As EventArgs) Handles mnuSysConfig.Click
        Dim frmSysConfig As New frmSysConfig
        If frmSysConfig.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If
    End Sub
    '메뉴분류관리
    Private Sub mnuMenuConfig_Click(sender As Object, e As EventArgs) Handles mnuMenuConfig.Click
        Dim frmRecipeDivCfg As New frmRecipeDivCfg("FoodDiv")
        If frmRecipeDivCfg.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If
    End Sub
    '프로그램 정보
    Private Sub mnuProgramInfo_Click(sender As Object, e As EventArgs) Handles mnuProgramInfo.Click
        Dim frmProgramInfo As New frmProgramInfo

        frmProgramInfo.ShowDialog()

    End Sub
    '쪽지함
    Private Sub mnuNoteMsgList_Click(sender As Object, e As EventArgs) Handles mnuNoteMsgList.Click
        Dim frmNoteMsgList As New frmNoteMsgList
        ' Opened modally here, while the new-note check in Activated opens the list non-modally.
        frmNoteMsgList.ShowDialog()
    End Sub

    Private Sub mnuLogout_Click(sender As Object, e As EventArgs) Handles mnuLogout.Click
        ' Manual logout asks first; the duplicate-login path in Timer1 calls fnLogout without
        ' asking.
        If fnMessageBox(MessageType.YesNo, "로그아웃하시겠습니까?") = False Then Exit Sub

        fnLogout()
    End Sub

    ''' <summary>
    ''' Closes the children and clears the strip, hides the window and ends the session with no
    ''' prompt, then runs login again. With blnMessageTF False, fnProgramEnd returns True, so the
    ''' new login always starts; if it fails, the program closes.
    ''' </summary>
    Public Sub fnLogout()
        '로그아웃(현재의 프로그램을 종료하고 로그인 화면을 표시한다.)

        '폼 속성 조정 및 복사
        For Each ActivechildForm As Form In Me.MdiChildren
            ActivechildForm.Close()
        Next

        '메뉴 정리
        mnuMainOpenWindows.Items.Clear()

        Try
            Me.Visible = False
            VAR_LOGOUT_TF = True
            If fnProgramEnd(False, CloseReason.None) Then
                If fnLoginProcessMain(False) = False Then
                    Me.Close()
                    End
                End If
            End If

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    '프로그램 종료
    Private Sub mnuProgramExit_Click(sender As Object, e As EventArgs) Handles mnuProgramExit.Click
        ' Form.Close reports UserClosing, so the close goes through FormClosing and fnProgramEnd
        ' with the exit prompt.
        Me.Close()
    End Sub
#End Region

    '홈페이지 이동
    Private Sub lblCompanyZalsanix_Click(sender As Object, e As EventArgs) Handles lblCompanyZalsanix.Click
        fnViewWebPage("http://www.vendor.example")
    End Sub

    ''' <summary>
    ''' Updates the clock and starts the worker once VAR_MEMO_TERM seconds have passed since its
    ''' last start. Example: with a term of 60 and a start at 10:00:00, the first tick after
    ''' 10:01:00 starts it again.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        lblTime.Text = Now.ToString("yyyy-MM-dd tt hh:mm:ss")
        If VAR_MEMO_NOW.AddSeconds(VAR_MEMO_TERM) < Now Then
            If bgwMemo.IsBusy = False Then
                bgwMemo.RunWorkerAsync()
            End If
        End If

        ' Fires only when a tick falls in second 0 of a minute divisible by 10, so with an
        ' interval longer than one second a check can be skipped.
        If (Now.Second = 0) And (Now.Minute Mod 10 = 0) Then
            '로그인 점검
            If fnDuplicateLoginCheck() Then
                MsgBox("다른 장소에서 로그인하여 로그아웃합니다.", MsgBoxStyle.Exclamation)
                fnLogout()
            End If
        End If
    End Sub

#Region "Backgroud 메모 수신 처리"

    ''' <summary>
    ''' Runs off the UI thread. VAR_MEMO_NOW is stamped first, so the timer measures the term from
    ''' when this run starts.
    ''' </summary>
    Private Sub bgwMemo_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwMemo.DoWork
        VAR_MEMO_NOW = Now

        '현재 상태를 ping로 설정
        FUNC_INIT.fnSendPushPC("ping", "", "", "", "", "", 0, 0)

        '소켓이 닫혀 있으면 다시 연다.
        If FUNC_INIT.fnGetTcpClientTF() = False Then
            '소켓을 연다.
            fnSocketOpen()

        End If

    End Sub

    Private Sub bgwMemo_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwMemo.RunWorkerCompleted
    End Sub
#End Region

#Region "원격지원 처리"

    ''' <summary>
    ''' Starts the launcher in the startup folder when it exists; otherwise opens a support web
    ''' page.
    ''' </summary>
    Private Sub mnuRemote_Click(sender As Object, e As EventArgs) Handles mnuRemote.Click
        Dim strFileName As String = Application.StartupPath & "\HelpULauncher.exe"
        If IO.File.Exists(strFileName) = False Then
            Quariza.DF.fnViewWebPage("http://www.support.example")
        Else
            System.Diagnostics.Process.Start(strFileName)
        End If
    End Sub

#End Region

    Private Sub mnuGoodsSearch_Click(sender As Object, e As EventArgs) Handles mnuGoodsSearch.Click
        ' Opened non-modally with its OK button hidden.
        Dim frm As New frmGoodsSearch("", Now, 100000, "", False, False, False, False, False, Nothing, "")
        frm.btnOK.Visible = False
        frm.Show()
    End Sub

    '매입원장 등록
    Private Sub mnuDoList_Click(sender As Object, e As EventArgs) Handles mnuDoList.Click
        Dim frm As New frmMoneyInput
        fnAddUniqueForm(Me, frm, "", False)
    End Sub

    '아이디 전환
    Private Sub mnuChangeID_Click(sender As Object, e As EventArgs) Handles mnuChangeID.Click
        ' Switches account in place. Unlike load and logout, a False result here leaves the
        ' program running.
        If fnLoginProcessMain(True) Then
        End If
    End Sub
    '예산관리
    Private Sub mnuBudget_Click(sender As Object, e As EventArgs) Handles mnuBudget.Click
        Dim frm As New frmBudgetReg()
        fnAddUniqueForm(Me, frm, "", False)
    End Sub


End Class
