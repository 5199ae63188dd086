<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuManager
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenuManager))
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dtpSearchDoDate = New Quariza.PriviNixDateTermPicker()
        Me.dgvMenu = New Quariza.VistaGrid()
        Me.TimeDIvName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeDivIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.txtTotCount = New Quariza.VistaBox()
        Me.lblTotCount = New System.Windows.Forms.Label()
        Me.txtTotPrice = New Quariza.VistaBox()
        Me.lblTotPrice = New System.Windows.Forms.Label()
        Me.pnlinput = New Quariza.VistaFlatPanel()
        Me.btnTimeDivCfg = New System.Windows.Forms.Button()
        Me.txtGoodsPriceOrg = New Quariza.VistaBox()
        Me.txtServingCount = New Quariza.VistaBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvDetail = New Quariza.VistaGrid()
        Me.RecipeName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RecipePriceOrg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RecipeIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboTimeDivIdx = New Quariza.VistaCombo()
        Me.btnDetailAdd = New Quariza.PriviNixButtonTop()
        Me.btnDetailDelete = New Quariza.PriviNixButtonTop()
        Me.dtpDoDate = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtEtcMemo = New Quariza.VistaBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvSell = New Quariza.VistaGrid()
        Me.CompanyTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceShow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceSum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MemberIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutputIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnSendOrder = New Quariza.PriviNixButtonTop()
        Me.btnCopy = New Quariza.PriviNixButtonTop()
        Me.btnBidDetailReg = New Quariza.PriviNixButtonTop()
        Me.pnlStatus.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.pnTopButton.SuspendLayout()
        Me.pnlContents.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRight.SuspendLayout()
        Me.pnlinput.SuspendLayout()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSell, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.dtpSearchDoDate)
        Me.pnlSearch.Controls.SetChildIndex(Me.txtKeyword, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.dtpSearchDoDate, 0)
        '
        'txtKeyword
        '
        Me.txtKeyword.Location = New System.Drawing.Point(256, 10)
        '
        'pnlContents
        '
        Me.pnlContents.Controls.Add(Me.dgvMenu)
        Me.pnlContents.Controls.Add(Me.Splitter1)
        Me.pnlContents.Controls.Add(Me.pnlRight)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnBidDetailReg)
        Me.Panel1.Controls.Add(Me.btnCopy)
        Me.Panel1.Controls.Add(Me.btnSendOrder)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentPrint, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentClose, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentRefresh, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentExcel, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentInit, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentSave, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentDelete, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnSendOrder, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnCopy, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnBidDetailReg, 0)
        '
        'btnParentClose
        '
        Me.btnParentClose.Location = New System.Drawing.Point(848, 8)
        '
        'btnParentPrint
        '
        Me.btnParentPrint.Location = New System.Drawing.Point(672, 8)
        '
        'btnParentExcel
        '
        Me.btnParentExcel.Location = New System.Drawing.Point(760, 8)
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(384, 10)
        '
        'dtpSearchDoDate
        '
        Me.dtpSearchDoDate.BackColor = System.Drawing.Color.Transparent
        Me.dtpSearchDoDate.fnSetCalendarEnentEnabled = False
        Me.dtpSearchDoDate.fnSetCustomFormat = "yyyy-MM-dd"
        Me.dtpSearchDoDate.fnSetCustomFormatUseTF = False
        Me.dtpSearchDoDate.fnSetEnterToTabTF = False
        Me.dtpSearchDoDate.fnSetMaxTerm = 36
        Me.dtpSearchDoDate.fnSetPreNextTerm = Quariza.PriviNixDateTermPicker.PreNextTermDiv.PreNextDay
        Me.dtpSearchDoDate.fnSetViewDefaultTerm = True
        Me.dtpSearchDoDate.fnSetViewTermEnabled = True
        Me.dtpSearchDoDate.Location = New System.Drawing.Point(8, 10)
        Me.dtpSearchDoDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpSearchDoDate.Name = "dtpSearchDoDate"
        Me.dtpSearchDoDate.Size = New System.Drawing.Size(240, 21)
        Me.dtpSearchDoDate.TabIndex = 5
        '
        'dgvMenu
        '
        Me.dgvMenu.AllowUserToAddRows = False
        Me.dgvMenu.AllowUserToDeleteRows = False
        Me.dgvMenu.AllowUserToOrderColumns = True
        Me.dgvMenu.AllowUserToResizeRows = False
        DataGridViewCellStyle48.BackColor = System.Drawing.Color.White
        Me.dgvMenu.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle48
        Me.dgvMenu.BackgroundColor = System.Drawing.Color.White
        Me.dgvMenu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvMenu.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgvMenu.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle49.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle49.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle49.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle49.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle49.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle49.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMenu.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle49
        Me.dgvMenu.ColumnHeadersHeight = 24
        Me.dgvMenu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMenu.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TimeDIvName, Me.TimeDivIdx})
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle50.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle50.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle50.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle50.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle50.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle50.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMenu.DefaultCellStyle = DataGridViewCellStyle50
        Me.dgvMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMenu.fnCurrentListItemKey = ""
        Me.dgvMenu.fnDataUpdateTF = False
        Me.dgvMenu.fnFullRowSelectTF = False
        Me.dgvMenu.fnSelectedIndex = -1
        Me.dgvMenu.fnSetColumnSizeSaveTF = True
        Me.dgvMenu.fnSetColumnSizeSaveXMLTF = True
        Me.dgvMenu.fnSetEnterToTabTF = False
        Me.dgvMenu.fnSetHearderCombineTF = False
        Me.dgvMenu.fnSetShowRowNumber = False
        Me.dgvMenu.fnUseFilterTF = False
        Me.dgvMenu.fnUseFinderTF = True
        Me.dgvMenu.fnUseHideTF = False
        Me.dgvMenu.fnUseTopRowTF = False
        Me.dgvMenu.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvMenu.Location = New System.Drawing.Point(0, 0)
        Me.dgvMenu.MultiSelect = False
        Me.dgvMenu.Name = "dgvMenu"
        Me.dgvMenu.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle51.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle51.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle51.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle51.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle51.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle51.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMenu.RowHeadersDefaultCellStyle = DataGridViewCellStyle51
        Me.dgvMenu.RowHeadersVisible = False
        Me.dgvMenu.RowHeadersWidth = 50
        Me.dgvMenu.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvMenu.RowTemplate.Height = 90
        Me.dgvMenu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvMenu.ShowCellErrors = False
        Me.dgvMenu.ShowEditingIcon = False
        Me.dgvMenu.ShowRowErrors = False
        Me.dgvMenu.Size = New System.Drawing.Size(680, 536)
        Me.dgvMenu.TabIndex = 13
        '
        'TimeDIvName
        '
        Me.TimeDIvName.DataPropertyName = "TimeDIvName"
        Me.TimeDIvName.Frozen = True
        Me.TimeDIvName.HeaderText = "구분"
        Me.TimeDIvName.Name = "TimeDIvName"
        Me.TimeDIvName.ReadOnly = True
        Me.TimeDIvName.Width = 80
        '
        'TimeDivIdx
        '
        Me.TimeDivIdx.DataPropertyName = "TimeDivIdx"
        Me.TimeDivIdx.HeaderText = "TimeDivIdx"
        Me.TimeDivIdx.Name = "TimeDivIdx"
        Me.TimeDivIdx.ReadOnly = True
        Me.TimeDivIdx.Visible = False
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.White
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter1.Location = New System.Drawing.Point(680, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 536)
        Me.Splitter1.TabIndex = 14
        Me.Splitter1.TabStop = False
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.txtTotCount)
        Me.pnlRight.Controls.Add(Me.lblTotCount)
        Me.pnlRight.Controls.Add(Me.txtTotPrice)
        Me.pnlRight.Controls.Add(Me.lblTotPrice)
        Me.pnlRight.Controls.Add(Me.pnlinput)
        Me.pnlRight.Controls.Add(Me.dgvSell)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Location = New System.Drawing.Point(688, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(552, 536)
        Me.pnlRight.TabIndex = 15
        '
        'txtTotCount
        '
        Me.txtTotCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotCount.BackColor = System.Drawing.SystemColors.Info
        Me.txtTotCount.fnInputAutoComma = True
        Me.txtTotCount.fnInputDecimalPoint = True
        Me.txtTotCount.fnInputMinus = False
        Me.txtTotCount.fnInputNumber = True
        Me.txtTotCount.fnInputPlus = False
        Me.txtTotCount.fnInputRequire = False
        Me.txtTotCount.fnSetBackColorChange = True
        Me.txtTotCount.fnSetEnterToTabTF = False
        Me.txtTotCount.fnTextDefault = ""
        Me.txtTotCount.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtTotCount.ForeColor = System.Drawing.Color.Black
        Me.txtTotCount.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTotCount.Location = New System.Drawing.Point(200, 510)
        Me.txtTotCount.MaxLength = 10
        Me.txtTotCount.Name = "txtTotCount"
        Me.txtTotCount.ReadOnly = True
        Me.txtTotCount.Size = New System.Drawing.Size(72, 21)
        Me.txtTotCount.TabIndex = 21
        Me.txtTotCount.TabStop = False
        Me.txtTotCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTotCount
        '
        Me.lblTotCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotCount.BackColor = System.Drawing.Color.Transparent
        Me.lblTotCount.ForeColor = System.Drawing.Color.Black
        Me.lblTotCount.Location = New System.Drawing.Point(112, 510)
        Me.lblTotCount.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotCount.Name = "lblTotCount"
        Me.lblTotCount.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.lblTotCount.Size = New System.Drawing.Size(88, 21)
        Me.lblTotCount.TabIndex = 20
        Me.lblTotCount.Text = "수량"
        Me.lblTotCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotPrice
        '
        Me.txtTotPrice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotPrice.BackColor = System.Drawing.SystemColors.Info
        Me.txtTotPrice.fnInputAutoComma = True
        Me.txtTotPrice.fnInputDecimalPoint = True
        Me.txtTotPrice.fnInputMinus = False
        Me.txtTotPrice.fnInputNumber = True
        Me.txtTotPrice.fnInputPlus = False
        Me.txtTotPrice.fnInputRequire = False
        Me.txtTotPrice.fnSetBackColorChange = True
        Me.txtTotPrice.fnSetEnterToTabTF = False
        Me.txtTotPrice.fnTextDefault = ""
        Me.txtTotPrice.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtTotPrice.ForeColor = System.Drawing.Color.Black
        Me.txtTotPrice.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTotPrice.Location = New System.Drawing.Point(360, 510)
        Me.txtTotPrice.MaxLength = 10
        Me.txtTotPrice.Name = "txtTotPrice"
        Me.txtTotPrice.ReadOnly = True
        Me.txtTotPrice.Size = New System.Drawing.Size(184, 21)
        Me.txtTotPrice.TabIndex = 18
        Me.txtTotPrice.TabStop = False
        Me.txtTotPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTotPrice
        '
        Me.lblTotPrice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotPrice.BackColor = System.Drawing.Color.Transparent
        Me.lblTotPrice.ForeColor = System.Drawing.Color.Black
        Me.lblTotPrice.Location = New System.Drawing.Point(272, 510)
        Me.lblTotPrice.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotPrice.Name = "lblTotPrice"
        Me.lblTotPrice.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.lblTotPrice.Size = New System.Drawing.Size(88, 21)
        Me.lblTotPrice.TabIndex = 17
        Me.lblTotPrice.Text = "합계금액"
        Me.lblTotPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlinput
        '
        Me.pnlinput.AutoScroll = True
        Me.pnlinput.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.pnlinput.Controls.Add(Me.btnTimeDivCfg)
        Me.pnlinput.Controls.Add(Me.txtGoodsPriceOrg)
        Me.pnlinput.Controls.Add(Me.txtServingCount)
        Me.pnlinput.Controls.Add(Me.Label2)
        Me.pnlinput.Controls.Add(Me.dgvDetail)
        Me.pnlinput.Controls.Add(Me.cboTimeDivIdx)
        Me.pnlinput.Controls.Add(Me.btnDetailAdd)
        Me.pnlinput.Controls.Add(Me.btnDetailDelete)
        Me.pnlinput.Controls.Add(Me.dtpDoDate)
        Me.pnlinput.Controls.Add(Me.Label6)
        Me.pnlinput.Controls.Add(Me.txtEtcMemo)
        Me.pnlinput.Controls.Add(Me.Label3)
        Me.pnlinput.Controls.Add(Me.Label18)
        Me.pnlinput.Controls.Add(Me.Label1)
        Me.pnlinput.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlinput.fnColorType = Quariza.VistaFlatPanel.ColorType.Green
        Me.pnlinput.fnSetText = ""
        Me.pnlinput.fnTitleVisibleTF = False
        Me.pnlinput.Location = New System.Drawing.Point(0, 0)
        Me.pnlinput.Name = "pnlinput"
        Me.pnlinput.Size = New System.Drawing.Size(552, 264)
        Me.pnlinput.TabIndex = 0
        '
        'btnTimeDivCfg
        '
        Me.btnTimeDivCfg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTimeDivCfg.Image = CType(resources.GetObject("btnTimeDivCfg.Image"), System.Drawing.Image)
        Me.btnTimeDivCfg.Location = New System.Drawing.Point(216, 78)
        Me.btnTimeDivCfg.Name = "btnTimeDivCfg"
        Me.btnTimeDivCfg.Size = New System.Drawing.Size(24, 24)
        Me.btnTimeDivCfg.TabIndex = 486
        Me.btnTimeDivCfg.TabStop = False
        Me.btnTimeDivCfg.UseVisualStyleBackColor = True
        '
        'txtGoodsPriceOrg
        '
        Me.txtGoodsPriceOrg.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtGoodsPriceOrg.fnInputAutoComma = True
        Me.txtGoodsPriceOrg.fnInputDecimalPoint = False
        Me.txtGoodsPriceOrg.fnInputMinus = False
        Me.txtGoodsPriceOrg.fnInputNumber = True
        Me.txtGoodsPriceOrg.fnInputPlus = False
        Me.txtGoodsPriceOrg.fnInputRequire = False
        Me.txtGoodsPriceOrg.fnSetBackColorChange = True
        Me.txtGoodsPriceOrg.fnSetEnterToTabTF = True
        Me.txtGoodsPriceOrg.fnTextDefault = ""
        Me.txtGoodsPriceOrg.ForeColor = System.Drawing.Color.Black
        Me.txtGoodsPriceOrg.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtGoodsPriceOrg.Location = New System.Drawing.Point(80, 144)
        Me.txtGoodsPriceOrg.MaxLength = 10
        Me.txtGoodsPriceOrg.Name = "txtGoodsPriceOrg"
        Me.txtGoodsPriceOrg.ReadOnly = True
        Me.txtGoodsPriceOrg.Size = New System.Drawing.Size(128, 21)
        Me.txtGoodsPriceOrg.TabIndex = 7
        '
        'txtServingCount
        '
        Me.txtServingCount.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtServingCount.fnInputAutoComma = True
        Me.txtServingCount.fnInputDecimalPoint = False
        Me.txtServingCount.fnInputMinus = False
        Me.txtServingCount.fnInputNumber = True
        Me.txtServingCount.fnInputPlus = False
        Me.txtServingCount.fnInputRequire = False
        Me.txtServingCount.fnSetBackColorChange = True
        Me.txtServingCount.fnSetEnterToTabTF = True
        Me.txtServingCount.fnTextDefault = ""
        Me.txtServingCount.ForeColor = System.Drawing.Color.Black
        Me.txtServingCount.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtServingCount.Location = New System.Drawing.Point(80, 112)
        Me.txtServingCount.MaxLength = 10
        Me.txtServingCount.Name = "txtServingCount"
        Me.txtServingCount.Size = New System.Drawing.Size(128, 21)
        Me.txtServingCount.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(16, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 21)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "예상인원"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgvDetail
        '
        Me.dgvDetail.AllowDrop = True
        Me.dgvDetail.AllowUserToDeleteRows = False
        Me.dgvDetail.AllowUserToOrderColumns = True
        Me.dgvDetail.AllowUserToResizeRows = False
        DataGridViewCellStyle52.BackColor = System.Drawing.Color.White
        Me.dgvDetail.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle52
        Me.dgvDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDetail.BackgroundColor = System.Drawing.Color.White
        Me.dgvDetail.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvDetail.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle53.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle53.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle53.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle53.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDetail.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle53
        Me.dgvDetail.ColumnHeadersHeight = 24
        Me.dgvDetail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDetail.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RecipeName, Me.RecipePriceOrg, Me.RecipeIdx})
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle54.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle54.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle54.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle54.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle54.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle54.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDetail.DefaultCellStyle = DataGridViewCellStyle54
        Me.dgvDetail.fnCurrentListItemKey = ""
        Me.dgvDetail.fnDataUpdateTF = False
        Me.dgvDetail.fnFullRowSelectTF = False
        Me.dgvDetail.fnSelectedIndex = -1
        Me.dgvDetail.fnSetColumnSizeSaveTF = True
        Me.dgvDetail.fnSetColumnSizeSaveXMLTF = True
        Me.dgvDetail.fnSetEnterToTabTF = True
        Me.dgvDetail.fnSetHearderCombineTF = False
        Me.dgvDetail.fnSetShowRowNumber = True
        Me.dgvDetail.fnUseFilterTF = False
        Me.dgvDetail.fnUseFinderTF = True
        Me.dgvDetail.fnUseHideTF = False
        Me.dgvDetail.fnUseTopRowTF = False
        Me.dgvDetail.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvDetail.Location = New System.Drawing.Point(264, 48)
        Me.dgvDetail.MultiSelect = False
        Me.dgvDetail.Name = "dgvDetail"
        Me.dgvDetail.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle55.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle55.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle55.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle55.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle55.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle55.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDetail.RowHeadersDefaultCellStyle = DataGridViewCellStyle55
        Me.dgvDetail.RowHeadersWidth = 50
        Me.dgvDetail.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvDetail.RowTemplate.Height = 23
        Me.dgvDetail.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvDetail.ShowCellErrors = False
        Me.dgvDetail.ShowCellToolTips = False
        Me.dgvDetail.ShowEditingIcon = False
        Me.dgvDetail.ShowRowErrors = False
        Me.dgvDetail.Size = New System.Drawing.Size(272, 200)
        Me.dgvDetail.TabIndex = 1
        '
        'RecipeName
        '
        Me.RecipeName.DataPropertyName = "RecipeName"
        Me.RecipeName.HeaderText = "메뉴명"
        Me.RecipeName.Name = "RecipeName"
        Me.RecipeName.Width = 190
        '
        'RecipePriceOrg
        '
        Me.RecipePriceOrg.DataPropertyName = "RecipePriceOrg"
        Me.RecipePriceOrg.HeaderText = "RecipePriceOrg"
        Me.RecipePriceOrg.Name = "RecipePriceOrg"
        Me.RecipePriceOrg.Visible = False
        '
        'RecipeIdx
        '
        Me.RecipeIdx.DataPropertyName = "RecipeIdx"
        Me.RecipeIdx.HeaderText = "RecipeIdx"
        Me.RecipeIdx.Name = "RecipeIdx"
        Me.RecipeIdx.Visible = False
        '
        'cboTimeDivIdx
        '
        Me.cboTimeDivIdx.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cboTimeDivIdx.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboTimeDivIdx.DropDownHeight = 320
        Me.cboTimeDivIdx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimeDivIdx.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboTimeDivIdx.FormattingEnabled = True
        Me.cboTimeDivIdx.IntegralHeight = False
        Me.cboTimeDivIdx.ItemHeight = 15
        Me.cboTimeDivIdx.Location = New System.Drawing.Point(80, 80)
        Me.cboTimeDivIdx.Name = "cboTimeDivIdx"
        Me.cboTimeDivIdx.Size = New System.Drawing.Size(128, 21)
        Me.cboTimeDivIdx.TabIndex = 3
        '
        'btnDetailAdd
        '
        Me.btnDetailAdd.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnDetailAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnDetailAdd.fnSoftButton = False
        Me.btnDetailAdd.Image = CType(resources.GetObject("btnDetailAdd.Image"), System.Drawing.Image)
        Me.btnDetailAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDetailAdd.Location = New System.Drawing.Point(264, 16)
        Me.btnDetailAdd.Name = "btnDetailAdd"
        Me.btnDetailAdd.SetImageXGap = 0
        Me.btnDetailAdd.SetImageYGap = 0
        Me.btnDetailAdd.SetXGap = 0
        Me.btnDetailAdd.SetYGap = 0
        Me.btnDetailAdd.Size = New System.Drawing.Size(80, 24)
        Me.btnDetailAdd.TabIndex = 10
        Me.btnDetailAdd.Text = "추가"
        Me.btnDetailAdd.UseVisualStyleBackColor = False
        '
        'btnDetailDelete
        '
        Me.btnDetailDelete.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnDetailDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnDetailDelete.fnSoftButton = False
        Me.btnDetailDelete.Image = CType(resources.GetObject("btnDetailDelete.Image"), System.Drawing.Image)
        Me.btnDetailDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDetailDelete.Location = New System.Drawing.Point(352, 16)
        Me.btnDetailDelete.Name = "btnDetailDelete"
        Me.btnDetailDelete.SetImageXGap = 0
        Me.btnDetailDelete.SetImageYGap = 0
        Me.btnDetailDelete.SetXGap = 0
        Me.btnDetailDelete.SetYGap = 0
        Me.btnDetailDelete.Size = New System.Drawing.Size(80, 24)
        Me.btnDetailDelete.TabIndex = 11
        Me.btnDetailDelete.Text = "삭제"
        Me.btnDetailDelete.UseVisualStyleBackColor = False
        '
        'dtpDoDate
        '
        Me.dtpDoDate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.dtpDoDate.CustomFormat = "yyyy-MM-dd"
        Me.dtpDoDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDoDate.Location = New System.Drawing.Point(80, 48)
        Me.dtpDoDate.Name = "dtpDoDate"
        Me.dtpDoDate.Size = New System.Drawing.Size(104, 21)
        Me.dtpDoDate.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(16, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 21)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "배식일"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEtcMemo
        '
        Me.txtEtcMemo.Anchor = System.Windows.Forms.AnchorStyles.Top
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
        Me.txtEtcMemo.Location = New System.Drawing.Point(80, 176)
        Me.txtEtcMemo.MaxLength = 100
        Me.txtEtcMemo.Multiline = True
        Me.txtEtcMemo.Name = "txtEtcMemo"
        Me.txtEtcMemo.Size = New System.Drawing.Size(168, 72)
        Me.txtEtcMemo.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(16, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 21)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "원가"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(16, 176)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 21)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "메모"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(16, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 21)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "구분"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgvSell
        '
        Me.dgvSell.AllowDrop = True
        Me.dgvSell.AllowUserToAddRows = False
        Me.dgvSell.AllowUserToDeleteRows = False
        Me.dgvSell.AllowUserToOrderColumns = True
        Me.dgvSell.AllowUserToResizeRows = False
        DataGridViewCellStyle56.BackColor = System.Drawing.Color.White
        Me.dgvSell.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle56
        Me.dgvSell.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSell.BackgroundColor = System.Drawing.Color.White
        Me.dgvSell.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvSell.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle57.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle57.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle57.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle57.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSell.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle57
        Me.dgvSell.ColumnHeadersHeight = 24
        Me.dgvSell.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSell.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CompanyTitle, Me.GoodsCount, Me.GoodsPriceShow, Me.GoodsPriceSum, Me.DetailMemo, Me.MemberIdx, Me.OutputIdx})
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle58.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle58.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle58.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle58.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle58.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle58.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSell.DefaultCellStyle = DataGridViewCellStyle58
        Me.dgvSell.fnCurrentListItemKey = ""
        Me.dgvSell.fnDataUpdateTF = False
        Me.dgvSell.fnFullRowSelectTF = False
        Me.dgvSell.fnSelectedIndex = -1
        Me.dgvSell.fnSetColumnSizeSaveTF = True
        Me.dgvSell.fnSetColumnSizeSaveXMLTF = True
        Me.dgvSell.fnSetEnterToTabTF = True
        Me.dgvSell.fnSetHearderCombineTF = False
        Me.dgvSell.fnSetShowRowNumber = True
        Me.dgvSell.fnUseFilterTF = False
        Me.dgvSell.fnUseFinderTF = True
        Me.dgvSell.fnUseHideTF = False
        Me.dgvSell.fnUseTopRowTF = False
        Me.dgvSell.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvSell.Location = New System.Drawing.Point(0, 272)
        Me.dgvSell.MultiSelect = False
        Me.dgvSell.Name = "dgvSell"
        Me.dgvSell.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle59.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle59.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle59.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle59.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle59.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle59.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSell.RowHeadersDefaultCellStyle = DataGridViewCellStyle59
        Me.dgvSell.RowHeadersWidth = 50
        Me.dgvSell.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSell.RowTemplate.Height = 23
        Me.dgvSell.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvSell.ShowCellErrors = False
        Me.dgvSell.ShowCellToolTips = False
        Me.dgvSell.ShowEditingIcon = False
        Me.dgvSell.ShowRowErrors = False
        Me.dgvSell.Size = New System.Drawing.Size(552, 232)
        Me.dgvSell.TabIndex = 1
        '
        'CompanyTitle
        '
        Me.CompanyTitle.DataPropertyName = "CompanyTitle"
        Me.CompanyTitle.HeaderText = "거래처"
        Me.CompanyTitle.Name = "CompanyTitle"
        Me.CompanyTitle.ReadOnly = True
        '
        'GoodsCount
        '
        Me.GoodsCount.DataPropertyName = "GoodsCount"
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle60.NullValue = Nothing
        Me.GoodsCount.DefaultCellStyle = DataGridViewCellStyle60
        Me.GoodsCount.HeaderText = "수량"
        Me.GoodsCount.Name = "GoodsCount"
        Me.GoodsCount.Width = 50
        '
        'GoodsPriceShow
        '
        Me.GoodsPriceShow.DataPropertyName = "GoodsPriceShow"
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle61.NullValue = Nothing
        Me.GoodsPriceShow.DefaultCellStyle = DataGridViewCellStyle61
        Me.GoodsPriceShow.HeaderText = "단가"
        Me.GoodsPriceShow.Name = "GoodsPriceShow"
        Me.GoodsPriceShow.Width = 80
        '
        'GoodsPriceSum
        '
        Me.GoodsPriceSum.DataPropertyName = "GoodsPriceSum"
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle62.NullValue = Nothing
        Me.GoodsPriceSum.DefaultCellStyle = DataGridViewCellStyle62
        Me.GoodsPriceSum.HeaderText = "합계금액"
        Me.GoodsPriceSum.Name = "GoodsPriceSum"
        Me.GoodsPriceSum.ReadOnly = True
        Me.GoodsPriceSum.Width = 90
        '
        'DetailMemo
        '
        Me.DetailMemo.DataPropertyName = "DetailMemo"
        Me.DetailMemo.HeaderText = "비고"
        Me.DetailMemo.Name = "DetailMemo"
        Me.DetailMemo.Width = 120
        '
        'MemberIdx
        '
        Me.MemberIdx.DataPropertyName = "MemberIdx"
        DataGridViewCellStyle63.NullValue = "0"
        Me.MemberIdx.DefaultCellStyle = DataGridViewCellStyle63
        Me.MemberIdx.HeaderText = "MemberIdx"
        Me.MemberIdx.Name = "MemberIdx"
        Me.MemberIdx.Visible = False
        '
        'OutputIdx
        '
        Me.OutputIdx.DataPropertyName = "OutputIdx"
        Me.OutputIdx.HeaderText = "OutputIdx"
        Me.OutputIdx.Name = "OutputIdx"
        Me.OutputIdx.Visible = False
        '
        'btnSendOrder
        '
        Me.btnSendOrder.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnSendOrder.fnSoftButton = True
        Me.btnSendOrder.Image = CType(resources.GetObject("btnSendOrder.Image"), System.Drawing.Image)
        Me.btnSendOrder.Location = New System.Drawing.Point(576, 8)
        Me.btnSendOrder.Name = "btnSendOrder"
        Me.btnSendOrder.SetImageXGap = 0
        Me.btnSendOrder.SetImageYGap = 0
        Me.btnSendOrder.SetXGap = 8
        Me.btnSendOrder.SetYGap = 0
        Me.btnSendOrder.Size = New System.Drawing.Size(88, 32)
        Me.btnSendOrder.TabIndex = 456
        Me.btnSendOrder.Tag = "InsertTF"
        Me.btnSendOrder.Text = "발주등록"
        Me.btnSendOrder.UseVisualStyleBackColor = False
        '
        'btnCopy
        '
        Me.btnCopy.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCopy.fnSoftButton = True
        Me.btnCopy.Image = CType(resources.GetObject("btnCopy.Image"), System.Drawing.Image)
        Me.btnCopy.Location = New System.Drawing.Point(480, 8)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.SetImageXGap = 0
        Me.btnCopy.SetImageYGap = 0
        Me.btnCopy.SetXGap = 8
        Me.btnCopy.SetYGap = 0
        Me.btnCopy.Size = New System.Drawing.Size(88, 32)
        Me.btnCopy.TabIndex = 456
        Me.btnCopy.Tag = "InsertTF"
        Me.btnCopy.Text = "메뉴복사"
        Me.btnCopy.UseVisualStyleBackColor = False
        '
        'btnBidDetailReg
        '
        Me.btnBidDetailReg.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnBidDetailReg.fnSoftButton = True
        Me.btnBidDetailReg.Image = CType(resources.GetObject("btnBidDetailReg.Image"), System.Drawing.Image)
        Me.btnBidDetailReg.Location = New System.Drawing.Point(360, 8)
        Me.btnBidDetailReg.Name = "btnBidDetailReg"
        Me.btnBidDetailReg.SetImageXGap = 0
        Me.btnBidDetailReg.SetImageYGap = 0
        Me.btnBidDetailReg.SetXGap = 8
        Me.btnBidDetailReg.SetYGap = 0
        Me.btnBidDetailReg.Size = New System.Drawing.Size(112, 32)
        Me.btnBidDetailReg.TabIndex = 457
        Me.btnBidDetailReg.Text = "엑셀 불러오기"
        Me.btnBidDetailReg.UseVisualStyleBackColor = False
        '
        'frmMenuManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1256, 666)
        Me.Name = "frmMenuManager"
        Me.Text = "메뉴관리"
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.pnTopButton.ResumeLayout(False)
        Me.pnlContents.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRight.ResumeLayout(False)
        Me.pnlRight.PerformLayout()
        Me.pnlinput.ResumeLayout(False)
        Me.pnlinput.PerformLayout()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSell, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dtpSearchDoDate As Quariza.PriviNixDateTermPicker
    Friend WithEvents dgvMenu As Quariza.VistaGrid
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents dgvSell As Quariza.VistaGrid
    Friend WithEvents btnDetailDelete As Quariza.PriviNixButtonTop
    Friend WithEvents btnDetailAdd As Quariza.PriviNixButtonTop
    Friend WithEvents pnlinput As Quariza.VistaFlatPanel
    Friend WithEvents dtpDoDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEtcMemo As Quariza.VistaBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboTimeDivIdx As Quariza.VistaCombo
    Friend WithEvents txtGoodsPriceOrg As Quariza.VistaBox
    Friend WithEvents txtServingCount As Quariza.VistaBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTotPrice As Quariza.VistaBox
    Friend WithEvents lblTotPrice As System.Windows.Forms.Label
    Friend WithEvents txtTotCount As Quariza.VistaBox
    Friend WithEvents lblTotCount As System.Windows.Forms.Label
    Public WithEvents btnSendOrder As Quariza.PriviNixButtonTop
    Friend WithEvents CompanyTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPriceShow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPriceSum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DetailMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MemberIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OutputIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnTimeDivCfg As System.Windows.Forms.Button
    Public WithEvents btnCopy As Quariza.PriviNixButtonTop
    Friend WithEvents TimeDIvName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimeDivIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDetail As Quariza.VistaGrid
    Friend WithEvents btnBidDetailReg As Quariza.PriviNixButtonTop
    Friend WithEvents RecipeName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RecipePriceOrg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RecipeIdx As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
