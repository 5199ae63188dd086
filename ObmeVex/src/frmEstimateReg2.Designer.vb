Partial Class frmEstimateReg2
    Inherits ObmeVex.frm1MdiChildParentNew

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEstimateReg2))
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
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvGoods = New Quariza.VistaGrid()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.dgvDate = New Quariza.VistaGrid()
        Me.memReserveDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.memCountReg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.memCountNon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.memCountNonC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtpSearchDoDate = New Quariza.PriviNixDateTermPicker()
        Me.cboEstimateStatus = New Quariza.VistaCombo()
        Me.chkOnyValidTF = New System.Windows.Forms.CheckBox()
        Me.btnOrderExcelOpen = New Quariza.PriviNixButtonTop()
        Me.btnExcelInsert = New Quariza.PriviNixButtonTop()
        Me.chkShowZeroCount = New System.Windows.Forms.CheckBox()
        Me.SelectTF = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DoDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObtainStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EtcMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReserveDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BidGoodsName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BidGoodsStd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BidGoodsMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsStd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceShow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceShowNon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceNon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModifyText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SchoolNickName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TargetName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CompanyNickNameOut = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EstimateTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsCompany = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderDDay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderDTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PointOrderTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutputTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrintLabelTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObtainValidTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Explain1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StoreIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PlaceIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MemberOutIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MemberInIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsInfo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitExchangeX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitExchangeD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NewMatchTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SchoolIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EstimateIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObtainDateIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObtainIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObtainDetailIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObtainDetailIdxPre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObtainDateIdxPre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObtainIdxPre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailIdxPrePre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RequestTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxDiv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceLevel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrgGoodsCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrgReserveDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlStatus.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.pnTopButton.SuspendLayout()
        Me.pnlContents.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvGoods, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.chkShowZeroCount)
        Me.pnlSearch.Controls.Add(Me.chkOnyValidTF)
        Me.pnlSearch.Controls.Add(Me.cboEstimateStatus)
        Me.pnlSearch.Controls.Add(Me.dtpSearchDoDate)
        Me.pnlSearch.Controls.SetChildIndex(Me.txtKeyword, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.dtpSearchDoDate, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.cboEstimateStatus, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.chkOnyValidTF, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.chkShowZeroCount, 0)
        '
        'txtKeyword
        '
        Me.txtKeyword.Location = New System.Drawing.Point(368, 8)
        '
        'pnlContents
        '
        Me.pnlContents.Controls.Add(Me.dgvGoods)
        Me.pnlContents.Controls.Add(Me.Splitter1)
        Me.pnlContents.Controls.Add(Me.dgvDate)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnExcelInsert)
        Me.Panel1.Controls.Add(Me.btnOrderExcelOpen)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentPrint, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentClose, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentRefresh, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentExcel, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentInit, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentSave, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentDelete, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnOrderExcelOpen, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnExcelInsert, 0)
        '
        'btnParentClose
        '
        Me.btnParentClose.Location = New System.Drawing.Point(640, 8)
        '
        'btnParentPrint
        '
        Me.btnParentPrint.Location = New System.Drawing.Point(464, 8)
        '
        'btnParentExcel
        '
        Me.btnParentExcel.Location = New System.Drawing.Point(552, 8)
        '
        'btnParentInit
        '
        Me.btnParentInit.Location = New System.Drawing.Point(880, 8)
        Me.btnParentInit.Visible = False
        '
        'btnParentDelete
        '
        Me.btnParentDelete.Location = New System.Drawing.Point(184, 8)
        '
        'btnParentSave
        '
        Me.btnParentSave.Location = New System.Drawing.Point(96, 8)
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(496, 8)
        '
        'dgvGoods
        '
        Me.dgvGoods.AllowUserToDeleteRows = False
        Me.dgvGoods.AllowUserToOrderColumns = True
        Me.dgvGoods.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgvGoods.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGoods.BackgroundColor = System.Drawing.Color.White
        Me.dgvGoods.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvGoods.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgvGoods.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGoods.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvGoods.ColumnHeadersHeight = 24
        Me.dgvGoods.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvGoods.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectTF, Me.DoDate, Me.ObtainStatus, Me.EtcMemo, Me.ReserveDate, Me.BidGoodsName, Me.BidGoodsStd, Me.Unit, Me.GoodsPriceOrder, Me.BidGoodsMemo, Me.GoodsName, Me.GoodsStd, Me.GoodsCount, Me.UnitText, Me.GoodsPriceShow, Me.GoodsPriceShowNon, Me.GoodsPriceNon, Me.GoodsTax, Me.GoodsPrice, Me.ModifyText, Me.SchoolNickName, Me.TargetName, Me.CompanyNickNameOut, Me.DetailMemo, Me.EstimateTitle, Me.GoodsCompany, Me.Nation, Me.OrderDDay, Me.OrderDTime, Me.PointOrderTF, Me.OutputTF, Me.OrderTF, Me.PrintLabelTF, Me.ObtainValidTF, Me.Explain1, Me.GoodsIdx, Me.StoreIdx, Me.PlaceIdx, Me.MemberOutIdx, Me.MemberInIdx, Me.GoodsInfo, Me.UnitExchangeX, Me.UnitExchangeD, Me.NewMatchTF, Me.SchoolIdx, Me.DateIdx, Me.EstimateIdx, Me.DetailIdx, Me.ObtainDateIdx, Me.ObtainIdx, Me.ObtainDetailIdx, Me.ObtainDetailIdxPre, Me.ObtainDateIdxPre, Me.ObtainIdxPre, Me.DetailIdxPrePre, Me.DocTF, Me.RequestTF, Me.TaxDiv, Me.PriceLevel, Me.OrgGoodsCount, Me.OrgReserveDate})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGoods.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvGoods.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGoods.fnCurrentListItemKey = ""
        Me.dgvGoods.fnDataUpdateTF = False
        Me.dgvGoods.fnFullRowSelectTF = True
        Me.dgvGoods.fnSelectedIndex = -1
        Me.dgvGoods.fnSetColumnSizeSaveTF = True
        Me.dgvGoods.fnSetColumnSizeSaveXMLTF = False
        Me.dgvGoods.fnSetEnterToTabTF = True
        Me.dgvGoods.fnSetHearderCombineTF = False
        Me.dgvGoods.fnSetShowRowNumber = False
        Me.dgvGoods.fnUseFilterTF = True
        Me.dgvGoods.fnUseFinderTF = True
        Me.dgvGoods.fnUseHideTF = False
        Me.dgvGoods.fnUseTopRowTF = False
        Me.dgvGoods.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvGoods.Location = New System.Drawing.Point(320, 0)
        Me.dgvGoods.Name = "dgvGoods"
        Me.dgvGoods.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGoods.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvGoods.RowHeadersVisible = False
        Me.dgvGoods.RowHeadersWidth = 50
        Me.dgvGoods.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvGoods.RowTemplate.Height = 23
        Me.dgvGoods.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvGoods.ShowCellErrors = False
        Me.dgvGoods.ShowEditingIcon = False
        Me.dgvGoods.ShowRowErrors = False
        Me.dgvGoods.Size = New System.Drawing.Size(920, 536)
        Me.dgvGoods.TabIndex = 21
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.White
        Me.Splitter1.Location = New System.Drawing.Point(312, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 536)
        Me.Splitter1.TabIndex = 22
        Me.Splitter1.TabStop = False
        '
        'dgvDate
        '
        Me.dgvDate.AllowUserToAddRows = False
        Me.dgvDate.AllowUserToDeleteRows = False
        Me.dgvDate.AllowUserToOrderColumns = True
        Me.dgvDate.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        Me.dgvDate.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvDate.BackgroundColor = System.Drawing.Color.White
        Me.dgvDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvDate.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgvDate.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDate.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvDate.ColumnHeadersHeight = 24
        Me.dgvDate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDate.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.memReserveDate, Me.memCountReg, Me.memCountNon, Me.memCountNonC})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDate.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvDate.Dock = System.Windows.Forms.DockStyle.Left
        Me.dgvDate.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvDate.fnCurrentListItemKey = ""
        Me.dgvDate.fnDataUpdateTF = False
        Me.dgvDate.fnFullRowSelectTF = True
        Me.dgvDate.fnSelectedIndex = -1
        Me.dgvDate.fnSetColumnSizeSaveTF = True
        Me.dgvDate.fnSetColumnSizeSaveXMLTF = False
        Me.dgvDate.fnSetEnterToTabTF = False
        Me.dgvDate.fnSetHearderCombineTF = False
        Me.dgvDate.fnSetShowRowNumber = False
        Me.dgvDate.fnUseFilterTF = True
        Me.dgvDate.fnUseFinderTF = True
        Me.dgvDate.fnUseHideTF = False
        Me.dgvDate.fnUseTopRowTF = False
        Me.dgvDate.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvDate.Location = New System.Drawing.Point(0, 0)
        Me.dgvDate.Name = "dgvDate"
        Me.dgvDate.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDate.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvDate.RowHeadersVisible = False
        Me.dgvDate.RowHeadersWidth = 50
        Me.dgvDate.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvDate.RowTemplate.Height = 23
        Me.dgvDate.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvDate.ShowCellErrors = False
        Me.dgvDate.ShowEditingIcon = False
        Me.dgvDate.ShowRowErrors = False
        Me.dgvDate.Size = New System.Drawing.Size(312, 536)
        Me.dgvDate.TabIndex = 20
        '
        'memReserveDate
        '
        Me.memReserveDate.DataPropertyName = "ReserveDate"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.memReserveDate.DefaultCellStyle = DataGridViewCellStyle9
        Me.memReserveDate.HeaderText = "납품일자"
        Me.memReserveDate.Name = "memReserveDate"
        '
        'memCountReg
        '
        Me.memCountReg.DataPropertyName = "CountReg"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.memCountReg.DefaultCellStyle = DataGridViewCellStyle10
        Me.memCountReg.HeaderText = "등록"
        Me.memCountReg.Name = "memCountReg"
        Me.memCountReg.Width = 60
        '
        'memCountNon
        '
        Me.memCountNon.DataPropertyName = "CountNon"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.memCountNon.DefaultCellStyle = DataGridViewCellStyle11
        Me.memCountNon.HeaderText = "미등록"
        Me.memCountNon.Name = "memCountNon"
        Me.memCountNon.Width = 60
        '
        'memCountNonC
        '
        Me.memCountNonC.DataPropertyName = "CountNonC"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.memCountNonC.DefaultCellStyle = DataGridViewCellStyle12
        Me.memCountNonC.HeaderText = "반려"
        Me.memCountNonC.Name = "memCountNonC"
        Me.memCountNonC.Width = 60
        '
        'dtpSearchDoDate
        '
        Me.dtpSearchDoDate.BackColor = System.Drawing.Color.Transparent
        Me.dtpSearchDoDate.fnSetCalendarEnentEnabled = False
        Me.dtpSearchDoDate.fnSetCustomFormat = "yyyy-MM-dd"
        Me.dtpSearchDoDate.fnSetCustomFormatUseTF = False
        Me.dtpSearchDoDate.fnSetEnterToTabTF = False
        Me.dtpSearchDoDate.fnSetMaxTerm = 36
        Me.dtpSearchDoDate.fnSetPreNextTerm = Quariza.PriviNixDateTermPicker.PreNextTermDiv.YM_AddSubtract
        Me.dtpSearchDoDate.fnSetViewDefaultTerm = True
        Me.dtpSearchDoDate.fnSetViewTermEnabled = True
        Me.dtpSearchDoDate.Location = New System.Drawing.Point(8, 8)
        Me.dtpSearchDoDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpSearchDoDate.Name = "dtpSearchDoDate"
        Me.dtpSearchDoDate.Size = New System.Drawing.Size(240, 21)
        Me.dtpSearchDoDate.TabIndex = 4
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
        Me.cboEstimateStatus.Location = New System.Drawing.Point(256, 8)
        Me.cboEstimateStatus.Name = "cboEstimateStatus"
        Me.cboEstimateStatus.Size = New System.Drawing.Size(104, 21)
        Me.cboEstimateStatus.TabIndex = 6
        '
        'chkOnyValidTF
        '
        Me.chkOnyValidTF.BackColor = System.Drawing.Color.Transparent
        Me.chkOnyValidTF.Checked = True
        Me.chkOnyValidTF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOnyValidTF.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkOnyValidTF.ForeColor = System.Drawing.Color.White
        Me.chkOnyValidTF.Location = New System.Drawing.Point(544, 6)
        Me.chkOnyValidTF.Name = "chkOnyValidTF"
        Me.chkOnyValidTF.Size = New System.Drawing.Size(72, 24)
        Me.chkOnyValidTF.TabIndex = 51
        Me.chkOnyValidTF.Text = "유효함"
        Me.chkOnyValidTF.UseVisualStyleBackColor = False
        '
        'btnOrderExcelOpen
        '
        Me.btnOrderExcelOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnOrderExcelOpen.fnSoftButton = True
        Me.btnOrderExcelOpen.Image = CType(resources.GetObject("btnOrderExcelOpen.Image"), System.Drawing.Image)
        Me.btnOrderExcelOpen.Location = New System.Drawing.Point(272, 8)
        Me.btnOrderExcelOpen.Name = "btnOrderExcelOpen"
        Me.btnOrderExcelOpen.SetImageXGap = 0
        Me.btnOrderExcelOpen.SetImageYGap = 0
        Me.btnOrderExcelOpen.SetXGap = 8
        Me.btnOrderExcelOpen.SetYGap = 0
        Me.btnOrderExcelOpen.Size = New System.Drawing.Size(88, 32)
        Me.btnOrderExcelOpen.TabIndex = 9
        Me.btnOrderExcelOpen.Text = "임시저장" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "불러오기"
        Me.ToolTip1.SetToolTip(Me.btnOrderExcelOpen, "임시 저장된 엑셀을 다시 불러오기 합니다.")
        Me.btnOrderExcelOpen.UseVisualStyleBackColor = False
        '
        'btnExcelInsert
        '
        Me.btnExcelInsert.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnExcelInsert.fnSoftButton = True
        Me.btnExcelInsert.Image = CType(resources.GetObject("btnExcelInsert.Image"), System.Drawing.Image)
        Me.btnExcelInsert.Location = New System.Drawing.Point(368, 8)
        Me.btnExcelInsert.Name = "btnExcelInsert"
        Me.btnExcelInsert.SetImageXGap = 0
        Me.btnExcelInsert.SetImageYGap = 0
        Me.btnExcelInsert.SetXGap = 8
        Me.btnExcelInsert.SetYGap = 0
        Me.btnExcelInsert.Size = New System.Drawing.Size(88, 32)
        Me.btnExcelInsert.TabIndex = 9
        Me.btnExcelInsert.Text = "  엑셀" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "불러오기"
        Me.btnExcelInsert.UseVisualStyleBackColor = False
        '
        'chkShowZeroCount
        '
        Me.chkShowZeroCount.BackColor = System.Drawing.Color.Transparent
        Me.chkShowZeroCount.Checked = True
        Me.chkShowZeroCount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowZeroCount.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkShowZeroCount.ForeColor = System.Drawing.Color.White
        Me.chkShowZeroCount.Location = New System.Drawing.Point(616, 6)
        Me.chkShowZeroCount.Name = "chkShowZeroCount"
        Me.chkShowZeroCount.Size = New System.Drawing.Size(96, 24)
        Me.chkShowZeroCount.TabIndex = 51
        Me.chkShowZeroCount.Text = "수량0포함"
        Me.chkShowZeroCount.UseVisualStyleBackColor = False
        '
        'SelectTF
        '
        Me.SelectTF.HeaderText = "선택"
        Me.SelectTF.Name = "SelectTF"
        Me.SelectTF.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SelectTF.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.SelectTF.Width = 40
        '
        'DoDate
        '
        Me.DoDate.DataPropertyName = "DoDate"
        Me.DoDate.HeaderText = "작성일"
        Me.DoDate.Name = "DoDate"
        Me.DoDate.ReadOnly = True
        Me.DoDate.Visible = False
        Me.DoDate.Width = 80
        '
        'ObtainStatus
        '
        Me.ObtainStatus.DataPropertyName = "ObtainStatus"
        Me.ObtainStatus.HeaderText = "상태"
        Me.ObtainStatus.Name = "ObtainStatus"
        Me.ObtainStatus.ReadOnly = True
        Me.ObtainStatus.Width = 80
        '
        'EtcMemo
        '
        Me.EtcMemo.DataPropertyName = "EtcMemo"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.EtcMemo.DefaultCellStyle = DataGridViewCellStyle13
        Me.EtcMemo.HeaderText = "특이사항"
        Me.EtcMemo.Name = "EtcMemo"
        Me.EtcMemo.Visible = False
        Me.EtcMemo.Width = 60
        '
        'ReserveDate
        '
        Me.ReserveDate.DataPropertyName = "ReserveDate"
        Me.ReserveDate.HeaderText = "납품일자"
        Me.ReserveDate.Name = "ReserveDate"
        Me.ReserveDate.Width = 80
        '
        'BidGoodsName
        '
        Me.BidGoodsName.DataPropertyName = "BidGoodsName"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BidGoodsName.DefaultCellStyle = DataGridViewCellStyle14
        Me.BidGoodsName.HeaderText = "주문식품명"
        Me.BidGoodsName.Name = "BidGoodsName"
        Me.BidGoodsName.Visible = False
        Me.BidGoodsName.Width = 120
        '
        'BidGoodsStd
        '
        Me.BidGoodsStd.DataPropertyName = "BidGoodsStd"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BidGoodsStd.DefaultCellStyle = DataGridViewCellStyle15
        Me.BidGoodsStd.HeaderText = "규격"
        Me.BidGoodsStd.Name = "BidGoodsStd"
        Me.BidGoodsStd.Visible = False
        Me.BidGoodsStd.Width = 80
        '
        'Unit
        '
        Me.Unit.DataPropertyName = "Unit"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Unit.DefaultCellStyle = DataGridViewCellStyle16
        Me.Unit.HeaderText = "단위"
        Me.Unit.Name = "Unit"
        Me.Unit.Visible = False
        Me.Unit.Width = 50
        '
        'GoodsPriceOrder
        '
        Me.GoodsPriceOrder.DataPropertyName = "GoodsPriceOrder"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsPriceOrder.DefaultCellStyle = DataGridViewCellStyle17
        Me.GoodsPriceOrder.HeaderText = "발주단가"
        Me.GoodsPriceOrder.Name = "GoodsPriceOrder"
        Me.GoodsPriceOrder.Visible = False
        Me.GoodsPriceOrder.Width = 80
        '
        'BidGoodsMemo
        '
        Me.BidGoodsMemo.DataPropertyName = "BidGoodsMemo"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BidGoodsMemo.DefaultCellStyle = DataGridViewCellStyle18
        Me.BidGoodsMemo.HeaderText = "주문식품설명"
        Me.BidGoodsMemo.Name = "BidGoodsMemo"
        Me.BidGoodsMemo.Visible = False
        Me.BidGoodsMemo.Width = 150
        '
        'GoodsName
        '
        Me.GoodsName.DataPropertyName = "GoodsName"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.GoodsName.DefaultCellStyle = DataGridViewCellStyle19
        Me.GoodsName.HeaderText = "식품명"
        Me.GoodsName.Name = "GoodsName"
        Me.GoodsName.Width = 200
        '
        'GoodsStd
        '
        Me.GoodsStd.DataPropertyName = "GoodsStd"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsStd.DefaultCellStyle = DataGridViewCellStyle20
        Me.GoodsStd.HeaderText = "규격"
        Me.GoodsStd.Name = "GoodsStd"
        Me.GoodsStd.ReadOnly = True
        Me.GoodsStd.Width = 80
        '
        'GoodsCount
        '
        Me.GoodsCount.DataPropertyName = "GoodsCount"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.GoodsCount.DefaultCellStyle = DataGridViewCellStyle21
        Me.GoodsCount.HeaderText = "수량"
        Me.GoodsCount.Name = "GoodsCount"
        Me.GoodsCount.Width = 80
        '
        'UnitText
        '
        Me.UnitText.DataPropertyName = "UnitText"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.UnitText.DefaultCellStyle = DataGridViewCellStyle22
        Me.UnitText.HeaderText = "단위"
        Me.UnitText.Name = "UnitText"
        Me.UnitText.ReadOnly = True
        Me.UnitText.Width = 50
        '
        'GoodsPriceShow
        '
        Me.GoodsPriceShow.DataPropertyName = "GoodsPriceShow"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "N0"
        DataGridViewCellStyle23.NullValue = Nothing
        Me.GoodsPriceShow.DefaultCellStyle = DataGridViewCellStyle23
        Me.GoodsPriceShow.HeaderText = "단가"
        Me.GoodsPriceShow.Name = "GoodsPriceShow"
        Me.GoodsPriceShow.ReadOnly = True
        Me.GoodsPriceShow.Width = 80
        '
        'GoodsPriceShowNon
        '
        Me.GoodsPriceShowNon.DataPropertyName = "GoodsPriceShowNon"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsPriceShowNon.DefaultCellStyle = DataGridViewCellStyle24
        Me.GoodsPriceShowNon.HeaderText = "별도단가"
        Me.GoodsPriceShowNon.Name = "GoodsPriceShowNon"
        Me.GoodsPriceShowNon.ReadOnly = True
        Me.GoodsPriceShowNon.Width = 80
        '
        'GoodsPriceNon
        '
        Me.GoodsPriceNon.DataPropertyName = "GoodsPriceNon"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsPriceNon.DefaultCellStyle = DataGridViewCellStyle25
        Me.GoodsPriceNon.HeaderText = "공급금액"
        Me.GoodsPriceNon.Name = "GoodsPriceNon"
        Me.GoodsPriceNon.ReadOnly = True
        Me.GoodsPriceNon.Visible = False
        Me.GoodsPriceNon.Width = 80
        '
        'GoodsTax
        '
        Me.GoodsTax.DataPropertyName = "GoodsTax"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsTax.DefaultCellStyle = DataGridViewCellStyle26
        Me.GoodsTax.HeaderText = "부가세"
        Me.GoodsTax.Name = "GoodsTax"
        Me.GoodsTax.ReadOnly = True
        Me.GoodsTax.Visible = False
        Me.GoodsTax.Width = 80
        '
        'GoodsPrice
        '
        Me.GoodsPrice.DataPropertyName = "GoodsPrice"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "N0"
        DataGridViewCellStyle27.NullValue = Nothing
        Me.GoodsPrice.DefaultCellStyle = DataGridViewCellStyle27
        Me.GoodsPrice.HeaderText = "총금액"
        Me.GoodsPrice.Name = "GoodsPrice"
        Me.GoodsPrice.ReadOnly = True
        Me.GoodsPrice.Width = 80
        '
        'ModifyText
        '
        Me.ModifyText.DataPropertyName = "ModifyText"
        Me.ModifyText.HeaderText = "변동사항"
        Me.ModifyText.Name = "ModifyText"
        Me.ModifyText.ReadOnly = True
        Me.ModifyText.Width = 80
        '
        'SchoolNickName
        '
        Me.SchoolNickName.DataPropertyName = "SchoolNickName"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SchoolNickName.DefaultCellStyle = DataGridViewCellStyle28
        Me.SchoolNickName.HeaderText = "학교"
        Me.SchoolNickName.Name = "SchoolNickName"
        Me.SchoolNickName.Width = 80
        '
        'TargetName
        '
        Me.TargetName.DataPropertyName = "TargetName"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TargetName.DefaultCellStyle = DataGridViewCellStyle29
        Me.TargetName.HeaderText = "납품처"
        Me.TargetName.Name = "TargetName"
        Me.TargetName.Visible = False
        Me.TargetName.Width = 80
        '
        'CompanyNickNameOut
        '
        Me.CompanyNickNameOut.DataPropertyName = "CompanyNickNameOut"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.CompanyNickNameOut.DefaultCellStyle = DataGridViewCellStyle30
        Me.CompanyNickNameOut.HeaderText = "발주처"
        Me.CompanyNickNameOut.Name = "CompanyNickNameOut"
        Me.CompanyNickNameOut.Visible = False
        Me.CompanyNickNameOut.Width = 80
        '
        'DetailMemo
        '
        Me.DetailMemo.DataPropertyName = "DetailMemo"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DetailMemo.DefaultCellStyle = DataGridViewCellStyle31
        Me.DetailMemo.HeaderText = "주문비고"
        Me.DetailMemo.Name = "DetailMemo"
        Me.DetailMemo.Width = 80
        '
        'EstimateTitle
        '
        Me.EstimateTitle.DataPropertyName = "EstimateTitle"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.EstimateTitle.DefaultCellStyle = DataGridViewCellStyle32
        Me.EstimateTitle.HeaderText = "제목"
        Me.EstimateTitle.Name = "EstimateTitle"
        Me.EstimateTitle.Width = 80
        '
        'GoodsCompany
        '
        Me.GoodsCompany.DataPropertyName = "GoodsCompany"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsCompany.DefaultCellStyle = DataGridViewCellStyle33
        Me.GoodsCompany.HeaderText = "제조사"
        Me.GoodsCompany.Name = "GoodsCompany"
        Me.GoodsCompany.ReadOnly = True
        Me.GoodsCompany.Width = 80
        '
        'Nation
        '
        Me.Nation.DataPropertyName = "Nation"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Nation.DefaultCellStyle = DataGridViewCellStyle34
        Me.Nation.HeaderText = "원산지"
        Me.Nation.Name = "Nation"
        Me.Nation.ReadOnly = True
        Me.Nation.Width = 50
        '
        'OrderDDay
        '
        Me.OrderDDay.DataPropertyName = "OrderDDay"
        Me.OrderDDay.HeaderText = "마감일"
        Me.OrderDDay.Name = "OrderDDay"
        Me.OrderDDay.ReadOnly = True
        Me.OrderDDay.Width = 60
        '
        'OrderDTime
        '
        Me.OrderDTime.DataPropertyName = "OrderDTime"
        Me.OrderDTime.HeaderText = "마감시"
        Me.OrderDTime.Name = "OrderDTime"
        Me.OrderDTime.ReadOnly = True
        Me.OrderDTime.Width = 60
        '
        'PointOrderTF
        '
        Me.PointOrderTF.DataPropertyName = "PointOrderTF"
        Me.PointOrderTF.HeaderText = "소수점발주"
        Me.PointOrderTF.Name = "PointOrderTF"
        Me.PointOrderTF.ReadOnly = True
        Me.PointOrderTF.Visible = False
        Me.PointOrderTF.Width = 60
        '
        'OutputTF
        '
        Me.OutputTF.DataPropertyName = "OutputTF"
        Me.OutputTF.HeaderText = "출고"
        Me.OutputTF.Name = "OutputTF"
        Me.OutputTF.ReadOnly = True
        Me.OutputTF.Width = 40
        '
        'OrderTF
        '
        Me.OrderTF.DataPropertyName = "OrderTF"
        Me.OrderTF.HeaderText = "발주"
        Me.OrderTF.Name = "OrderTF"
        Me.OrderTF.ReadOnly = True
        Me.OrderTF.Width = 40
        '
        'PrintLabelTF
        '
        Me.PrintLabelTF.DataPropertyName = "PrintLabelTF"
        Me.PrintLabelTF.HeaderText = "출력"
        Me.PrintLabelTF.Name = "PrintLabelTF"
        Me.PrintLabelTF.ReadOnly = True
        Me.PrintLabelTF.Width = 40
        '
        'ObtainValidTF
        '
        Me.ObtainValidTF.DataPropertyName = "ObtainValidTF"
        Me.ObtainValidTF.HeaderText = "유효"
        Me.ObtainValidTF.Name = "ObtainValidTF"
        Me.ObtainValidTF.ReadOnly = True
        Me.ObtainValidTF.Width = 40
        '
        'Explain1
        '
        Me.Explain1.DataPropertyName = "Explain1"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Explain1.DefaultCellStyle = DataGridViewCellStyle35
        Me.Explain1.HeaderText = "적요"
        Me.Explain1.Name = "Explain1"
        Me.Explain1.ReadOnly = True
        Me.Explain1.Visible = False
        '
        'GoodsIdx
        '
        Me.GoodsIdx.DataPropertyName = "GoodsIdx"
        Me.GoodsIdx.HeaderText = "GoodsIdx"
        Me.GoodsIdx.Name = "GoodsIdx"
        Me.GoodsIdx.ReadOnly = True
        Me.GoodsIdx.Visible = False
        '
        'StoreIdx
        '
        Me.StoreIdx.DataPropertyName = "StoreIdx"
        Me.StoreIdx.HeaderText = "StoreIdx"
        Me.StoreIdx.Name = "StoreIdx"
        Me.StoreIdx.Visible = False
        '
        'PlaceIdx
        '
        Me.PlaceIdx.DataPropertyName = "PlaceIdx"
        Me.PlaceIdx.HeaderText = "PlaceIdx"
        Me.PlaceIdx.Name = "PlaceIdx"
        Me.PlaceIdx.ReadOnly = True
        Me.PlaceIdx.Visible = False
        '
        'MemberOutIdx
        '
        Me.MemberOutIdx.DataPropertyName = "MemberOutIdx"
        Me.MemberOutIdx.HeaderText = "MemberOutIdx"
        Me.MemberOutIdx.Name = "MemberOutIdx"
        Me.MemberOutIdx.ReadOnly = True
        Me.MemberOutIdx.Visible = False
        '
        'MemberInIdx
        '
        Me.MemberInIdx.DataPropertyName = "MemberInIdx"
        Me.MemberInIdx.HeaderText = "MemberInIdx"
        Me.MemberInIdx.Name = "MemberInIdx"
        Me.MemberInIdx.Visible = False
        '
        'GoodsInfo
        '
        Me.GoodsInfo.DataPropertyName = "GoodsInfo"
        Me.GoodsInfo.HeaderText = "GoodsInfo"
        Me.GoodsInfo.Name = "GoodsInfo"
        Me.GoodsInfo.ReadOnly = True
        Me.GoodsInfo.Visible = False
        '
        'UnitExchangeX
        '
        Me.UnitExchangeX.DataPropertyName = "UnitExchangeX"
        Me.UnitExchangeX.HeaderText = "UnitExchangeX"
        Me.UnitExchangeX.Name = "UnitExchangeX"
        Me.UnitExchangeX.ReadOnly = True
        Me.UnitExchangeX.Visible = False
        '
        'UnitExchangeD
        '
        Me.UnitExchangeD.DataPropertyName = "UnitExchangeD"
        Me.UnitExchangeD.HeaderText = "UnitExchangeD"
        Me.UnitExchangeD.Name = "UnitExchangeD"
        Me.UnitExchangeD.Visible = False
        '
        'NewMatchTF
        '
        Me.NewMatchTF.DataPropertyName = "NewMatchTF"
        Me.NewMatchTF.HeaderText = "NewMatchTF"
        Me.NewMatchTF.Name = "NewMatchTF"
        Me.NewMatchTF.ReadOnly = True
        Me.NewMatchTF.Visible = False
        '
        'SchoolIdx
        '
        Me.SchoolIdx.DataPropertyName = "SchoolIdx"
        Me.SchoolIdx.HeaderText = "SchoolIdx"
        Me.SchoolIdx.Name = "SchoolIdx"
        Me.SchoolIdx.Visible = False
        '
        'DateIdx
        '
        Me.DateIdx.DataPropertyName = "DateIdx"
        Me.DateIdx.HeaderText = "DateIdx"
        Me.DateIdx.Name = "DateIdx"
        Me.DateIdx.Visible = False
        '
        'EstimateIdx
        '
        Me.EstimateIdx.DataPropertyName = "EstimateIdx"
        Me.EstimateIdx.HeaderText = "EstimateIdx"
        Me.EstimateIdx.Name = "EstimateIdx"
        Me.EstimateIdx.Visible = False
        '
        'DetailIdx
        '
        Me.DetailIdx.DataPropertyName = "DetailIdx"
        Me.DetailIdx.HeaderText = "DetailIdx"
        Me.DetailIdx.Name = "DetailIdx"
        Me.DetailIdx.Visible = False
        '
        'ObtainDateIdx
        '
        Me.ObtainDateIdx.DataPropertyName = "ObtainDateIdx"
        Me.ObtainDateIdx.HeaderText = "ObtainDateIdx"
        Me.ObtainDateIdx.Name = "ObtainDateIdx"
        Me.ObtainDateIdx.Visible = False
        '
        'ObtainIdx
        '
        Me.ObtainIdx.DataPropertyName = "ObtainIdx"
        Me.ObtainIdx.HeaderText = "ObtainIdx"
        Me.ObtainIdx.Name = "ObtainIdx"
        Me.ObtainIdx.Visible = False
        '
        'ObtainDetailIdx
        '
        Me.ObtainDetailIdx.DataPropertyName = "ObtainDetailIdx"
        Me.ObtainDetailIdx.HeaderText = "ObtainDetailIdx"
        Me.ObtainDetailIdx.Name = "ObtainDetailIdx"
        Me.ObtainDetailIdx.Visible = False
        '
        'ObtainDetailIdxPre
        '
        Me.ObtainDetailIdxPre.DataPropertyName = "ObtainDetailIdxPre"
        Me.ObtainDetailIdxPre.HeaderText = "ObtainDetailIdxPre"
        Me.ObtainDetailIdxPre.Name = "ObtainDetailIdxPre"
        Me.ObtainDetailIdxPre.Visible = False
        '
        'ObtainDateIdxPre
        '
        Me.ObtainDateIdxPre.DataPropertyName = "ObtainDateIdxPre"
        Me.ObtainDateIdxPre.HeaderText = "ObtainDateIdxPre"
        Me.ObtainDateIdxPre.Name = "ObtainDateIdxPre"
        Me.ObtainDateIdxPre.Visible = False
        '
        'ObtainIdxPre
        '
        Me.ObtainIdxPre.DataPropertyName = "ObtainIdxPre"
        Me.ObtainIdxPre.HeaderText = "ObtainIdxPre"
        Me.ObtainIdxPre.Name = "ObtainIdxPre"
        Me.ObtainIdxPre.Visible = False
        '
        'DetailIdxPrePre
        '
        Me.DetailIdxPrePre.DataPropertyName = "DetailIdxPrePre"
        Me.DetailIdxPrePre.HeaderText = "DetailIdxPrePre"
        Me.DetailIdxPrePre.Name = "DetailIdxPrePre"
        Me.DetailIdxPrePre.Visible = False
        '
        'DocTF
        '
        Me.DocTF.DataPropertyName = "DocTF"
        Me.DocTF.HeaderText = "DocTF"
        Me.DocTF.Name = "DocTF"
        Me.DocTF.Visible = False
        '
        'RequestTF
        '
        Me.RequestTF.DataPropertyName = "RequestTF"
        Me.RequestTF.HeaderText = "RequestTF"
        Me.RequestTF.Name = "RequestTF"
        Me.RequestTF.Visible = False
        '
        'TaxDiv
        '
        Me.TaxDiv.DataPropertyName = "TaxDiv"
        Me.TaxDiv.HeaderText = "TaxDiv"
        Me.TaxDiv.Name = "TaxDiv"
        Me.TaxDiv.Visible = False
        '
        'PriceLevel
        '
        Me.PriceLevel.DataPropertyName = "PriceLevel"
        Me.PriceLevel.HeaderText = "PriceLevel"
        Me.PriceLevel.Name = "PriceLevel"
        Me.PriceLevel.Visible = False
        '
        'OrgGoodsCount
        '
        Me.OrgGoodsCount.DataPropertyName = "OrgGoodsCount"
        Me.OrgGoodsCount.HeaderText = "OrgGoodsCount"
        Me.OrgGoodsCount.Name = "OrgGoodsCount"
        Me.OrgGoodsCount.Visible = False
        '
        'OrgReserveDate
        '
        Me.OrgReserveDate.DataPropertyName = "OrgReserveDate"
        Me.OrgReserveDate.HeaderText = "OrgReserveDate"
        Me.OrgReserveDate.Name = "OrgReserveDate"
        Me.OrgReserveDate.Visible = False
        '
        'frmEstimateReg2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1256, 666)
        Me.Name = "frmEstimateReg2"
        Me.Text = "발주등록New"
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.pnTopButton.ResumeLayout(False)
        Me.pnlContents.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvGoods, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
	
End Class
