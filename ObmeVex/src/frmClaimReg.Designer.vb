<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClaimReg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClaimReg))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblBidOrderTitle = New System.Windows.Forms.Label()
        Me.pnlContents = New Quariza.VistaFlatPanel()
        Me.btnPaste3 = New Quariza.PriviNixButtonTop()
        Me.btnPaste2 = New Quariza.PriviNixButtonTop()
        Me.btnPaste1 = New Quariza.PriviNixButtonTop()
        Me.btnFileOpen3 = New Quariza.PriviNixButtonTop()
        Me.btnFileOpenDelete3 = New Quariza.PriviNixButtonTop()
        Me.picPartImage3 = New System.Windows.Forms.PictureBox()
        Me.btnFileOpen2 = New Quariza.PriviNixButtonTop()
        Me.btnFileOpenDelete2 = New Quariza.PriviNixButtonTop()
        Me.picPartImage2 = New System.Windows.Forms.PictureBox()
        Me.btnFileOpen1 = New Quariza.PriviNixButtonTop()
        Me.btnFileOpenDelete1 = New Quariza.PriviNixButtonTop()
        Me.picPartImage1 = New System.Windows.Forms.PictureBox()
        Me.txtEtcMemo = New Quariza.VistaBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtStoreCompanyNickName = New Quariza.VistaBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCompanyNickNameIn = New Quariza.VistaBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCompanyNickNameOut = New Quariza.VistaBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtObtainGoodsPrice = New Quariza.VistaBox()
        Me.txtObtainGoodsPriceShow = New Quariza.VistaBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtObtainGoodsCount = New Quariza.VistaBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtUnitText = New Quariza.VistaBox()
        Me.txtGoodsStd = New Quariza.VistaBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtReserveDate = New Quariza.VistaBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtGoodsName = New Quariza.VistaBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnDelete = New Quariza.PriviNixButtonTop()
        Me.dtpDoDate = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtGoodsCount = New Quariza.VistaBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtEtcMemoRe = New Quariza.VistaBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.pnlContents.SuspendLayout()
        CType(Me.picPartImage3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPartImage2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPartImage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(536, 483)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(440, 483)
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.lblBidOrderTitle)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(632, 40)
        Me.Panel1.TabIndex = 0
        '
        'lblBidOrderTitle
        '
        Me.lblBidOrderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblBidOrderTitle.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblBidOrderTitle.ForeColor = System.Drawing.Color.White
        Me.lblBidOrderTitle.Location = New System.Drawing.Point(8, 10)
        Me.lblBidOrderTitle.Name = "lblBidOrderTitle"
        Me.lblBidOrderTitle.Size = New System.Drawing.Size(264, 21)
        Me.lblBidOrderTitle.TabIndex = 0
        Me.lblBidOrderTitle.Text = "클레임 정보를 입력하세요."
        Me.lblBidOrderTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlContents
        '
        Me.pnlContents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlContents.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.pnlContents.Controls.Add(Me.txtEtcMemoRe)
        Me.pnlContents.Controls.Add(Me.Label20)
        Me.pnlContents.Controls.Add(Me.dtpDoDate)
        Me.pnlContents.Controls.Add(Me.txtGoodsCount)
        Me.pnlContents.Controls.Add(Me.Label11)
        Me.pnlContents.Controls.Add(Me.Label14)
        Me.pnlContents.Controls.Add(Me.btnPaste3)
        Me.pnlContents.Controls.Add(Me.btnPaste2)
        Me.pnlContents.Controls.Add(Me.btnPaste1)
        Me.pnlContents.Controls.Add(Me.btnFileOpen3)
        Me.pnlContents.Controls.Add(Me.btnFileOpenDelete3)
        Me.pnlContents.Controls.Add(Me.picPartImage3)
        Me.pnlContents.Controls.Add(Me.btnFileOpen2)
        Me.pnlContents.Controls.Add(Me.btnFileOpenDelete2)
        Me.pnlContents.Controls.Add(Me.picPartImage2)
        Me.pnlContents.Controls.Add(Me.btnFileOpen1)
        Me.pnlContents.Controls.Add(Me.btnFileOpenDelete1)
        Me.pnlContents.Controls.Add(Me.picPartImage1)
        Me.pnlContents.Controls.Add(Me.txtEtcMemo)
        Me.pnlContents.Controls.Add(Me.Label16)
        Me.pnlContents.Controls.Add(Me.txtStoreCompanyNickName)
        Me.pnlContents.Controls.Add(Me.Label3)
        Me.pnlContents.Controls.Add(Me.txtCompanyNickNameIn)
        Me.pnlContents.Controls.Add(Me.Label1)
        Me.pnlContents.Controls.Add(Me.txtCompanyNickNameOut)
        Me.pnlContents.Controls.Add(Me.Label15)
        Me.pnlContents.Controls.Add(Me.txtObtainGoodsPrice)
        Me.pnlContents.Controls.Add(Me.txtObtainGoodsPriceShow)
        Me.pnlContents.Controls.Add(Me.Label7)
        Me.pnlContents.Controls.Add(Me.Label21)
        Me.pnlContents.Controls.Add(Me.txtObtainGoodsCount)
        Me.pnlContents.Controls.Add(Me.Label13)
        Me.pnlContents.Controls.Add(Me.txtUnitText)
        Me.pnlContents.Controls.Add(Me.txtGoodsStd)
        Me.pnlContents.Controls.Add(Me.Label17)
        Me.pnlContents.Controls.Add(Me.txtReserveDate)
        Me.pnlContents.Controls.Add(Me.Label2)
        Me.pnlContents.Controls.Add(Me.Label18)
        Me.pnlContents.Controls.Add(Me.txtGoodsName)
        Me.pnlContents.Controls.Add(Me.Label19)
        Me.pnlContents.Controls.Add(Me.Label5)
        Me.pnlContents.fnColorType = Quariza.VistaFlatPanel.ColorType.Green
        Me.pnlContents.fnSetText = ""
        Me.pnlContents.fnTitleVisibleTF = False
        Me.pnlContents.Location = New System.Drawing.Point(8, 48)
        Me.pnlContents.Name = "pnlContents"
        Me.pnlContents.Size = New System.Drawing.Size(616, 424)
        Me.pnlContents.TabIndex = 4
        '
        'btnPaste3
        '
        Me.btnPaste3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnPaste3.fnSoftButton = False
        Me.btnPaste3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPaste3.Location = New System.Drawing.Point(536, 320)
        Me.btnPaste3.Name = "btnPaste3"
        Me.btnPaste3.SetImageXGap = 0
        Me.btnPaste3.SetImageYGap = 0
        Me.btnPaste3.SetXGap = 0
        Me.btnPaste3.SetYGap = 0
        Me.btnPaste3.Size = New System.Drawing.Size(56, 24)
        Me.btnPaste3.TabIndex = 39
        Me.btnPaste3.Text = "붙여넣기"
        Me.btnPaste3.UseVisualStyleBackColor = True
        '
        'btnPaste2
        '
        Me.btnPaste2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnPaste2.fnSoftButton = False
        Me.btnPaste2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPaste2.Location = New System.Drawing.Point(344, 320)
        Me.btnPaste2.Name = "btnPaste2"
        Me.btnPaste2.SetImageXGap = 0
        Me.btnPaste2.SetImageYGap = 0
        Me.btnPaste2.SetXGap = 0
        Me.btnPaste2.SetYGap = 0
        Me.btnPaste2.Size = New System.Drawing.Size(56, 24)
        Me.btnPaste2.TabIndex = 36
        Me.btnPaste2.Text = "붙여넣기"
        Me.btnPaste2.UseVisualStyleBackColor = True
        '
        'btnPaste1
        '
        Me.btnPaste1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnPaste1.fnSoftButton = False
        Me.btnPaste1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPaste1.Location = New System.Drawing.Point(152, 320)
        Me.btnPaste1.Name = "btnPaste1"
        Me.btnPaste1.SetImageXGap = 0
        Me.btnPaste1.SetImageYGap = 0
        Me.btnPaste1.SetXGap = 0
        Me.btnPaste1.SetYGap = 0
        Me.btnPaste1.Size = New System.Drawing.Size(56, 24)
        Me.btnPaste1.TabIndex = 33
        Me.btnPaste1.Text = "붙여넣기"
        Me.btnPaste1.UseVisualStyleBackColor = True
        '
        'btnFileOpen3
        '
        Me.btnFileOpen3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFileOpen3.fnSoftButton = False
        Me.btnFileOpen3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFileOpen3.Location = New System.Drawing.Point(536, 352)
        Me.btnFileOpen3.Name = "btnFileOpen3"
        Me.btnFileOpen3.SetImageXGap = 0
        Me.btnFileOpen3.SetImageYGap = 0
        Me.btnFileOpen3.SetXGap = 0
        Me.btnFileOpen3.SetYGap = 0
        Me.btnFileOpen3.Size = New System.Drawing.Size(56, 24)
        Me.btnFileOpen3.TabIndex = 40
        Me.btnFileOpen3.Text = "등록"
        Me.btnFileOpen3.UseVisualStyleBackColor = True
        '
        'btnFileOpenDelete3
        '
        Me.btnFileOpenDelete3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFileOpenDelete3.fnSoftButton = False
        Me.btnFileOpenDelete3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFileOpenDelete3.Location = New System.Drawing.Point(536, 384)
        Me.btnFileOpenDelete3.Name = "btnFileOpenDelete3"
        Me.btnFileOpenDelete3.SetImageXGap = 0
        Me.btnFileOpenDelete3.SetImageYGap = 0
        Me.btnFileOpenDelete3.SetXGap = 0
        Me.btnFileOpenDelete3.SetYGap = 0
        Me.btnFileOpenDelete3.Size = New System.Drawing.Size(56, 24)
        Me.btnFileOpenDelete3.TabIndex = 41
        Me.btnFileOpenDelete3.Text = "삭제"
        Me.btnFileOpenDelete3.UseVisualStyleBackColor = True
        '
        'picPartImage3
        '
        Me.picPartImage3.BackColor = System.Drawing.Color.White
        Me.picPartImage3.BackgroundImage = CType(resources.GetObject("picPartImage3.BackgroundImage"), System.Drawing.Image)
        Me.picPartImage3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPartImage3.Location = New System.Drawing.Point(424, 320)
        Me.picPartImage3.Name = "picPartImage3"
        Me.picPartImage3.Size = New System.Drawing.Size(104, 88)
        Me.picPartImage3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPartImage3.TabIndex = 488
        Me.picPartImage3.TabStop = False
        '
        'btnFileOpen2
        '
        Me.btnFileOpen2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFileOpen2.fnSoftButton = False
        Me.btnFileOpen2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFileOpen2.Location = New System.Drawing.Point(344, 352)
        Me.btnFileOpen2.Name = "btnFileOpen2"
        Me.btnFileOpen2.SetImageXGap = 0
        Me.btnFileOpen2.SetImageYGap = 0
        Me.btnFileOpen2.SetXGap = 0
        Me.btnFileOpen2.SetYGap = 0
        Me.btnFileOpen2.Size = New System.Drawing.Size(56, 24)
        Me.btnFileOpen2.TabIndex = 37
        Me.btnFileOpen2.Text = "등록"
        Me.btnFileOpen2.UseVisualStyleBackColor = True
        '
        'btnFileOpenDelete2
        '
        Me.btnFileOpenDelete2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFileOpenDelete2.fnSoftButton = False
        Me.btnFileOpenDelete2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFileOpenDelete2.Location = New System.Drawing.Point(344, 384)
        Me.btnFileOpenDelete2.Name = "btnFileOpenDelete2"
        Me.btnFileOpenDelete2.SetImageXGap = 0
        Me.btnFileOpenDelete2.SetImageYGap = 0
        Me.btnFileOpenDelete2.SetXGap = 0
        Me.btnFileOpenDelete2.SetYGap = 0
        Me.btnFileOpenDelete2.Size = New System.Drawing.Size(56, 24)
        Me.btnFileOpenDelete2.TabIndex = 38
        Me.btnFileOpenDelete2.Text = "삭제"
        Me.btnFileOpenDelete2.UseVisualStyleBackColor = True
        '
        'picPartImage2
        '
        Me.picPartImage2.BackColor = System.Drawing.Color.White
        Me.picPartImage2.BackgroundImage = CType(resources.GetObject("picPartImage2.BackgroundImage"), System.Drawing.Image)
        Me.picPartImage2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPartImage2.Location = New System.Drawing.Point(232, 320)
        Me.picPartImage2.Name = "picPartImage2"
        Me.picPartImage2.Size = New System.Drawing.Size(104, 88)
        Me.picPartImage2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPartImage2.TabIndex = 487
        Me.picPartImage2.TabStop = False
        '
        'btnFileOpen1
        '
        Me.btnFileOpen1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFileOpen1.fnSoftButton = False
        Me.btnFileOpen1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFileOpen1.Location = New System.Drawing.Point(152, 352)
        Me.btnFileOpen1.Name = "btnFileOpen1"
        Me.btnFileOpen1.SetImageXGap = 0
        Me.btnFileOpen1.SetImageYGap = 0
        Me.btnFileOpen1.SetXGap = 0
        Me.btnFileOpen1.SetYGap = 0
        Me.btnFileOpen1.Size = New System.Drawing.Size(56, 24)
        Me.btnFileOpen1.TabIndex = 34
        Me.btnFileOpen1.Text = "등록"
        Me.btnFileOpen1.UseVisualStyleBackColor = True
        '
        'btnFileOpenDelete1
        '
        Me.btnFileOpenDelete1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFileOpenDelete1.fnSoftButton = False
        Me.btnFileOpenDelete1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFileOpenDelete1.Location = New System.Drawing.Point(152, 384)
        Me.btnFileOpenDelete1.Name = "btnFileOpenDelete1"
        Me.btnFileOpenDelete1.SetImageXGap = 0
        Me.btnFileOpenDelete1.SetImageYGap = 0
        Me.btnFileOpenDelete1.SetXGap = 0
        Me.btnFileOpenDelete1.SetYGap = 0
        Me.btnFileOpenDelete1.Size = New System.Drawing.Size(56, 24)
        Me.btnFileOpenDelete1.TabIndex = 35
        Me.btnFileOpenDelete1.Text = "삭제"
        Me.btnFileOpenDelete1.UseVisualStyleBackColor = True
        '
        'picPartImage1
        '
        Me.picPartImage1.BackColor = System.Drawing.Color.White
        Me.picPartImage1.BackgroundImage = CType(resources.GetObject("picPartImage1.BackgroundImage"), System.Drawing.Image)
        Me.picPartImage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPartImage1.Location = New System.Drawing.Point(40, 320)
        Me.picPartImage1.Name = "picPartImage1"
        Me.picPartImage1.Size = New System.Drawing.Size(104, 88)
        Me.picPartImage1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPartImage1.TabIndex = 486
        Me.picPartImage1.TabStop = False
        '
        'txtEtcMemo
        '
        Me.txtEtcMemo.AcceptsReturn = True
        Me.txtEtcMemo.fnInputAutoComma = False
        Me.txtEtcMemo.fnInputDecimalPoint = False
        Me.txtEtcMemo.fnInputMinus = False
        Me.txtEtcMemo.fnInputNumber = False
        Me.txtEtcMemo.fnInputPlus = False
        Me.txtEtcMemo.fnInputRequire = False
        Me.txtEtcMemo.fnSetBackColorChange = True
        Me.txtEtcMemo.fnSetEnterToTabTF = True
        Me.txtEtcMemo.fnTextDefault = ""
        Me.txtEtcMemo.ForeColor = System.Drawing.Color.Black
        Me.txtEtcMemo.Location = New System.Drawing.Point(96, 224)
        Me.txtEtcMemo.MaxLength = 100
        Me.txtEtcMemo.Multiline = True
        Me.txtEtcMemo.Name = "txtEtcMemo"
        Me.txtEtcMemo.Size = New System.Drawing.Size(472, 48)
        Me.txtEtcMemo.TabIndex = 30
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(16, 224)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 21)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "내용"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtStoreCompanyNickName
        '
        Me.txtStoreCompanyNickName.BackColor = System.Drawing.Color.White
        Me.txtStoreCompanyNickName.fnInputAutoComma = False
        Me.txtStoreCompanyNickName.fnInputDecimalPoint = False
        Me.txtStoreCompanyNickName.fnInputMinus = False
        Me.txtStoreCompanyNickName.fnInputNumber = False
        Me.txtStoreCompanyNickName.fnInputPlus = False
        Me.txtStoreCompanyNickName.fnInputRequire = False
        Me.txtStoreCompanyNickName.fnSetBackColorChange = True
        Me.txtStoreCompanyNickName.fnSetEnterToTabTF = True
        Me.txtStoreCompanyNickName.fnTextDefault = ""
        Me.txtStoreCompanyNickName.ForeColor = System.Drawing.Color.Black
        Me.txtStoreCompanyNickName.Location = New System.Drawing.Point(424, 16)
        Me.txtStoreCompanyNickName.MaxLength = 100
        Me.txtStoreCompanyNickName.Name = "txtStoreCompanyNickName"
        Me.txtStoreCompanyNickName.ReadOnly = True
        Me.txtStoreCompanyNickName.Size = New System.Drawing.Size(144, 21)
        Me.txtStoreCompanyNickName.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(344, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 21)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "회사명"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCompanyNickNameIn
        '
        Me.txtCompanyNickNameIn.BackColor = System.Drawing.Color.White
        Me.txtCompanyNickNameIn.fnInputAutoComma = False
        Me.txtCompanyNickNameIn.fnInputDecimalPoint = False
        Me.txtCompanyNickNameIn.fnInputMinus = False
        Me.txtCompanyNickNameIn.fnInputNumber = False
        Me.txtCompanyNickNameIn.fnInputPlus = False
        Me.txtCompanyNickNameIn.fnInputRequire = False
        Me.txtCompanyNickNameIn.fnSetBackColorChange = True
        Me.txtCompanyNickNameIn.fnSetEnterToTabTF = True
        Me.txtCompanyNickNameIn.fnTextDefault = ""
        Me.txtCompanyNickNameIn.ForeColor = System.Drawing.Color.Black
        Me.txtCompanyNickNameIn.Location = New System.Drawing.Point(96, 48)
        Me.txtCompanyNickNameIn.MaxLength = 20
        Me.txtCompanyNickNameIn.Name = "txtCompanyNickNameIn"
        Me.txtCompanyNickNameIn.ReadOnly = True
        Me.txtCompanyNickNameIn.Size = New System.Drawing.Size(232, 21)
        Me.txtCompanyNickNameIn.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(16, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 21)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "매입처"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCompanyNickNameOut
        '
        Me.txtCompanyNickNameOut.BackColor = System.Drawing.Color.White
        Me.txtCompanyNickNameOut.fnInputAutoComma = False
        Me.txtCompanyNickNameOut.fnInputDecimalPoint = False
        Me.txtCompanyNickNameOut.fnInputMinus = False
        Me.txtCompanyNickNameOut.fnInputNumber = False
        Me.txtCompanyNickNameOut.fnInputPlus = False
        Me.txtCompanyNickNameOut.fnInputRequire = False
        Me.txtCompanyNickNameOut.fnSetBackColorChange = True
        Me.txtCompanyNickNameOut.fnSetEnterToTabTF = True
        Me.txtCompanyNickNameOut.fnTextDefault = ""
        Me.txtCompanyNickNameOut.ForeColor = System.Drawing.Color.Black
        Me.txtCompanyNickNameOut.Location = New System.Drawing.Point(96, 16)
        Me.txtCompanyNickNameOut.MaxLength = 20
        Me.txtCompanyNickNameOut.Name = "txtCompanyNickNameOut"
        Me.txtCompanyNickNameOut.ReadOnly = True
        Me.txtCompanyNickNameOut.Size = New System.Drawing.Size(232, 21)
        Me.txtCompanyNickNameOut.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(16, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 21)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "거래처명"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtObtainGoodsPrice
        '
        Me.txtObtainGoodsPrice.BackColor = System.Drawing.Color.White
        Me.txtObtainGoodsPrice.fnInputAutoComma = True
        Me.txtObtainGoodsPrice.fnInputDecimalPoint = True
        Me.txtObtainGoodsPrice.fnInputMinus = False
        Me.txtObtainGoodsPrice.fnInputNumber = True
        Me.txtObtainGoodsPrice.fnInputPlus = False
        Me.txtObtainGoodsPrice.fnInputRequire = False
        Me.txtObtainGoodsPrice.fnSetBackColorChange = True
        Me.txtObtainGoodsPrice.fnSetEnterToTabTF = True
        Me.txtObtainGoodsPrice.fnTextDefault = ""
        Me.txtObtainGoodsPrice.ForeColor = System.Drawing.Color.Black
        Me.txtObtainGoodsPrice.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtObtainGoodsPrice.Location = New System.Drawing.Point(424, 144)
        Me.txtObtainGoodsPrice.MaxLength = 10
        Me.txtObtainGoodsPrice.Name = "txtObtainGoodsPrice"
        Me.txtObtainGoodsPrice.ReadOnly = True
        Me.txtObtainGoodsPrice.Size = New System.Drawing.Size(144, 21)
        Me.txtObtainGoodsPrice.TabIndex = 19
        Me.txtObtainGoodsPrice.TabStop = False
        Me.txtObtainGoodsPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtObtainGoodsPriceShow
        '
        Me.txtObtainGoodsPriceShow.BackColor = System.Drawing.Color.White
        Me.txtObtainGoodsPriceShow.fnInputAutoComma = True
        Me.txtObtainGoodsPriceShow.fnInputDecimalPoint = True
        Me.txtObtainGoodsPriceShow.fnInputMinus = True
        Me.txtObtainGoodsPriceShow.fnInputNumber = True
        Me.txtObtainGoodsPriceShow.fnInputPlus = False
        Me.txtObtainGoodsPriceShow.fnInputRequire = False
        Me.txtObtainGoodsPriceShow.fnSetBackColorChange = True
        Me.txtObtainGoodsPriceShow.fnSetEnterToTabTF = True
        Me.txtObtainGoodsPriceShow.fnTextDefault = ""
        Me.txtObtainGoodsPriceShow.ForeColor = System.Drawing.Color.Black
        Me.txtObtainGoodsPriceShow.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtObtainGoodsPriceShow.Location = New System.Drawing.Point(424, 112)
        Me.txtObtainGoodsPriceShow.MaxLength = 10
        Me.txtObtainGoodsPriceShow.Name = "txtObtainGoodsPriceShow"
        Me.txtObtainGoodsPriceShow.ReadOnly = True
        Me.txtObtainGoodsPriceShow.Size = New System.Drawing.Size(144, 21)
        Me.txtObtainGoodsPriceShow.TabIndex = 15
        Me.txtObtainGoodsPriceShow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(344, 144)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 21)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "합계"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(344, 112)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(72, 21)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "단가"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtObtainGoodsCount
        '
        Me.txtObtainGoodsCount.BackColor = System.Drawing.Color.White
        Me.txtObtainGoodsCount.fnInputAutoComma = True
        Me.txtObtainGoodsCount.fnInputDecimalPoint = True
        Me.txtObtainGoodsCount.fnInputMinus = True
        Me.txtObtainGoodsCount.fnInputNumber = True
        Me.txtObtainGoodsCount.fnInputPlus = False
        Me.txtObtainGoodsCount.fnInputRequire = False
        Me.txtObtainGoodsCount.fnSetBackColorChange = True
        Me.txtObtainGoodsCount.fnSetEnterToTabTF = True
        Me.txtObtainGoodsCount.fnTextDefault = ""
        Me.txtObtainGoodsCount.ForeColor = System.Drawing.Color.Black
        Me.txtObtainGoodsCount.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtObtainGoodsCount.Location = New System.Drawing.Point(424, 80)
        Me.txtObtainGoodsCount.MaxLength = 10
        Me.txtObtainGoodsCount.Name = "txtObtainGoodsCount"
        Me.txtObtainGoodsCount.ReadOnly = True
        Me.txtObtainGoodsCount.Size = New System.Drawing.Size(144, 21)
        Me.txtObtainGoodsCount.TabIndex = 11
        Me.txtObtainGoodsCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(344, 80)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 21)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "수량"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUnitText
        '
        Me.txtUnitText.BackColor = System.Drawing.Color.White
        Me.txtUnitText.fnInputAutoComma = False
        Me.txtUnitText.fnInputDecimalPoint = False
        Me.txtUnitText.fnInputMinus = False
        Me.txtUnitText.fnInputNumber = False
        Me.txtUnitText.fnInputPlus = False
        Me.txtUnitText.fnInputRequire = False
        Me.txtUnitText.fnSetBackColorChange = True
        Me.txtUnitText.fnSetEnterToTabTF = True
        Me.txtUnitText.fnTextDefault = ""
        Me.txtUnitText.ForeColor = System.Drawing.Color.Black
        Me.txtUnitText.Location = New System.Drawing.Point(96, 144)
        Me.txtUnitText.MaxLength = 50
        Me.txtUnitText.Name = "txtUnitText"
        Me.txtUnitText.ReadOnly = True
        Me.txtUnitText.Size = New System.Drawing.Size(232, 21)
        Me.txtUnitText.TabIndex = 17
        Me.txtUnitText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGoodsStd
        '
        Me.txtGoodsStd.BackColor = System.Drawing.Color.White
        Me.txtGoodsStd.fnInputAutoComma = False
        Me.txtGoodsStd.fnInputDecimalPoint = False
        Me.txtGoodsStd.fnInputMinus = False
        Me.txtGoodsStd.fnInputNumber = False
        Me.txtGoodsStd.fnInputPlus = False
        Me.txtGoodsStd.fnInputRequire = False
        Me.txtGoodsStd.fnSetBackColorChange = True
        Me.txtGoodsStd.fnSetEnterToTabTF = True
        Me.txtGoodsStd.fnTextDefault = ""
        Me.txtGoodsStd.ForeColor = System.Drawing.Color.Black
        Me.txtGoodsStd.Location = New System.Drawing.Point(96, 112)
        Me.txtGoodsStd.MaxLength = 50
        Me.txtGoodsStd.Name = "txtGoodsStd"
        Me.txtGoodsStd.ReadOnly = True
        Me.txtGoodsStd.Size = New System.Drawing.Size(232, 21)
        Me.txtGoodsStd.TabIndex = 13
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(16, 144)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 21)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "단위"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtReserveDate
        '
        Me.txtReserveDate.BackColor = System.Drawing.Color.White
        Me.txtReserveDate.fnInputAutoComma = False
        Me.txtReserveDate.fnInputDecimalPoint = False
        Me.txtReserveDate.fnInputMinus = False
        Me.txtReserveDate.fnInputNumber = False
        Me.txtReserveDate.fnInputPlus = False
        Me.txtReserveDate.fnInputRequire = False
        Me.txtReserveDate.fnSetBackColorChange = True
        Me.txtReserveDate.fnSetEnterToTabTF = True
        Me.txtReserveDate.fnTextDefault = ""
        Me.txtReserveDate.ForeColor = System.Drawing.Color.Black
        Me.txtReserveDate.Location = New System.Drawing.Point(424, 48)
        Me.txtReserveDate.MaxLength = 50
        Me.txtReserveDate.Name = "txtReserveDate"
        Me.txtReserveDate.ReadOnly = True
        Me.txtReserveDate.Size = New System.Drawing.Size(144, 21)
        Me.txtReserveDate.TabIndex = 7
        Me.txtReserveDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(344, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 21)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "거래일자"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(16, 112)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 21)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "규격"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtGoodsName
        '
        Me.txtGoodsName.BackColor = System.Drawing.Color.White
        Me.txtGoodsName.fnInputAutoComma = False
        Me.txtGoodsName.fnInputDecimalPoint = False
        Me.txtGoodsName.fnInputMinus = False
        Me.txtGoodsName.fnInputNumber = False
        Me.txtGoodsName.fnInputPlus = False
        Me.txtGoodsName.fnInputRequire = False
        Me.txtGoodsName.fnSetBackColorChange = True
        Me.txtGoodsName.fnSetEnterToTabTF = True
        Me.txtGoodsName.fnTextDefault = ""
        Me.txtGoodsName.ForeColor = System.Drawing.Color.Black
        Me.txtGoodsName.Location = New System.Drawing.Point(96, 80)
        Me.txtGoodsName.MaxLength = 50
        Me.txtGoodsName.Name = "txtGoodsName"
        Me.txtGoodsName.ReadOnly = True
        Me.txtGoodsName.Size = New System.Drawing.Size(232, 21)
        Me.txtGoodsName.TabIndex = 9
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(16, 80)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(72, 21)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "상품명"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.LightSeaGreen
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(8, 176)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(600, 1)
        Me.Label5.TabIndex = 20
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnDelete.fnSoftButton = True
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(8, 480)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.SetImageXGap = 0
        Me.btnDelete.SetImageYGap = 0
        Me.btnDelete.SetXGap = 8
        Me.btnDelete.SetYGap = 0
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 452
        Me.btnDelete.Tag = "UseTF"
        Me.btnDelete.Text = "삭제"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'dtpDoDate
        '
        Me.dtpDoDate.CustomFormat = "yyyy-MM-dd"
        Me.dtpDoDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDoDate.Location = New System.Drawing.Point(96, 192)
        Me.dtpDoDate.Name = "dtpDoDate"
        Me.dtpDoDate.Size = New System.Drawing.Size(144, 21)
        Me.dtpDoDate.TabIndex = 26
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(16, 192)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 21)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "발생일자"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtGoodsCount
        '
        Me.txtGoodsCount.BackColor = System.Drawing.Color.White
        Me.txtGoodsCount.fnInputAutoComma = True
        Me.txtGoodsCount.fnInputDecimalPoint = True
        Me.txtGoodsCount.fnInputMinus = True
        Me.txtGoodsCount.fnInputNumber = True
        Me.txtGoodsCount.fnInputPlus = False
        Me.txtGoodsCount.fnInputRequire = False
        Me.txtGoodsCount.fnSetBackColorChange = True
        Me.txtGoodsCount.fnSetEnterToTabTF = True
        Me.txtGoodsCount.fnTextDefault = ""
        Me.txtGoodsCount.ForeColor = System.Drawing.Color.Black
        Me.txtGoodsCount.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtGoodsCount.Location = New System.Drawing.Point(424, 192)
        Me.txtGoodsCount.MaxLength = 10
        Me.txtGoodsCount.Name = "txtGoodsCount"
        Me.txtGoodsCount.Size = New System.Drawing.Size(144, 21)
        Me.txtGoodsCount.TabIndex = 28
        Me.txtGoodsCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(344, 192)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 21)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "클레임 수량"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEtcMemoRe
        '
        Me.txtEtcMemoRe.AcceptsReturn = True
        Me.txtEtcMemoRe.Enabled = False
        Me.txtEtcMemoRe.fnInputAutoComma = False
        Me.txtEtcMemoRe.fnInputDecimalPoint = False
        Me.txtEtcMemoRe.fnInputMinus = False
        Me.txtEtcMemoRe.fnInputNumber = False
        Me.txtEtcMemoRe.fnInputPlus = False
        Me.txtEtcMemoRe.fnInputRequire = False
        Me.txtEtcMemoRe.fnSetBackColorChange = True
        Me.txtEtcMemoRe.fnSetEnterToTabTF = True
        Me.txtEtcMemoRe.fnTextDefault = ""
        Me.txtEtcMemoRe.ForeColor = System.Drawing.Color.Black
        Me.txtEtcMemoRe.Location = New System.Drawing.Point(96, 280)
        Me.txtEtcMemoRe.MaxLength = 100
        Me.txtEtcMemoRe.Multiline = True
        Me.txtEtcMemoRe.Name = "txtEtcMemoRe"
        Me.txtEtcMemoRe.Size = New System.Drawing.Size(472, 32)
        Me.txtEtcMemoRe.TabIndex = 32
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(16, 280)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(72, 21)
        Me.Label20.TabIndex = 31
        Me.Label20.Text = "처리"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmClaimReg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(632, 515)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.pnlContents)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmClaimReg"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "클레임 등록"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.pnlContents, 0)
        Me.Controls.SetChildIndex(Me.btnDelete, 0)
        Me.Panel1.ResumeLayout(False)
        Me.pnlContents.ResumeLayout(False)
        Me.pnlContents.PerformLayout()
        CType(Me.picPartImage3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPartImage2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPartImage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblBidOrderTitle As System.Windows.Forms.Label
    Friend WithEvents pnlContents As Quariza.VistaFlatPanel
    Friend WithEvents txtEtcMemo As Quariza.VistaBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtStoreCompanyNickName As Quariza.VistaBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyNickNameIn As Quariza.VistaBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyNickNameOut As Quariza.VistaBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtObtainGoodsPrice As Quariza.VistaBox
    Friend WithEvents txtObtainGoodsPriceShow As Quariza.VistaBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtObtainGoodsCount As Quariza.VistaBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtUnitText As Quariza.VistaBox
    Friend WithEvents txtGoodsStd As Quariza.VistaBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtReserveDate As Quariza.VistaBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtGoodsName As Quariza.VistaBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnPaste3 As Quariza.PriviNixButtonTop
    Friend WithEvents btnPaste2 As Quariza.PriviNixButtonTop
    Friend WithEvents btnPaste1 As Quariza.PriviNixButtonTop
    Friend WithEvents btnFileOpen3 As Quariza.PriviNixButtonTop
    Friend WithEvents btnFileOpenDelete3 As Quariza.PriviNixButtonTop
    Friend WithEvents picPartImage3 As System.Windows.Forms.PictureBox
    Friend WithEvents btnFileOpen2 As Quariza.PriviNixButtonTop
    Friend WithEvents btnFileOpenDelete2 As Quariza.PriviNixButtonTop
    Friend WithEvents picPartImage2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnFileOpen1 As Quariza.PriviNixButtonTop
    Friend WithEvents btnFileOpenDelete1 As Quariza.PriviNixButtonTop
    Friend WithEvents picPartImage1 As System.Windows.Forms.PictureBox
    Public WithEvents btnDelete As Quariza.PriviNixButtonTop
    Friend WithEvents dtpDoDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtGoodsCount As Quariza.VistaBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtEtcMemoRe As Quariza.VistaBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
End Class
