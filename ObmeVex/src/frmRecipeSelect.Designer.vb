<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecipeSelect
    Inherits frm1ShowDialogParent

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRecipeSelect))
        Me.pnlInputTop = New System.Windows.Forms.Panel()
        Me.dtpTargetDate = New System.Windows.Forms.DateTimePicker()
        Me.txtServingCount = New Quariza.VistaBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkPublicTF = New System.Windows.Forms.CheckBox()
        Me.btnSearch = New Quariza.PriviNixButtonTop()
        Me.cboProcess = New Quariza.VistaCombo()
        Me.cboTimeDivIdx = New Quariza.VistaCombo()
        Me.cboFoodDivIdx = New Quariza.VistaCombo()
        Me.txtKeyword = New Quariza.VistaBox()
        Me.btnSave2 = New Quariza.PriviNixButtonTop()
        Me.btnDelete = New Quariza.PriviNixButtonTop()
        Me.btnModify = New Quariza.PriviNixButtonTop()
        Me.btnAdd = New Quariza.PriviNixButtonTop()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.lvGoods = New Quariza.VistaList()
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ch2GoodsName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ch2GoodsStd = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ch2GoodsCount = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ch2GoodsPrice = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.lvList = New Quariza.VistaList()
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader46 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pnlInputTop.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(988, 528)
        Me.btnCancel.Visible = False
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(892, 528)
        Me.btnOK.Visible = False
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'pnlInputTop
        '
        Me.pnlInputTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlInputTop.BackgroundImage = CType(resources.GetObject("pnlInputTop.BackgroundImage"), System.Drawing.Image)
        Me.pnlInputTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlInputTop.Controls.Add(Me.dtpTargetDate)
        Me.pnlInputTop.Controls.Add(Me.txtServingCount)
        Me.pnlInputTop.Controls.Add(Me.Label1)
        Me.pnlInputTop.Controls.Add(Me.Label2)
        Me.pnlInputTop.Controls.Add(Me.chkPublicTF)
        Me.pnlInputTop.Controls.Add(Me.btnSearch)
        Me.pnlInputTop.Controls.Add(Me.cboProcess)
        Me.pnlInputTop.Controls.Add(Me.cboTimeDivIdx)
        Me.pnlInputTop.Controls.Add(Me.cboFoodDivIdx)
        Me.pnlInputTop.Controls.Add(Me.txtKeyword)
        Me.pnlInputTop.Controls.Add(Me.btnSave2)
        Me.pnlInputTop.Controls.Add(Me.btnDelete)
        Me.pnlInputTop.Controls.Add(Me.btnModify)
        Me.pnlInputTop.Controls.Add(Me.btnAdd)
        Me.pnlInputTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlInputTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlInputTop.Name = "pnlInputTop"
        Me.pnlInputTop.Size = New System.Drawing.Size(1084, 72)
        Me.pnlInputTop.TabIndex = 0
        '
        'dtpTargetDate
        '
        Me.dtpTargetDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpTargetDate.CustomFormat = "yyyy-MM-dd"
        Me.dtpTargetDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTargetDate.Location = New System.Drawing.Point(888, 10)
        Me.dtpTargetDate.Name = "dtpTargetDate"
        Me.dtpTargetDate.Size = New System.Drawing.Size(88, 21)
        Me.dtpTargetDate.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.dtpTargetDate, "납품일")
        '
        'txtServingCount
        '
        Me.txtServingCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtServingCount.fnInputAutoComma = True
        Me.txtServingCount.fnInputDecimalPoint = False
        Me.txtServingCount.fnInputMinus = False
        Me.txtServingCount.fnInputNumber = True
        Me.txtServingCount.fnInputPlus = False
        Me.txtServingCount.fnInputRequire = False
        Me.txtServingCount.fnSetBackColorChange = True
        Me.txtServingCount.fnSetEnterToTabTF = True
        Me.txtServingCount.fnTextDefault = "인분"
        Me.txtServingCount.ForeColor = System.Drawing.Color.Black
        Me.txtServingCount.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtServingCount.Location = New System.Drawing.Point(888, 40)
        Me.txtServingCount.MaxLength = 10
        Me.txtServingCount.Name = "txtServingCount"
        Me.txtServingCount.Size = New System.Drawing.Size(88, 21)
        Me.txtServingCount.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(832, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 21)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "납품일"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(832, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 21)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "인분"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkPublicTF
        '
        Me.chkPublicTF.BackColor = System.Drawing.Color.Transparent
        Me.chkPublicTF.ForeColor = System.Drawing.Color.White
        Me.chkPublicTF.Location = New System.Drawing.Point(456, 42)
        Me.chkPublicTF.Name = "chkPublicTF"
        Me.chkPublicTF.Size = New System.Drawing.Size(72, 21)
        Me.chkPublicTF.TabIndex = 2
        Me.chkPublicTF.Text = "공개포함"
        Me.chkPublicTF.UseVisualStyleBackColor = False
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnSearch.fnSoftButton = False
        Me.btnSearch.Image = CType(resources.GetObject("btnSearch.Image"), System.Drawing.Image)
        Me.btnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSearch.Location = New System.Drawing.Point(536, 40)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.SetImageXGap = 0
        Me.btnSearch.SetImageYGap = 0
        Me.btnSearch.SetXGap = 8
        Me.btnSearch.SetYGap = 0
        Me.btnSearch.Size = New System.Drawing.Size(80, 24)
        Me.btnSearch.TabIndex = 3
        Me.btnSearch.Tag = "UseTF"
        Me.btnSearch.Text = "조회"
        Me.btnSearch.UseVisualStyleBackColor = False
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
        Me.cboProcess.Location = New System.Drawing.Point(8, 42)
        Me.cboProcess.Name = "cboProcess"
        Me.cboProcess.Size = New System.Drawing.Size(96, 21)
        Me.cboProcess.TabIndex = 4
        '
        'cboTimeDivIdx
        '
        Me.cboTimeDivIdx.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboTimeDivIdx.DropDownHeight = 320
        Me.cboTimeDivIdx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimeDivIdx.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboTimeDivIdx.FormattingEnabled = True
        Me.cboTimeDivIdx.IntegralHeight = False
        Me.cboTimeDivIdx.ItemHeight = 15
        Me.cboTimeDivIdx.Location = New System.Drawing.Point(112, 42)
        Me.cboTimeDivIdx.Name = "cboTimeDivIdx"
        Me.cboTimeDivIdx.Size = New System.Drawing.Size(96, 21)
        Me.cboTimeDivIdx.TabIndex = 5
        '
        'cboFoodDivIdx
        '
        Me.cboFoodDivIdx.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboFoodDivIdx.DropDownHeight = 320
        Me.cboFoodDivIdx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFoodDivIdx.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboFoodDivIdx.FormattingEnabled = True
        Me.cboFoodDivIdx.IntegralHeight = False
        Me.cboFoodDivIdx.ItemHeight = 15
        Me.cboFoodDivIdx.Location = New System.Drawing.Point(216, 42)
        Me.cboFoodDivIdx.Name = "cboFoodDivIdx"
        Me.cboFoodDivIdx.Size = New System.Drawing.Size(96, 21)
        Me.cboFoodDivIdx.TabIndex = 6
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
        Me.txtKeyword.fnTextDefault = "리스트 검색"
        Me.txtKeyword.Location = New System.Drawing.Point(320, 42)
        Me.txtKeyword.MaxLength = 100
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(128, 21)
        Me.txtKeyword.TabIndex = 1
        '
        'btnSave2
        '
        Me.btnSave2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave2.BackColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnSave2.fnSoftButton = False
        Me.btnSave2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnSave2.Image = CType(resources.GetObject("btnSave2.Image"), System.Drawing.Image)
        Me.btnSave2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave2.Location = New System.Drawing.Point(984, 8)
        Me.btnSave2.Name = "btnSave2"
        Me.btnSave2.SetImageXGap = 0
        Me.btnSave2.SetImageYGap = 0
        Me.btnSave2.SetXGap = 0
        Me.btnSave2.SetYGap = 0
        Me.btnSave2.Size = New System.Drawing.Size(88, 56)
        Me.btnSave2.TabIndex = 0
        Me.btnSave2.Text = "선택"
        Me.btnSave2.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnDelete.fnSoftButton = False
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(216, 8)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.SetImageXGap = 0
        Me.btnDelete.SetImageYGap = 0
        Me.btnDelete.SetXGap = 0
        Me.btnDelete.SetYGap = 0
        Me.btnDelete.Size = New System.Drawing.Size(96, 24)
        Me.btnDelete.TabIndex = 9
        Me.btnDelete.Text = "삭제"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnModify
        '
        Me.btnModify.BackColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnModify.fnSoftButton = False
        Me.btnModify.Image = CType(resources.GetObject("btnModify.Image"), System.Drawing.Image)
        Me.btnModify.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnModify.Location = New System.Drawing.Point(112, 8)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.SetImageXGap = 0
        Me.btnModify.SetImageYGap = 0
        Me.btnModify.SetXGap = 0
        Me.btnModify.SetYGap = 0
        Me.btnModify.Size = New System.Drawing.Size(96, 24)
        Me.btnModify.TabIndex = 8
        Me.btnModify.Text = "수정"
        Me.btnModify.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnAdd.fnSoftButton = False
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(8, 8)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.SetImageXGap = 0
        Me.btnAdd.SetImageYGap = 0
        Me.btnAdd.SetXGap = 0
        Me.btnAdd.SetYGap = 0
        Me.btnAdd.Size = New System.Drawing.Size(96, 24)
        Me.btnAdd.TabIndex = 7
        Me.btnAdd.Text = "추가"
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'pnlMain
        '
        Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMain.Controls.Add(Me.lvGoods)
        Me.pnlMain.Controls.Add(Me.Splitter1)
        Me.pnlMain.Controls.Add(Me.lvList)
        Me.pnlMain.Location = New System.Drawing.Point(8, 80)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1068, 472)
        Me.pnlMain.TabIndex = 1
        '
        'lvGoods
        '
        Me.lvGoods.AllowColumnReorder = True
        Me.lvGoods.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader9, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader1, Me.ch2GoodsName, Me.ch2GoodsStd, Me.ColumnHeader5, Me.ch2GoodsCount, Me.ColumnHeader8, Me.ch2GoodsPrice, Me.ColumnHeader7, Me.ColumnHeader10})
        Me.lvGoods.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvGoods.fnAutoSizeColumn = False
        Me.lvGoods.fnAutoSort = True
        Me.lvGoods.fnAutoSortEndUpdate = True
        Me.lvGoods.fnCurrentIndex = -1
        Me.lvGoods.fnCurrentListItemKey = ""
        Me.lvGoods.fnSelectedIndex = -1
        Me.lvGoods.fnSetColumnSizeSaveTF = True
        Me.lvGoods.fnUseFilterTF = False
        Me.lvGoods.fnUseFinderTF = False
        Me.lvGoods.fnUseHideTF = False
        Me.lvGoods.FullRowSelect = True
        Me.lvGoods.GridLines = True
        Me.lvGoods.HideSelection = False
        Me.lvGoods.Location = New System.Drawing.Point(448, 0)
        Me.lvGoods.Name = "lvGoods"
        Me.lvGoods.Size = New System.Drawing.Size(620, 472)
        Me.lvGoods.SmallImageList = Me.imgList2_18
        Me.lvGoods.TabIndex = 8
        Me.lvGoods.UseCompatibleStateImageBehavior = False
        Me.lvGoods.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "식품명"
        Me.ColumnHeader6.Width = 100
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "규격"
        Me.ColumnHeader9.Width = 80
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "단위"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader12.Width = 40
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "식품설명"
        Me.ColumnHeader13.Width = 150
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "제조사"
        Me.ColumnHeader1.Width = 120
        '
        'ch2GoodsName
        '
        Me.ch2GoodsName.Text = "상품명"
        Me.ch2GoodsName.Width = 150
        '
        'ch2GoodsStd
        '
        Me.ch2GoodsStd.Text = "규격"
        Me.ch2GoodsStd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "단위"
        '
        'ch2GoodsCount
        '
        Me.ch2GoodsCount.Text = "1인분수량"
        Me.ch2GoodsCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ch2GoodsCount.Width = 70
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "단가"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader8.Width = 70
        '
        'ch2GoodsPrice
        '
        Me.ch2GoodsPrice.Text = "합계금액"
        Me.ch2GoodsPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ch2GoodsPrice.Width = 80
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "원산지"
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "비고"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(440, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 472)
        Me.Splitter1.TabIndex = 7
        Me.Splitter1.TabStop = False
        '
        'lvList
        '
        Me.lvList.AllowColumnReorder = True
        Me.lvList.CheckBoxes = True
        Me.lvList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader2, Me.ColumnHeader46, Me.ColumnHeader4, Me.ColumnHeader3})
        Me.lvList.Dock = System.Windows.Forms.DockStyle.Left
        Me.lvList.fnAutoSizeColumn = False
        Me.lvList.fnAutoSort = True
        Me.lvList.fnAutoSortEndUpdate = True
        Me.lvList.fnCurrentIndex = -1
        Me.lvList.fnCurrentListItemKey = ""
        Me.lvList.fnSelectedIndex = -1
        Me.lvList.fnSetColumnSizeSaveTF = True
        Me.lvList.fnUseFilterTF = False
        Me.lvList.fnUseFinderTF = False
        Me.lvList.fnUseHideTF = False
        Me.lvList.FullRowSelect = True
        Me.lvList.GridLines = True
        Me.lvList.HideSelection = False
        Me.lvList.Location = New System.Drawing.Point(0, 0)
        Me.lvList.Name = "lvList"
        Me.lvList.Size = New System.Drawing.Size(440, 472)
        Me.lvList.SmallImageList = Me.imgList2_18
        Me.lvList.TabIndex = 6
        Me.lvList.UseCompatibleStateImageBehavior = False
        Me.lvList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "급식종류"
        Me.ColumnHeader11.Width = 80
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "주/부식"
        Me.ColumnHeader2.Width = 80
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "레시피"
        Me.ColumnHeader46.Width = 150
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "공개"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "사용"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 40
        '
        'frmRecipeSelect
        '
        Me.AcceptButton = Nothing
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1084, 560)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlInputTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Name = "frmRecipeSelect"
        Me.Text = "레시피 선택"
        Me.Controls.SetChildIndex(Me.pnlInputTop, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.pnlMain, 0)
        Me.pnlInputTop.ResumeLayout(False)
        Me.pnlInputTop.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents pnlInputTop As System.Windows.Forms.Panel
    Friend WithEvents txtKeyword As Quariza.VistaBox
    Friend WithEvents btnSave2 As Quariza.PriviNixButtonTop
    Friend WithEvents btnAdd As Quariza.PriviNixButtonTop
    Friend WithEvents btnDelete As Quariza.PriviNixButtonTop
    Friend WithEvents cboFoodDivIdx As Quariza.VistaCombo
    Friend WithEvents btnModify As Quariza.PriviNixButtonTop
    Public WithEvents btnSearch As Quariza.PriviNixButtonTop
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lvList As Quariza.VistaList
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader46 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkPublicTF As System.Windows.Forms.CheckBox
    Friend WithEvents lvGoods As Quariza.VistaList
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ch2GoodsName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ch2GoodsStd As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ch2GoodsCount As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtServingCount As Quariza.VistaBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboProcess As Quariza.VistaCombo
    Friend WithEvents ch2GoodsPrice As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents dtpTargetDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboTimeDivIdx As Quariza.VistaCombo
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
End Class
