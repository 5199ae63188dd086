Imports System.IO
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml.Linq
Imports Quariza

''' <summary>
''' The start and the update check's hand-over as frmMainMDI runs them, as the multi-ID user
''' center (shop 1, multi ID "center"; center2 is shop 101). The update check reads its files from a python3
''' http.server of the test's own. The update and settings checks run ObmeVex.exe itself from an install folder of
''' the test's own (the update check looks at the files beside the running exe), with a script in place of
''' JaldaNor.exe that writes down its arguments; the others run frmMainMDI here and answer its windows.
''' </summary>
Public Class SessionStartTests
    Implements IDisposable

    Private ReadOnly strRoot As String = Path.Combine(Path.GetTempPath(), "ObmeVexStart_" & Guid.NewGuid.ToString("N"))
    Private ReadOnly strInstall As String = Path.Combine(strRoot, "install")
    Private ReadOnly strWeb As String = Path.Combine(strRoot, "web")
    Private ReadOnly strBase As String
    Private ReadOnly psServer As Process
    Private psProgram As Process
    Private frmMain As frmMainMDI

    Public Sub New()
        Directory.CreateDirectory(strInstall)
        Directory.CreateDirectory(strWeb)
        Dim listener As New TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim intPort As Integer = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
        strBase = "http://127.0.0.1:" & intPort & "/"
        File.WriteAllText(Path.Combine(strWeb, "traffic_check.xml"), "<Traffic><TrafficCheck><value>OK</value></TrafficCheck></Traffic>")
        File.WriteAllText(Path.Combine(strWeb, "ProgramList.xml"), "<ProgramList><Project><ProgramCode>ObmeVex</ProgramCode><ProjectTitle>두탑Order</ProjectTitle><XmlAddress>" & strBase & "ObmeVex.xml</XmlAddress></Project></ProgramList>")
        psServer = Process.Start(New ProcessStartInfo("python3", "-m http.server " & intPort & " --bind 127.0.0.1 --directory """ & strWeb & """") With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
        For i As Integer = 1 To 50
            Try
                Using client As New TcpClient("127.0.0.1", intPort)
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(200)
            End Try
        Next
        ' Sets the program constants as the start does, and checks the database answers before a start whose
        ' failed login would end the process.
        Assert.True(LogIn())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If frmMain IsNot Nothing AndAlso Not frmMain.IsDisposed Then
            Answer(DialogResult.Yes)
            frmMain.Close()
        End If
        If psProgram IsNot Nothing AndAlso Not psProgram.HasExited Then psProgram.Kill()
        psServer.Kill()
        Directory.Delete(strRoot, True)
    End Sub

    ''' <summary>The program's XML on the test's server: maintenance flag and the version of one file (ObmeVex.exe unless named).</summary>
    Private Sub Serve(blnServerStatus As Boolean, strVersion As String, Optional strObjectName As String = "ObmeVex.exe")
        File.WriteAllText(Path.Combine(strWeb, "ObmeVex.xml"), "<UpdateInfo><ServerConfig><ServerStatus>" & blnServerStatus.ToString.ToLower & "</ServerStatus><SetIp>127.0.0.1</SetIp><SetPort>14330</SetPort></ServerConfig>" &
            "<UpdateList><EnableTF>true</EnableTF><ObjectName>" & strObjectName & "</ObjectName><ObjectType>" & Path.GetExtension(strObjectName).TrimStart("."c) & "</ObjectType><ObjectSize>1</ObjectSize><Location></Location><Version>" & strVersion & "</Version><MakeDate>2026-12-01</MakeDate></UpdateList></UpdateInfo>")
    End Sub

    ''' <summary>
    ''' Starts ObmeVex.exe from the install folder: the test's build beside it, its .config naming the test's server,
    ''' the user settings (strSettings: the file's text, when given) in a folder of the test's own, and the recording updater.
    ''' </summary>
    Private Sub StartProgram(Optional strSettings As String = Nothing)
        Dim strBin As String = AppDomain.CurrentDomain.BaseDirectory
        Process.Start("cp", "-rs """ & Path.Combine(strBin, ".") & """ """ & strInstall & """").WaitForExit()
        For Each strName In {"ObmeVex.exe", "ObmeVex.exe.config", "JaldaNor.exe", "JaldaNor.exe.config"}
            File.Delete(Path.Combine(strInstall, strName))
        Next
        File.Copy(Path.Combine(strBin, "ObmeVex.exe"), Path.Combine(strInstall, "ObmeVex.exe"))
        Dim xConfig As XDocument = XDocument.Load(Path.Combine(strBin, "ObmeVex.exe.config"))
        For Each xAdd In xConfig.Root.Element("appSettings").Elements("add")
            If xAdd.@key = "ProgramInfoAddress" Then xAdd.@value = strBase & "ProgramList.xml"
            If xAdd.@key = "TrafficCheckAddress" Then xAdd.@value = strBase & "traffic_check.xml"
        Next
        xConfig.Save(Path.Combine(strInstall, "ObmeVex.exe.config"))
        File.WriteAllText(Path.Combine(strInstall, "JaldaNor.exe"), "#!/bin/sh" & vbLf & "echo ""$*"" > """ & Path.Combine(strRoot, "updater.txt") & """" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(strInstall, "JaldaNor.exe") & """").WaitForExit()
        If strSettings IsNot Nothing Then
            Directory.CreateDirectory(Path.GetDirectoryName(UserConfig))
            File.WriteAllText(UserConfig, strSettings)
        End If
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(strInstall, "ObmeVex.exe") & """") With {.UseShellExecute = False, .WorkingDirectory = strInstall}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        psi.EnvironmentVariables("XDG_DATA_HOME") = Path.Combine(strRoot, "data")
        psProgram = Process.Start(psi)
    End Sub

    ''' <summary>Where Mono keeps the user settings of the installed ObmeVex.exe (by the SHA-1 of its address).</summary>
    Private ReadOnly Property UserConfig As String
        Get
            Dim strUrl As String = "file://" & Path.Combine(strInstall, "ObmeVex.exe")
            Dim strHash As String = String.Concat(SHA1.Create.ComputeHash(Encoding.UTF8.GetBytes(strUrl)).Select(Function(b) b.ToString("x2")))
            Return Path.Combine(strRoot, "data", "Zalsanix", "ObmeVex.exe_Url_" & strHash, "user.config")
        End Get
    End Property

    ''' <summary>A setting in that user.config; Nothing while it is not there (or the file is being written).</summary>
    Private Function Setting(strName As String) As String
        Try
            Dim xSetting = XDocument.Parse(File.ReadAllText(UserConfig)).Descendants("setting").FirstOrDefault(Function(x) x.@name = strName)
            Return xSetting?.Element("value")?.Value
        Catch ex As Exception When TypeOf ex Is System.Xml.XmlException OrElse TypeOf ex Is IOException
            Return Nothing
        End Try
    End Function

    ''' <summary>Starts frmMainMDI here as the program does and logs in through its login window.</summary>
    Private Sub StartMain(strUserID As String)
        ' The program's user settings (My.Settings of ObmeVex): the start screen 발주등록, and, as after a finished
        ' update, no file check of the update list (it would look beside the test host).
        Dim settings = DirectCast(GetType(frmMainMDI).Assembly.GetType("ObmeVex.My.MySettings").GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)
        settings("SET_START_MENU") = "C"
        settings("SET_IS_UPDATE") = False
        Answer(DialogResult.OK, Sub(frm) LogInWith(frm, strUserID))
        frmMain = New frmMainMDI
        frmMain.Show()
        Application.DoEvents()
    End Sub

    Private Shared Sub LogInWith(frm As Form, strUserID As String)
        Session.Find(Of TextBox)(frm, "txtUserID").Text = strUserID
        Session.Find(Of TextBox)(frm, "txtUserPwd").Text = "demo1234"
        Session.Find(Of Button)(frm, "btnLogin").PerformClick()
    End Sub

    <Fact>
    Public Sub UpdateCheckStartsTheUpdaterWhenTheServerHasANewerVersion()
        ' Newtonsoft.Json.dll beside the program is file version 13.0.3.27908; 13.0.10.0 is newer part by part.
        Serve(True, "13.0.10.0", "Newtonsoft.Json.dll")
        StartProgram()
        Assert.True(psProgram.WaitForExit(120000), "the program did not end after handing over")
        Dim strArgs As String = Path.Combine(strRoot, "updater.txt")
        For i As Integer = 1 To 50
            If File.Exists(strArgs) Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Assert.Equal("ObmeVex ObmeVex.exe", File.ReadAllText(strArgs).Trim)
    End Sub

    <Fact>
    Public Sub UpdateCheckGoesOnToLoginWhenTheServerHasNoNewerVersion()
        Serve(True, "1.0.0.0")
        ' Saved ID and password with auto login, as the login window keeps them.
        StartProgram("<?xml version=""1.0"" encoding=""utf-8""?><configuration><configSections><sectionGroup name=""userSettings"" type=""System.Configuration.UserSettingsGroup, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089"">" &
            "<section name=""ObmeVex.My.MySettings"" type=""System.Configuration.ClientSettingsSection, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089"" requirePermission=""false"" /></sectionGroup></configSections><userSettings><ObmeVex.My.MySettings>" &
            "<setting name=""SET_LOGIN_SAVE_USERID"" serializeAs=""String""><value>center</value></setting><setting name=""SET_LOGIN_SAVE_USERPWD"" serializeAs=""String""><value>" & DF.fnReturnWebMD5("demo1234") & "</value></setting>" &
            "<setting name=""SET_LOGIN_AUTOLOGIN"" serializeAs=""String""><value>True</value></setting></ObmeVex.My.MySettings></userSettings></configuration>")
        ' The login saves the settings (SET_LOGIN_*) with all the others; the update flag stays set.
        For i As Integer = 1 To 600
            If Setting("SET_START_MENU") IsNot Nothing OrElse psProgram.HasExited Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Assert.Equal("C", Setting("SET_START_MENU"))
        Assert.Equal("True", Setting("SET_IS_UPDATE"))
        Assert.False(psProgram.HasExited)
        Assert.False(File.Exists(Path.Combine(strRoot, "updater.txt")))
    End Sub

    <Fact>
    Public Sub SettingsCheckRemovesASettingsFileThatCannotBeReadAndEnds()
        StartProgram("<configuration><userSettings><broken")
        ' The program removes the settings folder, then says so and waits for OK.
        For i As Integer = 1 To 600
            If Not File.Exists(UserConfig) OrElse psProgram.HasExited Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Assert.False(Directory.Exists(Path.GetDirectoryName(UserConfig)))
        Assert.False(psProgram.HasExited)
        ' OK (Enter, from xdotool, into the program's message) ends the program, as the message asks for a new start.
        For i As Integer = 1 To 60
            Process.Start("xdotool", "key Return").WaitForExit()
            If psProgram.WaitForExit(500) Then Exit For
        Next
        Assert.True(psProgram.HasExited)
    End Sub

    <Fact>
    Public Sub ServerUnderMaintenanceStopsTheStartWithTheCodesMessage()
        Serve(False, "1.0.0.0")
        ' The program list's address (setting ProgramInfoAddress) is read once; here it names the test's server.
        Dim fldList = GetType(DF).GetField("strProgramInfo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Dim strList As String = fldList.GetValue(Nothing)
        fldList.SetValue(Nothing, strBase & "ProgramList.xml")
        Try
            Dim lstSeen = Answer(DialogResult.OK)
            Assert.Equal("-1", DF.fnInitProgramUpdate(VAR_PROGRAM_CODE, "ObmeVex", True))
            Assert.Contains(lstSeen, Function(s) s.Contains("지금은 서버 점검중으로 두탑Order 서비스 이용할 수 없습니다."))
        Finally
            fldList.SetValue(Nothing, strList)
        End Try
    End Sub

    <Fact>
    Public Sub StartShowsTheCompanyTheUsersMenusAndTheStartScreen()
        StartMain("center")
        Assert.Equal("center", VAR_USER_ID)
        Assert.StartsWith("두탑 샘플급식/샘플초등학교 - 두탑Order", frmMain.Text)
        Assert.True(Session.Find(Of MenuStrip)(frmMain, "mnuMainMenu").Items("mnuReports").Visible)
        Assert.Contains(frmMain.MdiChildren, Function(f) TypeOf f Is frmEstimateReg2 OrElse TypeOf f Is frmEstimateReg)
        ' The order screen loaded the company's order rules.
        Assert.NotEqual("", dtOrderCloseTime)
    End Sub

    <Fact>
    Public Sub ChangeIdSwitchesToTheOtherShopOfTheMultiId()
        StartMain("center")
        Dim mnuChangeID = DirectCast(DirectCast(Session.Find(Of MenuStrip)(frmMain, "mnuMainMenu").Items("mnuSys"), ToolStripMenuItem).DropDownItems("mnuChangeID"), ToolStripMenuItem)
        Assert.True(mnuChangeID.Available)
        Dim strFirstID As String = ""
        Answer(DialogResult.OK, Sub(frm)
                                    strFirstID = Session.Find(Of TextBox)(frm, "txtUserID").Text
                                    LogInWith(frm, "center2")
                                End Sub)
        mnuChangeID.PerformClick()
        Assert.Equal("center", strFirstID)
        Assert.Equal(101, VAR_MEMBER_Idx)
        Assert.StartsWith("두탑 샘플급식/샘플고등학교 - 두탑Order", frmMain.Text)
        ' center2 has no rights to the closing jobs.
        Assert.False(Session.Find(Of MenuStrip)(frmMain, "mnuMainMenu").Items("mnuReports").Visible)
    End Sub

    <Fact>
    Public Sub NoteToTheUserAfterAnIdChangePopsUp()
        ' A push connection an earlier test left open is closed, so this window's bgwMemo opens its own.
        LandeTra.mdGlobalVars.client?.Close()
        FUNC_INIT.fnInitTcpClient(Nothing)
        StartMain("center")
        ' bgwMemo opens the push connection and registers it under center's auth code.
        Dim dtUntil = Now.AddSeconds(10)
        Do While Not FUNC_INIT.fnGetTcpClientTF() AndAlso Now < dtUntil
            Application.DoEvents()
        Loop
        Assert.True(FUNC_INIT.fnGetTcpClientTF())
        Dim mnuChangeID = DirectCast(DirectCast(Session.Find(Of MenuStrip)(frmMain, "mnuMainMenu").Items("mnuSys"), ToolStripMenuItem).DropDownItems("mnuChangeID"), ToolStripMenuItem)
        Answer(DialogResult.OK, Sub(frm) LogInWith(frm, "center2"))
        mnuChangeID.PerformClick()
        Assert.Equal(101, VAR_MEMBER_Idx)

        ' A note to center2 (FUNC_INIT.fnSendMsg pushes it to center2's auth code) pops up at once.
        Assert.StartsWith("1" & vbTab, FUNC_INIT.fnSendMsg("A0", "ID 전환 뒤 알림", VAR_COMPANY_KEY, VAR_USER_Idx, VAR_USER_NAME, False, "", New ArrayList, False, Now))
        dtUntil = Now.AddSeconds(5)
        Do While Not Application.OpenForms.OfType(Of frmNoteMsgView).Any AndAlso Now < dtUntil
            Application.DoEvents()
        Loop
        Dim frmView = Application.OpenForms.OfType(Of frmNoteMsgView).SingleOrDefault
        Assert.NotNull(frmView)
        Assert.Equal("ID 전환 뒤 알림", Session.Find(Of Control)(frmView, "txtNoteMsg").Text)
        frmView.Dispose()
    End Sub

    <Fact>
    Public Sub ExitAsksWritesTheWorkLogAndEndsTheSession()
        StartMain("center")
        Dim intUserIdx As Integer = VAR_USER_Idx
        Dim strCount As String = "SELECT COUNT(*) FROM CRM_FoodDB.TB_User_JobLog WHERE UserIdx = " & intUserIdx & " AND JobMemo = '프로그램 종료(사용자종료)'"
        Dim intBefore As Integer = Scalar(strCount)
        Dim lstSeen = Answer(DialogResult.Yes)
        frmMain.Close()
        Assert.Contains(lstSeen, Function(s) s.Contains("종료 하시겠습니까?"))
        Assert.Equal(intBefore + 1, CInt(Scalar(strCount)))
        Assert.Equal("", VAR_COMPANY_KEY)
        Assert.True(frmMain.IsDisposed)
    End Sub

    <Fact>
    Public Sub LogoutAsksEndsTheSessionAndLogsInAgain()
        StartMain("center")
        Dim mnuLogout = DirectCast(DirectCast(Session.Find(Of MenuStrip)(frmMain, "mnuMainMenu").Items("mnuSys"), ToolStripMenuItem).DropDownItems("mnuLogout"), ToolStripMenuItem)
        Dim lstSeen = Answer(DialogResult.Yes, Sub(frm) If TypeOf frm Is frmMainLogin Then LogInWith(frm, "center2"), 2)
        mnuLogout.PerformClick()
        Assert.Contains(lstSeen, Function(s) s.Contains("로그아웃하시겠습니까?"))
        Assert.Equal("center2", VAR_USER_ID)
        Assert.StartsWith("두탑 샘플급식/샘플고등학교 - 두탑Order", frmMain.Text)
    End Sub

End Class
