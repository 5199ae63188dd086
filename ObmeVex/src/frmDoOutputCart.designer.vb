Partial Class frmDoOutputCart
    Inherits ObmeVex.frm1MdiChildParentNew

    'NOTE: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    'Windows Form 디자이너를 사용하여 수정할 수 있습니다.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDoOutputCart))
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.dgvGoods = New Quariza.VistaGrid()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.dtpDate = New Quariza.PriviNixDateTermPicker()
        Me.chkShowZeroPrice = New System.Windows.Forms.CheckBox()
        Me.chkShowZeroCount = New System.Windows.Forms.CheckBox()
        Me.pnlOptionDetail = New Quariza.VistaFlatPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rdoOrderDiv = New System.Windows.Forms.Panel()
        Me.rdoOrderDiv_E = New System.Windows.Forms.RadioButton()
        Me.rdoOrderDiv_D = New System.Windows.Forms.RadioButton()
        Me.rdoOrderDiv_C = New System.Windows.Forms.RadioButton()
        Me.rdoOrderDiv_B = New System.Windows.Forms.RadioButton()
        Me.rdoOrderDiv_A = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.rdoUnit = New System.Windows.Forms.Panel()
        Me.rdoUnit_B = New System.Windows.Forms.RadioButton()
        Me.rdoUnit_A = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.rdoGoodsStd = New System.Windows.Forms.Panel()
        Me.rdoGoodsStd_C = New System.Windows.Forms.RadioButton()
        Me.rdoGoodsStd_B = New System.Windows.Forms.RadioButton()
        Me.rdoGoodsStd_A = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.rdoGoodsMemo = New System.Windows.Forms.Panel()
        Me.rdoGoodsMemo_D = New System.Windows.Forms.RadioButton()
        Me.rdoGoodsMemo_C = New System.Windows.Forms.RadioButton()
        Me.rdoGoodsMemo_B = New System.Windows.Forms.RadioButton()
        Me.rdoGoodsMemo_A = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.rdoGoodsName = New System.Windows.Forms.Panel()
        Me.rdoGoodsName_B = New System.Windows.Forms.RadioButton()
        Me.rdoGoodsName_A = New System.Windows.Forms.RadioButton()
        Me.btnOption = New Quariza.PriviNixButtonTop()
        Me.btnParentPrint2 = New Quariza.PriviNixButtonTop()
        Me.lvPrint = New Quariza.VistaList()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chPrintCompanyTF = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chPrintGoodsCompanyTF = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chPrintNationTF = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chPrintPriceTot = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chPrintPriceTotTax = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnPrintDetail2 = New Quariza.PriviNixButtonTop()
        Me.chkSumGoods = New System.Windows.Forms.CheckBox()
        Me.btnParentPrint3 = New Quariza.PriviNixButtonTop()
        Me.btnOutExcel = New Quariza.PriviNixButtonTop()
        Me.ReserveDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CompanyNickName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsCompany = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsStd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceShow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceShowNon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceTot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BidGoodsPriceShow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceGap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModifyMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderDDay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderDTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PointOrderTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TargetName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SchoolNickName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EstimateTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EtcMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RegDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SchoolTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Explain1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StoreIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObtainIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailIdxPre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModifyOrderTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlStatus.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.pnTopButton.SuspendLayout()
        Me.pnlContents.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvGoods, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOptionDetail.SuspendLayout()
        Me.rdoOrderDiv.SuspendLayout()
        Me.rdoUnit.SuspendLayout()
        Me.rdoGoodsStd.SuspendLayout()
        Me.rdoGoodsMemo.SuspendLayout()
        Me.rdoGoodsName.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.chkShowZeroPrice)
        Me.pnlSearch.Controls.Add(Me.chkSumGoods)
        Me.pnlSearch.Controls.Add(Me.chkShowZeroCount)
        Me.pnlSearch.Controls.Add(Me.dtpDate)
        Me.pnlSearch.Controls.SetChildIndex(Me.txtKeyword, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.dtpDate, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.chkShowZeroCount, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.chkSumGoods, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.chkShowZeroPrice, 0)
        '
        'txtKeyword
        '
        Me.txtKeyword.Location = New System.Drawing.Point(256, 10)
        '
        'pnlContents
        '
        Me.pnlContents.Controls.Add(Me.lvPrint)
        Me.pnlContents.Controls.Add(Me.dgvGoods)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnPrintDetail2)
        Me.Panel1.Controls.Add(Me.btnParentPrint3)
        Me.Panel1.Controls.Add(Me.btnOutExcel)
        Me.Panel1.Controls.Add(Me.btnParentPrint2)
        Me.Panel1.Controls.Add(Me.btnOption)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentPrint, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentClose, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentRefresh, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentExcel, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentInit, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentSave, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentDelete, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnOption, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentPrint2, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnOutExcel, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentPrint3, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnPrintDetail2, 0)
        '
        'btnParentClose
        '
        Me.btnParentClose.Location = New System.Drawing.Point(888, 8)
        '
        'btnParentPrint
        '
        Me.btnParentPrint.Location = New System.Drawing.Point(608, 8)
        '
        'btnParentExcel
        '
        Me.btnParentExcel.Location = New System.Drawing.Point(800, 8)
        '
        'btnParentInit
        '
        Me.btnParentInit.Image = CType(resources.GetObject("btnParentInit.Image"), System.Drawing.Image)
        Me.btnParentInit.Text = "수정"
        '
        'btnParentDelete
        '
        Me.btnParentDelete.Enabled = False
        Me.btnParentDelete.Location = New System.Drawing.Point(1008, 8)
        Me.btnParentDelete.Visible = False
        '
        'btnParentSave
        '
        Me.btnParentSave.Image = CType(resources.GetObject("btnParentSave.Image"), System.Drawing.Image)
        Me.btnParentSave.Text = "클레임"
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(384, 10)
        '
        'dgvGoods
        '
        Me.dgvGoods.AllowDrop = True
        Me.dgvGoods.AllowUserToAddRows = False
        Me.dgvGoods.AllowUserToDeleteRows = False
        Me.dgvGoods.AllowUserToOrderColumns = True
        Me.dgvGoods.AllowUserToResizeRows = False
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.White
        Me.dgvGoods.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvGoods.BackgroundColor = System.Drawing.Color.White
        Me.dgvGoods.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvGoods.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGoods.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvGoods.ColumnHeadersHeight = 24
        Me.dgvGoods.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvGoods.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ReserveDate, Me.CompanyNickName, Me.GoodsCompany, Me.GoodsName, Me.GoodsStd, Me.Nation, Me.GoodsMemo, Me.GoodsCount, Me.UnitText, Me.GoodsPriceShow, Me.GoodsPrice, Me.GoodsTax, Me.GoodsPriceShowNon, Me.GoodsPriceTot, Me.BidGoodsPriceShow, Me.GoodsPriceGap, Me.DetailMemo, Me.ModifyMemo, Me.OrderDDay, Me.OrderDTime, Me.PointOrderTF, Me.TargetName, Me.SchoolNickName, Me.EstimateTitle, Me.EtcMemo, Me.RegDate, Me.UserName, Me.SchoolTitle, Me.Explain1, Me.GoodsIdx, Me.OrderCount, Me.StoreIdx, Me.DateIdx, Me.ObtainIdx, Me.DetailIdx, Me.DetailIdxPre, Me.ModifyOrderTF, Me.GoodsCode})
        Me.dgvGoods.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGoods.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgvGoods.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGoods.fnCurrentListItemKey = ""
        Me.dgvGoods.fnDataUpdateTF = False
        Me.dgvGoods.fnFullRowSelectTF = True
        Me.dgvGoods.fnSelectedIndex = -1
        Me.dgvGoods.fnSetColumnSizeSaveTF = True
        Me.dgvGoods.fnSetColumnSizeSaveXMLTF = False
        Me.dgvGoods.fnSetEnterToTabTF = False
        Me.dgvGoods.fnSetHearderCombineTF = False
        Me.dgvGoods.fnSetShowRowNumber = False
        Me.dgvGoods.fnUseFilterTF = True
        Me.dgvGoods.fnUseFinderTF = True
        Me.dgvGoods.fnUseHideTF = False
        Me.dgvGoods.fnUseTopRowTF = False
        Me.dgvGoods.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvGoods.Location = New System.Drawing.Point(0, 0)
        Me.dgvGoods.Name = "dgvGoods"
        Me.dgvGoods.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGoods.RowHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvGoods.RowHeadersVisible = False
        Me.dgvGoods.RowHeadersWidth = 30
        Me.dgvGoods.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvGoods.RowTemplate.Height = 23
        Me.dgvGoods.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvGoods.ShowCellErrors = False
        Me.dgvGoods.ShowEditingIcon = False
        Me.dgvGoods.ShowRowErrors = False
        Me.dgvGoods.Size = New System.Drawing.Size(1240, 536)
        Me.dgvGoods.TabIndex = 14
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(123, 26)
        '
        'dtpDate
        '
        Me.dtpDate.BackColor = System.Drawing.Color.Transparent
        Me.dtpDate.fnSetCalendarEnentEnabled = False
        Me.dtpDate.fnSetCustomFormat = "yyyy-MM-dd"
        Me.dtpDate.fnSetCustomFormatUseTF = False
        Me.dtpDate.fnSetEnterToTabTF = False
        Me.dtpDate.fnSetMaxTerm = 36
        Me.dtpDate.fnSetPreNextTerm = Quariza.PriviNixDateTermPicker.PreNextTermDiv.MONTH
        Me.dtpDate.fnSetViewDefaultTerm = True
        Me.dtpDate.fnSetViewTermEnabled = True
        Me.dtpDate.Location = New System.Drawing.Point(8, 10)
        Me.dtpDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(240, 21)
        Me.dtpDate.TabIndex = 4
        '
        'chkShowZeroPrice
        '
        Me.chkShowZeroPrice.BackColor = System.Drawing.Color.Transparent
        Me.chkShowZeroPrice.Checked = True
        Me.chkShowZeroPrice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowZeroPrice.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkShowZeroPrice.ForeColor = System.Drawing.Color.White
        Me.chkShowZeroPrice.Location = New System.Drawing.Point(520, 10)
        Me.chkShowZeroPrice.Name = "chkShowZeroPrice"
        Me.chkShowZeroPrice.Size = New System.Drawing.Size(88, 21)
        Me.chkShowZeroPrice.TabIndex = 463
        Me.chkShowZeroPrice.Text = "단가0포함"
        Me.chkShowZeroPrice.UseVisualStyleBackColor = False
        '
        'chkShowZeroCount
        '
        Me.chkShowZeroCount.BackColor = System.Drawing.Color.Transparent
        Me.chkShowZeroCount.Checked = True
        Me.chkShowZeroCount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowZeroCount.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkShowZeroCount.ForeColor = System.Drawing.Color.White
        Me.chkShowZeroCount.Location = New System.Drawing.Point(432, 10)
        Me.chkShowZeroCount.Name = "chkShowZeroCount"
        Me.chkShowZeroCount.Size = New System.Drawing.Size(88, 21)
        Me.chkShowZeroCount.TabIndex = 464
        Me.chkShowZeroCount.Text = "수량0포함"
        Me.chkShowZeroCount.UseVisualStyleBackColor = False
        '
        'pnlOptionDetail
        '
        Me.pnlOptionDetail.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.pnlOptionDetail.Controls.Add(Me.Label2)
        Me.pnlOptionDetail.Controls.Add(Me.rdoOrderDiv)
        Me.pnlOptionDetail.Controls.Add(Me.Label9)
        Me.pnlOptionDetail.Controls.Add(Me.rdoUnit)
        Me.pnlOptionDetail.Controls.Add(Me.Label10)
        Me.pnlOptionDetail.Controls.Add(Me.rdoGoodsStd)
        Me.pnlOptionDetail.Controls.Add(Me.Label11)
        Me.pnlOptionDetail.Controls.Add(Me.rdoGoodsMemo)
        Me.pnlOptionDetail.Controls.Add(Me.Label12)
        Me.pnlOptionDetail.Controls.Add(Me.rdoGoodsName)
        Me.pnlOptionDetail.fnColorType = Quariza.VistaFlatPanel.ColorType.SkyBlue
        Me.pnlOptionDetail.fnSetText = "입고검수서 출력 옵션"
        Me.pnlOptionDetail.fnTitleVisibleTF = True
        Me.pnlOptionDetail.Location = New System.Drawing.Point(272, 40)
        Me.pnlOptionDetail.Name = "pnlOptionDetail"
        Me.pnlOptionDetail.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.pnlOptionDetail.Size = New System.Drawing.Size(312, 120)
        Me.pnlOptionDetail.TabIndex = 4
        Me.pnlOptionDetail.Visible = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 21)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "정렬순서"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdoOrderDiv
        '
        Me.rdoOrderDiv.Controls.Add(Me.rdoOrderDiv_E)
        Me.rdoOrderDiv.Controls.Add(Me.rdoOrderDiv_D)
        Me.rdoOrderDiv.Controls.Add(Me.rdoOrderDiv_C)
        Me.rdoOrderDiv.Controls.Add(Me.rdoOrderDiv_B)
        Me.rdoOrderDiv.Controls.Add(Me.rdoOrderDiv_A)
        Me.rdoOrderDiv.Location = New System.Drawing.Point(24, 64)
        Me.rdoOrderDiv.Name = "rdoOrderDiv"
        Me.rdoOrderDiv.Size = New System.Drawing.Size(272, 48)
        Me.rdoOrderDiv.TabIndex = 13
        '
        'rdoOrderDiv_E
        '
        Me.rdoOrderDiv_E.Checked = True
        Me.rdoOrderDiv_E.ForeColor = System.Drawing.Color.Black
        Me.rdoOrderDiv_E.Location = New System.Drawing.Point(64, 24)
        Me.rdoOrderDiv_E.Name = "rdoOrderDiv_E"
        Me.rdoOrderDiv_E.Size = New System.Drawing.Size(72, 21)
        Me.rdoOrderDiv_E.TabIndex = 2
        Me.rdoOrderDiv_E.TabStop = True
        Me.rdoOrderDiv_E.Text = "회사설정"
        Me.rdoOrderDiv_E.UseVisualStyleBackColor = True
        '
        'rdoOrderDiv_D
        '
        Me.rdoOrderDiv_D.ForeColor = System.Drawing.Color.Black
        Me.rdoOrderDiv_D.Location = New System.Drawing.Point(0, 24)
        Me.rdoOrderDiv_D.Name = "rdoOrderDiv_D"
        Me.rdoOrderDiv_D.Size = New System.Drawing.Size(64, 21)
        Me.rdoOrderDiv_D.TabIndex = 2
        Me.rdoOrderDiv_D.Text = "납품처"
        Me.rdoOrderDiv_D.UseVisualStyleBackColor = True
        '
        'rdoOrderDiv_C
        '
        Me.rdoOrderDiv_C.ForeColor = System.Drawing.Color.Black
        Me.rdoOrderDiv_C.Location = New System.Drawing.Point(128, 0)
        Me.rdoOrderDiv_C.Name = "rdoOrderDiv_C"
        Me.rdoOrderDiv_C.Size = New System.Drawing.Size(64, 21)
        Me.rdoOrderDiv_C.TabIndex = 2
        Me.rdoOrderDiv_C.Text = "학교"
        Me.rdoOrderDiv_C.UseVisualStyleBackColor = True
        '
        'rdoOrderDiv_B
        '
        Me.rdoOrderDiv_B.ForeColor = System.Drawing.Color.Black
        Me.rdoOrderDiv_B.Location = New System.Drawing.Point(64, 0)
        Me.rdoOrderDiv_B.Name = "rdoOrderDiv_B"
        Me.rdoOrderDiv_B.Size = New System.Drawing.Size(64, 21)
        Me.rdoOrderDiv_B.TabIndex = 1
        Me.rdoOrderDiv_B.Text = "상품"
        Me.rdoOrderDiv_B.UseVisualStyleBackColor = True
        '
        'rdoOrderDiv_A
        '
        Me.rdoOrderDiv_A.ForeColor = System.Drawing.Color.Black
        Me.rdoOrderDiv_A.Location = New System.Drawing.Point(0, 0)
        Me.rdoOrderDiv_A.Name = "rdoOrderDiv_A"
        Me.rdoOrderDiv_A.Size = New System.Drawing.Size(64, 21)
        Me.rdoOrderDiv_A.TabIndex = 0
        Me.rdoOrderDiv_A.Text = "매입처"
        Me.rdoOrderDiv_A.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label9.Location = New System.Drawing.Point(16, 224)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(71, 21)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "단위"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Visible = False
        '
        'rdoUnit
        '
        Me.rdoUnit.Controls.Add(Me.rdoUnit_B)
        Me.rdoUnit.Controls.Add(Me.rdoUnit_A)
        Me.rdoUnit.Location = New System.Drawing.Point(88, 224)
        Me.rdoUnit.Name = "rdoUnit"
        Me.rdoUnit.Size = New System.Drawing.Size(168, 21)
        Me.rdoUnit.TabIndex = 11
        Me.rdoUnit.Visible = False
        '
        'rdoUnit_B
        '
        Me.rdoUnit_B.ForeColor = System.Drawing.Color.Black
        Me.rdoUnit_B.Location = New System.Drawing.Point(56, 0)
        Me.rdoUnit_B.Name = "rdoUnit_B"
        Me.rdoUnit_B.Size = New System.Drawing.Size(48, 21)
        Me.rdoUnit_B.TabIndex = 1
        Me.rdoUnit_B.Text = "매칭"
        Me.rdoUnit_B.UseVisualStyleBackColor = True
        '
        'rdoUnit_A
        '
        Me.rdoUnit_A.Checked = True
        Me.rdoUnit_A.ForeColor = System.Drawing.Color.Black
        Me.rdoUnit_A.Location = New System.Drawing.Point(0, 0)
        Me.rdoUnit_A.Name = "rdoUnit_A"
        Me.rdoUnit_A.Size = New System.Drawing.Size(48, 21)
        Me.rdoUnit_A.TabIndex = 0
        Me.rdoUnit_A.TabStop = True
        Me.rdoUnit_A.Text = "학교"
        Me.rdoUnit_A.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label10.Location = New System.Drawing.Point(16, 192)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 21)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "규격"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Visible = False
        '
        'rdoGoodsStd
        '
        Me.rdoGoodsStd.Controls.Add(Me.rdoGoodsStd_C)
        Me.rdoGoodsStd.Controls.Add(Me.rdoGoodsStd_B)
        Me.rdoGoodsStd.Controls.Add(Me.rdoGoodsStd_A)
        Me.rdoGoodsStd.Location = New System.Drawing.Point(88, 192)
        Me.rdoGoodsStd.Name = "rdoGoodsStd"
        Me.rdoGoodsStd.Size = New System.Drawing.Size(168, 21)
        Me.rdoGoodsStd.TabIndex = 9
        Me.rdoGoodsStd.Visible = False
        '
        'rdoGoodsStd_C
        '
        Me.rdoGoodsStd_C.ForeColor = System.Drawing.Color.Black
        Me.rdoGoodsStd_C.Location = New System.Drawing.Point(112, 0)
        Me.rdoGoodsStd_C.Name = "rdoGoodsStd_C"
        Me.rdoGoodsStd_C.Size = New System.Drawing.Size(48, 21)
        Me.rdoGoodsStd_C.TabIndex = 3
        Me.rdoGoodsStd_C.Text = "공백"
        Me.rdoGoodsStd_C.UseVisualStyleBackColor = True
        '
        'rdoGoodsStd_B
        '
        Me.rdoGoodsStd_B.BackColor = System.Drawing.Color.Transparent
        Me.rdoGoodsStd_B.ForeColor = System.Drawing.Color.Black
        Me.rdoGoodsStd_B.Location = New System.Drawing.Point(56, 0)
        Me.rdoGoodsStd_B.Name = "rdoGoodsStd_B"
        Me.rdoGoodsStd_B.Size = New System.Drawing.Size(48, 21)
        Me.rdoGoodsStd_B.TabIndex = 1
        Me.rdoGoodsStd_B.Text = "매칭"
        Me.rdoGoodsStd_B.UseVisualStyleBackColor = False
        '
        'rdoGoodsStd_A
        '
        Me.rdoGoodsStd_A.Checked = True
        Me.rdoGoodsStd_A.ForeColor = System.Drawing.Color.Black
        Me.rdoGoodsStd_A.Location = New System.Drawing.Point(0, 0)
        Me.rdoGoodsStd_A.Name = "rdoGoodsStd_A"
        Me.rdoGoodsStd_A.Size = New System.Drawing.Size(48, 21)
        Me.rdoGoodsStd_A.TabIndex = 0
        Me.rdoGoodsStd_A.TabStop = True
        Me.rdoGoodsStd_A.Text = "학교"
        Me.rdoGoodsStd_A.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label11.Location = New System.Drawing.Point(16, 160)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 21)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "식품설명"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Visible = False
        '
        'rdoGoodsMemo
        '
        Me.rdoGoodsMemo.Controls.Add(Me.rdoGoodsMemo_D)
        Me.rdoGoodsMemo.Controls.Add(Me.rdoGoodsMemo_C)
        Me.rdoGoodsMemo.Controls.Add(Me.rdoGoodsMemo_B)
        Me.rdoGoodsMemo.Controls.Add(Me.rdoGoodsMemo_A)
        Me.rdoGoodsMemo.Location = New System.Drawing.Point(88, 160)
        Me.rdoGoodsMemo.Name = "rdoGoodsMemo"
        Me.rdoGoodsMemo.Size = New System.Drawing.Size(224, 21)
        Me.rdoGoodsMemo.TabIndex = 7
        Me.rdoGoodsMemo.Visible = False
        '
        'rdoGoodsMemo_D
        '
        Me.rdoGoodsMemo_D.ForeColor = System.Drawing.Color.Black
        Me.rdoGoodsMemo_D.Location = New System.Drawing.Point(168, 0)
        Me.rdoGoodsMemo_D.Name = "rdoGoodsMemo_D"
        Me.rdoGoodsMemo_D.Size = New System.Drawing.Size(48, 21)
        Me.rdoGoodsMemo_D.TabIndex = 2
        Me.rdoGoodsMemo_D.Text = "규격"
        Me.rdoGoodsMemo_D.UseVisualStyleBackColor = True
        '
        'rdoGoodsMemo_C
        '
        Me.rdoGoodsMemo_C.ForeColor = System.Drawing.Color.Black
        Me.rdoGoodsMemo_C.Location = New System.Drawing.Point(112, 0)
        Me.rdoGoodsMemo_C.Name = "rdoGoodsMemo_C"
        Me.rdoGoodsMemo_C.Size = New System.Drawing.Size(48, 21)
        Me.rdoGoodsMemo_C.TabIndex = 2
        Me.rdoGoodsMemo_C.Text = "공백"
        Me.rdoGoodsMemo_C.UseVisualStyleBackColor = True
        '
        'rdoGoodsMemo_B
        '
        Me.rdoGoodsMemo_B.ForeColor = System.Drawing.Color.Black
        Me.rdoGoodsMemo_B.Location = New System.Drawing.Point(56, 0)
        Me.rdoGoodsMemo_B.Name = "rdoGoodsMemo_B"
        Me.rdoGoodsMemo_B.Size = New System.Drawing.Size(48, 21)
        Me.rdoGoodsMemo_B.TabIndex = 1
        Me.rdoGoodsMemo_B.Text = "매칭"
        Me.rdoGoodsMemo_B.UseVisualStyleBackColor = True
        '
        'rdoGoodsMemo_A
        '
        Me.rdoGoodsMemo_A.Checked = True
        Me.rdoGoodsMemo_A.ForeColor = System.Drawing.Color.Black
        Me.rdoGoodsMemo_A.Location = New System.Drawing.Point(0, 0)
        Me.rdoGoodsMemo_A.Name = "rdoGoodsMemo_A"
        Me.rdoGoodsMemo_A.Size = New System.Drawing.Size(48, 21)
        Me.rdoGoodsMemo_A.TabIndex = 0
        Me.rdoGoodsMemo_A.TabStop = True
        Me.rdoGoodsMemo_A.Text = "학교"
        Me.rdoGoodsMemo_A.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label12.Location = New System.Drawing.Point(16, 128)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 21)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "식품명"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Visible = False
        '
        'rdoGoodsName
        '
        Me.rdoGoodsName.Controls.Add(Me.rdoGoodsName_B)
        Me.rdoGoodsName.Controls.Add(Me.rdoGoodsName_A)
        Me.rdoGoodsName.Location = New System.Drawing.Point(88, 128)
        Me.rdoGoodsName.Name = "rdoGoodsName"
        Me.rdoGoodsName.Size = New System.Drawing.Size(168, 21)
        Me.rdoGoodsName.TabIndex = 5
        Me.rdoGoodsName.Visible = False
        '
        'rdoGoodsName_B
        '
        Me.rdoGoodsName_B.ForeColor = System.Drawing.Color.Black
        Me.rdoGoodsName_B.Location = New System.Drawing.Point(56, 0)
        Me.rdoGoodsName_B.Name = "rdoGoodsName_B"
        Me.rdoGoodsName_B.Size = New System.Drawing.Size(48, 21)
        Me.rdoGoodsName_B.TabIndex = 1
        Me.rdoGoodsName_B.Text = "매칭"
        Me.rdoGoodsName_B.UseVisualStyleBackColor = True
        '
        'rdoGoodsName_A
        '
        Me.rdoGoodsName_A.Checked = True
        Me.rdoGoodsName_A.ForeColor = System.Drawing.Color.Black
        Me.rdoGoodsName_A.Location = New System.Drawing.Point(0, 0)
        Me.rdoGoodsName_A.Name = "rdoGoodsName_A"
        Me.rdoGoodsName_A.Size = New System.Drawing.Size(48, 21)
        Me.rdoGoodsName_A.TabIndex = 0
        Me.rdoGoodsName_A.TabStop = True
        Me.rdoGoodsName_A.Text = "학교"
        Me.rdoGoodsName_A.UseVisualStyleBackColor = True
        '
        'btnOption
        '
        Me.btnOption.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnOption.fnSoftButton = True
        Me.btnOption.Image = CType(resources.GetObject("btnOption.Image"), System.Drawing.Image)
        Me.btnOption.Location = New System.Drawing.Point(368, 8)
        Me.btnOption.Name = "btnOption"
        Me.btnOption.SetImageXGap = -4
        Me.btnOption.SetImageYGap = 0
        Me.btnOption.SetXGap = 8
        Me.btnOption.SetYGap = 0
        Me.btnOption.Size = New System.Drawing.Size(25, 32)
        Me.btnOption.TabIndex = 8
        Me.btnOption.Text = " "
        Me.btnOption.UseVisualStyleBackColor = False
        '
        'btnParentPrint2
        '
        Me.btnParentPrint2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnParentPrint2.fnSoftButton = True
        Me.btnParentPrint2.Image = CType(resources.GetObject("btnParentPrint2.Image"), System.Drawing.Image)
        Me.btnParentPrint2.Location = New System.Drawing.Point(504, 8)
        Me.btnParentPrint2.Name = "btnParentPrint2"
        Me.btnParentPrint2.SetImageXGap = 0
        Me.btnParentPrint2.SetImageYGap = 0
        Me.btnParentPrint2.SetXGap = 0
        Me.btnParentPrint2.SetYGap = 0
        Me.btnParentPrint2.Size = New System.Drawing.Size(96, 32)
        Me.btnParentPrint2.TabIndex = 9
        Me.btnParentPrint2.Text = "납품서출력"
        Me.btnParentPrint2.UseVisualStyleBackColor = False
        '
        'lvPrint
        '
        Me.lvPrint.AllowColumnReorder = True
        Me.lvPrint.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.chPrintCompanyTF, Me.chPrintGoodsCompanyTF, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader11, Me.ColumnHeader12, Me.chPrintNationTF, Me.ColumnHeader14, Me.ColumnHeader13, Me.chPrintPriceTot, Me.chPrintPriceTotTax, Me.ColumnHeader17})
        Me.lvPrint.fnAutoSizeColumn = False
        Me.lvPrint.fnAutoSort = True
        Me.lvPrint.fnAutoSortEndUpdate = True
        Me.lvPrint.fnCurrentIndex = -1
        Me.lvPrint.fnCurrentListItemKey = ""
        Me.lvPrint.fnSelectedIndex = -1
        Me.lvPrint.fnSetColumnSizeSaveTF = True
        Me.lvPrint.fnUseFilterTF = False
        Me.lvPrint.fnUseFinderTF = True
        Me.lvPrint.fnUseHideTF = False
        Me.lvPrint.FullRowSelect = True
        Me.lvPrint.GridLines = True
        Me.lvPrint.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvPrint.HideSelection = False
        Me.lvPrint.Location = New System.Drawing.Point(184, 288)
        Me.lvPrint.Name = "lvPrint"
        Me.lvPrint.Size = New System.Drawing.Size(880, 152)
        Me.lvPrint.SmallImageList = Me.imgList2_18
        Me.lvPrint.TabIndex = 15
        Me.lvPrint.UseCompatibleStateImageBehavior = False
        Me.lvPrint.View = System.Windows.Forms.View.Details
        Me.lvPrint.Visible = False
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "No"
        Me.ColumnHeader4.Width = 40
        '
        'chPrintCompanyTF
        '
        Me.chPrintCompanyTF.Text = "매입처"
        Me.chPrintCompanyTF.Width = 0
        '
        'chPrintGoodsCompanyTF
        '
        Me.chPrintGoodsCompanyTF.Text = "제조사"
        Me.chPrintGoodsCompanyTF.Width = 0
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "식품명"
        Me.ColumnHeader8.Width = 150
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "식품설명"
        Me.ColumnHeader9.Width = 0
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "규격"
        Me.ColumnHeader11.Width = 120
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "단위"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chPrintNationTF
        '
        Me.chPrintNationTF.Text = "원산지"
        Me.chPrintNationTF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chPrintNationTF.Width = 0
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "수량"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader14.Width = 50
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "단가"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader13.Width = 80
        '
        'chPrintPriceTot
        '
        Me.chPrintPriceTot.Text = "금액"
        Me.chPrintPriceTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chPrintPriceTot.Width = 90
        '
        'chPrintPriceTotTax
        '
        Me.chPrintPriceTotTax.Text = "부가세"
        Me.chPrintPriceTotTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chPrintPriceTotTax.Width = 0
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "비고"
        '
        'btnPrintDetail2
        '
        Me.btnPrintDetail2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnPrintDetail2.fnSoftButton = True
        Me.btnPrintDetail2.Image = CType(resources.GetObject("btnPrintDetail2.Image"), System.Drawing.Image)
        Me.btnPrintDetail2.Location = New System.Drawing.Point(272, 8)
        Me.btnPrintDetail2.Name = "btnPrintDetail2"
        Me.btnPrintDetail2.SetImageXGap = 0
        Me.btnPrintDetail2.SetImageYGap = 0
        Me.btnPrintDetail2.SetXGap = 0
        Me.btnPrintDetail2.SetYGap = 0
        Me.btnPrintDetail2.Size = New System.Drawing.Size(96, 32)
        Me.btnPrintDetail2.TabIndex = 9
        Me.btnPrintDetail2.Text = "입고검수서"
        Me.btnPrintDetail2.UseVisualStyleBackColor = False
        '
        'chkSumGoods
        '
        Me.chkSumGoods.BackColor = System.Drawing.Color.Transparent
        Me.chkSumGoods.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkSumGoods.ForeColor = System.Drawing.Color.White
        Me.chkSumGoods.Location = New System.Drawing.Point(608, 10)
        Me.chkSumGoods.Name = "chkSumGoods"
        Me.chkSumGoods.Size = New System.Drawing.Size(88, 21)
        Me.chkSumGoods.TabIndex = 464
        Me.chkSumGoods.Text = "상품병합"
        Me.ToolTip1.SetToolTip(Me.chkSumGoods, "동일 날짜일경우 수량이 합쳐집니다.")
        Me.chkSumGoods.UseVisualStyleBackColor = False
        '
        'btnParentPrint3
        '
        Me.btnParentPrint3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnParentPrint3.fnSoftButton = True
        Me.btnParentPrint3.Image = CType(resources.GetObject("btnParentPrint3.Image"), System.Drawing.Image)
        Me.btnParentPrint3.Location = New System.Drawing.Point(400, 8)
        Me.btnParentPrint3.Name = "btnParentPrint3"
        Me.btnParentPrint3.SetImageXGap = 0
        Me.btnParentPrint3.SetImageYGap = 0
        Me.btnParentPrint3.SetXGap = 0
        Me.btnParentPrint3.SetYGap = 0
        Me.btnParentPrint3.Size = New System.Drawing.Size(96, 32)
        Me.btnParentPrint3.TabIndex = 9
        Me.btnParentPrint3.Text = "거래명세서"
        Me.btnParentPrint3.UseVisualStyleBackColor = False
        '
        'btnOutExcel
        '
        Me.btnOutExcel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnOutExcel.fnSoftButton = True
        Me.btnOutExcel.Image = CType(resources.GetObject("btnOutExcel.Image"), System.Drawing.Image)
        Me.btnOutExcel.Location = New System.Drawing.Point(696, 8)
        Me.btnOutExcel.Name = "btnOutExcel"
        Me.btnOutExcel.SetImageXGap = 0
        Me.btnOutExcel.SetImageYGap = 0
        Me.btnOutExcel.SetXGap = 0
        Me.btnOutExcel.SetYGap = 0
        Me.btnOutExcel.Size = New System.Drawing.Size(96, 32)
        Me.btnOutExcel.TabIndex = 9
        Me.btnOutExcel.Text = "공급확인서"
        Me.btnOutExcel.UseVisualStyleBackColor = False
        '
        'ReserveDate
        '
        Me.ReserveDate.DataPropertyName = "ReserveDate"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Format = "d"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.ReserveDate.DefaultCellStyle = DataGridViewCellStyle1
        Me.ReserveDate.HeaderText = "입고일자"
        Me.ReserveDate.Name = "ReserveDate"
        Me.ReserveDate.ReadOnly = True
        Me.ReserveDate.Width = 80
        '
        'CompanyNickName
        '
        Me.CompanyNickName.DataPropertyName = "CompanyNickName"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.CompanyNickName.DefaultCellStyle = DataGridViewCellStyle2
        Me.CompanyNickName.HeaderText = "매입처"
        Me.CompanyNickName.Name = "CompanyNickName"
        Me.CompanyNickName.ReadOnly = True
        Me.CompanyNickName.Visible = False
        '
        'GoodsCompany
        '
        Me.GoodsCompany.DataPropertyName = "GoodsCompany"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsCompany.DefaultCellStyle = DataGridViewCellStyle3
        Me.GoodsCompany.HeaderText = "제조사"
        Me.GoodsCompany.Name = "GoodsCompany"
        Me.GoodsCompany.ReadOnly = True
        '
        'GoodsName
        '
        Me.GoodsName.DataPropertyName = "GoodsName"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsName.DefaultCellStyle = DataGridViewCellStyle4
        Me.GoodsName.HeaderText = "상품명"
        Me.GoodsName.Name = "GoodsName"
        Me.GoodsName.ReadOnly = True
        Me.GoodsName.Width = 150
        '
        'GoodsStd
        '
        Me.GoodsStd.DataPropertyName = "GoodsStd"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsStd.DefaultCellStyle = DataGridViewCellStyle5
        Me.GoodsStd.HeaderText = "규격"
        Me.GoodsStd.Name = "GoodsStd"
        Me.GoodsStd.ReadOnly = True
        Me.GoodsStd.Width = 80
        '
        'Nation
        '
        Me.Nation.DataPropertyName = "Nation"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Nation.DefaultCellStyle = DataGridViewCellStyle6
        Me.Nation.HeaderText = "원산지"
        Me.Nation.Name = "Nation"
        Me.Nation.ReadOnly = True
        Me.Nation.Width = 60
        '
        'GoodsMemo
        '
        Me.GoodsMemo.DataPropertyName = "GoodsMemo"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsMemo.DefaultCellStyle = DataGridViewCellStyle7
        Me.GoodsMemo.HeaderText = "상태"
        Me.GoodsMemo.Name = "GoodsMemo"
        Me.GoodsMemo.ReadOnly = True
        Me.GoodsMemo.Width = 60
        '
        'GoodsCount
        '
        Me.GoodsCount.DataPropertyName = "GoodsCount"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.GoodsCount.DefaultCellStyle = DataGridViewCellStyle8
        Me.GoodsCount.HeaderText = "수량"
        Me.GoodsCount.Name = "GoodsCount"
        Me.GoodsCount.ReadOnly = True
        Me.GoodsCount.Width = 60
        '
        'UnitText
        '
        Me.UnitText.DataPropertyName = "UnitText"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.UnitText.DefaultCellStyle = DataGridViewCellStyle9
        Me.UnitText.HeaderText = "단위"
        Me.UnitText.Name = "UnitText"
        Me.UnitText.ReadOnly = True
        Me.UnitText.Width = 60
        '
        'GoodsPriceShow
        '
        Me.GoodsPriceShow.DataPropertyName = "GoodsPriceShow"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N0"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.GoodsPriceShow.DefaultCellStyle = DataGridViewCellStyle10
        Me.GoodsPriceShow.HeaderText = "단가"
        Me.GoodsPriceShow.Name = "GoodsPriceShow"
        Me.GoodsPriceShow.ReadOnly = True
        Me.GoodsPriceShow.Width = 60
        '
        'GoodsPrice
        '
        Me.GoodsPrice.DataPropertyName = "GoodsPrice"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsPrice.DefaultCellStyle = DataGridViewCellStyle11
        Me.GoodsPrice.HeaderText = "공급금액"
        Me.GoodsPrice.Name = "GoodsPrice"
        Me.GoodsPrice.ReadOnly = True
        Me.GoodsPrice.Width = 60
        '
        'GoodsTax
        '
        Me.GoodsTax.DataPropertyName = "GoodsTax"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsTax.DefaultCellStyle = DataGridViewCellStyle12
        Me.GoodsTax.HeaderText = "부가세"
        Me.GoodsTax.Name = "GoodsTax"
        Me.GoodsTax.ReadOnly = True
        Me.GoodsTax.Width = 60
        '
        'GoodsPriceShowNon
        '
        Me.GoodsPriceShowNon.DataPropertyName = "GoodsPriceShowNon"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsPriceShowNon.DefaultCellStyle = DataGridViewCellStyle13
        Me.GoodsPriceShowNon.HeaderText = "미포함단가"
        Me.GoodsPriceShowNon.Name = "GoodsPriceShowNon"
        Me.GoodsPriceShowNon.ReadOnly = True
        Me.GoodsPriceShowNon.Visible = False
        Me.GoodsPriceShowNon.Width = 60
        '
        'GoodsPriceTot
        '
        Me.GoodsPriceTot.DataPropertyName = "GoodsPriceTot"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N0"
        DataGridViewCellStyle18.NullValue = Nothing
        Me.GoodsPriceTot.DefaultCellStyle = DataGridViewCellStyle18
        Me.GoodsPriceTot.HeaderText = "합계금액"
        Me.GoodsPriceTot.Name = "GoodsPriceTot"
        Me.GoodsPriceTot.ReadOnly = True
        '
        'BidGoodsPriceShow
        '
        Me.BidGoodsPriceShow.DataPropertyName = "BidGoodsPriceShow"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.BidGoodsPriceShow.DefaultCellStyle = DataGridViewCellStyle19
        Me.BidGoodsPriceShow.HeaderText = "발주단가"
        Me.BidGoodsPriceShow.Name = "BidGoodsPriceShow"
        Me.BidGoodsPriceShow.ReadOnly = True
        Me.BidGoodsPriceShow.Visible = False
        Me.BidGoodsPriceShow.Width = 80
        '
        'GoodsPriceGap
        '
        Me.GoodsPriceGap.DataPropertyName = "GoodsPriceGap"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsPriceGap.DefaultCellStyle = DataGridViewCellStyle20
        Me.GoodsPriceGap.HeaderText = "금액차이"
        Me.GoodsPriceGap.Name = "GoodsPriceGap"
        Me.GoodsPriceGap.ReadOnly = True
        Me.GoodsPriceGap.Visible = False
        Me.GoodsPriceGap.Width = 80
        '
        'DetailMemo
        '
        Me.DetailMemo.DataPropertyName = "DetailMemo"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DetailMemo.DefaultCellStyle = DataGridViewCellStyle21
        Me.DetailMemo.HeaderText = "비고"
        Me.DetailMemo.Name = "DetailMemo"
        Me.DetailMemo.ReadOnly = True
        '
        'ModifyMemo
        '
        Me.ModifyMemo.DataPropertyName = "ModifyMemo"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ModifyMemo.DefaultCellStyle = DataGridViewCellStyle22
        Me.ModifyMemo.HeaderText = "변동사항"
        Me.ModifyMemo.Name = "ModifyMemo"
        Me.ModifyMemo.ReadOnly = True
        '
        'OrderDDay
        '
        Me.OrderDDay.DataPropertyName = "OrderDDay"
        Me.OrderDDay.HeaderText = "마감일"
        Me.OrderDDay.Name = "OrderDDay"
        Me.OrderDDay.ReadOnly = True
        Me.OrderDDay.Visible = False
        Me.OrderDDay.Width = 60
        '
        'OrderDTime
        '
        Me.OrderDTime.DataPropertyName = "OrderDTime"
        Me.OrderDTime.HeaderText = "마감시간"
        Me.OrderDTime.Name = "OrderDTime"
        Me.OrderDTime.ReadOnly = True
        Me.OrderDTime.Visible = False
        Me.OrderDTime.Width = 60
        '
        'PointOrderTF
        '
        Me.PointOrderTF.HeaderText = "소수점발주"
        Me.PointOrderTF.Name = "PointOrderTF"
        Me.PointOrderTF.ReadOnly = True
        Me.PointOrderTF.Visible = False
        Me.PointOrderTF.Width = 60
        '
        'TargetName
        '
        Me.TargetName.DataPropertyName = "TargetName"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TargetName.DefaultCellStyle = DataGridViewCellStyle23
        Me.TargetName.HeaderText = "납품처"
        Me.TargetName.Name = "TargetName"
        Me.TargetName.ReadOnly = True
        '
        'SchoolNickName
        '
        Me.SchoolNickName.DataPropertyName = "SchoolNickName"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SchoolNickName.DefaultCellStyle = DataGridViewCellStyle24
        Me.SchoolNickName.HeaderText = "학교"
        Me.SchoolNickName.Name = "SchoolNickName"
        Me.SchoolNickName.ReadOnly = True
        '
        'EstimateTitle
        '
        Me.EstimateTitle.DataPropertyName = "EstimateTitle"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.EstimateTitle.DefaultCellStyle = DataGridViewCellStyle25
        Me.EstimateTitle.HeaderText = "발주제목"
        Me.EstimateTitle.Name = "EstimateTitle"
        Me.EstimateTitle.ReadOnly = True
        Me.EstimateTitle.Width = 80
        '
        'EtcMemo
        '
        Me.EtcMemo.DataPropertyName = "EtcMemo"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.EtcMemo.DefaultCellStyle = DataGridViewCellStyle26
        Me.EtcMemo.HeaderText = "특이사항"
        Me.EtcMemo.Name = "EtcMemo"
        Me.EtcMemo.ReadOnly = True
        '
        'RegDate
        '
        Me.RegDate.DataPropertyName = "RegDate"
        Me.RegDate.HeaderText = "등록일시"
        Me.RegDate.Name = "RegDate"
        Me.RegDate.ReadOnly = True
        Me.RegDate.Width = 80
        '
        'UserName
        '
        Me.UserName.DataPropertyName = "UserName"
        Me.UserName.HeaderText = "변경자"
        Me.UserName.Name = "UserName"
        Me.UserName.ReadOnly = True
        Me.UserName.Width = 60
        '
        'SchoolTitle
        '
        Me.SchoolTitle.DataPropertyName = "SchoolTitle"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SchoolTitle.DefaultCellStyle = DataGridViewCellStyle27
        Me.SchoolTitle.HeaderText = "거래처"
        Me.SchoolTitle.Name = "SchoolTitle"
        Me.SchoolTitle.Visible = False
        '
        'Explain1
        '
        Me.Explain1.DataPropertyName = "Explain1"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Explain1.DefaultCellStyle = DataGridViewCellStyle28
        Me.Explain1.HeaderText = "적요"
        Me.Explain1.Name = "Explain1"
        Me.Explain1.ReadOnly = True
        Me.Explain1.Visible = False
        '
        'GoodsIdx
        '
        Me.GoodsIdx.DataPropertyName = "GoodsIdx"
        DataGridViewCellStyle29.NullValue = "0"
        Me.GoodsIdx.DefaultCellStyle = DataGridViewCellStyle29
        Me.GoodsIdx.HeaderText = "GoodsIdx"
        Me.GoodsIdx.Name = "GoodsIdx"
        Me.GoodsIdx.Visible = False
        '
        'OrderCount
        '
        Me.OrderCount.HeaderText = "OrderCount"
        Me.OrderCount.Name = "OrderCount"
        Me.OrderCount.Visible = False
        '
        'StoreIdx
        '
        Me.StoreIdx.DataPropertyName = "StoreIdx"
        Me.StoreIdx.HeaderText = "StoreIdx"
        Me.StoreIdx.Name = "StoreIdx"
        Me.StoreIdx.Visible = False
        '
        'DateIdx
        '
        Me.DateIdx.DataPropertyName = "DateIdx"
        Me.DateIdx.HeaderText = "DateIdx"
        Me.DateIdx.Name = "DateIdx"
        Me.DateIdx.Visible = False
        '
        'ObtainIdx
        '
        Me.ObtainIdx.DataPropertyName = "ObtainIdx"
        Me.ObtainIdx.HeaderText = "ObtainIdx"
        Me.ObtainIdx.Name = "ObtainIdx"
        Me.ObtainIdx.Visible = False
        '
        'DetailIdx
        '
        Me.DetailIdx.DataPropertyName = "DetailIdx"
        Me.DetailIdx.HeaderText = "DetailIdx"
        Me.DetailIdx.Name = "DetailIdx"
        Me.DetailIdx.Visible = False
        '
        'DetailIdxPre
        '
        Me.DetailIdxPre.DataPropertyName = "DetailIdxPre"
        Me.DetailIdxPre.HeaderText = "DetailIdxPre"
        Me.DetailIdxPre.Name = "DetailIdxPre"
        Me.DetailIdxPre.Visible = False
        '
        'ModifyOrderTF
        '
        Me.ModifyOrderTF.DataPropertyName = "ModifyOrderTF"
        Me.ModifyOrderTF.HeaderText = "ModifyOrderTF"
        Me.ModifyOrderTF.Name = "ModifyOrderTF"
        Me.ModifyOrderTF.Visible = False
        '
        'GoodsCode
        '
        Me.GoodsCode.DataPropertyName = "GoodsCode"
        Me.GoodsCode.HeaderText = "GoodsCode"
        Me.GoodsCode.Name = "GoodsCode"
        Me.GoodsCode.Visible = False
        '
        'frmDoOutputCart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1256, 666)
        Me.Controls.Add(Me.pnlOptionDetail)
        Me.Name = "frmDoOutputCart"
        Me.Text = "입고 내역"
        Me.Controls.SetChildIndex(Me.pnlOptionDetail, 0)
        Me.Controls.SetChildIndex(Me.pnlStatus, 0)
        Me.Controls.SetChildIndex(Me.pnTopButton, 0)
        Me.Controls.SetChildIndex(Me.pnlSearch, 0)
        Me.Controls.SetChildIndex(Me.pnlContents, 0)
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.pnTopButton.ResumeLayout(False)
        Me.pnlContents.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvGoods, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOptionDetail.ResumeLayout(False)
        Me.rdoOrderDiv.ResumeLayout(False)
        Me.rdoUnit.ResumeLayout(False)
        Me.rdoGoodsStd.ResumeLayout(False)
        Me.rdoGoodsMemo.ResumeLayout(False)
        Me.rdoGoodsName.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
