Imports System.Data.SqlClient
Imports Quariza

''' <summary>
''' The note alerts of the main window, demo writing to demo2: a note pushed while the program runs
''' pops up through frmMainMDI.fnSocketOpen/fnSocketDoRead (push server stand-in stubs/PushRelay), and a new
''' note found at the window's first activation opens at once.
''' </summary>
Public Class NoteAlertTests
    Implements IDisposable

    Private ReadOnly frmMain As New frmMainMDI

    Public Sub Dispose() Implements IDisposable.Dispose
        LandeTra.mdGlobalVars.client?.Close()
        FUNC_INIT.fnInitTcpClient(Nothing)
        For Each frm In Application.OpenForms.OfType(Of frmNoteMsgView).ToList
            frm.Dispose()
        Next
        frmMain.Dispose()
    End Sub

    ''' <summary>demo2's notes all read (모두읽음), then demo writes to demo2; the session is demo2's after.</summary>
    Private Sub SendFromDemoToDemo2(strNoteMsg As String)
        Assert.True(LogIn("demo2"))
        Dim intUserIdx As Integer = VAR_USER_Idx
        DF.fnGetExecProcScalar(False, VARS_DBCONNECT.ConnectionStringFood, "NoteAlertTests", "CRM_FoodAdDB..USP_Board_NoteMsg_UPDATE_FOR_RealAll",
                               New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlParameter("@UserIdx", intUserIdx), New SqlParameter("@MemberTF", False))
        Assert.True(LogIn("demo"))
        Assert.StartsWith("1" & vbTab, FUNC_INIT.fnSendMsg("A0", strNoteMsg, VAR_COMPANY_KEY, intUserIdx, "김영희", False, "", New ArrayList, False, Now))
        Assert.True(LogIn("demo2"))
    End Sub

    <Fact>
    Public Sub NotePushedWhileRunningPopsUp()
        SendFromDemoToDemo2("우유 10개 추가")
        ' The auth code as fnLoginProcessMain loads it; the socket as bgwMemo opens it.
        VAR_USER_AUTHCODE = DF.fnGetExecProcDataRow(False, VARS_DBCONNECT.ConnectionStringFood, "NoteAlertTests", "USP_Member_SELECT_FOR_AuthCode",
                                                    New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlParameter("@MemberIdx", VAR_MEMBER_Idx))("CisoAuth")
        Dim hWnd = frmMain.Handle
        frmMain.fnSocketOpen()
        Assert.True(FUNC_INIT.fnGetTcpClientTF())

        ' The sender's alert, as FUNC_INIT.fnSendMsg pushes it; the relay hands it back to this receiver.
        Dim strNew = FUNC_INIT.fnCheckNewMsg(Now.AddDays(-1)).Split("/"c)
        Assert.True(FUNC_INIT.fnSendPushPC("msg", VAR_USER_AUTHCODE, "A0", VAR_COMPANY_KEY, "홍길동", "", CInt(strNew(1)), CInt(strNew(2))))
        Dim dtUntil = Now.AddSeconds(5)
        Do While Not Application.OpenForms.OfType(Of frmNoteMsgView).Any AndAlso Now < dtUntil
            Application.DoEvents()
        Loop

        Dim frmView = Application.OpenForms.OfType(Of frmNoteMsgView).Single
        Assert.Equal("우유 10개 추가", Find(Of Control)(frmView, "txtNoteMsg").Text)
        Assert.EndsWith("홍길동", frmView.Text)
    End Sub

    <Fact>
    Public Sub NewNoteOpensAtTheFirstActivation()
        SendFromDemoToDemo2("회의 10시")
        ' Mono raises no Activated without a window manager: raise it as Windows does on showing the window.
        Dim miActivated = GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        miActivated.Invoke(frmMain, {EventArgs.Empty})

        Dim frmView = Application.OpenForms.OfType(Of frmNoteMsgView).Single
        Assert.Equal("회의 10시", Find(Of Control)(frmView, "txtNoteMsg").Text)
    End Sub

End Class
