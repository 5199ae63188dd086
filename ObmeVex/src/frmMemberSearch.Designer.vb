<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMemberSearch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMemberSearch))
        Me.lvList = New Quariza.VistaList()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.chkUseTF = New System.Windows.Forms.CheckBox()
        Me.btnClose = New Quariza.PriviNixButtonTop()
        Me.btnModify = New Quariza.PriviNixButtonTop()
        Me.btnAdd = New Quariza.PriviNixButtonTop()
        Me.btnSelect = New Quariza.PriviNixButtonTop()
        Me.btnSearch = New Quariza.PriviNixButtonMini()
        Me.txtKeyword = New Quariza.VistaBox()
        Me.pnlSearch.SuspendLayout()
        Me.SuspendLayout()
        'btnCancel
        Me.btnCancel.Location = New System.Drawing.Point(776, 384)
        'btnOK
        Me.btnOK.Location = New System.Drawing.Point(680, 384)
        'imgList2_18
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        'lvList
        Me.lvList.AllowColumnReorder = True
        Me.lvList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.lvList.fnAutoSizeColumn = False
        Me.lvList.fnAutoSort = True
        Me.lvList.fnAutoSortEndUpdate = True
        Me.lvList.fnCurrentIndex = -1
        Me.lvList.fnCurrentListItemKey = ""
        Me.lvList.fnSelectedIndex = -1
        Me.lvList.fnSetColumnSizeSaveTF = True
        Me.lvList.fnUseFilterTF = False
        Me.lvList.fnUseFinderTF = True
        Me.lvList.fnUseHideTF = False
        Me.lvList.FullRowSelect = True
        Me.lvList.GridLines = True
        Me.lvList.HideSelection = False
        Me.lvList.Location = New System.Drawing.Point(8, 48)
        Me.lvList.Name = "lvList"
        Me.lvList.Size = New System.Drawing.Size(856, 360)
        Me.lvList.SmallImageList = Me.imgList2_18
        Me.lvList.TabIndex = 8
        Me.lvList.UseCompatibleStateImageBehavior = False
        Me.lvList.View = System.Windows.Forms.View.Details
        'ColumnHeader9
        Me.ColumnHeader9.Text = "회사명"
        Me.ColumnHeader9.Width = 180
        'ColumnHeader1
        Me.ColumnHeader1.Text = "대표전화"
        Me.ColumnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader1.Width = 100
        'ColumnHeader2
        Me.ColumnHeader2.Text = "담당자"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 80
        'ColumnHeader3
        Me.ColumnHeader3.Text = "휴대전화"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 100
        'ColumnHeader4
        Me.ColumnHeader4.Text = "주소"
        Me.ColumnHeader4.Width = 300
        'ColumnHeader5
        Me.ColumnHeader5.Text = "사용"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'pnlSearch
        Me.pnlSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlSearch.BackgroundImage = CType(resources.GetObject("pnlSearch.BackgroundImage"), System.Drawing.Image)
        Me.pnlSearch.Controls.Add(Me.chkUseTF)
        Me.pnlSearch.Controls.Add(Me.btnClose)
        Me.pnlSearch.Controls.Add(Me.btnModify)
        Me.pnlSearch.Controls.Add(Me.btnAdd)
        Me.pnlSearch.Controls.Add(Me.btnSelect)
        Me.pnlSearch.Controls.Add(Me.btnSearch)
        Me.pnlSearch.Controls.Add(Me.txtKeyword)
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearch.Location = New System.Drawing.Point(0, 0)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(872, 40)
        Me.pnlSearch.TabIndex = 7
        'chkUseTF
        Me.chkUseTF.AutoSize = True
        Me.chkUseTF.BackColor = System.Drawing.Color.Transparent
        Me.chkUseTF.ForeColor = System.Drawing.Color.White
        Me.chkUseTF.Location = New System.Drawing.Point(231, 12)
        Me.chkUseTF.Name = "chkUseTF"
        Me.chkUseTF.Size = New System.Drawing.Size(116, 16)
        Me.chkUseTF.TabIndex = 2
        Me.chkUseTF.Text = "중지 거래처 검색"
        Me.chkUseTF.UseVisualStyleBackColor = False
        'btnClose
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.fnSoftButton = False
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(776, 8)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.SetImageXGap = 0
        Me.btnClose.SetImageYGap = 0
        Me.btnClose.SetXGap = 0
        Me.btnClose.SetYGap = 0
        Me.btnClose.Size = New System.Drawing.Size(88, 24)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "창 닫기"
        Me.btnClose.UseVisualStyleBackColor = False
        'btnModify
        Me.btnModify.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnModify.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.btnModify.fnSoftButton = False
        Me.btnModify.Image = CType(resources.GetObject("btnModify.Image"), System.Drawing.Image)
        Me.btnModify.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnModify.Location = New System.Drawing.Point(600, 8)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.SetImageXGap = 0
        Me.btnModify.SetImageYGap = 0
        Me.btnModify.SetXGap = 0
        Me.btnModify.SetYGap = 0
        Me.btnModify.Size = New System.Drawing.Size(72, 24)
        Me.btnModify.TabIndex = 4
        Me.btnModify.Text = "수정"
        Me.btnModify.UseVisualStyleBackColor = False
        'btnAdd
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.btnAdd.fnSoftButton = False
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(520, 8)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.SetImageXGap = 0
        Me.btnAdd.SetImageYGap = 0
        Me.btnAdd.SetXGap = 0
        Me.btnAdd.SetYGap = 0
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 3
        Me.btnAdd.Text = "추가"
        Me.btnAdd.UseVisualStyleBackColor = False
        'btnSelect
        Me.btnSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelect.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.btnSelect.fnSoftButton = False
        Me.btnSelect.Image = CType(resources.GetObject("btnSelect.Image"), System.Drawing.Image)
        Me.btnSelect.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSelect.Location = New System.Drawing.Point(680, 8)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.SetImageXGap = 0
        Me.btnSelect.SetImageYGap = 0
        Me.btnSelect.SetXGap = 0
        Me.btnSelect.SetYGap = 0
        Me.btnSelect.Size = New System.Drawing.Size(88, 24)
        Me.btnSelect.TabIndex = 5
        Me.btnSelect.Text = "선택"
        Me.btnSelect.UseVisualStyleBackColor = False
        'btnSearch
        Me.btnSearch.BackColor = System.Drawing.SystemColors.Control
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.ButtonEnabled = True
        Me.btnSearch.ButtonType = 0
        Me.btnSearch.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.돋보기
        Me.btnSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSearch.Location = New System.Drawing.Point(183, 8)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(40, 21)
        Me.btnSearch.TabIndex = 1
        'txtKeyword
        Me.txtKeyword.fnInputAutoComma = False
        Me.txtKeyword.fnInputDecimalPoint = False
        Me.txtKeyword.fnInputMinus = False
        Me.txtKeyword.fnInputNumber = False
        Me.txtKeyword.fnInputPlus = False
        Me.txtKeyword.fnInputRequire = False
        Me.txtKeyword.fnSetBackColorChange = True
        Me.txtKeyword.fnSetEnterToTabTF = False
        Me.txtKeyword.fnTextDefault = "검색어"
        Me.txtKeyword.Location = New System.Drawing.Point(8, 8)
        Me.txtKeyword.MaxLength = 100
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(176, 21)
        Me.txtKeyword.TabIndex = 0
        'frmMemberSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(872, 416)
        Me.Controls.Add(Me.lvList)
        Me.Controls.Add(Me.pnlSearch)
        Me.Name = "frmMemberSearch"
        Me.Text = "거래처 조회"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.pnlSearch, 0)
        Me.Controls.SetChildIndex(Me.lvList, 0)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvList As Quariza.VistaList
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Public WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents chkUseTF As System.Windows.Forms.CheckBox
    Friend WithEvents btnClose As Quariza.PriviNixButtonTop
    Friend WithEvents btnModify As Quariza.PriviNixButtonTop
    Friend WithEvents btnAdd As Quariza.PriviNixButtonTop
    Friend WithEvents btnSelect As Quariza.PriviNixButtonTop
    Public WithEvents btnSearch As Quariza.PriviNixButtonMini
    Public WithEvents txtKeyword As Quariza.VistaBox
End Class
