<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGoodsSearch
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
        Me.components = New System.ComponentModel.Container()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGoodsSearch))
        Me.dgvGoods = New Quariza.VistaGrid()
        Me.SelectTF = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.GoodsCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsCompany = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsStd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Explain3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceShow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceShowNon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsInfo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderDDay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderDTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PointOrderTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceKind = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxDiv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CloseColor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Image1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Image2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Image3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EditDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.btnSearch = New Quariza.PriviNixButtonTop()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.btnExcel = New Quariza.PriviNixButtonTop()
        Me.cboGroupDiv = New Quariza.VistaCombo()
        Me.cboGoodsGroupIdx = New Quariza.VistaCombo()
        Me.btnOption = New Quariza.PriviNixButtonTop()
        Me.btnInit = New Quariza.PriviNixButtonTop()
        Me.chkProcessTF = New System.Windows.Forms.CheckBox()
        Me.txtKeywordSynonym = New Quariza.VistaBox()
        Me.txtKeywordExept = New Quariza.VistaBox()
        Me.txtCompanyKeyword = New Quariza.VistaBox()
        Me.txtKeyword = New Quariza.VistaBox()
        Me.txtKeyword2 = New Quariza.VistaBox()
        Me.chkAutoCall = New System.Windows.Forms.CheckBox()
        Me.pnlList = New System.Windows.Forms.Panel()
        Me.btnSplitter = New System.Windows.Forms.Label()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.picPartImage3 = New System.Windows.Forms.PictureBox()
        Me.picPartImage1 = New System.Windows.Forms.PictureBox()
        Me.picPartImage2 = New System.Windows.Forms.PictureBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPicShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPicPasta = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPicReg = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPicDelete = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.dgvGoods, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSearch.SuspendLayout()
        Me.pnlList.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.picPartImage3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPartImage1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPartImage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(992, 528)
        Me.btnCancel.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(896, 528)
        Me.btnOK.TabIndex = 2
        '
        'imgList2_18
        '
        Me.imgList2_18.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgList2_18.ImageSize = New System.Drawing.Size(2, 18)
        Me.imgList2_18.ImageStream = Nothing
        '
        'dgvGoods
        '
        Me.dgvGoods.AllowUserToAddRows = False
        Me.dgvGoods.AllowUserToDeleteRows = False
        Me.dgvGoods.AllowUserToOrderColumns = True
        Me.dgvGoods.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgvGoods.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvGoods.BackgroundColor = System.Drawing.Color.White
        Me.dgvGoods.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvGoods.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgvGoods.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGoods.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvGoods.ColumnHeadersHeight = 24
        Me.dgvGoods.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvGoods.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectTF, Me.GoodsCode, Me.GoodsCompany, Me.GoodsName, Me.GoodsStd, Me.UnitText, Me.Nation, Me.GoodsMemo, Me.Explain3, Me.PriceShow, Me.PriceShowNon, Me.GoodsInfo, Me.OrderDDay, Me.OrderDTime, Me.LastDate, Me.PointOrderTF, Me.GoodsIdx, Me.DateIdx, Me.PriceKind, Me.TaxDiv, Me.CloseColor, Me.Image1, Me.Image2, Me.Image3, Me.EditDate})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGoods.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvGoods.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGoods.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvGoods.fnCurrentListItemKey = ""
        Me.dgvGoods.fnDataUpdateTF = False
        Me.dgvGoods.fnFullRowSelectTF = True
        Me.dgvGoods.fnSelectedIndex = -1
        Me.dgvGoods.fnSetColumnSizeSaveTF = True
        Me.dgvGoods.fnSetColumnSizeSaveXMLTF = False
        Me.dgvGoods.fnSetEnterToTabTF = False
        Me.dgvGoods.fnSetHearderCombineTF = False
        Me.dgvGoods.fnSetShowRowNumber = False
        Me.dgvGoods.fnUseFilterTF = False
        Me.dgvGoods.fnUseFinderTF = True
        Me.dgvGoods.fnUseHideTF = True
        Me.dgvGoods.fnUseTopRowTF = False
        Me.dgvGoods.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvGoods.Location = New System.Drawing.Point(0, 0)
        Me.dgvGoods.MultiSelect = False
        Me.dgvGoods.Name = "dgvGoods"
        Me.dgvGoods.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle10.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGoods.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvGoods.RowHeadersVisible = False
        Me.dgvGoods.RowHeadersWidth = 32
        Me.dgvGoods.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvGoods.RowTemplate.Height = 23
        Me.dgvGoods.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGoods.ShowCellErrors = False
        Me.dgvGoods.ShowEditingIcon = False
        Me.dgvGoods.ShowRowErrors = False
        Me.dgvGoods.Size = New System.Drawing.Size(864, 472)
        Me.dgvGoods.StandardTab = True
        Me.dgvGoods.TabIndex = 1
        '
        'SelectTF
        '
        Me.SelectTF.DataPropertyName = "SelectTF"
        Me.SelectTF.HeaderText = "선택"
        Me.SelectTF.Name = "SelectTF"
        Me.SelectTF.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SelectTF.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.SelectTF.Visible = False
        Me.SelectTF.Width = 40
        '
        'GoodsCode
        '
        Me.GoodsCode.DataPropertyName = "GoodsCode"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.GoodsCode.DefaultCellStyle = DataGridViewCellStyle11
        Me.GoodsCode.HeaderText = "상품코드"
        Me.GoodsCode.Name = "GoodsCode"
        Me.GoodsCode.ReadOnly = True
        Me.GoodsCode.Visible = False
        Me.GoodsCode.Width = 80
        '
        'GoodsCompany
        '
        Me.GoodsCompany.DataPropertyName = "GoodsCompany"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsCompany.DefaultCellStyle = DataGridViewCellStyle12
        Me.GoodsCompany.HeaderText = "제조사"
        Me.GoodsCompany.Name = "GoodsCompany"
        Me.GoodsCompany.ReadOnly = True
        Me.GoodsCompany.Width = 80
        '
        'GoodsName
        '
        Me.GoodsName.DataPropertyName = "GoodsName"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsName.DefaultCellStyle = DataGridViewCellStyle13
        Me.GoodsName.HeaderText = "상품명"
        Me.GoodsName.Name = "GoodsName"
        Me.GoodsName.ReadOnly = True
        Me.GoodsName.Width = 200
        '
        'GoodsStd
        '
        Me.GoodsStd.DataPropertyName = "GoodsStd"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsStd.DefaultCellStyle = DataGridViewCellStyle14
        Me.GoodsStd.HeaderText = "규격"
        Me.GoodsStd.Name = "GoodsStd"
        Me.GoodsStd.ReadOnly = True
        '
        'UnitText
        '
        Me.UnitText.DataPropertyName = "UnitText"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.UnitText.DefaultCellStyle = DataGridViewCellStyle15
        Me.UnitText.HeaderText = "단위"
        Me.UnitText.Name = "UnitText"
        Me.UnitText.ReadOnly = True
        Me.UnitText.Width = 60
        '
        'Nation
        '
        Me.Nation.DataPropertyName = "Nation"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nation.DefaultCellStyle = DataGridViewCellStyle16
        Me.Nation.HeaderText = "원산지"
        Me.Nation.Name = "Nation"
        Me.Nation.ReadOnly = True
        Me.Nation.Width = 80
        '
        'GoodsMemo
        '
        Me.GoodsMemo.DataPropertyName = "GoodsMemo"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsMemo.DefaultCellStyle = DataGridViewCellStyle17
        Me.GoodsMemo.HeaderText = "상태"
        Me.GoodsMemo.Name = "GoodsMemo"
        Me.GoodsMemo.ReadOnly = True
        Me.GoodsMemo.Width = 80
        '
        'Explain3
        '
        Me.Explain3.DataPropertyName = "Explain3"
        Me.Explain3.HeaderText = "국가인증"
        Me.Explain3.Name = "Explain3"
        '
        'PriceShow
        '
        Me.PriceShow.DataPropertyName = "PriceShow"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle18.Format = "N0"
        DataGridViewCellStyle18.NullValue = Nothing
        Me.PriceShow.DefaultCellStyle = DataGridViewCellStyle18
        Me.PriceShow.HeaderText = "판매가"
        Me.PriceShow.Name = "PriceShow"
        Me.PriceShow.Width = 80
        '
        'PriceShowNon
        '
        Me.PriceShowNon.DataPropertyName = "PriceShowNon"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N0"
        DataGridViewCellStyle19.NullValue = Nothing
        Me.PriceShowNon.DefaultCellStyle = DataGridViewCellStyle19
        Me.PriceShowNon.HeaderText = "미포함가"
        Me.PriceShowNon.Name = "PriceShowNon"
        Me.PriceShowNon.ReadOnly = True
        Me.PriceShowNon.Width = 80
        '
        'GoodsInfo
        '
        Me.GoodsInfo.DataPropertyName = "GoodsInfo"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsInfo.DefaultCellStyle = DataGridViewCellStyle20
        Me.GoodsInfo.HeaderText = "적요"
        Me.GoodsInfo.Name = "GoodsInfo"
        Me.GoodsInfo.ReadOnly = True
        Me.GoodsInfo.Width = 200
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
        Me.OrderDTime.HeaderText = "마감시간"
        Me.OrderDTime.Name = "OrderDTime"
        Me.OrderDTime.ReadOnly = True
        '
        'LastDate
        '
        Me.LastDate.DataPropertyName = "LastDate"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.LastDate.DefaultCellStyle = DataGridViewCellStyle21
        Me.LastDate.HeaderText = "최근주문일"
        Me.LastDate.Name = "LastDate"
        Me.LastDate.ReadOnly = True
        Me.LastDate.Width = 80
        '
        'PointOrderTF
        '
        Me.PointOrderTF.DataPropertyName = "PointOrderTF"
        Me.PointOrderTF.HeaderText = "PointOrderTF"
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
        'DateIdx
        '
        Me.DateIdx.DataPropertyName = "DateIdx"
        Me.DateIdx.HeaderText = "DateIdx"
        Me.DateIdx.Name = "DateIdx"
        Me.DateIdx.Visible = False
        '
        'PriceKind
        '
        Me.PriceKind.DataPropertyName = "PriceKind"
        Me.PriceKind.HeaderText = "PriceKind"
        Me.PriceKind.Name = "PriceKind"
        Me.PriceKind.Visible = False
        '
        'TaxDiv
        '
        Me.TaxDiv.DataPropertyName = "TaxDiv"
        Me.TaxDiv.HeaderText = "TaxDiv"
        Me.TaxDiv.Name = "TaxDiv"
        Me.TaxDiv.Visible = False
        '
        'CloseColor
        '
        Me.CloseColor.DataPropertyName = "CloseColor"
        Me.CloseColor.HeaderText = "CloseColor"
        Me.CloseColor.Name = "CloseColor"
        Me.CloseColor.Visible = False
        '
        'Image1
        '
        Me.Image1.DataPropertyName = "Image1"
        Me.Image1.HeaderText = "Image1"
        Me.Image1.Name = "Image1"
        Me.Image1.Visible = False
        '
        'Image2
        '
        Me.Image2.DataPropertyName = "Image2"
        Me.Image2.HeaderText = "Image2"
        Me.Image2.Name = "Image2"
        Me.Image2.Visible = False
        '
        'Image3
        '
        Me.Image3.DataPropertyName = "Image3"
        Me.Image3.HeaderText = "Image3"
        Me.Image3.Name = "Image3"
        Me.Image3.Visible = False
        '
        'EditDate
        '
        Me.EditDate.DataPropertyName = "EditDate"
        Me.EditDate.HeaderText = "EditDate"
        Me.EditDate.Name = "EditDate"
        Me.EditDate.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'pnlSearch
        '
        Me.pnlSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.pnlSearch.BackgroundImage = CType(resources.GetObject("pnlSearch.BackgroundImage"), System.Drawing.Image)
        Me.pnlSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlSearch.Controls.Add(Me.btnSearch)
        Me.pnlSearch.Controls.Add(Me.Label1)
        Me.pnlSearch.Controls.Add(Me.dtpDate)
        Me.pnlSearch.Controls.Add(Me.btnExcel)
        Me.pnlSearch.Controls.Add(Me.cboGroupDiv)
        Me.pnlSearch.Controls.Add(Me.cboGoodsGroupIdx)
        Me.pnlSearch.Controls.Add(Me.btnOption)
        Me.pnlSearch.Controls.Add(Me.btnInit)
        Me.pnlSearch.Controls.Add(Me.chkProcessTF)
        Me.pnlSearch.Controls.Add(Me.txtKeywordSynonym)
        Me.pnlSearch.Controls.Add(Me.txtKeywordExept)
        Me.pnlSearch.Controls.Add(Me.txtCompanyKeyword)
        Me.pnlSearch.Controls.Add(Me.txtKeyword)
        Me.pnlSearch.Controls.Add(Me.txtKeyword2)
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearch.Location = New System.Drawing.Point(0, 0)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(1088, 40)
        Me.pnlSearch.TabIndex = 0
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSearch.fnSoftButton = False
        Me.btnSearch.Image = CType(resources.GetObject("btnSearch.Image"), System.Drawing.Image)
        Me.btnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSearch.Location = New System.Drawing.Point(984, 8)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.SetImageXGap = -4
        Me.btnSearch.SetImageYGap = 0
        Me.btnSearch.SetXGap = 0
        Me.btnSearch.SetYGap = 0
        Me.btnSearch.Size = New System.Drawing.Size(48, 24)
        Me.btnSearch.TabIndex = 7
        Me.btnSearch.Text = "찾기"
        Me.btnSearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(40, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 23)
        Me.Label1.TabIndex = 458
        Me.Label1.Text = "단가기준일"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpDate
        '
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDate.Location = New System.Drawing.Point(128, 42)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(104, 21)
        Me.dtpDate.TabIndex = 457
        '
        'btnExcel
        '
        Me.btnExcel.fnSoftButton = True
        Me.btnExcel.Image = CType(resources.GetObject("btnExcel.Image"), System.Drawing.Image)
        Me.btnExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExcel.Location = New System.Drawing.Point(240, 40)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.SetImageXGap = 0
        Me.btnExcel.SetImageYGap = 0
        Me.btnExcel.SetXGap = 0
        Me.btnExcel.SetYGap = 0
        Me.btnExcel.Size = New System.Drawing.Size(88, 24)
        Me.btnExcel.TabIndex = 450
        Me.btnExcel.Text = "엑셀저장"
        Me.btnExcel.UseVisualStyleBackColor = True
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
        Me.cboGroupDiv.Location = New System.Drawing.Point(880, 10)
        Me.cboGroupDiv.Margin = New System.Windows.Forms.Padding(0, 1, 8, 0)
        Me.cboGroupDiv.Name = "cboGroupDiv"
        Me.cboGroupDiv.Size = New System.Drawing.Size(96, 21)
        Me.cboGroupDiv.TabIndex = 6
        '
        'cboGoodsGroupIdx
        '
        Me.cboGoodsGroupIdx.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboGoodsGroupIdx.DropDownHeight = 320
        Me.cboGoodsGroupIdx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGoodsGroupIdx.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboGoodsGroupIdx.FormattingEnabled = True
        Me.cboGoodsGroupIdx.IntegralHeight = False
        Me.cboGoodsGroupIdx.ItemHeight = 15
        Me.cboGoodsGroupIdx.Location = New System.Drawing.Point(776, 10)
        Me.cboGoodsGroupIdx.Margin = New System.Windows.Forms.Padding(0, 1, 8, 0)
        Me.cboGoodsGroupIdx.Name = "cboGoodsGroupIdx"
        Me.cboGoodsGroupIdx.Size = New System.Drawing.Size(96, 21)
        Me.cboGoodsGroupIdx.TabIndex = 5
        '
        'btnOption
        '
        Me.btnOption.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOption.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnOption.fnSoftButton = False
        Me.btnOption.Image = CType(resources.GetObject("btnOption.Image"), System.Drawing.Image)
        Me.btnOption.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOption.Location = New System.Drawing.Point(1056, 8)
        Me.btnOption.Name = "btnOption"
        Me.btnOption.SetImageXGap = -4
        Me.btnOption.SetImageYGap = 0
        Me.btnOption.SetXGap = 0
        Me.btnOption.SetYGap = 0
        Me.btnOption.Size = New System.Drawing.Size(24, 24)
        Me.btnOption.TabIndex = 7
        Me.btnOption.Text = " "
        Me.btnOption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOption.UseVisualStyleBackColor = True
        '
        'btnInit
        '
        Me.btnInit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnInit.fnSoftButton = False
        Me.btnInit.Image = CType(resources.GetObject("btnInit.Image"), System.Drawing.Image)
        Me.btnInit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInit.Location = New System.Drawing.Point(8, 8)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.SetImageXGap = -4
        Me.btnInit.SetImageYGap = 0
        Me.btnInit.SetXGap = 0
        Me.btnInit.SetYGap = 0
        Me.btnInit.Size = New System.Drawing.Size(24, 24)
        Me.btnInit.TabIndex = 7
        Me.btnInit.Text = " "
        Me.btnInit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnInit.UseVisualStyleBackColor = True
        '
        'chkProcessTF
        '
        Me.chkProcessTF.BackColor = System.Drawing.Color.Transparent
        Me.chkProcessTF.ForeColor = System.Drawing.Color.White
        Me.chkProcessTF.Location = New System.Drawing.Point(1032, 10)
        Me.chkProcessTF.Name = "chkProcessTF"
        Me.chkProcessTF.Size = New System.Drawing.Size(72, 21)
        Me.chkProcessTF.TabIndex = 6
        Me.chkProcessTF.Text = "중지표시"
        Me.chkProcessTF.UseVisualStyleBackColor = False
        Me.chkProcessTF.Visible = False
        '
        'txtKeywordSynonym
        '
        Me.txtKeywordSynonym.fnAutoTrimTF = True
        Me.txtKeywordSynonym.fnInputAutoComma = False
        Me.txtKeywordSynonym.fnInputDecimalPoint = False
        Me.txtKeywordSynonym.fnInputMinus = False
        Me.txtKeywordSynonym.fnInputNumber = False
        Me.txtKeywordSynonym.fnInputPlus = False
        Me.txtKeywordSynonym.fnInputRequire = False
        Me.txtKeywordSynonym.fnSetBackColorChange = True
        Me.txtKeywordSynonym.fnSetEnterToTabTF = False
        Me.txtKeywordSynonym.fnTextDefault = "유사어(상품명2)"
        Me.txtKeywordSynonym.Location = New System.Drawing.Point(504, 10)
        Me.txtKeywordSynonym.MaxLength = 100
        Me.txtKeywordSynonym.Name = "txtKeywordSynonym"
        Me.txtKeywordSynonym.Size = New System.Drawing.Size(128, 21)
        Me.txtKeywordSynonym.TabIndex = 3
        '
        'txtKeywordExept
        '
        Me.txtKeywordExept.fnAutoTrimTF = True
        Me.txtKeywordExept.fnInputAutoComma = False
        Me.txtKeywordExept.fnInputDecimalPoint = False
        Me.txtKeywordExept.fnInputMinus = False
        Me.txtKeywordExept.fnInputNumber = False
        Me.txtKeywordExept.fnInputPlus = False
        Me.txtKeywordExept.fnInputRequire = False
        Me.txtKeywordExept.fnSetBackColorChange = True
        Me.txtKeywordExept.fnSetEnterToTabTF = False
        Me.txtKeywordExept.fnTextDefault = "제외 검색어"
        Me.txtKeywordExept.Location = New System.Drawing.Point(640, 10)
        Me.txtKeywordExept.MaxLength = 100
        Me.txtKeywordExept.Name = "txtKeywordExept"
        Me.txtKeywordExept.Size = New System.Drawing.Size(129, 21)
        Me.txtKeywordExept.TabIndex = 4
        '
        'txtCompanyKeyword
        '
        Me.txtCompanyKeyword.fnAutoTrimTF = True
        Me.txtCompanyKeyword.fnInputAutoComma = False
        Me.txtCompanyKeyword.fnInputDecimalPoint = False
        Me.txtCompanyKeyword.fnInputMinus = False
        Me.txtCompanyKeyword.fnInputNumber = False
        Me.txtCompanyKeyword.fnInputPlus = False
        Me.txtCompanyKeyword.fnInputRequire = False
        Me.txtCompanyKeyword.fnSetBackColorChange = True
        Me.txtCompanyKeyword.fnSetEnterToTabTF = True
        Me.txtCompanyKeyword.fnTextDefault = "매입처/제조사 검색"
        Me.txtCompanyKeyword.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtCompanyKeyword.Location = New System.Drawing.Point(240, 10)
        Me.txtCompanyKeyword.MaxLength = 100
        Me.txtCompanyKeyword.Name = "txtCompanyKeyword"
        Me.txtCompanyKeyword.Size = New System.Drawing.Size(120, 21)
        Me.txtCompanyKeyword.TabIndex = 1
        '
        'txtKeyword
        '
        Me.txtKeyword.fnAutoTrimTF = True
        Me.txtKeyword.fnInputAutoComma = False
        Me.txtKeyword.fnInputDecimalPoint = False
        Me.txtKeyword.fnInputMinus = False
        Me.txtKeyword.fnInputNumber = False
        Me.txtKeyword.fnInputPlus = False
        Me.txtKeyword.fnInputRequire = False
        Me.txtKeyword.fnSetBackColorChange = True
        Me.txtKeyword.fnSetEnterToTabTF = False
        Me.txtKeyword.fnTextDefault = "상품명 검색"
        Me.txtKeyword.Location = New System.Drawing.Point(38, 10)
        Me.txtKeyword.MaxLength = 100
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(194, 21)
        Me.txtKeyword.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtKeyword, "바로기기:Ctrl + A")
        '
        'txtKeyword2
        '
        Me.txtKeyword2.fnAutoTrimTF = True
        Me.txtKeyword2.fnInputAutoComma = False
        Me.txtKeyword2.fnInputDecimalPoint = False
        Me.txtKeyword2.fnInputMinus = False
        Me.txtKeyword2.fnInputNumber = False
        Me.txtKeyword2.fnInputPlus = False
        Me.txtKeyword2.fnInputRequire = False
        Me.txtKeyword2.fnSetBackColorChange = True
        Me.txtKeyword2.fnSetEnterToTabTF = False
        Me.txtKeyword2.fnTextDefault = "적요검색(규격,원산지,적요)"
        Me.txtKeyword2.Location = New System.Drawing.Point(368, 10)
        Me.txtKeyword2.MaxLength = 100
        Me.txtKeyword2.Name = "txtKeyword2"
        Me.txtKeyword2.Size = New System.Drawing.Size(128, 21)
        Me.txtKeyword2.TabIndex = 2
        '
        'chkAutoCall
        '
        Me.chkAutoCall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkAutoCall.BackColor = System.Drawing.Color.Transparent
        Me.chkAutoCall.ForeColor = System.Drawing.Color.Black
        Me.chkAutoCall.Location = New System.Drawing.Point(8, 528)
        Me.chkAutoCall.Name = "chkAutoCall"
        Me.chkAutoCall.Size = New System.Drawing.Size(144, 21)
        Me.chkAutoCall.TabIndex = 4
        Me.chkAutoCall.TabStop = False
        Me.chkAutoCall.Text = "다음 상품 자동 호출"
        Me.chkAutoCall.UseVisualStyleBackColor = False
        Me.chkAutoCall.Visible = False
        '
        'pnlList
        '
        Me.pnlList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlList.Controls.Add(Me.dgvGoods)
        Me.pnlList.Controls.Add(Me.btnSplitter)
        Me.pnlList.Controls.Add(Me.Splitter2)
        Me.pnlList.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlList.Location = New System.Drawing.Point(8, 48)
        Me.pnlList.Name = "pnlList"
        Me.pnlList.Size = New System.Drawing.Size(1072, 472)
        Me.pnlList.TabIndex = 8
        '
        'btnSplitter
        '
        Me.btnSplitter.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnSplitter.BackColor = System.Drawing.Color.DarkGray
        Me.btnSplitter.Image = CType(resources.GetObject("btnSplitter.Image"), System.Drawing.Image)
        Me.btnSplitter.Location = New System.Drawing.Point(848, 192)
        Me.btnSplitter.Name = "btnSplitter"
        Me.btnSplitter.Size = New System.Drawing.Size(8, 56)
        Me.btnSplitter.TabIndex = 21
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.White
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter2.Location = New System.Drawing.Point(864, 0)
        Me.Splitter2.MinExtra = 0
        Me.Splitter2.MinSize = 0
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(8, 472)
        Me.Splitter2.TabIndex = 20
        Me.Splitter2.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.picPartImage3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.picPartImage1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.picPartImage2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(872, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(200, 472)
        Me.TableLayoutPanel1.TabIndex = 22
        '
        'picPartImage3
        '
        Me.picPartImage3.BackColor = System.Drawing.Color.White
        Me.picPartImage3.BackgroundImage = CType(resources.GetObject("picPartImage3.BackgroundImage"), System.Drawing.Image)
        Me.picPartImage3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picPartImage3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPartImage3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picPartImage3.Location = New System.Drawing.Point(3, 317)
        Me.picPartImage3.Name = "picPartImage3"
        Me.picPartImage3.Size = New System.Drawing.Size(194, 152)
        Me.picPartImage3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPartImage3.TabIndex = 477
        Me.picPartImage3.TabStop = False
        Me.picPartImage3.Tag = "3"
        Me.ToolTip1.SetToolTip(Me.picPartImage3, "편집은 마우스 오른쪽 버튼 클릭")
        '
        'picPartImage1
        '
        Me.picPartImage1.BackColor = System.Drawing.Color.White
        Me.picPartImage1.BackgroundImage = CType(resources.GetObject("picPartImage1.BackgroundImage"), System.Drawing.Image)
        Me.picPartImage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picPartImage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPartImage1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picPartImage1.Location = New System.Drawing.Point(3, 3)
        Me.picPartImage1.Name = "picPartImage1"
        Me.picPartImage1.Size = New System.Drawing.Size(194, 151)
        Me.picPartImage1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPartImage1.TabIndex = 471
        Me.picPartImage1.TabStop = False
        Me.picPartImage1.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.picPartImage1, "편집은 마우스 오른쪽 버튼 클릭")
        '
        'picPartImage2
        '
        Me.picPartImage2.BackColor = System.Drawing.Color.White
        Me.picPartImage2.BackgroundImage = CType(resources.GetObject("picPartImage2.BackgroundImage"), System.Drawing.Image)
        Me.picPartImage2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picPartImage2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPartImage2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picPartImage2.Location = New System.Drawing.Point(3, 160)
        Me.picPartImage2.Name = "picPartImage2"
        Me.picPartImage2.Size = New System.Drawing.Size(194, 151)
        Me.picPartImage2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPartImage2.TabIndex = 474
        Me.picPartImage2.TabStop = False
        Me.picPartImage2.Tag = "2"
        Me.ToolTip1.SetToolTip(Me.picPartImage2, "편집은 마우스 오른쪽 버튼 클릭")
        '
        'BackgroundWorker1
        '
        '
        'Timer2
        '
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPicShow, Me.ToolStripMenuItem1, Me.mnuPicPasta, Me.mnuPicReg, Me.mnuPicDelete})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(123, 98)
        '
        'mnuPicShow
        '
        Me.mnuPicShow.Name = "mnuPicShow"
        Me.mnuPicShow.Size = New System.Drawing.Size(122, 22)
        Me.mnuPicShow.Text = "확대보기"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(119, 6)
        '
        'mnuPicPasta
        '
        Me.mnuPicPasta.Name = "mnuPicPasta"
        Me.mnuPicPasta.Size = New System.Drawing.Size(122, 22)
        Me.mnuPicPasta.Text = "붙여넣기"
        '
        'mnuPicReg
        '
        Me.mnuPicReg.Name = "mnuPicReg"
        Me.mnuPicReg.Size = New System.Drawing.Size(122, 22)
        Me.mnuPicReg.Text = "등록"
        '
        'mnuPicDelete
        '
        Me.mnuPicDelete.Name = "mnuPicDelete"
        Me.mnuPicDelete.Size = New System.Drawing.Size(122, 22)
        Me.mnuPicDelete.Text = "삭제"
        '
        'frmGoodsSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1088, 560)
        Me.Controls.Add(Me.pnlList)
        Me.Controls.Add(Me.pnlSearch)
        Me.Controls.Add(Me.chkAutoCall)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.KeyPreview = True
        Me.Name = "frmGoodsSearch"
        Me.Text = "상품 찾기"
        Me.Controls.SetChildIndex(Me.chkAutoCall, 0)
        Me.Controls.SetChildIndex(Me.pnlSearch, 0)
        Me.Controls.SetChildIndex(Me.pnlList, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        CType(Me.dgvGoods, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.pnlList.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.picPartImage3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPartImage1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPartImage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvGoods As Quariza.VistaGrid
    Public WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents btnInit As Quariza.PriviNixButtonTop
    Friend WithEvents chkProcessTF As System.Windows.Forms.CheckBox
    Public WithEvents txtKeywordSynonym As Quariza.VistaBox
    Public WithEvents txtKeywordExept As Quariza.VistaBox
    Friend WithEvents txtCompanyKeyword As Quariza.VistaBox
    Public WithEvents txtKeyword As Quariza.VistaBox
    Public WithEvents txtKeyword2 As Quariza.VistaBox
    Friend WithEvents chkAutoCall As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cboGoodsGroupIdx As Quariza.VistaCombo
    Friend WithEvents cboGroupDiv As Quariza.VistaCombo
    Public WithEvents btnExcel As Quariza.PriviNixButtonTop
    Friend WithEvents pnlList As System.Windows.Forms.Panel
    Friend WithEvents btnSplitter As System.Windows.Forms.Label
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents picPartImage1 As System.Windows.Forms.PictureBox
    Friend WithEvents picPartImage2 As System.Windows.Forms.PictureBox
    Friend WithEvents picPartImage3 As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuPicShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPicPasta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPicReg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPicDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents SelectTF As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents GoodsCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsCompany As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsStd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Explain3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceShow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceShowNon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsInfo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrderDDay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrderDTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LastDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PointOrderTF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceKind As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxDiv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CloseColor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Image1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Image2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Image3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EditDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnOption As Quariza.PriviNixButtonTop
    Friend WithEvents btnSearch As Quariza.PriviNixButtonTop

End Class
