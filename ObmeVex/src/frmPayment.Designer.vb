<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPayment
    Inherits frm1MdiChildParentNew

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPayment))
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
        Me.dgvList = New Quariza.VistaGrid()
        Me.SelectTF = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DoDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeDIvName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CompanyNickName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TargetName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProcessText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceShow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceNon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxDiv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MemberIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutputIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeDivIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtpSearchDoDate = New Quariza.PriviNixDateTermPicker()
        Me.cboProcess = New Quariza.VistaCombo()
        Me.btnMemberModify = New Quariza.PriviNixButtonTop()
        Me.btnInsert = New Quariza.PriviNixButtonTop()
        Me.cboTimeDividx = New Quariza.VistaCombo()
        Me.rdoTaxDiv = New System.Windows.Forms.Panel()
        Me.rdoTax_E = New System.Windows.Forms.RadioButton()
        Me.rdoTax_D = New System.Windows.Forms.RadioButton()
        Me.rdoTax_B = New System.Windows.Forms.RadioButton()
        Me.rdoTax_A = New System.Windows.Forms.RadioButton()
        Me.pnlStatus.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.pnTopButton.SuspendLayout()
        Me.pnlContents.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.rdoTaxDiv.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'lblText5
        '
        Me.lblText5.Location = New System.Drawing.Point(726, 0)
        Me.lblText5.Size = New System.Drawing.Size(530, 26)
        '
        'lblText4
        '
        Me.lblText4.Location = New System.Drawing.Point(542, 0)
        '
        'lblText3
        '
        Me.lblText3.Location = New System.Drawing.Point(442, 0)
        Me.lblText3.Size = New System.Drawing.Size(100, 26)
        '
        'lblText2
        '
        Me.lblText2.Size = New System.Drawing.Size(250, 26)
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.rdoTaxDiv)
        Me.pnlSearch.Controls.Add(Me.cboTimeDividx)
        Me.pnlSearch.Controls.Add(Me.cboProcess)
        Me.pnlSearch.Controls.Add(Me.dtpSearchDoDate)
        Me.pnlSearch.Controls.SetChildIndex(Me.txtKeyword, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.dtpSearchDoDate, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.cboProcess, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.cboTimeDividx, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.rdoTaxDiv, 0)
        '
        'txtKeyword
        '
        Me.txtKeyword.Location = New System.Drawing.Point(480, 8)
        '
        'pnlContents
        '
        Me.pnlContents.Controls.Add(Me.dgvList)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnInsert)
        Me.Panel1.Controls.Add(Me.btnMemberModify)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentPrint, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentClose, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentRefresh, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentExcel, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentInit, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentSave, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentDelete, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnMemberModify, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnInsert, 0)
        '
        'btnParentClose
        '
        Me.btnParentClose.Location = New System.Drawing.Point(768, 8)
        '
        'btnParentPrint
        '
        Me.btnParentPrint.Location = New System.Drawing.Point(592, 8)
        '
        'btnParentExcel
        '
        Me.btnParentExcel.Location = New System.Drawing.Point(680, 8)
        '
        'btnParentInit
        '
        Me.btnParentInit.Location = New System.Drawing.Point(192, 8)
        Me.btnParentInit.Size = New System.Drawing.Size(104, 32)
        Me.btnParentInit.Text = "거래처 추가"
        '
        'btnParentDelete
        '
        Me.btnParentDelete.Location = New System.Drawing.Point(504, 8)
        '
        'btnParentSave
        '
        Me.btnParentSave.Location = New System.Drawing.Point(416, 8)
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(608, 8)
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
        Me.dgvList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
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
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectTF, Me.DoDate, Me.TimeDIvName, Me.CompanyNickName, Me.TargetName, Me.ProcessText, Me.GoodsCount, Me.GoodsPriceShow, Me.GoodsPriceNon, Me.GoodsTax, Me.GoodsPrice, Me.DetailMemo, Me.TaxDiv, Me.MemberIdx, Me.OutputIdx, Me.DateIdx, Me.TimeDivIdx})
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
        Me.dgvList.fnSetShowRowNumber = False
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
        Me.dgvList.RowHeadersVisible = False
        Me.dgvList.RowHeadersWidth = 50
        Me.dgvList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvList.RowTemplate.Height = 23
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvList.ShowCellErrors = False
        Me.dgvList.ShowCellToolTips = False
        Me.dgvList.ShowEditingIcon = False
        Me.dgvList.ShowRowErrors = False
        Me.dgvList.Size = New System.Drawing.Size(1240, 536)
        Me.dgvList.TabIndex = 1
        '
        'SelectTF
        '
        Me.SelectTF.HeaderText = "선택"
        Me.SelectTF.Name = "SelectTF"
        Me.SelectTF.Width = 40
        '
        'DoDate
        '
        Me.DoDate.DataPropertyName = "DoDate"
        Me.DoDate.HeaderText = "배식일"
        Me.DoDate.Name = "DoDate"
        Me.DoDate.ReadOnly = True
        Me.DoDate.Width = 80
        '
        'TimeDIvName
        '
        Me.TimeDIvName.DataPropertyName = "TimeDIvName"
        Me.TimeDIvName.HeaderText = "급식종류"
        Me.TimeDIvName.Name = "TimeDIvName"
        Me.TimeDIvName.ReadOnly = True
        '
        'CompanyNickName
        '
        Me.CompanyNickName.DataPropertyName = "CompanyNickName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.CompanyNickName.DefaultCellStyle = DataGridViewCellStyle5
        Me.CompanyNickName.HeaderText = "거래처"
        Me.CompanyNickName.Name = "CompanyNickName"
        Me.CompanyNickName.ReadOnly = True
        Me.CompanyNickName.Width = 200
        '
        'TargetName
        '
        Me.TargetName.DataPropertyName = "TargetName"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TargetName.DefaultCellStyle = DataGridViewCellStyle6
        Me.TargetName.HeaderText = "급식대상"
        Me.TargetName.Name = "TargetName"
        '
        'ProcessText
        '
        Me.ProcessText.DataPropertyName = "ProcessText"
        Me.ProcessText.HeaderText = "상태"
        Me.ProcessText.Name = "ProcessText"
        Me.ProcessText.ReadOnly = True
        Me.ProcessText.Width = 60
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
        Me.GoodsPriceShow.Width = 80
        '
        'GoodsPriceNon
        '
        Me.GoodsPriceNon.DataPropertyName = "GoodsPriceNon"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsPriceNon.DefaultCellStyle = DataGridViewCellStyle9
        Me.GoodsPriceNon.HeaderText = "공급금액"
        Me.GoodsPriceNon.Name = "GoodsPriceNon"
        Me.GoodsPriceNon.Width = 70
        '
        'GoodsTax
        '
        Me.GoodsTax.DataPropertyName = "GoodsTax"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsTax.DefaultCellStyle = DataGridViewCellStyle10
        Me.GoodsTax.HeaderText = "부가세"
        Me.GoodsTax.Name = "GoodsTax"
        Me.GoodsTax.Width = 60
        '
        'GoodsPrice
        '
        Me.GoodsPrice.DataPropertyName = "GoodsPrice"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.NullValue = Nothing
        Me.GoodsPrice.DefaultCellStyle = DataGridViewCellStyle11
        Me.GoodsPrice.HeaderText = "합계금액"
        Me.GoodsPrice.Name = "GoodsPrice"
        Me.GoodsPrice.ReadOnly = True
        Me.GoodsPrice.Width = 90
        '
        'DetailMemo
        '
        Me.DetailMemo.DataPropertyName = "DetailMemo"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DetailMemo.DefaultCellStyle = DataGridViewCellStyle12
        Me.DetailMemo.HeaderText = "비고"
        Me.DetailMemo.Name = "DetailMemo"
        Me.DetailMemo.Width = 120
        '
        'TaxDiv
        '
        Me.TaxDiv.DataPropertyName = "TaxDiv"
        Me.TaxDiv.HeaderText = "과세여부"
        Me.TaxDiv.Name = "TaxDiv"
        Me.TaxDiv.Width = 60
        '
        'MemberIdx
        '
        Me.MemberIdx.DataPropertyName = "MemberIdx"
        DataGridViewCellStyle13.NullValue = "0"
        Me.MemberIdx.DefaultCellStyle = DataGridViewCellStyle13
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
        'DateIdx
        '
        Me.DateIdx.DataPropertyName = "DateIdx"
        Me.DateIdx.HeaderText = "DateIdx"
        Me.DateIdx.Name = "DateIdx"
        Me.DateIdx.Visible = False
        '
        'TimeDivIdx
        '
        Me.TimeDivIdx.DataPropertyName = "TimeDivIdx"
        Me.TimeDivIdx.HeaderText = "TimeDivIdx"
        Me.TimeDivIdx.Name = "TimeDivIdx"
        Me.TimeDivIdx.Visible = False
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
        'cboProcess
        '
        Me.cboProcess.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboProcess.DropDownHeight = 320
        Me.cboProcess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProcess.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboProcess.FormattingEnabled = True
        Me.cboProcess.IntegralHeight = False
        Me.cboProcess.ItemHeight = 15
        Me.cboProcess.Location = New System.Drawing.Point(368, 8)
        Me.cboProcess.Name = "cboProcess"
        Me.cboProcess.Size = New System.Drawing.Size(104, 21)
        Me.cboProcess.TabIndex = 7
        '
        'btnMemberModify
        '
        Me.btnMemberModify.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnMemberModify.fnSoftButton = True
        Me.btnMemberModify.Image = CType(resources.GetObject("btnMemberModify.Image"), System.Drawing.Image)
        Me.btnMemberModify.Location = New System.Drawing.Point(304, 8)
        Me.btnMemberModify.Name = "btnMemberModify"
        Me.btnMemberModify.SetImageXGap = 0
        Me.btnMemberModify.SetImageYGap = 0
        Me.btnMemberModify.SetXGap = 8
        Me.btnMemberModify.SetYGap = 0
        Me.btnMemberModify.Size = New System.Drawing.Size(104, 32)
        Me.btnMemberModify.TabIndex = 8
        Me.btnMemberModify.Text = "거래처 수정"
        Me.btnMemberModify.UseVisualStyleBackColor = False
        '
        'btnInsert
        '
        Me.btnInsert.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnInsert.fnSoftButton = True
        Me.btnInsert.Image = CType(resources.GetObject("btnInsert.Image"), System.Drawing.Image)
        Me.btnInsert.Location = New System.Drawing.Point(96, 8)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.SetImageXGap = 0
        Me.btnInsert.SetImageYGap = 0
        Me.btnInsert.SetXGap = 8
        Me.btnInsert.SetYGap = 0
        Me.btnInsert.Size = New System.Drawing.Size(88, 32)
        Me.btnInsert.TabIndex = 8
        Me.btnInsert.Text = "대상추가"
        Me.ToolTip1.SetToolTip(Me.btnInsert, "Ctrl + Enter")
        Me.btnInsert.UseVisualStyleBackColor = False
        '
        'cboTimeDividx
        '
        Me.cboTimeDividx.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboTimeDividx.DropDownHeight = 320
        Me.cboTimeDividx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimeDividx.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboTimeDividx.FormattingEnabled = True
        Me.cboTimeDividx.IntegralHeight = False
        Me.cboTimeDividx.ItemHeight = 15
        Me.cboTimeDividx.Location = New System.Drawing.Point(256, 8)
        Me.cboTimeDividx.Name = "cboTimeDividx"
        Me.cboTimeDividx.Size = New System.Drawing.Size(104, 21)
        Me.cboTimeDividx.TabIndex = 7
        '
        'rdoTaxDiv
        '
        Me.rdoTaxDiv.BackColor = System.Drawing.Color.Transparent
        Me.rdoTaxDiv.Controls.Add(Me.rdoTax_E)
        Me.rdoTaxDiv.Controls.Add(Me.rdoTax_D)
        Me.rdoTaxDiv.Controls.Add(Me.rdoTax_B)
        Me.rdoTaxDiv.Controls.Add(Me.rdoTax_A)
        Me.rdoTaxDiv.ForeColor = System.Drawing.Color.White
        Me.rdoTaxDiv.Location = New System.Drawing.Point(656, 8)
        Me.rdoTaxDiv.Name = "rdoTaxDiv"
        Me.rdoTaxDiv.Size = New System.Drawing.Size(288, 24)
        Me.rdoTaxDiv.TabIndex = 8
        '
        'rdoTax_E
        '
        Me.rdoTax_E.Location = New System.Drawing.Point(216, 0)
        Me.rdoTax_E.Name = "rdoTax_E"
        Me.rdoTax_E.Size = New System.Drawing.Size(56, 24)
        Me.rdoTax_E.TabIndex = 0
        Me.rdoTax_E.Text = "현금"
        Me.rdoTax_E.UseVisualStyleBackColor = True
        '
        'rdoTax_D
        '
        Me.rdoTax_D.Location = New System.Drawing.Point(152, 0)
        Me.rdoTax_D.Name = "rdoTax_D"
        Me.rdoTax_D.Size = New System.Drawing.Size(56, 24)
        Me.rdoTax_D.TabIndex = 0
        Me.rdoTax_D.Text = "면세"
        Me.rdoTax_D.UseVisualStyleBackColor = True
        '
        'rdoTax_B
        '
        Me.rdoTax_B.Checked = True
        Me.rdoTax_B.Location = New System.Drawing.Point(88, 0)
        Me.rdoTax_B.Name = "rdoTax_B"
        Me.rdoTax_B.Size = New System.Drawing.Size(56, 24)
        Me.rdoTax_B.TabIndex = 0
        Me.rdoTax_B.TabStop = True
        Me.rdoTax_B.Text = "별도"
        Me.rdoTax_B.UseVisualStyleBackColor = True
        '
        'rdoTax_A
        '
        Me.rdoTax_A.Location = New System.Drawing.Point(0, 0)
        Me.rdoTax_A.Name = "rdoTax_A"
        Me.rdoTax_A.Size = New System.Drawing.Size(88, 24)
        Me.rdoTax_A.TabIndex = 0
        Me.rdoTax_A.Text = "부가세포함"
        Me.rdoTax_A.UseVisualStyleBackColor = True
        '
        'frmPayment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1256, 666)
        Me.Name = "frmPayment"
        Me.Text = "매출관리"
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.pnTopButton.ResumeLayout(False)
        Me.pnlContents.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.rdoTaxDiv.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvList As Quariza.VistaGrid
    Friend WithEvents dtpSearchDoDate As Quariza.PriviNixDateTermPicker
    Friend WithEvents cboProcess As Quariza.VistaCombo
    Public WithEvents btnMemberModify As Quariza.PriviNixButtonTop
    Public WithEvents btnInsert As Quariza.PriviNixButtonTop
    Friend WithEvents cboTimeDividx As Quariza.VistaCombo
    Friend WithEvents rdoTaxDiv As System.Windows.Forms.Panel
    Friend WithEvents rdoTax_B As System.Windows.Forms.RadioButton
    Friend WithEvents rdoTax_A As System.Windows.Forms.RadioButton
    Friend WithEvents rdoTax_D As System.Windows.Forms.RadioButton
    Friend WithEvents SelectTF As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DoDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimeDIvName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CompanyNickName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TargetName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProcessText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPriceShow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPriceNon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DetailMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxDiv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MemberIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OutputIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimeDivIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rdoTax_E As System.Windows.Forms.RadioButton
End Class
