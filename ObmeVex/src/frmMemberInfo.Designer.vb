<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMemberInfo
    Inherits frm1ShowDialogParent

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMemberInfo))
        Me.pnlUserInfo = New Quariza.VistaFlatPanel()
        Me.txtUserPWDOld = New Quariza.VistaBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtEmail = New Quariza.VistaBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PriviNixPasswordLevel1 = New Quariza.PriviNixPasswordLevel()
        Me.txtNewPWD1 = New Quariza.VistaBox()
        Me.txtCompaNo = New Quariza.VistaBox()
        Me.txtMobile = New Quariza.PriviNixPhoneValue()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCompanyTitle = New Quariza.VistaBox()
        Me.txtAddress1 = New Quariza.VistaBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtCompanyOwner = New Quariza.VistaBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNewPWD2 = New Quariza.VistaBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pnlUserInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(486, 408)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(390, 408)
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'pnlUserInfo
        '
        Me.pnlUserInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.pnlUserInfo.Controls.Add(Me.txtUserPWDOld)
        Me.pnlUserInfo.Controls.Add(Me.Label19)
        Me.pnlUserInfo.Controls.Add(Me.txtEmail)
        Me.pnlUserInfo.Controls.Add(Me.Label2)
        Me.pnlUserInfo.Controls.Add(Me.PriviNixPasswordLevel1)
        Me.pnlUserInfo.Controls.Add(Me.txtCompaNo)
        Me.pnlUserInfo.Controls.Add(Me.txtMobile)
        Me.pnlUserInfo.Controls.Add(Me.Label1)
        Me.pnlUserInfo.Controls.Add(Me.Label3)
        Me.pnlUserInfo.Controls.Add(Me.txtCompanyTitle)
        Me.pnlUserInfo.Controls.Add(Me.txtAddress1)
        Me.pnlUserInfo.Controls.Add(Me.Label31)
        Me.pnlUserInfo.Controls.Add(Me.txtCompanyOwner)
        Me.pnlUserInfo.Controls.Add(Me.Label5)
        Me.pnlUserInfo.Controls.Add(Me.Label4)
        Me.pnlUserInfo.Controls.Add(Me.Label6)
        Me.pnlUserInfo.Controls.Add(Me.txtNewPWD2)
        Me.pnlUserInfo.Controls.Add(Me.txtNewPWD1)
        Me.pnlUserInfo.Controls.Add(Me.Label30)
        Me.pnlUserInfo.Controls.Add(Me.Label10)
        Me.pnlUserInfo.fnColorType = Quariza.VistaFlatPanel.ColorType.VistaBootstrapLavender
        Me.pnlUserInfo.fnSetText = ""
        Me.pnlUserInfo.fnTitleVisibleTF = False
        Me.pnlUserInfo.Location = New System.Drawing.Point(8, 8)
        Me.pnlUserInfo.Name = "pnlUserInfo"
        Me.pnlUserInfo.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.pnlUserInfo.Size = New System.Drawing.Size(568, 392)
        Me.pnlUserInfo.TabIndex = 7
        '
        'txtUserPWDOld
        '
        Me.txtUserPWDOld.fnInputAutoComma = False
        Me.txtUserPWDOld.fnInputDecimalPoint = False
        Me.txtUserPWDOld.fnInputMinus = False
        Me.txtUserPWDOld.fnInputNumber = False
        Me.txtUserPWDOld.fnInputPlus = False
        Me.txtUserPWDOld.fnInputRequire = False
        Me.txtUserPWDOld.fnSetBackColorChange = True
        Me.txtUserPWDOld.fnSetEnterToTabTF = False
        Me.txtUserPWDOld.fnTextDefault = ""
        Me.txtUserPWDOld.Location = New System.Drawing.Point(128, 248)
        Me.txtUserPWDOld.MaxLength = 20
        Me.txtUserPWDOld.Name = "txtUserPWDOld"
        Me.txtUserPWDOld.Size = New System.Drawing.Size(120, 21)
        Me.txtUserPWDOld.TabIndex = 6
        Me.txtUserPWDOld.UseSystemPasswordChar = True
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label19.Location = New System.Drawing.Point(8, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(88, 21)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "사용자 정보"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEmail
        '
        Me.txtEmail.fnInputAutoComma = False
        Me.txtEmail.fnInputDecimalPoint = False
        Me.txtEmail.fnInputMinus = False
        Me.txtEmail.fnInputNumber = False
        Me.txtEmail.fnInputPlus = False
        Me.txtEmail.fnInputRequire = False
        Me.txtEmail.fnSetBackColorChange = True
        Me.txtEmail.fnSetEnterToTabTF = False
        Me.txtEmail.fnTextDefault = ""
        Me.txtEmail.ForeColor = System.Drawing.Color.Black
        Me.txtEmail.Location = New System.Drawing.Point(128, 200)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEmail.MaxLength = 40
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.ReadOnly = True
        Me.txtEmail.Size = New System.Drawing.Size(248, 21)
        Me.txtEmail.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(24, 280)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 21)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "변경 비밀번호"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PriviNixPasswordLevel1
        '
        Me.PriviNixPasswordLevel1.BackColor = System.Drawing.Color.Transparent
        Me.PriviNixPasswordLevel1.Location = New System.Drawing.Point(384, 280)
        Me.PriviNixPasswordLevel1.Name = "PriviNixPasswordLevel1"
        Me.PriviNixPasswordLevel1.SetTextBox = Me.txtNewPWD1
        Me.PriviNixPasswordLevel1.Size = New System.Drawing.Size(160, 21)
        Me.PriviNixPasswordLevel1.TabIndex = 10
        '
        'txtNewPWD1
        '
        Me.txtNewPWD1.fnInputAutoComma = False
        Me.txtNewPWD1.fnInputDecimalPoint = False
        Me.txtNewPWD1.fnInputMinus = False
        Me.txtNewPWD1.fnInputNumber = False
        Me.txtNewPWD1.fnInputPlus = False
        Me.txtNewPWD1.fnInputRequire = False
        Me.txtNewPWD1.fnSetBackColorChange = True
        Me.txtNewPWD1.fnSetEnterToTabTF = False
        Me.txtNewPWD1.fnTextDefault = ""
        Me.txtNewPWD1.Location = New System.Drawing.Point(128, 280)
        Me.txtNewPWD1.MaxLength = 20
        Me.txtNewPWD1.Name = "txtNewPWD1"
        Me.txtNewPWD1.Size = New System.Drawing.Size(120, 21)
        Me.txtNewPWD1.TabIndex = 8
        Me.txtNewPWD1.UseSystemPasswordChar = True
        '
        'txtCompaNo
        '
        Me.txtCompaNo.fnInputAutoComma = False
        Me.txtCompaNo.fnInputDecimalPoint = False
        Me.txtCompaNo.fnInputMinus = False
        Me.txtCompaNo.fnInputNumber = False
        Me.txtCompaNo.fnInputPlus = False
        Me.txtCompaNo.fnInputRequire = False
        Me.txtCompaNo.fnSetBackColorChange = True
        Me.txtCompaNo.fnSetEnterToTabTF = False
        Me.txtCompaNo.fnTextDefault = ""
        Me.txtCompaNo.ForeColor = System.Drawing.Color.Black
        Me.txtCompaNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCompaNo.Location = New System.Drawing.Point(128, 40)
        Me.txtCompaNo.MaxLength = 15
        Me.txtCompaNo.Name = "txtCompaNo"
        Me.txtCompaNo.ReadOnly = True
        Me.txtCompaNo.Size = New System.Drawing.Size(120, 21)
        Me.txtCompaNo.TabIndex = 4
        '
        'txtMobile
        '
        Me.txtMobile.BackColor = System.Drawing.Color.Transparent
        Me.txtMobile.fnBackColor = System.Drawing.Color.White
        Me.txtMobile.fnNumberType = Quariza.PriviNixPhoneValue.InputType.CellPhoneMobileNumber
        Me.txtMobile.fnReadOnly = True
        Me.txtMobile.fnSetEnterToTabTF = False
        Me.txtMobile.fnSetHideMidTF = False
        Me.txtMobile.fnSetNumber = ""
        Me.txtMobile.Location = New System.Drawing.Point(128, 168)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(120, 21)
        Me.txtMobile.TabIndex = 12
        Me.txtMobile.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(24, 248)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 21)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "기존 비밀번호"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(256, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(304, 21)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "정보가 맞지 않을경우 발주 회사로 문의하세요."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCompanyTitle
        '
        Me.txtCompanyTitle.fnInputAutoComma = False
        Me.txtCompanyTitle.fnInputDecimalPoint = False
        Me.txtCompanyTitle.fnInputMinus = False
        Me.txtCompanyTitle.fnInputNumber = False
        Me.txtCompanyTitle.fnInputPlus = False
        Me.txtCompanyTitle.fnInputRequire = False
        Me.txtCompanyTitle.fnSetBackColorChange = True
        Me.txtCompanyTitle.fnSetEnterToTabTF = False
        Me.txtCompanyTitle.fnTextDefault = ""
        Me.txtCompanyTitle.Location = New System.Drawing.Point(128, 72)
        Me.txtCompanyTitle.MaxLength = 20
        Me.txtCompanyTitle.Name = "txtCompanyTitle"
        Me.txtCompanyTitle.Size = New System.Drawing.Size(248, 21)
        Me.txtCompanyTitle.TabIndex = 2
        '
        'txtAddress1
        '
        Me.txtAddress1.fnInputAutoComma = False
        Me.txtAddress1.fnInputDecimalPoint = False
        Me.txtAddress1.fnInputMinus = False
        Me.txtAddress1.fnInputNumber = False
        Me.txtAddress1.fnInputPlus = False
        Me.txtAddress1.fnInputRequire = False
        Me.txtAddress1.fnSetBackColorChange = True
        Me.txtAddress1.fnSetEnterToTabTF = False
        Me.txtAddress1.fnTextDefault = ""
        Me.txtAddress1.Location = New System.Drawing.Point(128, 104)
        Me.txtAddress1.MaxLength = 20
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(248, 21)
        Me.txtAddress1.TabIndex = 2
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(24, 40)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(96, 21)
        Me.Label31.TabIndex = 3
        Me.Label31.Text = "사업자등록번호"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCompanyOwner
        '
        Me.txtCompanyOwner.fnInputAutoComma = False
        Me.txtCompanyOwner.fnInputDecimalPoint = False
        Me.txtCompanyOwner.fnInputMinus = False
        Me.txtCompanyOwner.fnInputNumber = False
        Me.txtCompanyOwner.fnInputPlus = False
        Me.txtCompanyOwner.fnInputRequire = False
        Me.txtCompanyOwner.fnSetBackColorChange = True
        Me.txtCompanyOwner.fnSetEnterToTabTF = False
        Me.txtCompanyOwner.fnTextDefault = ""
        Me.txtCompanyOwner.Location = New System.Drawing.Point(128, 136)
        Me.txtCompanyOwner.MaxLength = 20
        Me.txtCompanyOwner.Name = "txtCompanyOwner"
        Me.txtCompanyOwner.Size = New System.Drawing.Size(120, 21)
        Me.txtCompanyOwner.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(24, 168)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 21)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "휴대폰"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(24, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 21)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "회사명"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(24, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 21)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "주소"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNewPWD2
        '
        Me.txtNewPWD2.fnInputAutoComma = False
        Me.txtNewPWD2.fnInputDecimalPoint = False
        Me.txtNewPWD2.fnInputMinus = False
        Me.txtNewPWD2.fnInputNumber = False
        Me.txtNewPWD2.fnInputPlus = False
        Me.txtNewPWD2.fnInputRequire = False
        Me.txtNewPWD2.fnSetBackColorChange = True
        Me.txtNewPWD2.fnSetEnterToTabTF = False
        Me.txtNewPWD2.fnTextDefault = ""
        Me.txtNewPWD2.Location = New System.Drawing.Point(256, 280)
        Me.txtNewPWD2.MaxLength = 20
        Me.txtNewPWD2.Name = "txtNewPWD2"
        Me.txtNewPWD2.Size = New System.Drawing.Size(120, 21)
        Me.txtNewPWD2.TabIndex = 9
        Me.txtNewPWD2.UseSystemPasswordChar = True
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(24, 136)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(96, 21)
        Me.Label30.TabIndex = 1
        Me.Label30.Text = "대표자"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(24, 200)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 21)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "이메일"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmMemberInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(582, 440)
        Me.Controls.Add(Me.pnlUserInfo)
        Me.Name = "frmMemberInfo"
        Me.Text = "내 정보"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.pnlUserInfo, 0)
        Me.pnlUserInfo.ResumeLayout(False)
        Me.pnlUserInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlUserInfo As Quariza.VistaFlatPanel
    Friend WithEvents txtUserPWDOld As Quariza.VistaBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As Quariza.VistaBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PriviNixPasswordLevel1 As Quariza.PriviNixPasswordLevel
    Friend WithEvents txtNewPWD1 As Quariza.VistaBox
    Friend WithEvents txtCompaNo As Quariza.VistaBox
    Friend WithEvents txtMobile As Quariza.PriviNixPhoneValue
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyOwner As Quariza.VistaBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNewPWD2 As Quariza.VistaBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyTitle As Quariza.VistaBox
    Friend WithEvents txtAddress1 As Quariza.VistaBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
