<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportsCloseReg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportsCloseReg))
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
        Me.dgvList = New Quariza.VistaGrid()
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.cboProcess = New Quariza.VistaCombo()
        Me.dtpDoDate = New System.Windows.Forms.DateTimePicker()
        Me.chkSumTF = New System.Windows.Forms.CheckBox()
        Me.btnInsert = New Quariza.PriviNixButtonTop()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpDate = New Quariza.PriviNixDateTermPicker()
        Me.btnSearch = New Quariza.PriviNixButtonMini()
        Me.txtKeyword = New Quariza.VistaBox()
        Me.lblSum = New System.Windows.Forms.Label()
        Me.SelectTF = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CompanyNickName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeDIvName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TargetName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceShow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceNon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EtcMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxDivText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutputTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SendTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MemberIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeDivIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StoreIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutputDateIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutputIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutputDetailIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxDateIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxDetailIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderKey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxDiv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(984, 528)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(888, 528)
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'dgvList
        '
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AllowUserToDeleteRows = False
        Me.dgvList.AllowUserToOrderColumns = True
        Me.dgvList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgvList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvList.BackgroundColor = System.Drawing.Color.White
        Me.dgvList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvList.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgvList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvList.ColumnHeadersHeight = 24
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectTF, Me.CompanyNickName, Me.TimeDIvName, Me.TargetName, Me.ItemName, Me.GoodsCount, Me.GoodsPriceShow, Me.GoodsPriceNon, Me.GoodsTax, Me.GoodsPrice, Me.EtcMemo, Me.DetailMemo, Me.TaxDivText, Me.OutputTF, Me.SendTF, Me.MemberIdx, Me.TimeDivIdx, Me.StoreIdx, Me.OutputDateIdx, Me.OutputIdx, Me.OutputDetailIdx, Me.TaxDateIdx, Me.TaxIdx, Me.TaxDetailIdx, Me.OrderKey, Me.TaxDiv})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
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
        Me.dgvList.fnUseHideTF = True
        Me.dgvList.fnUseTopRowTF = False
        Me.dgvList.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvList.Location = New System.Drawing.Point(8, 48)
        Me.dgvList.Name = "dgvList"
        Me.dgvList.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle4.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvList.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvList.RowHeadersVisible = False
        Me.dgvList.RowHeadersWidth = 32
        Me.dgvList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvList.RowTemplate.Height = 23
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvList.ShowCellErrors = False
        Me.dgvList.ShowEditingIcon = False
        Me.dgvList.ShowRowErrors = False
        Me.dgvList.Size = New System.Drawing.Size(1064, 472)
        Me.dgvList.TabIndex = 12
        '
        'pnlSearch
        '
        Me.pnlSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.pnlSearch.BackgroundImage = CType(resources.GetObject("pnlSearch.BackgroundImage"), System.Drawing.Image)
        Me.pnlSearch.Controls.Add(Me.cboProcess)
        Me.pnlSearch.Controls.Add(Me.dtpDoDate)
        Me.pnlSearch.Controls.Add(Me.chkSumTF)
        Me.pnlSearch.Controls.Add(Me.btnInsert)
        Me.pnlSearch.Controls.Add(Me.Label1)
        Me.pnlSearch.Controls.Add(Me.dtpDate)
        Me.pnlSearch.Controls.Add(Me.btnSearch)
        Me.pnlSearch.Controls.Add(Me.txtKeyword)
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearch.Location = New System.Drawing.Point(0, 0)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(1080, 40)
        Me.pnlSearch.TabIndex = 13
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
        Me.cboProcess.Location = New System.Drawing.Point(688, 0)
        Me.cboProcess.Name = "cboProcess"
        Me.cboProcess.Size = New System.Drawing.Size(104, 21)
        Me.cboProcess.TabIndex = 456
        Me.cboProcess.Visible = False
        '
        'dtpDoDate
        '
        Me.dtpDoDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpDoDate.CustomFormat = "yyyy-MM-dd"
        Me.dtpDoDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDoDate.Location = New System.Drawing.Point(872, 10)
        Me.dtpDoDate.Name = "dtpDoDate"
        Me.dtpDoDate.Size = New System.Drawing.Size(104, 21)
        Me.dtpDoDate.TabIndex = 14
        '
        'chkSumTF
        '
        Me.chkSumTF.BackColor = System.Drawing.Color.Transparent
        Me.chkSumTF.Checked = True
        Me.chkSumTF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSumTF.ForeColor = System.Drawing.Color.White
        Me.chkSumTF.Location = New System.Drawing.Point(456, 8)
        Me.chkSumTF.Name = "chkSumTF"
        Me.chkSumTF.Size = New System.Drawing.Size(80, 24)
        Me.chkSumTF.TabIndex = 454
        Me.chkSumTF.Text = "합계표시"
        Me.chkSumTF.UseVisualStyleBackColor = False
        '
        'btnInsert
        '
        Me.btnInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInsert.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnInsert.fnSoftButton = True
        Me.btnInsert.Image = CType(resources.GetObject("btnInsert.Image"), System.Drawing.Image)
        Me.btnInsert.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInsert.Location = New System.Drawing.Point(984, 8)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.SetImageXGap = 0
        Me.btnInsert.SetImageYGap = 0
        Me.btnInsert.SetXGap = 8
        Me.btnInsert.SetYGap = 0
        Me.btnInsert.Size = New System.Drawing.Size(88, 24)
        Me.btnInsert.TabIndex = 452
        Me.btnInsert.Tag = "UseTF"
        Me.btnInsert.Text = "행추가"
        Me.btnInsert.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(808, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 21)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "발행일"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpDate
        '
        Me.dtpDate.BackColor = System.Drawing.Color.Transparent
        Me.dtpDate.fnSetCalendarEnentEnabled = False
        Me.dtpDate.fnSetCustomFormat = "yyyy-MM-dd"
        Me.dtpDate.fnSetCustomFormatUseTF = False
        Me.dtpDate.fnSetEnterToTabTF = False
        Me.dtpDate.fnSetMaxTerm = 36
        Me.dtpDate.fnSetPreNextTerm = Quariza.PriviNixDateTermPicker.PreNextTermDiv.TermDay
        Me.dtpDate.fnSetViewDefaultTerm = True
        Me.dtpDate.fnSetViewTermEnabled = True
        Me.dtpDate.Location = New System.Drawing.Point(8, 10)
        Me.dtpDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(240, 21)
        Me.dtpDate.TabIndex = 10
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.SystemColors.Control
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.ButtonEnabled = True
        Me.btnSearch.ButtonType = 0
        Me.btnSearch.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.검색
        Me.btnSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSearch.Location = New System.Drawing.Point(408, 10)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(40, 21)
        Me.btnSearch.TabIndex = 5
        '
        'txtKeyword
        '
        Me.txtKeyword.fnInputAutoComma = False
        Me.txtKeyword.fnInputDecimalPoint = False
        Me.txtKeyword.fnInputMinus = False
        Me.txtKeyword.fnInputNumber = False
        Me.txtKeyword.fnInputPlus = False
        Me.txtKeyword.fnInputRequire = False
        Me.txtKeyword.fnSetBackColorChange = True
        Me.txtKeyword.fnSetEnterToTabTF = False
        Me.txtKeyword.fnTextDefault = "상품명 검색"
        Me.txtKeyword.Location = New System.Drawing.Point(256, 10)
        Me.txtKeyword.MaxLength = 100
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(152, 21)
        Me.txtKeyword.TabIndex = 0
        '
        'lblSum
        '
        Me.lblSum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSum.BackColor = System.Drawing.Color.Transparent
        Me.lblSum.ForeColor = System.Drawing.Color.Black
        Me.lblSum.Location = New System.Drawing.Point(8, 528)
        Me.lblSum.Name = "lblSum"
        Me.lblSum.Size = New System.Drawing.Size(224, 21)
        Me.lblSum.TabIndex = 12
        Me.lblSum.Text = "합계:"
        Me.lblSum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SelectTF
        '
        Me.SelectTF.HeaderText = "선택"
        Me.SelectTF.Name = "SelectTF"
        Me.SelectTF.Width = 40
        '
        'CompanyNickName
        '
        Me.CompanyNickName.DataPropertyName = "CompanyNickName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.CompanyNickName.DefaultCellStyle = DataGridViewCellStyle5
        Me.CompanyNickName.HeaderText = "거래처명"
        Me.CompanyNickName.Name = "CompanyNickName"
        Me.CompanyNickName.ReadOnly = True
        Me.CompanyNickName.Width = 150
        '
        'TimeDIvName
        '
        Me.TimeDIvName.DataPropertyName = "TimeDIvName"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TimeDIvName.DefaultCellStyle = DataGridViewCellStyle6
        Me.TimeDIvName.HeaderText = "급식종류"
        Me.TimeDIvName.Name = "TimeDIvName"
        Me.TimeDIvName.ReadOnly = True
        Me.TimeDIvName.Visible = False
        Me.TimeDIvName.Width = 80
        '
        'TargetName
        '
        Me.TargetName.DataPropertyName = "TargetName"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TargetName.DefaultCellStyle = DataGridViewCellStyle7
        Me.TargetName.HeaderText = "급식대상"
        Me.TargetName.Name = "TargetName"
        Me.TargetName.ReadOnly = True
        Me.TargetName.Visible = False
        Me.TargetName.Width = 80
        '
        'ItemName
        '
        Me.ItemName.DataPropertyName = "ItemName"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ItemName.DefaultCellStyle = DataGridViewCellStyle8
        Me.ItemName.HeaderText = "계산서품목"
        Me.ItemName.Name = "ItemName"
        Me.ItemName.Width = 80
        '
        'GoodsCount
        '
        Me.GoodsCount.DataPropertyName = "GoodsCount"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsCount.DefaultCellStyle = DataGridViewCellStyle9
        Me.GoodsCount.HeaderText = "합계수량"
        Me.GoodsCount.Name = "GoodsCount"
        Me.GoodsCount.Width = 60
        '
        'GoodsPriceShow
        '
        Me.GoodsPriceShow.DataPropertyName = "GoodsPriceShow"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsPriceShow.DefaultCellStyle = DataGridViewCellStyle10
        Me.GoodsPriceShow.HeaderText = "단가"
        Me.GoodsPriceShow.Name = "GoodsPriceShow"
        Me.GoodsPriceShow.Width = 60
        '
        'GoodsPriceNon
        '
        Me.GoodsPriceNon.DataPropertyName = "GoodsPriceNon"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsPriceNon.DefaultCellStyle = DataGridViewCellStyle11
        Me.GoodsPriceNon.HeaderText = "공급금액"
        Me.GoodsPriceNon.Name = "GoodsPriceNon"
        Me.GoodsPriceNon.Width = 70
        '
        'GoodsTax
        '
        Me.GoodsTax.DataPropertyName = "GoodsTax"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsTax.DefaultCellStyle = DataGridViewCellStyle12
        Me.GoodsTax.HeaderText = "부가세"
        Me.GoodsTax.Name = "GoodsTax"
        Me.GoodsTax.Width = 70
        '
        'GoodsPrice
        '
        Me.GoodsPrice.DataPropertyName = "GoodsPrice"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsPrice.DefaultCellStyle = DataGridViewCellStyle13
        Me.GoodsPrice.HeaderText = "합계금액"
        Me.GoodsPrice.Name = "GoodsPrice"
        Me.GoodsPrice.ReadOnly = True
        Me.GoodsPrice.Width = 80
        '
        'EtcMemo
        '
        Me.EtcMemo.DataPropertyName = "EtcMemo"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.EtcMemo.DefaultCellStyle = DataGridViewCellStyle14
        Me.EtcMemo.HeaderText = "마감기간"
        Me.EtcMemo.Name = "EtcMemo"
        Me.EtcMemo.Width = 130
        '
        'DetailMemo
        '
        Me.DetailMemo.DataPropertyName = "DetailMemo"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DetailMemo.DefaultCellStyle = DataGridViewCellStyle15
        Me.DetailMemo.HeaderText = "비고"
        Me.DetailMemo.Name = "DetailMemo"
        '
        'TaxDivText
        '
        Me.TaxDivText.DataPropertyName = "TaxDivText"
        Me.TaxDivText.HeaderText = "과세여부"
        Me.TaxDivText.Name = "TaxDivText"
        Me.TaxDivText.ReadOnly = True
        Me.TaxDivText.Width = 60
        '
        'OutputTF
        '
        Me.OutputTF.DataPropertyName = "OutputTF"
        Me.OutputTF.HeaderText = "OutputTF"
        Me.OutputTF.Name = "OutputTF"
        Me.OutputTF.ReadOnly = True
        Me.OutputTF.Visible = False
        Me.OutputTF.Width = 60
        '
        'SendTF
        '
        Me.SendTF.DataPropertyName = "SendTF"
        Me.SendTF.HeaderText = "SendTF"
        Me.SendTF.Name = "SendTF"
        Me.SendTF.ReadOnly = True
        Me.SendTF.Visible = False
        Me.SendTF.Width = 60
        '
        'MemberIdx
        '
        Me.MemberIdx.DataPropertyName = "MemberIdx"
        Me.MemberIdx.HeaderText = "MemberIdx"
        Me.MemberIdx.Name = "MemberIdx"
        Me.MemberIdx.Visible = False
        '
        'TimeDivIdx
        '
        Me.TimeDivIdx.DataPropertyName = "TimeDivIdx"
        Me.TimeDivIdx.HeaderText = "TimeDivIdx"
        Me.TimeDivIdx.Name = "TimeDivIdx"
        Me.TimeDivIdx.Visible = False
        '
        'StoreIdx
        '
        Me.StoreIdx.DataPropertyName = "StoreIdx"
        Me.StoreIdx.HeaderText = "StoreIdx"
        Me.StoreIdx.Name = "StoreIdx"
        Me.StoreIdx.Visible = False
        '
        'OutputDateIdx
        '
        Me.OutputDateIdx.DataPropertyName = "OutputDateIdx"
        Me.OutputDateIdx.HeaderText = "OutputDateIdx"
        Me.OutputDateIdx.Name = "OutputDateIdx"
        Me.OutputDateIdx.Visible = False
        '
        'OutputIdx
        '
        Me.OutputIdx.DataPropertyName = "OutputIdx"
        Me.OutputIdx.HeaderText = "OutputIdx"
        Me.OutputIdx.Name = "OutputIdx"
        Me.OutputIdx.Visible = False
        '
        'OutputDetailIdx
        '
        Me.OutputDetailIdx.DataPropertyName = "OutputDetailIdx"
        Me.OutputDetailIdx.HeaderText = "OutputDetailIdx"
        Me.OutputDetailIdx.Name = "OutputDetailIdx"
        Me.OutputDetailIdx.Visible = False
        '
        'TaxDateIdx
        '
        Me.TaxDateIdx.DataPropertyName = "TaxDateIdx"
        Me.TaxDateIdx.HeaderText = "TaxDateIdx"
        Me.TaxDateIdx.Name = "TaxDateIdx"
        Me.TaxDateIdx.Visible = False
        '
        'TaxIdx
        '
        Me.TaxIdx.DataPropertyName = "TaxIdx"
        Me.TaxIdx.HeaderText = "TaxIdx"
        Me.TaxIdx.Name = "TaxIdx"
        Me.TaxIdx.Visible = False
        '
        'TaxDetailIdx
        '
        Me.TaxDetailIdx.DataPropertyName = "TaxDetailIdx"
        Me.TaxDetailIdx.HeaderText = "TaxDetailIdx"
        Me.TaxDetailIdx.Name = "TaxDetailIdx"
        Me.TaxDetailIdx.Visible = False
        '
        'OrderKey
        '
        Me.OrderKey.DataPropertyName = "OrderKey"
        Me.OrderKey.HeaderText = "OrderKey"
        Me.OrderKey.Name = "OrderKey"
        Me.OrderKey.Visible = False
        '
        'TaxDiv
        '
        Me.TaxDiv.DataPropertyName = "TaxDiv"
        Me.TaxDiv.HeaderText = "TaxDiv"
        Me.TaxDiv.Name = "TaxDiv"
        Me.TaxDiv.Visible = False
        '
        'frmReportsCloseReg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1080, 560)
        Me.Controls.Add(Me.pnlSearch)
        Me.Controls.Add(Me.dgvList)
        Me.Controls.Add(Me.lblSum)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Name = "frmReportsCloseReg"
        Me.Text = "마감 입력"
        Me.Controls.SetChildIndex(Me.lblSum, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.dgvList, 0)
        Me.Controls.SetChildIndex(Me.pnlSearch, 0)
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvList As Quariza.VistaGrid
    Public WithEvents pnlSearch As System.Windows.Forms.Panel
    Public WithEvents btnSearch As Quariza.PriviNixButtonMini
    Public WithEvents txtKeyword As Quariza.VistaBox
    Friend WithEvents dtpDate As Quariza.PriviNixDateTermPicker
    Friend WithEvents lblSum As System.Windows.Forms.Label
    Public WithEvents btnInsert As Quariza.PriviNixButtonTop
    Friend WithEvents chkSumTF As System.Windows.Forms.CheckBox
    Friend WithEvents dtpDoDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboProcess As Quariza.VistaCombo
    Friend WithEvents SelectTF As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CompanyNickName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimeDIvName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TargetName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPriceShow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPriceNon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EtcMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DetailMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxDivText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OutputTF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SendTF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MemberIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimeDivIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StoreIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OutputDateIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OutputIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OutputDetailIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxDateIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxDetailIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrderKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxDiv As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
