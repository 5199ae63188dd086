<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEstimateReg
    Inherits ObmeVex.frm1MdiChildParentNew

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEstimateReg))
        Me.dtpSearchDoDate = New Quariza.PriviNixDateTermPicker()
        Me.cboEstimateStatus = New Quariza.VistaCombo()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.lvList = New Quariza.VistaList()
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader46 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader45 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chGroupDiv = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pnlinput = New Quariza.VistaFlatPanel()
        Me.pnlMember = New System.Windows.Forms.Panel()
        Me.txtCompanyNickName = New Quariza.VistaBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnMember = New Quariza.PriviNixButtonMini()
        Me.rdoGroupDiv = New System.Windows.Forms.Panel()
        Me.rdoGroupDiv_C = New System.Windows.Forms.RadioButton()
        Me.rdoGroupDiv_B = New System.Windows.Forms.RadioButton()
        Me.rdoGroupDiv_A = New System.Windows.Forms.RadioButton()
        Me.lblEstimateStatusText = New System.Windows.Forms.Label()
        Me.dtpDoDate = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtEtcMemo = New Quariza.VistaBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtEstimateTitle = New Quariza.VistaBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.UcGoodsList1 = New ObmeVex.ucGoodsList()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.btnRecipeReg = New Quariza.PriviNixButtonTop()
        Me.btnExcelInsert = New Quariza.PriviNixButtonTop()
        Me.chkUseMember = New System.Windows.Forms.CheckBox()
        Me.chkUseSchool = New System.Windows.Forms.CheckBox()
        Me.btnCopy = New Quariza.PriviNixButtonTop()
        Me.btnOrderExcelOpen = New Quariza.PriviNixButtonTop()
        Me.cboGroupDiv = New Quariza.VistaCombo()
        Me.pnlStatus.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.pnTopButton.SuspendLayout()
        Me.pnlContents.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlinput.SuspendLayout()
        Me.pnlMember.SuspendLayout()
        Me.rdoGroupDiv.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'pnlSearch
        '
        Me.pnlSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.pnlSearch.Controls.Add(Me.cboGroupDiv)
        Me.pnlSearch.Controls.Add(Me.cboEstimateStatus)
        Me.pnlSearch.Controls.Add(Me.dtpSearchDoDate)
        Me.pnlSearch.Controls.SetChildIndex(Me.txtKeyword, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.dtpSearchDoDate, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.cboEstimateStatus, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.cboGroupDiv, 0)
        '
        'txtKeyword
        '
        Me.txtKeyword.Location = New System.Drawing.Point(496, 10)
        Me.txtKeyword.TabIndex = 3
        '
        'pnlContents
        '
        Me.pnlContents.Controls.Add(Me.pnlRight)
        Me.pnlContents.Controls.Add(Me.Splitter1)
        Me.pnlContents.Controls.Add(Me.lvList)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnOrderExcelOpen)
        Me.Panel1.Controls.Add(Me.btnCopy)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentPrint, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentClose, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentRefresh, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentExcel, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentInit, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentSave, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentDelete, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnCopy, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnOrderExcelOpen, 0)
        '
        'btnParentClose
        '
        Me.btnParentClose.Location = New System.Drawing.Point(736, 8)
        Me.btnParentClose.TabIndex = 8
        '
        'btnParentPrint
        '
        Me.btnParentPrint.Location = New System.Drawing.Point(560, 8)
        Me.btnParentPrint.TabIndex = 6
        '
        'btnParentExcel
        '
        Me.btnParentExcel.Location = New System.Drawing.Point(648, 8)
        Me.btnParentExcel.TabIndex = 7
        '
        'btnParentInit
        '
        Me.btnParentInit.TabIndex = 1
        '
        'btnParentDelete
        '
        Me.btnParentDelete.TabIndex = 3
        '
        'btnParentSave
        '
        Me.btnParentSave.TabIndex = 2
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(624, 10)
        Me.btnSearch.TabIndex = 4
        '
        'dtpSearchDoDate
        '
        Me.dtpSearchDoDate.BackColor = System.Drawing.Color.Transparent
        Me.dtpSearchDoDate.fnSetCalendarEnentEnabled = False
        Me.dtpSearchDoDate.fnSetCustomFormat = "yyyy-MM-dd"
        Me.dtpSearchDoDate.fnSetCustomFormatUseTF = False
        Me.dtpSearchDoDate.fnSetEnterToTabTF = False
        Me.dtpSearchDoDate.fnSetMaxTerm = 36
        Me.dtpSearchDoDate.fnSetPreNextTerm = Quariza.PriviNixDateTermPicker.PreNextTermDiv.DiffOutMonth
        Me.dtpSearchDoDate.fnSetViewDefaultTerm = True
        Me.dtpSearchDoDate.fnSetViewTermEnabled = True
        Me.dtpSearchDoDate.Location = New System.Drawing.Point(8, 10)
        Me.dtpSearchDoDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpSearchDoDate.Name = "dtpSearchDoDate"
        Me.dtpSearchDoDate.Size = New System.Drawing.Size(240, 21)
        Me.dtpSearchDoDate.TabIndex = 0
        '
        'cboEstimateStatus
        '
        Me.cboEstimateStatus.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboEstimateStatus.DropDownHeight = 320
        Me.cboEstimateStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEstimateStatus.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboEstimateStatus.FormattingEnabled = True
        Me.cboEstimateStatus.IntegralHeight = False
        Me.cboEstimateStatus.ItemHeight = 15
        Me.cboEstimateStatus.Location = New System.Drawing.Point(376, 10)
        Me.cboEstimateStatus.Name = "cboEstimateStatus"
        Me.cboEstimateStatus.Size = New System.Drawing.Size(112, 21)
        Me.cboEstimateStatus.TabIndex = 2
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.White
        Me.Splitter1.Location = New System.Drawing.Point(368, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 536)
        Me.Splitter1.TabIndex = 6
        Me.Splitter1.TabStop = False
        '
        'lvList
        '
        Me.lvList.AllowColumnReorder = True
        Me.lvList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader46, Me.ColumnHeader4, Me.ColumnHeader45, Me.ColumnHeader2, Me.chGroupDiv})
        Me.lvList.Dock = System.Windows.Forms.DockStyle.Left
        Me.lvList.fnAutoSizeColumn = False
        Me.lvList.fnAutoSort = True
        Me.lvList.fnAutoSortEndUpdate = True
        Me.lvList.fnCurrentIndex = -1
        Me.lvList.fnCurrentListItemKey = ""
        Me.lvList.fnSelectedIndex = -1
        Me.lvList.fnSetColumnSizeSaveTF = True
        Me.lvList.fnUseFilterTF = False
        Me.lvList.fnUseFinderTF = False
        Me.lvList.fnUseHideTF = False
        Me.lvList.FullRowSelect = True
        Me.lvList.GridLines = True
        Me.lvList.HideSelection = False
        Me.lvList.Location = New System.Drawing.Point(0, 0)
        Me.lvList.Name = "lvList"
        Me.lvList.Size = New System.Drawing.Size(368, 536)
        Me.lvList.SmallImageList = Me.imgList2_18
        Me.lvList.TabIndex = 0
        Me.lvList.UseCompatibleStateImageBehavior = False
        Me.lvList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "주문일자"
        Me.ColumnHeader11.Width = 90
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "제목"
        Me.ColumnHeader46.Width = 80
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "확인"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 40
        '
        'ColumnHeader45
        '
        Me.ColumnHeader45.Text = "구분"
        Me.ColumnHeader45.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader45.Width = 40
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "확인일시"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 80
        '
        'chGroupDiv
        '
        Me.chGroupDiv.Text = "종류"
        Me.chGroupDiv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chGroupDiv.Width = 0
        '
        'pnlinput
        '
        Me.pnlinput.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlinput.AutoScroll = True
        Me.pnlinput.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.pnlinput.Controls.Add(Me.pnlMember)
        Me.pnlinput.Controls.Add(Me.rdoGroupDiv)
        Me.pnlinput.Controls.Add(Me.lblEstimateStatusText)
        Me.pnlinput.Controls.Add(Me.dtpDoDate)
        Me.pnlinput.Controls.Add(Me.Label6)
        Me.pnlinput.Controls.Add(Me.txtEtcMemo)
        Me.pnlinput.Controls.Add(Me.Label18)
        Me.pnlinput.Controls.Add(Me.txtEstimateTitle)
        Me.pnlinput.Controls.Add(Me.Label20)
        Me.pnlinput.Controls.Add(Me.Label25)
        Me.pnlinput.fnColorType = Quariza.VistaFlatPanel.ColorType.AnyColor
        Me.pnlinput.fnSetText = ""
        Me.pnlinput.fnTitleVisibleTF = False
        Me.pnlinput.Location = New System.Drawing.Point(0, 0)
        Me.pnlinput.Name = "pnlinput"
        Me.pnlinput.Size = New System.Drawing.Size(864, 120)
        Me.pnlinput.TabIndex = 1
        '
        'pnlMember
        '
        Me.pnlMember.Controls.Add(Me.txtCompanyNickName)
        Me.pnlMember.Controls.Add(Me.Label15)
        Me.pnlMember.Controls.Add(Me.btnMember)
        Me.pnlMember.Location = New System.Drawing.Point(432, 48)
        Me.pnlMember.Name = "pnlMember"
        Me.pnlMember.Size = New System.Drawing.Size(320, 24)
        Me.pnlMember.TabIndex = 6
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
        Me.txtCompanyNickName.fnSetEnterToTabTF = True
        Me.txtCompanyNickName.fnTextDefault = ""
        Me.txtCompanyNickName.ForeColor = System.Drawing.Color.Black
        Me.txtCompanyNickName.Location = New System.Drawing.Point(88, 0)
        Me.txtCompanyNickName.MaxLength = 20
        Me.txtCompanyNickName.Name = "txtCompanyNickName"
        Me.txtCompanyNickName.Size = New System.Drawing.Size(168, 21)
        Me.txtCompanyNickName.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(0, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 21)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "발주처"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnMember
        '
        Me.btnMember.BackgroundImage = CType(resources.GetObject("btnMember.BackgroundImage"), System.Drawing.Image)
        Me.btnMember.ButtonEnabled = True
        Me.btnMember.ButtonType = Quariza.PriviNixButtonMini.ButonTypeImage.개인
        Me.btnMember.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.None
        Me.btnMember.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnMember.Location = New System.Drawing.Point(256, 0)
        Me.btnMember.Name = "btnMember"
        Me.btnMember.Size = New System.Drawing.Size(40, 21)
        Me.btnMember.TabIndex = 2
        '
        'rdoGroupDiv
        '
        Me.rdoGroupDiv.BackColor = System.Drawing.Color.Transparent
        Me.rdoGroupDiv.Controls.Add(Me.rdoGroupDiv_C)
        Me.rdoGroupDiv.Controls.Add(Me.rdoGroupDiv_B)
        Me.rdoGroupDiv.Controls.Add(Me.rdoGroupDiv_A)
        Me.rdoGroupDiv.Location = New System.Drawing.Point(544, 14)
        Me.rdoGroupDiv.Name = "rdoGroupDiv"
        Me.rdoGroupDiv.Size = New System.Drawing.Size(224, 24)
        Me.rdoGroupDiv.TabIndex = 465
        Me.rdoGroupDiv.Visible = False
        '
        'rdoGroupDiv_C
        '
        Me.rdoGroupDiv_C.ForeColor = System.Drawing.Color.Black
        Me.rdoGroupDiv_C.Location = New System.Drawing.Point(128, 0)
        Me.rdoGroupDiv_C.Name = "rdoGroupDiv_C"
        Me.rdoGroupDiv_C.Size = New System.Drawing.Size(64, 24)
        Me.rdoGroupDiv_C.TabIndex = 2
        Me.rdoGroupDiv_C.Text = "소모품"
        Me.rdoGroupDiv_C.UseVisualStyleBackColor = True
        '
        'rdoGroupDiv_B
        '
        Me.rdoGroupDiv_B.ForeColor = System.Drawing.Color.Black
        Me.rdoGroupDiv_B.Location = New System.Drawing.Point(64, 0)
        Me.rdoGroupDiv_B.Name = "rdoGroupDiv_B"
        Me.rdoGroupDiv_B.Size = New System.Drawing.Size(56, 24)
        Me.rdoGroupDiv_B.TabIndex = 1
        Me.rdoGroupDiv_B.Text = "양념"
        Me.rdoGroupDiv_B.UseVisualStyleBackColor = True
        '
        'rdoGroupDiv_A
        '
        Me.rdoGroupDiv_A.Checked = True
        Me.rdoGroupDiv_A.ForeColor = System.Drawing.Color.Black
        Me.rdoGroupDiv_A.Location = New System.Drawing.Point(0, 0)
        Me.rdoGroupDiv_A.Name = "rdoGroupDiv_A"
        Me.rdoGroupDiv_A.Size = New System.Drawing.Size(56, 24)
        Me.rdoGroupDiv_A.TabIndex = 0
        Me.rdoGroupDiv_A.TabStop = True
        Me.rdoGroupDiv_A.Text = "일반"
        Me.rdoGroupDiv_A.UseVisualStyleBackColor = True
        '
        'lblEstimateStatusText
        '
        Me.lblEstimateStatusText.BackColor = System.Drawing.Color.Transparent
        Me.lblEstimateStatusText.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblEstimateStatusText.ForeColor = System.Drawing.Color.Black
        Me.lblEstimateStatusText.Location = New System.Drawing.Point(256, 16)
        Me.lblEstimateStatusText.Name = "lblEstimateStatusText"
        Me.lblEstimateStatusText.Size = New System.Drawing.Size(192, 21)
        Me.lblEstimateStatusText.TabIndex = 2
        Me.lblEstimateStatusText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpDoDate
        '
        Me.dtpDoDate.CustomFormat = "yyyy-MM-dd"
        Me.dtpDoDate.Enabled = False
        Me.dtpDoDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDoDate.Location = New System.Drawing.Point(104, 16)
        Me.dtpDoDate.Name = "dtpDoDate"
        Me.dtpDoDate.Size = New System.Drawing.Size(144, 21)
        Me.dtpDoDate.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(16, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 21)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "주문일자"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEtcMemo
        '
        Me.txtEtcMemo.fnInputAutoComma = False
        Me.txtEtcMemo.fnInputDecimalPoint = False
        Me.txtEtcMemo.fnInputMinus = False
        Me.txtEtcMemo.fnInputNumber = False
        Me.txtEtcMemo.fnInputPlus = False
        Me.txtEtcMemo.fnInputRequire = False
        Me.txtEtcMemo.fnSetBackColorChange = True
        Me.txtEtcMemo.fnSetEnterToTabTF = True
        Me.txtEtcMemo.fnTextDefault = ""
        Me.txtEtcMemo.ForeColor = System.Drawing.Color.Black
        Me.txtEtcMemo.Location = New System.Drawing.Point(104, 80)
        Me.txtEtcMemo.MaxLength = 100
        Me.txtEtcMemo.Name = "txtEtcMemo"
        Me.txtEtcMemo.Size = New System.Drawing.Size(625, 21)
        Me.txtEtcMemo.TabIndex = 8
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(16, 80)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 21)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "특기사항"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEstimateTitle
        '
        Me.txtEstimateTitle.fnInputAutoComma = False
        Me.txtEstimateTitle.fnInputDecimalPoint = False
        Me.txtEstimateTitle.fnInputMinus = False
        Me.txtEstimateTitle.fnInputNumber = False
        Me.txtEstimateTitle.fnInputPlus = False
        Me.txtEstimateTitle.fnInputRequire = False
        Me.txtEstimateTitle.fnSetBackColorChange = True
        Me.txtEstimateTitle.fnSetEnterToTabTF = True
        Me.txtEstimateTitle.fnTextDefault = ""
        Me.txtEstimateTitle.ForeColor = System.Drawing.Color.Black
        Me.txtEstimateTitle.Location = New System.Drawing.Point(104, 48)
        Me.txtEstimateTitle.MaxLength = 100
        Me.txtEstimateTitle.Name = "txtEstimateTitle"
        Me.txtEstimateTitle.Size = New System.Drawing.Size(320, 21)
        Me.txtEstimateTitle.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(16, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 21)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "발주제목"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(480, 14)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(56, 24)
        Me.Label25.TabIndex = 3
        Me.Label25.Text = "종류"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label25.Visible = False
        '
        'UcGoodsList1
        '
        Me.UcGoodsList1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcGoodsList1.BackColor = System.Drawing.Color.White
        Me.UcGoodsList1.fnGetGoodsCount = 1000
        Me.UcGoodsList1.fnSetCountName = "수량"
        Me.UcGoodsList1.fnSetDateName = "입고일자"
        Me.UcGoodsList1.fnSetGroupDiv = "A"
        Me.UcGoodsList1.fnSetReadOlnyGoodsStd = True
        Me.UcGoodsList1.fnSetReadOlnyUnitText = True
        Me.UcGoodsList1.fnSetShowDate = True
        Me.UcGoodsList1.fnSetShowMemberName = True
        Me.UcGoodsList1.fnSetShowSchoolName = True
        Me.UcGoodsList1.fnSetUnderDotCount = 2
        Me.UcGoodsList1.Location = New System.Drawing.Point(0, 128)
        Me.UcGoodsList1.Name = "UcGoodsList1"
        Me.UcGoodsList1.Size = New System.Drawing.Size(864, 408)
        Me.UcGoodsList1.TabIndex = 2
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.btnRecipeReg)
        Me.pnlRight.Controls.Add(Me.btnExcelInsert)
        Me.pnlRight.Controls.Add(Me.chkUseMember)
        Me.pnlRight.Controls.Add(Me.chkUseSchool)
        Me.pnlRight.Controls.Add(Me.pnlinput)
        Me.pnlRight.Controls.Add(Me.UcGoodsList1)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Location = New System.Drawing.Point(376, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(864, 536)
        Me.pnlRight.TabIndex = 9
        '
        'btnRecipeReg
        '
        Me.btnRecipeReg.fnSoftButton = False
        Me.btnRecipeReg.Location = New System.Drawing.Point(384, 128)
        Me.btnRecipeReg.Name = "btnRecipeReg"
        Me.btnRecipeReg.SetImageXGap = 0
        Me.btnRecipeReg.SetImageYGap = 0
        Me.btnRecipeReg.SetXGap = 0
        Me.btnRecipeReg.SetYGap = 0
        Me.btnRecipeReg.Size = New System.Drawing.Size(88, 24)
        Me.btnRecipeReg.TabIndex = 4
        Me.btnRecipeReg.Text = "레시피발주"
        Me.btnRecipeReg.UseVisualStyleBackColor = True
        '
        'btnExcelInsert
        '
        Me.btnExcelInsert.fnSoftButton = False
        Me.btnExcelInsert.Location = New System.Drawing.Point(288, 128)
        Me.btnExcelInsert.Name = "btnExcelInsert"
        Me.btnExcelInsert.SetImageXGap = 0
        Me.btnExcelInsert.SetImageYGap = 0
        Me.btnExcelInsert.SetXGap = 0
        Me.btnExcelInsert.SetYGap = 0
        Me.btnExcelInsert.Size = New System.Drawing.Size(88, 24)
        Me.btnExcelInsert.TabIndex = 3
        Me.btnExcelInsert.Text = "엑셀등록"
        Me.btnExcelInsert.UseVisualStyleBackColor = True
        '
        'chkUseMember
        '
        Me.chkUseMember.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkUseMember.Checked = True
        Me.chkUseMember.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseMember.Location = New System.Drawing.Point(688, 128)
        Me.chkUseMember.Name = "chkUseMember"
        Me.chkUseMember.Size = New System.Drawing.Size(88, 24)
        Me.chkUseMember.TabIndex = 5
        Me.chkUseMember.Text = "발주처사용"
        Me.chkUseMember.UseVisualStyleBackColor = True
        '
        'chkUseSchool
        '
        Me.chkUseSchool.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkUseSchool.Checked = True
        Me.chkUseSchool.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseSchool.Location = New System.Drawing.Point(784, 128)
        Me.chkUseSchool.Name = "chkUseSchool"
        Me.chkUseSchool.Size = New System.Drawing.Size(72, 24)
        Me.chkUseSchool.TabIndex = 0
        Me.chkUseSchool.Text = "학교사용"
        Me.chkUseSchool.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.btnCopy.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCopy.fnSoftButton = True
        Me.btnCopy.Image = CType(resources.GetObject("btnCopy.Image"), System.Drawing.Image)
        Me.btnCopy.Location = New System.Drawing.Point(360, 8)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.SetImageXGap = 0
        Me.btnCopy.SetImageYGap = 0
        Me.btnCopy.SetXGap = 8
        Me.btnCopy.SetYGap = 0
        Me.btnCopy.Size = New System.Drawing.Size(96, 32)
        Me.btnCopy.TabIndex = 4
        Me.btnCopy.Text = "발주 복사"
        Me.btnCopy.UseVisualStyleBackColor = False
        '
        'btnOrderExcelOpen
        '
        Me.btnOrderExcelOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnOrderExcelOpen.fnSoftButton = True
        Me.btnOrderExcelOpen.Image = CType(resources.GetObject("btnOrderExcelOpen.Image"), System.Drawing.Image)
        Me.btnOrderExcelOpen.Location = New System.Drawing.Point(464, 8)
        Me.btnOrderExcelOpen.Name = "btnOrderExcelOpen"
        Me.btnOrderExcelOpen.SetImageXGap = 0
        Me.btnOrderExcelOpen.SetImageYGap = 0
        Me.btnOrderExcelOpen.SetXGap = 8
        Me.btnOrderExcelOpen.SetYGap = 0
        Me.btnOrderExcelOpen.Size = New System.Drawing.Size(88, 32)
        Me.btnOrderExcelOpen.TabIndex = 5
        Me.btnOrderExcelOpen.Text = "임시저장" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "불러오기"
        Me.ToolTip1.SetToolTip(Me.btnOrderExcelOpen, "임시 저장된 엑셀을 다시 불러오기 합니다.")
        Me.btnOrderExcelOpen.UseVisualStyleBackColor = False
        '
        'cboGroupDiv
        '
        Me.cboGroupDiv.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboGroupDiv.DropDownHeight = 320
        Me.cboGroupDiv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGroupDiv.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboGroupDiv.FormattingEnabled = True
        Me.cboGroupDiv.IntegralHeight = False
        Me.cboGroupDiv.ItemHeight = 15
        Me.cboGroupDiv.Location = New System.Drawing.Point(256, 10)
        Me.cboGroupDiv.Name = "cboGroupDiv"
        Me.cboGroupDiv.Size = New System.Drawing.Size(112, 21)
        Me.cboGroupDiv.TabIndex = 1
        '
        'frmEstimateReg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1256, 666)
        Me.KeyPreview = True
        Me.Name = "frmEstimateReg"
        Me.Text = "발주등록"
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.pnTopButton.ResumeLayout(False)
        Me.pnlContents.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlinput.ResumeLayout(False)
        Me.pnlinput.PerformLayout()
        Me.pnlMember.ResumeLayout(False)
        Me.pnlMember.PerformLayout()
        Me.rdoGroupDiv.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtpSearchDoDate As Quariza.PriviNixDateTermPicker
    Friend WithEvents cboEstimateStatus As Quariza.VistaCombo
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents lvList As Quariza.VistaList
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader45 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader46 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlinput As Quariza.VistaFlatPanel
    Friend WithEvents dtpDoDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEtcMemo As Quariza.VistaBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtEstimateTitle As Quariza.VistaBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents UcGoodsList1 As ObmeVex.ucGoodsList
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents lblEstimateStatusText As System.Windows.Forms.Label
    Friend WithEvents chkUseSchool As System.Windows.Forms.CheckBox
    Friend WithEvents btnCopy As Quariza.PriviNixButtonTop
    Friend WithEvents btnExcelInsert As Quariza.PriviNixButtonTop
    Friend WithEvents btnOrderExcelOpen As Quariza.PriviNixButtonTop
    Friend WithEvents btnRecipeReg As Quariza.PriviNixButtonTop
    Friend WithEvents chkUseMember As System.Windows.Forms.CheckBox

    Friend WithEvents chGroupDiv As System.Windows.Forms.ColumnHeader
    Friend WithEvents rdoGroupDiv As System.Windows.Forms.Panel
    Friend WithEvents rdoGroupDiv_C As System.Windows.Forms.RadioButton
    Friend WithEvents rdoGroupDiv_B As System.Windows.Forms.RadioButton
    Friend WithEvents rdoGroupDiv_A As System.Windows.Forms.RadioButton
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cboGroupDiv As Quariza.VistaCombo
    Friend WithEvents txtCompanyNickName As Quariza.VistaBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents pnlMember As System.Windows.Forms.Panel
    Friend WithEvents btnMember As Quariza.PriviNixButtonMini
End Class
