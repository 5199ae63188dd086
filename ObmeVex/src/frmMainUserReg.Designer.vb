<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainUserReg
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

    'Windows Form 디자이너를 사용하여 수정할 수 있습니다.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainUserReg))
        Me.VistaFlatPanel1 = New Quariza.VistaFlatPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAddress = New Quariza.VistaBox()
        Me.btnSchoolSearch = New Quariza.PriviNixButtonTop()
        Me.txtUserID = New Quariza.VistaBox()
        Me.btnIdCheck = New Quariza.PriviNixButtonTop()
        Me.btnPhone = New Quariza.PriviNixButtonTop()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtMobile = New Quariza.PriviNixPhoneValue()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtEmail = New Quariza.VistaBox()
        Me.txtUserName = New Quariza.VistaBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNewPWD1 = New Quariza.VistaBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PriviNixPasswordLevel1 = New Quariza.PriviNixPasswordLevel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtNewPWD2 = New Quariza.VistaBox()
        Me.cboAddressIdx = New Quariza.PriviNixAddressIdx()
        Me.txtCompanyTitle = New Quariza.VistaBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.VistaFlatPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(656, 336)
        Me.btnCancel.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(560, 336)
        Me.btnOK.TabIndex = 1
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'VistaFlatPanel1
        '
        Me.VistaFlatPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.VistaFlatPanel1.Controls.Add(Me.Label2)
        Me.VistaFlatPanel1.Controls.Add(Me.txtAddress)
        Me.VistaFlatPanel1.Controls.Add(Me.btnSchoolSearch)
        Me.VistaFlatPanel1.Controls.Add(Me.txtUserID)
        Me.VistaFlatPanel1.Controls.Add(Me.btnIdCheck)
        Me.VistaFlatPanel1.Controls.Add(Me.btnPhone)
        Me.VistaFlatPanel1.Controls.Add(Me.Label19)
        Me.VistaFlatPanel1.Controls.Add(Me.txtMobile)
        Me.VistaFlatPanel1.Controls.Add(Me.Label1)
        Me.VistaFlatPanel1.Controls.Add(Me.Label31)
        Me.VistaFlatPanel1.Controls.Add(Me.txtEmail)
        Me.VistaFlatPanel1.Controls.Add(Me.txtUserName)
        Me.VistaFlatPanel1.Controls.Add(Me.Label5)
        Me.VistaFlatPanel1.Controls.Add(Me.txtNewPWD1)
        Me.VistaFlatPanel1.Controls.Add(Me.Label30)
        Me.VistaFlatPanel1.Controls.Add(Me.Label10)
        Me.VistaFlatPanel1.Controls.Add(Me.PriviNixPasswordLevel1)
        Me.VistaFlatPanel1.Controls.Add(Me.Label6)
        Me.VistaFlatPanel1.Controls.Add(Me.Label4)
        Me.VistaFlatPanel1.Controls.Add(Me.Label8)
        Me.VistaFlatPanel1.Controls.Add(Me.txtNewPWD2)
        Me.VistaFlatPanel1.Controls.Add(Me.cboAddressIdx)
        Me.VistaFlatPanel1.Controls.Add(Me.txtCompanyTitle)
        Me.VistaFlatPanel1.Controls.Add(Me.Label13)
        Me.VistaFlatPanel1.Controls.Add(Me.Label12)
        Me.VistaFlatPanel1.Controls.Add(Me.Label18)
        Me.VistaFlatPanel1.fnColorType = Quariza.VistaFlatPanel.ColorType.Background
        Me.VistaFlatPanel1.fnSetText = ""
        Me.VistaFlatPanel1.fnTitleVisibleTF = False
        Me.VistaFlatPanel1.Location = New System.Drawing.Point(8, 8)
        Me.VistaFlatPanel1.Name = "VistaFlatPanel1"
        Me.VistaFlatPanel1.Size = New System.Drawing.Size(736, 320)
        Me.VistaFlatPanel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(352, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(368, 21)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "*6~15자의 영문 소문자와 숫자만 사용 가능합니다."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Visible = False
        '
        'txtAddress
        '
        Me.txtAddress.BackColor = System.Drawing.Color.White
        Me.txtAddress.fnInputAutoComma = False
        Me.txtAddress.fnInputDecimalPoint = False
        Me.txtAddress.fnInputMinus = False
        Me.txtAddress.fnInputNumber = False
        Me.txtAddress.fnInputPlus = False
        Me.txtAddress.fnInputRequire = False
        Me.txtAddress.fnSetBackColorChange = True
        Me.txtAddress.fnSetEnterToTabTF = False
        Me.txtAddress.fnTextDefault = ""
        Me.txtAddress.ForeColor = System.Drawing.Color.Black
        Me.txtAddress.Location = New System.Drawing.Point(96, 72)
        Me.txtAddress.MaxLength = 40
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.ReadOnly = True
        Me.txtAddress.Size = New System.Drawing.Size(248, 21)
        Me.txtAddress.TabIndex = 6
        '
        'btnSchoolSearch
        '
        Me.btnSchoolSearch.fnSoftButton = False
        Me.btnSchoolSearch.Location = New System.Drawing.Point(352, 39)
        Me.btnSchoolSearch.Name = "btnSchoolSearch"
        Me.btnSchoolSearch.SetImageXGap = 0
        Me.btnSchoolSearch.SetImageYGap = 0
        Me.btnSchoolSearch.SetXGap = 0
        Me.btnSchoolSearch.SetYGap = 0
        Me.btnSchoolSearch.Size = New System.Drawing.Size(120, 23)
        Me.btnSchoolSearch.TabIndex = 3
        Me.btnSchoolSearch.Text = "학교 검색"
        Me.btnSchoolSearch.UseVisualStyleBackColor = True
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
        Me.txtUserID.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtUserID.Location = New System.Drawing.Point(96, 184)
        Me.txtUserID.MaxLength = 15
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(120, 21)
        Me.txtUserID.TabIndex = 12
        '
        'btnIdCheck
        '
        Me.btnIdCheck.fnSoftButton = False
        Me.btnIdCheck.Location = New System.Drawing.Point(224, 183)
        Me.btnIdCheck.Name = "btnIdCheck"
        Me.btnIdCheck.SetImageXGap = 0
        Me.btnIdCheck.SetImageYGap = 0
        Me.btnIdCheck.SetXGap = 0
        Me.btnIdCheck.SetYGap = 0
        Me.btnIdCheck.Size = New System.Drawing.Size(120, 23)
        Me.btnIdCheck.TabIndex = 13
        Me.btnIdCheck.Text = "중복 확인"
        Me.btnIdCheck.UseVisualStyleBackColor = True
        '
        'btnPhone
        '
        Me.btnPhone.fnSoftButton = False
        Me.btnPhone.Location = New System.Drawing.Point(224, 246)
        Me.btnPhone.Name = "btnPhone"
        Me.btnPhone.SetImageXGap = 0
        Me.btnPhone.SetImageYGap = 0
        Me.btnPhone.SetXGap = 0
        Me.btnPhone.SetYGap = 0
        Me.btnPhone.Size = New System.Drawing.Size(120, 24)
        Me.btnPhone.TabIndex = 21
        Me.btnPhone.Text = "휴대폰 인증"
        Me.btnPhone.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label19.Location = New System.Drawing.Point(8, 120)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(88, 21)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "영양사 정보"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMobile
        '
        Me.txtMobile.BackColor = System.Drawing.Color.Transparent
        Me.txtMobile.fnBackColor = System.Drawing.Color.White
        Me.txtMobile.fnNumberType = Quariza.PriviNixPhoneValue.InputType.Number
        Me.txtMobile.fnReadOnly = True
        Me.txtMobile.fnSetEnterToTabTF = False
        Me.txtMobile.fnSetHideMidTF = False
        Me.txtMobile.fnSetNumber = ""
        Me.txtMobile.Location = New System.Drawing.Point(96, 247)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(120, 23)
        Me.txtMobile.TabIndex = 20
        Me.txtMobile.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(8, 216)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 21)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "비밀번호"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(8, 184)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(80, 21)
        Me.Label31.TabIndex = 11
        Me.Label31.Text = "아이디"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.txtEmail.Location = New System.Drawing.Point(96, 280)
        Me.txtEmail.MaxLength = 40
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(248, 21)
        Me.txtEmail.TabIndex = 24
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
        Me.txtUserName.Location = New System.Drawing.Point(96, 152)
        Me.txtUserName.MaxLength = 20
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(120, 21)
        Me.txtUserName.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(8, 248)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 21)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "휴대폰"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.txtNewPWD1.Location = New System.Drawing.Point(96, 216)
        Me.txtNewPWD1.MaxLength = 20
        Me.txtNewPWD1.Name = "txtNewPWD1"
        Me.txtNewPWD1.Size = New System.Drawing.Size(120, 21)
        Me.txtNewPWD1.TabIndex = 16
        Me.txtNewPWD1.UseSystemPasswordChar = True
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(8, 152)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(80, 21)
        Me.Label30.TabIndex = 9
        Me.Label30.Text = "이름"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(8, 280)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 21)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "이메일"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PriviNixPasswordLevel1
        '
        Me.PriviNixPasswordLevel1.BackColor = System.Drawing.Color.Transparent
        Me.PriviNixPasswordLevel1.Location = New System.Drawing.Point(352, 216)
        Me.PriviNixPasswordLevel1.Name = "PriviNixPasswordLevel1"
        Me.PriviNixPasswordLevel1.SetTextBox = Me.txtNewPWD1
        Me.PriviNixPasswordLevel1.Size = New System.Drawing.Size(160, 21)
        Me.PriviNixPasswordLevel1.TabIndex = 18
        Me.PriviNixPasswordLevel1.TabStop = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label6.Location = New System.Drawing.Point(352, 248)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(368, 21)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "*비밀번호 분실시 휴대폰번호로 초기화된 번호가 발송됩니다."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label4.Location = New System.Drawing.Point(352, 280)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(368, 21)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "*비밀번호 분실시 개인정보 확인용으로 활용됩니다."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label8.Location = New System.Drawing.Point(352, 184)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(368, 21)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "*6~15자의 영문 소문자와 숫자만 사용 가능합니다."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.txtNewPWD2.Location = New System.Drawing.Point(224, 216)
        Me.txtNewPWD2.MaxLength = 20
        Me.txtNewPWD2.Name = "txtNewPWD2"
        Me.txtNewPWD2.Size = New System.Drawing.Size(120, 21)
        Me.txtNewPWD2.TabIndex = 17
        Me.txtNewPWD2.UseSystemPasswordChar = True
        '
        'cboAddressIdx
        '
        Me.cboAddressIdx.BackColor = System.Drawing.Color.Transparent
        Me.cboAddressIdx.Enabled = False
        Me.cboAddressIdx.fnSetAddress1 = ""
        Me.cboAddressIdx.fnSetAddress1AllTF = False
        Me.cboAddressIdx.fnSetAddress2 = ""
        Me.cboAddressIdx.fnSetAddress2AllTF = False
        Me.cboAddressIdx.fnSetAddressIdx = -1
        Me.cboAddressIdx.Location = New System.Drawing.Point(96, 72)
        Me.cboAddressIdx.Name = "cboAddressIdx"
        Me.cboAddressIdx.Size = New System.Drawing.Size(248, 21)
        Me.cboAddressIdx.TabIndex = 4
        Me.cboAddressIdx.TabStop = False
        '
        'txtCompanyTitle
        '
        Me.txtCompanyTitle.BackColor = System.Drawing.Color.White
        Me.txtCompanyTitle.fnInputAutoComma = False
        Me.txtCompanyTitle.fnInputDecimalPoint = False
        Me.txtCompanyTitle.fnInputMinus = False
        Me.txtCompanyTitle.fnInputNumber = False
        Me.txtCompanyTitle.fnInputPlus = False
        Me.txtCompanyTitle.fnInputRequire = False
        Me.txtCompanyTitle.fnSetBackColorChange = True
        Me.txtCompanyTitle.fnSetEnterToTabTF = False
        Me.txtCompanyTitle.fnTextDefault = ""
        Me.txtCompanyTitle.ForeColor = System.Drawing.Color.Black
        Me.txtCompanyTitle.Location = New System.Drawing.Point(96, 40)
        Me.txtCompanyTitle.MaxLength = 40
        Me.txtCompanyTitle.Name = "txtCompanyTitle"
        Me.txtCompanyTitle.ReadOnly = True
        Me.txtCompanyTitle.Size = New System.Drawing.Size(248, 21)
        Me.txtCompanyTitle.TabIndex = 2
        Me.txtCompanyTitle.TabStop = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(8, 72)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 21)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "소재지"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(8, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 21)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "학교명"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label18.Location = New System.Drawing.Point(8, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(88, 21)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "학교 정보"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmMainUserReg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(752, 368)
        Me.Controls.Add(Me.VistaFlatPanel1)
        Me.Name = "frmMainUserReg"
        Me.Text = "두탑Order 회원 가입"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.VistaFlatPanel1, 0)
        Me.VistaFlatPanel1.ResumeLayout(False)
        Me.VistaFlatPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VistaFlatPanel1 As Quariza.VistaFlatPanel
    Friend WithEvents txtUserID As Quariza.VistaBox
    Public WithEvents btnIdCheck As Quariza.PriviNixButtonTop
    Public WithEvents btnPhone As Quariza.PriviNixButtonTop
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtMobile As Quariza.PriviNixPhoneValue
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As Quariza.VistaBox
    Friend WithEvents txtUserName As Quariza.VistaBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNewPWD1 As Quariza.VistaBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PriviNixPasswordLevel1 As Quariza.PriviNixPasswordLevel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNewPWD2 As Quariza.VistaBox
    Friend WithEvents cboAddressIdx As Quariza.PriviNixAddressIdx
    Friend WithEvents txtCompanyTitle As Quariza.VistaBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents btnSchoolSearch As Quariza.PriviNixButtonTop
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAddress As Quariza.VistaBox
End Class
