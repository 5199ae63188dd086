Imports Quariza.DF

''' <summary>
''' Lets the signed-in member view their details and change their provider password. On load, a
''' stored procedure fills the controls in pnlUserInfo and keeps the stored password hash in
''' strOldPwd. On OK, fnDataVelidate compares the web MD5 hash of the typed old password with that
''' value and checks that the two new entries match. fnSave then sends both hashes to the update
''' procedure. The dialog closes with OK after a successful save, or at once when no new password
''' was typed.
''' </summary>
Public Class frmMemberInfo : Inherits frm1ShowDialogParent

    ''' <summary>
    ''' Holds the ProviderPwd value loaded by fnUpdateInfo, so validation can check the old password
    ''' without a second database call.
    ''' </summary>
    Dim strOldPwd As String = ""

    Private Sub fnUpdateInfo()
        Try
            dtDataTable = fnGetExecProcSELECT(Text, "USP_Member_SELECT_FOR_Modify", _
                                                    {New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                                     New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx)})
            If dtDataTable.Rows.Count > 0 Then
                ' If several rows come back, the last row's values and password remain.
                For Each ROW As DataRow In dtDataTable.Rows
                    fnSetTextFromDataRow(ROW, pnlUserInfo)
                    strOldPwd = ROW("ProviderPwd")
                Next
            Else
                fnErrorReport(Me.Text, "fnUpdateInfo", intIdx, "결과 없음")
            End If
        Catch EX As Exception
            fnErrorReport(Me.Text, EX)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Function fnSave() As Boolean
        fnSave = False
        Dim ROW As DataRow = Nothing
        Dim list As New ArrayList

        Try
            Me.Cursor = Cursors.WaitCursor
            With list
                .Clear()
                .Add(New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY))
                .Add(New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx))
                .Add(New SqlClient.SqlParameter("@ProviderPwdOld", fnReturnWebMD5(txtUserPWDOld.Text)))
                .Add(New SqlClient.SqlParameter("@ProviderPwdNew", fnReturnWebMD5(txtNewPWD1.Text)))
            End With
            ROW = fnGetExecProcDataRow(Me.Text, "USP_Member_UPDATE_FOR_ProviderPwd", list)
            ' A positive Idx from the procedure means success. Any other value means the row
            ' carries an ErrorMessage to show and report instead.
            If ROW("Idx") > 0 Then
                intIdx = ROW("Idx")
                fnSave = True
            Else
                fnMessageBox(MessageType.Error, ROW("ErrorMessage"))
                fnErrorReport(Me.Text, "fnSave오류", ROW(0), ROW("ErrorMessage"))
            End If
        Catch EX As Exception
            ' On an exception, the function returns False, so the dialog stays open.
            fnErrorReport(Me.Text, EX)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    Private Function fnDataVelidate() As Boolean
        fnDataVelidate = True
        If txtNewPWD1.Text.Length > 0 Then
            ' This runs only when a new password was typed, and it compares hashes, not plain
            ' text.
            If strOldPwd <> fnReturnWebMD5(txtUserPWDOld.Text) Then
                fnMessageBox(MessageType.Error, "기존 비밀번호가 일치하지 않습니다.")
                txtNewPWD1.Focus()
                fnDataVelidate = False
                Exit Function
            Else
                ' The confirmation check is skipped when txtNewPWD2 is disabled.
                If txtNewPWD1.Text <> txtNewPWD2.Text And txtNewPWD2.Enabled Then
                    fnMessageBox(MessageType.Error, "비밀번호가 일치하지 않습니다.")
                    txtNewPWD1.Focus()
                    fnDataVelidate = False
                    Exit Function
                End If
            End If
        End If
    End Function

    Sub New(Optional ByVal pIdx As Integer = 0)
        InitializeComponent()
        intIdx = pIdx
        ' A form opened without an index counts as an insert.
        blnInsert = (intIdx = 0)
    End Sub

    Private Sub frmLoad_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Me.blnFormLoadComplete = True
            fnUpdateInfo()
        Catch EX As Exception
            fnErrorReport(Me.Text, EX)
        End Try
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The button is disabled while checking and saving, so a double click cannot send the
        ' update twice. Each path that keeps the dialog open turns it back on.
        btnOK.Enabled = False
        If fnDataVelidate() = False Then
            btnOK.Enabled = True
            Exit Sub
        End If
        If txtNewPWD1.Text.Length > 0 Then
            ' This is built before fnSave, so the log uses the index as it was before the save
            ' replaced it.
            Dim strLogValue As String = intIdx & "/" & txtCompaNo.Text
            If fnSave() = True Then
                fnShowMsg(MessageList.SaveSuccess)
                fnAddWorking(Text, WorkingLogDiv.Update, strLogValue & "")
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
            btnOK.Enabled = True
        Else
            DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Function fnGetIdx() As Integer
        ' After a successful save, this returns the Idx reported by the update procedure.
        Return intIdx
    End Function
End Class
