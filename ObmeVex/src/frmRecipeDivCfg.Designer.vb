<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecipeDivCfg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRecipeDivCfg))
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("급식종류", 0)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("주/부식구분", 0)
        Me.imgConfigType = New System.Windows.Forms.ImageList(Me.components)
        Me.lvMenu = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pnlFoodDiv = New System.Windows.Forms.Panel()
        Me.btnFoodDivDown = New System.Windows.Forms.Button()
        Me.pnlFoodDivIn = New System.Windows.Forms.Panel()
        Me.btnFoodDivColor = New Quariza.PriviNixColorSelecter2()
        Me.txtFoodDivName = New Quariza.VistaBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnFoodDivSave = New System.Windows.Forms.Button()
        Me.btnFoodDivUp = New System.Windows.Forms.Button()
        Me.lvFoodDiv = New Quariza.VistaList()
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnFoodDivInit = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnFoodDivDelete = New System.Windows.Forms.Button()
        Me.pnlTimeDiv = New System.Windows.Forms.Panel()
        Me.btnTimeDivDown = New System.Windows.Forms.Button()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.btnTimeDivColor = New Quariza.PriviNixColorSelecter2()
        Me.txtTimeDivName = New Quariza.VistaBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.btnTimeDivSave = New System.Windows.Forms.Button()
        Me.btnTimeDivUp = New System.Windows.Forms.Button()
        Me.lvTimeDiv = New Quariza.VistaList()
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnTimeDivInit = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btnTimeDivDelete = New System.Windows.Forms.Button()
        Me.pnlFoodDiv.SuspendLayout()
        Me.pnlFoodDivIn.SuspendLayout()
        Me.pnlTimeDiv.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Visible = False
        '
        'btnOK
        '
        Me.btnOK.Visible = False
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'imgConfigType
        '
        Me.imgConfigType.ImageStream = CType(resources.GetObject("imgConfigType.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgConfigType.TransparentColor = System.Drawing.Color.Transparent
        Me.imgConfigType.Images.SetKeyName(0, "i_defaultitem.gif")
        Me.imgConfigType.Images.SetKeyName(1, "i_defaultitem2.gif")
        Me.imgConfigType.Images.SetKeyName(2, "i_defaultitem3.gif")
        Me.imgConfigType.Images.SetKeyName(3, "i_defaultitem4.gif")
        '
        'lvMenu
        '
        Me.lvMenu.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvMenu.Dock = System.Windows.Forms.DockStyle.Left
        Me.lvMenu.FullRowSelect = True
        Me.lvMenu.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvMenu.HideSelection = False
        ListViewItem1.Tag = "TimeDiv"
        ListViewItem2.Tag = "FoodDiv"
        Me.lvMenu.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2})
        Me.lvMenu.Location = New System.Drawing.Point(0, 0)
        Me.lvMenu.MultiSelect = False
        Me.lvMenu.Name = "lvMenu"
        Me.lvMenu.Size = New System.Drawing.Size(160, 560)
        Me.lvMenu.SmallImageList = Me.imgConfigType
        Me.lvMenu.TabIndex = 30
        Me.lvMenu.UseCompatibleStateImageBehavior = False
        Me.lvMenu.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "컬럼0"
        Me.ColumnHeader1.Width = 135
        '
        'pnlFoodDiv
        '
        Me.pnlFoodDiv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFoodDiv.BackColor = System.Drawing.Color.White
        Me.pnlFoodDiv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFoodDiv.Controls.Add(Me.btnFoodDivDown)
        Me.pnlFoodDiv.Controls.Add(Me.pnlFoodDivIn)
        Me.pnlFoodDiv.Controls.Add(Me.btnFoodDivSave)
        Me.pnlFoodDiv.Controls.Add(Me.btnFoodDivUp)
        Me.pnlFoodDiv.Controls.Add(Me.lvFoodDiv)
        Me.pnlFoodDiv.Controls.Add(Me.btnFoodDivInit)
        Me.pnlFoodDiv.Controls.Add(Me.Label12)
        Me.pnlFoodDiv.Controls.Add(Me.btnFoodDivDelete)
        Me.pnlFoodDiv.Location = New System.Drawing.Point(168, 0)
        Me.pnlFoodDiv.Name = "pnlFoodDiv"
        Me.pnlFoodDiv.Size = New System.Drawing.Size(640, 560)
        Me.pnlFoodDiv.TabIndex = 173
        '
        'btnFoodDivDown
        '
        Me.btnFoodDivDown.Location = New System.Drawing.Point(56, 120)
        Me.btnFoodDivDown.Name = "btnFoodDivDown"
        Me.btnFoodDivDown.Size = New System.Drawing.Size(32, 24)
        Me.btnFoodDivDown.TabIndex = 10
        Me.btnFoodDivDown.Tag = "False"
        Me.btnFoodDivDown.Text = "▼"
        Me.btnFoodDivDown.UseVisualStyleBackColor = True
        '
        'pnlFoodDivIn
        '
        Me.pnlFoodDivIn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFoodDivIn.BackColor = System.Drawing.Color.White
        Me.pnlFoodDivIn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFoodDivIn.Controls.Add(Me.btnFoodDivColor)
        Me.pnlFoodDivIn.Controls.Add(Me.txtFoodDivName)
        Me.pnlFoodDivIn.Controls.Add(Me.Label7)
        Me.pnlFoodDivIn.Location = New System.Drawing.Point(16, 40)
        Me.pnlFoodDivIn.Name = "pnlFoodDivIn"
        Me.pnlFoodDivIn.Size = New System.Drawing.Size(608, 72)
        Me.pnlFoodDivIn.TabIndex = 0
        '
        'btnFoodDivColor
        '
        Me.btnFoodDivColor.BackColor = System.Drawing.Color.White
        Me.btnFoodDivColor.fnSetColor = System.Drawing.SystemColors.WindowText
        Me.btnFoodDivColor.fnSetColorArge = -16777216
        Me.btnFoodDivColor.fnSetColorRGB = "0, 0, 0"
        Me.btnFoodDivColor.fnSetColorRGB16 = "#000000"
        Me.btnFoodDivColor.fnSetColorType = Quariza.PriviNixColorSelecter2.ColorType.xmlColor
        Me.btnFoodDivColor.Location = New System.Drawing.Point(352, 22)
        Me.btnFoodDivColor.Margin = New System.Windows.Forms.Padding(0)
        Me.btnFoodDivColor.Name = "btnFoodDivColor"
        Me.btnFoodDivColor.Size = New System.Drawing.Size(32, 24)
        Me.btnFoodDivColor.TabIndex = 177
        '
        'txtFoodDivName
        '
        Me.txtFoodDivName.fnInputAutoComma = False
        Me.txtFoodDivName.fnInputDecimalPoint = False
        Me.txtFoodDivName.fnInputMinus = False
        Me.txtFoodDivName.fnInputNumber = False
        Me.txtFoodDivName.fnInputPlus = False
        Me.txtFoodDivName.fnInputRequire = False
        Me.txtFoodDivName.fnSetBackColorChange = True
        Me.txtFoodDivName.fnSetEnterToTabTF = False
        Me.txtFoodDivName.fnTextDefault = ""
        Me.txtFoodDivName.Location = New System.Drawing.Point(120, 24)
        Me.txtFoodDivName.MaxLength = 100
        Me.txtFoodDivName.Name = "txtFoodDivName"
        Me.txtFoodDivName.Size = New System.Drawing.Size(224, 21)
        Me.txtFoodDivName.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(24, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 24)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "주/부식구분명"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnFoodDivSave
        '
        Me.btnFoodDivSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFoodDivSave.Image = CType(resources.GetObject("btnFoodDivSave.Image"), System.Drawing.Image)
        Me.btnFoodDivSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFoodDivSave.Location = New System.Drawing.Point(440, 120)
        Me.btnFoodDivSave.Name = "btnFoodDivSave"
        Me.btnFoodDivSave.Size = New System.Drawing.Size(88, 24)
        Me.btnFoodDivSave.TabIndex = 2
        Me.btnFoodDivSave.Text = "저장(&S)"
        Me.btnFoodDivSave.UseVisualStyleBackColor = True
        '
        'btnFoodDivUp
        '
        Me.btnFoodDivUp.Location = New System.Drawing.Point(16, 120)
        Me.btnFoodDivUp.Name = "btnFoodDivUp"
        Me.btnFoodDivUp.Size = New System.Drawing.Size(32, 24)
        Me.btnFoodDivUp.TabIndex = 9
        Me.btnFoodDivUp.Tag = "True"
        Me.btnFoodDivUp.Text = "▲"
        Me.btnFoodDivUp.UseVisualStyleBackColor = True
        '
        'lvFoodDiv
        '
        Me.lvFoodDiv.AllowColumnReorder = True
        Me.lvFoodDiv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvFoodDiv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader21})
        Me.lvFoodDiv.fnAutoSizeColumn = False
        Me.lvFoodDiv.fnAutoSort = False
        Me.lvFoodDiv.fnAutoSortEndUpdate = True
        Me.lvFoodDiv.fnCurrentIndex = -1
        Me.lvFoodDiv.fnCurrentListItemKey = ""
        Me.lvFoodDiv.fnSelectedIndex = -1
        Me.lvFoodDiv.fnSetColumnSizeSaveTF = True
        Me.lvFoodDiv.fnUseFilterTF = False
        Me.lvFoodDiv.fnUseFinderTF = True
        Me.lvFoodDiv.fnUseHideTF = False
        Me.lvFoodDiv.FullRowSelect = True
        Me.lvFoodDiv.GridLines = True
        Me.lvFoodDiv.HideSelection = False
        Me.lvFoodDiv.Location = New System.Drawing.Point(16, 152)
        Me.lvFoodDiv.MultiSelect = False
        Me.lvFoodDiv.Name = "lvFoodDiv"
        Me.lvFoodDiv.Size = New System.Drawing.Size(608, 392)
        Me.lvFoodDiv.SmallImageList = Me.imgList2_18
        Me.lvFoodDiv.TabIndex = 4
        Me.lvFoodDiv.UseCompatibleStateImageBehavior = False
        Me.lvFoodDiv.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "주/부식구분명"
        Me.ColumnHeader21.Width = 200
        '
        'btnFoodDivInit
        '
        Me.btnFoodDivInit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFoodDivInit.Image = CType(resources.GetObject("btnFoodDivInit.Image"), System.Drawing.Image)
        Me.btnFoodDivInit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFoodDivInit.Location = New System.Drawing.Point(344, 120)
        Me.btnFoodDivInit.Name = "btnFoodDivInit"
        Me.btnFoodDivInit.Size = New System.Drawing.Size(88, 24)
        Me.btnFoodDivInit.TabIndex = 1
        Me.btnFoodDivInit.Text = "  초기화(&R)"
        Me.btnFoodDivInit.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label12.Location = New System.Drawing.Point(8, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(176, 21)
        Me.Label12.TabIndex = 178
        Me.Label12.Text = "주/부식 구분"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnFoodDivDelete
        '
        Me.btnFoodDivDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFoodDivDelete.BackgroundImage = CType(resources.GetObject("btnFoodDivDelete.BackgroundImage"), System.Drawing.Image)
        Me.btnFoodDivDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFoodDivDelete.Location = New System.Drawing.Point(536, 120)
        Me.btnFoodDivDelete.Name = "btnFoodDivDelete"
        Me.btnFoodDivDelete.Size = New System.Drawing.Size(88, 24)
        Me.btnFoodDivDelete.TabIndex = 3
        Me.btnFoodDivDelete.Text = "  삭제"
        Me.btnFoodDivDelete.UseVisualStyleBackColor = True
        '
        'pnlTimeDiv
        '
        Me.pnlTimeDiv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTimeDiv.BackColor = System.Drawing.Color.White
        Me.pnlTimeDiv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTimeDiv.Controls.Add(Me.btnTimeDivDown)
        Me.pnlTimeDiv.Controls.Add(Me.Panel9)
        Me.pnlTimeDiv.Controls.Add(Me.btnTimeDivSave)
        Me.pnlTimeDiv.Controls.Add(Me.btnTimeDivUp)
        Me.pnlTimeDiv.Controls.Add(Me.lvTimeDiv)
        Me.pnlTimeDiv.Controls.Add(Me.btnTimeDivInit)
        Me.pnlTimeDiv.Controls.Add(Me.Label24)
        Me.pnlTimeDiv.Controls.Add(Me.btnTimeDivDelete)
        Me.pnlTimeDiv.Location = New System.Drawing.Point(168, 0)
        Me.pnlTimeDiv.Name = "pnlTimeDiv"
        Me.pnlTimeDiv.Size = New System.Drawing.Size(640, 560)
        Me.pnlTimeDiv.TabIndex = 174
        '
        'btnTimeDivDown
        '
        Me.btnTimeDivDown.Location = New System.Drawing.Point(56, 120)
        Me.btnTimeDivDown.Name = "btnTimeDivDown"
        Me.btnTimeDivDown.Size = New System.Drawing.Size(32, 24)
        Me.btnTimeDivDown.TabIndex = 10
        Me.btnTimeDivDown.Tag = "False"
        Me.btnTimeDivDown.Text = "▼"
        Me.btnTimeDivDown.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel9.BackColor = System.Drawing.Color.White
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.btnTimeDivColor)
        Me.Panel9.Controls.Add(Me.txtTimeDivName)
        Me.Panel9.Controls.Add(Me.Label23)
        Me.Panel9.Location = New System.Drawing.Point(16, 40)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(608, 72)
        Me.Panel9.TabIndex = 0
        '
        'btnTimeDivColor
        '
        Me.btnTimeDivColor.BackColor = System.Drawing.Color.White
        Me.btnTimeDivColor.fnSetColor = System.Drawing.SystemColors.WindowText
        Me.btnTimeDivColor.fnSetColorArge = -16777216
        Me.btnTimeDivColor.fnSetColorRGB = "0, 0, 0"
        Me.btnTimeDivColor.fnSetColorRGB16 = "#000000"
        Me.btnTimeDivColor.fnSetColorType = Quariza.PriviNixColorSelecter2.ColorType.xmlColor
        Me.btnTimeDivColor.Location = New System.Drawing.Point(352, 22)
        Me.btnTimeDivColor.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTimeDivColor.Name = "btnTimeDivColor"
        Me.btnTimeDivColor.Size = New System.Drawing.Size(32, 24)
        Me.btnTimeDivColor.TabIndex = 177
        '
        'txtTimeDivName
        '
        Me.txtTimeDivName.fnInputAutoComma = False
        Me.txtTimeDivName.fnInputDecimalPoint = False
        Me.txtTimeDivName.fnInputMinus = False
        Me.txtTimeDivName.fnInputNumber = False
        Me.txtTimeDivName.fnInputPlus = False
        Me.txtTimeDivName.fnInputRequire = False
        Me.txtTimeDivName.fnSetBackColorChange = True
        Me.txtTimeDivName.fnSetEnterToTabTF = False
        Me.txtTimeDivName.fnTextDefault = ""
        Me.txtTimeDivName.Location = New System.Drawing.Point(120, 24)
        Me.txtTimeDivName.MaxLength = 100
        Me.txtTimeDivName.Name = "txtTimeDivName"
        Me.txtTimeDivName.Size = New System.Drawing.Size(224, 21)
        Me.txtTimeDivName.TabIndex = 0
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(24, 22)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(88, 24)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "급식종류명"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTimeDivSave
        '
        Me.btnTimeDivSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTimeDivSave.Image = CType(resources.GetObject("btnTimeDivSave.Image"), System.Drawing.Image)
        Me.btnTimeDivSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTimeDivSave.Location = New System.Drawing.Point(440, 120)
        Me.btnTimeDivSave.Name = "btnTimeDivSave"
        Me.btnTimeDivSave.Size = New System.Drawing.Size(88, 24)
        Me.btnTimeDivSave.TabIndex = 2
        Me.btnTimeDivSave.Text = "저장(&S)"
        Me.btnTimeDivSave.UseVisualStyleBackColor = True
        '
        'btnTimeDivUp
        '
        Me.btnTimeDivUp.Location = New System.Drawing.Point(16, 120)
        Me.btnTimeDivUp.Name = "btnTimeDivUp"
        Me.btnTimeDivUp.Size = New System.Drawing.Size(32, 24)
        Me.btnTimeDivUp.TabIndex = 9
        Me.btnTimeDivUp.Tag = "True"
        Me.btnTimeDivUp.Text = "▲"
        Me.btnTimeDivUp.UseVisualStyleBackColor = True
        '
        'lvTimeDiv
        '
        Me.lvTimeDiv.AllowColumnReorder = True
        Me.lvTimeDiv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvTimeDiv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12})
        Me.lvTimeDiv.fnAutoSizeColumn = False
        Me.lvTimeDiv.fnAutoSort = False
        Me.lvTimeDiv.fnAutoSortEndUpdate = True
        Me.lvTimeDiv.fnCurrentIndex = -1
        Me.lvTimeDiv.fnCurrentListItemKey = ""
        Me.lvTimeDiv.fnSelectedIndex = -1
        Me.lvTimeDiv.fnSetColumnSizeSaveTF = True
        Me.lvTimeDiv.fnUseFilterTF = False
        Me.lvTimeDiv.fnUseFinderTF = True
        Me.lvTimeDiv.fnUseHideTF = False
        Me.lvTimeDiv.FullRowSelect = True
        Me.lvTimeDiv.GridLines = True
        Me.lvTimeDiv.HideSelection = False
        Me.lvTimeDiv.Location = New System.Drawing.Point(16, 152)
        Me.lvTimeDiv.MultiSelect = False
        Me.lvTimeDiv.Name = "lvTimeDiv"
        Me.lvTimeDiv.Size = New System.Drawing.Size(608, 392)
        Me.lvTimeDiv.SmallImageList = Me.imgList2_18
        Me.lvTimeDiv.TabIndex = 4
        Me.lvTimeDiv.UseCompatibleStateImageBehavior = False
        Me.lvTimeDiv.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "급식종류"
        Me.ColumnHeader12.Width = 300
        '
        'btnTimeDivInit
        '
        Me.btnTimeDivInit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTimeDivInit.Image = CType(resources.GetObject("btnTimeDivInit.Image"), System.Drawing.Image)
        Me.btnTimeDivInit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTimeDivInit.Location = New System.Drawing.Point(344, 120)
        Me.btnTimeDivInit.Name = "btnTimeDivInit"
        Me.btnTimeDivInit.Size = New System.Drawing.Size(88, 24)
        Me.btnTimeDivInit.TabIndex = 1
        Me.btnTimeDivInit.Text = "  초기화(&R)"
        Me.btnTimeDivInit.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label24.Location = New System.Drawing.Point(8, 8)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(176, 21)
        Me.Label24.TabIndex = 178
        Me.Label24.Text = "급식종류"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnTimeDivDelete
        '
        Me.btnTimeDivDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTimeDivDelete.BackgroundImage = CType(resources.GetObject("btnTimeDivDelete.BackgroundImage"), System.Drawing.Image)
        Me.btnTimeDivDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTimeDivDelete.Location = New System.Drawing.Point(536, 120)
        Me.btnTimeDivDelete.Name = "btnTimeDivDelete"
        Me.btnTimeDivDelete.Size = New System.Drawing.Size(88, 24)
        Me.btnTimeDivDelete.TabIndex = 3
        Me.btnTimeDivDelete.Text = "  삭제"
        Me.btnTimeDivDelete.UseVisualStyleBackColor = True
        '
        'frmRecipeDivCfg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(808, 560)
        Me.Controls.Add(Me.lvMenu)
        Me.Controls.Add(Me.pnlTimeDiv)
        Me.Controls.Add(Me.pnlFoodDiv)
        Me.Name = "frmRecipeDivCfg"
        Me.Text = "레시피 구분 설정"
        Me.Controls.SetChildIndex(Me.pnlFoodDiv, 0)
        Me.Controls.SetChildIndex(Me.pnlTimeDiv, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.lvMenu, 0)
        Me.pnlFoodDiv.ResumeLayout(False)
        Me.pnlFoodDivIn.ResumeLayout(False)
        Me.pnlFoodDivIn.PerformLayout()
        Me.pnlTimeDiv.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imgConfigType As System.Windows.Forms.ImageList
    Public WithEvents lvMenu As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlFoodDiv As System.Windows.Forms.Panel
    Friend WithEvents btnFoodDivDown As System.Windows.Forms.Button
    Friend WithEvents pnlFoodDivIn As System.Windows.Forms.Panel
    Friend WithEvents btnFoodDivColor As Quariza.PriviNixColorSelecter2
    Friend WithEvents txtFoodDivName As Quariza.VistaBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnFoodDivSave As System.Windows.Forms.Button
    Friend WithEvents btnFoodDivUp As System.Windows.Forms.Button
    Public WithEvents lvFoodDiv As Quariza.VistaList
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnFoodDivInit As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnFoodDivDelete As System.Windows.Forms.Button
    Friend WithEvents pnlTimeDiv As System.Windows.Forms.Panel
    Friend WithEvents btnTimeDivDown As System.Windows.Forms.Button
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents btnTimeDivColor As Quariza.PriviNixColorSelecter2
    Friend WithEvents txtTimeDivName As Quariza.VistaBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents btnTimeDivSave As System.Windows.Forms.Button
    Friend WithEvents btnTimeDivUp As System.Windows.Forms.Button
    Public WithEvents lvTimeDiv As Quariza.VistaList
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnTimeDivInit As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btnTimeDivDelete As System.Windows.Forms.Button
End Class
