<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectRecipe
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectRecipe))
        Me.rdoSelect = New System.Windows.Forms.RadioButton()
        Me.txtRecipeName = New Quariza.VistaBox()
        Me.rdoNew_TRUE = New System.Windows.Forms.RadioButton()
        Me.btnAdd = New Quariza.PriviNixButtonTop()
        Me.btnSearch = New Quariza.PriviNixButtonTop()
        Me.txtKeyword = New Quariza.VistaBox()
        Me.txtFoodDIvName = New Quariza.VistaBox()
        Me.rdoNew = New System.Windows.Forms.Panel()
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
        Me.cboFoodDivIdx = New Quariza.VistaCombo()
        Me.cboTimeDivIdx = New Quariza.VistaCombo()
        Me.chkPublicTF = New System.Windows.Forms.CheckBox()
        Me.rdoNew.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(816, 631)
        Me.btnCancel.TabIndex = 10
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(720, 631)
        Me.btnOK.TabIndex = 9
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'rdoSelect
        '
        Me.rdoSelect.BackColor = System.Drawing.Color.Transparent
        Me.rdoSelect.Checked = True
        Me.rdoSelect.Location = New System.Drawing.Point(8, 32)
        Me.rdoSelect.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoSelect.Name = "rdoSelect"
        Me.rdoSelect.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoSelect.Size = New System.Drawing.Size(80, 21)
        Me.rdoSelect.TabIndex = 1
        Me.rdoSelect.TabStop = True
        Me.rdoSelect.Text = "선택"
        Me.rdoSelect.UseVisualStyleBackColor = False
        '
        'txtRecipeName
        '
        Me.txtRecipeName.fnAutoTrimTF = True
        Me.txtRecipeName.fnInputAutoComma = False
        Me.txtRecipeName.fnInputDecimalPoint = False
        Me.txtRecipeName.fnInputMinus = False
        Me.txtRecipeName.fnInputNumber = False
        Me.txtRecipeName.fnInputPlus = False
        Me.txtRecipeName.fnInputRequire = False
        Me.txtRecipeName.fnSetBackColorChange = True
        Me.txtRecipeName.fnSetEnterToTabTF = False
        Me.txtRecipeName.fnTextDefault = ""
        Me.txtRecipeName.Location = New System.Drawing.Point(200, 16)
        Me.txtRecipeName.MaxLength = 100
        Me.txtRecipeName.Name = "txtRecipeName"
        Me.txtRecipeName.Size = New System.Drawing.Size(296, 21)
        Me.txtRecipeName.TabIndex = 2
        '
        'rdoNew_TRUE
        '
        Me.rdoNew_TRUE.BackColor = System.Drawing.Color.Transparent
        Me.rdoNew_TRUE.Location = New System.Drawing.Point(8, 0)
        Me.rdoNew_TRUE.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoNew_TRUE.Name = "rdoNew_TRUE"
        Me.rdoNew_TRUE.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoNew_TRUE.Size = New System.Drawing.Size(80, 21)
        Me.rdoNew_TRUE.TabIndex = 0
        Me.rdoNew_TRUE.TabStop = True
        Me.rdoNew_TRUE.Text = "신규입력"
        Me.rdoNew_TRUE.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnAdd.fnSoftButton = False
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(504, 14)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.SetImageXGap = 0
        Me.btnAdd.SetImageYGap = 0
        Me.btnAdd.SetXGap = 0
        Me.btnAdd.SetYGap = 0
        Me.btnAdd.Size = New System.Drawing.Size(80, 24)
        Me.btnAdd.TabIndex = 3
        Me.btnAdd.TabStop = False
        Me.btnAdd.Text = "설정"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnSearch.fnSoftButton = False
        Me.btnSearch.Image = CType(resources.GetObject("btnSearch.Image"), System.Drawing.Image)
        Me.btnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSearch.Location = New System.Drawing.Point(504, 46)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.SetImageXGap = 0
        Me.btnSearch.SetImageYGap = 0
        Me.btnSearch.SetXGap = 8
        Me.btnSearch.SetYGap = 0
        Me.btnSearch.Size = New System.Drawing.Size(80, 24)
        Me.btnSearch.TabIndex = 7
        Me.btnSearch.Tag = "UseTF"
        Me.btnSearch.Text = "조회"
        Me.btnSearch.UseVisualStyleBackColor = False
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
        Me.txtKeyword.fnTextDefault = "리스트 검색"
        Me.txtKeyword.Location = New System.Drawing.Point(304, 48)
        Me.txtKeyword.MaxLength = 100
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(192, 21)
        Me.txtKeyword.TabIndex = 6
        '
        'txtFoodDIvName
        '
        Me.txtFoodDIvName.fnAutoTrimTF = True
        Me.txtFoodDIvName.fnInputAutoComma = False
        Me.txtFoodDIvName.fnInputDecimalPoint = False
        Me.txtFoodDIvName.fnInputMinus = False
        Me.txtFoodDIvName.fnInputNumber = False
        Me.txtFoodDIvName.fnInputPlus = False
        Me.txtFoodDIvName.fnInputRequire = False
        Me.txtFoodDIvName.fnSetBackColorChange = True
        Me.txtFoodDIvName.fnSetEnterToTabTF = False
        Me.txtFoodDIvName.fnTextDefault = "주/부식구분"
        Me.txtFoodDIvName.Location = New System.Drawing.Point(96, 16)
        Me.txtFoodDIvName.MaxLength = 100
        Me.txtFoodDIvName.Name = "txtFoodDIvName"
        Me.txtFoodDIvName.Size = New System.Drawing.Size(96, 21)
        Me.txtFoodDIvName.TabIndex = 1
        '
        'rdoNew
        '
        Me.rdoNew.Controls.Add(Me.rdoNew_TRUE)
        Me.rdoNew.Controls.Add(Me.rdoSelect)
        Me.rdoNew.Location = New System.Drawing.Point(8, 16)
        Me.rdoNew.Name = "rdoNew"
        Me.rdoNew.Size = New System.Drawing.Size(88, 64)
        Me.rdoNew.TabIndex = 12
        '
        'pnlMain
        '
        Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMain.Controls.Add(Me.lvGoods)
        Me.pnlMain.Controls.Add(Me.Splitter1)
        Me.pnlMain.Controls.Add(Me.lvList)
        Me.pnlMain.Location = New System.Drawing.Point(96, 80)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(808, 544)
        Me.pnlMain.TabIndex = 14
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
        Me.lvGoods.Location = New System.Drawing.Point(464, 0)
        Me.lvGoods.Name = "lvGoods"
        Me.lvGoods.Size = New System.Drawing.Size(344, 544)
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
        Me.Splitter1.Location = New System.Drawing.Point(456, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 544)
        Me.Splitter1.TabIndex = 7
        Me.Splitter1.TabStop = False
        '
        'lvList
        '
        Me.lvList.AllowColumnReorder = True
        Me.lvList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader2, Me.ColumnHeader46, Me.ColumnHeader4})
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
        Me.lvList.Size = New System.Drawing.Size(456, 544)
        Me.lvList.SmallImageList = Me.imgList2_18
        Me.lvList.TabIndex = 6
        Me.lvList.UseCompatibleStateImageBehavior = False
        Me.lvList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "시간"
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
        Me.ColumnHeader4.Text = "등록현장"
        Me.ColumnHeader4.Width = 120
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
        Me.cboFoodDivIdx.Location = New System.Drawing.Point(200, 48)
        Me.cboFoodDivIdx.Name = "cboFoodDivIdx"
        Me.cboFoodDivIdx.Size = New System.Drawing.Size(96, 21)
        Me.cboFoodDivIdx.TabIndex = 5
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
        Me.cboTimeDivIdx.Location = New System.Drawing.Point(96, 48)
        Me.cboTimeDivIdx.Name = "cboTimeDivIdx"
        Me.cboTimeDivIdx.Size = New System.Drawing.Size(96, 21)
        Me.cboTimeDivIdx.TabIndex = 4
        '
        'chkPublicTF
        '
        Me.chkPublicTF.BackColor = System.Drawing.Color.Transparent
        Me.chkPublicTF.Checked = True
        Me.chkPublicTF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPublicTF.ForeColor = System.Drawing.Color.Black
        Me.chkPublicTF.Location = New System.Drawing.Point(592, 48)
        Me.chkPublicTF.Name = "chkPublicTF"
        Me.chkPublicTF.Size = New System.Drawing.Size(72, 21)
        Me.chkPublicTF.TabIndex = 15
        Me.chkPublicTF.Text = "공개포함"
        Me.chkPublicTF.UseVisualStyleBackColor = False
        '
        'frmSelectRecipe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(912, 663)
        Me.Controls.Add(Me.chkPublicTF)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.rdoNew)
        Me.Controls.Add(Me.cboTimeDivIdx)
        Me.Controls.Add(Me.cboFoodDivIdx)
        Me.Controls.Add(Me.txtFoodDIvName)
        Me.Controls.Add(Me.txtRecipeName)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.txtKeyword)
        Me.Name = "frmSelectRecipe"
        Me.Text = "레시피 선택"
        Me.Controls.SetChildIndex(Me.txtKeyword, 0)
        Me.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.Controls.SetChildIndex(Me.btnAdd, 0)
        Me.Controls.SetChildIndex(Me.txtRecipeName, 0)
        Me.Controls.SetChildIndex(Me.txtFoodDIvName, 0)
        Me.Controls.SetChildIndex(Me.cboFoodDivIdx, 0)
        Me.Controls.SetChildIndex(Me.cboTimeDivIdx, 0)
        Me.Controls.SetChildIndex(Me.rdoNew, 0)
        Me.Controls.SetChildIndex(Me.pnlMain, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.chkPublicTF, 0)
        Me.rdoNew.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdoSelect As System.Windows.Forms.RadioButton
    Friend WithEvents txtRecipeName As Quariza.VistaBox
    Friend WithEvents rdoNew_TRUE As System.Windows.Forms.RadioButton
    Friend WithEvents btnAdd As Quariza.PriviNixButtonTop
    Public WithEvents btnSearch As Quariza.PriviNixButtonTop
    Friend WithEvents txtKeyword As Quariza.VistaBox
    Friend WithEvents txtFoodDIvName As Quariza.VistaBox
    Friend WithEvents rdoNew As System.Windows.Forms.Panel
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lvGoods As Quariza.VistaList
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ch2GoodsName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ch2GoodsStd As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ch2GoodsCount As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ch2GoodsPrice As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents lvList As Quariza.VistaList
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader46 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cboFoodDivIdx As Quariza.VistaCombo
    Friend WithEvents cboTimeDivIdx As Quariza.VistaCombo
    Friend WithEvents chkPublicTF As System.Windows.Forms.CheckBox

End Class
