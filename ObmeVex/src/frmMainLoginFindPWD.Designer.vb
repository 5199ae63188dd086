<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainLoginFindPWD
    Inherits ObmeVex.frm1ShowDialogParent

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainLoginFindPWD))
        Me.VistaPanel7 = New Quariza.VistaFlatPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEmail = New Quariza.PriviNixEmailValue()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnIdFind = New Quariza.PriviNixButtonTop()
        Me.btnPwdFind = New Quariza.PriviNixButtonTop()
        Me.txtUserID = New Quariza.VistaBox()
        Me.txtMobile = New Quariza.PriviNixPhoneValue()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtUserName = New Quariza.VistaBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.VistaPanel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(392, 240)
        Me.btnCancel.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Enabled = False
        Me.btnOK.Location = New System.Drawing.Point(296, 240)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Visible = False
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'VistaPanel7
        '
        Me.VistaPanel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.VistaPanel7.Controls.Add(Me.Label3)
        Me.VistaPanel7.Controls.Add(Me.txtEmail)
        Me.VistaPanel7.Controls.Add(Me.Label1)
        Me.VistaPanel7.Controls.Add(Me.btnIdFind)
        Me.VistaPanel7.Controls.Add(Me.btnPwdFind)
        Me.VistaPanel7.Controls.Add(Me.txtUserID)
        Me.VistaPanel7.Controls.Add(Me.txtMobile)
        Me.VistaPanel7.Controls.Add(Me.Label31)
        Me.VistaPanel7.Controls.Add(Me.txtUserName)
        Me.VistaPanel7.Controls.Add(Me.Label5)
        Me.VistaPanel7.Controls.Add(Me.Label2)
        Me.VistaPanel7.Controls.Add(Me.Label30)
        Me.VistaPanel7.fnColorType = Quariza.VistaFlatPanel.ColorType.표준
        Me.VistaPanel7.fnSetText = "가입시 입력한 정보를 정확히 입력하여 주세요."
        Me.VistaPanel7.fnTitleVisibleTF = True
        Me.VistaPanel7.Location = New System.Drawing.Point(8, 8)
        Me.VistaPanel7.Name = "VistaPanel7"
        Me.VistaPanel7.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.VistaPanel7.Size = New System.Drawing.Size(472, 224)
        Me.VistaPanel7.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(88, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(352, 23)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "*등록된 휴대폰으로 아이디가 전송됩니다."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.Color.Transparent
        Me.txtEmail.fnSetEmailAddress = ""
        Me.txtEmail.fnSetEnterToTabTF = False
        Me.txtEmail.fnSetMailServer = ""
        Me.txtEmail.fnSetUserID = ""
        Me.txtEmail.Location = New System.Drawing.Point(88, 72)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.SetEmailAddress = ""
        Me.txtEmail.SetMailServer = ""
        Me.txtEmail.SetUserID = ""
        Me.txtEmail.Size = New System.Drawing.Size(248, 22)
        Me.txtEmail.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(88, 184)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(352, 23)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "*임시 비밀번호가 발급됩니다. 로그인 후 반드시 변경하세요."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnIdFind
        '
        Me.btnIdFind.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnIdFind.fnSoftButton = False
        Me.btnIdFind.Location = New System.Drawing.Point(224, 103)
        Me.btnIdFind.Name = "btnIdFind"
        Me.btnIdFind.SetImageXGap = 0
        Me.btnIdFind.SetImageYGap = 0
        Me.btnIdFind.SetXGap = 0
        Me.btnIdFind.SetYGap = 0
        Me.btnIdFind.Size = New System.Drawing.Size(112, 24)
        Me.btnIdFind.TabIndex = 6
        Me.btnIdFind.Text = "아이디 찾기"
        Me.btnIdFind.UseVisualStyleBackColor = False
        '
        'btnPwdFind
        '
        Me.btnPwdFind.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnPwdFind.fnSoftButton = False
        Me.btnPwdFind.Location = New System.Drawing.Point(224, 159)
        Me.btnPwdFind.Name = "btnPwdFind"
        Me.btnPwdFind.SetImageXGap = 0
        Me.btnPwdFind.SetImageYGap = 0
        Me.btnPwdFind.SetXGap = 0
        Me.btnPwdFind.SetYGap = 0
        Me.btnPwdFind.Size = New System.Drawing.Size(112, 24)
        Me.btnPwdFind.TabIndex = 10
        Me.btnPwdFind.Text = "비밀번호 발급"
        Me.btnPwdFind.UseVisualStyleBackColor = False
        '
        'txtUserID
        '
        Me.txtUserID.fnInputAutoComma = False
        Me.txtUserID.fnInputDecimalPoint = False
        Me.txtUserID.fnInputMinus = False
        Me.txtUserID.fnInputNumber = False
        Me.txtUserID.fnInputPlus = False
        Me.txtUserID.fnInputRequire = False
        Me.txtUserID.fnSetBackColorChange = True
        Me.txtUserID.fnSetEnterToTabTF = False
        Me.txtUserID.fnTextDefault = ""
        Me.txtUserID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUserID.Location = New System.Drawing.Point(88, 161)
        Me.txtUserID.MaxLength = 15
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(128, 21)
        Me.txtUserID.TabIndex = 9
        '
        'txtMobile
        '
        Me.txtMobile.BackColor = System.Drawing.Color.Transparent
        Me.txtMobile.fnBackColor = System.Drawing.Color.White
        Me.txtMobile.fnNumberType = Quariza.PriviNixPhoneValue.InputType.숫자
        Me.txtMobile.fnReadOnly = False
        Me.txtMobile.fnSetEnterToTabTF = False
        Me.txtMobile.fnSetNumber = ""
        Me.txtMobile.Location = New System.Drawing.Point(88, 104)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(128, 23)
        Me.txtMobile.TabIndex = 5
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(8, 160)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(72, 23)
        Me.Label31.TabIndex = 8
        Me.Label31.Text = "아이디"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserName
        '
        Me.txtUserName.fnInputAutoComma = False
        Me.txtUserName.fnInputDecimalPoint = False
        Me.txtUserName.fnInputMinus = False
        Me.txtUserName.fnInputNumber = False
        Me.txtUserName.fnInputPlus = False
        Me.txtUserName.fnInputRequire = False
        Me.txtUserName.fnSetBackColorChange = True
        Me.txtUserName.fnSetEnterToTabTF = False
        Me.txtUserName.fnTextDefault = ""
        Me.txtUserName.Location = New System.Drawing.Point(88, 41)
        Me.txtUserName.MaxLength = 10
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(128, 21)
        Me.txtUserName.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(8, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 23)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "휴대폰"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(8, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "이메일"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(8, 40)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(72, 23)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "이름"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmMainLoginFindPWD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(488, 272)
        Me.Controls.Add(Me.VistaPanel7)
        Me.Name = "frmMainLoginFindPWD"
        Me.Text = "아이디/비밀번호 찾기"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.VistaPanel7, 0)
        Me.VistaPanel7.ResumeLayout(False)
        Me.VistaPanel7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VistaPanel7 As Quariza.VistaFlatPanel
    Friend WithEvents txtEmail As Quariza.PriviNixEmailValue
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnIdFind As Quariza.PriviNixButtonTop
    Public WithEvents btnPwdFind As Quariza.PriviNixButtonTop
    Friend WithEvents txtUserID As Quariza.VistaBox
    Friend WithEvents txtMobile As Quariza.PriviNixPhoneValue
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtUserName As Quariza.VistaBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
