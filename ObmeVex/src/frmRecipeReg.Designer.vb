<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecipeReg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRecipeReg))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlinput = New Quariza.VistaFlatPanel()
        Me.btnTimeDivCfg = New System.Windows.Forms.Button()
        Me.cboTimeDivIdx = New Quariza.VistaCombo()
        Me.cboFoodDivIdx = New Quariza.VistaCombo()
        Me.rdoProcess = New System.Windows.Forms.Panel()
        Me.rdoProcess_A = New System.Windows.Forms.RadioButton()
        Me.rdoProcess_B = New System.Windows.Forms.RadioButton()
        Me.chkPublicTF = New System.Windows.Forms.CheckBox()
        Me.txtEtcMemo = New Quariza.VistaBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtRecipeName = New Quariza.VistaBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnAddAll = New Quariza.PriviNixButtonTop()
        Me.pnlPrice = New Quariza.VistaFlatPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtTotCount = New Quariza.VistaBox()
        Me.lblTotCount = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtTotPrice = New Quariza.VistaBox()
        Me.lblTotPrice = New System.Windows.Forms.Label()
        Me.btnAdd = New Quariza.PriviNixButtonTop()
        Me.btnDelete = New Quariza.PriviNixButtonTop()
        Me.dgvGoods = New Quariza.VistaGrid()
        Me.BidGoodsName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BidGoodsStd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BidGoodsMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CompanyNickName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsCompany = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsStd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceShow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceSum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsInfo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsDiv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxDiv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlinput.SuspendLayout
        Me.rdoProcess.SuspendLayout
        Me.pnlPrice.SuspendLayout
        Me.TableLayoutPanel1.SuspendLayout
        Me.Panel4.SuspendLayout
        Me.Panel3.SuspendLayout
        CType(Me.dgvGoods,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(988, 528)
        Me.btnCancel.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(892, 528)
        Me.btnOK.TabIndex = 2
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'pnlinput
        '
        Me.pnlinput.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.pnlinput.AutoScroll = true
        Me.pnlinput.BackColor = System.Drawing.Color.FromArgb(CType(CType(227,Byte),Integer), CType(CType(243,Byte),Integer), CType(CType(242,Byte),Integer))
        Me.pnlinput.Controls.Add(Me.btnTimeDivCfg)
        Me.pnlinput.Controls.Add(Me.cboTimeDivIdx)
        Me.pnlinput.Controls.Add(Me.cboFoodDivIdx)
        Me.pnlinput.Controls.Add(Me.rdoProcess)
        Me.pnlinput.Controls.Add(Me.chkPublicTF)
        Me.pnlinput.Controls.Add(Me.txtEtcMemo)
        Me.pnlinput.Controls.Add(Me.Label18)
        Me.pnlinput.Controls.Add(Me.txtRecipeName)
        Me.pnlinput.Controls.Add(Me.Label2)
        Me.pnlinput.Controls.Add(Me.Label1)
        Me.pnlinput.Controls.Add(Me.Label20)
        Me.pnlinput.fnColorType = Quariza.VistaFlatPanel.ColorType.Green
        Me.pnlinput.fnSetText = ""
        Me.pnlinput.fnTitleVisibleTF = false
        Me.pnlinput.Location = New System.Drawing.Point(8, 8)
        Me.pnlinput.Name = "pnlinput"
        Me.pnlinput.Size = New System.Drawing.Size(1068, 120)
        Me.pnlinput.TabIndex = 0
        '
        'btnTimeDivCfg
        '
        Me.btnTimeDivCfg.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnTimeDivCfg.Image = CType(resources.GetObject("btnTimeDivCfg.Image"),System.Drawing.Image)
        Me.btnTimeDivCfg.Location = New System.Drawing.Point(578, 14)
        Me.btnTimeDivCfg.Name = "btnTimeDivCfg"
        Me.btnTimeDivCfg.Size = New System.Drawing.Size(24, 24)
        Me.btnTimeDivCfg.TabIndex = 4
        Me.btnTimeDivCfg.TabStop = false
        Me.btnTimeDivCfg.UseVisualStyleBackColor = true
        '
        'cboTimeDivIdx
        '
        Me.cboTimeDivIdx.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cboTimeDivIdx.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboTimeDivIdx.DropDownHeight = 320
        Me.cboTimeDivIdx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimeDivIdx.Font = New System.Drawing.Font("굴림", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129,Byte))
        Me.cboTimeDivIdx.FormattingEnabled = true
        Me.cboTimeDivIdx.IntegralHeight = false
        Me.cboTimeDivIdx.ItemHeight = 15
        Me.cboTimeDivIdx.Location = New System.Drawing.Point(282, 16)
        Me.cboTimeDivIdx.Name = "cboTimeDivIdx"
        Me.cboTimeDivIdx.Size = New System.Drawing.Size(96, 21)
        Me.cboTimeDivIdx.TabIndex = 1
        '
        'cboFoodDivIdx
        '
        Me.cboFoodDivIdx.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cboFoodDivIdx.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboFoodDivIdx.DropDownHeight = 320
        Me.cboFoodDivIdx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFoodDivIdx.Font = New System.Drawing.Font("굴림", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129,Byte))
        Me.cboFoodDivIdx.FormattingEnabled = true
        Me.cboFoodDivIdx.IntegralHeight = false
        Me.cboFoodDivIdx.ItemHeight = 15
        Me.cboFoodDivIdx.Location = New System.Drawing.Point(474, 16)
        Me.cboFoodDivIdx.Name = "cboFoodDivIdx"
        Me.cboFoodDivIdx.Size = New System.Drawing.Size(96, 21)
        Me.cboFoodDivIdx.TabIndex = 3
        '
        'rdoProcess
        '
        Me.rdoProcess.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rdoProcess.BackColor = System.Drawing.Color.Transparent
        Me.rdoProcess.Controls.Add(Me.rdoProcess_A)
        Me.rdoProcess.Controls.Add(Me.rdoProcess_B)
        Me.rdoProcess.Location = New System.Drawing.Point(578, 46)
        Me.rdoProcess.Name = "rdoProcess"
        Me.rdoProcess.Size = New System.Drawing.Size(136, 24)
        Me.rdoProcess.TabIndex = 7
        '
        'rdoProcess_A
        '
        Me.rdoProcess_A.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.rdoProcess_A.BackColor = System.Drawing.Color.Transparent
        Me.rdoProcess_A.Checked = true
        Me.rdoProcess_A.ForeColor = System.Drawing.Color.Black
        Me.rdoProcess_A.Location = New System.Drawing.Point(0, 2)
        Me.rdoProcess_A.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoProcess_A.Name = "rdoProcess_A"
        Me.rdoProcess_A.Size = New System.Drawing.Size(56, 21)
        Me.rdoProcess_A.TabIndex = 0
        Me.rdoProcess_A.TabStop = true
        Me.rdoProcess_A.Text = "사용"
        Me.rdoProcess_A.UseVisualStyleBackColor = false
        '
        'rdoProcess_B
        '
        Me.rdoProcess_B.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.rdoProcess_B.BackColor = System.Drawing.Color.Transparent
        Me.rdoProcess_B.ForeColor = System.Drawing.Color.Black
        Me.rdoProcess_B.Location = New System.Drawing.Point(64, 2)
        Me.rdoProcess_B.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoProcess_B.Name = "rdoProcess_B"
        Me.rdoProcess_B.Size = New System.Drawing.Size(56, 21)
        Me.rdoProcess_B.TabIndex = 1
        Me.rdoProcess_B.Text = "중지"
        Me.rdoProcess_B.UseVisualStyleBackColor = false
        '
        'chkPublicTF
        '
        Me.chkPublicTF.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkPublicTF.BackColor = System.Drawing.Color.Transparent
        Me.chkPublicTF.Checked = true
        Me.chkPublicTF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPublicTF.ForeColor = System.Drawing.Color.Black
        Me.chkPublicTF.Location = New System.Drawing.Point(762, 80)
        Me.chkPublicTF.Name = "chkPublicTF"
        Me.chkPublicTF.Size = New System.Drawing.Size(72, 21)
        Me.chkPublicTF.TabIndex = 10
        Me.chkPublicTF.Text = "공개"
        Me.chkPublicTF.UseVisualStyleBackColor = false
        '
        'txtEtcMemo
        '
        Me.txtEtcMemo.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtEtcMemo.fnInputAutoComma = false
        Me.txtEtcMemo.fnInputDecimalPoint = false
        Me.txtEtcMemo.fnInputMinus = false
        Me.txtEtcMemo.fnInputNumber = false
        Me.txtEtcMemo.fnInputPlus = false
        Me.txtEtcMemo.fnInputRequire = false
        Me.txtEtcMemo.fnSetBackColorChange = true
        Me.txtEtcMemo.fnSetEnterToTabTF = true
        Me.txtEtcMemo.fnTextDefault = ""
        Me.txtEtcMemo.ForeColor = System.Drawing.Color.Black
        Me.txtEtcMemo.Location = New System.Drawing.Point(282, 80)
        Me.txtEtcMemo.MaxLength = 100
        Me.txtEtcMemo.Name = "txtEtcMemo"
        Me.txtEtcMemo.Size = New System.Drawing.Size(472, 21)
        Me.txtEtcMemo.TabIndex = 9
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(194, 80)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 21)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "메모"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRecipeName
        '
        Me.txtRecipeName.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtRecipeName.fnInputAutoComma = false
        Me.txtRecipeName.fnInputDecimalPoint = false
        Me.txtRecipeName.fnInputMinus = false
        Me.txtRecipeName.fnInputNumber = false
        Me.txtRecipeName.fnInputPlus = false
        Me.txtRecipeName.fnInputRequire = false
        Me.txtRecipeName.fnSetBackColorChange = true
        Me.txtRecipeName.fnSetEnterToTabTF = true
        Me.txtRecipeName.fnTextDefault = ""
        Me.txtRecipeName.ForeColor = System.Drawing.Color.Black
        Me.txtRecipeName.Location = New System.Drawing.Point(282, 48)
        Me.txtRecipeName.MaxLength = 100
        Me.txtRecipeName.Name = "txtRecipeName"
        Me.txtRecipeName.Size = New System.Drawing.Size(288, 21)
        Me.txtRecipeName.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(386, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 21)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "주/부식구분"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(194, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "급식종류"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(194, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 21)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "레시피명"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnAddAll
        '
        Me.btnAddAll.fnSoftButton = false
        Me.btnAddAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddAll.Location = New System.Drawing.Point(200, 136)
        Me.btnAddAll.Name = "btnAddAll"
        Me.btnAddAll.SetImageXGap = 0
        Me.btnAddAll.SetImageYGap = 0
        Me.btnAddAll.SetXGap = 0
        Me.btnAddAll.SetYGap = 0
        Me.btnAddAll.Size = New System.Drawing.Size(88, 24)
        Me.btnAddAll.TabIndex = 15
        Me.btnAddAll.Text = "상품 일괄추가"
        Me.btnAddAll.UseVisualStyleBackColor = true
        '
        'pnlPrice
        '
        Me.pnlPrice.BackColor = System.Drawing.Color.FromArgb(CType(CType(252,Byte),Integer), CType(CType(251,Byte),Integer), CType(CType(239,Byte),Integer))
        Me.pnlPrice.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlPrice.fnColorType = Quariza.VistaFlatPanel.ColorType.Mustard
        Me.pnlPrice.fnSetText = ""
        Me.pnlPrice.fnTitleVisibleTF = false
        Me.pnlPrice.Location = New System.Drawing.Point(8, 488)
        Me.pnlPrice.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlPrice.Name = "pnlPrice"
        Me.pnlPrice.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.pnlPrice.Size = New System.Drawing.Size(1068, 32)
        Me.pnlPrice.TabIndex = 14
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(14, 6)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1040, 21)
        Me.TableLayoutPanel1.TabIndex = 14
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.txtTotCount)
        Me.Panel4.Controls.Add(Me.lblTotCount)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(780, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(260, 21)
        Me.Panel4.TabIndex = 12
        '
        'txtTotCount
        '
        Me.txtTotCount.BackColor = System.Drawing.SystemColors.Info
        Me.txtTotCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTotCount.fnInputAutoComma = true
        Me.txtTotCount.fnInputDecimalPoint = true
        Me.txtTotCount.fnInputMinus = false
        Me.txtTotCount.fnInputNumber = true
        Me.txtTotCount.fnInputPlus = false
        Me.txtTotCount.fnInputRequire = false
        Me.txtTotCount.fnSetBackColorChange = true
        Me.txtTotCount.fnSetEnterToTabTF = false
        Me.txtTotCount.fnTextDefault = ""
        Me.txtTotCount.Font = New System.Drawing.Font("굴림", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129,Byte))
        Me.txtTotCount.ForeColor = System.Drawing.Color.Black
        Me.txtTotCount.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTotCount.Location = New System.Drawing.Point(88, 0)
        Me.txtTotCount.MaxLength = 10
        Me.txtTotCount.Name = "txtTotCount"
        Me.txtTotCount.ReadOnly = true
        Me.txtTotCount.Size = New System.Drawing.Size(172, 21)
        Me.txtTotCount.TabIndex = 1
        Me.txtTotCount.TabStop = false
        Me.txtTotCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTotCount
        '
        Me.lblTotCount.BackColor = System.Drawing.Color.Transparent
        Me.lblTotCount.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTotCount.ForeColor = System.Drawing.Color.Black
        Me.lblTotCount.Location = New System.Drawing.Point(0, 0)
        Me.lblTotCount.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotCount.Name = "lblTotCount"
        Me.lblTotCount.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.lblTotCount.Size = New System.Drawing.Size(88, 21)
        Me.lblTotCount.TabIndex = 0
        Me.lblTotCount.Text = "수량"
        Me.lblTotCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.txtTotPrice)
        Me.Panel3.Controls.Add(Me.lblTotPrice)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(520, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(260, 21)
        Me.Panel3.TabIndex = 15
        '
        'txtTotPrice
        '
        Me.txtTotPrice.BackColor = System.Drawing.SystemColors.Info
        Me.txtTotPrice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTotPrice.fnInputAutoComma = true
        Me.txtTotPrice.fnInputDecimalPoint = true
        Me.txtTotPrice.fnInputMinus = false
        Me.txtTotPrice.fnInputNumber = true
        Me.txtTotPrice.fnInputPlus = false
        Me.txtTotPrice.fnInputRequire = false
        Me.txtTotPrice.fnSetBackColorChange = true
        Me.txtTotPrice.fnSetEnterToTabTF = false
        Me.txtTotPrice.fnTextDefault = ""
        Me.txtTotPrice.Font = New System.Drawing.Font("굴림", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129,Byte))
        Me.txtTotPrice.ForeColor = System.Drawing.Color.Black
        Me.txtTotPrice.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTotPrice.Location = New System.Drawing.Point(88, 0)
        Me.txtTotPrice.MaxLength = 10
        Me.txtTotPrice.Name = "txtTotPrice"
        Me.txtTotPrice.ReadOnly = true
        Me.txtTotPrice.Size = New System.Drawing.Size(172, 21)
        Me.txtTotPrice.TabIndex = 1
        Me.txtTotPrice.TabStop = false
        Me.txtTotPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTotPrice
        '
        Me.lblTotPrice.BackColor = System.Drawing.Color.Transparent
        Me.lblTotPrice.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTotPrice.ForeColor = System.Drawing.Color.Black
        Me.lblTotPrice.Location = New System.Drawing.Point(0, 0)
        Me.lblTotPrice.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotPrice.Name = "lblTotPrice"
        Me.lblTotPrice.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.lblTotPrice.Size = New System.Drawing.Size(88, 21)
        Me.lblTotPrice.TabIndex = 0
        Me.lblTotPrice.Text = "합계금액"
        Me.lblTotPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnAdd
        '
        Me.btnAdd.fnSoftButton = false
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(8, 136)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.SetImageXGap = 0
        Me.btnAdd.SetImageYGap = 0
        Me.btnAdd.SetXGap = 0
        Me.btnAdd.SetYGap = 0
        Me.btnAdd.Size = New System.Drawing.Size(88, 24)
        Me.btnAdd.TabIndex = 11
        Me.btnAdd.Text = "상품추가"
        Me.ToolTip1.SetToolTip(Me.btnAdd, "추가 Ctrl + A"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"삽입 Ctrl + I"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10))
        Me.btnAdd.UseVisualStyleBackColor = true
        '
        'btnDelete
        '
        Me.btnDelete.fnSoftButton = false
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(104, 136)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.SetImageXGap = 0
        Me.btnDelete.SetImageYGap = 0
        Me.btnDelete.SetXGap = 0
        Me.btnDelete.SetYGap = 0
        Me.btnDelete.Size = New System.Drawing.Size(88, 24)
        Me.btnDelete.TabIndex = 12
        Me.btnDelete.Text = "상품삭제"
        Me.ToolTip1.SetToolTip(Me.btnDelete, "Ctrl + D")
        Me.btnDelete.UseVisualStyleBackColor = true
        '
        'dgvGoods
        '
        Me.dgvGoods.AllowDrop = true
        Me.dgvGoods.AllowUserToDeleteRows = false
        Me.dgvGoods.AllowUserToOrderColumns = true
        Me.dgvGoods.AllowUserToResizeRows = false
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgvGoods.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGoods.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.dgvGoods.BackgroundColor = System.Drawing.Color.White
        Me.dgvGoods.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvGoods.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.Font = New System.Drawing.Font("굴림", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129,Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGoods.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvGoods.ColumnHeadersHeight = 24
        Me.dgvGoods.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvGoods.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BidGoodsName, Me.BidGoodsStd, Me.Unit, Me.BidGoodsMemo, Me.GoodsCount, Me.CompanyNickName, Me.GoodsCompany, Me.GoodsName, Me.GoodsStd, Me.UnitText, Me.GoodsPriceShow, Me.GoodsPriceSum, Me.DetailMemo, Me.Nation, Me.GoodsInfo, Me.GoodsIdx, Me.GoodsDiv, Me.TaxDiv, Me.DetailIdx})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("굴림", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129,Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGoods.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvGoods.fnCurrentListItemKey = ""
        Me.dgvGoods.fnDataUpdateTF = false
        Me.dgvGoods.fnFullRowSelectTF = false
        Me.dgvGoods.fnSelectedIndex = -1
        Me.dgvGoods.fnSetColumnSizeSaveTF = true
        Me.dgvGoods.fnSetColumnSizeSaveXMLTF = true
        Me.dgvGoods.fnSetEnterToTabTF = true
        Me.dgvGoods.fnSetHearderCombineTF = false
        Me.dgvGoods.fnSetShowRowNumber = true
        Me.dgvGoods.fnUseFilterTF = false
        Me.dgvGoods.fnUseFinderTF = true
        Me.dgvGoods.fnUseHideTF = false
        Me.dgvGoods.fnUseTopRowTF = false
        Me.dgvGoods.GridColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.dgvGoods.Location = New System.Drawing.Point(8, 168)
        Me.dgvGoods.MultiSelect = false
        Me.dgvGoods.Name = "dgvGoods"
        Me.dgvGoods.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("굴림", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129,Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGoods.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvGoods.RowHeadersWidth = 50
        Me.dgvGoods.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvGoods.RowTemplate.Height = 23
        Me.dgvGoods.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvGoods.ShowCellErrors = false
        Me.dgvGoods.ShowCellToolTips = false
        Me.dgvGoods.ShowEditingIcon = false
        Me.dgvGoods.ShowRowErrors = false
        Me.dgvGoods.Size = New System.Drawing.Size(1068, 312)
        Me.dgvGoods.TabIndex = 13
        '
        'BidGoodsName
        '
        Me.BidGoodsName.DataPropertyName = "BidGoodsName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BidGoodsName.DefaultCellStyle = DataGridViewCellStyle5
        Me.BidGoodsName.HeaderText = "상품명"
        Me.BidGoodsName.Name = "BidGoodsName"
        Me.BidGoodsName.Width = 120
        '
        'BidGoodsStd
        '
        Me.BidGoodsStd.DataPropertyName = "BidGoodsStd"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BidGoodsStd.DefaultCellStyle = DataGridViewCellStyle6
        Me.BidGoodsStd.HeaderText = "규격"
        Me.BidGoodsStd.Name = "BidGoodsStd"
        Me.BidGoodsStd.Width = 60
        '
        'Unit
        '
        Me.Unit.DataPropertyName = "Unit"
        Me.Unit.HeaderText = "단위"
        Me.Unit.Name = "Unit"
        Me.Unit.Width = 40
        '
        'BidGoodsMemo
        '
        Me.BidGoodsMemo.DataPropertyName = "BidGoodsMemo"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BidGoodsMemo.DefaultCellStyle = DataGridViewCellStyle7
        Me.BidGoodsMemo.HeaderText = "식품설명"
        Me.BidGoodsMemo.Name = "BidGoodsMemo"
        Me.BidGoodsMemo.Width = 200
        '
        'GoodsCount
        '
        Me.GoodsCount.DataPropertyName = "GoodsCount"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.NullValue = Nothing
        Me.GoodsCount.DefaultCellStyle = DataGridViewCellStyle8
        Me.GoodsCount.HeaderText = "수량"
        Me.GoodsCount.Name = "GoodsCount"
        Me.GoodsCount.Width = 50
        '
        'CompanyNickName
        '
        Me.CompanyNickName.DataPropertyName = "CompanyNickName"
        Me.CompanyNickName.HeaderText = "매입처"
        Me.CompanyNickName.Name = "CompanyNickName"
        Me.CompanyNickName.ReadOnly = true
        Me.CompanyNickName.Visible = false
        Me.CompanyNickName.Width = 80
        '
        'GoodsCompany
        '
        Me.GoodsCompany.DataPropertyName = "GoodsCompany"
        Me.GoodsCompany.HeaderText = "제조사"
        Me.GoodsCompany.Name = "GoodsCompany"
        Me.GoodsCompany.ReadOnly = true
        Me.GoodsCompany.Width = 80
        '
        'GoodsName
        '
        Me.GoodsName.DataPropertyName = "GoodsName"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsName.DefaultCellStyle = DataGridViewCellStyle9
        Me.GoodsName.HeaderText = "상품명"
        Me.GoodsName.Name = "GoodsName"
        Me.GoodsName.Width = 150
        '
        'GoodsStd
        '
        Me.GoodsStd.DataPropertyName = "GoodsStd"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsStd.DefaultCellStyle = DataGridViewCellStyle10
        Me.GoodsStd.HeaderText = "규격"
        Me.GoodsStd.Name = "GoodsStd"
        Me.GoodsStd.ReadOnly = true
        '
        'UnitText
        '
        Me.UnitText.DataPropertyName = "UnitText"
        Me.UnitText.HeaderText = "단위"
        Me.UnitText.Name = "UnitText"
        Me.UnitText.ReadOnly = true
        Me.UnitText.Width = 60
        '
        'GoodsPriceShow
        '
        Me.GoodsPriceShow.DataPropertyName = "GoodsPriceShow"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.NullValue = Nothing
        Me.GoodsPriceShow.DefaultCellStyle = DataGridViewCellStyle11
        Me.GoodsPriceShow.HeaderText = "단가"
        Me.GoodsPriceShow.Name = "GoodsPriceShow"
        Me.GoodsPriceShow.ReadOnly = true
        Me.GoodsPriceShow.Width = 80
        '
        'GoodsPriceSum
        '
        Me.GoodsPriceSum.DataPropertyName = "GoodsPriceSum"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.NullValue = Nothing
        Me.GoodsPriceSum.DefaultCellStyle = DataGridViewCellStyle12
        Me.GoodsPriceSum.HeaderText = "합계금액"
        Me.GoodsPriceSum.Name = "GoodsPriceSum"
        Me.GoodsPriceSum.ReadOnly = true
        Me.GoodsPriceSum.Width = 90
        '
        'DetailMemo
        '
        Me.DetailMemo.DataPropertyName = "DetailMemo"
        Me.DetailMemo.HeaderText = "비고"
        Me.DetailMemo.Name = "DetailMemo"
        Me.DetailMemo.Width = 120
        '
        'Nation
        '
        Me.Nation.DataPropertyName = "Nation"
        Me.Nation.HeaderText = "원산지"
        Me.Nation.Name = "Nation"
        Me.Nation.ReadOnly = true
        '
        'GoodsInfo
        '
        Me.GoodsInfo.DataPropertyName = "GoodsInfo"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsInfo.DefaultCellStyle = DataGridViewCellStyle13
        Me.GoodsInfo.HeaderText = "적요"
        Me.GoodsInfo.Name = "GoodsInfo"
        Me.GoodsInfo.ReadOnly = true
        Me.GoodsInfo.Width = 120
        '
        'GoodsIdx
        '
        Me.GoodsIdx.DataPropertyName = "GoodsIdx"
        DataGridViewCellStyle14.NullValue = "0"
        Me.GoodsIdx.DefaultCellStyle = DataGridViewCellStyle14
        Me.GoodsIdx.HeaderText = "GoodsIdx"
        Me.GoodsIdx.Name = "GoodsIdx"
        Me.GoodsIdx.Visible = false
        '
        'GoodsDiv
        '
        Me.GoodsDiv.DataPropertyName = "GoodsDiv"
        Me.GoodsDiv.HeaderText = "GoodsDiv"
        Me.GoodsDiv.Name = "GoodsDiv"
        Me.GoodsDiv.Visible = false
        '
        'TaxDiv
        '
        Me.TaxDiv.DataPropertyName = "TaxDiv"
        Me.TaxDiv.HeaderText = "TaxDiv"
        Me.TaxDiv.Name = "TaxDiv"
        Me.TaxDiv.ReadOnly = true
        Me.TaxDiv.Visible = false
        '
        'DetailIdx
        '
        Me.DetailIdx.DataPropertyName = "DetailIdx"
        Me.DetailIdx.HeaderText = "DetailIdx"
        Me.DetailIdx.Name = "DetailIdx"
        Me.DetailIdx.Visible = false
        '
        'frmRecipeReg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 12!)
        Me.ClientSize = New System.Drawing.Size(1084, 560)
        Me.Controls.Add(Me.btnAddAll)
        Me.Controls.Add(Me.pnlPrice)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.dgvGoods)
        Me.Controls.Add(Me.pnlinput)
        Me.Name = "frmRecipeReg"
        Me.Text = "레시피 입력/수정"
        Me.Controls.SetChildIndex(Me.pnlinput, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.dgvGoods, 0)
        Me.Controls.SetChildIndex(Me.btnDelete, 0)
        Me.Controls.SetChildIndex(Me.btnAdd, 0)
        Me.Controls.SetChildIndex(Me.pnlPrice, 0)
        Me.Controls.SetChildIndex(Me.btnAddAll, 0)
        Me.pnlinput.ResumeLayout(false)
        Me.pnlinput.PerformLayout
        Me.rdoProcess.ResumeLayout(false)
        Me.pnlPrice.ResumeLayout(false)
        Me.TableLayoutPanel1.ResumeLayout(false)
        Me.Panel4.ResumeLayout(false)
        Me.Panel4.PerformLayout
        Me.Panel3.ResumeLayout(false)
        Me.Panel3.PerformLayout
        CType(Me.dgvGoods,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents pnlinput As Quariza.VistaFlatPanel
    Friend WithEvents txtRecipeName As Quariza.VistaBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtEtcMemo As Quariza.VistaBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkPublicTF As System.Windows.Forms.CheckBox
    Friend WithEvents rdoProcess As System.Windows.Forms.Panel
    Friend WithEvents rdoProcess_A As System.Windows.Forms.RadioButton
    Friend WithEvents rdoProcess_B As System.Windows.Forms.RadioButton
    Friend WithEvents cboTimeDivIdx As Quariza.VistaCombo
    Friend WithEvents cboFoodDivIdx As Quariza.VistaCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnTimeDivCfg As System.Windows.Forms.Button
    Friend WithEvents btnAddAll As Quariza.PriviNixButtonTop
    Friend WithEvents pnlPrice As Quariza.VistaFlatPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtTotCount As Quariza.VistaBox
    Friend WithEvents lblTotCount As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtTotPrice As Quariza.VistaBox
    Friend WithEvents lblTotPrice As System.Windows.Forms.Label
    Friend WithEvents btnAdd As Quariza.PriviNixButtonTop
    Friend WithEvents btnDelete As Quariza.PriviNixButtonTop
    Friend WithEvents dgvGoods As Quariza.VistaGrid
    Friend WithEvents BidGoodsName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BidGoodsStd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Unit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BidGoodsMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CompanyNickName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsCompany As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsStd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPriceShow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPriceSum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DetailMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsInfo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsDiv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxDiv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DetailIdx As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
