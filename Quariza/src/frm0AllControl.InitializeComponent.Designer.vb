Partial Class frm0AllControl
    Inherits System.Windows.Forms.Form

    'Windows Form 디자이너에 필요합니다.
    'Windows Form 디자이너를 사용하여 수정할 수 있습니다.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm0AllControl))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.pnMain = New System.Windows.Forms.Panel()
        Me.pnMain_Right = New System.Windows.Forms.Panel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.pnMain_Left = New System.Windows.Forms.Panel()
        Me.lbl = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblStatus1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStatus2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStatus3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStatus4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStatus5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.chkT = New System.Windows.Forms.CheckBox()
        Me.chkF = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rdoUserDiv_2 = New System.Windows.Forms.RadioButton()
        Me.rdoUserDiv_1 = New System.Windows.Forms.RadioButton()
        Me.rdoUserDiv = New System.Windows.Forms.Panel()
        Me.rdoUserDiv_3 = New System.Windows.Forms.RadioButton()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.imgList = New System.Windows.Forms.ImageList()
        Me.btnAdd2 = New System.Windows.Forms.Button()
        Me.btnModify2 = New System.Windows.Forms.Button()
        Me.btnFont = New System.Windows.Forms.Button()
        Me.btnInitGrid = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rdoUseTF = New System.Windows.Forms.Panel()
        Me.rdoUseTF_FALSE = New System.Windows.Forms.RadioButton()
        Me.rdoUseTF_TRUE = New System.Windows.Forms.RadioButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider()
        Me.lblRoundupText = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.pnStatus = New System.Windows.Forms.Panel()
        Me.lblText5 = New System.Windows.Forms.Label()
        Me.lblText4 = New System.Windows.Forms.Label()
        Me.lblText3 = New System.Windows.Forms.Label()
        Me.lblText2 = New System.Windows.Forms.Label()
        Me.lblText1 = New System.Windows.Forms.Label()
        Me.lblSpilt0 = New System.Windows.Forms.Label()
        Me.imgList8_18 = New System.Windows.Forms.ImageList()
        Me.imgList2_18 = New System.Windows.Forms.ImageList()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.lblTopLine1 = New System.Windows.Forms.Label()
        Me.lblTopLine2 = New System.Windows.Forms.Label()
        Me.lblStanderd = New System.Windows.Forms.Label()
        Me.txtKeyword = New Quariza.VistaBox()
        Me.PriviNixButtonMini1 = New Quariza.PriviNixButtonMini()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.btnGroupDownDown = New System.Windows.Forms.Button()
        Me.btnGroupDownUP = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.imgList18_18 = New System.Windows.Forms.ImageList()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.btnJob = New System.Windows.Forms.Button()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.rdoSendWeek = New System.Windows.Forms.Panel()
        Me.rdoSendWeek_6 = New System.Windows.Forms.RadioButton()
        Me.rdoSendWeek_5 = New System.Windows.Forms.RadioButton()
        Me.rdoSendWeek_4 = New System.Windows.Forms.RadioButton()
        Me.rdoSendWeek_3 = New System.Windows.Forms.RadioButton()
        Me.rdoSendWeek_2 = New System.Windows.Forms.RadioButton()
        Me.rdoSendWeek_1 = New System.Windows.Forms.RadioButton()
        Me.rdoSendWeek_0 = New System.Windows.Forms.RadioButton()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPreView = New System.Windows.Forms.Button()
        Me.btnSample = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.btnFileDown = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.btnInit = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnSendSms = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btnCfg = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnPay = New System.Windows.Forms.Button()
        Me.imgList16_16 = New System.Windows.Forms.ImageList()
        Me.PriviNixColorSelecter22 = New Quariza.PriviNixColorSelecter2()
        Me.PriviNixColorSelecter21 = New Quariza.PriviNixColorSelecter2()
        Me.VistaGrid1 = New Quariza.VistaGrid()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvList = New Quariza.VistaGrid()
        Me.MemberIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MemberName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnZip = New Quariza.PriviNixButtonMini()
        Me.txtZip = New Quariza.VistaBox()
        Me.txtAddress2 = New Quariza.VistaBox()
        Me.txtAddress1 = New Quariza.VistaBox()
        Me.PriviNixDateTermPicker2 = New Quariza.PriviNixDateTermPicker()
        Me.PriviNixDateTermPicker1 = New Quariza.PriviNixDateTermPicker()
        Me.txtEmail = New Quariza.PriviNixEmailValue()
        Me.lblPasswordLevel = New Quariza.PriviNixPasswordLevel()
        Me.txtMobile = New Quariza.PriviNixPhoneValue()
        Me.txtPhone = New Quariza.PriviNixPhoneValue()
        Me.btnViewTermTF = New Quariza.PriviNixButtonMini()
        Me.btnViewTermWeek = New Quariza.PriviNixButtonMini()
        Me.btnMap = New Quariza.PriviNixButtonMini()
        Me.btnClose = New Quariza.PriviNixButtonMini()
        Me.btnDiscount = New Quariza.PriviNixButtonMini()
        Me.btnMiniDelete = New Quariza.PriviNixButtonMini()
        Me.btnOpen = New Quariza.PriviNixButtonMini()
        Me.btnPhoto = New Quariza.PriviNixButtonMini()
        Me.btnChange = New Quariza.PriviNixButtonMini()
        Me.btnAll = New Quariza.PriviNixButtonMini()
        Me.btnMiniModify = New Quariza.PriviNixButtonMini()
        Me.btnToday = New Quariza.PriviNixButtonMini()
        Me.btnMiniAdd = New Quariza.PriviNixButtonMini()
        Me.btnMoney1000 = New Quariza.PriviNixButtonMini()
        Me.btnNext = New Quariza.PriviNixButtonMini()
        Me.btnOption = New Quariza.PriviNixButtonMini()
        Me.btnOKmini = New Quariza.PriviNixButtonMini()
        Me.btnMoney1 = New Quariza.PriviNixButtonMini()
        Me.btnPrev = New Quariza.PriviNixButtonMini()
        Me.btnViewTermMonth = New Quariza.PriviNixButtonMini()
        Me.btnViewOneMonth = New Quariza.PriviNixButtonMini()
        Me.btnMoney10 = New Quariza.PriviNixButtonMini()
        Me.btnSearchMini = New Quariza.PriviNixButtonMini()
        Me.lvList = New Quariza.VistaList()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.VistaBox1 = New Quariza.VistaBox()
        Me.VistaBox2 = New Quariza.VistaBox()
        Me.TextBox1 = New Quariza.VistaBox()
        Me.pnlButton = New System.Windows.Forms.FlowLayoutPanel()
        Me.UcSmsCallBackCombo1 = New Quariza.ucSmsCallBackCombo()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.pnMain.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.rdoUserDiv.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.rdoUseTF.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.pnStatus.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.rdoSendWeek.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VistaGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 24)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(136, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 96)
        Me.Panel1.TabIndex = 2
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(544, -98)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(88, 24)
        Me.btnOk.TabIndex = 7
        Me.btnOk.Text = "확인"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(640, -98)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 24)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "창 닫기"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(984, 264)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(88, 24)
        Me.btnSearch.TabIndex = 9
        Me.btnSearch.Text = "찾기"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'pnMain
        '
        Me.pnMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnMain.BackColor = System.Drawing.Color.Transparent
        Me.pnMain.Controls.Add(Me.pnMain_Right)
        Me.pnMain.Controls.Add(Me.Splitter1)
        Me.pnMain.Controls.Add(Me.pnMain_Left)
        Me.pnMain.Location = New System.Drawing.Point(8, 384)
        Me.pnMain.Name = "pnMain"
        Me.pnMain.Size = New System.Drawing.Size(192, 34)
        Me.pnMain.TabIndex = 2
        '
        'pnMain_Right
        '
        Me.pnMain_Right.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnMain_Right.Location = New System.Drawing.Point(128, 0)
        Me.pnMain_Right.Name = "pnMain_Right"
        Me.pnMain_Right.Size = New System.Drawing.Size(64, 34)
        Me.pnMain_Right.TabIndex = 4
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.Control
        Me.Splitter1.Location = New System.Drawing.Point(120, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 34)
        Me.Splitter1.TabIndex = 3
        Me.Splitter1.TabStop = False
        '
        'pnMain_Left
        '
        Me.pnMain_Left.BackColor = System.Drawing.Color.Transparent
        Me.pnMain_Left.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnMain_Left.Location = New System.Drawing.Point(0, 0)
        Me.pnMain_Left.Name = "pnMain_Left"
        Me.pnMain_Left.Size = New System.Drawing.Size(120, 34)
        Me.pnMain_Left.TabIndex = 2
        '
        'lbl
        '
        Me.lbl.BackColor = System.Drawing.Color.Transparent
        Me.lbl.Location = New System.Drawing.Point(8, 88)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(88, 21)
        Me.lbl.TabIndex = 19
        Me.lbl.Text = "이름:"
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(528, 336)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(144, 20)
        Me.ComboBox1.TabIndex = 20
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus1, Me.lblStatus2, Me.lblStatus3, Me.lblStatus4, Me.lblStatus5})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 784)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1126, 24)
        Me.StatusStrip1.TabIndex = 61
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblStatus1
        '
        Me.lblStatus1.AutoSize = False
        Me.lblStatus1.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatus1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblStatus1.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.lblStatus1.Name = "lblStatus1"
        Me.lblStatus1.Size = New System.Drawing.Size(150, 19)
        Me.lblStatus1.Text = " "
        Me.lblStatus1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatus2
        '
        Me.lblStatus2.AutoSize = False
        Me.lblStatus2.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatus2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblStatus2.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.lblStatus2.Name = "lblStatus2"
        Me.lblStatus2.Size = New System.Drawing.Size(200, 19)
        Me.lblStatus2.Text = " "
        Me.lblStatus2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatus3
        '
        Me.lblStatus3.AutoSize = False
        Me.lblStatus3.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatus3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblStatus3.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.lblStatus3.Name = "lblStatus3"
        Me.lblStatus3.Size = New System.Drawing.Size(200, 19)
        Me.lblStatus3.Text = " "
        '
        'lblStatus4
        '
        Me.lblStatus4.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatus4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblStatus4.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.lblStatus4.Name = "lblStatus4"
        Me.lblStatus4.Size = New System.Drawing.Size(15, 19)
        Me.lblStatus4.Text = " "
        '
        'lblStatus5
        '
        Me.lblStatus5.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatus5.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblStatus5.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.lblStatus5.Name = "lblStatus5"
        Me.lblStatus5.Size = New System.Drawing.Size(546, 19)
        Me.lblStatus5.Spring = True
        Me.lblStatus5.Text = " "
        Me.lblStatus5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnUp
        '
        Me.btnUp.Location = New System.Drawing.Point(984, 216)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(88, 24)
        Me.btnUp.TabIndex = 9
        Me.btnUp.Text = "▲위로"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.Location = New System.Drawing.Point(984, 240)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(88, 24)
        Me.btnDown.TabIndex = 9
        Me.btnDown.Text = "▼아래로"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'chkT
        '
        Me.chkT.BackColor = System.Drawing.Color.Transparent
        Me.chkT.Checked = True
        Me.chkT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkT.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkT.Location = New System.Drawing.Point(688, 336)
        Me.chkT.Name = "chkT"
        Me.chkT.Size = New System.Drawing.Size(88, 21)
        Me.chkT.TabIndex = 62
        Me.chkT.Text = "CheckBox1"
        Me.chkT.UseVisualStyleBackColor = False
        '
        'chkF
        '
        Me.chkF.BackColor = System.Drawing.Color.Transparent
        Me.chkF.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkF.Location = New System.Drawing.Point(792, 336)
        Me.chkF.Name = "chkF"
        Me.chkF.Size = New System.Drawing.Size(88, 21)
        Me.chkF.TabIndex = 63
        Me.chkF.Text = "CheckBox2"
        Me.chkF.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(48, 312)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 21)
        Me.Label2.TabIndex = 64
        Me.Label2.Text = "주소:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdoUserDiv_2
        '
        Me.rdoUserDiv_2.AutoSize = True
        Me.rdoUserDiv_2.BackColor = System.Drawing.Color.Transparent
        Me.rdoUserDiv_2.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoUserDiv_2.Location = New System.Drawing.Point(91, 0)
        Me.rdoUserDiv_2.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoUserDiv_2.Name = "rdoUserDiv_2"
        Me.rdoUserDiv_2.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoUserDiv_2.Size = New System.Drawing.Size(91, 21)
        Me.rdoUserDiv_2.TabIndex = 1
        Me.rdoUserDiv_2.Text = "개인사업자"
        Me.rdoUserDiv_2.UseVisualStyleBackColor = False
        '
        'rdoUserDiv_1
        '
        Me.rdoUserDiv_1.AutoSize = True
        Me.rdoUserDiv_1.BackColor = System.Drawing.Color.Transparent
        Me.rdoUserDiv_1.Checked = True
        Me.rdoUserDiv_1.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoUserDiv_1.Location = New System.Drawing.Point(0, 0)
        Me.rdoUserDiv_1.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoUserDiv_1.Name = "rdoUserDiv_1"
        Me.rdoUserDiv_1.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoUserDiv_1.Size = New System.Drawing.Size(91, 21)
        Me.rdoUserDiv_1.TabIndex = 0
        Me.rdoUserDiv_1.TabStop = True
        Me.rdoUserDiv_1.Text = "법인사업자"
        Me.rdoUserDiv_1.UseVisualStyleBackColor = False
        '
        'rdoUserDiv
        '
        Me.rdoUserDiv.BackColor = System.Drawing.Color.Transparent
        Me.rdoUserDiv.Controls.Add(Me.rdoUserDiv_3)
        Me.rdoUserDiv.Controls.Add(Me.rdoUserDiv_2)
        Me.rdoUserDiv.Controls.Add(Me.rdoUserDiv_1)
        Me.rdoUserDiv.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.rdoUserDiv.Location = New System.Drawing.Point(528, 360)
        Me.rdoUserDiv.Name = "rdoUserDiv"
        Me.rdoUserDiv.Size = New System.Drawing.Size(352, 21)
        Me.rdoUserDiv.TabIndex = 71
        '
        'rdoUserDiv_3
        '
        Me.rdoUserDiv_3.AutoSize = True
        Me.rdoUserDiv_3.BackColor = System.Drawing.Color.Transparent
        Me.rdoUserDiv_3.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoUserDiv_3.Location = New System.Drawing.Point(182, 0)
        Me.rdoUserDiv_3.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoUserDiv_3.Name = "rdoUserDiv_3"
        Me.rdoUserDiv_3.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoUserDiv_3.Size = New System.Drawing.Size(91, 21)
        Me.rdoUserDiv_3.TabIndex = 2
        Me.rdoUserDiv_3.Text = "개인사업자"
        Me.rdoUserDiv_3.UseVisualStyleBackColor = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(528, 160)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(200, 21)
        Me.DateTimePicker1.TabIndex = 72
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(216, 384)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(194, 121)
        Me.TabControl1.TabIndex = 73
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(186, 95)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(186, 95)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Location = New System.Drawing.Point(344, 8)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(128, 96)
        Me.Panel3.TabIndex = 74
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "tag_blue.gif")
        Me.imgList.Images.SetKeyName(1, "tag_red.gif")
        Me.imgList.Images.SetKeyName(2, "tag_violet.gif")
        Me.imgList.Images.SetKeyName(3, "i_1.gif")
        Me.imgList.Images.SetKeyName(4, "sh1.gif")
        Me.imgList.Images.SetKeyName(5, "sh2.gif")
        Me.imgList.Images.SetKeyName(6, "sh3.gif")
        Me.imgList.Images.SetKeyName(7, "subject1.gif")
        Me.imgList.Images.SetKeyName(8, "subject2.gif")
        Me.imgList.Images.SetKeyName(9, "subject3.gif")
        Me.imgList.Images.SetKeyName(10, "attend1.gif")
        Me.imgList.Images.SetKeyName(11, "attend2.gif")
        Me.imgList.Images.SetKeyName(12, "book1.gif")
        Me.imgList.Images.SetKeyName(13, "book3.gif")
        Me.imgList.Images.SetKeyName(14, "cash1.gif")
        Me.imgList.Images.SetKeyName(15, "cash2.gif")
        '
        'btnAdd2
        '
        Me.btnAdd2.Location = New System.Drawing.Point(896, 216)
        Me.btnAdd2.Name = "btnAdd2"
        Me.btnAdd2.Size = New System.Drawing.Size(88, 24)
        Me.btnAdd2.TabIndex = 9
        Me.btnAdd2.Text = "추가"
        Me.btnAdd2.UseVisualStyleBackColor = True
        '
        'btnModify2
        '
        Me.btnModify2.Location = New System.Drawing.Point(896, 240)
        Me.btnModify2.Name = "btnModify2"
        Me.btnModify2.Size = New System.Drawing.Size(88, 24)
        Me.btnModify2.TabIndex = 9
        Me.btnModify2.Text = "수정"
        Me.btnModify2.UseVisualStyleBackColor = True
        '
        'btnFont
        '
        Me.btnFont.Location = New System.Drawing.Point(896, 288)
        Me.btnFont.Name = "btnFont"
        Me.btnFont.Size = New System.Drawing.Size(88, 24)
        Me.btnFont.TabIndex = 9
        Me.btnFont.Text = "폰트"
        Me.btnFont.UseVisualStyleBackColor = True
        '
        'btnInitGrid
        '
        Me.btnInitGrid.Location = New System.Drawing.Point(968, 184)
        Me.btnInitGrid.Name = "btnInitGrid"
        Me.btnInitGrid.Size = New System.Drawing.Size(96, 24)
        Me.btnInitGrid.TabIndex = 9
        Me.btnInitGrid.Text = "DataGrid초기화"
        Me.btnInitGrid.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(8, 248)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 21)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "이름:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdoUseTF
        '
        Me.rdoUseTF.BackColor = System.Drawing.Color.Transparent
        Me.rdoUseTF.Controls.Add(Me.rdoUseTF_FALSE)
        Me.rdoUseTF.Controls.Add(Me.rdoUseTF_TRUE)
        Me.rdoUseTF.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.rdoUseTF.Location = New System.Drawing.Point(528, 384)
        Me.rdoUseTF.Name = "rdoUseTF"
        Me.rdoUseTF.Size = New System.Drawing.Size(176, 21)
        Me.rdoUseTF.TabIndex = 142
        '
        'rdoUseTF_FALSE
        '
        Me.rdoUseTF_FALSE.AutoSize = True
        Me.rdoUseTF_FALSE.BackColor = System.Drawing.Color.Transparent
        Me.rdoUseTF_FALSE.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoUseTF_FALSE.ForeColor = System.Drawing.Color.OrangeRed
        Me.rdoUseTF_FALSE.Location = New System.Drawing.Point(55, 0)
        Me.rdoUseTF_FALSE.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoUseTF_FALSE.Name = "rdoUseTF_FALSE"
        Me.rdoUseTF_FALSE.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoUseTF_FALSE.Size = New System.Drawing.Size(67, 21)
        Me.rdoUseTF_FALSE.TabIndex = 1
        Me.rdoUseTF_FALSE.Text = "미사용"
        Me.rdoUseTF_FALSE.UseVisualStyleBackColor = False
        '
        'rdoUseTF_TRUE
        '
        Me.rdoUseTF_TRUE.AutoSize = True
        Me.rdoUseTF_TRUE.BackColor = System.Drawing.Color.Transparent
        Me.rdoUseTF_TRUE.Checked = True
        Me.rdoUseTF_TRUE.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoUseTF_TRUE.ForeColor = System.Drawing.Color.DodgerBlue
        Me.rdoUseTF_TRUE.Location = New System.Drawing.Point(0, 0)
        Me.rdoUseTF_TRUE.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoUseTF_TRUE.Name = "rdoUseTF_TRUE"
        Me.rdoUseTF_TRUE.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoUseTF_TRUE.Size = New System.Drawing.Size(55, 21)
        Me.rdoUseTF_TRUE.TabIndex = 0
        Me.rdoUseTF_TRUE.TabStop = True
        Me.rdoUseTF_TRUE.Text = "사용"
        Me.rdoUseTF_TRUE.UseVisualStyleBackColor = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lblRoundupText
        '
        Me.lblRoundupText.BackColor = System.Drawing.Color.Transparent
        Me.lblRoundupText.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblRoundupText.Location = New System.Drawing.Point(696, 272)
        Me.lblRoundupText.Name = "lblRoundupText"
        Me.lblRoundupText.Size = New System.Drawing.Size(160, 21)
        Me.lblRoundupText.TabIndex = 148
        Me.lblRoundupText.Text = "* 설명은 이렇게"
        Me.lblRoundupText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.Label6)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Location = New System.Drawing.Point(8, 560)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(120, 184)
        Me.Panel5.TabIndex = 74
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(8, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 21)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "이름:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(8, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 21)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "이름:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(8, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 21)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "이름:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 21)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "이름:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.Label12)
        Me.Panel6.Controls.Add(Me.Label13)
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.Label8)
        Me.Panel6.Controls.Add(Me.Label9)
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Location = New System.Drawing.Point(136, 560)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(120, 184)
        Me.Panel6.TabIndex = 74
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(8, 128)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(104, 21)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "이름:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(8, 152)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(104, 21)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "이름:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(8, 104)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(104, 21)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "이름:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(8, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 21)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "이름:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(8, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 21)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "이름:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(163, Byte), Integer))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(8, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 21)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "이름:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(8, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 21)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "이름:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.Controls.Add(Me.Label14)
        Me.Panel7.Controls.Add(Me.Label15)
        Me.Panel7.Controls.Add(Me.Label16)
        Me.Panel7.Controls.Add(Me.Label17)
        Me.Panel7.Location = New System.Drawing.Point(264, 560)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(120, 184)
        Me.Panel7.TabIndex = 74
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Silver
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(8, 104)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(104, 21)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "이름:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Black
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(8, 72)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(104, 21)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "이름:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(8, 40)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(104, 21)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "이름:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Navy
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(8, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(104, 21)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "이름:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.Controls.Add(Me.Label18)
        Me.Panel8.Controls.Add(Me.Label19)
        Me.Panel8.Controls.Add(Me.Label20)
        Me.Panel8.Controls.Add(Me.Label21)
        Me.Panel8.Location = New System.Drawing.Point(392, 560)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(120, 184)
        Me.Panel8.TabIndex = 74
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(8, 104)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(104, 21)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "이름:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(8, 72)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(104, 21)
        Me.Label19.TabIndex = 19
        Me.Label19.Text = "이름:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(8, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(104, 21)
        Me.Label20.TabIndex = 19
        Me.Label20.Text = "이름:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(8, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(104, 21)
        Me.Label21.TabIndex = 19
        Me.Label21.Text = "이름:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnStatus
        '
        Me.pnStatus.BackColor = System.Drawing.Color.Transparent
        Me.pnStatus.Controls.Add(Me.lblText5)
        Me.pnStatus.Controls.Add(Me.lblText4)
        Me.pnStatus.Controls.Add(Me.lblText3)
        Me.pnStatus.Controls.Add(Me.lblText2)
        Me.pnStatus.Controls.Add(Me.lblText1)
        Me.pnStatus.Controls.Add(Me.lblSpilt0)
        Me.pnStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnStatus.Location = New System.Drawing.Point(0, 760)
        Me.pnStatus.Name = "pnStatus"
        Me.pnStatus.Size = New System.Drawing.Size(1126, 24)
        Me.pnStatus.TabIndex = 150
        '
        'lblText5
        '
        Me.lblText5.BackColor = System.Drawing.Color.Transparent
        Me.lblText5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblText5.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblText5.Location = New System.Drawing.Point(730, 0)
        Me.lblText5.Name = "lblText5"
        Me.lblText5.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.lblText5.Size = New System.Drawing.Size(396, 24)
        Me.lblText5.TabIndex = 10
        Me.lblText5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblText4
        '
        Me.lblText4.BackColor = System.Drawing.Color.Transparent
        Me.lblText4.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblText4.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblText4.Location = New System.Drawing.Point(476, 0)
        Me.lblText4.Name = "lblText4"
        Me.lblText4.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.lblText4.Size = New System.Drawing.Size(254, 24)
        Me.lblText4.TabIndex = 8
        Me.lblText4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblText3
        '
        Me.lblText3.BackColor = System.Drawing.Color.Transparent
        Me.lblText3.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblText3.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblText3.Location = New System.Drawing.Point(318, 0)
        Me.lblText3.Name = "lblText3"
        Me.lblText3.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.lblText3.Size = New System.Drawing.Size(158, 24)
        Me.lblText3.TabIndex = 6
        Me.lblText3.Text = "*고객:0건"
        Me.lblText3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblText2
        '
        Me.lblText2.BackColor = System.Drawing.Color.Transparent
        Me.lblText2.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblText2.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblText2.Location = New System.Drawing.Point(248, 0)
        Me.lblText2.Name = "lblText2"
        Me.lblText2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.lblText2.Size = New System.Drawing.Size(70, 24)
        Me.lblText2.TabIndex = 4
        Me.lblText2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblText1
        '
        Me.lblText1.BackColor = System.Drawing.Color.Transparent
        Me.lblText1.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblText1.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblText1.Location = New System.Drawing.Point(8, 0)
        Me.lblText1.Name = "lblText1"
        Me.lblText1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.lblText1.Size = New System.Drawing.Size(240, 24)
        Me.lblText1.TabIndex = 2
        Me.lblText1.Text = "*조회건수:0건"
        Me.lblText1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSpilt0
        '
        Me.lblSpilt0.BackColor = System.Drawing.Color.Transparent
        Me.lblSpilt0.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblSpilt0.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblSpilt0.Location = New System.Drawing.Point(0, 0)
        Me.lblSpilt0.Name = "lblSpilt0"
        Me.lblSpilt0.Size = New System.Drawing.Size(8, 24)
        Me.lblSpilt0.TabIndex = 11
        Me.lblSpilt0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imgList8_18
        '
        Me.imgList8_18.ImageStream = CType(resources.GetObject("imgList8_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList8_18.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList8_18.Images.SetKeyName(0, "icon8_16_00.png")
        Me.imgList8_18.Images.SetKeyName(1, "icon8_16_01.png")
        Me.imgList8_18.Images.SetKeyName(2, "icon8_16_02.png")
        Me.imgList8_18.Images.SetKeyName(3, "icon8_16_03.png")
        Me.imgList8_18.Images.SetKeyName(4, "icon8_16_04.png")
        Me.imgList8_18.Images.SetKeyName(5, "icon8_16_05.png")
        Me.imgList8_18.Images.SetKeyName(6, "icon8_16_06.png")
        Me.imgList8_18.Images.SetKeyName(7, "icon8_16_07.png")
        Me.imgList8_18.Images.SetKeyName(8, "icon8_16_08.png")
        Me.imgList8_18.Images.SetKeyName(9, "icon8_16_09.png")
        Me.imgList8_18.Images.SetKeyName(10, "icon8_16_10.png")
        Me.imgList8_18.Images.SetKeyName(11, "icon8_16_11.png")
        Me.imgList8_18.Images.SetKeyName(12, "icon8_16_12.png")
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(984, 288)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(40, 24)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "찾기"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'pnlSearch
        '
        Me.pnlSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.pnlSearch.Controls.Add(Me.lblTopLine1)
        Me.pnlSearch.Controls.Add(Me.lblTopLine2)
        Me.pnlSearch.Controls.Add(Me.lblStanderd)
        Me.pnlSearch.Controls.Add(Me.txtKeyword)
        Me.pnlSearch.Controls.Add(Me.PriviNixButtonMini1)
        Me.pnlSearch.Location = New System.Drawing.Point(8, 512)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(368, 40)
        Me.pnlSearch.TabIndex = 153
        '
        'lblTopLine1
        '
        Me.lblTopLine1.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(115, Byte), Integer))
        Me.lblTopLine1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTopLine1.Location = New System.Drawing.Point(0, 0)
        Me.lblTopLine1.Name = "lblTopLine1"
        Me.lblTopLine1.Size = New System.Drawing.Size(368, 1)
        Me.lblTopLine1.TabIndex = 23
        Me.lblTopLine1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTopLine2
        '
        Me.lblTopLine2.BackColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.lblTopLine2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblTopLine2.Location = New System.Drawing.Point(0, 39)
        Me.lblTopLine2.Name = "lblTopLine2"
        Me.lblTopLine2.Size = New System.Drawing.Size(368, 1)
        Me.lblTopLine2.TabIndex = 22
        Me.lblTopLine2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStanderd
        '
        Me.lblStanderd.BackColor = System.Drawing.Color.Transparent
        Me.lblStanderd.Location = New System.Drawing.Point(0, 8)
        Me.lblStanderd.Name = "lblStanderd"
        Me.lblStanderd.Size = New System.Drawing.Size(8, 24)
        Me.lblStanderd.TabIndex = 20
        Me.lblStanderd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.txtKeyword.fnTextDefault = ""
        Me.txtKeyword.Location = New System.Drawing.Point(64, 10)
        Me.txtKeyword.MaxLength = 100
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(129, 21)
        Me.txtKeyword.TabIndex = 15
        '
        'PriviNixButtonMini1
        '
        Me.PriviNixButtonMini1.BackColor = System.Drawing.SystemColors.Control
        Me.PriviNixButtonMini1.BackgroundImage = CType(resources.GetObject("PriviNixButtonMini1.BackgroundImage"), System.Drawing.Image)
        Me.PriviNixButtonMini1.ButtonEnabled = True
        Me.PriviNixButtonMini1.ButtonType = Quariza.PriviNixButtonMini.ButonType.APPEND
        Me.PriviNixButtonMini1.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeSearch
        Me.PriviNixButtonMini1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PriviNixButtonMini1.Location = New System.Drawing.Point(192, 10)
        Me.PriviNixButtonMini1.Name = "PriviNixButtonMini1"
        Me.PriviNixButtonMini1.Size = New System.Drawing.Size(40, 21)
        Me.PriviNixButtonMini1.TabIndex = 2
        '
        'btnRefresh
        '
        Me.btnRefresh.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btnRefresh.Location = New System.Drawing.Point(848, 576)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(63, 32)
        Me.btnRefresh.TabIndex = 164
        Me.btnRefresh.Text = "새로고침"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.ForeColor = System.Drawing.Color.DimGray
        Me.Button6.Location = New System.Drawing.Point(976, 640)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(63, 32)
        Me.Button6.TabIndex = 165
        Me.Button6.Text = "출력"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button7.Location = New System.Drawing.Point(1040, 640)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(63, 32)
        Me.Button7.TabIndex = 167
        Me.Button7.Text = "창 닫기"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Button8.Location = New System.Drawing.Point(912, 576)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(63, 32)
        Me.Button8.TabIndex = 165
        Me.Button8.Text = "가나다"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.ForeColor = System.Drawing.Color.DimGray
        Me.Button9.Location = New System.Drawing.Point(912, 640)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(63, 32)
        Me.Button9.TabIndex = 166
        Me.Button9.Text = "엑셀저장"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.ForeColor = System.Drawing.Color.Purple
        Me.Button10.Location = New System.Drawing.Point(848, 640)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(64, 32)
        Me.Button10.TabIndex = 168
        Me.Button10.Text = "SMS전송"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.ForeColor = System.Drawing.Color.DarkCyan
        Me.Button14.Location = New System.Drawing.Point(976, 576)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(63, 32)
        Me.Button14.TabIndex = 165
        Me.Button14.Text = "가나다"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.ForeColor = System.Drawing.Color.Coral
        Me.Button15.Location = New System.Drawing.Point(848, 608)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(63, 32)
        Me.Button15.TabIndex = 165
        Me.Button15.Text = "가나다"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button16.Location = New System.Drawing.Point(1040, 576)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(63, 32)
        Me.Button16.TabIndex = 165
        Me.Button16.Text = "가나다"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Button17.Location = New System.Drawing.Point(912, 608)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(63, 32)
        Me.Button17.TabIndex = 165
        Me.Button17.Text = "가나다"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button18.Location = New System.Drawing.Point(976, 608)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(63, 32)
        Me.Button18.TabIndex = 165
        Me.Button18.Text = "가나다"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.ForeColor = System.Drawing.Color.Purple
        Me.Button19.Location = New System.Drawing.Point(1040, 608)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(63, 32)
        Me.Button19.TabIndex = 165
        Me.Button19.Text = "가나다"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'btnGroupDownDown
        '
        Me.btnGroupDownDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGroupDownDown.Location = New System.Drawing.Point(936, 40)
        Me.btnGroupDownDown.Name = "btnGroupDownDown"
        Me.btnGroupDownDown.Size = New System.Drawing.Size(32, 24)
        Me.btnGroupDownDown.TabIndex = 173
        Me.btnGroupDownDown.Text = "▼"
        Me.btnGroupDownDown.UseVisualStyleBackColor = True
        '
        'btnGroupDownUP
        '
        Me.btnGroupDownUP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGroupDownUP.Location = New System.Drawing.Point(904, 40)
        Me.btnGroupDownUP.Name = "btnGroupDownUP"
        Me.btnGroupDownUP.Size = New System.Drawing.Size(32, 24)
        Me.btnGroupDownUP.TabIndex = 172
        Me.btnGroupDownUP.Text = "▲"
        Me.btnGroupDownUP.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Location = New System.Drawing.Point(512, 560)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(120, 184)
        Me.Panel2.TabIndex = 74
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label22.Location = New System.Drawing.Point(8, 104)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(104, 21)
        Me.Label22.TabIndex = 19
        Me.Label22.Text = "색:-65536"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.White
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(8, 72)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(104, 21)
        Me.Label23.TabIndex = 19
        Me.Label23.Text = "색:-16777216"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.White
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(8, 40)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(104, 21)
        Me.Label24.TabIndex = 19
        Me.Label24.Text = "색:-16776961"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(8, 8)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(104, 21)
        Me.Label25.TabIndex = 19
        Me.Label25.Text = "이름:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imgList18_18
        '
        Me.imgList18_18.ImageStream = CType(resources.GetObject("imgList18_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList18_18.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList18_18.Images.SetKeyName(0, "plus.png")
        Me.imgList18_18.Images.SetKeyName(1, "minus.png")
        '
        'RadioButton1
        '
        Me.RadioButton1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton1.Checked = True
        Me.RadioButton1.ForeColor = System.Drawing.Color.Black
        Me.RadioButton1.Location = New System.Drawing.Point(712, 384)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.RadioButton1.Size = New System.Drawing.Size(80, 21)
        Me.RadioButton1.TabIndex = 174
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "사용"
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'RadioButton2
        '
        Me.RadioButton2.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton2.ForeColor = System.Drawing.Color.Black
        Me.RadioButton2.Location = New System.Drawing.Point(792, 384)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.RadioButton2.Size = New System.Drawing.Size(80, 21)
        Me.RadioButton2.TabIndex = 174
        Me.RadioButton2.Text = "사용"
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'btnJob
        '
        Me.btnJob.BackColor = System.Drawing.Color.White
        Me.btnJob.FlatAppearance.BorderColor = System.Drawing.Color.OrangeRed
        Me.btnJob.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnJob.Location = New System.Drawing.Point(896, 176)
        Me.btnJob.Name = "btnJob"
        Me.btnJob.Size = New System.Drawing.Size(64, 32)
        Me.btnJob.TabIndex = 152
        Me.btnJob.Text = "조치사항"
        Me.btnJob.UseVisualStyleBackColor = False
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(528, 416)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(64, 21)
        Me.NumericUpDown1.TabIndex = 175
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button26
        '
        Me.Button26.BackColor = System.Drawing.Color.White
        Me.Button26.FlatAppearance.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.Button26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button26.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Button26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button26.Image = CType(resources.GetObject("Button26.Image"), System.Drawing.Image)
        Me.Button26.Location = New System.Drawing.Point(856, 40)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(40, 21)
        Me.Button26.TabIndex = 182
        Me.Button26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Button26, "찾기")
        Me.Button26.UseVisualStyleBackColor = False
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "tt hh:mm:ss"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(728, 160)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.ShowUpDown = True
        Me.DateTimePicker2.Size = New System.Drawing.Size(128, 21)
        Me.DateTimePicker2.TabIndex = 72
        '
        'rdoSendWeek
        '
        Me.rdoSendWeek.BackColor = System.Drawing.Color.Transparent
        Me.rdoSendWeek.Controls.Add(Me.rdoSendWeek_6)
        Me.rdoSendWeek.Controls.Add(Me.rdoSendWeek_5)
        Me.rdoSendWeek.Controls.Add(Me.rdoSendWeek_4)
        Me.rdoSendWeek.Controls.Add(Me.rdoSendWeek_3)
        Me.rdoSendWeek.Controls.Add(Me.rdoSendWeek_2)
        Me.rdoSendWeek.Controls.Add(Me.rdoSendWeek_1)
        Me.rdoSendWeek.Controls.Add(Me.rdoSendWeek_0)
        Me.rdoSendWeek.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.rdoSendWeek.Location = New System.Drawing.Point(640, 680)
        Me.rdoSendWeek.Name = "rdoSendWeek"
        Me.rdoSendWeek.Size = New System.Drawing.Size(472, 21)
        Me.rdoSendWeek.TabIndex = 177
        '
        'rdoSendWeek_6
        '
        Me.rdoSendWeek_6.AutoSize = True
        Me.rdoSendWeek_6.BackColor = System.Drawing.Color.Transparent
        Me.rdoSendWeek_6.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoSendWeek_6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.rdoSendWeek_6.Location = New System.Drawing.Point(402, 0)
        Me.rdoSendWeek_6.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoSendWeek_6.Name = "rdoSendWeek_6"
        Me.rdoSendWeek_6.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoSendWeek_6.Size = New System.Drawing.Size(67, 21)
        Me.rdoSendWeek_6.TabIndex = 6
        Me.rdoSendWeek_6.Text = "토요일"
        Me.rdoSendWeek_6.UseVisualStyleBackColor = False
        '
        'rdoSendWeek_5
        '
        Me.rdoSendWeek_5.AutoSize = True
        Me.rdoSendWeek_5.BackColor = System.Drawing.Color.Transparent
        Me.rdoSendWeek_5.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoSendWeek_5.ForeColor = System.Drawing.Color.Black
        Me.rdoSendWeek_5.Location = New System.Drawing.Point(335, 0)
        Me.rdoSendWeek_5.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoSendWeek_5.Name = "rdoSendWeek_5"
        Me.rdoSendWeek_5.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoSendWeek_5.Size = New System.Drawing.Size(67, 21)
        Me.rdoSendWeek_5.TabIndex = 5
        Me.rdoSendWeek_5.Text = "금요일"
        Me.rdoSendWeek_5.UseVisualStyleBackColor = False
        '
        'rdoSendWeek_4
        '
        Me.rdoSendWeek_4.AutoSize = True
        Me.rdoSendWeek_4.BackColor = System.Drawing.Color.Transparent
        Me.rdoSendWeek_4.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoSendWeek_4.ForeColor = System.Drawing.Color.Black
        Me.rdoSendWeek_4.Location = New System.Drawing.Point(268, 0)
        Me.rdoSendWeek_4.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoSendWeek_4.Name = "rdoSendWeek_4"
        Me.rdoSendWeek_4.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoSendWeek_4.Size = New System.Drawing.Size(67, 21)
        Me.rdoSendWeek_4.TabIndex = 4
        Me.rdoSendWeek_4.Text = "목요일"
        Me.rdoSendWeek_4.UseVisualStyleBackColor = False
        '
        'rdoSendWeek_3
        '
        Me.rdoSendWeek_3.AutoSize = True
        Me.rdoSendWeek_3.BackColor = System.Drawing.Color.Transparent
        Me.rdoSendWeek_3.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoSendWeek_3.ForeColor = System.Drawing.Color.Black
        Me.rdoSendWeek_3.Location = New System.Drawing.Point(201, 0)
        Me.rdoSendWeek_3.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoSendWeek_3.Name = "rdoSendWeek_3"
        Me.rdoSendWeek_3.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoSendWeek_3.Size = New System.Drawing.Size(67, 21)
        Me.rdoSendWeek_3.TabIndex = 3
        Me.rdoSendWeek_3.Text = "수요일"
        Me.rdoSendWeek_3.UseVisualStyleBackColor = False
        '
        'rdoSendWeek_2
        '
        Me.rdoSendWeek_2.AutoSize = True
        Me.rdoSendWeek_2.BackColor = System.Drawing.Color.Transparent
        Me.rdoSendWeek_2.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoSendWeek_2.ForeColor = System.Drawing.Color.Black
        Me.rdoSendWeek_2.Location = New System.Drawing.Point(134, 0)
        Me.rdoSendWeek_2.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoSendWeek_2.Name = "rdoSendWeek_2"
        Me.rdoSendWeek_2.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoSendWeek_2.Size = New System.Drawing.Size(67, 21)
        Me.rdoSendWeek_2.TabIndex = 2
        Me.rdoSendWeek_2.Text = "화요일"
        Me.rdoSendWeek_2.UseVisualStyleBackColor = False
        '
        'rdoSendWeek_1
        '
        Me.rdoSendWeek_1.AutoSize = True
        Me.rdoSendWeek_1.BackColor = System.Drawing.Color.Transparent
        Me.rdoSendWeek_1.Checked = True
        Me.rdoSendWeek_1.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoSendWeek_1.ForeColor = System.Drawing.Color.Black
        Me.rdoSendWeek_1.Location = New System.Drawing.Point(67, 0)
        Me.rdoSendWeek_1.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoSendWeek_1.Name = "rdoSendWeek_1"
        Me.rdoSendWeek_1.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoSendWeek_1.Size = New System.Drawing.Size(67, 21)
        Me.rdoSendWeek_1.TabIndex = 1
        Me.rdoSendWeek_1.TabStop = True
        Me.rdoSendWeek_1.Text = "월요일"
        Me.rdoSendWeek_1.UseVisualStyleBackColor = False
        '
        'rdoSendWeek_0
        '
        Me.rdoSendWeek_0.AutoSize = True
        Me.rdoSendWeek_0.BackColor = System.Drawing.Color.Transparent
        Me.rdoSendWeek_0.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoSendWeek_0.ForeColor = System.Drawing.Color.OrangeRed
        Me.rdoSendWeek_0.Location = New System.Drawing.Point(0, 0)
        Me.rdoSendWeek_0.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoSendWeek_0.Name = "rdoSendWeek_0"
        Me.rdoSendWeek_0.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoSendWeek_0.Size = New System.Drawing.Size(67, 21)
        Me.rdoSendWeek_0.TabIndex = 0
        Me.rdoSendWeek_0.Text = "일요일"
        Me.rdoSendWeek_0.UseVisualStyleBackColor = False
        '
        'Button23
        '
        Me.Button23.BackColor = System.Drawing.Color.White
        Me.Button23.FlatAppearance.BorderSize = 0
        Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Button23.Location = New System.Drawing.Point(848, 544)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(64, 32)
        Me.Button23.TabIndex = 178
        Me.Button23.Text = "새로고침"
        Me.Button23.UseVisualStyleBackColor = False
        '
        'btnExcel
        '
        Me.btnExcel.BackColor = System.Drawing.Color.White
        Me.btnExcel.FlatAppearance.BorderSize = 0
        Me.btnExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExcel.ForeColor = System.Drawing.Color.Black
        Me.btnExcel.Location = New System.Drawing.Point(976, 544)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(64, 32)
        Me.btnExcel.TabIndex = 180
        Me.btnExcel.Text = "엑셀저장"
        Me.btnExcel.UseVisualStyleBackColor = False
        '
        'Button24
        '
        Me.Button24.BackColor = System.Drawing.Color.White
        Me.Button24.FlatAppearance.BorderSize = 0
        Me.Button24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button24.ForeColor = System.Drawing.Color.Black
        Me.Button24.Location = New System.Drawing.Point(912, 544)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(64, 32)
        Me.Button24.TabIndex = 179
        Me.Button24.Text = "출력"
        Me.Button24.UseVisualStyleBackColor = False
        '
        'Button25
        '
        Me.Button25.BackColor = System.Drawing.Color.White
        Me.Button25.FlatAppearance.BorderSize = 0
        Me.Button25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button25.ForeColor = System.Drawing.Color.Black
        Me.Button25.Location = New System.Drawing.Point(1040, 544)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(64, 32)
        Me.Button25.TabIndex = 181
        Me.Button25.Text = "창닫기"
        Me.Button25.UseVisualStyleBackColor = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(137, 129)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(344, 8)
        Me.PictureBox2.TabIndex = 146
        Me.PictureBox2.TabStop = False
        '
        'btnPrint
        '
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(984, 384)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(88, 24)
        Me.btnPrint.TabIndex = 162
        Me.btnPrint.Text = "인쇄"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnPreView
        '
        Me.btnPreView.Image = CType(resources.GetObject("btnPreView.Image"), System.Drawing.Image)
        Me.btnPreView.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreView.Location = New System.Drawing.Point(896, 384)
        Me.btnPreView.Name = "btnPreView"
        Me.btnPreView.Size = New System.Drawing.Size(88, 24)
        Me.btnPreView.TabIndex = 162
        Me.btnPreView.Text = "미리보기"
        Me.btnPreView.UseVisualStyleBackColor = True
        '
        'btnSample
        '
        Me.btnSample.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSample.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSample.Image = CType(resources.GetObject("btnSample.Image"), System.Drawing.Image)
        Me.btnSample.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSample.Location = New System.Drawing.Point(984, 360)
        Me.btnSample.Name = "btnSample"
        Me.btnSample.Size = New System.Drawing.Size(88, 24)
        Me.btnSample.TabIndex = 161
        Me.btnSample.Text = "  셈플보기"
        Me.btnSample.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button11.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Me.Button11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button11.Location = New System.Drawing.Point(984, 312)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(88, 24)
        Me.Button11.TabIndex = 160
        Me.Button11.TabStop = False
        Me.Button11.Text = "수정"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button13.Image = CType(resources.GetObject("Button13.Image"), System.Drawing.Image)
        Me.Button13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button13.Location = New System.Drawing.Point(984, 480)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(88, 24)
        Me.Button13.TabIndex = 160
        Me.Button13.TabStop = False
        Me.Button13.Text = "제거"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button22.Image = CType(resources.GetObject("Button22.Image"), System.Drawing.Image)
        Me.Button22.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button22.Location = New System.Drawing.Point(896, 504)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(88, 24)
        Me.Button22.TabIndex = 160
        Me.Button22.TabStop = False
        Me.Button22.Text = "복사"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button21.Image = CType(resources.GetObject("Button21.Image"), System.Drawing.Image)
        Me.Button21.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button21.Location = New System.Drawing.Point(896, 480)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(88, 24)
        Me.Button21.TabIndex = 160
        Me.Button21.TabStop = False
        Me.Button21.Text = "추가"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button20.Image = CType(resources.GetObject("Button20.Image"), System.Drawing.Image)
        Me.Button20.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button20.Location = New System.Drawing.Point(896, 336)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(88, 24)
        Me.Button20.TabIndex = 160
        Me.Button20.TabStop = False
        Me.Button20.Text = "모두"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'btnFileDown
        '
        Me.btnFileDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFileDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFileDown.Image = CType(resources.GetObject("btnFileDown.Image"), System.Drawing.Image)
        Me.btnFileDown.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFileDown.Location = New System.Drawing.Point(896, 360)
        Me.btnFileDown.Name = "btnFileDown"
        Me.btnFileDown.Size = New System.Drawing.Size(88, 24)
        Me.btnFileDown.TabIndex = 160
        Me.btnFileDown.TabStop = False
        Me.btnFileDown.Text = "다운"
        Me.btnFileDown.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(896, 408)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(88, 24)
        Me.Button5.TabIndex = 158
        Me.Button5.Text = "  새로고침"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'btnInit
        '
        Me.btnInit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnInit.Image = CType(resources.GetObject("btnInit.Image"), System.Drawing.Image)
        Me.btnInit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInit.Location = New System.Drawing.Point(688, 8)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.Size = New System.Drawing.Size(88, 24)
        Me.btnInit.TabIndex = 158
        Me.btnInit.Text = "  초기화(&R)"
        Me.btnInit.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button12.Image = CType(resources.GetObject("Button12.Image"), System.Drawing.Image)
        Me.Button12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button12.Location = New System.Drawing.Point(984, 456)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(88, 24)
        Me.Button12.TabIndex = 157
        Me.Button12.Text = "전화걸기"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'btnSelect
        '
        Me.btnSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSelect.Image = CType(resources.GetObject("btnSelect.Image"), System.Drawing.Image)
        Me.btnSelect.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSelect.Location = New System.Drawing.Point(984, 432)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(88, 24)
        Me.btnSelect.TabIndex = 157
        Me.btnSelect.Text = "선택"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'btnSendSms
        '
        Me.btnSendSms.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSendSms.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSendSms.Image = CType(resources.GetObject("btnSendSms.Image"), System.Drawing.Image)
        Me.btnSendSms.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSendSms.Location = New System.Drawing.Point(984, 408)
        Me.btnSendSms.Name = "btnSendSms"
        Me.btnSendSms.Size = New System.Drawing.Size(88, 24)
        Me.btnSendSms.TabIndex = 157
        Me.btnSendSms.Text = "  문자전송"
        Me.btnSendSms.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(880, 8)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(88, 24)
        Me.btnDelete.TabIndex = 159
        Me.btnDelete.Text = "삭제"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(896, 456)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(88, 24)
        Me.Button4.TabIndex = 155
        Me.Button4.Text = "로그인"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'btnCfg
        '
        Me.btnCfg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCfg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCfg.Image = CType(resources.GetObject("btnCfg.Image"), System.Drawing.Image)
        Me.btnCfg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCfg.Location = New System.Drawing.Point(896, 432)
        Me.btnCfg.Name = "btnCfg"
        Me.btnCfg.Size = New System.Drawing.Size(88, 24)
        Me.btnCfg.TabIndex = 155
        Me.btnCfg.Text = "설정"
        Me.btnCfg.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(784, 8)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(88, 24)
        Me.btnSave.TabIndex = 155
        Me.btnSave.Text = " 저장(&S)"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose2
        '
        Me.btnClose2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnClose2.Image = CType(resources.GetObject("btnClose2.Image"), System.Drawing.Image)
        Me.btnClose2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose2.Location = New System.Drawing.Point(976, 8)
        Me.btnClose2.Name = "btnClose2"
        Me.btnClose2.Size = New System.Drawing.Size(88, 24)
        Me.btnClose2.TabIndex = 156
        Me.btnClose2.Text = "닫기"
        Me.btnClose2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(984, 336)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(88, 24)
        Me.Button3.TabIndex = 154
        Me.Button3.Text = " 찾아보기"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(136, 112)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(344, 8)
        Me.PictureBox3.TabIndex = 147
        Me.PictureBox3.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 50)
        Me.PictureBox1.TabIndex = 143
        Me.PictureBox1.TabStop = False
        '
        'btnPay
        '
        Me.btnPay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnPay.Image = CType(resources.GetObject("btnPay.Image"), System.Drawing.Image)
        Me.btnPay.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPay.Location = New System.Drawing.Point(896, 312)
        Me.btnPay.Name = "btnPay"
        Me.btnPay.Size = New System.Drawing.Size(88, 24)
        Me.btnPay.TabIndex = 267
        Me.btnPay.Text = "   결제등록"
        Me.btnPay.UseVisualStyleBackColor = True
        '
        'imgList16_16
        '
        Me.imgList16_16.ImageStream = CType(resources.GetObject("imgList16_16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList16_16.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList16_16.Images.SetKeyName(0, "16-Copy-icon.png")
        Me.imgList16_16.Images.SetKeyName(1, "1356622973_key.png")
        Me.imgList16_16.Images.SetKeyName(2, "1362859838_sound_high.png")
        Me.imgList16_16.Images.SetKeyName(3, "1362994994_layer_redraw.png")
        Me.imgList16_16.Images.SetKeyName(4, "1362995101_78.png")
        Me.imgList16_16.Images.SetKeyName(5, "1365590720_Pollen_Flower.png")
        Me.imgList16_16.Images.SetKeyName(6, "1365662235_color.png")
        Me.imgList16_16.Images.SetKeyName(7, "1366182464_button_ok.png")
        Me.imgList16_16.Images.SetKeyName(8, "all.png")
        Me.imgList16_16.Images.SetKeyName(9, "backcolor2.png")
        Me.imgList16_16.Images.SetKeyName(10, "call.png")
        Me.imgList16_16.Images.SetKeyName(11, "close.png")
        Me.imgList16_16.Images.SetKeyName(12, "coins-icon.png")
        Me.imgList16_16.Images.SetKeyName(13, "conbine.png")
        Me.imgList16_16.Images.SetKeyName(14, "copy-icon.png")
        Me.imgList16_16.Images.SetKeyName(15, "delete.png")
        Me.imgList16_16.Images.SetKeyName(16, "down.png")
        Me.imgList16_16.Images.SetKeyName(17, "excel_open.png")
        Me.imgList16_16.Images.SetKeyName(18, "excel2.png")
        Me.imgList16_16.Images.SetKeyName(19, "forecolor5.png")
        Me.imgList16_16.Images.SetKeyName(20, "forecolor6.png")
        Me.imgList16_16.Images.SetKeyName(21, "Internet.png")
        Me.imgList16_16.Images.SetKeyName(22, "login3.png")
        Me.imgList16_16.Images.SetKeyName(23, "login4.png")
        Me.imgList16_16.Images.SetKeyName(24, "minus.png")
        Me.imgList16_16.Images.SetKeyName(25, "open2.png")
        Me.imgList16_16.Images.SetKeyName(26, "peer-to-peer-icon.png")
        Me.imgList16_16.Images.SetKeyName(27, "plus.png")
        Me.imgList16_16.Images.SetKeyName(28, "preview.png")
        Me.imgList16_16.Images.SetKeyName(29, "print.png")
        Me.imgList16_16.Images.SetKeyName(30, "refresh.png")
        Me.imgList16_16.Images.SetKeyName(31, "save.png")
        Me.imgList16_16.Images.SetKeyName(32, "Sms.png")
        Me.imgList16_16.Images.SetKeyName(33, "SmsDeny.png")
        '
        'PriviNixColorSelecter22
        '
        Me.PriviNixColorSelecter22.BackColor = System.Drawing.Color.Transparent
        Me.PriviNixColorSelecter22.fnSetColor = System.Drawing.SystemColors.WindowText
        Me.PriviNixColorSelecter22.fnSetColorArge = -16777216
        Me.PriviNixColorSelecter22.fnSetColorRGB = "0, 0, 0"
        Me.PriviNixColorSelecter22.fnSetColorRGB16 = "#000000"
        Me.PriviNixColorSelecter22.fnSetColorType = Quariza.PriviNixColorSelecter2.ColorType.ForeColor
        Me.PriviNixColorSelecter22.Location = New System.Drawing.Point(832, 88)
        Me.PriviNixColorSelecter22.Margin = New System.Windows.Forms.Padding(0)
        Me.PriviNixColorSelecter22.Name = "PriviNixColorSelecter22"
        Me.PriviNixColorSelecter22.Size = New System.Drawing.Size(25, 21)
        Me.PriviNixColorSelecter22.TabIndex = 176
        '
        'PriviNixColorSelecter21
        '
        Me.PriviNixColorSelecter21.BackColor = System.Drawing.Color.Transparent
        Me.PriviNixColorSelecter21.fnSetColor = System.Drawing.SystemColors.Window
        Me.PriviNixColorSelecter21.fnSetColorArge = -1
        Me.PriviNixColorSelecter21.fnSetColorRGB = "255, 255, 255"
        Me.PriviNixColorSelecter21.fnSetColorRGB16 = "#FFFFFF"
        Me.PriviNixColorSelecter21.fnSetColorType = Quariza.PriviNixColorSelecter2.ColorType.BackColor
        Me.PriviNixColorSelecter21.Location = New System.Drawing.Point(808, 88)
        Me.PriviNixColorSelecter21.Margin = New System.Windows.Forms.Padding(0)
        Me.PriviNixColorSelecter21.Name = "PriviNixColorSelecter21"
        Me.PriviNixColorSelecter21.Size = New System.Drawing.Size(25, 21)
        Me.PriviNixColorSelecter21.TabIndex = 176
        '
        'VistaGrid1
        '
        Me.VistaGrid1.AllowUserToDeleteRows = False
        Me.VistaGrid1.AllowUserToOrderColumns = True
        Me.VistaGrid1.AllowUserToResizeColumns = False
        Me.VistaGrid1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.VistaGrid1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.VistaGrid1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.VistaGrid1.BackgroundColor = System.Drawing.Color.White
        Me.VistaGrid1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.VistaGrid1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.VistaGrid1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.VistaGrid1.ColumnHeadersHeight = 24
        Me.VistaGrid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.VistaGrid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.VistaGrid1.DataMember = "TB_Target"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VistaGrid1.DefaultCellStyle = DataGridViewCellStyle4
        Me.VistaGrid1.fnCurrentListItemKey = ""
        Me.VistaGrid1.fnFullRowSelectTF = True
        Me.VistaGrid1.fnSelectedIndex = -1
        Me.VistaGrid1.fnSetColumnSizeSaveTF = True
        Me.VistaGrid1.fnSetEnterToTabTF = False
        Me.VistaGrid1.fnSetHearderCombineTF = False
        Me.VistaGrid1.fnSetShowRowNumber = False
        Me.VistaGrid1.fnUseFilterTF = False
        Me.VistaGrid1.fnUseHideTF = False
        Me.VistaGrid1.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.VistaGrid1.Location = New System.Drawing.Point(640, 568)
        Me.VistaGrid1.MultiSelect = False
        Me.VistaGrid1.Name = "VistaGrid1"
        Me.VistaGrid1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.VistaGrid1.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.VistaGrid1.RowHeadersVisible = False
        Me.VistaGrid1.RowHeadersWidth = 50
        Me.VistaGrid1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.VistaGrid1.RowTemplate.Height = 23
        Me.VistaGrid1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.VistaGrid1.ShowCellErrors = False
        Me.VistaGrid1.ShowCellToolTips = False
        Me.VistaGrid1.ShowEditingIcon = False
        Me.VistaGrid1.ShowRowErrors = False
        Me.VistaGrid1.Size = New System.Drawing.Size(192, 72)
        Me.VistaGrid1.TabIndex = 141
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "MemberIdx"
        Me.DataGridViewTextBoxColumn1.HeaderText = "MemberIdx"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "MemberName"
        Me.DataGridViewTextBoxColumn2.HeaderText = "내용"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'dgvList
        '
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AllowUserToDeleteRows = False
        Me.dgvList.AllowUserToOrderColumns = True
        Me.dgvList.AllowUserToResizeColumns = False
        Me.dgvList.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        Me.dgvList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvList.BackgroundColor = System.Drawing.Color.White
        Me.dgvList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvList.ColumnHeadersHeight = 24
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MemberIdx, Me.MemberName})
        Me.dgvList.DataMember = "TB_Target"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvList.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgvList.fnCurrentListItemKey = ""
        Me.dgvList.fnFullRowSelectTF = True
        Me.dgvList.fnSelectedIndex = -1
        Me.dgvList.fnSetColumnSizeSaveTF = True
        Me.dgvList.fnSetEnterToTabTF = False
        Me.dgvList.fnSetHearderCombineTF = False
        Me.dgvList.fnSetShowRowNumber = False
        Me.dgvList.fnUseFilterTF = False
        Me.dgvList.fnUseHideTF = False
        Me.dgvList.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvList.Location = New System.Drawing.Point(640, 488)
        Me.dgvList.MultiSelect = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvList.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvList.RowHeadersVisible = False
        Me.dgvList.RowHeadersWidth = 50
        Me.dgvList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvList.RowTemplate.Height = 23
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvList.ShowCellErrors = False
        Me.dgvList.ShowCellToolTips = False
        Me.dgvList.ShowEditingIcon = False
        Me.dgvList.ShowRowErrors = False
        Me.dgvList.Size = New System.Drawing.Size(192, 72)
        Me.dgvList.TabIndex = 141
        '
        'MemberIdx
        '
        Me.MemberIdx.DataPropertyName = "MemberIdx"
        Me.MemberIdx.HeaderText = "MemberIdx"
        Me.MemberIdx.Name = "MemberIdx"
        Me.MemberIdx.Visible = False
        '
        'MemberName
        '
        Me.MemberName.DataPropertyName = "MemberName"
        Me.MemberName.HeaderText = "내용"
        Me.MemberName.Name = "MemberName"
        Me.MemberName.ReadOnly = True
        '
        'btnZip
        '
        Me.btnZip.BackgroundImage = CType(resources.GetObject("btnZip.BackgroundImage"), System.Drawing.Image)
        Me.btnZip.ButtonEnabled = True
        Me.btnZip.ButtonType = Quariza.PriviNixButtonMini.ButonType.APPEND
        Me.btnZip.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeSearch
        Me.btnZip.Location = New System.Drawing.Point(200, 312)
        Me.btnZip.Name = "btnZip"
        Me.btnZip.Size = New System.Drawing.Size(40, 21)
        Me.btnZip.TabIndex = 66
        '
        'txtZip
        '
        Me.txtZip.BackColor = System.Drawing.Color.White
        Me.txtZip.fnInputAutoComma = False
        Me.txtZip.fnInputDecimalPoint = False
        Me.txtZip.fnInputMinus = False
        Me.txtZip.fnInputNumber = False
        Me.txtZip.fnInputPlus = False
        Me.txtZip.fnInputRequire = False
        Me.txtZip.fnSetBackColorChange = True
        Me.txtZip.fnSetEnterToTabTF = False
        Me.txtZip.fnTextDefault = ""
        Me.txtZip.ForeColor = System.Drawing.Color.Black
        Me.txtZip.Location = New System.Drawing.Point(136, 312)
        Me.txtZip.MaxLength = 40
        Me.txtZip.Name = "txtZip"
        Me.txtZip.ReadOnly = True
        Me.txtZip.Size = New System.Drawing.Size(65, 21)
        Me.txtZip.TabIndex = 65
        Me.txtZip.TabStop = False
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
        Me.txtAddress2.Location = New System.Drawing.Point(136, 344)
        Me.txtAddress2.MaxLength = 40
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(376, 21)
        Me.txtAddress2.TabIndex = 68
        '
        'txtAddress1
        '
        Me.txtAddress1.BackColor = System.Drawing.Color.White
        Me.txtAddress1.fnInputAutoComma = False
        Me.txtAddress1.fnInputDecimalPoint = False
        Me.txtAddress1.fnInputMinus = False
        Me.txtAddress1.fnInputNumber = False
        Me.txtAddress1.fnInputPlus = False
        Me.txtAddress1.fnInputRequire = False
        Me.txtAddress1.fnSetBackColorChange = True
        Me.txtAddress1.fnSetEnterToTabTF = False
        Me.txtAddress1.fnTextDefault = ""
        Me.txtAddress1.ForeColor = System.Drawing.Color.Black
        Me.txtAddress1.Location = New System.Drawing.Point(240, 312)
        Me.txtAddress1.MaxLength = 40
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(272, 21)
        Me.txtAddress1.TabIndex = 67
        '
        'PriviNixDateTermPicker2
        '
        Me.PriviNixDateTermPicker2.BackColor = System.Drawing.Color.Transparent
        Me.PriviNixDateTermPicker2.fnSetCalendarEnentEnabled = False
        Me.PriviNixDateTermPicker2.fnSetCustomFormat = "yyyy년 MM월"
        Me.PriviNixDateTermPicker2.fnSetCustomFormatUseTF = False
        Me.PriviNixDateTermPicker2.fnSetEnterToTabTF = False
        Me.PriviNixDateTermPicker2.fnSetMaxTerm = 36
        Me.PriviNixDateTermPicker2.fnSetPreNextTerm = Quariza.PriviNixDateTermPicker.PreNextTermDiv.TermOneMonth
        Me.PriviNixDateTermPicker2.fnSetViewDefaultTerm = True
        Me.PriviNixDateTermPicker2.fnSetViewTermEnabled = True
        Me.PriviNixDateTermPicker2.Location = New System.Drawing.Point(528, 136)
        Me.PriviNixDateTermPicker2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PriviNixDateTermPicker2.Name = "PriviNixDateTermPicker2"
        Me.PriviNixDateTermPicker2.Size = New System.Drawing.Size(240, 21)
        Me.PriviNixDateTermPicker2.TabIndex = 15
        '
        'PriviNixDateTermPicker1
        '
        Me.PriviNixDateTermPicker1.BackColor = System.Drawing.Color.Transparent
        Me.PriviNixDateTermPicker1.fnSetCalendarEnentEnabled = False
        Me.PriviNixDateTermPicker1.fnSetCustomFormat = "yyyy년 MM월"
        Me.PriviNixDateTermPicker1.fnSetCustomFormatUseTF = False
        Me.PriviNixDateTermPicker1.fnSetEnterToTabTF = False
        Me.PriviNixDateTermPicker1.fnSetMaxTerm = 36
        Me.PriviNixDateTermPicker1.fnSetPreNextTerm = Quariza.PriviNixDateTermPicker.PreNextTermDiv.TermOneMonth
        Me.PriviNixDateTermPicker1.fnSetViewDefaultTerm = False
        Me.PriviNixDateTermPicker1.fnSetViewTermEnabled = True
        Me.PriviNixDateTermPicker1.Location = New System.Drawing.Point(528, 112)
        Me.PriviNixDateTermPicker1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PriviNixDateTermPicker1.Name = "PriviNixDateTermPicker1"
        Me.PriviNixDateTermPicker1.Size = New System.Drawing.Size(240, 21)
        Me.PriviNixDateTermPicker1.TabIndex = 15
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.Color.Transparent
        Me.txtEmail.fnSetEmailAddress = ""
        Me.txtEmail.fnSetEnterToTabTF = False
        Me.txtEmail.fnSetMailServer = ""
        Me.txtEmail.fnSetUserID = ""
        Me.txtEmail.Location = New System.Drawing.Point(528, 184)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.SetEmailAddress = ""
        Me.txtEmail.SetMailServer = ""
        Me.txtEmail.SetUserID = ""
        Me.txtEmail.Size = New System.Drawing.Size(328, 21)
        Me.txtEmail.TabIndex = 14
        '
        'lblPasswordLevel
        '
        Me.lblPasswordLevel.BackColor = System.Drawing.Color.Transparent
        Me.lblPasswordLevel.Location = New System.Drawing.Point(528, 240)
        Me.lblPasswordLevel.Name = "lblPasswordLevel"
        Me.lblPasswordLevel.SetTextBox = Nothing
        Me.lblPasswordLevel.Size = New System.Drawing.Size(160, 21)
        Me.lblPasswordLevel.TabIndex = 12
        '
        'txtMobile
        '
        Me.txtMobile.BackColor = System.Drawing.Color.Transparent
        Me.txtMobile.fnBackColor = System.Drawing.Color.White
        Me.txtMobile.fnNumberType = Quariza.PriviNixPhoneValue.InputType.Mobile
        Me.txtMobile.fnReadOnly = False
        Me.txtMobile.fnSetEnterToTabTF = False
        Me.txtMobile.fnSetHideMidTF = False
        Me.txtMobile.fnSetNumber = "010"
        Me.txtMobile.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtMobile.Location = New System.Drawing.Point(528, 304)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(120, 21)
        Me.txtMobile.TabIndex = 11
        '
        'txtPhone
        '
        Me.txtPhone.BackColor = System.Drawing.Color.Transparent
        Me.txtPhone.fnBackColor = System.Drawing.Color.White
        Me.txtPhone.fnNumberType = Quariza.PriviNixPhoneValue.InputType.Telephone
        Me.txtPhone.fnReadOnly = False
        Me.txtPhone.fnSetEnterToTabTF = False
        Me.txtPhone.fnSetHideMidTF = False
        Me.txtPhone.fnSetNumber = "02"
        Me.txtPhone.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtPhone.Location = New System.Drawing.Point(528, 272)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(120, 21)
        Me.txtPhone.TabIndex = 11
        '
        'btnViewTermTF
        '
        Me.btnViewTermTF.BackgroundImage = CType(resources.GetObject("btnViewTermTF.BackgroundImage"), System.Drawing.Image)
        Me.btnViewTermTF.ButtonEnabled = True
        Me.btnViewTermTF.ButtonType = Quariza.PriviNixButtonMini.ButonType.KeepSelected
        Me.btnViewTermTF.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeTerm
        Me.btnViewTermTF.Location = New System.Drawing.Point(768, 88)
        Me.btnViewTermTF.Name = "btnViewTermTF"
        Me.btnViewTermTF.Size = New System.Drawing.Size(40, 21)
        Me.btnViewTermTF.TabIndex = 10
        '
        'btnViewTermWeek
        '
        Me.btnViewTermWeek.BackgroundImage = CType(resources.GetObject("btnViewTermWeek.BackgroundImage"), System.Drawing.Image)
        Me.btnViewTermWeek.ButtonEnabled = True
        Me.btnViewTermWeek.ButtonType = Quariza.PriviNixButtonMini.ButonType.SendWeek
        Me.btnViewTermWeek.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeWeek
        Me.btnViewTermWeek.Location = New System.Drawing.Point(768, 64)
        Me.btnViewTermWeek.Name = "btnViewTermWeek"
        Me.btnViewTermWeek.Size = New System.Drawing.Size(40, 21)
        Me.btnViewTermWeek.TabIndex = 10
        '
        'btnMap
        '
        Me.btnMap.BackgroundImage = CType(resources.GetObject("btnMap.BackgroundImage"), System.Drawing.Image)
        Me.btnMap.ButtonEnabled = True
        Me.btnMap.ButtonType = Quariza.PriviNixButtonMini.ButonType.SetAutoSizeColumn
        Me.btnMap.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeMap
        Me.btnMap.Location = New System.Drawing.Point(768, 40)
        Me.btnMap.Name = "btnMap"
        Me.btnMap.Size = New System.Drawing.Size(40, 21)
        Me.btnMap.TabIndex = 10
        '
        'btnClose
        '
        Me.btnClose.BackgroundImage = CType(resources.GetObject("btnClose.BackgroundImage"), System.Drawing.Image)
        Me.btnClose.ButtonEnabled = True
        Me.btnClose.ButtonType = Quariza.PriviNixButtonMini.ButonType.CLOSE
        Me.btnClose.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeClose
        Me.btnClose.Location = New System.Drawing.Point(728, 88)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(40, 21)
        Me.btnClose.TabIndex = 10
        '
        'btnDiscount
        '
        Me.btnDiscount.BackgroundImage = CType(resources.GetObject("btnDiscount.BackgroundImage"), System.Drawing.Image)
        Me.btnDiscount.ButtonEnabled = True
        Me.btnDiscount.ButtonType = Quariza.PriviNixButtonMini.ButonType.SendMoneyDiscount
        Me.btnDiscount.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeDiscount
        Me.btnDiscount.Location = New System.Drawing.Point(728, 64)
        Me.btnDiscount.Name = "btnDiscount"
        Me.btnDiscount.Size = New System.Drawing.Size(40, 21)
        Me.btnDiscount.TabIndex = 10
        '
        'btnMiniDelete
        '
        Me.btnMiniDelete.BackgroundImage = CType(resources.GetObject("btnMiniDelete.BackgroundImage"), System.Drawing.Image)
        Me.btnMiniDelete.ButtonEnabled = True
        Me.btnMiniDelete.ButtonType = Quariza.PriviNixButtonMini.ButonType.SendMoneyDelete
        Me.btnMiniDelete.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeRemove
        Me.btnMiniDelete.Location = New System.Drawing.Point(728, 40)
        Me.btnMiniDelete.Name = "btnMiniDelete"
        Me.btnMiniDelete.Size = New System.Drawing.Size(40, 21)
        Me.btnMiniDelete.TabIndex = 10
        '
        'btnOpen
        '
        Me.btnOpen.BackgroundImage = CType(resources.GetObject("btnOpen.BackgroundImage"), System.Drawing.Image)
        Me.btnOpen.ButtonEnabled = True
        Me.btnOpen.ButtonType = Quariza.PriviNixButtonMini.ButonType.SendMoneyWeeks
        Me.btnOpen.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeOpen
        Me.btnOpen.Location = New System.Drawing.Point(688, 88)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(40, 21)
        Me.btnOpen.TabIndex = 10
        '
        'btnPhoto
        '
        Me.btnPhoto.BackgroundImage = CType(resources.GetObject("btnPhoto.BackgroundImage"), System.Drawing.Image)
        Me.btnPhoto.ButtonEnabled = True
        Me.btnPhoto.ButtonType = Quariza.PriviNixButtonMini.ButonType.SendMoneyThanks
        Me.btnPhoto.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypePhoto
        Me.btnPhoto.Location = New System.Drawing.Point(688, 64)
        Me.btnPhoto.Name = "btnPhoto"
        Me.btnPhoto.Size = New System.Drawing.Size(40, 21)
        Me.btnPhoto.TabIndex = 10
        '
        'btnChange
        '
        Me.btnChange.BackgroundImage = CType(resources.GetObject("btnChange.BackgroundImage"), System.Drawing.Image)
        Me.btnChange.ButtonEnabled = True
        Me.btnChange.ButtonType = Quariza.PriviNixButtonMini.ButonType.UPDATE
        Me.btnChange.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeModify
        Me.btnChange.Location = New System.Drawing.Point(688, 40)
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Size = New System.Drawing.Size(40, 21)
        Me.btnChange.TabIndex = 10
        '
        'btnAll
        '
        Me.btnAll.BackgroundImage = CType(resources.GetObject("btnAll.BackgroundImage"), System.Drawing.Image)
        Me.btnAll.ButtonEnabled = True
        Me.btnAll.ButtonType = Quariza.PriviNixButtonMini.ButonType.SelAll
        Me.btnAll.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeAll
        Me.btnAll.Location = New System.Drawing.Point(648, 88)
        Me.btnAll.Name = "btnAll"
        Me.btnAll.Size = New System.Drawing.Size(40, 21)
        Me.btnAll.TabIndex = 10
        '
        'btnMiniModify
        '
        Me.btnMiniModify.BackgroundImage = CType(resources.GetObject("btnMiniModify.BackgroundImage"), System.Drawing.Image)
        Me.btnMiniModify.ButtonEnabled = True
        Me.btnMiniModify.ButtonType = Quariza.PriviNixButtonMini.ButonType.SendMoneyReset
        Me.btnMiniModify.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeReset
        Me.btnMiniModify.Location = New System.Drawing.Point(648, 64)
        Me.btnMiniModify.Name = "btnMiniModify"
        Me.btnMiniModify.Size = New System.Drawing.Size(40, 21)
        Me.btnMiniModify.TabIndex = 10
        '
        'btnToday
        '
        Me.btnToday.BackgroundImage = CType(resources.GetObject("btnToday.BackgroundImage"), System.Drawing.Image)
        Me.btnToday.ButtonEnabled = True
        Me.btnToday.ButtonType = Quariza.PriviNixButtonMini.ButonType.[DATE]
        Me.btnToday.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeToday
        Me.btnToday.Location = New System.Drawing.Point(648, 40)
        Me.btnToday.Name = "btnToday"
        Me.btnToday.Size = New System.Drawing.Size(40, 21)
        Me.btnToday.TabIndex = 10
        '
        'btnMiniAdd
        '
        Me.btnMiniAdd.BackgroundImage = CType(resources.GetObject("btnMiniAdd.BackgroundImage"), System.Drawing.Image)
        Me.btnMiniAdd.ButtonEnabled = True
        Me.btnMiniAdd.ButtonType = Quariza.PriviNixButtonMini.ButonType.SendMoneyAdd
        Me.btnMiniAdd.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeAdd
        Me.btnMiniAdd.Location = New System.Drawing.Point(608, 88)
        Me.btnMiniAdd.Name = "btnMiniAdd"
        Me.btnMiniAdd.Size = New System.Drawing.Size(40, 21)
        Me.btnMiniAdd.TabIndex = 10
        '
        'btnMoney1000
        '
        Me.btnMoney1000.BackgroundImage = CType(resources.GetObject("btnMoney1000.BackgroundImage"), System.Drawing.Image)
        Me.btnMoney1000.ButtonEnabled = True
        Me.btnMoney1000.ButtonType = Quariza.PriviNixButtonMini.ButonType.PositionX1000
        Me.btnMoney1000.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.Type1Thousand
        Me.btnMoney1000.Location = New System.Drawing.Point(608, 64)
        Me.btnMoney1000.Name = "btnMoney1000"
        Me.btnMoney1000.Size = New System.Drawing.Size(40, 21)
        Me.btnMoney1000.TabIndex = 10
        '
        'btnNext
        '
        Me.btnNext.BackgroundImage = CType(resources.GetObject("btnNext.BackgroundImage"), System.Drawing.Image)
        Me.btnNext.ButtonEnabled = True
        Me.btnNext.ButtonType = Quariza.PriviNixButtonMini.ButonType.calNext
        Me.btnNext.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeNext
        Me.btnNext.Location = New System.Drawing.Point(608, 40)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(40, 21)
        Me.btnNext.TabIndex = 10
        '
        'btnOption
        '
        Me.btnOption.BackgroundImage = CType(resources.GetObject("btnOption.BackgroundImage"), System.Drawing.Image)
        Me.btnOption.ButtonEnabled = True
        Me.btnOption.ButtonType = Quariza.PriviNixButtonMini.ButonType.SendMoneyOption
        Me.btnOption.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeOption
        Me.btnOption.Location = New System.Drawing.Point(808, 64)
        Me.btnOption.Name = "btnOption"
        Me.btnOption.Size = New System.Drawing.Size(40, 21)
        Me.btnOption.TabIndex = 10
        '
        'btnOKmini
        '
        Me.btnOKmini.BackgroundImage = CType(resources.GetObject("btnOKmini.BackgroundImage"), System.Drawing.Image)
        Me.btnOKmini.ButtonEnabled = True
        Me.btnOKmini.ButtonType = Quariza.PriviNixButtonMini.ButonType.BaseUse
        Me.btnOKmini.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeOK
        Me.btnOKmini.Location = New System.Drawing.Point(568, 88)
        Me.btnOKmini.Name = "btnOKmini"
        Me.btnOKmini.Size = New System.Drawing.Size(40, 21)
        Me.btnOKmini.TabIndex = 10
        '
        'btnMoney1
        '
        Me.btnMoney1.BackgroundImage = CType(resources.GetObject("btnMoney1.BackgroundImage"), System.Drawing.Image)
        Me.btnMoney1.ButtonEnabled = True
        Me.btnMoney1.ButtonType = Quariza.PriviNixButtonMini.ButonType.PositionX100
        Me.btnMoney1.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.Type1Milion
        Me.btnMoney1.Location = New System.Drawing.Point(568, 64)
        Me.btnMoney1.Name = "btnMoney1"
        Me.btnMoney1.Size = New System.Drawing.Size(40, 21)
        Me.btnMoney1.TabIndex = 10
        '
        'btnPrev
        '
        Me.btnPrev.BackgroundImage = CType(resources.GetObject("btnPrev.BackgroundImage"), System.Drawing.Image)
        Me.btnPrev.ButtonEnabled = True
        Me.btnPrev.ButtonType = Quariza.PriviNixButtonMini.ButonType.calPrev
        Me.btnPrev.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypePrev
        Me.btnPrev.Location = New System.Drawing.Point(568, 40)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(40, 21)
        Me.btnPrev.TabIndex = 10
        '
        'btnViewTermMonth
        '
        Me.btnViewTermMonth.BackgroundImage = CType(resources.GetObject("btnViewTermMonth.BackgroundImage"), System.Drawing.Image)
        Me.btnViewTermMonth.ButtonEnabled = True
        Me.btnViewTermMonth.ButtonType = Quariza.PriviNixButtonMini.ButonType.SendMoneyTermMonth
        Me.btnViewTermMonth.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeTermMonth
        Me.btnViewTermMonth.Location = New System.Drawing.Point(808, 40)
        Me.btnViewTermMonth.Name = "btnViewTermMonth"
        Me.btnViewTermMonth.Size = New System.Drawing.Size(40, 21)
        Me.btnViewTermMonth.TabIndex = 10
        '
        'btnViewOneMonth
        '
        Me.btnViewOneMonth.BackgroundImage = CType(resources.GetObject("btnViewOneMonth.BackgroundImage"), System.Drawing.Image)
        Me.btnViewOneMonth.ButtonEnabled = True
        Me.btnViewOneMonth.ButtonType = Quariza.PriviNixButtonMini.ButonType.SendMoneyMonth
        Me.btnViewOneMonth.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeMonth
        Me.btnViewOneMonth.Location = New System.Drawing.Point(528, 88)
        Me.btnViewOneMonth.Name = "btnViewOneMonth"
        Me.btnViewOneMonth.Size = New System.Drawing.Size(40, 21)
        Me.btnViewOneMonth.TabIndex = 10
        '
        'btnMoney10
        '
        Me.btnMoney10.BackgroundImage = CType(resources.GetObject("btnMoney10.BackgroundImage"), System.Drawing.Image)
        Me.btnMoney10.ButtonEnabled = True
        Me.btnMoney10.ButtonType = Quariza.PriviNixButtonMini.ButonType.PositionX10
        Me.btnMoney10.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.Type10Milion
        Me.btnMoney10.Location = New System.Drawing.Point(528, 64)
        Me.btnMoney10.Name = "btnMoney10"
        Me.btnMoney10.Size = New System.Drawing.Size(40, 21)
        Me.btnMoney10.TabIndex = 10
        '
        'btnSearchMini
        '
        Me.btnSearchMini.BackgroundImage = CType(resources.GetObject("btnSearchMini.BackgroundImage"), System.Drawing.Image)
        Me.btnSearchMini.ButtonEnabled = True
        Me.btnSearchMini.ButtonType = Quariza.PriviNixButtonMini.ButonType.APPEND
        Me.btnSearchMini.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeSearch
        Me.btnSearchMini.Location = New System.Drawing.Point(528, 40)
        Me.btnSearchMini.Name = "btnSearchMini"
        Me.btnSearchMini.Size = New System.Drawing.Size(40, 21)
        Me.btnSearchMini.TabIndex = 10
        '
        'lvList
        '
        Me.lvList.AllowColumnReorder = True
        Me.lvList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvList.CheckBoxes = True
        Me.lvList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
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
        Me.lvList.Location = New System.Drawing.Point(136, 160)
        Me.lvList.Name = "lvList"
        Me.lvList.Size = New System.Drawing.Size(232, 114)
        Me.lvList.SmallImageList = Me.imgList2_18
        Me.lvList.TabIndex = 0
        Me.lvList.UseCompatibleStateImageBehavior = False
        Me.lvList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "가"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "나"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "다"
        '
        'VistaBox1
        '
        Me.VistaBox1.fnInputAutoComma = True
        Me.VistaBox1.fnInputDecimalPoint = False
        Me.VistaBox1.fnInputMinus = True
        Me.VistaBox1.fnInputNumber = True
        Me.VistaBox1.fnInputPlus = False
        Me.VistaBox1.fnInputRequire = False
        Me.VistaBox1.fnSetBackColorChange = True
        Me.VistaBox1.fnSetEnterToTabTF = False
        Me.VistaBox1.fnTextDefault = ""
        Me.VistaBox1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.VistaBox1.Location = New System.Drawing.Point(8, 64)
        Me.VistaBox1.MaxLength = 10
        Me.VistaBox1.Name = "VistaBox1"
        Me.VistaBox1.Size = New System.Drawing.Size(104, 21)
        Me.VistaBox1.TabIndex = 1
        Me.VistaBox1.Text = "1,000,000"
        Me.VistaBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'VistaBox2
        '
        Me.VistaBox2.AcceptsReturn = True
        Me.VistaBox2.fnInputAutoComma = False
        Me.VistaBox2.fnInputDecimalPoint = False
        Me.VistaBox2.fnInputMinus = False
        Me.VistaBox2.fnInputNumber = False
        Me.VistaBox2.fnInputPlus = False
        Me.VistaBox2.fnInputRequire = False
        Me.VistaBox2.fnSetBackColorChange = True
        Me.VistaBox2.fnSetEnterToTabTF = False
        Me.VistaBox2.fnTextDefault = ""
        Me.VistaBox2.Location = New System.Drawing.Point(8, 144)
        Me.VistaBox2.MaxLength = 1000
        Me.VistaBox2.Multiline = True
        Me.VistaBox2.Name = "VistaBox2"
        Me.VistaBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.VistaBox2.Size = New System.Drawing.Size(104, 104)
        Me.VistaBox2.TabIndex = 1
        Me.VistaBox2.Text = "가나다" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "라마바"
        '
        'TextBox1
        '
        Me.TextBox1.fnInputAutoComma = False
        Me.TextBox1.fnInputDecimalPoint = False
        Me.TextBox1.fnInputMinus = False
        Me.TextBox1.fnInputNumber = False
        Me.TextBox1.fnInputPlus = False
        Me.TextBox1.fnInputRequire = False
        Me.TextBox1.fnSetBackColorChange = True
        Me.TextBox1.fnSetEnterToTabTF = False
        Me.TextBox1.fnTextDefault = ""
        Me.TextBox1.Location = New System.Drawing.Point(8, 112)
        Me.TextBox1.MaxLength = 100
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(104, 21)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = "가나다라"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlButton
        '
        Me.pnlButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.pnlButton.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.pnlButton.Location = New System.Drawing.Point(4, 430)
        Me.pnlButton.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(196, 24)
        Me.pnlButton.TabIndex = 268
        '
        'UcSmsCallBackCombo1
        '
        Me.UcSmsCallBackCombo1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UcSmsCallBackCombo1.BackColor = System.Drawing.Color.Transparent
        Me.UcSmsCallBackCombo1.Location = New System.Drawing.Point(464, 520)
        Me.UcSmsCallBackCombo1.Name = "UcSmsCallBackCombo1"
        Me.UcSmsCallBackCombo1.Size = New System.Drawing.Size(160, 24)
        Me.UcSmsCallBackCombo1.TabIndex = 316
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(392, 520)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(64, 21)
        Me.Label26.TabIndex = 317
        Me.Label26.Text = "발신번호"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frm0AllControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1126, 808)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.UcSmsCallBackCombo1)
        Me.Controls.Add(Me.pnlButton)
        Me.Controls.Add(Me.btnPay)
        Me.Controls.Add(Me.Button26)
        Me.Controls.Add(Me.Button23)
        Me.Controls.Add(Me.btnExcel)
        Me.Controls.Add(Me.Button24)
        Me.Controls.Add(Me.Button25)
        Me.Controls.Add(Me.rdoSendWeek)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PriviNixColorSelecter22)
        Me.Controls.Add(Me.PriviNixColorSelecter21)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.btnGroupDownDown)
        Me.Controls.Add(Me.btnGroupDownUP)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnPreView)
        Me.Controls.Add(Me.btnSample)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.btnFileDown)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.btnInit)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.btnSendSms)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.btnCfg)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.pnlSearch)
        Me.Controls.Add(Me.btnJob)
        Me.Controls.Add(Me.pnStatus)
        Me.Controls.Add(Me.lblRoundupText)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.rdoUseTF)
        Me.Controls.Add(Me.VistaGrid1)
        Me.Controls.Add(Me.dgvList)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.rdoUserDiv)
        Me.Controls.Add(Me.btnZip)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtZip)
        Me.Controls.Add(Me.txtAddress2)
        Me.Controls.Add(Me.txtAddress1)
        Me.Controls.Add(Me.chkF)
        Me.Controls.Add(Me.chkT)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl)
        Me.Controls.Add(Me.PriviNixDateTermPicker2)
        Me.Controls.Add(Me.PriviNixDateTermPicker1)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.lblPasswordLevel)
        Me.Controls.Add(Me.txtMobile)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.btnViewTermTF)
        Me.Controls.Add(Me.btnViewTermWeek)
        Me.Controls.Add(Me.btnMap)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDiscount)
        Me.Controls.Add(Me.btnMiniDelete)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.btnPhoto)
        Me.Controls.Add(Me.btnChange)
        Me.Controls.Add(Me.btnAll)
        Me.Controls.Add(Me.btnMiniModify)
        Me.Controls.Add(Me.btnToday)
        Me.Controls.Add(Me.btnMiniAdd)
        Me.Controls.Add(Me.btnMoney1000)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnOption)
        Me.Controls.Add(Me.btnOKmini)
        Me.Controls.Add(Me.btnMoney1)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.btnViewTermMonth)
        Me.Controls.Add(Me.btnViewOneMonth)
        Me.Controls.Add(Me.btnMoney10)
        Me.Controls.Add(Me.btnSearchMini)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.btnInitGrid)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnFont)
        Me.Controls.Add(Me.btnModify2)
        Me.Controls.Add(Me.btnAdd2)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lvList)
        Me.Controls.Add(Me.pnMain)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.VistaBox1)
        Me.Controls.Add(Me.VistaBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button1)
        Me.Name = "frm0AllControl"
        Me.Text = " "
        Me.pnMain.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.rdoUserDiv.ResumeLayout(False)
        Me.rdoUserDiv.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.rdoUseTF.ResumeLayout(False)
        Me.rdoUseTF.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.pnStatus.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.rdoSendWeek.ResumeLayout(False)
        Me.rdoSendWeek.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VistaGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
