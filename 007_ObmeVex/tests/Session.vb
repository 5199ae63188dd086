' The tests answer modal windows with timers over Application.OpenForms: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What every 007 test starts from: the program constants the start sets (ApplicationEvents) and a login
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
        Dim timer As New Timer With {.Interval = 150}
        AddHandler timer.Tick, Sub()
                                   For Each frm As Form In Application.OpenForms
                                       If frm.Modal AndAlso Not frm.IsDisposed Then
                                           ' Mono's MsgBox paints its text, kept in the field msgbox_text.
                                           Dim fldText = frm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                           lstSeen.Add(frm.Text & ": " & If(fldText?.GetValue(frm), String.Join(" ", frm.Controls.Cast(Of Control).Select(Function(c) c.Text))))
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
