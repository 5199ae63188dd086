<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainLogin
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.picProfile = New System.Windows.Forms.PictureBox()
        Me.lblUserID = New System.Windows.Forms.Label()
        Me.txtUserID = New System.Windows.Forms.TextBox()
        Me.lblUserPwd = New System.Windows.Forms.Label()
        Me.txtUserPwd = New System.Windows.Forms.TextBox()
        Me.chkSaveID = New System.Windows.Forms.CheckBox()
        Me.chkSavePwd = New System.Windows.Forms.CheckBox()
        Me.chkAutoLogin = New System.Windows.Forms.CheckBox()
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lnkFindPWD = New System.Windows.Forms.LinkLabel()
        Me.lnkUserReg = New System.Windows.Forms.LinkLabel()
        CType(Me.picProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picProfile
        '
        Me.picProfile.Location = New System.Drawing.Point(16, 16)
        Me.picProfile.Name = "picProfile"
        Me.picProfile.Size = New System.Drawing.Size(80, 80)
        Me.picProfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picProfile.TabIndex = 0
        Me.picProfile.TabStop = False
        '
        'lblUserID
        '
        Me.lblUserID.Location = New System.Drawing.Point(112, 20)
        Me.lblUserID.Name = "lblUserID"
        Me.lblUserID.Size = New System.Drawing.Size(64, 20)
        Me.lblUserID.TabIndex = 1
        Me.lblUserID.Text = "아이디"
        Me.lblUserID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUserID
        '
        Me.txtUserID.Location = New System.Drawing.Point(176, 20)
        Me.txtUserID.MaxLength = 50
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(160, 21)
        Me.txtUserID.TabIndex = 2
        '
        'lblUserPwd
        '
        Me.lblUserPwd.Location = New System.Drawing.Point(112, 48)
        Me.lblUserPwd.Name = "lblUserPwd"
        Me.lblUserPwd.Size = New System.Drawing.Size(64, 20)
        Me.lblUserPwd.TabIndex = 3
        Me.lblUserPwd.Text = "비밀번호"
        Me.lblUserPwd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUserPwd
        '
        Me.txtUserPwd.Location = New System.Drawing.Point(176, 48)
        Me.txtUserPwd.MaxLength = 50
        Me.txtUserPwd.Name = "txtUserPwd"
        Me.txtUserPwd.Size = New System.Drawing.Size(160, 21)
        Me.txtUserPwd.TabIndex = 4
        Me.txtUserPwd.UseSystemPasswordChar = True
        '
        'chkSaveID
        '
        Me.chkSaveID.Location = New System.Drawing.Point(112, 80)
        Me.chkSaveID.Name = "chkSaveID"
        Me.chkSaveID.Size = New System.Drawing.Size(92, 20)
        Me.chkSaveID.TabIndex = 7
        Me.chkSaveID.Text = "아이디 저장"
        Me.chkSaveID.UseVisualStyleBackColor = True
        '
        'chkSavePwd
        '
        Me.chkSavePwd.Location = New System.Drawing.Point(204, 80)
        Me.chkSavePwd.Name = "chkSavePwd"
        Me.chkSavePwd.Size = New System.Drawing.Size(104, 20)
        Me.chkSavePwd.TabIndex = 8
        Me.chkSavePwd.Text = "비밀번호 저장"
        Me.chkSavePwd.UseVisualStyleBackColor = True
        '
        'chkAutoLogin
        '
        Me.chkAutoLogin.Location = New System.Drawing.Point(308, 80)
        Me.chkAutoLogin.Name = "chkAutoLogin"
        Me.chkAutoLogin.Size = New System.Drawing.Size(92, 20)
        Me.chkAutoLogin.TabIndex = 9
        Me.chkAutoLogin.Text = "자동 로그인"
        Me.chkAutoLogin.UseVisualStyleBackColor = True
        '
        'btnLogin
        '
        Me.btnLogin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLogin.Location = New System.Drawing.Point(344, 20)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(72, 49)
        Me.btnLogin.TabIndex = 10
        Me.btnLogin.Text = "로그인"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(344, 108)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "닫기"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lnkFindPWD
        '
        Me.lnkFindPWD.Location = New System.Drawing.Point(16, 112)
        Me.lnkFindPWD.Name = "lnkFindPWD"
        Me.lnkFindPWD.Size = New System.Drawing.Size(140, 20)
        Me.lnkFindPWD.TabIndex = 11
        Me.lnkFindPWD.TabStop = True
        Me.lnkFindPWD.Text = "아이디/비밀번호 찾기"
        '
        'lnkUserReg
        '
        Me.lnkUserReg.Location = New System.Drawing.Point(160, 112)
        Me.lnkUserReg.Name = "lnkUserReg"
        Me.lnkUserReg.Size = New System.Drawing.Size(80, 20)
        Me.lnkUserReg.TabIndex = 12
        Me.lnkUserReg.TabStop = True
        Me.lnkUserReg.Text = "회원 가입"
        '
        'frmMainLogin
        '
        Me.AcceptButton = Me.btnLogin
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(432, 144)
        Me.Controls.Add(Me.lnkUserReg)
        Me.Controls.Add(Me.lnkFindPWD)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnLogin)
        Me.Controls.Add(Me.chkAutoLogin)
        Me.Controls.Add(Me.chkSavePwd)
        Me.Controls.Add(Me.chkSaveID)
        Me.Controls.Add(Me.txtUserPwd)
        Me.Controls.Add(Me.lblUserPwd)
        Me.Controls.Add(Me.txtUserID)
        Me.Controls.Add(Me.lblUserID)
        Me.Controls.Add(Me.picProfile)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMainLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "로그인"
        CType(Me.picProfile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picProfile As System.Windows.Forms.PictureBox
    Friend WithEvents lblUserID As System.Windows.Forms.Label
    Friend WithEvents txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents lblUserPwd As System.Windows.Forms.Label
    Friend WithEvents txtUserPwd As System.Windows.Forms.TextBox
    Friend WithEvents chkSaveID As System.Windows.Forms.CheckBox
    Friend WithEvents chkSavePwd As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoLogin As System.Windows.Forms.CheckBox
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lnkFindPWD As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkUserReg As System.Windows.Forms.LinkLabel
End Class
