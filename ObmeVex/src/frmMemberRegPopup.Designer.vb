<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMemberRegPopup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMemberRegPopup))
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("OEM")
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("생산")
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("가나다라마바사아자차")
        Me.pnMain_Right = New Quariza.VistaFlatPanel()
        Me.lvTimeDiv = New Quariza.VistaList()
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label52 = New System.Windows.Forms.Label()
        Me.rdoProcess = New System.Windows.Forms.Panel()
        Me.rdoProcess_A = New System.Windows.Forms.RadioButton()
        Me.rdoProcess_B = New System.Windows.Forms.RadioButton()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtOwnerMobile = New Quariza.PriviNixPhoneValue()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtTel = New Quariza.PriviNixPhoneValue()
        Me.txtMobile = New Quariza.PriviNixPhoneValue()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtEmail = New Quariza.VistaBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtMemberName = New Quariza.VistaBox()
        Me.txtZip = New Quariza.VistaBox()
        Me.txtRepresentTel = New Quariza.PriviNixPhoneValue()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.btnMap = New Quariza.PriviNixButtonMini()
        Me.btnZip = New Quariza.PriviNixButtonMini()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtFax = New Quariza.PriviNixPhoneValue()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtUptae = New Quariza.VistaBox()
        Me.txtUpjong = New Quariza.VistaBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtAddress2 = New Quariza.VistaBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCompanyOwner = New Quariza.VistaBox()
        Me.txtAddress1 = New Quariza.VistaBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtCompaNo = New Quariza.VistaBox()
        Me.txtCompanyTitle = New Quariza.VistaBox()
        Me.txtCompanyNickname = New Quariza.VistaBox()
        Me.pnMain_Right.SuspendLayout()
        Me.rdoProcess.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(696, 408)
        Me.btnCancel.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(600, 408)
        Me.btnOK.TabIndex = 1
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'pnMain_Right
        '
        Me.pnMain_Right.AutoScroll = True
        Me.pnMain_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.pnMain_Right.Controls.Add(Me.lvTimeDiv)
        Me.pnMain_Right.Controls.Add(Me.Label52)
        Me.pnMain_Right.Controls.Add(Me.rdoProcess)
        Me.pnMain_Right.Controls.Add(Me.Label23)
        Me.pnMain_Right.Controls.Add(Me.txtOwnerMobile)
        Me.pnMain_Right.Controls.Add(Me.Label2)
        Me.pnMain_Right.Controls.Add(Me.Label30)
        Me.pnMain_Right.Controls.Add(Me.txtTel)
        Me.pnMain_Right.Controls.Add(Me.txtMobile)
        Me.pnMain_Right.Controls.Add(Me.Label51)
        Me.pnMain_Right.Controls.Add(Me.txtEmail)
        Me.pnMain_Right.Controls.Add(Me.Label50)
        Me.pnMain_Right.Controls.Add(Me.Label31)
        Me.pnMain_Right.Controls.Add(Me.txtMemberName)
        Me.pnMain_Right.Controls.Add(Me.txtZip)
        Me.pnMain_Right.Controls.Add(Me.txtRepresentTel)
        Me.pnMain_Right.Controls.Add(Me.Label32)
        Me.pnMain_Right.Controls.Add(Me.btnMap)
        Me.pnMain_Right.Controls.Add(Me.btnZip)
        Me.pnMain_Right.Controls.Add(Me.Label33)
        Me.pnMain_Right.Controls.Add(Me.txtFax)
        Me.pnMain_Right.Controls.Add(Me.Label3)
        Me.pnMain_Right.Controls.Add(Me.Label7)
        Me.pnMain_Right.Controls.Add(Me.txtUptae)
        Me.pnMain_Right.Controls.Add(Me.txtUpjong)
        Me.pnMain_Right.Controls.Add(Me.Label8)
        Me.pnMain_Right.Controls.Add(Me.txtAddress2)
        Me.pnMain_Right.Controls.Add(Me.Label10)
        Me.pnMain_Right.Controls.Add(Me.txtCompanyOwner)
        Me.pnMain_Right.Controls.Add(Me.txtAddress1)
        Me.pnMain_Right.Controls.Add(Me.Label13)
        Me.pnMain_Right.Controls.Add(Me.Label1)
        Me.pnMain_Right.Controls.Add(Me.Label15)
        Me.pnMain_Right.Controls.Add(Me.txtCompaNo)
        Me.pnMain_Right.Controls.Add(Me.txtCompanyTitle)
        Me.pnMain_Right.Controls.Add(Me.txtCompanyNickname)
        Me.pnMain_Right.fnColorType = Quariza.VistaFlatPanel.ColorType.Green
        Me.pnMain_Right.fnSetText = ""
        Me.pnMain_Right.fnTitleVisibleTF = False
        Me.pnMain_Right.Location = New System.Drawing.Point(8, 8)
        Me.pnMain_Right.Name = "pnMain_Right"
        Me.pnMain_Right.Size = New System.Drawing.Size(776, 392)
        Me.pnMain_Right.TabIndex = 0
        '
        'lvTimeDiv
        '
        Me.lvTimeDiv.AllowColumnReorder = True
        Me.lvTimeDiv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvTimeDiv.CheckBoxes = True
        Me.lvTimeDiv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader23})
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
        ListViewItem1.StateImageIndex = 0
        ListViewItem2.StateImageIndex = 0
        ListViewItem3.StateImageIndex = 0
        Me.lvTimeDiv.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3})
        Me.lvTimeDiv.Location = New System.Drawing.Point(120, 280)
        Me.lvTimeDiv.Name = "lvTimeDiv"
        Me.lvTimeDiv.Size = New System.Drawing.Size(616, 96)
        Me.lvTimeDiv.SmallImageList = Me.imgList2_18
        Me.lvTimeDiv.TabIndex = 181
        Me.lvTimeDiv.UseCompatibleStateImageBehavior = False
        Me.lvTimeDiv.View = System.Windows.Forms.View.SmallIcon
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "구분"
        Me.ColumnHeader23.Width = 100
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Location = New System.Drawing.Point(408, 24)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(72, 21)
        Me.Label52.TabIndex = 2
        Me.Label52.Text = "사용여부"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rdoProcess
        '
        Me.rdoProcess.BackColor = System.Drawing.Color.Transparent
        Me.rdoProcess.Controls.Add(Me.rdoProcess_A)
        Me.rdoProcess.Controls.Add(Me.rdoProcess_B)
        Me.rdoProcess.Location = New System.Drawing.Point(488, 22)
        Me.rdoProcess.Name = "rdoProcess"
        Me.rdoProcess.Size = New System.Drawing.Size(136, 24)
        Me.rdoProcess.TabIndex = 3
        '
        'rdoProcess_A
        '
        Me.rdoProcess_A.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rdoProcess_A.BackColor = System.Drawing.Color.Transparent
        Me.rdoProcess_A.Checked = True
        Me.rdoProcess_A.ForeColor = System.Drawing.Color.Black
        Me.rdoProcess_A.Location = New System.Drawing.Point(0, 2)
        Me.rdoProcess_A.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoProcess_A.Name = "rdoProcess_A"
        Me.rdoProcess_A.Size = New System.Drawing.Size(56, 21)
        Me.rdoProcess_A.TabIndex = 0
        Me.rdoProcess_A.TabStop = True
        Me.rdoProcess_A.Text = "사용"
        Me.rdoProcess_A.UseVisualStyleBackColor = False
        '
        'rdoProcess_B
        '
        Me.rdoProcess_B.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rdoProcess_B.BackColor = System.Drawing.Color.Transparent
        Me.rdoProcess_B.ForeColor = System.Drawing.Color.Black
        Me.rdoProcess_B.Location = New System.Drawing.Point(64, 2)
        Me.rdoProcess_B.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoProcess_B.Name = "rdoProcess_B"
        Me.rdoProcess_B.Size = New System.Drawing.Size(56, 21)
        Me.rdoProcess_B.TabIndex = 1
        Me.rdoProcess_B.Text = "중지"
        Me.rdoProcess_B.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(40, 216)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(72, 21)
        Me.Label23.TabIndex = 26
        Me.Label23.Text = "담당자명"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOwnerMobile
        '
        Me.txtOwnerMobile.BackColor = System.Drawing.Color.Transparent
        Me.txtOwnerMobile.fnBackColor = System.Drawing.Color.White
        Me.txtOwnerMobile.fnNumberType = Quariza.PriviNixPhoneValue.InputType.Mobile
        Me.txtOwnerMobile.fnReadOnly = False
        Me.txtOwnerMobile.fnSetEnterToTabTF = True
        Me.txtOwnerMobile.fnSetHideMidTF = False
        Me.txtOwnerMobile.fnSetNumber = ""
        Me.txtOwnerMobile.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtOwnerMobile.Location = New System.Drawing.Point(488, 88)
        Me.txtOwnerMobile.Name = "txtOwnerMobile"
        Me.txtOwnerMobile.Size = New System.Drawing.Size(208, 21)
        Me.txtOwnerMobile.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(40, 280)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 21)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "매출구분"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(40, 248)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(72, 21)
        Me.Label30.TabIndex = 30
        Me.Label30.Text = "휴대전화"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTel
        '
        Me.txtTel.BackColor = System.Drawing.Color.Transparent
        Me.txtTel.fnBackColor = System.Drawing.Color.White
        Me.txtTel.fnNumberType = Quariza.PriviNixPhoneValue.InputType.Tel
        Me.txtTel.fnReadOnly = False
        Me.txtTel.fnSetEnterToTabTF = True
        Me.txtTel.fnSetHideMidTF = False
        Me.txtTel.fnSetNumber = ""
        Me.txtTel.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtTel.Location = New System.Drawing.Point(488, 184)
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Size = New System.Drawing.Size(208, 21)
        Me.txtTel.TabIndex = 25
        '
        'txtMobile
        '
        Me.txtMobile.BackColor = System.Drawing.Color.Transparent
        Me.txtMobile.fnBackColor = System.Drawing.Color.White
        Me.txtMobile.fnNumberType = Quariza.PriviNixPhoneValue.InputType.Tel
        Me.txtMobile.fnReadOnly = False
        Me.txtMobile.fnSetEnterToTabTF = True
        Me.txtMobile.fnSetHideMidTF = False
        Me.txtMobile.fnSetNumber = ""
        Me.txtMobile.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtMobile.Location = New System.Drawing.Point(120, 248)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(224, 21)
        Me.txtMobile.TabIndex = 31
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(408, 184)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(72, 21)
        Me.Label51.TabIndex = 24
        Me.Label51.Text = "사무실전화"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmail
        '
        Me.txtEmail.fnInputAutoComma = False
        Me.txtEmail.fnInputDecimalPoint = False
        Me.txtEmail.fnInputMinus = False
        Me.txtEmail.fnInputNumber = False
        Me.txtEmail.fnInputPlus = False
        Me.txtEmail.fnInputRequire = False
        Me.txtEmail.fnSetBackColorChange = True
        Me.txtEmail.fnSetEnterToTabTF = True
        Me.txtEmail.fnTextDefault = ""
        Me.txtEmail.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtEmail.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txtEmail.Location = New System.Drawing.Point(488, 248)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(184, 21)
        Me.txtEmail.TabIndex = 33
        Me.txtEmail.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(368, 88)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(112, 21)
        Me.Label50.TabIndex = 10
        Me.Label50.Text = "대표자전화번호"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(408, 248)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(72, 21)
        Me.Label31.TabIndex = 32
        Me.Label31.Text = "메일주소"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMemberName
        '
        Me.txtMemberName.fnInputAutoComma = False
        Me.txtMemberName.fnInputDecimalPoint = False
        Me.txtMemberName.fnInputMinus = False
        Me.txtMemberName.fnInputNumber = False
        Me.txtMemberName.fnInputPlus = False
        Me.txtMemberName.fnInputRequire = False
        Me.txtMemberName.fnSetBackColorChange = True
        Me.txtMemberName.fnSetEnterToTabTF = True
        Me.txtMemberName.fnTextDefault = ""
        Me.txtMemberName.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtMemberName.Location = New System.Drawing.Point(120, 216)
        Me.txtMemberName.MaxLength = 100
        Me.txtMemberName.Name = "txtMemberName"
        Me.txtMemberName.Size = New System.Drawing.Size(224, 21)
        Me.txtMemberName.TabIndex = 27
        '
        'txtZip
        '
        Me.txtZip.fnInputAutoComma = False
        Me.txtZip.fnInputDecimalPoint = False
        Me.txtZip.fnInputMinus = False
        Me.txtZip.fnInputNumber = False
        Me.txtZip.fnInputPlus = False
        Me.txtZip.fnInputRequire = False
        Me.txtZip.fnSetBackColorChange = True
        Me.txtZip.fnSetEnterToTabTF = True
        Me.txtZip.fnTextDefault = ""
        Me.txtZip.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtZip.Location = New System.Drawing.Point(120, 120)
        Me.txtZip.MaxLength = 100
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(64, 21)
        Me.txtZip.TabIndex = 13
        Me.txtZip.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRepresentTel
        '
        Me.txtRepresentTel.BackColor = System.Drawing.Color.Transparent
        Me.txtRepresentTel.fnBackColor = System.Drawing.Color.White
        Me.txtRepresentTel.fnNumberType = Quariza.PriviNixPhoneValue.InputType.Mobile
        Me.txtRepresentTel.fnReadOnly = False
        Me.txtRepresentTel.fnSetEnterToTabTF = True
        Me.txtRepresentTel.fnSetHideMidTF = False
        Me.txtRepresentTel.fnSetNumber = ""
        Me.txtRepresentTel.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtRepresentTel.Location = New System.Drawing.Point(120, 184)
        Me.txtRepresentTel.Name = "txtRepresentTel"
        Me.txtRepresentTel.Size = New System.Drawing.Size(224, 21)
        Me.txtRepresentTel.TabIndex = 23
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(40, 184)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(72, 21)
        Me.Label32.TabIndex = 22
        Me.Label32.Text = "대표전화"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnMap
        '
        Me.btnMap.BackgroundImage = CType(resources.GetObject("btnMap.BackgroundImage"), System.Drawing.Image)
        Me.btnMap.ButtonEnabled = True
        Me.btnMap.ButtonType = 6
        Me.btnMap.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.Map
        Me.btnMap.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnMap.Location = New System.Drawing.Point(656, 120)
        Me.btnMap.Name = "btnMap"
        Me.btnMap.Size = New System.Drawing.Size(40, 21)
        Me.btnMap.TabIndex = 17
        '
        'btnZip
        '
        Me.btnZip.BackgroundImage = CType(resources.GetObject("btnZip.BackgroundImage"), System.Drawing.Image)
        Me.btnZip.ButtonEnabled = True
        Me.btnZip.ButtonType = 0
        Me.btnZip.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.Zip
        Me.btnZip.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnZip.Location = New System.Drawing.Point(192, 120)
        Me.btnZip.Name = "btnZip"
        Me.btnZip.Size = New System.Drawing.Size(40, 21)
        Me.btnZip.TabIndex = 14
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(408, 216)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(72, 21)
        Me.Label33.TabIndex = 28
        Me.Label33.Text = "팩스"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFax
        '
        Me.txtFax.BackColor = System.Drawing.Color.Transparent
        Me.txtFax.fnBackColor = System.Drawing.Color.White
        Me.txtFax.fnNumberType = Quariza.PriviNixPhoneValue.InputType.Mobile
        Me.txtFax.fnReadOnly = False
        Me.txtFax.fnSetEnterToTabTF = True
        Me.txtFax.fnSetHideMidTF = False
        Me.txtFax.fnSetNumber = ""
        Me.txtFax.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtFax.Location = New System.Drawing.Point(488, 216)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(184, 21)
        Me.txtFax.TabIndex = 29
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(409, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 21)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "사업자번호"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(40, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 21)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "주소"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUptae
        '
        Me.txtUptae.fnInputAutoComma = False
        Me.txtUptae.fnInputDecimalPoint = False
        Me.txtUptae.fnInputMinus = False
        Me.txtUptae.fnInputNumber = False
        Me.txtUptae.fnInputPlus = False
        Me.txtUptae.fnInputRequire = False
        Me.txtUptae.fnSetBackColorChange = True
        Me.txtUptae.fnSetEnterToTabTF = True
        Me.txtUptae.fnTextDefault = ""
        Me.txtUptae.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtUptae.Location = New System.Drawing.Point(120, 152)
        Me.txtUptae.MaxLength = 100
        Me.txtUptae.Name = "txtUptae"
        Me.txtUptae.Size = New System.Drawing.Size(224, 21)
        Me.txtUptae.TabIndex = 19
        '
        'txtUpjong
        '
        Me.txtUpjong.fnInputAutoComma = False
        Me.txtUpjong.fnInputDecimalPoint = False
        Me.txtUpjong.fnInputMinus = False
        Me.txtUpjong.fnInputNumber = False
        Me.txtUpjong.fnInputPlus = False
        Me.txtUpjong.fnInputRequire = False
        Me.txtUpjong.fnSetBackColorChange = True
        Me.txtUpjong.fnSetEnterToTabTF = True
        Me.txtUpjong.fnTextDefault = ""
        Me.txtUpjong.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtUpjong.Location = New System.Drawing.Point(488, 152)
        Me.txtUpjong.MaxLength = 100
        Me.txtUpjong.Name = "txtUpjong"
        Me.txtUpjong.Size = New System.Drawing.Size(208, 21)
        Me.txtUpjong.TabIndex = 21
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(40, 152)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 21)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "업태"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAddress2
        '
        Me.txtAddress2.fnInputAutoComma = False
        Me.txtAddress2.fnInputDecimalPoint = False
        Me.txtAddress2.fnInputMinus = False
        Me.txtAddress2.fnInputNumber = False
        Me.txtAddress2.fnInputPlus = False
        Me.txtAddress2.fnInputRequire = False
        Me.txtAddress2.fnSetBackColorChange = True
        Me.txtAddress2.fnSetEnterToTabTF = False
        Me.txtAddress2.fnTextDefault = ""
        Me.txtAddress2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtAddress2.Location = New System.Drawing.Point(488, 120)
        Me.txtAddress2.MaxLength = 100
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(160, 21)
        Me.txtAddress2.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(408, 152)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 21)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "종목"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCompanyOwner
        '
        Me.txtCompanyOwner.fnInputAutoComma = False
        Me.txtCompanyOwner.fnInputDecimalPoint = False
        Me.txtCompanyOwner.fnInputMinus = False
        Me.txtCompanyOwner.fnInputNumber = False
        Me.txtCompanyOwner.fnInputPlus = False
        Me.txtCompanyOwner.fnInputRequire = False
        Me.txtCompanyOwner.fnSetBackColorChange = True
        Me.txtCompanyOwner.fnSetEnterToTabTF = True
        Me.txtCompanyOwner.fnTextDefault = ""
        Me.txtCompanyOwner.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtCompanyOwner.Location = New System.Drawing.Point(120, 88)
        Me.txtCompanyOwner.MaxLength = 100
        Me.txtCompanyOwner.Name = "txtCompanyOwner"
        Me.txtCompanyOwner.Size = New System.Drawing.Size(224, 21)
        Me.txtCompanyOwner.TabIndex = 9
        '
        'txtAddress1
        '
        Me.txtAddress1.fnInputAutoComma = False
        Me.txtAddress1.fnInputDecimalPoint = False
        Me.txtAddress1.fnInputMinus = False
        Me.txtAddress1.fnInputNumber = False
        Me.txtAddress1.fnInputPlus = False
        Me.txtAddress1.fnInputRequire = False
        Me.txtAddress1.fnSetBackColorChange = True
        Me.txtAddress1.fnSetEnterToTabTF = True
        Me.txtAddress1.fnTextDefault = ""
        Me.txtAddress1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtAddress1.Location = New System.Drawing.Point(239, 120)
        Me.txtAddress1.MaxLength = 100
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(241, 21)
        Me.txtAddress1.TabIndex = 15
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(40, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 21)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "정식명칭"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(40, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "약식명칭"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(40, 88)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 21)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "대표자"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCompaNo
        '
        Me.txtCompaNo.fnInputAutoComma = False
        Me.txtCompaNo.fnInputDecimalPoint = False
        Me.txtCompaNo.fnInputMinus = True
        Me.txtCompaNo.fnInputNumber = True
        Me.txtCompaNo.fnInputPlus = False
        Me.txtCompaNo.fnInputRequire = False
        Me.txtCompaNo.fnSetBackColorChange = True
        Me.txtCompaNo.fnSetEnterToTabTF = True
        Me.txtCompaNo.fnTextDefault = ""
        Me.txtCompaNo.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtCompaNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCompaNo.Location = New System.Drawing.Point(488, 56)
        Me.txtCompaNo.MaxLength = 20
        Me.txtCompaNo.Name = "txtCompaNo"
        Me.txtCompaNo.Size = New System.Drawing.Size(208, 21)
        Me.txtCompaNo.TabIndex = 7
        Me.txtCompaNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCompanyTitle
        '
        Me.txtCompanyTitle.fnInputAutoComma = False
        Me.txtCompanyTitle.fnInputDecimalPoint = False
        Me.txtCompanyTitle.fnInputMinus = False
        Me.txtCompanyTitle.fnInputNumber = False
        Me.txtCompanyTitle.fnInputPlus = False
        Me.txtCompanyTitle.fnInputRequire = False
        Me.txtCompanyTitle.fnSetBackColorChange = True
        Me.txtCompanyTitle.fnSetEnterToTabTF = True
        Me.txtCompanyTitle.fnTextDefault = ""
        Me.txtCompanyTitle.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtCompanyTitle.Location = New System.Drawing.Point(120, 56)
        Me.txtCompanyTitle.MaxLength = 100
        Me.txtCompanyTitle.Name = "txtCompanyTitle"
        Me.txtCompanyTitle.Size = New System.Drawing.Size(224, 21)
        Me.txtCompanyTitle.TabIndex = 5
        '
        'txtCompanyNickname
        '
        Me.txtCompanyNickname.fnInputAutoComma = False
        Me.txtCompanyNickname.fnInputDecimalPoint = False
        Me.txtCompanyNickname.fnInputMinus = False
        Me.txtCompanyNickname.fnInputNumber = False
        Me.txtCompanyNickname.fnInputPlus = False
        Me.txtCompanyNickname.fnInputRequire = False
        Me.txtCompanyNickname.fnSetBackColorChange = True
        Me.txtCompanyNickname.fnSetEnterToTabTF = True
        Me.txtCompanyNickname.fnTextDefault = ""
        Me.txtCompanyNickname.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtCompanyNickname.Location = New System.Drawing.Point(120, 24)
        Me.txtCompanyNickname.MaxLength = 100
        Me.txtCompanyNickname.Name = "txtCompanyNickname"
        Me.txtCompanyNickname.Size = New System.Drawing.Size(224, 21)
        Me.txtCompanyNickname.TabIndex = 1
        '
        'frmMemberRegPopup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(792, 440)
        Me.Controls.Add(Me.pnMain_Right)
        Me.Name = "frmMemberRegPopup"
        Me.Text = "거래처 등록"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.pnMain_Right, 0)
        Me.pnMain_Right.ResumeLayout(False)
        Me.pnMain_Right.PerformLayout()
        Me.rdoProcess.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnMain_Right As Quariza.VistaFlatPanel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtOwnerMobile As Quariza.PriviNixPhoneValue
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtTel As Quariza.PriviNixPhoneValue
    Friend WithEvents txtMobile As Quariza.PriviNixPhoneValue
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As Quariza.VistaBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtMemberName As Quariza.VistaBox
    Friend WithEvents txtZip As Quariza.VistaBox
    Friend WithEvents txtRepresentTel As Quariza.PriviNixPhoneValue
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents btnMap As Quariza.PriviNixButtonMini
    Friend WithEvents btnZip As Quariza.PriviNixButtonMini
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtFax As Quariza.PriviNixPhoneValue
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtUptae As Quariza.VistaBox
    Friend WithEvents txtUpjong As Quariza.VistaBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtAddress2 As Quariza.VistaBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyOwner As Quariza.VistaBox
    Friend WithEvents txtAddress1 As Quariza.VistaBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtCompaNo As Quariza.VistaBox
    Friend WithEvents txtCompanyTitle As Quariza.VistaBox
    Friend WithEvents txtCompanyNickname As Quariza.VistaBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents rdoProcess As System.Windows.Forms.Panel
    Friend WithEvents rdoProcess_A As System.Windows.Forms.RadioButton
    Friend WithEvents rdoProcess_B As System.Windows.Forms.RadioButton
    Public WithEvents lvTimeDiv As Quariza.VistaList
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
