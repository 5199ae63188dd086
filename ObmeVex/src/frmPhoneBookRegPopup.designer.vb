<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPhoneBookRegPopup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPhoneBookRegPopup))
        Me.pnlRight = New Quariza.VistaFlatPanel()
        Me.chkAutoPrice = New System.Windows.Forms.CheckBox()
        Me.dtpHealthLicEnd = New System.Windows.Forms.DateTimePicker()
        Me.dtpEndDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rdoPayDiv = New System.Windows.Forms.Panel()
        Me.rdoPayDiv_A = New System.Windows.Forms.RadioButton()
        Me.rdoPayDiv_D = New System.Windows.Forms.RadioButton()
        Me.rdoPayDiv_C = New System.Windows.Forms.RadioButton()
        Me.rdoPayDiv_B = New System.Windows.Forms.RadioButton()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.rdoProcess = New System.Windows.Forms.Panel()
        Me.rdoProcess_A = New System.Windows.Forms.RadioButton()
        Me.rdoProcess_B = New System.Windows.Forms.RadioButton()
        Me.txtWorkHour = New Quariza.VistaBox()
        Me.txtUptae = New Quariza.VistaBox()
        Me.txtDefaultPriceWeek = New Quariza.VistaBox()
        Me.txtCompanyPayRate = New Quariza.VistaBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDefaultPrice = New Quariza.VistaBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtCompanyOwner = New Quariza.VistaBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCompaNo = New Quariza.VistaBox()
        Me.btnCompanySearch = New Quariza.PriviNixButtonMini()
        Me.btnCompanyDelete = New Quariza.PriviNixButtonMini()
        Me.txtCompanyNickName = New Quariza.VistaBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtFax = New Quariza.PriviNixPhoneValue()
        Me.txtEtcMemo = New Quariza.VistaBox()
        Me.txtEmail = New Quariza.VistaBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtZip = New Quariza.VistaBox()
        Me.btnMap = New Quariza.PriviNixButtonMini()
        Me.btnZip = New Quariza.PriviNixButtonMini()
        Me.txtAddress2 = New Quariza.VistaBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAddress1 = New Quariza.VistaBox()
        Me.txtTel = New Quariza.PriviNixPhoneValue()
        Me.txtMobile = New Quariza.PriviNixPhoneValue()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtMemberName = New Quariza.VistaBox()
        Me.txtCompanyTitle = New Quariza.VistaBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnDeleteF = New Quariza.PriviNixButtonTop()
        Me.pnlRight.SuspendLayout()
        Me.rdoPayDiv.SuspendLayout()
        Me.rdoProcess.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(400, 280)
        Me.btnCancel.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(304, 280)
        Me.btnOK.TabIndex = 1
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'pnlRight
        '
        Me.pnlRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.pnlRight.Controls.Add(Me.chkAutoPrice)
        Me.pnlRight.Controls.Add(Me.dtpHealthLicEnd)
        Me.pnlRight.Controls.Add(Me.dtpEndDate)
        Me.pnlRight.Controls.Add(Me.dtpStartDate)
        Me.pnlRight.Controls.Add(Me.Label1)
        Me.pnlRight.Controls.Add(Me.rdoPayDiv)
        Me.pnlRight.Controls.Add(Me.Label52)
        Me.pnlRight.Controls.Add(Me.rdoProcess)
        Me.pnlRight.Controls.Add(Me.txtWorkHour)
        Me.pnlRight.Controls.Add(Me.txtUptae)
        Me.pnlRight.Controls.Add(Me.txtDefaultPriceWeek)
        Me.pnlRight.Controls.Add(Me.txtCompanyPayRate)
        Me.pnlRight.Controls.Add(Me.Label8)
        Me.pnlRight.Controls.Add(Me.txtDefaultPrice)
        Me.pnlRight.Controls.Add(Me.Label6)
        Me.pnlRight.Controls.Add(Me.Label9)
        Me.pnlRight.Controls.Add(Me.Label14)
        Me.pnlRight.Controls.Add(Me.Label11)
        Me.pnlRight.Controls.Add(Me.txtCompanyOwner)
        Me.pnlRight.Controls.Add(Me.Label12)
        Me.pnlRight.Controls.Add(Me.Label5)
        Me.pnlRight.Controls.Add(Me.Label2)
        Me.pnlRight.Controls.Add(Me.Label15)
        Me.pnlRight.Controls.Add(Me.Label3)
        Me.pnlRight.Controls.Add(Me.txtCompaNo)
        Me.pnlRight.Controls.Add(Me.btnCompanySearch)
        Me.pnlRight.Controls.Add(Me.btnCompanyDelete)
        Me.pnlRight.Controls.Add(Me.txtCompanyNickName)
        Me.pnlRight.Controls.Add(Me.Label4)
        Me.pnlRight.Controls.Add(Me.Label33)
        Me.pnlRight.Controls.Add(Me.txtFax)
        Me.pnlRight.Controls.Add(Me.txtEtcMemo)
        Me.pnlRight.Controls.Add(Me.txtEmail)
        Me.pnlRight.Controls.Add(Me.Label41)
        Me.pnlRight.Controls.Add(Me.Label31)
        Me.pnlRight.Controls.Add(Me.txtZip)
        Me.pnlRight.Controls.Add(Me.btnMap)
        Me.pnlRight.Controls.Add(Me.btnZip)
        Me.pnlRight.Controls.Add(Me.txtAddress2)
        Me.pnlRight.Controls.Add(Me.Label7)
        Me.pnlRight.Controls.Add(Me.txtAddress1)
        Me.pnlRight.Controls.Add(Me.txtTel)
        Me.pnlRight.Controls.Add(Me.txtMobile)
        Me.pnlRight.Controls.Add(Me.Label51)
        Me.pnlRight.Controls.Add(Me.Label30)
        Me.pnlRight.Controls.Add(Me.Label23)
        Me.pnlRight.Controls.Add(Me.txtMemberName)
        Me.pnlRight.Controls.Add(Me.txtCompanyTitle)
        Me.pnlRight.Controls.Add(Me.Label13)
        Me.pnlRight.Controls.Add(Me.Label10)
        Me.pnlRight.fnColorType = Quariza.VistaFlatPanel.ColorType.LightGreenColor
        Me.pnlRight.fnSetText = ""
        Me.pnlRight.fnTitleVisibleTF = False
        Me.pnlRight.Location = New System.Drawing.Point(8, 8)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(480, 264)
        Me.pnlRight.TabIndex = 0
        '
        'chkAutoPrice
        '
        Me.chkAutoPrice.Checked = True
        Me.chkAutoPrice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoPrice.Enabled = False
        Me.chkAutoPrice.Location = New System.Drawing.Point(368, 118)
        Me.chkAutoPrice.Name = "chkAutoPrice"
        Me.chkAutoPrice.Size = New System.Drawing.Size(104, 24)
        Me.chkAutoPrice.TabIndex = 40
        Me.chkAutoPrice.Text = "시급자동계산"
        Me.ToolTip1.SetToolTip(Me.chkAutoPrice, "시급 자동계산 설정은 본사에 문의 하세요.")
        Me.chkAutoPrice.UseVisualStyleBackColor = True
        '
        'dtpHealthLicEnd
        '
        Me.dtpHealthLicEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHealthLicEnd.Location = New System.Drawing.Point(104, 184)
        Me.dtpHealthLicEnd.Name = "dtpHealthLicEnd"
        Me.dtpHealthLicEnd.Size = New System.Drawing.Size(104, 21)
        Me.dtpHealthLicEnd.TabIndex = 11
        '
        'dtpEndDate
        '
        Me.dtpEndDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEndDate.Location = New System.Drawing.Point(336, 216)
        Me.dtpEndDate.Name = "dtpEndDate"
        Me.dtpEndDate.Size = New System.Drawing.Size(104, 21)
        Me.dtpEndDate.TabIndex = 13
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStartDate.Location = New System.Drawing.Point(104, 216)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(104, 21)
        Me.dtpStartDate.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(24, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 21)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "고용형태"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rdoPayDiv
        '
        Me.rdoPayDiv.BackColor = System.Drawing.Color.Transparent
        Me.rdoPayDiv.Controls.Add(Me.rdoPayDiv_A)
        Me.rdoPayDiv.Controls.Add(Me.rdoPayDiv_D)
        Me.rdoPayDiv.Controls.Add(Me.rdoPayDiv_C)
        Me.rdoPayDiv.Controls.Add(Me.rdoPayDiv_B)
        Me.rdoPayDiv.Location = New System.Drawing.Point(104, 118)
        Me.rdoPayDiv.Name = "rdoPayDiv"
        Me.rdoPayDiv.Size = New System.Drawing.Size(264, 24)
        Me.rdoPayDiv.TabIndex = 7
        '
        'rdoPayDiv_A
        '
        Me.rdoPayDiv_A.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rdoPayDiv_A.BackColor = System.Drawing.Color.Transparent
        Me.rdoPayDiv_A.Checked = True
        Me.rdoPayDiv_A.ForeColor = System.Drawing.Color.Black
        Me.rdoPayDiv_A.Location = New System.Drawing.Point(0, 2)
        Me.rdoPayDiv_A.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoPayDiv_A.Name = "rdoPayDiv_A"
        Me.rdoPayDiv_A.Size = New System.Drawing.Size(56, 21)
        Me.rdoPayDiv_A.TabIndex = 0
        Me.rdoPayDiv_A.TabStop = True
        Me.rdoPayDiv_A.Text = "월급"
        Me.rdoPayDiv_A.UseVisualStyleBackColor = False
        '
        'rdoPayDiv_D
        '
        Me.rdoPayDiv_D.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rdoPayDiv_D.BackColor = System.Drawing.Color.Transparent
        Me.rdoPayDiv_D.ForeColor = System.Drawing.Color.Black
        Me.rdoPayDiv_D.Location = New System.Drawing.Point(192, 2)
        Me.rdoPayDiv_D.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoPayDiv_D.Name = "rdoPayDiv_D"
        Me.rdoPayDiv_D.Size = New System.Drawing.Size(64, 21)
        Me.rdoPayDiv_D.TabIndex = 4
        Me.rdoPayDiv_D.Text = "가사원"
        Me.rdoPayDiv_D.UseVisualStyleBackColor = False
        '
        'rdoPayDiv_C
        '
        Me.rdoPayDiv_C.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rdoPayDiv_C.BackColor = System.Drawing.Color.Transparent
        Me.rdoPayDiv_C.ForeColor = System.Drawing.Color.Black
        Me.rdoPayDiv_C.Location = New System.Drawing.Point(128, 2)
        Me.rdoPayDiv_C.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoPayDiv_C.Name = "rdoPayDiv_C"
        Me.rdoPayDiv_C.Size = New System.Drawing.Size(56, 21)
        Me.rdoPayDiv_C.TabIndex = 3
        Me.rdoPayDiv_C.Text = "일급"
        Me.rdoPayDiv_C.UseVisualStyleBackColor = False
        '
        'rdoPayDiv_B
        '
        Me.rdoPayDiv_B.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rdoPayDiv_B.BackColor = System.Drawing.Color.Transparent
        Me.rdoPayDiv_B.ForeColor = System.Drawing.Color.Black
        Me.rdoPayDiv_B.Location = New System.Drawing.Point(64, 2)
        Me.rdoPayDiv_B.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoPayDiv_B.Name = "rdoPayDiv_B"
        Me.rdoPayDiv_B.Size = New System.Drawing.Size(56, 21)
        Me.rdoPayDiv_B.TabIndex = 1
        Me.rdoPayDiv_B.Text = "시급"
        Me.rdoPayDiv_B.UseVisualStyleBackColor = False
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Location = New System.Drawing.Point(24, 88)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(72, 21)
        Me.Label52.TabIndex = 4
        Me.Label52.Text = "사용여부"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rdoProcess
        '
        Me.rdoProcess.BackColor = System.Drawing.Color.Transparent
        Me.rdoProcess.Controls.Add(Me.rdoProcess_A)
        Me.rdoProcess.Controls.Add(Me.rdoProcess_B)
        Me.rdoProcess.Location = New System.Drawing.Point(104, 86)
        Me.rdoProcess.Name = "rdoProcess"
        Me.rdoProcess.Size = New System.Drawing.Size(136, 24)
        Me.rdoProcess.TabIndex = 5
        '
        'rdoProcess_A
        '
        Me.rdoProcess_A.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rdoProcess_A.BackColor = System.Drawing.Color.Transparent
        Me.rdoProcess_A.Checked = True
        Me.rdoProcess_A.ForeColor = System.Drawing.Color.Black
        Me.rdoProcess_A.Location = New System.Drawing.Point(0, 2)
        Me.rdoProcess_A.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoProcess_A.Name = "rdoProcess_A"
        Me.rdoProcess_A.Size = New System.Drawing.Size(56, 21)
        Me.rdoProcess_A.TabIndex = 0
        Me.rdoProcess_A.TabStop = True
        Me.rdoProcess_A.Text = "사용"
        Me.rdoProcess_A.UseVisualStyleBackColor = False
        '
        'rdoProcess_B
        '
        Me.rdoProcess_B.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rdoProcess_B.BackColor = System.Drawing.Color.Transparent
        Me.rdoProcess_B.ForeColor = System.Drawing.Color.Black
        Me.rdoProcess_B.Location = New System.Drawing.Point(64, 2)
        Me.rdoProcess_B.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoProcess_B.Name = "rdoProcess_B"
        Me.rdoProcess_B.Size = New System.Drawing.Size(56, 21)
        Me.rdoProcess_B.TabIndex = 1
        Me.rdoProcess_B.Text = "중지"
        Me.rdoProcess_B.UseVisualStyleBackColor = False
        '
        'txtWorkHour
        '
        Me.txtWorkHour.fnInputAutoComma = True
        Me.txtWorkHour.fnInputDecimalPoint = True
        Me.txtWorkHour.fnInputMinus = False
        Me.txtWorkHour.fnInputNumber = True
        Me.txtWorkHour.fnInputPlus = False
        Me.txtWorkHour.fnInputRequire = False
        Me.txtWorkHour.fnSetBackColorChange = True
        Me.txtWorkHour.fnSetEnterToTabTF = True
        Me.txtWorkHour.fnTextDefault = ""
        Me.txtWorkHour.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtWorkHour.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtWorkHour.Location = New System.Drawing.Point(336, 184)
        Me.txtWorkHour.MaxLength = 10
        Me.txtWorkHour.Name = "txtWorkHour"
        Me.txtWorkHour.Size = New System.Drawing.Size(104, 21)
        Me.txtWorkHour.TabIndex = 9
        '
        'txtUptae
        '
        Me.txtUptae.fnInputAutoComma = False
        Me.txtUptae.fnInputDecimalPoint = False
        Me.txtUptae.fnInputMinus = False
        Me.txtUptae.fnInputNumber = False
        Me.txtUptae.fnInputPlus = False
        Me.txtUptae.fnInputRequire = False
        Me.txtUptae.fnSetBackColorChange = True
        Me.txtUptae.fnSetEnterToTabTF = True
        Me.txtUptae.fnTextDefault = ""
        Me.txtUptae.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtUptae.Location = New System.Drawing.Point(352, 104)
        Me.txtUptae.MaxLength = 100
        Me.txtUptae.Name = "txtUptae"
        Me.txtUptae.Size = New System.Drawing.Size(152, 21)
        Me.txtUptae.TabIndex = 7
        Me.txtUptae.Visible = False
        '
        'txtDefaultPriceWeek
        '
        Me.txtDefaultPriceWeek.fnInputAutoComma = True
        Me.txtDefaultPriceWeek.fnInputDecimalPoint = True
        Me.txtDefaultPriceWeek.fnInputMinus = False
        Me.txtDefaultPriceWeek.fnInputNumber = True
        Me.txtDefaultPriceWeek.fnInputPlus = False
        Me.txtDefaultPriceWeek.fnInputRequire = False
        Me.txtDefaultPriceWeek.fnSetBackColorChange = True
        Me.txtDefaultPriceWeek.fnSetEnterToTabTF = True
        Me.txtDefaultPriceWeek.fnTextDefault = ""
        Me.txtDefaultPriceWeek.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtDefaultPriceWeek.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtDefaultPriceWeek.Location = New System.Drawing.Point(336, 150)
        Me.txtDefaultPriceWeek.MaxLength = 10
        Me.txtDefaultPriceWeek.Name = "txtDefaultPriceWeek"
        Me.txtDefaultPriceWeek.Size = New System.Drawing.Size(104, 21)
        Me.txtDefaultPriceWeek.TabIndex = 9
        '
        'txtCompanyPayRate
        '
        Me.txtCompanyPayRate.fnInputAutoComma = True
        Me.txtCompanyPayRate.fnInputDecimalPoint = True
        Me.txtCompanyPayRate.fnInputMinus = True
        Me.txtCompanyPayRate.fnInputNumber = True
        Me.txtCompanyPayRate.fnInputPlus = False
        Me.txtCompanyPayRate.fnInputRequire = False
        Me.txtCompanyPayRate.fnSetBackColorChange = True
        Me.txtCompanyPayRate.fnSetEnterToTabTF = True
        Me.txtCompanyPayRate.fnTextDefault = ""
        Me.txtCompanyPayRate.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtCompanyPayRate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCompanyPayRate.Location = New System.Drawing.Point(464, 184)
        Me.txtCompanyPayRate.MaxLength = 10
        Me.txtCompanyPayRate.Name = "txtCompanyPayRate"
        Me.txtCompanyPayRate.Size = New System.Drawing.Size(64, 21)
        Me.txtCompanyPayRate.TabIndex = 9
        Me.txtCompanyPayRate.Text = "-1"
        Me.txtCompanyPayRate.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(272, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 21)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "업태"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Visible = False
        '
        'txtDefaultPrice
        '
        Me.txtDefaultPrice.fnInputAutoComma = True
        Me.txtDefaultPrice.fnInputDecimalPoint = False
        Me.txtDefaultPrice.fnInputMinus = False
        Me.txtDefaultPrice.fnInputNumber = True
        Me.txtDefaultPrice.fnInputPlus = False
        Me.txtDefaultPrice.fnInputRequire = False
        Me.txtDefaultPrice.fnSetBackColorChange = True
        Me.txtDefaultPrice.fnSetEnterToTabTF = True
        Me.txtDefaultPrice.fnTextDefault = ""
        Me.txtDefaultPrice.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtDefaultPrice.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtDefaultPrice.Location = New System.Drawing.Point(104, 150)
        Me.txtDefaultPrice.MaxLength = 10
        Me.txtDefaultPrice.Name = "txtDefaultPrice"
        Me.txtDefaultPrice.Size = New System.Drawing.Size(152, 21)
        Me.txtDefaultPrice.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(8, 184)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 21)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "보건증만기일"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(384, 184)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 21)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "회사부담비"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Visible = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(248, 184)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 21)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "일근무시간"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(272, 150)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 21)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "시급"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.txtCompanyOwner.fnSetEnterToTabTF = True
        Me.txtCompanyOwner.fnTextDefault = ""
        Me.txtCompanyOwner.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtCompanyOwner.Location = New System.Drawing.Point(352, 88)
        Me.txtCompanyOwner.MaxLength = 100
        Me.txtCompanyOwner.Name = "txtCompanyOwner"
        Me.txtCompanyOwner.Size = New System.Drawing.Size(152, 21)
        Me.txtCompanyOwner.TabIndex = 5
        Me.txtCompanyOwner.Visible = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(248, 216)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 21)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "퇴사일"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(24, 216)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 21)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "입사일"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(24, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 21)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "월급"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(272, 88)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 21)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "대표자"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label15.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(273, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 21)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "사업자번호"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Visible = False
        '
        'txtCompaNo
        '
        Me.txtCompaNo.fnInputAutoComma = False
        Me.txtCompaNo.fnInputDecimalPoint = False
        Me.txtCompaNo.fnInputMinus = True
        Me.txtCompaNo.fnInputNumber = True
        Me.txtCompaNo.fnInputPlus = False
        Me.txtCompaNo.fnInputRequire = False
        Me.txtCompaNo.fnSetBackColorChange = True
        Me.txtCompaNo.fnSetEnterToTabTF = True
        Me.txtCompaNo.fnTextDefault = ""
        Me.txtCompaNo.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtCompaNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCompaNo.Location = New System.Drawing.Point(352, 56)
        Me.txtCompaNo.MaxLength = 20
        Me.txtCompaNo.Name = "txtCompaNo"
        Me.txtCompaNo.Size = New System.Drawing.Size(152, 21)
        Me.txtCompaNo.TabIndex = 3
        Me.txtCompaNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCompaNo.Visible = False
        '
        'btnCompanySearch
        '
        Me.btnCompanySearch.BackgroundImage = CType(resources.GetObject("btnCompanySearch.BackgroundImage"), System.Drawing.Image)
        Me.btnCompanySearch.ButtonEnabled = True
        Me.btnCompanySearch.ButtonType = Quariza.PriviNixButtonMini.ButonType.ButtonTypeGreen
        Me.btnCompanySearch.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.ButtonTypeGreen
        Me.btnCompanySearch.Location = New System.Drawing.Point(688, 240)
        Me.btnCompanySearch.Name = "btnCompanySearch"
        Me.btnCompanySearch.Size = New System.Drawing.Size(40, 21)
        Me.btnCompanySearch.TabIndex = 30
        Me.btnCompanySearch.TabStop = False
        Me.btnCompanySearch.Visible = False
        '
        'btnCompanyDelete
        '
        Me.btnCompanyDelete.BackgroundImage = CType(resources.GetObject("btnCompanyDelete.BackgroundImage"), System.Drawing.Image)
        Me.btnCompanyDelete.ButtonEnabled = True
        Me.btnCompanyDelete.ButtonType = Quariza.PriviNixButtonMini.ButonType.ButtonTypeCotton
        Me.btnCompanyDelete.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.ButtonTypeCotton
        Me.btnCompanyDelete.Location = New System.Drawing.Point(727, 240)
        Me.btnCompanyDelete.Name = "btnCompanyDelete"
        Me.btnCompanyDelete.Size = New System.Drawing.Size(40, 21)
        Me.btnCompanyDelete.TabIndex = 31
        Me.btnCompanyDelete.TabStop = False
        Me.btnCompanyDelete.Visible = False
        '
        'txtCompanyNickName
        '
        Me.txtCompanyNickName.fnInputAutoComma = False
        Me.txtCompanyNickName.fnInputDecimalPoint = False
        Me.txtCompanyNickName.fnInputMinus = False
        Me.txtCompanyNickName.fnInputNumber = False
        Me.txtCompanyNickName.fnInputPlus = False
        Me.txtCompanyNickName.fnInputRequire = False
        Me.txtCompanyNickName.fnSetBackColorChange = True
        Me.txtCompanyNickName.fnSetEnterToTabTF = False
        Me.txtCompanyNickName.fnTextDefault = ""
        Me.txtCompanyNickName.Location = New System.Drawing.Point(424, 240)
        Me.txtCompanyNickName.MaxLength = 100
        Me.txtCompanyNickName.Name = "txtCompanyNickName"
        Me.txtCompanyNickName.Size = New System.Drawing.Size(248, 21)
        Me.txtCompanyNickName.TabIndex = 29
        Me.txtCompanyNickName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCompanyNickName.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(344, 240)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 21)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "거래처명"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Visible = False
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(344, 48)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(72, 21)
        Me.Label33.TabIndex = 16
        Me.Label33.Text = "팩스"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label33.Visible = False
        '
        'txtFax
        '
        Me.txtFax.BackColor = System.Drawing.Color.Transparent
        Me.txtFax.fnBackColor = System.Drawing.Color.White
        Me.txtFax.fnNumberType = Quariza.PriviNixPhoneValue.InputType.NumberType2
        Me.txtFax.fnReadOnly = False
        Me.txtFax.fnSetEnterToTabTF = True
        Me.txtFax.fnSetHideMidTF = False
        Me.txtFax.fnSetNumber = ""
        Me.txtFax.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtFax.Location = New System.Drawing.Point(424, 48)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(152, 21)
        Me.txtFax.TabIndex = 17
        Me.txtFax.Visible = False
        '
        'txtEtcMemo
        '
        Me.txtEtcMemo.AcceptsReturn = True
        Me.txtEtcMemo.fnInputAutoComma = False
        Me.txtEtcMemo.fnInputDecimalPoint = False
        Me.txtEtcMemo.fnInputMinus = False
        Me.txtEtcMemo.fnInputNumber = False
        Me.txtEtcMemo.fnInputPlus = False
        Me.txtEtcMemo.fnInputRequire = False
        Me.txtEtcMemo.fnSetBackColorChange = True
        Me.txtEtcMemo.fnSetEnterToTabTF = False
        Me.txtEtcMemo.fnTextDefault = ""
        Me.txtEtcMemo.Location = New System.Drawing.Point(424, 176)
        Me.txtEtcMemo.MaxLength = 1000
        Me.txtEtcMemo.Multiline = True
        Me.txtEtcMemo.Name = "txtEtcMemo"
        Me.txtEtcMemo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEtcMemo.Size = New System.Drawing.Size(400, 56)
        Me.txtEtcMemo.TabIndex = 27
        Me.txtEtcMemo.Visible = False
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
        Me.txtEmail.fnSetEnterToTabTF = True
        Me.txtEmail.fnTextDefault = ""
        Me.txtEmail.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtEmail.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txtEmail.Location = New System.Drawing.Point(424, 80)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(224, 21)
        Me.txtEmail.TabIndex = 19
        Me.txtEmail.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtEmail.Visible = False
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(344, 176)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(72, 21)
        Me.Label41.TabIndex = 26
        Me.Label41.Text = "메모"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label41.Visible = False
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(344, 80)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(72, 21)
        Me.Label31.TabIndex = 18
        Me.Label31.Text = "메일주소"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label31.Visible = False
        '
        'txtZip
        '
        Me.txtZip.fnInputAutoComma = False
        Me.txtZip.fnInputDecimalPoint = False
        Me.txtZip.fnInputMinus = False
        Me.txtZip.fnInputNumber = False
        Me.txtZip.fnInputPlus = False
        Me.txtZip.fnInputRequire = False
        Me.txtZip.fnSetBackColorChange = True
        Me.txtZip.fnSetEnterToTabTF = True
        Me.txtZip.fnTextDefault = ""
        Me.txtZip.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtZip.Location = New System.Drawing.Point(425, 112)
        Me.txtZip.MaxLength = 100
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(73, 21)
        Me.txtZip.TabIndex = 21
        Me.txtZip.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtZip.Visible = False
        '
        'btnMap
        '
        Me.btnMap.BackgroundImage = CType(resources.GetObject("btnMap.BackgroundImage"), System.Drawing.Image)
        Me.btnMap.ButtonEnabled = True
        Me.btnMap.ButtonType = Quariza.PriviNixButtonMini.ButonType.ButtonTypeBrown
        Me.btnMap.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.ButtonTypeBrown
        Me.btnMap.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnMap.Location = New System.Drawing.Point(800, 112)
        Me.btnMap.Name = "btnMap"
        Me.btnMap.Size = New System.Drawing.Size(40, 21)
        Me.btnMap.TabIndex = 24
        Me.btnMap.Visible = False
        '
        'btnZip
        '
        Me.btnZip.BackgroundImage = CType(resources.GetObject("btnZip.BackgroundImage"), System.Drawing.Image)
        Me.btnZip.ButtonEnabled = True
        Me.btnZip.ButtonType = Quariza.PriviNixButtonMini.ButonType.ButtonTypeBlue
        Me.btnZip.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.ButtonTypeBlue
        Me.btnZip.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnZip.Location = New System.Drawing.Point(513, 112)
        Me.btnZip.Name = "btnZip"
        Me.btnZip.Size = New System.Drawing.Size(40, 21)
        Me.btnZip.TabIndex = 22
        Me.btnZip.Visible = False
        '
        'txtAddress2
        '
        Me.txtAddress2.fnInputAutoComma = False
        Me.txtAddress2.fnInputDecimalPoint = False
        Me.txtAddress2.fnInputMinus = False
        Me.txtAddress2.fnInputNumber = False
        Me.txtAddress2.fnInputPlus = False
        Me.txtAddress2.fnInputRequire = False
        Me.txtAddress2.fnSetBackColorChange = True
        Me.txtAddress2.fnSetEnterToTabTF = False
        Me.txtAddress2.fnTextDefault = ""
        Me.txtAddress2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtAddress2.Location = New System.Drawing.Point(424, 144)
        Me.txtAddress2.MaxLength = 100
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(361, 21)
        Me.txtAddress2.TabIndex = 25
        Me.txtAddress2.Visible = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(345, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 21)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "주소"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Visible = False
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
        Me.txtAddress1.fnSetEnterToTabTF = True
        Me.txtAddress1.fnTextDefault = ""
        Me.txtAddress1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtAddress1.Location = New System.Drawing.Point(552, 112)
        Me.txtAddress1.MaxLength = 100
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(249, 21)
        Me.txtAddress1.TabIndex = 23
        Me.txtAddress1.Visible = False
        '
        'txtTel
        '
        Me.txtTel.BackColor = System.Drawing.Color.Transparent
        Me.txtTel.fnBackColor = System.Drawing.Color.White
        Me.txtTel.fnNumberType = Quariza.PriviNixPhoneValue.InputType.NumberType1
        Me.txtTel.fnReadOnly = False
        Me.txtTel.fnSetEnterToTabTF = True
        Me.txtTel.fnSetHideMidTF = False
        Me.txtTel.fnSetNumber = ""
        Me.txtTel.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtTel.Location = New System.Drawing.Point(424, 16)
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Size = New System.Drawing.Size(152, 21)
        Me.txtTel.TabIndex = 15
        Me.txtTel.Visible = False
        '
        'txtMobile
        '
        Me.txtMobile.BackColor = System.Drawing.Color.Transparent
        Me.txtMobile.fnBackColor = System.Drawing.Color.White
        Me.txtMobile.fnNumberType = Quariza.PriviNixPhoneValue.InputType.NumberType1
        Me.txtMobile.fnReadOnly = False
        Me.txtMobile.fnSetEnterToTabTF = True
        Me.txtMobile.fnSetHideMidTF = False
        Me.txtMobile.fnSetNumber = ""
        Me.txtMobile.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtMobile.Location = New System.Drawing.Point(104, 56)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(152, 21)
        Me.txtMobile.TabIndex = 3
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(344, 16)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(72, 21)
        Me.Label51.TabIndex = 14
        Me.Label51.Text = "사무실전화"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label51.Visible = False
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(24, 56)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(72, 21)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "휴대전화"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(24, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(72, 21)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "담당자명"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMemberName
        '
        Me.txtMemberName.fnInputAutoComma = False
        Me.txtMemberName.fnInputDecimalPoint = False
        Me.txtMemberName.fnInputMinus = False
        Me.txtMemberName.fnInputNumber = False
        Me.txtMemberName.fnInputPlus = False
        Me.txtMemberName.fnInputRequire = False
        Me.txtMemberName.fnSetBackColorChange = True
        Me.txtMemberName.fnSetEnterToTabTF = True
        Me.txtMemberName.fnTextDefault = ""
        Me.txtMemberName.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtMemberName.Location = New System.Drawing.Point(104, 24)
        Me.txtMemberName.MaxLength = 100
        Me.txtMemberName.Name = "txtMemberName"
        Me.txtMemberName.Size = New System.Drawing.Size(152, 21)
        Me.txtMemberName.TabIndex = 1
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
        Me.txtCompanyTitle.fnSetEnterToTabTF = True
        Me.txtCompanyTitle.fnTextDefault = ""
        Me.txtCompanyTitle.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtCompanyTitle.Location = New System.Drawing.Point(352, 24)
        Me.txtCompanyTitle.MaxLength = 100
        Me.txtCompanyTitle.Name = "txtCompanyTitle"
        Me.txtCompanyTitle.Size = New System.Drawing.Size(224, 21)
        Me.txtCompanyTitle.TabIndex = 1
        Me.txtCompanyTitle.Visible = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(272, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 21)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "회사명"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label13.Visible = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(272, 152)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 21)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "종목"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Visible = False
        '
        'btnDeleteF
        '
        Me.btnDeleteF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteF.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnDeleteF.fnSoftButton = True
        Me.btnDeleteF.Image = CType(resources.GetObject("btnDeleteF.Image"), System.Drawing.Image)
        Me.btnDeleteF.Location = New System.Drawing.Point(8, 280)
        Me.btnDeleteF.Name = "btnDeleteF"
        Me.btnDeleteF.SetImageXGap = 0
        Me.btnDeleteF.SetImageYGap = 0
        Me.btnDeleteF.SetXGap = 8
        Me.btnDeleteF.SetYGap = 0
        Me.btnDeleteF.Size = New System.Drawing.Size(72, 24)
        Me.btnDeleteF.TabIndex = 459
        Me.btnDeleteF.Tag = "DeleteTF"
        Me.btnDeleteF.Text = "삭제"
        Me.btnDeleteF.UseVisualStyleBackColor = False
        Me.btnDeleteF.Visible = False
        '
        'frmPhoneBookRegPopup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(496, 312)
        Me.Controls.Add(Me.btnDeleteF)
        Me.Controls.Add(Me.pnlRight)
        Me.Name = "frmPhoneBookRegPopup"
        Me.Text = "직원 입력/수정"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.pnlRight, 0)
        Me.Controls.SetChildIndex(Me.btnDeleteF, 0)
        Me.pnlRight.ResumeLayout(False)
        Me.pnlRight.PerformLayout()
        Me.rdoPayDiv.ResumeLayout(False)
        Me.rdoProcess.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlRight As Quariza.VistaFlatPanel
    Friend WithEvents txtUptae As Quariza.VistaBox
    Friend WithEvents txtDefaultPriceWeek As Quariza.VistaBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyOwner As Quariza.VistaBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCompaNo As Quariza.VistaBox
    Friend WithEvents btnCompanySearch As Quariza.PriviNixButtonMini
    Friend WithEvents btnCompanyDelete As Quariza.PriviNixButtonMini
    Friend WithEvents txtCompanyNickName As Quariza.VistaBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtFax As Quariza.PriviNixPhoneValue
    Friend WithEvents txtEtcMemo As Quariza.VistaBox
    Friend WithEvents txtEmail As Quariza.VistaBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtZip As Quariza.VistaBox
    Friend WithEvents btnMap As Quariza.PriviNixButtonMini
    Friend WithEvents btnZip As Quariza.PriviNixButtonMini
    Friend WithEvents txtAddress2 As Quariza.VistaBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As Quariza.VistaBox
    Friend WithEvents txtTel As Quariza.PriviNixPhoneValue
    Friend WithEvents txtMobile As Quariza.PriviNixPhoneValue
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtMemberName As Quariza.VistaBox
    Friend WithEvents txtCompanyTitle As Quariza.VistaBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents rdoProcess As System.Windows.Forms.Panel
    Friend WithEvents rdoProcess_A As System.Windows.Forms.RadioButton
    Friend WithEvents rdoProcess_B As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rdoPayDiv As System.Windows.Forms.Panel
    Friend WithEvents rdoPayDiv_A As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPayDiv_C As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPayDiv_B As System.Windows.Forms.RadioButton
    Friend WithEvents txtDefaultPrice As Quariza.VistaBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpHealthLicEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents rdoPayDiv_D As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyPayRate As Quariza.VistaBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents btnDeleteF As Quariza.PriviNixButtonTop
    Friend WithEvents dtpEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtWorkHour As Quariza.VistaBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkAutoPrice As System.Windows.Forms.CheckBox
End Class
