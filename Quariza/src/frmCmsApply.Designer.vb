<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCmsApply
    Inherits Quariza.frm0ParentsShowDialog

    'Form은 dispose를 재정의하여 구성 요소 목록을 정리합니다.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCmsApply))
        Me.VistaFlatPanel1 = New Quariza.VistaFlatPanel()
        Me.btnPhone = New Quariza.PriviNixButtonTop()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.rdoPrivateDiv = New System.Windows.Forms.Panel()
        Me.rdoPrivateDiv_B = New System.Windows.Forms.RadioButton()
        Me.rdoPrivateDiv_A = New System.Windows.Forms.RadioButton()
        Me.txtBizNum = New Quariza.VistaBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtBirth = New Quariza.VistaBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAccountNumber = New Quariza.VistaBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBankOwner = New Quariza.VistaBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboBankName = New Quariza.VistaCombo()
        Me.txtCmsMobile = New Quariza.VistaBox()
        Me.txtCmsUser = New Quariza.VistaBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCompanyTitle = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ClDottedLine1 = New Quariza.clDottedLine()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboCmsDay = New Quariza.VistaCombo()
        Me.VistaBox1 = New Quariza.VistaBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.VistaFlatPanel1.SuspendLayout()
        Me.rdoPrivateDiv.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(360, 512)
        Me.btnOk.TabIndex = 2
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(456, 512)
        Me.btnCancel.TabIndex = 3
        '
        'VistaFlatPanel1
        '
        Me.VistaFlatPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.VistaFlatPanel1.Controls.Add(Me.Label13)
        Me.VistaFlatPanel1.Controls.Add(Me.VistaBox1)
        Me.VistaFlatPanel1.Controls.Add(Me.cboCmsDay)
        Me.VistaFlatPanel1.Controls.Add(Me.Label12)
        Me.VistaFlatPanel1.Controls.Add(Me.Label11)
        Me.VistaFlatPanel1.Controls.Add(Me.btnPhone)
        Me.VistaFlatPanel1.Controls.Add(Me.Label29)
        Me.VistaFlatPanel1.Controls.Add(Me.rdoPrivateDiv)
        Me.VistaFlatPanel1.Controls.Add(Me.txtBizNum)
        Me.VistaFlatPanel1.Controls.Add(Me.Label8)
        Me.VistaFlatPanel1.Controls.Add(Me.txtBirth)
        Me.VistaFlatPanel1.Controls.Add(Me.Label5)
        Me.VistaFlatPanel1.Controls.Add(Me.txtAccountNumber)
        Me.VistaFlatPanel1.Controls.Add(Me.Label4)
        Me.VistaFlatPanel1.Controls.Add(Me.txtBankOwner)
        Me.VistaFlatPanel1.Controls.Add(Me.Label2)
        Me.VistaFlatPanel1.Controls.Add(Me.cboBankName)
        Me.VistaFlatPanel1.Controls.Add(Me.txtCmsMobile)
        Me.VistaFlatPanel1.Controls.Add(Me.txtCmsUser)
        Me.VistaFlatPanel1.Controls.Add(Me.Label1)
        Me.VistaFlatPanel1.Controls.Add(Me.Label9)
        Me.VistaFlatPanel1.Controls.Add(Me.Label6)
        Me.VistaFlatPanel1.Controls.Add(Me.Label3)
        Me.VistaFlatPanel1.Controls.Add(Me.txtCompanyTitle)
        Me.VistaFlatPanel1.Controls.Add(Me.Label7)
        Me.VistaFlatPanel1.Controls.Add(Me.ClDottedLine1)
        Me.VistaFlatPanel1.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.VistaFlatPanel1.fnSetText = "자동이체신청"
        Me.VistaFlatPanel1.fnTitleVisibleTF = True
        Me.VistaFlatPanel1.Location = New System.Drawing.Point(8, 8)
        Me.VistaFlatPanel1.Name = "VistaFlatPanel1"
        Me.VistaFlatPanel1.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.VistaFlatPanel1.Size = New System.Drawing.Size(536, 448)
        Me.VistaFlatPanel1.TabIndex = 0
        '
        'btnPhone
        '
        Me.btnPhone.fnSoftButton = False
        Me.btnPhone.Location = New System.Drawing.Point(264, 95)
        Me.btnPhone.Name = "btnPhone"
        Me.btnPhone.SetImageXGap = 0
        Me.btnPhone.SetImageYGap = 0
        Me.btnPhone.SetXGap = 0
        Me.btnPhone.SetYGap = 0
        Me.btnPhone.Size = New System.Drawing.Size(120, 24)
        Me.btnPhone.TabIndex = 6
        Me.btnPhone.Text = "휴대폰 인증"
        Me.btnPhone.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Teal
        Me.Label29.Location = New System.Drawing.Point(104, 408)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(424, 21)
        Me.Label29.TabIndex = 25
        Me.Label29.Text = "개인은 생년월일 6자리, 법인은 사업자번호 10자리를 입력하세요."
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdoPrivateDiv
        '
        Me.rdoPrivateDiv.BackColor = System.Drawing.Color.Transparent
        Me.rdoPrivateDiv.Controls.Add(Me.rdoPrivateDiv_B)
        Me.rdoPrivateDiv.Controls.Add(Me.rdoPrivateDiv_A)
        Me.rdoPrivateDiv.ForeColor = System.Drawing.Color.Black
        Me.rdoPrivateDiv.Location = New System.Drawing.Point(264, 313)
        Me.rdoPrivateDiv.Name = "rdoPrivateDiv"
        Me.rdoPrivateDiv.Size = New System.Drawing.Size(176, 21)
        Me.rdoPrivateDiv.TabIndex = 20
        '
        'rdoPrivateDiv_B
        '
        Me.rdoPrivateDiv_B.AutoSize = True
        Me.rdoPrivateDiv_B.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoPrivateDiv_B.ForeColor = System.Drawing.Color.Black
        Me.rdoPrivateDiv_B.Location = New System.Drawing.Point(63, 0)
        Me.rdoPrivateDiv_B.Name = "rdoPrivateDiv_B"
        Me.rdoPrivateDiv_B.Padding = New System.Windows.Forms.Padding(0, 0, 16, 0)
        Me.rdoPrivateDiv_B.Size = New System.Drawing.Size(63, 21)
        Me.rdoPrivateDiv_B.TabIndex = 1
        Me.rdoPrivateDiv_B.Text = "법인"
        Me.rdoPrivateDiv_B.UseVisualStyleBackColor = True
        '
        'rdoPrivateDiv_A
        '
        Me.rdoPrivateDiv_A.AutoSize = True
        Me.rdoPrivateDiv_A.Checked = True
        Me.rdoPrivateDiv_A.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoPrivateDiv_A.ForeColor = System.Drawing.Color.Black
        Me.rdoPrivateDiv_A.Location = New System.Drawing.Point(0, 0)
        Me.rdoPrivateDiv_A.Name = "rdoPrivateDiv_A"
        Me.rdoPrivateDiv_A.Padding = New System.Windows.Forms.Padding(0, 0, 16, 0)
        Me.rdoPrivateDiv_A.Size = New System.Drawing.Size(63, 21)
        Me.rdoPrivateDiv_A.TabIndex = 0
        Me.rdoPrivateDiv_A.TabStop = True
        Me.rdoPrivateDiv_A.Text = "개인"
        Me.rdoPrivateDiv_A.UseVisualStyleBackColor = True
        '
        'txtBizNum
        '
        Me.txtBizNum.BackColor = System.Drawing.Color.White
        Me.txtBizNum.Enabled = False
        Me.txtBizNum.fnInputAutoComma = False
        Me.txtBizNum.fnInputDecimalPoint = False
        Me.txtBizNum.fnInputMinus = True
        Me.txtBizNum.fnInputNumber = True
        Me.txtBizNum.fnInputPlus = False
        Me.txtBizNum.fnInputRequire = False
        Me.txtBizNum.fnSetBackColorChange = True
        Me.txtBizNum.fnSetEnterToTabTF = False
        Me.txtBizNum.fnTextDefault = ""
        Me.txtBizNum.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtBizNum.ForeColor = System.Drawing.Color.Black
        Me.txtBizNum.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBizNum.Location = New System.Drawing.Point(104, 377)
        Me.txtBizNum.MaxLength = 10
        Me.txtBizNum.Name = "txtBizNum"
        Me.txtBizNum.Size = New System.Drawing.Size(152, 21)
        Me.txtBizNum.TabIndex = 24
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(8, 376)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 23)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "사업자번호"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBirth
        '
        Me.txtBirth.BackColor = System.Drawing.Color.White
        Me.txtBirth.fnInputAutoComma = False
        Me.txtBirth.fnInputDecimalPoint = False
        Me.txtBirth.fnInputMinus = True
        Me.txtBirth.fnInputNumber = True
        Me.txtBirth.fnInputPlus = False
        Me.txtBirth.fnInputRequire = False
        Me.txtBirth.fnSetBackColorChange = True
        Me.txtBirth.fnSetEnterToTabTF = False
        Me.txtBirth.fnTextDefault = ""
        Me.txtBirth.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtBirth.ForeColor = System.Drawing.Color.Black
        Me.txtBirth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBirth.Location = New System.Drawing.Point(104, 345)
        Me.txtBirth.MaxLength = 6
        Me.txtBirth.Name = "txtBirth"
        Me.txtBirth.Size = New System.Drawing.Size(152, 21)
        Me.txtBirth.TabIndex = 22
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(8, 344)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 23)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "생년월일"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.BackColor = System.Drawing.Color.White
        Me.txtAccountNumber.fnInputAutoComma = False
        Me.txtAccountNumber.fnInputDecimalPoint = False
        Me.txtAccountNumber.fnInputMinus = True
        Me.txtAccountNumber.fnInputNumber = True
        Me.txtAccountNumber.fnInputPlus = False
        Me.txtAccountNumber.fnInputRequire = False
        Me.txtAccountNumber.fnSetBackColorChange = True
        Me.txtAccountNumber.fnSetEnterToTabTF = False
        Me.txtAccountNumber.fnTextDefault = ""
        Me.txtAccountNumber.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtAccountNumber.ForeColor = System.Drawing.Color.Black
        Me.txtAccountNumber.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAccountNumber.Location = New System.Drawing.Point(104, 281)
        Me.txtAccountNumber.MaxLength = 20
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.Size = New System.Drawing.Size(152, 21)
        Me.txtAccountNumber.TabIndex = 17
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(8, 280)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 23)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "계좌번호"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBankOwner
        '
        Me.txtBankOwner.BackColor = System.Drawing.Color.White
        Me.txtBankOwner.fnInputAutoComma = False
        Me.txtBankOwner.fnInputDecimalPoint = False
        Me.txtBankOwner.fnInputMinus = False
        Me.txtBankOwner.fnInputNumber = False
        Me.txtBankOwner.fnInputPlus = False
        Me.txtBankOwner.fnInputRequire = False
        Me.txtBankOwner.fnSetBackColorChange = True
        Me.txtBankOwner.fnSetEnterToTabTF = False
        Me.txtBankOwner.fnTextDefault = ""
        Me.txtBankOwner.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtBankOwner.ForeColor = System.Drawing.Color.Black
        Me.txtBankOwner.Location = New System.Drawing.Point(104, 313)
        Me.txtBankOwner.MaxLength = 20
        Me.txtBankOwner.Name = "txtBankOwner"
        Me.txtBankOwner.Size = New System.Drawing.Size(152, 21)
        Me.txtBankOwner.TabIndex = 19
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 312)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "예금주"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboBankName
        '
        Me.cboBankName.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboBankName.DropDownHeight = 320
        Me.cboBankName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBankName.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboBankName.FormattingEnabled = True
        Me.cboBankName.IntegralHeight = False
        Me.cboBankName.ItemHeight = 15
        Me.cboBankName.Location = New System.Drawing.Point(104, 249)
        Me.cboBankName.Name = "cboBankName"
        Me.cboBankName.Size = New System.Drawing.Size(152, 21)
        Me.cboBankName.TabIndex = 15
        '
        'txtCmsMobile
        '
        Me.txtCmsMobile.BackColor = System.Drawing.Color.White
        Me.txtCmsMobile.fnInputAutoComma = False
        Me.txtCmsMobile.fnInputDecimalPoint = False
        Me.txtCmsMobile.fnInputMinus = False
        Me.txtCmsMobile.fnInputNumber = False
        Me.txtCmsMobile.fnInputPlus = False
        Me.txtCmsMobile.fnInputRequire = False
        Me.txtCmsMobile.fnSetBackColorChange = True
        Me.txtCmsMobile.fnSetEnterToTabTF = False
        Me.txtCmsMobile.fnTextDefault = ""
        Me.txtCmsMobile.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtCmsMobile.ForeColor = System.Drawing.Color.Black
        Me.txtCmsMobile.Location = New System.Drawing.Point(104, 97)
        Me.txtCmsMobile.MaxLength = 100
        Me.txtCmsMobile.Name = "txtCmsMobile"
        Me.txtCmsMobile.ReadOnly = True
        Me.txtCmsMobile.Size = New System.Drawing.Size(152, 21)
        Me.txtCmsMobile.TabIndex = 5
        '
        'txtCmsUser
        '
        Me.txtCmsUser.BackColor = System.Drawing.Color.White
        Me.txtCmsUser.fnInputAutoComma = False
        Me.txtCmsUser.fnInputDecimalPoint = False
        Me.txtCmsUser.fnInputMinus = False
        Me.txtCmsUser.fnInputNumber = False
        Me.txtCmsUser.fnInputPlus = False
        Me.txtCmsUser.fnInputRequire = False
        Me.txtCmsUser.fnSetBackColorChange = True
        Me.txtCmsUser.fnSetEnterToTabTF = False
        Me.txtCmsUser.fnTextDefault = ""
        Me.txtCmsUser.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtCmsUser.ForeColor = System.Drawing.Color.Black
        Me.txtCmsUser.Location = New System.Drawing.Point(104, 65)
        Me.txtCmsUser.MaxLength = 100
        Me.txtCmsUser.Name = "txtCmsUser"
        Me.txtCmsUser.Size = New System.Drawing.Size(152, 21)
        Me.txtCmsUser.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 23)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "신청자"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(8, 248)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 23)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "은행"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(8, 216)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 23)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "계좌정보"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(8, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "연락처"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCompanyTitle
        '
        Me.txtCompanyTitle.BackColor = System.Drawing.Color.Transparent
        Me.txtCompanyTitle.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtCompanyTitle.ForeColor = System.Drawing.Color.Black
        Me.txtCompanyTitle.Location = New System.Drawing.Point(104, 32)
        Me.txtCompanyTitle.Name = "txtCompanyTitle"
        Me.txtCompanyTitle.Size = New System.Drawing.Size(264, 23)
        Me.txtCompanyTitle.TabIndex = 1
        Me.txtCompanyTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(8, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 23)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "회사명"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ClDottedLine1
        '
        Me.ClDottedLine1.BackColor = System.Drawing.Color.Transparent
        Me.ClDottedLine1.BackgroundImage = CType(resources.GetObject("ClDottedLine1.BackgroundImage"), System.Drawing.Image)
        Me.ClDottedLine1.Location = New System.Drawing.Point(8, 192)
        Me.ClDottedLine1.Name = "ClDottedLine1"
        Me.ClDottedLine1.Size = New System.Drawing.Size(520, 9)
        Me.ClDottedLine1.TabIndex = 12
        Me.ClDottedLine1.TabStop = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label10.Location = New System.Drawing.Point(8, 464)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(536, 40)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "전산으로 자동이체신청시 신청자 연락처로 전송되는 ARS 안내 전화 또는 SMS 메시지를 받고, 동의를 해주셔야 정상 등록이" &
    " 완료됩니다."
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(8, 128)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 23)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "금액"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(8, 160)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 23)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "출금일"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboCmsDay
        '
        Me.cboCmsDay.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboCmsDay.DropDownHeight = 320
        Me.cboCmsDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCmsDay.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboCmsDay.FormattingEnabled = True
        Me.cboCmsDay.IntegralHeight = False
        Me.cboCmsDay.ItemHeight = 15
        Me.cboCmsDay.Location = New System.Drawing.Point(104, 161)
        Me.cboCmsDay.Name = "cboCmsDay"
        Me.cboCmsDay.Size = New System.Drawing.Size(152, 21)
        Me.cboCmsDay.TabIndex = 10
        '
        'VistaBox1
        '
        Me.VistaBox1.BackColor = System.Drawing.Color.White
        Me.VistaBox1.Enabled = False
        Me.VistaBox1.fnInputAutoComma = False
        Me.VistaBox1.fnInputDecimalPoint = False
        Me.VistaBox1.fnInputMinus = False
        Me.VistaBox1.fnInputNumber = False
        Me.VistaBox1.fnInputPlus = False
        Me.VistaBox1.fnInputRequire = False
        Me.VistaBox1.fnSetBackColorChange = True
        Me.VistaBox1.fnSetEnterToTabTF = False
        Me.VistaBox1.fnTextDefault = ""
        Me.VistaBox1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.VistaBox1.ForeColor = System.Drawing.Color.Black
        Me.VistaBox1.Location = New System.Drawing.Point(104, 129)
        Me.VistaBox1.MaxLength = 100
        Me.VistaBox1.Name = "VistaBox1"
        Me.VistaBox1.Size = New System.Drawing.Size(152, 21)
        Me.VistaBox1.TabIndex = 8
        Me.VistaBox1.TabStop = False
        Me.VistaBox1.Text = "이용료에 따름"
        Me.VistaBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Teal
        Me.Label13.Location = New System.Drawing.Point(264, 161)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(208, 21)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "(미납 또는 출금 실패시 재출금)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmCmsApply
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(552, 544)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.VistaFlatPanel1)
        Me.Name = "frmCmsApply"
        Me.Text = "자동이체신청"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.VistaFlatPanel1, 0)
        Me.Controls.SetChildIndex(Me.Label10, 0)
        Me.VistaFlatPanel1.ResumeLayout(False)
        Me.VistaFlatPanel1.PerformLayout()
        Me.rdoPrivateDiv.ResumeLayout(False)
        Me.rdoPrivateDiv.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VistaFlatPanel1 As Quariza.VistaFlatPanel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyTitle As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ClDottedLine1 As Quariza.clDottedLine
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCmsMobile As Quariza.VistaBox
    Friend WithEvents txtCmsUser As Quariza.VistaBox
    Friend WithEvents txtBizNum As Quariza.VistaBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtBirth As Quariza.VistaBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAccountNumber As Quariza.VistaBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBankOwner As Quariza.VistaBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboBankName As Quariza.VistaCombo
    Friend WithEvents rdoPrivateDiv As System.Windows.Forms.Panel
    Friend WithEvents rdoPrivateDiv_B As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPrivateDiv_A As System.Windows.Forms.RadioButton
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents btnPhone As Quariza.PriviNixButtonTop
    Friend WithEvents VistaBox1 As Quariza.VistaBox
    Friend WithEvents cboCmsDay As Quariza.VistaCombo
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
End Class
