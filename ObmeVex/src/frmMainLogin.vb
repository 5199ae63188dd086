Imports System.Data.SqlClient
Imports Quariza

''' <summary>
''' Login window. ShowDialog returns OK only after USP_User_SELECT_FOR_Login has answered the ID and
''' password with the user's row and the session globals are set from it.
''' </summary>
Public Class frmMainLogin

    Private blnChangeIDTF As Boolean = False
    ''' <summary>MD5 of the saved password; used while the password box stays empty.</summary>
    Private strSavedPwd As String = ""

    ''' <summary>
    ''' True when called from "아이디 전환": the ID box starts with the multi ID and no auto login runs.
    ''' </summary>
    Public Sub fnSetChangeIDTF(ByVal blnChangeID As Boolean)
        blnChangeIDTF = blnChangeID
    End Sub

    Private Sub frmMainLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Text = VAR_PROGRAM_TITLE & " 로그인"
            picProfile.Image = My.Resources.profile_noimage
            btnLogin.BackgroundImage = My.Resources.btn_login

            txtUserID.Text = My.Settings.SET_LOGIN_SAVE_USERID
            chkSaveID.Checked = My.Settings.SET_LOGIN_SAVE_USERID.Length > 0
            strSavedPwd = My.Settings.SET_LOGIN_SAVE_USERPWD
            chkSavePwd.Checked = strSavedPwd.Length > 0
            chkAutoLogin.Checked = My.Settings.SET_LOGIN_AUTOLOGIN

            If blnChangeIDTF Then
                Me.Text = VAR_PROGRAM_TITLE & " 아이디 전환"
                txtUserID.Text = VAR_MULTI_ID
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    Private Sub frmMainLogin_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Auto login runs only on a plain start: not after a logout and not on an ID change.
        If chkAutoLogin.Checked AndAlso Not VAR_LOGOUT_TF AndAlso Not blnChangeIDTF AndAlso
           txtUserID.Text.Length > 0 AndAlso strSavedPwd.Length > 0 Then
            btnLogin.PerformClick()
        ElseIf txtUserID.Text.Length > 0 Then
            txtUserPwd.Focus()
        End If
    End Sub

    Private Sub txtUserPwd_TextChanged(sender As Object, e As EventArgs) Handles txtUserPwd.TextChanged
        strSavedPwd = ""
    End Sub

    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        Dim strPwd As String = strSavedPwd
        If txtUserPwd.Text.Length > 0 Then strPwd = DF.fnReturnWebMD5(txtUserPwd.Text)

        If txtUserID.Text.Trim.Length = 0 Then
            MsgBox("아이디를 입력하세요.", MsgBoxStyle.Exclamation, VAR_PROGRAM_TITLE)
            txtUserID.Focus()
            Exit Sub
        End If
        If strPwd.Length = 0 Then
            MsgBox("비밀번호를 입력하세요.", MsgBoxStyle.Exclamation, VAR_PROGRAM_TITLE)
            txtUserPwd.Focus()
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            Dim dr As DataRow = fnGetExecProcDataRow(Me.Text, "USP_User_SELECT_FOR_Login",
                                                     New SqlParameter("@UserID", txtUserID.Text.Trim),
                                                     New SqlParameter("@UserPwd", strPwd),
                                                     New SqlParameter("@ProgramDiv", VAR_COMPANY_PROGRAMDIV))
            ' No row: the ID, the password or the program does not match.
            If dr Is Nothing Then
                MsgBox("아이디 또는 비밀번호가 맞지 않습니다.", MsgBoxStyle.Exclamation, VAR_PROGRAM_TITLE)
                txtUserPwd.Focus()
                Exit Sub
            End If

            fnLoginRow(dr, strPwd)

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Sets the session from the login row, keeps the SET_LOGIN_* choices and closes with OK.
    ''' </summary>
    Private Sub fnLoginRow(ByVal dr As DataRow, ByVal strPwd As String)
        VAR_USER_Idx = dr("UserIdx")
        VAR_USER_ID = dr("UserID").ToString
        VAR_USER_NAME = dr("UserName").ToString
        VAR_USER_MOBILE = dr("Mobile").ToString
        VAR_COMPANY_KEY = dr("CompanyKey").ToString
        VAR_COMPANY_TITLE = dr("CompanyTitle").ToString
        VAR_MEMBER_Idx = dr("MemberIdx")
        VAR_COMPANY_TITLE_Member = dr("CompanyTitleMember").ToString
        VAR_MULTI_ID = dr("MultiID").ToString
        VAR_USER_AUTH_Etc = dr("AuthEtc")
        VAR_USER_AUTH_MemberIn = dr("AuthMemberIn")
        VAR_USER_AUTH_ShowOrg = dr("AuthShowOrg")
        VAR_USER_MAINUSERTF = dr("MainUserTF")
        VAR_IS_GUEST = dr("GuestTF")
        VAR_MemberTF = dr("MemberTF")
        VAR_LOGOUT_TF = False

        My.Settings.SET_LOGIN_SAVE_USERID = If(chkSaveID.Checked, txtUserID.Text.Trim, "")
        My.Settings.SET_LOGIN_SAVE_USERPWD = If(chkSavePwd.Checked, strPwd, "")
        My.Settings.SET_LOGIN_AUTOLOGIN = chkAutoLogin.Checked
        My.Settings.Save()

        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnLogin_MouseEnter(sender As Object, e As EventArgs) Handles btnLogin.MouseEnter
        btnLogin.BackgroundImage = My.Resources.btn_login_over
    End Sub

    Private Sub btnLogin_MouseLeave(sender As Object, e As EventArgs) Handles btnLogin.MouseLeave
        btnLogin.BackgroundImage = My.Resources.btn_login
    End Sub

    Private Sub chkAutoLogin_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoLogin.CheckedChanged
        ' Auto login needs the saved ID and password.
        If chkAutoLogin.Checked Then
            chkSaveID.Checked = True
            chkSavePwd.Checked = True
        End If
    End Sub

    '아이디/비밀번호 찾기
    Private Sub lnkFindPWD_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkFindPWD.LinkClicked
        Dim frm As New frmMainLoginFindPWD
        If frm.ShowDialog() = DialogResult.OK AndAlso frm.fnGetUserID.Length > 0 Then
            txtUserID.Text = frm.fnGetUserID
            txtUserPwd.Focus()
        End If
    End Sub

    '회원 가입
    Private Sub lnkUserReg_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkUserReg.LinkClicked
        Dim frm As New frmMainUserReg
        If frm.ShowDialog() = DialogResult.OK AndAlso frm.fnGetUserId.Length > 0 Then
            txtUserID.Text = frm.fnGetUserId
            txtUserPwd.Focus()
        End If
    End Sub
End Class
