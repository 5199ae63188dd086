<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMoneyInput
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
    '수정하려면 Windows 양식 디자이너를 사용하십시오.  
    '코드 편집기에서는 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMoneyInput))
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
        Me.dgvDetail = New Quariza.VistaGrid()
        Me.chrDoDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrDoDivText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrGoodsName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrGoodsStd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrUnitText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrGoodsInfo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrBidGoodsName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrBidGoodsStd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrBidUnitText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrBidGoodsInfo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrGoodsCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrGoodsPriceShow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrGoodsPriceShowNon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrGoodsPriceNon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrGoodsTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrGoodsPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrPayPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrDetailMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrCompanyNickName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrGoodsCompany = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrModifyText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrSchoolNickName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrDocDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrObtainMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrNotDiscountTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrGoodsIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrMemberIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrDateIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrDoIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrDoCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtpDate = New Quariza.PriviNixDateTermPicker()
        Me.pnlOptionDetail2 = New System.Windows.Forms.Panel()
        Me.pnlShow = New System.Windows.Forms.Panel()
        Me.chkShowInput = New System.Windows.Forms.CheckBox()
        Me.chkShowPayOut = New System.Windows.Forms.CheckBox()
        Me.chkShowObtainTF = New System.Windows.Forms.CheckBox()
        Me.chkShowPrePrice = New System.Windows.Forms.CheckBox()
        Me.chkShowTaxTF = New System.Windows.Forms.CheckBox()
        Me.chkShowPayIn = New System.Windows.Forms.CheckBox()
        Me.chkShowOutput = New System.Windows.Forms.CheckBox()
        Me.rdoReqTaxDivTF = New System.Windows.Forms.Panel()
        Me.rdoReqTaxDivTF_FALSE = New System.Windows.Forms.RadioButton()
        Me.rdoReqTaxDivTF_TRUE = New System.Windows.Forms.RadioButton()
        Me.chkShowZeroPrice = New System.Windows.Forms.CheckBox()
        Me.chkShowZeroCount = New System.Windows.Forms.CheckBox()
        Me.chkReqDocType_CSum = New System.Windows.Forms.CheckBox()
        Me.rdoReqDocType = New System.Windows.Forms.Panel()
        Me.rdoReqDocType_A = New System.Windows.Forms.RadioButton()
        Me.rdoReqDocType_C = New System.Windows.Forms.RadioButton()
        Me.rdoReqDocType_B = New System.Windows.Forms.RadioButton()
        Me.rdoGoodsDiv = New System.Windows.Forms.Panel()
        Me.rdoGoodsDiv_A = New System.Windows.Forms.RadioButton()
        Me.rdoGoodsDiv_B = New System.Windows.Forms.RadioButton()
        Me.btnOption2 = New System.Windows.Forms.Button()
        Me.lvDetailDay = New Quariza.VistaList()
        Me.ch2DoDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ch2GoodsCount = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ch2GoodsPrice = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ch2GoodsTax = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ch2GoodsPriceSum = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ch2PricePay = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ch2Total = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pnlStatus.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.pnTopButton.SuspendLayout()
        Me.pnlContents.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOptionDetail2.SuspendLayout()
        Me.pnlShow.SuspendLayout()
        Me.rdoReqTaxDivTF.SuspendLayout()
        Me.rdoReqDocType.SuspendLayout()
        Me.rdoGoodsDiv.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.btnOption2)
        Me.pnlSearch.Controls.Add(Me.dtpDate)
        Me.pnlSearch.Controls.SetChildIndex(Me.txtKeyword, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.dtpDate, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnOption2, 0)
        '
        'txtKeyword
        '
        Me.txtKeyword.Visible = False
        '
        'pnlContents
        '
        Me.pnlContents.Controls.Add(Me.dgvDetail)
        Me.pnlContents.Controls.Add(Me.lvDetailDay)
        '
        'btnParentClose
        '
        Me.btnParentClose.Location = New System.Drawing.Point(272, 8)
        '
        'btnParentPrint
        '
        Me.btnParentPrint.Location = New System.Drawing.Point(96, 8)
        '
        'btnParentExcel
        '
        Me.btnParentExcel.Location = New System.Drawing.Point(184, 8)
        '
        'btnParentInit
        '
        Me.btnParentInit.Location = New System.Drawing.Point(696, 0)
        Me.btnParentInit.Visible = False
        '
        'btnParentDelete
        '
        Me.btnParentDelete.Location = New System.Drawing.Point(872, 0)
        Me.btnParentDelete.Visible = False
        '
        'btnParentSave
        '
        Me.btnParentSave.Location = New System.Drawing.Point(784, 0)
        Me.btnParentSave.Visible = False
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.Visible = False
        '
        'dgvDetail
        '
        Me.dgvDetail.AllowUserToAddRows = False
        Me.dgvDetail.AllowUserToDeleteRows = False
        Me.dgvDetail.AllowUserToOrderColumns = True
        Me.dgvDetail.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgvDetail.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDetail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvDetail.BackgroundColor = System.Drawing.Color.White
        Me.dgvDetail.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvDetail.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDetail.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDetail.ColumnHeadersHeight = 24
        Me.dgvDetail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDetail.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.chrDoDate, Me.chrDoDivText, Me.chrGoodsName, Me.chrGoodsStd, Me.chrUnitText, Me.chrGoodsInfo, Me.chrBidGoodsName, Me.chrBidGoodsStd, Me.chrBidUnitText, Me.chrBidGoodsInfo, Me.chrGoodsCount, Me.chrGoodsPriceShow, Me.chrGoodsPriceShowNon, Me.chrGoodsPriceNon, Me.chrGoodsTax, Me.chrGoodsPrice, Me.chrPayPrice, Me.chrTotal, Me.chrDetailMemo, Me.chrCompanyNickName, Me.chrGoodsCompany, Me.chrModifyText, Me.chrSchoolNickName, Me.chrDocDate, Me.chrObtainMemo, Me.chrNotDiscountTF, Me.chrGoodsIdx, Me.chrMemberIdx, Me.chrDateIdx, Me.chrDoIdx, Me.chrDoCode})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDetail.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDetail.fnCurrentListItemKey = ""
        Me.dgvDetail.fnDataUpdateTF = False
        Me.dgvDetail.fnFullRowSelectTF = True
        Me.dgvDetail.fnSelectedIndex = -1
        Me.dgvDetail.fnSetColumnSizeSaveTF = True
        Me.dgvDetail.fnSetColumnSizeSaveXMLTF = False
        Me.dgvDetail.fnSetEnterToTabTF = False
        Me.dgvDetail.fnSetHearderCombineTF = False
        Me.dgvDetail.fnSetShowRowNumber = False
        Me.dgvDetail.fnUseFilterTF = True
        Me.dgvDetail.fnUseFinderTF = True
        Me.dgvDetail.fnUseHideTF = False
        Me.dgvDetail.fnUseTopRowTF = False
        Me.dgvDetail.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvDetail.Location = New System.Drawing.Point(0, 0)
        Me.dgvDetail.Name = "dgvDetail"
        Me.dgvDetail.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDetail.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvDetail.RowHeadersVisible = False
        Me.dgvDetail.RowHeadersWidth = 32
        Me.dgvDetail.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvDetail.RowTemplate.Height = 23
        Me.dgvDetail.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvDetail.ShowCellErrors = False
        Me.dgvDetail.ShowEditingIcon = False
        Me.dgvDetail.ShowRowErrors = False
        Me.dgvDetail.Size = New System.Drawing.Size(1240, 536)
        Me.dgvDetail.TabIndex = 383
        '
        'chrDoDate
        '
        Me.chrDoDate.DataPropertyName = "DoDate"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.chrDoDate.DefaultCellStyle = DataGridViewCellStyle5
        Me.chrDoDate.Frozen = True
        Me.chrDoDate.HeaderText = "일자"
        Me.chrDoDate.Name = "chrDoDate"
        Me.chrDoDate.ReadOnly = True
        Me.chrDoDate.Width = 60
        '
        'chrDoDivText
        '
        Me.chrDoDivText.DataPropertyName = "DoDivText"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.chrDoDivText.DefaultCellStyle = DataGridViewCellStyle6
        Me.chrDoDivText.Frozen = True
        Me.chrDoDivText.HeaderText = "구분"
        Me.chrDoDivText.Name = "chrDoDivText"
        Me.chrDoDivText.ReadOnly = True
        Me.chrDoDivText.Width = 50
        '
        'chrGoodsName
        '
        Me.chrGoodsName.DataPropertyName = "GoodsName"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.chrGoodsName.DefaultCellStyle = DataGridViewCellStyle7
        Me.chrGoodsName.Frozen = True
        Me.chrGoodsName.HeaderText = "상품명"
        Me.chrGoodsName.Name = "chrGoodsName"
        Me.chrGoodsName.ReadOnly = True
        Me.chrGoodsName.Width = 60
        '
        'chrGoodsStd
        '
        Me.chrGoodsStd.DataPropertyName = "GoodsStd"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.chrGoodsStd.DefaultCellStyle = DataGridViewCellStyle8
        Me.chrGoodsStd.Frozen = True
        Me.chrGoodsStd.HeaderText = "규격"
        Me.chrGoodsStd.Name = "chrGoodsStd"
        Me.chrGoodsStd.ReadOnly = True
        Me.chrGoodsStd.Width = 80
        '
        'chrUnitText
        '
        Me.chrUnitText.DataPropertyName = "UnitText"
        Me.chrUnitText.HeaderText = "단위"
        Me.chrUnitText.Name = "chrUnitText"
        Me.chrUnitText.ReadOnly = True
        Me.chrUnitText.Width = 40
        '
        'chrGoodsInfo
        '
        Me.chrGoodsInfo.DataPropertyName = "GoodsInfo"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.chrGoodsInfo.DefaultCellStyle = DataGridViewCellStyle9
        Me.chrGoodsInfo.HeaderText = "적요"
        Me.chrGoodsInfo.Name = "chrGoodsInfo"
        Me.chrGoodsInfo.ReadOnly = True
        '
        'chrBidGoodsName
        '
        Me.chrBidGoodsName.DataPropertyName = "BidGoodsName"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.chrBidGoodsName.DefaultCellStyle = DataGridViewCellStyle10
        Me.chrBidGoodsName.HeaderText = "학교식품명"
        Me.chrBidGoodsName.Name = "chrBidGoodsName"
        Me.chrBidGoodsName.ReadOnly = True
        Me.chrBidGoodsName.Visible = False
        '
        'chrBidGoodsStd
        '
        Me.chrBidGoodsStd.DataPropertyName = "BidGoodsStd"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.chrBidGoodsStd.DefaultCellStyle = DataGridViewCellStyle11
        Me.chrBidGoodsStd.HeaderText = "학교규격"
        Me.chrBidGoodsStd.Name = "chrBidGoodsStd"
        Me.chrBidGoodsStd.ReadOnly = True
        Me.chrBidGoodsStd.Visible = False
        Me.chrBidGoodsStd.Width = 80
        '
        'chrBidUnitText
        '
        Me.chrBidUnitText.DataPropertyName = "BidUnitText"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.chrBidUnitText.DefaultCellStyle = DataGridViewCellStyle12
        Me.chrBidUnitText.HeaderText = "학교단위"
        Me.chrBidUnitText.Name = "chrBidUnitText"
        Me.chrBidUnitText.ReadOnly = True
        Me.chrBidUnitText.Visible = False
        Me.chrBidUnitText.Width = 60
        '
        'chrBidGoodsInfo
        '
        Me.chrBidGoodsInfo.DataPropertyName = "BidGoodsInfo"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.chrBidGoodsInfo.DefaultCellStyle = DataGridViewCellStyle13
        Me.chrBidGoodsInfo.HeaderText = "학교식품설명"
        Me.chrBidGoodsInfo.Name = "chrBidGoodsInfo"
        Me.chrBidGoodsInfo.ReadOnly = True
        Me.chrBidGoodsInfo.Visible = False
        Me.chrBidGoodsInfo.Width = 80
        '
        'chrGoodsCount
        '
        Me.chrGoodsCount.DataPropertyName = "GoodsCount"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chrGoodsCount.DefaultCellStyle = DataGridViewCellStyle14
        Me.chrGoodsCount.HeaderText = "수량"
        Me.chrGoodsCount.Name = "chrGoodsCount"
        Me.chrGoodsCount.ReadOnly = True
        Me.chrGoodsCount.Width = 60
        '
        'chrGoodsPriceShow
        '
        Me.chrGoodsPriceShow.DataPropertyName = "GoodsPriceShow"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chrGoodsPriceShow.DefaultCellStyle = DataGridViewCellStyle15
        Me.chrGoodsPriceShow.HeaderText = "단가"
        Me.chrGoodsPriceShow.Name = "chrGoodsPriceShow"
        Me.chrGoodsPriceShow.ReadOnly = True
        Me.chrGoodsPriceShow.Width = 60
        '
        'chrGoodsPriceShowNon
        '
        Me.chrGoodsPriceShowNon.DataPropertyName = "GoodsPriceShowNon"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chrGoodsPriceShowNon.DefaultCellStyle = DataGridViewCellStyle16
        Me.chrGoodsPriceShowNon.HeaderText = "미포함단가"
        Me.chrGoodsPriceShowNon.Name = "chrGoodsPriceShowNon"
        Me.chrGoodsPriceShowNon.ReadOnly = True
        Me.chrGoodsPriceShowNon.Width = 80
        '
        'chrGoodsPriceNon
        '
        Me.chrGoodsPriceNon.DataPropertyName = "GoodsPriceNon"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chrGoodsPriceNon.DefaultCellStyle = DataGridViewCellStyle17
        Me.chrGoodsPriceNon.HeaderText = "공급금액"
        Me.chrGoodsPriceNon.Name = "chrGoodsPriceNon"
        Me.chrGoodsPriceNon.ReadOnly = True
        Me.chrGoodsPriceNon.Width = 60
        '
        'chrGoodsTax
        '
        Me.chrGoodsTax.DataPropertyName = "GoodsTax"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chrGoodsTax.DefaultCellStyle = DataGridViewCellStyle18
        Me.chrGoodsTax.HeaderText = "부가세"
        Me.chrGoodsTax.Name = "chrGoodsTax"
        Me.chrGoodsTax.ReadOnly = True
        Me.chrGoodsTax.Width = 80
        '
        'chrGoodsPrice
        '
        Me.chrGoodsPrice.DataPropertyName = "GoodsPrice"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle19.Format = "N0"
        DataGridViewCellStyle19.NullValue = Nothing
        Me.chrGoodsPrice.DefaultCellStyle = DataGridViewCellStyle19
        Me.chrGoodsPrice.HeaderText = "합계금액"
        Me.chrGoodsPrice.Name = "chrGoodsPrice"
        Me.chrGoodsPrice.ReadOnly = True
        Me.chrGoodsPrice.Width = 80
        '
        'chrPayPrice
        '
        Me.chrPayPrice.DataPropertyName = "PayPrice"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chrPayPrice.DefaultCellStyle = DataGridViewCellStyle20
        Me.chrPayPrice.HeaderText = "결제금액"
        Me.chrPayPrice.Name = "chrPayPrice"
        Me.chrPayPrice.ReadOnly = True
        Me.chrPayPrice.Width = 80
        '
        'chrTotal
        '
        Me.chrTotal.DataPropertyName = "Total"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chrTotal.DefaultCellStyle = DataGridViewCellStyle21
        Me.chrTotal.HeaderText = "잔액"
        Me.chrTotal.Name = "chrTotal"
        Me.chrTotal.ReadOnly = True
        Me.chrTotal.Width = 80
        '
        'chrDetailMemo
        '
        Me.chrDetailMemo.DataPropertyName = "DetailMemo"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.chrDetailMemo.DefaultCellStyle = DataGridViewCellStyle22
        Me.chrDetailMemo.HeaderText = "비고"
        Me.chrDetailMemo.Name = "chrDetailMemo"
        Me.chrDetailMemo.ReadOnly = True
        '
        'chrCompanyNickName
        '
        Me.chrCompanyNickName.DataPropertyName = "CompanyNickName"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.chrCompanyNickName.DefaultCellStyle = DataGridViewCellStyle23
        Me.chrCompanyNickName.HeaderText = "매입처"
        Me.chrCompanyNickName.Name = "chrCompanyNickName"
        Me.chrCompanyNickName.ReadOnly = True
        Me.chrCompanyNickName.Width = 80
        '
        'chrGoodsCompany
        '
        Me.chrGoodsCompany.DataPropertyName = "GoodsCompany"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.chrGoodsCompany.DefaultCellStyle = DataGridViewCellStyle24
        Me.chrGoodsCompany.HeaderText = "제조사"
        Me.chrGoodsCompany.Name = "chrGoodsCompany"
        Me.chrGoodsCompany.ReadOnly = True
        Me.chrGoodsCompany.Width = 60
        '
        'chrModifyText
        '
        Me.chrModifyText.DataPropertyName = "ModifyText"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.chrModifyText.DefaultCellStyle = DataGridViewCellStyle25
        Me.chrModifyText.HeaderText = "변동사항"
        Me.chrModifyText.Name = "chrModifyText"
        Me.chrModifyText.ReadOnly = True
        Me.chrModifyText.Width = 60
        '
        'chrSchoolNickName
        '
        Me.chrSchoolNickName.DataPropertyName = "SchoolNickName"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.chrSchoolNickName.DefaultCellStyle = DataGridViewCellStyle26
        Me.chrSchoolNickName.HeaderText = "학교"
        Me.chrSchoolNickName.Name = "chrSchoolNickName"
        Me.chrSchoolNickName.ReadOnly = True
        '
        'chrDocDate
        '
        Me.chrDocDate.DataPropertyName = "DocDate"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.chrDocDate.DefaultCellStyle = DataGridViewCellStyle27
        Me.chrDocDate.HeaderText = "chrDocDate"
        Me.chrDocDate.Name = "chrDocDate"
        Me.chrDocDate.ReadOnly = True
        Me.chrDocDate.Visible = False
        '
        'chrObtainMemo
        '
        Me.chrObtainMemo.DataPropertyName = "ObtainMemo"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.chrObtainMemo.DefaultCellStyle = DataGridViewCellStyle28
        Me.chrObtainMemo.HeaderText = "chrObtainMemo"
        Me.chrObtainMemo.Name = "chrObtainMemo"
        Me.chrObtainMemo.Visible = False
        '
        'chrNotDiscountTF
        '
        Me.chrNotDiscountTF.DataPropertyName = "NotDiscountTF"
        Me.chrNotDiscountTF.HeaderText = "할인제외"
        Me.chrNotDiscountTF.Name = "chrNotDiscountTF"
        Me.chrNotDiscountTF.ReadOnly = True
        Me.chrNotDiscountTF.Width = 60
        '
        'chrGoodsIdx
        '
        Me.chrGoodsIdx.DataPropertyName = "GoodsIdx"
        Me.chrGoodsIdx.HeaderText = "chrGoodsIdx"
        Me.chrGoodsIdx.Name = "chrGoodsIdx"
        Me.chrGoodsIdx.Visible = False
        '
        'chrMemberIdx
        '
        Me.chrMemberIdx.DataPropertyName = "MemberIdx"
        Me.chrMemberIdx.HeaderText = "chrMemberIdx"
        Me.chrMemberIdx.Name = "chrMemberIdx"
        Me.chrMemberIdx.Visible = False
        '
        'chrDateIdx
        '
        Me.chrDateIdx.DataPropertyName = "DateIdx"
        Me.chrDateIdx.HeaderText = "chrDateIdx"
        Me.chrDateIdx.Name = "chrDateIdx"
        Me.chrDateIdx.Visible = False
        '
        'chrDoIdx
        '
        Me.chrDoIdx.DataPropertyName = "DoIdx"
        Me.chrDoIdx.HeaderText = "chrDoIdx"
        Me.chrDoIdx.Name = "chrDoIdx"
        Me.chrDoIdx.Visible = False
        '
        'chrDoCode
        '
        Me.chrDoCode.DataPropertyName = "DoCode"
        Me.chrDoCode.HeaderText = "chrDoCode"
        Me.chrDoCode.Name = "chrDoCode"
        Me.chrDoCode.Visible = False
        '
        'dtpDate
        '
        Me.dtpDate.BackColor = System.Drawing.Color.Transparent
        Me.dtpDate.fnSetCalendarEnentEnabled = False
        Me.dtpDate.fnSetCustomFormat = "yyyy-MM-dd"
        Me.dtpDate.fnSetCustomFormatUseTF = False
        Me.dtpDate.fnSetEnterToTabTF = False
        Me.dtpDate.fnSetMaxTerm = 36
        Me.dtpDate.fnSetPreNextTerm = Quariza.PriviNixDateTermPicker.PreNextTermDiv.YEAR
        Me.dtpDate.fnSetViewDefaultTerm = True
        Me.dtpDate.fnSetViewTermEnabled = True
        Me.dtpDate.Location = New System.Drawing.Point(8, 10)
        Me.dtpDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(240, 21)
        Me.dtpDate.TabIndex = 476
        '
        'pnlOptionDetail2
        '
        Me.pnlOptionDetail2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlOptionDetail2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOptionDetail2.Controls.Add(Me.pnlShow)
        Me.pnlOptionDetail2.Controls.Add(Me.rdoReqTaxDivTF)
        Me.pnlOptionDetail2.Controls.Add(Me.chkShowZeroPrice)
        Me.pnlOptionDetail2.Controls.Add(Me.chkShowZeroCount)
        Me.pnlOptionDetail2.Controls.Add(Me.chkReqDocType_CSum)
        Me.pnlOptionDetail2.Controls.Add(Me.rdoReqDocType)
        Me.pnlOptionDetail2.Controls.Add(Me.rdoGoodsDiv)
        Me.pnlOptionDetail2.Location = New System.Drawing.Point(936, 80)
        Me.pnlOptionDetail2.Name = "pnlOptionDetail2"
        Me.pnlOptionDetail2.Size = New System.Drawing.Size(312, 152)
        Me.pnlOptionDetail2.TabIndex = 477
        Me.pnlOptionDetail2.Visible = False
        '
        'pnlShow
        '
        Me.pnlShow.Controls.Add(Me.chkShowInput)
        Me.pnlShow.Controls.Add(Me.chkShowPayOut)
        Me.pnlShow.Controls.Add(Me.chkShowObtainTF)
        Me.pnlShow.Controls.Add(Me.chkShowPrePrice)
        Me.pnlShow.Controls.Add(Me.chkShowTaxTF)
        Me.pnlShow.Controls.Add(Me.chkShowPayIn)
        Me.pnlShow.Controls.Add(Me.chkShowOutput)
        Me.pnlShow.Location = New System.Drawing.Point(8, 32)
        Me.pnlShow.Name = "pnlShow"
        Me.pnlShow.Size = New System.Drawing.Size(272, 48)
        Me.pnlShow.TabIndex = 438
        '
        'chkShowInput
        '
        Me.chkShowInput.BackColor = System.Drawing.Color.Transparent
        Me.chkShowInput.Checked = True
        Me.chkShowInput.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowInput.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkShowInput.Location = New System.Drawing.Point(0, 0)
        Me.chkShowInput.Name = "chkShowInput"
        Me.chkShowInput.Size = New System.Drawing.Size(48, 21)
        Me.chkShowInput.TabIndex = 434
        Me.chkShowInput.Text = "입고"
        Me.chkShowInput.UseVisualStyleBackColor = False
        '
        'chkShowPayOut
        '
        Me.chkShowPayOut.BackColor = System.Drawing.Color.Transparent
        Me.chkShowPayOut.Checked = True
        Me.chkShowPayOut.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowPayOut.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkShowPayOut.Location = New System.Drawing.Point(168, 0)
        Me.chkShowPayOut.Name = "chkShowPayOut"
        Me.chkShowPayOut.Size = New System.Drawing.Size(48, 21)
        Me.chkShowPayOut.TabIndex = 431
        Me.chkShowPayOut.Text = "출금"
        Me.chkShowPayOut.UseVisualStyleBackColor = False
        '
        'chkShowObtainTF
        '
        Me.chkShowObtainTF.BackColor = System.Drawing.Color.Transparent
        Me.chkShowObtainTF.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkShowObtainTF.Location = New System.Drawing.Point(0, 24)
        Me.chkShowObtainTF.Name = "chkShowObtainTF"
        Me.chkShowObtainTF.Size = New System.Drawing.Size(64, 21)
        Me.chkShowObtainTF.TabIndex = 431
        Me.chkShowObtainTF.Text = "미출고"
        Me.chkShowObtainTF.UseVisualStyleBackColor = False
        '
        'chkShowPrePrice
        '
        Me.chkShowPrePrice.BackColor = System.Drawing.Color.Transparent
        Me.chkShowPrePrice.Checked = True
        Me.chkShowPrePrice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowPrePrice.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkShowPrePrice.Location = New System.Drawing.Point(128, 24)
        Me.chkShowPrePrice.Name = "chkShowPrePrice"
        Me.chkShowPrePrice.Size = New System.Drawing.Size(64, 21)
        Me.chkShowPrePrice.TabIndex = 431
        Me.chkShowPrePrice.Text = "이월"
        Me.chkShowPrePrice.UseVisualStyleBackColor = False
        '
        'chkShowTaxTF
        '
        Me.chkShowTaxTF.BackColor = System.Drawing.Color.Transparent
        Me.chkShowTaxTF.Checked = True
        Me.chkShowTaxTF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowTaxTF.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkShowTaxTF.Location = New System.Drawing.Point(64, 24)
        Me.chkShowTaxTF.Name = "chkShowTaxTF"
        Me.chkShowTaxTF.Size = New System.Drawing.Size(64, 21)
        Me.chkShowTaxTF.TabIndex = 431
        Me.chkShowTaxTF.Text = "계산서"
        Me.chkShowTaxTF.UseVisualStyleBackColor = False
        '
        'chkShowPayIn
        '
        Me.chkShowPayIn.BackColor = System.Drawing.Color.Transparent
        Me.chkShowPayIn.Checked = True
        Me.chkShowPayIn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowPayIn.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkShowPayIn.Location = New System.Drawing.Point(112, 0)
        Me.chkShowPayIn.Name = "chkShowPayIn"
        Me.chkShowPayIn.Size = New System.Drawing.Size(48, 21)
        Me.chkShowPayIn.TabIndex = 432
        Me.chkShowPayIn.Text = "입금"
        Me.chkShowPayIn.UseVisualStyleBackColor = False
        '
        'chkShowOutput
        '
        Me.chkShowOutput.BackColor = System.Drawing.Color.Transparent
        Me.chkShowOutput.Checked = True
        Me.chkShowOutput.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowOutput.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkShowOutput.Location = New System.Drawing.Point(56, 0)
        Me.chkShowOutput.Name = "chkShowOutput"
        Me.chkShowOutput.Size = New System.Drawing.Size(48, 21)
        Me.chkShowOutput.TabIndex = 433
        Me.chkShowOutput.Text = "출고"
        Me.chkShowOutput.UseVisualStyleBackColor = False
        '
        'rdoReqTaxDivTF
        '
        Me.rdoReqTaxDivTF.BackColor = System.Drawing.Color.Transparent
        Me.rdoReqTaxDivTF.Controls.Add(Me.rdoReqTaxDivTF_FALSE)
        Me.rdoReqTaxDivTF.Controls.Add(Me.rdoReqTaxDivTF_TRUE)
        Me.rdoReqTaxDivTF.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.rdoReqTaxDivTF.Location = New System.Drawing.Point(192, 72)
        Me.rdoReqTaxDivTF.Name = "rdoReqTaxDivTF"
        Me.rdoReqTaxDivTF.Size = New System.Drawing.Size(168, 21)
        Me.rdoReqTaxDivTF.TabIndex = 437
        Me.rdoReqTaxDivTF.Visible = False
        '
        'rdoReqTaxDivTF_FALSE
        '
        Me.rdoReqTaxDivTF_FALSE.BackColor = System.Drawing.Color.Transparent
        Me.rdoReqTaxDivTF_FALSE.Checked = True
        Me.rdoReqTaxDivTF_FALSE.Location = New System.Drawing.Point(0, 0)
        Me.rdoReqTaxDivTF_FALSE.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoReqTaxDivTF_FALSE.Name = "rdoReqTaxDivTF_FALSE"
        Me.rdoReqTaxDivTF_FALSE.Size = New System.Drawing.Size(72, 21)
        Me.rdoReqTaxDivTF_FALSE.TabIndex = 0
        Me.rdoReqTaxDivTF_FALSE.TabStop = True
        Me.rdoReqTaxDivTF_FALSE.Text = "과세통합"
        Me.rdoReqTaxDivTF_FALSE.UseVisualStyleBackColor = False
        '
        'rdoReqTaxDivTF_TRUE
        '
        Me.rdoReqTaxDivTF_TRUE.BackColor = System.Drawing.Color.Transparent
        Me.rdoReqTaxDivTF_TRUE.Location = New System.Drawing.Point(72, 0)
        Me.rdoReqTaxDivTF_TRUE.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoReqTaxDivTF_TRUE.Name = "rdoReqTaxDivTF_TRUE"
        Me.rdoReqTaxDivTF_TRUE.Size = New System.Drawing.Size(80, 21)
        Me.rdoReqTaxDivTF_TRUE.TabIndex = 1
        Me.rdoReqTaxDivTF_TRUE.Text = "과세분리"
        Me.rdoReqTaxDivTF_TRUE.UseVisualStyleBackColor = False
        '
        'chkShowZeroPrice
        '
        Me.chkShowZeroPrice.BackColor = System.Drawing.Color.Transparent
        Me.chkShowZeroPrice.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkShowZeroPrice.ForeColor = System.Drawing.Color.Black
        Me.chkShowZeroPrice.Location = New System.Drawing.Point(96, 112)
        Me.chkShowZeroPrice.Name = "chkShowZeroPrice"
        Me.chkShowZeroPrice.Size = New System.Drawing.Size(88, 21)
        Me.chkShowZeroPrice.TabIndex = 482
        Me.chkShowZeroPrice.Text = "단가0포함"
        Me.chkShowZeroPrice.UseVisualStyleBackColor = False
        '
        'chkShowZeroCount
        '
        Me.chkShowZeroCount.BackColor = System.Drawing.Color.Transparent
        Me.chkShowZeroCount.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkShowZeroCount.ForeColor = System.Drawing.Color.Black
        Me.chkShowZeroCount.Location = New System.Drawing.Point(8, 112)
        Me.chkShowZeroCount.Name = "chkShowZeroCount"
        Me.chkShowZeroCount.Size = New System.Drawing.Size(88, 21)
        Me.chkShowZeroCount.TabIndex = 483
        Me.chkShowZeroCount.Text = "수량0포함"
        Me.chkShowZeroCount.UseVisualStyleBackColor = False
        '
        'chkReqDocType_CSum
        '
        Me.chkReqDocType_CSum.BackColor = System.Drawing.Color.Transparent
        Me.chkReqDocType_CSum.Checked = True
        Me.chkReqDocType_CSum.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReqDocType_CSum.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkReqDocType_CSum.Location = New System.Drawing.Point(224, 8)
        Me.chkReqDocType_CSum.Name = "chkReqDocType_CSum"
        Me.chkReqDocType_CSum.Size = New System.Drawing.Size(88, 21)
        Me.chkReqDocType_CSum.TabIndex = 436
        Me.chkReqDocType_CSum.Text = "일별합계"
        Me.chkReqDocType_CSum.UseVisualStyleBackColor = False
        '
        'rdoReqDocType
        '
        Me.rdoReqDocType.BackColor = System.Drawing.Color.Transparent
        Me.rdoReqDocType.Controls.Add(Me.rdoReqDocType_A)
        Me.rdoReqDocType.Controls.Add(Me.rdoReqDocType_C)
        Me.rdoReqDocType.Controls.Add(Me.rdoReqDocType_B)
        Me.rdoReqDocType.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.rdoReqDocType.Location = New System.Drawing.Point(8, 8)
        Me.rdoReqDocType.Name = "rdoReqDocType"
        Me.rdoReqDocType.Size = New System.Drawing.Size(216, 21)
        Me.rdoReqDocType.TabIndex = 435
        '
        'rdoReqDocType_A
        '
        Me.rdoReqDocType_A.BackColor = System.Drawing.Color.Transparent
        Me.rdoReqDocType_A.Location = New System.Drawing.Point(0, 0)
        Me.rdoReqDocType_A.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoReqDocType_A.Name = "rdoReqDocType_A"
        Me.rdoReqDocType_A.Size = New System.Drawing.Size(72, 21)
        Me.rdoReqDocType_A.TabIndex = 0
        Me.rdoReqDocType_A.Text = "일통합"
        Me.rdoReqDocType_A.UseVisualStyleBackColor = False
        '
        'rdoReqDocType_C
        '
        Me.rdoReqDocType_C.BackColor = System.Drawing.Color.Transparent
        Me.rdoReqDocType_C.Checked = True
        Me.rdoReqDocType_C.Location = New System.Drawing.Point(72, 0)
        Me.rdoReqDocType_C.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoReqDocType_C.Name = "rdoReqDocType_C"
        Me.rdoReqDocType_C.Size = New System.Drawing.Size(56, 21)
        Me.rdoReqDocType_C.TabIndex = 2
        Me.rdoReqDocType_C.TabStop = True
        Me.rdoReqDocType_C.Text = "분리"
        Me.rdoReqDocType_C.UseVisualStyleBackColor = False
        '
        'rdoReqDocType_B
        '
        Me.rdoReqDocType_B.BackColor = System.Drawing.Color.Transparent
        Me.rdoReqDocType_B.Location = New System.Drawing.Point(128, 0)
        Me.rdoReqDocType_B.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoReqDocType_B.Name = "rdoReqDocType_B"
        Me.rdoReqDocType_B.Size = New System.Drawing.Size(80, 21)
        Me.rdoReqDocType_B.TabIndex = 1
        Me.rdoReqDocType_B.Text = "상품통합"
        Me.rdoReqDocType_B.UseVisualStyleBackColor = False
        Me.rdoReqDocType_B.Visible = False
        '
        'rdoGoodsDiv
        '
        Me.rdoGoodsDiv.BackColor = System.Drawing.Color.Transparent
        Me.rdoGoodsDiv.Controls.Add(Me.rdoGoodsDiv_A)
        Me.rdoGoodsDiv.Controls.Add(Me.rdoGoodsDiv_B)
        Me.rdoGoodsDiv.ForeColor = System.Drawing.Color.Black
        Me.rdoGoodsDiv.Location = New System.Drawing.Point(7, 88)
        Me.rdoGoodsDiv.Name = "rdoGoodsDiv"
        Me.rdoGoodsDiv.Size = New System.Drawing.Size(168, 21)
        Me.rdoGoodsDiv.TabIndex = 481
        '
        'rdoGoodsDiv_A
        '
        Me.rdoGoodsDiv_A.Checked = True
        Me.rdoGoodsDiv_A.ForeColor = System.Drawing.Color.Black
        Me.rdoGoodsDiv_A.Location = New System.Drawing.Point(80, 0)
        Me.rdoGoodsDiv_A.Name = "rdoGoodsDiv_A"
        Me.rdoGoodsDiv_A.Size = New System.Drawing.Size(80, 21)
        Me.rdoGoodsDiv_A.TabIndex = 0
        Me.rdoGoodsDiv_A.TabStop = True
        Me.rdoGoodsDiv_A.Text = "매칭설명"
        Me.rdoGoodsDiv_A.UseVisualStyleBackColor = True
        '
        'rdoGoodsDiv_B
        '
        Me.rdoGoodsDiv_B.ForeColor = System.Drawing.Color.Black
        Me.rdoGoodsDiv_B.Location = New System.Drawing.Point(0, 0)
        Me.rdoGoodsDiv_B.Name = "rdoGoodsDiv_B"
        Me.rdoGoodsDiv_B.Size = New System.Drawing.Size(80, 21)
        Me.rdoGoodsDiv_B.TabIndex = 0
        Me.rdoGoodsDiv_B.Text = "학교설명"
        Me.rdoGoodsDiv_B.UseVisualStyleBackColor = True
        '
        'btnOption2
        '
        Me.btnOption2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOption2.Image = CType(resources.GetObject("btnOption2.Image"), System.Drawing.Image)
        Me.btnOption2.Location = New System.Drawing.Point(1224, 8)
        Me.btnOption2.Name = "btnOption2"
        Me.btnOption2.Size = New System.Drawing.Size(24, 24)
        Me.btnOption2.TabIndex = 485
        Me.btnOption2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnOption2, "왼쪽 리스트 옵션")
        Me.btnOption2.UseVisualStyleBackColor = True
        '
        'lvDetailDay
        '
        Me.lvDetailDay.AllowColumnReorder = True
        Me.lvDetailDay.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvDetailDay.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ch2DoDate, Me.ch2GoodsCount, Me.ch2GoodsPrice, Me.ch2GoodsTax, Me.ch2GoodsPriceSum, Me.ch2PricePay, Me.ch2Total})
        Me.lvDetailDay.fnAutoSizeColumn = False
        Me.lvDetailDay.fnAutoSort = True
        Me.lvDetailDay.fnAutoSortEndUpdate = False
        Me.lvDetailDay.fnCurrentIndex = -1
        Me.lvDetailDay.fnCurrentListItemKey = ""
        Me.lvDetailDay.fnSelectedIndex = -1
        Me.lvDetailDay.fnSetColumnSizeSaveTF = True
        Me.lvDetailDay.fnUseFilterTF = False
        Me.lvDetailDay.fnUseFinderTF = True
        Me.lvDetailDay.fnUseHideTF = False
        Me.lvDetailDay.FullRowSelect = True
        Me.lvDetailDay.GridLines = True
        Me.lvDetailDay.HideSelection = False
        Me.lvDetailDay.Location = New System.Drawing.Point(0, 0)
        Me.lvDetailDay.Name = "lvDetailDay"
        Me.lvDetailDay.Size = New System.Drawing.Size(1240, 536)
        Me.lvDetailDay.SmallImageList = Me.imgList2_18
        Me.lvDetailDay.TabIndex = 384
        Me.lvDetailDay.UseCompatibleStateImageBehavior = False
        Me.lvDetailDay.View = System.Windows.Forms.View.Details
        '
        'ch2DoDate
        '
        Me.ch2DoDate.Text = "일자"
        Me.ch2DoDate.Width = 90
        '
        'ch2GoodsCount
        '
        Me.ch2GoodsCount.Text = "건수"
        Me.ch2GoodsCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ch2GoodsCount.Width = 90
        '
        'ch2GoodsPrice
        '
        Me.ch2GoodsPrice.Text = "공급금액"
        Me.ch2GoodsPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ch2GoodsPrice.Width = 90
        '
        'ch2GoodsTax
        '
        Me.ch2GoodsTax.Text = "세액"
        Me.ch2GoodsTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ch2GoodsTax.Width = 90
        '
        'ch2GoodsPriceSum
        '
        Me.ch2GoodsPriceSum.Text = "합계금액"
        Me.ch2GoodsPriceSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ch2GoodsPriceSum.Width = 90
        '
        'ch2PricePay
        '
        Me.ch2PricePay.Text = "결제금액"
        Me.ch2PricePay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ch2PricePay.Width = 90
        '
        'ch2Total
        '
        Me.ch2Total.Text = "잔액"
        Me.ch2Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ch2Total.Width = 90
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(61, 4)
        '
        'frmMoneyInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1256, 666)
        Me.Controls.Add(Me.pnlOptionDetail2)
        Me.Name = "frmMoneyInput"
        Me.Text = "매입원장"
        Me.Controls.SetChildIndex(Me.pnlStatus, 0)
        Me.Controls.SetChildIndex(Me.pnTopButton, 0)
        Me.Controls.SetChildIndex(Me.pnlSearch, 0)
        Me.Controls.SetChildIndex(Me.pnlContents, 0)
        Me.Controls.SetChildIndex(Me.pnlOptionDetail2, 0)
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.pnTopButton.ResumeLayout(False)
        Me.pnlContents.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOptionDetail2.ResumeLayout(False)
        Me.pnlShow.ResumeLayout(False)
        Me.rdoReqTaxDivTF.ResumeLayout(False)
        Me.rdoReqDocType.ResumeLayout(False)
        Me.rdoGoodsDiv.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvDetail As Quariza.VistaGrid
    Friend WithEvents dtpDate As Quariza.PriviNixDateTermPicker
    Friend WithEvents pnlOptionDetail2 As System.Windows.Forms.Panel
    Friend WithEvents pnlShow As System.Windows.Forms.Panel
    Friend WithEvents chkShowInput As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowPayOut As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowObtainTF As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowPrePrice As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowTaxTF As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowPayIn As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowOutput As System.Windows.Forms.CheckBox
    Friend WithEvents rdoReqTaxDivTF As System.Windows.Forms.Panel
    Friend WithEvents rdoReqTaxDivTF_FALSE As System.Windows.Forms.RadioButton
    Friend WithEvents rdoReqTaxDivTF_TRUE As System.Windows.Forms.RadioButton
    Friend WithEvents chkShowZeroPrice As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowZeroCount As System.Windows.Forms.CheckBox
    Friend WithEvents chkReqDocType_CSum As System.Windows.Forms.CheckBox
    Friend WithEvents rdoReqDocType As System.Windows.Forms.Panel
    Friend WithEvents rdoReqDocType_A As System.Windows.Forms.RadioButton
    Friend WithEvents rdoReqDocType_C As System.Windows.Forms.RadioButton
    Friend WithEvents rdoReqDocType_B As System.Windows.Forms.RadioButton
    Friend WithEvents rdoGoodsDiv As System.Windows.Forms.Panel
    Friend WithEvents rdoGoodsDiv_A As System.Windows.Forms.RadioButton
    Friend WithEvents rdoGoodsDiv_B As System.Windows.Forms.RadioButton
    Friend WithEvents btnOption2 As System.Windows.Forms.Button
    Friend WithEvents lvDetailDay As Quariza.VistaList
    Friend WithEvents ch2DoDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents ch2GoodsCount As System.Windows.Forms.ColumnHeader
    Friend WithEvents ch2GoodsPrice As System.Windows.Forms.ColumnHeader
    Friend WithEvents ch2GoodsTax As System.Windows.Forms.ColumnHeader
    Friend WithEvents ch2GoodsPriceSum As System.Windows.Forms.ColumnHeader
    Friend WithEvents ch2PricePay As System.Windows.Forms.ColumnHeader
    Friend WithEvents ch2Total As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents chrDoDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrDoDivText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrGoodsName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrGoodsStd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrUnitText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrGoodsInfo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrBidGoodsName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrBidGoodsStd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrBidUnitText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrBidGoodsInfo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrGoodsCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrGoodsPriceShow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrGoodsPriceShowNon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrGoodsPriceNon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrGoodsTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrGoodsPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrPayPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrDetailMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrCompanyNickName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrGoodsCompany As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrModifyText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrSchoolNickName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrDocDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrObtainMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrNotDiscountTF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrGoodsIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrMemberIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrDateIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrDoIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chrDoCode As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
