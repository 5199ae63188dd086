Partial Class frmEstimateRegByExcel
    Inherits ObmeVex.frm1ShowDialogParent

    'NOTE: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEstimateRegByExcel))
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
        Me.pnlExcel = New System.Windows.Forms.Panel()
        Me.lvSample = New Quariza.VistaList()
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader46 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader45 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dgvExcel = New System.Windows.Forms.DataGridView()
        Me.dgvColumn = New Quariza.VistaGrid()
        Me.pnlExcelTop = New System.Windows.Forms.Panel()
        Me.dtpTartgetMonth = New System.Windows.Forms.DateTimePicker()
        Me.btnExcelSample = New System.Windows.Forms.Button()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.cboSheet = New Quariza.VistaCombo()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnPreView = New System.Windows.Forms.Button()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.pnlInput = New System.Windows.Forms.Panel()
        Me.pnlInputTop = New System.Windows.Forms.Panel()
        Me.txtFind = New Quariza.VistaBox()
        Me.btnFindExcel = New System.Windows.Forms.Button()
        Me.btnClose2 = New Quariza.PriviNixButtonTop()
        Me.btnSave2 = New Quariza.PriviNixButtonTop()
        Me.btnRowDelete = New Quariza.PriviNixButtonTop()
        Me.btnMatchingDelete = New Quariza.PriviNixButtonTop()
        Me.btnOpenShow = New Quariza.PriviNixButtonTop()
        Me.btnAutoMatching = New Quariza.PriviNixButtonTop()
        Me.btnMatching = New Quariza.PriviNixButtonTop()
        Me.pnlSta = New Quariza.VistaFlatPanel()
        Me.txtStaPrice = New Quariza.VistaBox()
        Me.txtStaPriceOrder = New Quariza.VistaBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtStaMatchCountAll = New Quariza.VistaBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtStaCountSum = New Quariza.VistaBox()
        Me.txtStaMatchCount = New Quariza.VistaBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtStaGoodsCount = New Quariza.VistaBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtBidGoodsName = New System.Windows.Forms.RichTextBox()
        Me.txtBidGoodsMemo = New System.Windows.Forms.RichTextBox()
        Me.txtPriceShow = New System.Windows.Forms.Label()
        Me.txtUnitText = New System.Windows.Forms.Label()
        Me.txtGoodsStd = New System.Windows.Forms.Label()
        Me.txtGoodsInfo = New System.Windows.Forms.Label()
        Me.txtGoodsName = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPrice = New System.Windows.Forms.Label()
        Me.txtUnit = New System.Windows.Forms.Label()
        Me.txtBidGoodsStd = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pnlInputInfo = New Quariza.VistaFlatPanel()
        Me.dtpDoDate = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtFax = New Quariza.PriviNixPhoneValue()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtTel = New Quariza.PriviNixPhoneValue()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtMobile = New Quariza.PriviNixPhoneValue()
        Me.txtServingCount = New Quariza.VistaBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtOrderExcelTitle = New Quariza.VistaBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtEtcMemo = New Quariza.VistaBox()
        Me.dgvBidDetail = New Quariza.VistaGrid()
        Me.BidNO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReserveDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BidGoodsName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BidGoodsStd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FoodGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FoodName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SchoolName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MemberName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BidGoodsMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BidNation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BidGoodsCompany = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MatchTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CompanyNickName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsCompany = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsStd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceShow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BidUnitExchangeText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceExchange = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderDDay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderDTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PointOrderTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsInfo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BidUnitExchangeX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BidUnitExchangeD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderExcelIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModifyTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuGoodsInfoView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCompanyInfoView = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlExcel.SuspendLayout()
        CType(Me.dgvExcel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlExcelTop.SuspendLayout()
        Me.pnlInput.SuspendLayout()
        Me.pnlInputTop.SuspendLayout()
        Me.pnlSta.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlInputInfo.SuspendLayout()
        CType(Me.dgvBidDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(1088, 638)
        Me.btnCancel.Visible = False
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(992, 638)
        Me.btnOK.Visible = False
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'pnlExcel
        '
        Me.pnlExcel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlExcel.Controls.Add(Me.lvSample)
        Me.pnlExcel.Controls.Add(Me.dgvExcel)
        Me.pnlExcel.Controls.Add(Me.dgvColumn)
        Me.pnlExcel.Controls.Add(Me.pnlExcelTop)
        Me.pnlExcel.Location = New System.Drawing.Point(0, 0)
        Me.pnlExcel.Name = "pnlExcel"
        Me.pnlExcel.Size = New System.Drawing.Size(1184, 670)
        Me.pnlExcel.TabIndex = 13
        '
        'lvSample
        '
        Me.lvSample.AllowColumnReorder = True
        Me.lvSample.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader46, Me.ColumnHeader4, Me.ColumnHeader45, Me.ColumnHeader2, Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader12})
        Me.lvSample.fnAutoSizeColumn = False
        Me.lvSample.fnAutoSort = True
        Me.lvSample.fnAutoSortEndUpdate = True
        Me.lvSample.fnCurrentIndex = -1
        Me.lvSample.fnCurrentListItemKey = ""
        Me.lvSample.fnSelectedIndex = -1
        Me.lvSample.fnSetColumnSizeSaveTF = True
        Me.lvSample.fnUseFilterTF = False
        Me.lvSample.fnUseFinderTF = False
        Me.lvSample.fnUseHideTF = False
        Me.lvSample.FullRowSelect = True
        Me.lvSample.GridLines = True
        Me.lvSample.HideSelection = False
        Me.lvSample.Location = New System.Drawing.Point(128, 336)
        Me.lvSample.Name = "lvSample"
        Me.lvSample.Size = New System.Drawing.Size(960, 304)
        Me.lvSample.SmallImageList = Me.imgList2_18
        Me.lvSample.TabIndex = 201
        Me.lvSample.UseCompatibleStateImageBehavior = False
        Me.lvSample.View = System.Windows.Forms.View.Details
        Me.lvSample.Visible = False
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "납품일자"
        Me.ColumnHeader11.Width = 90
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "상품코드"
        Me.ColumnHeader46.Width = 80
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "상품명"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeader45
        '
        Me.ColumnHeader45.Text = "규격"
        Me.ColumnHeader45.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader45.Width = 40
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "단위"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 80
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "수량"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "예상단가"
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "학교"
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "비고"
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "메뉴분류"
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "메뉴명"
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "제조사"
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "원산지"
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "식품설명"
        '
        'dgvExcel
        '
        Me.dgvExcel.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        Me.dgvExcel.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvExcel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvExcel.BackgroundColor = System.Drawing.Color.White
        Me.dgvExcel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvExcel.CausesValidation = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvExcel.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvExcel.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvExcel.DataMember = "TB_Target"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvExcel.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvExcel.Location = New System.Drawing.Point(8, 128)
        Me.dgvExcel.Name = "dgvExcel"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvExcel.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvExcel.RowHeadersWidth = 20
        Me.dgvExcel.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvExcel.RowTemplate.Height = 23
        Me.dgvExcel.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvExcel.ShowCellErrors = False
        Me.dgvExcel.ShowCellToolTips = False
        Me.dgvExcel.ShowEditingIcon = False
        Me.dgvExcel.ShowRowErrors = False
        Me.dgvExcel.Size = New System.Drawing.Size(1168, 536)
        Me.dgvExcel.TabIndex = 10
        '
        'dgvColumn
        '
        Me.dgvColumn.AllowUserToAddRows = False
        Me.dgvColumn.AllowUserToDeleteRows = False
        Me.dgvColumn.AllowUserToOrderColumns = True
        Me.dgvColumn.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
        Me.dgvColumn.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvColumn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvColumn.BackgroundColor = System.Drawing.Color.White
        Me.dgvColumn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvColumn.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvColumn.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvColumn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvColumn.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvColumn.fnCurrentListItemKey = ""
        Me.dgvColumn.fnDataUpdateTF = False
        Me.dgvColumn.fnFullRowSelectTF = True
        Me.dgvColumn.fnSelectedIndex = -1
        Me.dgvColumn.fnSetColumnSizeSaveTF = True
        Me.dgvColumn.fnSetColumnSizeSaveXMLTF = True
        Me.dgvColumn.fnSetEnterToTabTF = False
        Me.dgvColumn.fnSetHearderCombineTF = False
        Me.dgvColumn.fnSetShowRowNumber = False
        Me.dgvColumn.fnUseFilterTF = False
        Me.dgvColumn.fnUseFinderTF = True
        Me.dgvColumn.fnUseHideTF = False
        Me.dgvColumn.fnUseTopRowTF = False
        Me.dgvColumn.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvColumn.Location = New System.Drawing.Point(8, 48)
        Me.dgvColumn.Name = "dgvColumn"
        Me.dgvColumn.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvColumn.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvColumn.RowHeadersVisible = False
        Me.dgvColumn.RowHeadersWidth = 32
        Me.dgvColumn.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvColumn.RowTemplate.Height = 23
        Me.dgvColumn.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvColumn.ShowCellErrors = False
        Me.dgvColumn.ShowEditingIcon = False
        Me.dgvColumn.ShowRowErrors = False
        Me.dgvColumn.Size = New System.Drawing.Size(1168, 72)
        Me.dgvColumn.TabIndex = 9
        '
        'pnlExcelTop
        '
        Me.pnlExcelTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlExcelTop.BackgroundImage = CType(resources.GetObject("pnlExcelTop.BackgroundImage"), System.Drawing.Image)
        Me.pnlExcelTop.Controls.Add(Me.dtpTartgetMonth)
        Me.pnlExcelTop.Controls.Add(Me.btnExcelSample)
        Me.pnlExcelTop.Controls.Add(Me.btnOpen)
        Me.pnlExcelTop.Controls.Add(Me.btnSave)
        Me.pnlExcelTop.Controls.Add(Me.cboSheet)
        Me.pnlExcelTop.Controls.Add(Me.Label1)
        Me.pnlExcelTop.Controls.Add(Me.btnPreView)
        Me.pnlExcelTop.Controls.Add(Me.lblCount)
        Me.pnlExcelTop.Controls.Add(Me.btnDelete)
        Me.pnlExcelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlExcelTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlExcelTop.Name = "pnlExcelTop"
        Me.pnlExcelTop.Size = New System.Drawing.Size(1184, 40)
        Me.pnlExcelTop.TabIndex = 200
        '
        'dtpTartgetMonth
        '
        Me.dtpTartgetMonth.CustomFormat = "yyyy년 MM월"
        Me.dtpTartgetMonth.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTartgetMonth.Location = New System.Drawing.Point(584, 10)
        Me.dtpTartgetMonth.Name = "dtpTartgetMonth"
        Me.dtpTartgetMonth.Size = New System.Drawing.Size(104, 21)
        Me.dtpTartgetMonth.TabIndex = 199
        Me.dtpTartgetMonth.Visible = False
        '
        'btnExcelSample
        '
        Me.btnExcelSample.Image = CType(resources.GetObject("btnExcelSample.Image"), System.Drawing.Image)
        Me.btnExcelSample.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExcelSample.Location = New System.Drawing.Point(8, 8)
        Me.btnExcelSample.Name = "btnExcelSample"
        Me.btnExcelSample.Size = New System.Drawing.Size(88, 24)
        Me.btnExcelSample.TabIndex = 194
        Me.btnExcelSample.Text = "  샘플보기"
        Me.btnExcelSample.UseVisualStyleBackColor = True
        '
        'btnOpen
        '
        Me.btnOpen.Image = CType(resources.GetObject("btnOpen.Image"), System.Drawing.Image)
        Me.btnOpen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpen.Location = New System.Drawing.Point(104, 8)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(88, 24)
        Me.btnOpen.TabIndex = 194
        Me.btnOpen.Text = "  찾아보기"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(832, 8)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(88, 24)
        Me.btnSave.TabIndex = 198
        Me.btnSave.Text = "적용"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'cboSheet
        '
        Me.cboSheet.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboSheet.DropDownHeight = 320
        Me.cboSheet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSheet.Enabled = False
        Me.cboSheet.Font = New System.Drawing.Font("굴림", 10.0!)
        Me.cboSheet.FormattingEnabled = True
        Me.cboSheet.IntegralHeight = False
        Me.cboSheet.ItemHeight = 15
        Me.cboSheet.Location = New System.Drawing.Point(200, 10)
        Me.cboSheet.Name = "cboSheet"
        Me.cboSheet.Size = New System.Drawing.Size(184, 21)
        Me.cboSheet.TabIndex = 193
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(920, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(256, 24)
        Me.Label1.TabIndex = 197
        Me.Label1.Text = "*입력될 부분을 확인한후 적용을 클릭하세요."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPreView
        '
        Me.btnPreView.Image = CType(resources.GetObject("btnPreView.Image"), System.Drawing.Image)
        Me.btnPreView.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreView.Location = New System.Drawing.Point(392, 8)
        Me.btnPreView.Name = "btnPreView"
        Me.btnPreView.Size = New System.Drawing.Size(88, 24)
        Me.btnPreView.TabIndex = 195
        Me.btnPreView.Text = "컬럼보기"
        Me.btnPreView.UseVisualStyleBackColor = True
        '
        'lblCount
        '
        Me.lblCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCount.BackColor = System.Drawing.Color.Transparent
        Me.lblCount.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblCount.ForeColor = System.Drawing.Color.White
        Me.lblCount.Location = New System.Drawing.Point(664, 8)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(160, 24)
        Me.lblCount.TabIndex = 197
        Me.lblCount.Text = "*입력건수 : 0건"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnDelete
        '
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(488, 8)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(88, 24)
        Me.btnDelete.TabIndex = 196
        Me.btnDelete.Text = "숨기기"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'pnlInput
        '
        Me.pnlInput.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlInput.Controls.Add(Me.pnlInputTop)
        Me.pnlInput.Controls.Add(Me.pnlSta)
        Me.pnlInput.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlInput.Controls.Add(Me.pnlInputInfo)
        Me.pnlInput.Controls.Add(Me.dgvBidDetail)
        Me.pnlInput.Location = New System.Drawing.Point(0, 0)
        Me.pnlInput.Name = "pnlInput"
        Me.pnlInput.Size = New System.Drawing.Size(1184, 672)
        Me.pnlInput.TabIndex = 14
        '
        'pnlInputTop
        '
        Me.pnlInputTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlInputTop.BackgroundImage = CType(resources.GetObject("pnlInputTop.BackgroundImage"), System.Drawing.Image)
        Me.pnlInputTop.Controls.Add(Me.txtFind)
        Me.pnlInputTop.Controls.Add(Me.btnFindExcel)
        Me.pnlInputTop.Controls.Add(Me.btnClose2)
        Me.pnlInputTop.Controls.Add(Me.btnSave2)
        Me.pnlInputTop.Controls.Add(Me.btnRowDelete)
        Me.pnlInputTop.Controls.Add(Me.btnMatchingDelete)
        Me.pnlInputTop.Controls.Add(Me.btnOpenShow)
        Me.pnlInputTop.Controls.Add(Me.btnAutoMatching)
        Me.pnlInputTop.Controls.Add(Me.btnMatching)
        Me.pnlInputTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlInputTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlInputTop.Name = "pnlInputTop"
        Me.pnlInputTop.Size = New System.Drawing.Size(1184, 40)
        Me.pnlInputTop.TabIndex = 16
        '
        'txtFind
        '
        Me.txtFind.fnInputAutoComma = False
        Me.txtFind.fnInputDecimalPoint = False
        Me.txtFind.fnInputMinus = False
        Me.txtFind.fnInputNumber = False
        Me.txtFind.fnInputPlus = False
        Me.txtFind.fnInputRequire = False
        Me.txtFind.fnSetBackColorChange = True
        Me.txtFind.fnSetEnterToTabTF = False
        Me.txtFind.fnTextDefault = "리스트 검색"
        Me.txtFind.Location = New System.Drawing.Point(8, 10)
        Me.txtFind.MaxLength = 100
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(88, 21)
        Me.txtFind.TabIndex = 207
        '
        'btnFindExcel
        '
        Me.btnFindExcel.Image = CType(resources.GetObject("btnFindExcel.Image"), System.Drawing.Image)
        Me.btnFindExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFindExcel.Location = New System.Drawing.Point(96, 8)
        Me.btnFindExcel.Name = "btnFindExcel"
        Me.btnFindExcel.Size = New System.Drawing.Size(24, 24)
        Me.btnFindExcel.TabIndex = 208
        Me.ToolTip1.SetToolTip(Me.btnFindExcel, "리스트내 검색")
        Me.btnFindExcel.UseVisualStyleBackColor = True
        '
        'btnClose2
        '
        Me.btnClose2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose2.BackColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnClose2.fnSoftButton = False
        Me.btnClose2.Image = CType(resources.GetObject("btnClose2.Image"), System.Drawing.Image)
        Me.btnClose2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose2.Location = New System.Drawing.Point(1104, 8)
        Me.btnClose2.Name = "btnClose2"
        Me.btnClose2.SetImageXGap = 0
        Me.btnClose2.SetImageYGap = 0
        Me.btnClose2.SetXGap = 0
        Me.btnClose2.SetYGap = 0
        Me.btnClose2.Size = New System.Drawing.Size(72, 24)
        Me.btnClose2.TabIndex = 3
        Me.btnClose2.Text = "취소"
        Me.btnClose2.UseVisualStyleBackColor = False
        '
        'btnSave2
        '
        Me.btnSave2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave2.BackColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnSave2.fnSoftButton = False
        Me.btnSave2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnSave2.Image = CType(resources.GetObject("btnSave2.Image"), System.Drawing.Image)
        Me.btnSave2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave2.Location = New System.Drawing.Point(1008, 8)
        Me.btnSave2.Name = "btnSave2"
        Me.btnSave2.SetImageXGap = 0
        Me.btnSave2.SetImageYGap = 0
        Me.btnSave2.SetXGap = 0
        Me.btnSave2.SetYGap = 0
        Me.btnSave2.Size = New System.Drawing.Size(88, 24)
        Me.btnSave2.TabIndex = 3
        Me.btnSave2.Text = "저장"
        Me.btnSave2.UseVisualStyleBackColor = False
        '
        'btnRowDelete
        '
        Me.btnRowDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRowDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnRowDelete.fnSoftButton = False
        Me.btnRowDelete.Image = CType(resources.GetObject("btnRowDelete.Image"), System.Drawing.Image)
        Me.btnRowDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRowDelete.Location = New System.Drawing.Point(920, 8)
        Me.btnRowDelete.Name = "btnRowDelete"
        Me.btnRowDelete.SetImageXGap = 0
        Me.btnRowDelete.SetImageYGap = 0
        Me.btnRowDelete.SetXGap = 0
        Me.btnRowDelete.SetYGap = 0
        Me.btnRowDelete.Size = New System.Drawing.Size(80, 24)
        Me.btnRowDelete.TabIndex = 3
        Me.btnRowDelete.Text = "행 삭제"
        Me.btnRowDelete.UseVisualStyleBackColor = False
        '
        'btnMatchingDelete
        '
        Me.btnMatchingDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMatchingDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnMatchingDelete.fnSoftButton = False
        Me.btnMatchingDelete.Image = CType(resources.GetObject("btnMatchingDelete.Image"), System.Drawing.Image)
        Me.btnMatchingDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMatchingDelete.Location = New System.Drawing.Point(816, 8)
        Me.btnMatchingDelete.Name = "btnMatchingDelete"
        Me.btnMatchingDelete.SetImageXGap = 0
        Me.btnMatchingDelete.SetImageYGap = 0
        Me.btnMatchingDelete.SetXGap = 0
        Me.btnMatchingDelete.SetYGap = 0
        Me.btnMatchingDelete.Size = New System.Drawing.Size(96, 24)
        Me.btnMatchingDelete.TabIndex = 3
        Me.btnMatchingDelete.Text = "매칭 삭제"
        Me.btnMatchingDelete.UseVisualStyleBackColor = False
        '
        'btnOpenShow
        '
        Me.btnOpenShow.BackColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnOpenShow.fnSoftButton = False
        Me.btnOpenShow.Image = CType(resources.GetObject("btnOpenShow.Image"), System.Drawing.Image)
        Me.btnOpenShow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpenShow.Location = New System.Drawing.Point(128, 8)
        Me.btnOpenShow.Name = "btnOpenShow"
        Me.btnOpenShow.SetImageXGap = 0
        Me.btnOpenShow.SetImageYGap = 0
        Me.btnOpenShow.SetXGap = 0
        Me.btnOpenShow.SetYGap = 0
        Me.btnOpenShow.Size = New System.Drawing.Size(112, 24)
        Me.btnOpenShow.TabIndex = 2
        Me.btnOpenShow.Text = "엑셀불러오기"
        Me.btnOpenShow.UseVisualStyleBackColor = False
        '
        'btnAutoMatching
        '
        Me.btnAutoMatching.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAutoMatching.BackColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnAutoMatching.fnSoftButton = False
        Me.btnAutoMatching.Image = CType(resources.GetObject("btnAutoMatching.Image"), System.Drawing.Image)
        Me.btnAutoMatching.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAutoMatching.Location = New System.Drawing.Point(608, 8)
        Me.btnAutoMatching.Name = "btnAutoMatching"
        Me.btnAutoMatching.SetImageXGap = 0
        Me.btnAutoMatching.SetImageYGap = 0
        Me.btnAutoMatching.SetXGap = 0
        Me.btnAutoMatching.SetYGap = 0
        Me.btnAutoMatching.Size = New System.Drawing.Size(96, 24)
        Me.btnAutoMatching.TabIndex = 2
        Me.btnAutoMatching.Text = "자동 매칭"
        Me.btnAutoMatching.UseVisualStyleBackColor = False
        '
        'btnMatching
        '
        Me.btnMatching.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMatching.BackColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnMatching.fnSoftButton = False
        Me.btnMatching.Image = CType(resources.GetObject("btnMatching.Image"), System.Drawing.Image)
        Me.btnMatching.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMatching.Location = New System.Drawing.Point(712, 8)
        Me.btnMatching.Name = "btnMatching"
        Me.btnMatching.SetImageXGap = 0
        Me.btnMatching.SetImageYGap = 0
        Me.btnMatching.SetXGap = 0
        Me.btnMatching.SetYGap = 0
        Me.btnMatching.Size = New System.Drawing.Size(96, 24)
        Me.btnMatching.TabIndex = 1
        Me.btnMatching.Text = "상품 매칭"
        Me.btnMatching.UseVisualStyleBackColor = False
        '
        'pnlSta
        '
        Me.pnlSta.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pnlSta.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.pnlSta.Controls.Add(Me.txtStaPrice)
        Me.pnlSta.Controls.Add(Me.txtStaPriceOrder)
        Me.pnlSta.Controls.Add(Me.Label16)
        Me.pnlSta.Controls.Add(Me.txtStaMatchCountAll)
        Me.pnlSta.Controls.Add(Me.Label12)
        Me.pnlSta.Controls.Add(Me.Label14)
        Me.pnlSta.Controls.Add(Me.txtStaCountSum)
        Me.pnlSta.Controls.Add(Me.txtStaMatchCount)
        Me.pnlSta.Controls.Add(Me.Label19)
        Me.pnlSta.Controls.Add(Me.Label11)
        Me.pnlSta.Controls.Add(Me.txtStaGoodsCount)
        Me.pnlSta.Controls.Add(Me.Label17)
        Me.pnlSta.fnColorType = Quariza.VistaFlatPanel.ColorType.Light
        Me.pnlSta.fnSetText = ""
        Me.pnlSta.fnTitleVisibleTF = False
        Me.pnlSta.Location = New System.Drawing.Point(912, 48)
        Me.pnlSta.Name = "pnlSta"
        Me.pnlSta.Size = New System.Drawing.Size(264, 152)
        Me.pnlSta.TabIndex = 15
        '
        'txtStaPrice
        '
        Me.txtStaPrice.BackColor = System.Drawing.Color.White
        Me.txtStaPrice.fnInputAutoComma = True
        Me.txtStaPrice.fnInputDecimalPoint = True
        Me.txtStaPrice.fnInputMinus = True
        Me.txtStaPrice.fnInputNumber = True
        Me.txtStaPrice.fnInputPlus = False
        Me.txtStaPrice.fnInputRequire = False
        Me.txtStaPrice.fnSetBackColorChange = True
        Me.txtStaPrice.fnSetEnterToTabTF = True
        Me.txtStaPrice.fnTextDefault = ""
        Me.txtStaPrice.ForeColor = System.Drawing.Color.Black
        Me.txtStaPrice.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtStaPrice.Location = New System.Drawing.Point(120, 112)
        Me.txtStaPrice.MaxLength = 10
        Me.txtStaPrice.Name = "txtStaPrice"
        Me.txtStaPrice.ReadOnly = True
        Me.txtStaPrice.Size = New System.Drawing.Size(128, 21)
        Me.txtStaPrice.TabIndex = 21
        Me.txtStaPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStaPriceOrder
        '
        Me.txtStaPriceOrder.BackColor = System.Drawing.Color.White
        Me.txtStaPriceOrder.fnInputAutoComma = True
        Me.txtStaPriceOrder.fnInputDecimalPoint = True
        Me.txtStaPriceOrder.fnInputMinus = True
        Me.txtStaPriceOrder.fnInputNumber = True
        Me.txtStaPriceOrder.fnInputPlus = False
        Me.txtStaPriceOrder.fnInputRequire = False
        Me.txtStaPriceOrder.fnSetBackColorChange = True
        Me.txtStaPriceOrder.fnSetEnterToTabTF = True
        Me.txtStaPriceOrder.fnTextDefault = ""
        Me.txtStaPriceOrder.ForeColor = System.Drawing.Color.Black
        Me.txtStaPriceOrder.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtStaPriceOrder.Location = New System.Drawing.Point(120, 48)
        Me.txtStaPriceOrder.MaxLength = 10
        Me.txtStaPriceOrder.Name = "txtStaPriceOrder"
        Me.txtStaPriceOrder.ReadOnly = True
        Me.txtStaPriceOrder.Size = New System.Drawing.Size(128, 21)
        Me.txtStaPriceOrder.TabIndex = 21
        Me.txtStaPriceOrder.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(16, 112)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 21)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "합계금액"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtStaMatchCountAll
        '
        Me.txtStaMatchCountAll.BackColor = System.Drawing.Color.White
        Me.txtStaMatchCountAll.fnInputAutoComma = True
        Me.txtStaMatchCountAll.fnInputDecimalPoint = True
        Me.txtStaMatchCountAll.fnInputMinus = True
        Me.txtStaMatchCountAll.fnInputNumber = True
        Me.txtStaMatchCountAll.fnInputPlus = False
        Me.txtStaMatchCountAll.fnInputRequire = False
        Me.txtStaMatchCountAll.fnSetBackColorChange = True
        Me.txtStaMatchCountAll.fnSetEnterToTabTF = True
        Me.txtStaMatchCountAll.fnTextDefault = ""
        Me.txtStaMatchCountAll.ForeColor = System.Drawing.Color.Black
        Me.txtStaMatchCountAll.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtStaMatchCountAll.Location = New System.Drawing.Point(192, 80)
        Me.txtStaMatchCountAll.MaxLength = 10
        Me.txtStaMatchCountAll.Name = "txtStaMatchCountAll"
        Me.txtStaMatchCountAll.ReadOnly = True
        Me.txtStaMatchCountAll.Size = New System.Drawing.Size(56, 21)
        Me.txtStaMatchCountAll.TabIndex = 21
        Me.txtStaMatchCountAll.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(16, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 21)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "주문금액"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(16, 80)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(96, 21)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "매칭수량/전체"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtStaCountSum
        '
        Me.txtStaCountSum.BackColor = System.Drawing.Color.White
        Me.txtStaCountSum.fnInputAutoComma = True
        Me.txtStaCountSum.fnInputDecimalPoint = True
        Me.txtStaCountSum.fnInputMinus = True
        Me.txtStaCountSum.fnInputNumber = True
        Me.txtStaCountSum.fnInputPlus = False
        Me.txtStaCountSum.fnInputRequire = False
        Me.txtStaCountSum.fnSetBackColorChange = True
        Me.txtStaCountSum.fnSetEnterToTabTF = True
        Me.txtStaCountSum.fnTextDefault = ""
        Me.txtStaCountSum.ForeColor = System.Drawing.Color.Black
        Me.txtStaCountSum.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtStaCountSum.Location = New System.Drawing.Point(192, 16)
        Me.txtStaCountSum.MaxLength = 10
        Me.txtStaCountSum.Name = "txtStaCountSum"
        Me.txtStaCountSum.ReadOnly = True
        Me.txtStaCountSum.Size = New System.Drawing.Size(56, 21)
        Me.txtStaCountSum.TabIndex = 21
        Me.txtStaCountSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStaMatchCount
        '
        Me.txtStaMatchCount.BackColor = System.Drawing.Color.White
        Me.txtStaMatchCount.fnInputAutoComma = True
        Me.txtStaMatchCount.fnInputDecimalPoint = True
        Me.txtStaMatchCount.fnInputMinus = True
        Me.txtStaMatchCount.fnInputNumber = True
        Me.txtStaMatchCount.fnInputPlus = False
        Me.txtStaMatchCount.fnInputRequire = False
        Me.txtStaMatchCount.fnSetBackColorChange = True
        Me.txtStaMatchCount.fnSetEnterToTabTF = True
        Me.txtStaMatchCount.fnTextDefault = ""
        Me.txtStaMatchCount.ForeColor = System.Drawing.Color.Black
        Me.txtStaMatchCount.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtStaMatchCount.Location = New System.Drawing.Point(120, 80)
        Me.txtStaMatchCount.MaxLength = 10
        Me.txtStaMatchCount.Name = "txtStaMatchCount"
        Me.txtStaMatchCount.ReadOnly = True
        Me.txtStaMatchCount.Size = New System.Drawing.Size(56, 21)
        Me.txtStaMatchCount.TabIndex = 21
        Me.txtStaMatchCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(176, 80)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(16, 21)
        Me.Label19.TabIndex = 20
        Me.Label19.Text = "/"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(16, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 21)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "상품수/합계수량"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtStaGoodsCount
        '
        Me.txtStaGoodsCount.BackColor = System.Drawing.Color.White
        Me.txtStaGoodsCount.fnInputAutoComma = True
        Me.txtStaGoodsCount.fnInputDecimalPoint = True
        Me.txtStaGoodsCount.fnInputMinus = True
        Me.txtStaGoodsCount.fnInputNumber = True
        Me.txtStaGoodsCount.fnInputPlus = False
        Me.txtStaGoodsCount.fnInputRequire = False
        Me.txtStaGoodsCount.fnSetBackColorChange = True
        Me.txtStaGoodsCount.fnSetEnterToTabTF = True
        Me.txtStaGoodsCount.fnTextDefault = ""
        Me.txtStaGoodsCount.ForeColor = System.Drawing.Color.Black
        Me.txtStaGoodsCount.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtStaGoodsCount.Location = New System.Drawing.Point(120, 16)
        Me.txtStaGoodsCount.MaxLength = 10
        Me.txtStaGoodsCount.Name = "txtStaGoodsCount"
        Me.txtStaGoodsCount.ReadOnly = True
        Me.txtStaGoodsCount.Size = New System.Drawing.Size(56, 21)
        Me.txtStaGoodsCount.TabIndex = 21
        Me.txtStaGoodsCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(176, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 21)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "/"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 326.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtBidGoodsName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBidGoodsMemo, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPriceShow, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtUnitText, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtGoodsStd, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtGoodsInfo, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtGoodsName, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPrice, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtUnit, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBidGoodsStd, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(8, 208)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1168, 64)
        Me.TableLayoutPanel1.TabIndex = 14
        '
        'txtBidGoodsName
        '
        Me.txtBidGoodsName.BackColor = System.Drawing.Color.White
        Me.txtBidGoodsName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBidGoodsName.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtBidGoodsName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBidGoodsName.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtBidGoodsName.Location = New System.Drawing.Point(82, 1)
        Me.txtBidGoodsName.Margin = New System.Windows.Forms.Padding(0)
        Me.txtBidGoodsName.Name = "txtBidGoodsName"
        Me.txtBidGoodsName.ReadOnly = True
        Me.txtBidGoodsName.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.txtBidGoodsName.Size = New System.Drawing.Size(157, 30)
        Me.txtBidGoodsName.TabIndex = 19
        Me.txtBidGoodsName.TabStop = False
        Me.txtBidGoodsName.Text = ""
        '
        'txtBidGoodsMemo
        '
        Me.txtBidGoodsMemo.BackColor = System.Drawing.Color.White
        Me.txtBidGoodsMemo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBidGoodsMemo.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtBidGoodsMemo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBidGoodsMemo.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtBidGoodsMemo.Location = New System.Drawing.Point(240, 1)
        Me.txtBidGoodsMemo.Margin = New System.Windows.Forms.Padding(0)
        Me.txtBidGoodsMemo.Name = "txtBidGoodsMemo"
        Me.txtBidGoodsMemo.ReadOnly = True
        Me.txtBidGoodsMemo.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.txtBidGoodsMemo.Size = New System.Drawing.Size(367, 30)
        Me.txtBidGoodsMemo.TabIndex = 7
        Me.txtBidGoodsMemo.TabStop = False
        Me.txtBidGoodsMemo.Text = ""
        '
        'txtPriceShow
        '
        Me.txtPriceShow.BackColor = System.Drawing.Color.OldLace
        Me.txtPriceShow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPriceShow.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtPriceShow.Location = New System.Drawing.Point(840, 32)
        Me.txtPriceShow.Margin = New System.Windows.Forms.Padding(0)
        Me.txtPriceShow.Name = "txtPriceShow"
        Me.txtPriceShow.Size = New System.Drawing.Size(327, 31)
        Me.txtPriceShow.TabIndex = 18
        Me.txtPriceShow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtUnitText
        '
        Me.txtUnitText.BackColor = System.Drawing.Color.OldLace
        Me.txtUnitText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUnitText.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtUnitText.ForeColor = System.Drawing.Color.OrangeRed
        Me.txtUnitText.Location = New System.Drawing.Point(719, 32)
        Me.txtUnitText.Margin = New System.Windows.Forms.Padding(0)
        Me.txtUnitText.Name = "txtUnitText"
        Me.txtUnitText.Size = New System.Drawing.Size(120, 31)
        Me.txtUnitText.TabIndex = 17
        Me.txtUnitText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtGoodsStd
        '
        Me.txtGoodsStd.BackColor = System.Drawing.Color.OldLace
        Me.txtGoodsStd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGoodsStd.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtGoodsStd.Location = New System.Drawing.Point(608, 32)
        Me.txtGoodsStd.Margin = New System.Windows.Forms.Padding(0)
        Me.txtGoodsStd.Name = "txtGoodsStd"
        Me.txtGoodsStd.Size = New System.Drawing.Size(110, 31)
        Me.txtGoodsStd.TabIndex = 16
        Me.txtGoodsStd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtGoodsInfo
        '
        Me.txtGoodsInfo.BackColor = System.Drawing.Color.OldLace
        Me.txtGoodsInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGoodsInfo.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtGoodsInfo.Location = New System.Drawing.Point(240, 32)
        Me.txtGoodsInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.txtGoodsInfo.Name = "txtGoodsInfo"
        Me.txtGoodsInfo.Padding = New System.Windows.Forms.Padding(1)
        Me.txtGoodsInfo.Size = New System.Drawing.Size(367, 31)
        Me.txtGoodsInfo.TabIndex = 15
        '
        'txtGoodsName
        '
        Me.txtGoodsName.BackColor = System.Drawing.Color.OldLace
        Me.txtGoodsName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGoodsName.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtGoodsName.Location = New System.Drawing.Point(82, 32)
        Me.txtGoodsName.Margin = New System.Windows.Forms.Padding(0)
        Me.txtGoodsName.Name = "txtGoodsName"
        Me.txtGoodsName.Padding = New System.Windows.Forms.Padding(1)
        Me.txtGoodsName.Size = New System.Drawing.Size(157, 31)
        Me.txtGoodsName.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label8.Location = New System.Drawing.Point(1, 32)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 31)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "선택상품"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPrice
        '
        Me.txtPrice.BackColor = System.Drawing.Color.White
        Me.txtPrice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrice.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtPrice.Location = New System.Drawing.Point(840, 1)
        Me.txtPrice.Margin = New System.Windows.Forms.Padding(0)
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(327, 30)
        Me.txtPrice.TabIndex = 12
        Me.txtPrice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtUnit
        '
        Me.txtUnit.BackColor = System.Drawing.Color.White
        Me.txtUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUnit.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtUnit.ForeColor = System.Drawing.Color.OrangeRed
        Me.txtUnit.Location = New System.Drawing.Point(719, 1)
        Me.txtUnit.Margin = New System.Windows.Forms.Padding(0)
        Me.txtUnit.Name = "txtUnit"
        Me.txtUnit.Size = New System.Drawing.Size(120, 30)
        Me.txtUnit.TabIndex = 11
        Me.txtUnit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBidGoodsStd
        '
        Me.txtBidGoodsStd.BackColor = System.Drawing.Color.White
        Me.txtBidGoodsStd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBidGoodsStd.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtBidGoodsStd.Location = New System.Drawing.Point(608, 1)
        Me.txtBidGoodsStd.Margin = New System.Windows.Forms.Padding(0)
        Me.txtBidGoodsStd.Name = "txtBidGoodsStd"
        Me.txtBidGoodsStd.Size = New System.Drawing.Size(110, 30)
        Me.txtBidGoodsStd.TabIndex = 10
        Me.txtBidGoodsStd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label10.Location = New System.Drawing.Point(1, 1)
        Me.Label10.Margin = New System.Windows.Forms.Padding(0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 30)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "엑셀상품"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlInputInfo
        '
        Me.pnlInputInfo.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pnlInputInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.pnlInputInfo.Controls.Add(Me.dtpDoDate)
        Me.pnlInputInfo.Controls.Add(Me.Label6)
        Me.pnlInputInfo.Controls.Add(Me.Label18)
        Me.pnlInputInfo.Controls.Add(Me.txtFax)
        Me.pnlInputInfo.Controls.Add(Me.Label13)
        Me.pnlInputInfo.Controls.Add(Me.txtTel)
        Me.pnlInputInfo.Controls.Add(Me.Label9)
        Me.pnlInputInfo.Controls.Add(Me.txtMobile)
        Me.pnlInputInfo.Controls.Add(Me.txtServingCount)
        Me.pnlInputInfo.Controls.Add(Me.Label4)
        Me.pnlInputInfo.Controls.Add(Me.txtOrderExcelTitle)
        Me.pnlInputInfo.Controls.Add(Me.Label2)
        Me.pnlInputInfo.Controls.Add(Me.Label20)
        Me.pnlInputInfo.Controls.Add(Me.txtEtcMemo)
        Me.pnlInputInfo.fnColorType = Quariza.VistaFlatPanel.ColorType.Light
        Me.pnlInputInfo.fnSetText = ""
        Me.pnlInputInfo.fnTitleVisibleTF = False
        Me.pnlInputInfo.Location = New System.Drawing.Point(8, 48)
        Me.pnlInputInfo.Name = "pnlInputInfo"
        Me.pnlInputInfo.Size = New System.Drawing.Size(896, 152)
        Me.pnlInputInfo.TabIndex = 13
        '
        'dtpDoDate
        '
        Me.dtpDoDate.CustomFormat = "yyyy-MM-dd"
        Me.dtpDoDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDoDate.Location = New System.Drawing.Point(736, 16)
        Me.dtpDoDate.Name = "dtpDoDate"
        Me.dtpDoDate.Size = New System.Drawing.Size(144, 21)
        Me.dtpDoDate.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(672, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 21)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "등록일"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(16, 80)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 21)
        Me.Label18.TabIndex = 22
        Me.Label18.Text = "특기사항"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFax
        '
        Me.txtFax.BackColor = System.Drawing.Color.Transparent
        Me.txtFax.fnBackColor = System.Drawing.Color.White
        Me.txtFax.fnNumberType = Quariza.PriviNixPhoneValue.InputType.Fax
        Me.txtFax.fnReadOnly = True
        Me.txtFax.fnSetEnterToTabTF = True
        Me.txtFax.fnSetHideMidTF = False
        Me.txtFax.fnSetNumber = ""
        Me.txtFax.ForeColor = System.Drawing.Color.Black
        Me.txtFax.Location = New System.Drawing.Point(592, 152)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(144, 21)
        Me.txtFax.TabIndex = 19
        Me.txtFax.TabStop = False
        Me.txtFax.Visible = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(504, 152)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 21)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "FAX"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label13.Visible = False
        '
        'txtTel
        '
        Me.txtTel.BackColor = System.Drawing.Color.Transparent
        Me.txtTel.fnBackColor = System.Drawing.Color.White
        Me.txtTel.fnNumberType = Quariza.PriviNixPhoneValue.InputType.Fax
        Me.txtTel.fnReadOnly = True
        Me.txtTel.fnSetEnterToTabTF = True
        Me.txtTel.fnSetHideMidTF = False
        Me.txtTel.fnSetNumber = ""
        Me.txtTel.ForeColor = System.Drawing.Color.Black
        Me.txtTel.Location = New System.Drawing.Point(112, 152)
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Size = New System.Drawing.Size(144, 21)
        Me.txtTel.TabIndex = 15
        Me.txtTel.TabStop = False
        Me.txtTel.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(24, 152)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 21)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "사무실전화"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Visible = False
        '
        'txtMobile
        '
        Me.txtMobile.BackColor = System.Drawing.Color.Transparent
        Me.txtMobile.fnBackColor = System.Drawing.Color.White
        Me.txtMobile.fnNumberType = Quariza.PriviNixPhoneValue.InputType.Fax
        Me.txtMobile.fnReadOnly = True
        Me.txtMobile.fnSetEnterToTabTF = True
        Me.txtMobile.fnSetHideMidTF = False
        Me.txtMobile.fnSetNumber = ""
        Me.txtMobile.ForeColor = System.Drawing.Color.Black
        Me.txtMobile.Location = New System.Drawing.Point(360, 152)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(144, 21)
        Me.txtMobile.TabIndex = 17
        Me.txtMobile.TabStop = False
        Me.txtMobile.Visible = False
        '
        'txtServingCount
        '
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
        Me.txtServingCount.Location = New System.Drawing.Point(104, 48)
        Me.txtServingCount.MaxLength = 10
        Me.txtServingCount.Name = "txtServingCount"
        Me.txtServingCount.Size = New System.Drawing.Size(112, 21)
        Me.txtServingCount.TabIndex = 21
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(272, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 21)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "휴대전화"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Visible = False
        '
        'txtOrderExcelTitle
        '
        Me.txtOrderExcelTitle.fnInputAutoComma = False
        Me.txtOrderExcelTitle.fnInputDecimalPoint = False
        Me.txtOrderExcelTitle.fnInputMinus = False
        Me.txtOrderExcelTitle.fnInputNumber = False
        Me.txtOrderExcelTitle.fnInputPlus = False
        Me.txtOrderExcelTitle.fnInputRequire = False
        Me.txtOrderExcelTitle.fnSetBackColorChange = True
        Me.txtOrderExcelTitle.fnSetEnterToTabTF = True
        Me.txtOrderExcelTitle.fnTextDefault = ""
        Me.txtOrderExcelTitle.ForeColor = System.Drawing.Color.Black
        Me.txtOrderExcelTitle.Location = New System.Drawing.Point(104, 16)
        Me.txtOrderExcelTitle.MaxLength = 100
        Me.txtOrderExcelTitle.Name = "txtOrderExcelTitle"
        Me.txtOrderExcelTitle.Size = New System.Drawing.Size(320, 21)
        Me.txtOrderExcelTitle.TabIndex = 21
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 21)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "주문인분"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(16, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 21)
        Me.Label20.TabIndex = 20
        Me.Label20.Text = "제목"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEtcMemo
        '
        Me.txtEtcMemo.BackColor = System.Drawing.Color.White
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
        Me.txtEtcMemo.Multiline = True
        Me.txtEtcMemo.Name = "txtEtcMemo"
        Me.txtEtcMemo.ReadOnly = True
        Me.txtEtcMemo.Size = New System.Drawing.Size(776, 56)
        Me.txtEtcMemo.TabIndex = 23
        '
        'dgvBidDetail
        '
        Me.dgvBidDetail.AllowUserToAddRows = False
        Me.dgvBidDetail.AllowUserToDeleteRows = False
        Me.dgvBidDetail.AllowUserToOrderColumns = True
        Me.dgvBidDetail.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.White
        Me.dgvBidDetail.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvBidDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvBidDetail.BackgroundColor = System.Drawing.Color.White
        Me.dgvBidDetail.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvBidDetail.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgvBidDetail.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBidDetail.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvBidDetail.ColumnHeadersHeight = 24
        Me.dgvBidDetail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvBidDetail.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BidNO, Me.ReserveDate, Me.GoodsCode, Me.BidGoodsName, Me.BidGoodsStd, Me.Unit, Me.GoodsCount, Me.GoodsPriceOrder, Me.FoodGroup, Me.FoodName, Me.SchoolName, Me.MemberName, Me.BidGoodsMemo, Me.BidNation, Me.BidGoodsCompany, Me.MatchTF, Me.CompanyNickName, Me.GoodsCompany, Me.GoodsName, Me.GoodsStd, Me.UnitText, Me.Nation, Me.GoodsPriceShow, Me.BidUnitExchangeText, Me.PriceExchange, Me.GoodsPrice, Me.DetailMemo, Me.OrderDDay, Me.OrderDTime, Me.PointOrderTF, Me.GoodsIdx, Me.GoodsInfo, Me.BidUnitExchangeX, Me.BidUnitExchangeD, Me.DateIdx, Me.OrderExcelIdx, Me.DetailIdx, Me.ModifyTF})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvBidDetail.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvBidDetail.fnCurrentListItemKey = ""
        Me.dgvBidDetail.fnDataUpdateTF = False
        Me.dgvBidDetail.fnFullRowSelectTF = True
        Me.dgvBidDetail.fnSelectedIndex = -1
        Me.dgvBidDetail.fnSetColumnSizeSaveTF = True
        Me.dgvBidDetail.fnSetColumnSizeSaveXMLTF = False
        Me.dgvBidDetail.fnSetEnterToTabTF = False
        Me.dgvBidDetail.fnSetHearderCombineTF = False
        Me.dgvBidDetail.fnSetShowRowNumber = False
        Me.dgvBidDetail.fnUseFilterTF = False
        Me.dgvBidDetail.fnUseFinderTF = True
        Me.dgvBidDetail.fnUseHideTF = False
        Me.dgvBidDetail.fnUseTopRowTF = False
        Me.dgvBidDetail.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvBidDetail.Location = New System.Drawing.Point(8, 280)
        Me.dgvBidDetail.Name = "dgvBidDetail"
        Me.dgvBidDetail.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBidDetail.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvBidDetail.RowHeadersVisible = False
        Me.dgvBidDetail.RowHeadersWidth = 50
        Me.dgvBidDetail.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvBidDetail.RowTemplate.Height = 23
        Me.dgvBidDetail.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvBidDetail.ShowCellErrors = False
        Me.dgvBidDetail.ShowEditingIcon = False
        Me.dgvBidDetail.ShowRowErrors = False
        Me.dgvBidDetail.Size = New System.Drawing.Size(1168, 384)
        Me.dgvBidDetail.TabIndex = 12
        '
        'BidNO
        '
        Me.BidNO.DataPropertyName = "BidNO"
        Me.BidNO.Frozen = True
        Me.BidNO.HeaderText = "NO"
        Me.BidNO.Name = "BidNO"
        Me.BidNO.Width = 40
        '
        'ReserveDate
        '
        Me.ReserveDate.DataPropertyName = "ReserveDate"
        Me.ReserveDate.Frozen = True
        Me.ReserveDate.HeaderText = "납품일자"
        Me.ReserveDate.Name = "ReserveDate"
        Me.ReserveDate.Width = 80
        '
        'GoodsCode
        '
        Me.GoodsCode.DataPropertyName = "GoodsCode"
        Me.GoodsCode.Frozen = True
        Me.GoodsCode.HeaderText = "상품코드"
        Me.GoodsCode.Name = "GoodsCode"
        '
        'BidGoodsName
        '
        Me.BidGoodsName.DataPropertyName = "BidGoodsName"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.BidGoodsName.DefaultCellStyle = DataGridViewCellStyle15
        Me.BidGoodsName.Frozen = True
        Me.BidGoodsName.HeaderText = "식품명/상세식품명"
        Me.BidGoodsName.Name = "BidGoodsName"
        Me.BidGoodsName.ReadOnly = True
        Me.BidGoodsName.Width = 160
        '
        'BidGoodsStd
        '
        Me.BidGoodsStd.DataPropertyName = "BidGoodsStd"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.BidGoodsStd.DefaultCellStyle = DataGridViewCellStyle16
        Me.BidGoodsStd.Frozen = True
        Me.BidGoodsStd.HeaderText = "규격"
        Me.BidGoodsStd.Name = "BidGoodsStd"
        Me.BidGoodsStd.ReadOnly = True
        Me.BidGoodsStd.Width = 80
        '
        'Unit
        '
        Me.Unit.DataPropertyName = "Unit"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Unit.DefaultCellStyle = DataGridViewCellStyle17
        Me.Unit.Frozen = True
        Me.Unit.HeaderText = "단위"
        Me.Unit.Name = "Unit"
        Me.Unit.ReadOnly = True
        Me.Unit.Width = 50
        '
        'GoodsCount
        '
        Me.GoodsCount.DataPropertyName = "GoodsCount"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.GoodsCount.DefaultCellStyle = DataGridViewCellStyle18
        Me.GoodsCount.Frozen = True
        Me.GoodsCount.HeaderText = "수량"
        Me.GoodsCount.Name = "GoodsCount"
        Me.GoodsCount.Width = 60
        '
        'GoodsPriceOrder
        '
        Me.GoodsPriceOrder.DataPropertyName = "GoodsPriceOrder"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N0"
        DataGridViewCellStyle19.NullValue = Nothing
        Me.GoodsPriceOrder.DefaultCellStyle = DataGridViewCellStyle19
        Me.GoodsPriceOrder.HeaderText = "발주단가"
        Me.GoodsPriceOrder.Name = "GoodsPriceOrder"
        Me.GoodsPriceOrder.Width = 80
        '
        'FoodGroup
        '
        Me.FoodGroup.DataPropertyName = "FoodGroup"
        Me.FoodGroup.HeaderText = "메뉴분류"
        Me.FoodGroup.Name = "FoodGroup"
        Me.FoodGroup.Width = 60
        '
        'FoodName
        '
        Me.FoodName.DataPropertyName = "FoodName"
        Me.FoodName.HeaderText = "메뉴명"
        Me.FoodName.Name = "FoodName"
        Me.FoodName.Width = 60
        '
        'SchoolName
        '
        Me.SchoolName.DataPropertyName = "SchoolName"
        Me.SchoolName.HeaderText = "학교"
        Me.SchoolName.Name = "SchoolName"
        '
        'MemberName
        '
        Me.MemberName.DataPropertyName = "MemberName"
        Me.MemberName.HeaderText = "발주처"
        Me.MemberName.Name = "MemberName"
        '
        'BidGoodsMemo
        '
        Me.BidGoodsMemo.DataPropertyName = "BidGoodsMemo"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BidGoodsMemo.DefaultCellStyle = DataGridViewCellStyle20
        Me.BidGoodsMemo.HeaderText = "식품설명"
        Me.BidGoodsMemo.Name = "BidGoodsMemo"
        Me.BidGoodsMemo.ReadOnly = True
        Me.BidGoodsMemo.Width = 150
        '
        'BidNation
        '
        Me.BidNation.DataPropertyName = "BidNation"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.BidNation.DefaultCellStyle = DataGridViewCellStyle21
        Me.BidNation.HeaderText = "원산지"
        Me.BidNation.Name = "BidNation"
        Me.BidNation.ReadOnly = True
        Me.BidNation.Width = 50
        '
        'BidGoodsCompany
        '
        Me.BidGoodsCompany.DataPropertyName = "BidGoodsCompany"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BidGoodsCompany.DefaultCellStyle = DataGridViewCellStyle22
        Me.BidGoodsCompany.HeaderText = "제조사"
        Me.BidGoodsCompany.Name = "BidGoodsCompany"
        Me.BidGoodsCompany.ReadOnly = True
        Me.BidGoodsCompany.Width = 80
        '
        'MatchTF
        '
        Me.MatchTF.DataPropertyName = "MatchTF"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.ForeColor = System.Drawing.Color.OrangeRed
        Me.MatchTF.DefaultCellStyle = DataGridViewCellStyle23
        Me.MatchTF.HeaderText = "매칭"
        Me.MatchTF.Name = "MatchTF"
        Me.MatchTF.ReadOnly = True
        Me.MatchTF.Width = 40
        '
        'CompanyNickName
        '
        Me.CompanyNickName.DataPropertyName = "CompanyNickName"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CompanyNickName.DefaultCellStyle = DataGridViewCellStyle24
        Me.CompanyNickName.HeaderText = "매입처"
        Me.CompanyNickName.Name = "CompanyNickName"
        Me.CompanyNickName.ReadOnly = True
        Me.CompanyNickName.Visible = False
        Me.CompanyNickName.Width = 80
        '
        'GoodsCompany
        '
        Me.GoodsCompany.DataPropertyName = "GoodsCompany"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GoodsCompany.DefaultCellStyle = DataGridViewCellStyle25
        Me.GoodsCompany.HeaderText = "제조사"
        Me.GoodsCompany.Name = "GoodsCompany"
        Me.GoodsCompany.ReadOnly = True
        Me.GoodsCompany.Width = 80
        '
        'GoodsName
        '
        Me.GoodsName.DataPropertyName = "GoodsName"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle26.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.GoodsName.DefaultCellStyle = DataGridViewCellStyle26
        Me.GoodsName.HeaderText = "식품명"
        Me.GoodsName.Name = "GoodsName"
        Me.GoodsName.Width = 200
        '
        'GoodsStd
        '
        Me.GoodsStd.DataPropertyName = "GoodsStd"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle27.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.GoodsStd.DefaultCellStyle = DataGridViewCellStyle27
        Me.GoodsStd.HeaderText = "규격"
        Me.GoodsStd.Name = "GoodsStd"
        Me.GoodsStd.ReadOnly = True
        Me.GoodsStd.Width = 80
        '
        'UnitText
        '
        Me.UnitText.DataPropertyName = "UnitText"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle28.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.UnitText.DefaultCellStyle = DataGridViewCellStyle28
        Me.UnitText.HeaderText = "단위"
        Me.UnitText.Name = "UnitText"
        Me.UnitText.ReadOnly = True
        Me.UnitText.Width = 50
        '
        'Nation
        '
        Me.Nation.DataPropertyName = "Nation"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle29.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Nation.DefaultCellStyle = DataGridViewCellStyle29
        Me.Nation.HeaderText = "원산지"
        Me.Nation.Name = "Nation"
        Me.Nation.ReadOnly = True
        Me.Nation.Width = 50
        '
        'GoodsPriceShow
        '
        Me.GoodsPriceShow.DataPropertyName = "GoodsPriceShow"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle30.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle30.Format = "N0"
        DataGridViewCellStyle30.NullValue = Nothing
        Me.GoodsPriceShow.DefaultCellStyle = DataGridViewCellStyle30
        Me.GoodsPriceShow.HeaderText = "단가"
        Me.GoodsPriceShow.Name = "GoodsPriceShow"
        Me.GoodsPriceShow.Width = 80
        '
        'BidUnitExchangeText
        '
        Me.BidUnitExchangeText.DataPropertyName = "BidUnitExchangeText"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle31.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.BidUnitExchangeText.DefaultCellStyle = DataGridViewCellStyle31
        Me.BidUnitExchangeText.HeaderText = "환산"
        Me.BidUnitExchangeText.Name = "BidUnitExchangeText"
        Me.BidUnitExchangeText.Width = 40
        '
        'PriceExchange
        '
        Me.PriceExchange.DataPropertyName = "PriceExchange"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle32.Format = "N0"
        DataGridViewCellStyle32.NullValue = Nothing
        Me.PriceExchange.DefaultCellStyle = DataGridViewCellStyle32
        Me.PriceExchange.HeaderText = "환산후단가"
        Me.PriceExchange.Name = "PriceExchange"
        Me.PriceExchange.ReadOnly = True
        Me.PriceExchange.Width = 80
        '
        'GoodsPrice
        '
        Me.GoodsPrice.DataPropertyName = "GoodsPrice"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle33.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle33.Format = "N0"
        DataGridViewCellStyle33.NullValue = Nothing
        Me.GoodsPrice.DefaultCellStyle = DataGridViewCellStyle33
        Me.GoodsPrice.HeaderText = "총금액"
        Me.GoodsPrice.Name = "GoodsPrice"
        Me.GoodsPrice.ReadOnly = True
        Me.GoodsPrice.Width = 80
        '
        'DetailMemo
        '
        Me.DetailMemo.DataPropertyName = "DetailMemo"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle34.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle34.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.DetailMemo.DefaultCellStyle = DataGridViewCellStyle34
        Me.DetailMemo.HeaderText = "비고"
        Me.DetailMemo.Name = "DetailMemo"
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
        Me.OrderDTime.HeaderText = "마감시"
        Me.OrderDTime.Name = "OrderDTime"
        Me.OrderDTime.ReadOnly = True
        Me.OrderDTime.Visible = False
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
        'GoodsIdx
        '
        Me.GoodsIdx.DataPropertyName = "GoodsIdx"
        Me.GoodsIdx.HeaderText = "GoodsIdx"
        Me.GoodsIdx.Name = "GoodsIdx"
        Me.GoodsIdx.ReadOnly = True
        Me.GoodsIdx.Visible = False
        '
        'GoodsInfo
        '
        Me.GoodsInfo.DataPropertyName = "GoodsInfo"
        Me.GoodsInfo.HeaderText = "GoodsInfo"
        Me.GoodsInfo.Name = "GoodsInfo"
        Me.GoodsInfo.ReadOnly = True
        Me.GoodsInfo.Visible = False
        '
        'BidUnitExchangeX
        '
        Me.BidUnitExchangeX.DataPropertyName = "BidUnitExchangeX"
        Me.BidUnitExchangeX.HeaderText = "BidUnitExchangeX"
        Me.BidUnitExchangeX.Name = "BidUnitExchangeX"
        Me.BidUnitExchangeX.ReadOnly = True
        Me.BidUnitExchangeX.Visible = False
        '
        'BidUnitExchangeD
        '
        Me.BidUnitExchangeD.DataPropertyName = "BidUnitExchangeD"
        Me.BidUnitExchangeD.HeaderText = "BidUnitExchangeD"
        Me.BidUnitExchangeD.Name = "BidUnitExchangeD"
        Me.BidUnitExchangeD.Visible = False
        '
        'DateIdx
        '
        Me.DateIdx.DataPropertyName = "DateIdx"
        Me.DateIdx.HeaderText = "DateIdx"
        Me.DateIdx.Name = "DateIdx"
        Me.DateIdx.ReadOnly = True
        Me.DateIdx.Visible = False
        '
        'OrderExcelIdx
        '
        Me.OrderExcelIdx.DataPropertyName = "OrderExcelIdx"
        Me.OrderExcelIdx.HeaderText = "EstimateIdx"
        Me.OrderExcelIdx.Name = "OrderExcelIdx"
        Me.OrderExcelIdx.ReadOnly = True
        Me.OrderExcelIdx.Visible = False
        '
        'DetailIdx
        '
        Me.DetailIdx.DataPropertyName = "DetailIdx"
        Me.DetailIdx.HeaderText = "DetailIdx"
        Me.DetailIdx.Name = "DetailIdx"
        Me.DetailIdx.Visible = False
        '
        'ModifyTF
        '
        Me.ModifyTF.DataPropertyName = "ModifyTF"
        Me.ModifyTF.HeaderText = "ModifyTF"
        Me.ModifyTF.Name = "ModifyTF"
        Me.ModifyTF.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGoodsInfoView, Me.mnuCompanyInfoView})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(139, 48)
        '
        'mnuGoodsInfoView
        '
        Me.mnuGoodsInfoView.Name = "mnuGoodsInfoView"
        Me.mnuGoodsInfoView.Size = New System.Drawing.Size(138, 22)
        Me.mnuGoodsInfoView.Text = "상품 정보"
        '
        'mnuCompanyInfoView
        '
        Me.mnuCompanyInfoView.Name = "mnuCompanyInfoView"
        Me.mnuCompanyInfoView.Size = New System.Drawing.Size(138, 22)
        Me.mnuCompanyInfoView.Text = "매입처 정보"
        '
        'frmEstimateRegByExcel
        '
        Me.AcceptButton = Nothing
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.CancelButton = Nothing
        Me.ClientSize = New System.Drawing.Size(1184, 670)
        Me.Controls.Add(Me.pnlInput)
        Me.Controls.Add(Me.pnlExcel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.MaximizeBox = True
        Me.MinimumSize = New System.Drawing.Size(800, 400)
        Me.Name = "frmEstimateRegByExcel"
        Me.Text = "엑셀 등록"
        Me.Controls.SetChildIndex(Me.pnlExcel, 0)
        Me.Controls.SetChildIndex(Me.pnlInput, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.pnlExcel.ResumeLayout(False)
        CType(Me.dgvExcel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvColumn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlExcelTop.ResumeLayout(False)
        Me.pnlInput.ResumeLayout(False)
        Me.pnlInputTop.ResumeLayout(False)
        Me.pnlInputTop.PerformLayout()
        Me.pnlSta.ResumeLayout(False)
        Me.pnlSta.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.pnlInputInfo.ResumeLayout(False)
        Me.pnlInputInfo.PerformLayout()
        CType(Me.dgvBidDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
