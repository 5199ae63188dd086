<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucGoodsList
    Inherits frm1UserControl

    'UserControl은 구성 요소 목록을 정리하는 dispose를 재정의합니다.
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
    '수정하려면 Windows Form 디자이너를 사용하지 마십시오.  
    '코드 편집기를 사용하여 수정하십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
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
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnAddAll = New Quariza.PriviNixButtonTop()
        Me.ReserveDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsCompany = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsStd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceShow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceShowNon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceNon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceSum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SchoolName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MemberName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsInfo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsDiv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxDiv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailIdx2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailIdx3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrgDateIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrgIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrgDetailIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderDDay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderDTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PointOrderTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Process = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlPrice.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvGoods, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlPrice
        '
        Me.pnlPrice.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.pnlPrice.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlPrice.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlPrice.fnColorType = Quariza.VistaFlatPanel.ColorType.Line
        Me.pnlPrice.fnSetText = ""
        Me.pnlPrice.fnTitleVisibleTF = False
        Me.pnlPrice.Location = New System.Drawing.Point(0, 312)
        Me.pnlPrice.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlPrice.Name = "pnlPrice"
        Me.pnlPrice.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.pnlPrice.Size = New System.Drawing.Size(1118, 32)
        Me.pnlPrice.TabIndex = 4
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(14, 6)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1090, 21)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.txtTotCount)
        Me.Panel4.Controls.Add(Me.lblTotCount)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(816, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(274, 21)
        Me.Panel4.TabIndex = 12
        '
        'txtTotCount
        '
        Me.txtTotCount.BackColor = System.Drawing.SystemColors.Info
        Me.txtTotCount.Dock = System.Windows.Forms.DockStyle.Fill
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
        Me.txtTotCount.Location = New System.Drawing.Point(88, 0)
        Me.txtTotCount.MaxLength = 10
        Me.txtTotCount.Name = "txtTotCount"
        Me.txtTotCount.ReadOnly = True
        Me.txtTotCount.Size = New System.Drawing.Size(186, 21)
        Me.txtTotCount.TabIndex = 1
        Me.txtTotCount.TabStop = False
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
        Me.Panel3.Location = New System.Drawing.Point(544, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(272, 21)
        Me.Panel3.TabIndex = 15
        '
        'txtTotPrice
        '
        Me.txtTotPrice.BackColor = System.Drawing.SystemColors.Info
        Me.txtTotPrice.Dock = System.Windows.Forms.DockStyle.Fill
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
        Me.txtTotPrice.Location = New System.Drawing.Point(88, 0)
        Me.txtTotPrice.MaxLength = 10
        Me.txtTotPrice.Name = "txtTotPrice"
        Me.txtTotPrice.ReadOnly = True
        Me.txtTotPrice.Size = New System.Drawing.Size(184, 21)
        Me.txtTotPrice.TabIndex = 1
        Me.txtTotPrice.TabStop = False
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
        Me.btnAdd.fnSoftButton = False
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(0, 0)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.SetImageXGap = 0
        Me.btnAdd.SetImageYGap = 0
        Me.btnAdd.SetXGap = 0
        Me.btnAdd.SetYGap = 0
        Me.btnAdd.Size = New System.Drawing.Size(88, 24)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.Text = "상품추가"
        Me.ToolTip1.SetToolTip(Me.btnAdd, "추가 Ctrl + A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "삽입 Ctrl + I" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.fnSoftButton = False
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(96, 0)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.SetImageXGap = 0
        Me.btnDelete.SetImageYGap = 0
        Me.btnDelete.SetXGap = 0
        Me.btnDelete.SetYGap = 0
        Me.btnDelete.Size = New System.Drawing.Size(88, 24)
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.Text = "상품삭제"
        Me.ToolTip1.SetToolTip(Me.btnDelete, "Ctrl + D")
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'dgvGoods
        '
        Me.dgvGoods.AllowDrop = True
        Me.dgvGoods.AllowUserToDeleteRows = False
        Me.dgvGoods.AllowUserToOrderColumns = True
        Me.dgvGoods.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgvGoods.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGoods.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGoods.BackgroundColor = System.Drawing.Color.White
        Me.dgvGoods.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvGoods.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGoods.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvGoods.ColumnHeadersHeight = 24
        Me.dgvGoods.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvGoods.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ReserveDate, Me.GoodsCompany, Me.GoodsName, Me.GoodsStd, Me.UnitText, Me.GoodsCount, Me.GoodsPriceShow, Me.GoodsPriceShowNon, Me.GoodsPriceNon, Me.GoodsTax, Me.GoodsPriceSum, Me.SchoolName, Me.MemberName, Me.DetailMemo, Me.Nation, Me.GoodsInfo, Me.GoodsMemo, Me.GoodsIdx, Me.GoodsDiv, Me.TaxDiv, Me.DetailIdx, Me.DetailIdx2, Me.DetailIdx3, Me.OrgDateIdx, Me.OrgIdx, Me.OrgDetailIdx, Me.OrderDDay, Me.OrderDTime, Me.PointOrderTF, Me.Process})
        Me.dgvGoods.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGoods.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvGoods.fnCurrentListItemKey = ""
        Me.dgvGoods.fnDataUpdateTF = False
        Me.dgvGoods.fnFullRowSelectTF = False
        Me.dgvGoods.fnSelectedIndex = -1
        Me.dgvGoods.fnSetColumnSizeSaveTF = True
        Me.dgvGoods.fnSetColumnSizeSaveXMLTF = False
        Me.dgvGoods.fnSetEnterToTabTF = True
        Me.dgvGoods.fnSetHearderCombineTF = False
        Me.dgvGoods.fnSetShowRowNumber = True
        Me.dgvGoods.fnUseFilterTF = False
        Me.dgvGoods.fnUseFinderTF = True
        Me.dgvGoods.fnUseHideTF = False
        Me.dgvGoods.fnUseTopRowTF = False
        Me.dgvGoods.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvGoods.Location = New System.Drawing.Point(0, 32)
        Me.dgvGoods.MultiSelect = False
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
        Me.dgvGoods.RowHeadersWidth = 50
        Me.dgvGoods.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvGoods.RowTemplate.Height = 23
        Me.dgvGoods.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvGoods.ShowCellErrors = False
        Me.dgvGoods.ShowCellToolTips = False
        Me.dgvGoods.ShowEditingIcon = False
        Me.dgvGoods.ShowRowErrors = False
        Me.dgvGoods.Size = New System.Drawing.Size(1118, 272)
        Me.dgvGoods.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(123, 26)
        '
        'btnAddAll
        '
        Me.btnAddAll.fnSoftButton = False
        Me.btnAddAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddAll.Location = New System.Drawing.Point(192, 0)
        Me.btnAddAll.Name = "btnAddAll"
        Me.btnAddAll.SetImageXGap = 0
        Me.btnAddAll.SetImageYGap = 0
        Me.btnAddAll.SetXGap = 0
        Me.btnAddAll.SetYGap = 0
        Me.btnAddAll.Size = New System.Drawing.Size(88, 24)
        Me.btnAddAll.TabIndex = 3
        Me.btnAddAll.Text = "상품 일괄추가"
        Me.btnAddAll.UseVisualStyleBackColor = True
        '
        'ReserveDate
        '
        Me.ReserveDate.DataPropertyName = "ReserveDate"
        Me.ReserveDate.HeaderText = "입고일자"
        Me.ReserveDate.Name = "ReserveDate"
        Me.ReserveDate.Width = 90
        '
        'GoodsCompany
        '
        Me.GoodsCompany.DataPropertyName = "GoodsCompany"
        Me.GoodsCompany.HeaderText = "제조사"
        Me.GoodsCompany.Name = "GoodsCompany"
        Me.GoodsCompany.ReadOnly = True
        Me.GoodsCompany.Width = 80
        '
        'GoodsName
        '
        Me.GoodsName.DataPropertyName = "GoodsName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsName.DefaultCellStyle = DataGridViewCellStyle5
        Me.GoodsName.HeaderText = "상품명"
        Me.GoodsName.Name = "GoodsName"
        Me.GoodsName.Width = 150
        '
        'GoodsStd
        '
        Me.GoodsStd.DataPropertyName = "GoodsStd"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsStd.DefaultCellStyle = DataGridViewCellStyle6
        Me.GoodsStd.HeaderText = "규격"
        Me.GoodsStd.Name = "GoodsStd"
        Me.GoodsStd.ReadOnly = True
        '
        'UnitText
        '
        Me.UnitText.DataPropertyName = "UnitText"
        Me.UnitText.HeaderText = "단위"
        Me.UnitText.Name = "UnitText"
        Me.UnitText.ReadOnly = True
        Me.UnitText.Width = 60
        '
        'GoodsCount
        '
        Me.GoodsCount.DataPropertyName = "GoodsCount"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.NullValue = Nothing
        Me.GoodsCount.DefaultCellStyle = DataGridViewCellStyle7
        Me.GoodsCount.HeaderText = "수량"
        Me.GoodsCount.Name = "GoodsCount"
        Me.GoodsCount.Width = 50
        '
        'GoodsPriceShow
        '
        Me.GoodsPriceShow.DataPropertyName = "GoodsPriceShow"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.NullValue = Nothing
        Me.GoodsPriceShow.DefaultCellStyle = DataGridViewCellStyle8
        Me.GoodsPriceShow.HeaderText = "단가"
        Me.GoodsPriceShow.Name = "GoodsPriceShow"
        Me.GoodsPriceShow.ReadOnly = True
        Me.GoodsPriceShow.Width = 80
        '
        'GoodsPriceShowNon
        '
        Me.GoodsPriceShowNon.DataPropertyName = "GoodsPriceShowNon"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsPriceShowNon.DefaultCellStyle = DataGridViewCellStyle9
        Me.GoodsPriceShowNon.HeaderText = "미포함가"
        Me.GoodsPriceShowNon.Name = "GoodsPriceShowNon"
        Me.GoodsPriceShowNon.ReadOnly = True
        Me.GoodsPriceShowNon.Visible = False
        Me.GoodsPriceShowNon.Width = 80
        '
        'GoodsPriceNon
        '
        Me.GoodsPriceNon.DataPropertyName = "GoodsPriceNon"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsPriceNon.DefaultCellStyle = DataGridViewCellStyle10
        Me.GoodsPriceNon.HeaderText = "공급금액"
        Me.GoodsPriceNon.Name = "GoodsPriceNon"
        Me.GoodsPriceNon.ReadOnly = True
        Me.GoodsPriceNon.Visible = False
        Me.GoodsPriceNon.Width = 80
        '
        'GoodsTax
        '
        Me.GoodsTax.DataPropertyName = "GoodsTax"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsTax.DefaultCellStyle = DataGridViewCellStyle11
        Me.GoodsTax.HeaderText = "부가세"
        Me.GoodsTax.Name = "GoodsTax"
        Me.GoodsTax.ReadOnly = True
        Me.GoodsTax.Visible = False
        Me.GoodsTax.Width = 80
        '
        'GoodsPriceSum
        '
        Me.GoodsPriceSum.DataPropertyName = "GoodsPriceSum"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.NullValue = Nothing
        Me.GoodsPriceSum.DefaultCellStyle = DataGridViewCellStyle12
        Me.GoodsPriceSum.HeaderText = "합계금액"
        Me.GoodsPriceSum.Name = "GoodsPriceSum"
        Me.GoodsPriceSum.ReadOnly = True
        Me.GoodsPriceSum.Width = 90
        '
        'SchoolName
        '
        Me.SchoolName.DataPropertyName = "SchoolName"
        Me.SchoolName.HeaderText = "학교"
        Me.SchoolName.MaxInputLength = 20
        Me.SchoolName.Name = "SchoolName"
        Me.SchoolName.Visible = False
        '
        'MemberName
        '
        Me.MemberName.DataPropertyName = "MemberName"
        Me.MemberName.HeaderText = "발주처"
        Me.MemberName.MaxInputLength = 20
        Me.MemberName.Name = "MemberName"
        Me.MemberName.Visible = False
        '
        'DetailMemo
        '
        Me.DetailMemo.DataPropertyName = "DetailMemo"
        Me.DetailMemo.HeaderText = "비고"
        Me.DetailMemo.MaxInputLength = 100
        Me.DetailMemo.Name = "DetailMemo"
        Me.DetailMemo.Width = 120
        '
        'Nation
        '
        Me.Nation.DataPropertyName = "Nation"
        Me.Nation.HeaderText = "원산지"
        Me.Nation.Name = "Nation"
        Me.Nation.ReadOnly = True
        '
        'GoodsInfo
        '
        Me.GoodsInfo.DataPropertyName = "GoodsInfo"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsInfo.DefaultCellStyle = DataGridViewCellStyle13
        Me.GoodsInfo.HeaderText = "적요"
        Me.GoodsInfo.Name = "GoodsInfo"
        Me.GoodsInfo.ReadOnly = True
        Me.GoodsInfo.Width = 120
        '
        'GoodsMemo
        '
        Me.GoodsMemo.DataPropertyName = "GoodsMemo"
        Me.GoodsMemo.HeaderText = "상태"
        Me.GoodsMemo.Name = "GoodsMemo"
        Me.GoodsMemo.ReadOnly = True
        '
        'GoodsIdx
        '
        Me.GoodsIdx.DataPropertyName = "GoodsIdx"
        DataGridViewCellStyle14.NullValue = "0"
        Me.GoodsIdx.DefaultCellStyle = DataGridViewCellStyle14
        Me.GoodsIdx.HeaderText = "GoodsIdx"
        Me.GoodsIdx.Name = "GoodsIdx"
        Me.GoodsIdx.Visible = False
        '
        'GoodsDiv
        '
        Me.GoodsDiv.DataPropertyName = "GoodsDiv"
        Me.GoodsDiv.HeaderText = "GoodsDiv"
        Me.GoodsDiv.Name = "GoodsDiv"
        Me.GoodsDiv.Visible = False
        '
        'TaxDiv
        '
        Me.TaxDiv.DataPropertyName = "TaxDiv"
        Me.TaxDiv.HeaderText = "TaxDiv"
        Me.TaxDiv.Name = "TaxDiv"
        Me.TaxDiv.ReadOnly = True
        Me.TaxDiv.Visible = False
        '
        'DetailIdx
        '
        Me.DetailIdx.DataPropertyName = "DetailIdx"
        Me.DetailIdx.HeaderText = "DetailIdx"
        Me.DetailIdx.Name = "DetailIdx"
        Me.DetailIdx.Visible = False
        '
        'DetailIdx2
        '
        Me.DetailIdx2.DataPropertyName = "DetailIdx2"
        Me.DetailIdx2.HeaderText = "DetailIdx2"
        Me.DetailIdx2.Name = "DetailIdx2"
        Me.DetailIdx2.Visible = False
        '
        'DetailIdx3
        '
        Me.DetailIdx3.DataPropertyName = "DetailIdx3"
        Me.DetailIdx3.HeaderText = "DetailIdx3"
        Me.DetailIdx3.Name = "DetailIdx3"
        Me.DetailIdx3.Visible = False
        '
        'OrgDateIdx
        '
        Me.OrgDateIdx.DataPropertyName = "OrgDateIdx"
        Me.OrgDateIdx.HeaderText = "OrgDateIdx"
        Me.OrgDateIdx.Name = "OrgDateIdx"
        Me.OrgDateIdx.Visible = False
        '
        'OrgIdx
        '
        Me.OrgIdx.DataPropertyName = "OrgIdx"
        Me.OrgIdx.HeaderText = "OrgIdx"
        Me.OrgIdx.Name = "OrgIdx"
        Me.OrgIdx.Visible = False
        '
        'OrgDetailIdx
        '
        Me.OrgDetailIdx.DataPropertyName = "OrgDetailIdx"
        Me.OrgDetailIdx.HeaderText = "OrgDetailIdx"
        Me.OrgDetailIdx.Name = "OrgDetailIdx"
        Me.OrgDetailIdx.Visible = False
        '
        'OrderDDay
        '
        Me.OrderDDay.DataPropertyName = "OrderDDay"
        Me.OrderDDay.HeaderText = "마감일"
        Me.OrderDDay.Name = "OrderDDay"
        Me.OrderDDay.ReadOnly = True
        Me.OrderDDay.Visible = False
        '
        'OrderDTime
        '
        Me.OrderDTime.DataPropertyName = "OrderDTime"
        Me.OrderDTime.HeaderText = "마감시간"
        Me.OrderDTime.Name = "OrderDTime"
        Me.OrderDTime.ReadOnly = True
        Me.OrderDTime.Visible = False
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
        'Process
        '
        Me.Process.DataPropertyName = "Process"
        Me.Process.HeaderText = "Process"
        Me.Process.Name = "Process"
        Me.Process.Visible = False
        '
        'ucGoodsList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.Controls.Add(Me.btnAddAll)
        Me.Controls.Add(Me.pnlPrice)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.dgvGoods)
        Me.Name = "ucGoodsList"
        Me.Size = New System.Drawing.Size(1118, 344)
        Me.pnlPrice.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.dgvGoods, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlPrice As Quariza.VistaFlatPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtTotCount As Quariza.VistaBox
    Friend WithEvents lblTotCount As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtTotPrice As Quariza.VistaBox
    Friend WithEvents lblTotPrice As System.Windows.Forms.Label
    Friend WithEvents btnAdd As Quariza.PriviNixButtonTop
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnDelete As Quariza.PriviNixButtonTop
    Friend WithEvents dgvGoods As Quariza.VistaGrid
    Friend WithEvents btnAddAll As Quariza.PriviNixButtonTop
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip

    Friend WithEvents ReserveDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsCompany As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsStd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPriceShow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPriceShowNon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPriceNon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPriceSum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SchoolName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MemberName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DetailMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsInfo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsDiv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxDiv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DetailIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DetailIdx2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DetailIdx3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrgDateIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrgIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrgDetailIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrderDDay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrderDTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PointOrderTF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Process As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
