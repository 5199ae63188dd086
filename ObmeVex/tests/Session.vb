' The tests answer modal windows with timers over Application.OpenForms: one test at a time, each under the guard.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: DialogGuard>

''' <summary>
''' Around every test: the answerers a test started (Answer, Reply) stop when it ends, and a modal window that stays
''' open unanswered for 30 s is closed (Cancel) and fails the test that left it, instead of blocking the run.
''' </summary>
Public Class DialogGuard
    Inherits Xunit.Sdk.BeforeAfterTestAttribute

    ''' <summary>Counts test starts and ends; an answerer works only while it holds the number it started with.</summary>
    Public Shared Generation As Integer
    Private Shared ReadOnly lstUnanswered As New List(Of String)
    Private Shared thrWatch As Threading.Thread

    Public Overrides Sub Before(methodUnderTest As Reflection.MethodInfo)
        Threading.Interlocked.Increment(Generation)
        SyncLock lstUnanswered
            lstUnanswered.Clear()
        End SyncLock
        If thrWatch Is Nothing Then
            thrWatch = New Threading.Thread(AddressOf Watch) With {.IsBackground = True}
            thrWatch.Start()
        End If
    End Sub

    Public Overrides Sub After(methodUnderTest As Reflection.MethodInfo)
        Threading.Interlocked.Increment(Generation)
        SyncLock lstUnanswered
            If lstUnanswered.Count > 0 Then Throw New Xunit.Sdk.XunitException("modal windows left unanswered: " & String.Join(" | ", lstUnanswered))
        End SyncLock
    End Sub

    Private Shared Sub Watch()
        Dim dicOpened As New Dictionary(Of Form, Date)
        Do
            Threading.Thread.Sleep(1000)
            Try
                Dim lstModal = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible AndAlso Not f.IsDisposed).ToList
                For Each frm In dicOpened.Keys.Except(lstModal).ToList
                    dicOpened.Remove(frm)
                Next
                For Each frm In lstModal
                    If Not dicOpened.ContainsKey(frm) Then
                        dicOpened(frm) = Now
                    ElseIf Now - dicOpened(frm) > TimeSpan.FromSeconds(30) Then
                        SyncLock lstUnanswered
                            lstUnanswered.Add(Describe(frm))
                        End SyncLock
                        ' Closed on its own thread (Mono's X11 driver hangs on a window closed from another one).
                        frm.BeginInvoke(Sub() frm.DialogResult = DialogResult.Cancel)
                        dicOpened(frm) = Now
                    End If
                Next
            Catch ex As InvalidOperationException
                ' The open forms changed while they were read: the next round reads them again.
            End Try
        Loop
    End Sub

    ''' <summary>A window's title and text (Mono's MsgBox paints its text, kept in the field msgbox_text).</summary>
    Public Shared Function Describe(frm As Form) As String
        Dim fldText = frm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return frm.Text & ": " & If(fldText?.GetValue(frm), String.Join(" ", frm.Controls.Cast(Of Control).Select(Function(c) c.Text)))
    End Function

End Class

''' <summary>
''' What every ObmeVex test starts from: the program constants the start sets (ApplicationEvents) and a login
''' through the program's own frmMainLogin as a seeded user; and answers for the modal dialogs a job opens.
''' </summary>
Public Module Session

    ''' <summary>Logs in through frmMainLogin as the start does; True when the window closed with OK.</summary>
    Public Function LogIn(Optional strUserID As String = "demo", Optional strPwd As String = "demo1234") As Boolean
        VAR_PROGRAM_CODE = "ObmeVex"
        VAR_PROGRAM_CODE_MAIN = "ObmeVex"
        VAR_COMPANY_PROGRAMDIV = "ObmeVex"
        VAR_PROGRAM_TITLE = "두탑Order"
        ' Each setting set to the value it holds, as the start does before the login saves (Mono saves a setting
        ' still at its default as empty).
        Dim settings = DirectCast(GetType(frmMainMDI).Assembly.GetType("ObmeVex.My.MySettings").GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)
        For Each prop As Configuration.SettingsProperty In settings.Properties
            settings(prop.Name) = settings(prop.Name)
        Next
        Using frm As New frmMainLogin
            frm.Show()
            Find(Of TextBox)(frm, "txtUserID").Text = strUserID
            Find(Of TextBox)(frm, "txtUserPwd").Text = strPwd
            Find(Of Button)(frm, "btnLogin").PerformClick()
            Return frm.DialogResult = DialogResult.OK
        End Using
    End Function

    ''' <summary>Every control on the form or control, nested ones included.</summary>
    Public Function AllControls(ctl As Control) As IEnumerable(Of Control)
        Return ctl.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Public Function Find(Of T As Control)(frm As Control, strName As String) As T
        Return DirectCast(frm.Controls.Find(strName, True)(0), T)
    End Function

    ''' <summary>
    ''' Answers the next modal window (MsgBox, question, dialog) with the given result; act, when given,
    ''' runs on that window first (set its fields). Returns the texts of the windows it answered.
    ''' </summary>
    Public Function Answer(result As DialogResult, Optional act As Action(Of Form) = Nothing, Optional intCount As Integer = 1) As List(Of String)
        Dim lstSeen As New List(Of String)
        Dim intGeneration = DialogGuard.Generation
        Dim timer As New Timer With {.Interval = 150}
        AddHandler timer.Tick, Sub()
                                   If intGeneration <> DialogGuard.Generation Then timer.Stop() : Return
                                   For Each frm As Form In Application.OpenForms
                                       If frm.Modal AndAlso Not frm.IsDisposed Then
                                           lstSeen.Add(DialogGuard.Describe(frm))
                                           If act IsNot Nothing Then act(frm)
                                           ' A window the act already closed keeps its own result.
                                           If frm.DialogResult = DialogResult.None Then frm.DialogResult = result
                                           intCount -= 1
                                           If intCount = 0 Then timer.Stop()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Return lstSeen
    End Function

End Module
