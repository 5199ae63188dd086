Partial Class frmMenuManager2
    Inherits frm1MdiChildParentNew

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenuManager2))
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
        Me.dtpSearchDoDate = New Quariza.PriviNixDateTermPicker()
        Me.dgvList = New Quariza.VistaGrid()
        Me.btnBidDetailReg = New Quariza.PriviNixButtonTop()
        Me.btnSendOrder = New Quariza.PriviNixButtonTop()
        Me.btnInputCount = New Quariza.PriviNixButtonTop()
        Me.SelectTF = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DoDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeDIvName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FoodDIvName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RecipeName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BidGoodsName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ServingCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsCountOne = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BidGoodsStd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BidGoodsMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsCountServing = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceShowOrg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceOrg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReserveDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsStd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitExchangeText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsCountExchange = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceShow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderDDay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderDTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PointOrderTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderAbleTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeDivIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FoodDivIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitExchangeX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitExchangeD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RecipeIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RecipeDetailIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RecipeDetailIdx2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EstimateDateIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EstimateIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EstimateDetailIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObtainDateIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObtainIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObtainDetailIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlStatus.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.pnTopButton.SuspendLayout()
        Me.pnlContents.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.txtKeyword.Location = New System.Drawing.Point(256, 8)
        '
        'pnlContents
        '
        Me.pnlContents.Controls.Add(Me.dgvList)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnInputCount)
        Me.Panel1.Controls.Add(Me.btnSendOrder)
        Me.Panel1.Controls.Add(Me.btnBidDetailReg)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentPrint, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentClose, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentRefresh, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentExcel, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentInit, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentSave, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentDelete, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnBidDetailReg, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnSendOrder, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnInputCount, 0)
        '
        'btnParentClose
        '
        Me.btnParentClose.Location = New System.Drawing.Point(856, 8)
        '
        'btnParentPrint
        '
        Me.btnParentPrint.Location = New System.Drawing.Point(560, 8)
        '
        'btnParentExcel
        '
        Me.btnParentExcel.Location = New System.Drawing.Point(768, 8)
        '
        'ToolTip1
        '
        Me.ToolTip1.SetToolTip(Me.btnParentInit, "Ctrl + I")
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(384, 8)
        '
        'dtpSearchDoDate
        '
        Me.dtpSearchDoDate.BackColor = System.Drawing.Color.Transparent
        Me.dtpSearchDoDate.fnSetCalendarEnentEnabled = False
        Me.dtpSearchDoDate.fnSetCustomFormat = "yyyy-MM-dd"
        Me.dtpSearchDoDate.fnSetCustomFormatUseTF = False
        Me.dtpSearchDoDate.fnSetEnterToTabTF = False
        Me.dtpSearchDoDate.fnSetMaxTerm = 36
        Me.dtpSearchDoDate.fnSetPreNextTerm = Quariza.PriviNixDateTermPicker.PreNextTermDiv.Month
        Me.dtpSearchDoDate.fnSetViewDefaultTerm = True
        Me.dtpSearchDoDate.fnSetViewTermEnabled = True
        Me.dtpSearchDoDate.Location = New System.Drawing.Point(8, 8)
        Me.dtpSearchDoDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpSearchDoDate.Name = "dtpSearchDoDate"
        Me.dtpSearchDoDate.Size = New System.Drawing.Size(240, 21)
        Me.dtpSearchDoDate.TabIndex = 6
        '
        'dgvList
        '
        Me.dgvList.AllowDrop = True
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AllowUserToDeleteRows = False
        Me.dgvList.AllowUserToOrderColumns = True
        Me.dgvList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgvList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvList.BackgroundColor = System.Drawing.Color.White
        Me.dgvList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvList.ColumnHeadersHeight = 24
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectTF, Me.DoDate, Me.TimeDIvName, Me.FoodDIvName, Me.RecipeName, Me.BidGoodsName, Me.ServingCount, Me.GoodsCountOne, Me.BidGoodsStd, Me.Unit, Me.BidGoodsMemo, Me.GoodsCountServing, Me.GoodsPriceShowOrg, Me.GoodsPriceOrg, Me.ReserveDate, Me.GoodsName, Me.GoodsStd, Me.UnitText, Me.UnitExchangeText, Me.GoodsCountExchange, Me.GoodsCount, Me.GoodsPriceShow, Me.GoodsPrice, Me.OrderTF, Me.OrderTitle, Me.DetailMemo, Me.OrderDDay, Me.OrderDTime, Me.PointOrderTF, Me.OrderAbleTF, Me.TimeDivIdx, Me.FoodDivIdx, Me.UnitExchangeX, Me.UnitExchangeD, Me.DateIdx, Me.MenuIdx, Me.DetailIdx, Me.RecipeIdx, Me.RecipeDetailIdx, Me.RecipeDetailIdx2, Me.GoodsIdx, Me.EstimateDateIdx, Me.EstimateIdx, Me.EstimateDetailIdx, Me.ObtainDateIdx, Me.ObtainIdx, Me.ObtainDetailIdx})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvList.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvList.fnCurrentListItemKey = ""
        Me.dgvList.fnDataUpdateTF = False
        Me.dgvList.fnFullRowSelectTF = True
        Me.dgvList.fnSelectedIndex = -1
        Me.dgvList.fnSetColumnSizeSaveTF = True
        Me.dgvList.fnSetColumnSizeSaveXMLTF = False
        Me.dgvList.fnSetEnterToTabTF = False
        Me.dgvList.fnSetHearderCombineTF = False
        Me.dgvList.fnSetShowRowNumber = True
        Me.dgvList.fnUseFilterTF = False
        Me.dgvList.fnUseFinderTF = True
        Me.dgvList.fnUseHideTF = False
        Me.dgvList.fnUseTopRowTF = False
        Me.dgvList.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvList.Location = New System.Drawing.Point(0, 0)
        Me.dgvList.MultiSelect = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvList.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvList.RowHeadersWidth = 50
        Me.dgvList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvList.RowTemplate.Height = 23
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvList.ShowCellErrors = False
        Me.dgvList.ShowCellToolTips = False
        Me.dgvList.ShowEditingIcon = False
        Me.dgvList.ShowRowErrors = False
        Me.dgvList.Size = New System.Drawing.Size(1240, 536)
        Me.dgvList.TabIndex = 2
        '
        'btnBidDetailReg
        '
        Me.btnBidDetailReg.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnBidDetailReg.fnSoftButton = True
        Me.btnBidDetailReg.Image = CType(resources.GetObject("btnBidDetailReg.Image"), System.Drawing.Image)
        Me.btnBidDetailReg.Location = New System.Drawing.Point(648, 8)
        Me.btnBidDetailReg.Name = "btnBidDetailReg"
        Me.btnBidDetailReg.SetImageXGap = 0
        Me.btnBidDetailReg.SetImageYGap = 0
        Me.btnBidDetailReg.SetXGap = 8
        Me.btnBidDetailReg.SetYGap = 0
        Me.btnBidDetailReg.Size = New System.Drawing.Size(112, 32)
        Me.btnBidDetailReg.TabIndex = 458
        Me.btnBidDetailReg.Text = "엑셀 불러오기"
        Me.btnBidDetailReg.UseVisualStyleBackColor = False
        '
        'btnSendOrder
        '
        Me.btnSendOrder.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnSendOrder.fnSoftButton = True
        Me.btnSendOrder.Image = CType(resources.GetObject("btnSendOrder.Image"), System.Drawing.Image)
        Me.btnSendOrder.Location = New System.Drawing.Point(464, 8)
        Me.btnSendOrder.Name = "btnSendOrder"
        Me.btnSendOrder.SetImageXGap = 0
        Me.btnSendOrder.SetImageYGap = 0
        Me.btnSendOrder.SetXGap = 8
        Me.btnSendOrder.SetYGap = 0
        Me.btnSendOrder.Size = New System.Drawing.Size(88, 32)
        Me.btnSendOrder.TabIndex = 459
        Me.btnSendOrder.Tag = "InsertTF"
        Me.btnSendOrder.Text = "발주등록"
        Me.btnSendOrder.UseVisualStyleBackColor = False
        '
        'btnInputCount
        '
        Me.btnInputCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnInputCount.fnSoftButton = True
        Me.btnInputCount.Image = CType(resources.GetObject("btnInputCount.Image"), System.Drawing.Image)
        Me.btnInputCount.Location = New System.Drawing.Point(360, 8)
        Me.btnInputCount.Name = "btnInputCount"
        Me.btnInputCount.SetImageXGap = 0
        Me.btnInputCount.SetImageYGap = 0
        Me.btnInputCount.SetXGap = 8
        Me.btnInputCount.SetYGap = 0
        Me.btnInputCount.Size = New System.Drawing.Size(96, 32)
        Me.btnInputCount.TabIndex = 459
        Me.btnInputCount.Tag = "InsertTF"
        Me.btnInputCount.Text = "발주량입력"
        Me.btnInputCount.UseVisualStyleBackColor = False
        '
        'SelectTF
        '
        Me.SelectTF.DataPropertyName = "SelectTF"
        Me.SelectTF.HeaderText = "선택"
        Me.SelectTF.Name = "SelectTF"
        Me.SelectTF.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SelectTF.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.SelectTF.Width = 40
        '
        'DoDate
        '
        Me.DoDate.DataPropertyName = "DoDate"
        Me.DoDate.HeaderText = "급식일자"
        Me.DoDate.Name = "DoDate"
        Me.DoDate.Width = 80
        '
        'TimeDIvName
        '
        Me.TimeDIvName.DataPropertyName = "TimeDIvName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TimeDIvName.DefaultCellStyle = DataGridViewCellStyle5
        Me.TimeDIvName.HeaderText = "구분"
        Me.TimeDIvName.Name = "TimeDIvName"
        Me.TimeDIvName.Width = 80
        '
        'FoodDIvName
        '
        Me.FoodDIvName.DataPropertyName = "FoodDIvName"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.FoodDIvName.DefaultCellStyle = DataGridViewCellStyle6
        Me.FoodDIvName.HeaderText = "주부식"
        Me.FoodDIvName.Name = "FoodDIvName"
        Me.FoodDIvName.ReadOnly = True
        Me.FoodDIvName.Visible = False
        Me.FoodDIvName.Width = 70
        '
        'RecipeName
        '
        Me.RecipeName.DataPropertyName = "RecipeName"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.RecipeName.DefaultCellStyle = DataGridViewCellStyle7
        Me.RecipeName.HeaderText = "메뉴명"
        Me.RecipeName.Name = "RecipeName"
        '
        'BidGoodsName
        '
        Me.BidGoodsName.DataPropertyName = "BidGoodsName"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BidGoodsName.DefaultCellStyle = DataGridViewCellStyle8
        Me.BidGoodsName.HeaderText = "재료명"
        Me.BidGoodsName.Name = "BidGoodsName"
        Me.BidGoodsName.Width = 80
        '
        'ServingCount
        '
        Me.ServingCount.DataPropertyName = "ServingCount"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.NullValue = Nothing
        Me.ServingCount.DefaultCellStyle = DataGridViewCellStyle9
        Me.ServingCount.HeaderText = "예상인원"
        Me.ServingCount.Name = "ServingCount"
        Me.ServingCount.Width = 60
        '
        'GoodsCountOne
        '
        Me.GoodsCountOne.DataPropertyName = "GoodsCountOne"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsCountOne.DefaultCellStyle = DataGridViewCellStyle10
        Me.GoodsCountOne.HeaderText = "당량"
        Me.GoodsCountOne.Name = "GoodsCountOne"
        Me.GoodsCountOne.Width = 60
        '
        'BidGoodsStd
        '
        Me.BidGoodsStd.DataPropertyName = "BidGoodsStd"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BidGoodsStd.DefaultCellStyle = DataGridViewCellStyle11
        Me.BidGoodsStd.HeaderText = "재료규격"
        Me.BidGoodsStd.Name = "BidGoodsStd"
        Me.BidGoodsStd.Visible = False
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
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BidGoodsMemo.DefaultCellStyle = DataGridViewCellStyle12
        Me.BidGoodsMemo.HeaderText = "재료식품설명"
        Me.BidGoodsMemo.Name = "BidGoodsMemo"
        Me.BidGoodsMemo.Visible = False
        '
        'GoodsCountServing
        '
        Me.GoodsCountServing.DataPropertyName = "GoodsCountServing"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsCountServing.DefaultCellStyle = DataGridViewCellStyle13
        Me.GoodsCountServing.HeaderText = "예상수량"
        Me.GoodsCountServing.Name = "GoodsCountServing"
        Me.GoodsCountServing.ReadOnly = True
        Me.GoodsCountServing.Width = 60
        '
        'GoodsPriceShowOrg
        '
        Me.GoodsPriceShowOrg.DataPropertyName = "GoodsPriceShowOrg"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsPriceShowOrg.DefaultCellStyle = DataGridViewCellStyle14
        Me.GoodsPriceShowOrg.HeaderText = "예상단가"
        Me.GoodsPriceShowOrg.Name = "GoodsPriceShowOrg"
        Me.GoodsPriceShowOrg.Visible = False
        Me.GoodsPriceShowOrg.Width = 60
        '
        'GoodsPriceOrg
        '
        Me.GoodsPriceOrg.DataPropertyName = "GoodsPriceOrg"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsPriceOrg.DefaultCellStyle = DataGridViewCellStyle15
        Me.GoodsPriceOrg.HeaderText = "예상금액"
        Me.GoodsPriceOrg.Name = "GoodsPriceOrg"
        Me.GoodsPriceOrg.ReadOnly = True
        Me.GoodsPriceOrg.Visible = False
        Me.GoodsPriceOrg.Width = 70
        '
        'ReserveDate
        '
        Me.ReserveDate.DataPropertyName = "ReserveDate"
        Me.ReserveDate.HeaderText = "발주일"
        Me.ReserveDate.Name = "ReserveDate"
        Me.ReserveDate.Width = 80
        '
        'GoodsName
        '
        Me.GoodsName.DataPropertyName = "GoodsName"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsName.DefaultCellStyle = DataGridViewCellStyle16
        Me.GoodsName.HeaderText = "매칭식품명"
        Me.GoodsName.Name = "GoodsName"
        '
        'GoodsStd
        '
        Me.GoodsStd.DataPropertyName = "GoodsStd"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsStd.DefaultCellStyle = DataGridViewCellStyle17
        Me.GoodsStd.HeaderText = "매칭규격"
        Me.GoodsStd.Name = "GoodsStd"
        Me.GoodsStd.ReadOnly = True
        Me.GoodsStd.Width = 80
        '
        'UnitText
        '
        Me.UnitText.DataPropertyName = "UnitText"
        Me.UnitText.HeaderText = "매칭단위"
        Me.UnitText.Name = "UnitText"
        Me.UnitText.ReadOnly = True
        Me.UnitText.Width = 70
        '
        'UnitExchangeText
        '
        Me.UnitExchangeText.DataPropertyName = "UnitExchangeText"
        Me.UnitExchangeText.HeaderText = "단위환산"
        Me.UnitExchangeText.Name = "UnitExchangeText"
        Me.UnitExchangeText.Width = 70
        '
        'GoodsCountExchange
        '
        Me.GoodsCountExchange.DataPropertyName = "GoodsCountExchange"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsCountExchange.DefaultCellStyle = DataGridViewCellStyle18
        Me.GoodsCountExchange.HeaderText = "환산수량"
        Me.GoodsCountExchange.Name = "GoodsCountExchange"
        Me.GoodsCountExchange.ReadOnly = True
        Me.GoodsCountExchange.Width = 60
        '
        'GoodsCount
        '
        Me.GoodsCount.DataPropertyName = "GoodsCount"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.GoodsCount.DefaultCellStyle = DataGridViewCellStyle19
        Me.GoodsCount.HeaderText = "발주량"
        Me.GoodsCount.Name = "GoodsCount"
        Me.GoodsCount.Width = 60
        '
        'GoodsPriceShow
        '
        Me.GoodsPriceShow.DataPropertyName = "GoodsPriceShow"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsPriceShow.DefaultCellStyle = DataGridViewCellStyle20
        Me.GoodsPriceShow.HeaderText = "단가"
        Me.GoodsPriceShow.Name = "GoodsPriceShow"
        Me.GoodsPriceShow.ReadOnly = True
        Me.GoodsPriceShow.Width = 60
        '
        'GoodsPrice
        '
        Me.GoodsPrice.DataPropertyName = "GoodsPrice"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsPrice.DefaultCellStyle = DataGridViewCellStyle21
        Me.GoodsPrice.HeaderText = "합계금액"
        Me.GoodsPrice.Name = "GoodsPrice"
        Me.GoodsPrice.ReadOnly = True
        Me.GoodsPrice.Width = 70
        '
        'OrderTF
        '
        Me.OrderTF.DataPropertyName = "OrderTF"
        Me.OrderTF.HeaderText = "발주여부"
        Me.OrderTF.Name = "OrderTF"
        Me.OrderTF.ReadOnly = True
        Me.OrderTF.Width = 60
        '
        'OrderTitle
        '
        Me.OrderTitle.DataPropertyName = "OrderTitle"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.OrderTitle.DefaultCellStyle = DataGridViewCellStyle22
        Me.OrderTitle.HeaderText = "발주제목"
        Me.OrderTitle.Name = "OrderTitle"
        Me.OrderTitle.ReadOnly = True
        '
        'DetailMemo
        '
        Me.DetailMemo.DataPropertyName = "DetailMemo"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DetailMemo.DefaultCellStyle = DataGridViewCellStyle23
        Me.DetailMemo.HeaderText = "비고"
        Me.DetailMemo.Name = "DetailMemo"
        Me.DetailMemo.Width = 120
        '
        'OrderDDay
        '
        Me.OrderDDay.DataPropertyName = "OrderDDay"
        Me.OrderDDay.HeaderText = "마감일"
        Me.OrderDDay.Name = "OrderDDay"
        Me.OrderDDay.Width = 70
        '
        'OrderDTime
        '
        Me.OrderDTime.DataPropertyName = "OrderDTime"
        Me.OrderDTime.HeaderText = "마감시간"
        Me.OrderDTime.Name = "OrderDTime"
        Me.OrderDTime.Width = 70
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
        'OrderAbleTF
        '
        Me.OrderAbleTF.DataPropertyName = "OrderAbleTF"
        Me.OrderAbleTF.HeaderText = "OrderAbleTF"
        Me.OrderAbleTF.Name = "OrderAbleTF"
        Me.OrderAbleTF.Visible = False
        '
        'TimeDivIdx
        '
        Me.TimeDivIdx.DataPropertyName = "TimeDivIdx"
        Me.TimeDivIdx.HeaderText = "TimeDivIdx"
        Me.TimeDivIdx.Name = "TimeDivIdx"
        Me.TimeDivIdx.Visible = False
        '
        'FoodDivIdx
        '
        Me.FoodDivIdx.DataPropertyName = "FoodDivIdx"
        Me.FoodDivIdx.HeaderText = "FoodDivIdx"
        Me.FoodDivIdx.Name = "FoodDivIdx"
        Me.FoodDivIdx.Visible = False
        '
        'UnitExchangeX
        '
        Me.UnitExchangeX.DataPropertyName = "UnitExchangeX"
        Me.UnitExchangeX.HeaderText = "UnitExchangeX"
        Me.UnitExchangeX.Name = "UnitExchangeX"
        Me.UnitExchangeX.Visible = False
        '
        'UnitExchangeD
        '
        Me.UnitExchangeD.DataPropertyName = "UnitExchangeD"
        Me.UnitExchangeD.HeaderText = "UnitExchangeD"
        Me.UnitExchangeD.Name = "UnitExchangeD"
        Me.UnitExchangeD.Visible = False
        '
        'DateIdx
        '
        Me.DateIdx.DataPropertyName = "DateIdx"
        DataGridViewCellStyle24.NullValue = "0"
        Me.DateIdx.DefaultCellStyle = DataGridViewCellStyle24
        Me.DateIdx.HeaderText = "DateIdx"
        Me.DateIdx.Name = "DateIdx"
        Me.DateIdx.Visible = False
        '
        'MenuIdx
        '
        Me.MenuIdx.DataPropertyName = "MenuIdx"
        Me.MenuIdx.HeaderText = "MenuIdx"
        Me.MenuIdx.Name = "MenuIdx"
        Me.MenuIdx.Visible = False
        '
        'DetailIdx
        '
        Me.DetailIdx.DataPropertyName = "DetailIdx"
        Me.DetailIdx.HeaderText = "DetailIdx"
        Me.DetailIdx.Name = "DetailIdx"
        Me.DetailIdx.Visible = False
        '
        'RecipeIdx
        '
        Me.RecipeIdx.DataPropertyName = "RecipeIdx"
        Me.RecipeIdx.HeaderText = "RecipeIdx"
        Me.RecipeIdx.Name = "RecipeIdx"
        Me.RecipeIdx.Visible = False
        '
        'RecipeDetailIdx
        '
        Me.RecipeDetailIdx.DataPropertyName = "RecipeDetailIdx"
        Me.RecipeDetailIdx.HeaderText = "RecipeDetailIdx"
        Me.RecipeDetailIdx.Name = "RecipeDetailIdx"
        Me.RecipeDetailIdx.Visible = False
        '
        'RecipeDetailIdx2
        '
        Me.RecipeDetailIdx2.DataPropertyName = "RecipeDetailIdx2"
        Me.RecipeDetailIdx2.HeaderText = "RecipeDetailIdx2"
        Me.RecipeDetailIdx2.Name = "RecipeDetailIdx2"
        Me.RecipeDetailIdx2.Visible = False
        '
        'GoodsIdx
        '
        Me.GoodsIdx.DataPropertyName = "GoodsIdx"
        Me.GoodsIdx.HeaderText = "GoodsIdx"
        Me.GoodsIdx.Name = "GoodsIdx"
        Me.GoodsIdx.Visible = False
        '
        'EstimateDateIdx
        '
        Me.EstimateDateIdx.DataPropertyName = "EstimateDateIdx"
        Me.EstimateDateIdx.HeaderText = "EstimateDateIdx"
        Me.EstimateDateIdx.Name = "EstimateDateIdx"
        Me.EstimateDateIdx.ReadOnly = True
        Me.EstimateDateIdx.Visible = False
        '
        'EstimateIdx
        '
        Me.EstimateIdx.DataPropertyName = "EstimateIdx"
        Me.EstimateIdx.HeaderText = "EstimateIdx"
        Me.EstimateIdx.Name = "EstimateIdx"
        Me.EstimateIdx.ReadOnly = True
        Me.EstimateIdx.Visible = False
        '
        'EstimateDetailIdx
        '
        Me.EstimateDetailIdx.DataPropertyName = "EstimateDetailIdx"
        Me.EstimateDetailIdx.HeaderText = "EstimateDetailIdx"
        Me.EstimateDetailIdx.Name = "EstimateDetailIdx"
        Me.EstimateDetailIdx.ReadOnly = True
        Me.EstimateDetailIdx.Visible = False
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
        'frmMenuManager2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1256, 666)
        Me.Name = "frmMenuManager2"
        Me.Text = "메뉴관리"
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.pnTopButton.ResumeLayout(False)
        Me.pnlContents.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
