<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSmsSend
    Inherits frm0ParentsShowDialog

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
    '수정하려면 Windows Form 디자이너를 사용하여 수정하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSmsSend))
        Me.VistaFlatPanel1 = New VistaFlatPanel()
        Me.lvMember = New VistaList()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pnlMemberAdd = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtUserName = New Quariza.VistaBox()
        Me.txtUserMobile = New Quariza.PriviNixPhoneValue()
        Me.btnUserAdd = New Quariza.PriviNixButtonTop()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnSmsRecharge = New Quariza.PriviNixButtonTop()
        Me.txtMemberCount = CType(New System.Windows.Forms.Label(), System.Windows.Forms.Label)
        Me.Label4 = CType(New System.Windows.Forms.Label(), System.Windows.Forms.Label)
        Me.txtSmsMoney = CType(New System.Windows.Forms.Label(), System.Windows.Forms.Label)
        Me.Label7 = CType(New System.Windows.Forms.Label(), System.Windows.Forms.Label)
        Me.VistaFlatPanel2 = New VistaFlatPanel()
        Me.btnSpCharAdd = New Quariza.PriviNixButtonTop()
        Me.btnAttachImage = New Quariza.PriviNixButtonTop()
        Me.chkDupliCheckTF = CType(New System.Windows.Forms.CheckBox(), System.Windows.Forms.CheckBox)
        Me.dtpReserveDate = CType(New System.Windows.Forms.DateTimePicker(), System.Windows.Forms.DateTimePicker)
        Me.dtpReserveTime = CType(New System.Windows.Forms.DateTimePicker(), System.Windows.Forms.DateTimePicker)
        Me.chkAdverTF = CType(New System.Windows.Forms.CheckBox(), System.Windows.Forms.CheckBox)
        Me.chkDelayTF = CType(New System.Windows.Forms.CheckBox(), System.Windows.Forms.CheckBox)
        Me.chkReserveTF = CType(New System.Windows.Forms.CheckBox(), System.Windows.Forms.CheckBox)
        Me.ucSender = New Quariza.ucSmsCallBackCombo()
        Me.Label5 = CType(New System.Windows.Forms.Label(), System.Windows.Forms.Label)
        Me.txtSmsDiv = CType(New System.Windows.Forms.Label(), System.Windows.Forms.Label)
        Me.Label2 = CType(New System.Windows.Forms.Label(), System.Windows.Forms.Label)
        Me.VistaFlatPanel4 = New VistaFlatPanel()
        Me.txtContents = New System.Windows.Forms.TextBox()
        Me.pnlMmsImage = New System.Windows.Forms.Panel()
        Me.pbUpload = New System.Windows.Forms.ProgressBar()
        Me.txtMmsFileRemove = New System.Windows.Forms.Label()
        Me.txtMmsFileName = CType(New System.Windows.Forms.Label(), System.Windows.Forms.Label)
        Me.picMmsImage = New System.Windows.Forms.PictureBox()
        Me.btnUserNameAuth = New Quariza.PriviNixButtonTop()
        Me.VistaFlatPanel3 = New VistaFlatPanel()
        Me.btnSaveMessageRemove = New Quariza.PriviNixButtonTop()
        Me.btnSaveCurrentMessage = New Quariza.PriviNixButtonTop()
        Me.lvMessage = New VistaList()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvMacro = New VistaList()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chMobile = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.VistaFlatPanel1.SuspendLayout()
        Me.pnlMemberAdd.SuspendLayout()
        Me.VistaFlatPanel2.SuspendLayout()
        Me.VistaFlatPanel4.SuspendLayout()
        Me.pnlMmsImage.SuspendLayout()
        CType(Me.picMmsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.VistaFlatPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(752, 512)
        Me.btnOk.Size = New System.Drawing.Size(128, 24)
        Me.btnOk.TabIndex = 3
        Me.btnOk.Text = "문자메시지 전송"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(888, 512)
        Me.btnCancel.TabIndex = 4
        '
        'VistaFlatPanel1
        '
        Me.VistaFlatPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.VistaFlatPanel1.Controls.Add(Me.lvMember)
        Me.VistaFlatPanel1.Controls.Add(Me.pnlMemberAdd)
        Me.VistaFlatPanel1.Controls.Add(Me.btnSmsRecharge)
        Me.VistaFlatPanel1.Controls.Add(Me.txtMemberCount)
        Me.VistaFlatPanel1.Controls.Add(Me.Label4)
        Me.VistaFlatPanel1.Controls.Add(Me.txtSmsMoney)
        Me.VistaFlatPanel1.Controls.Add(Me.Label7)
        Me.VistaFlatPanel1.fnColorType = VistaFlatPanel.ColorType.Blue
        Me.VistaFlatPanel1.fnSetText = "1 전송 대상"
        Me.VistaFlatPanel1.fnTitleVisibleTF = True
        Me.VistaFlatPanel1.Location = New System.Drawing.Point(8, 8)
        Me.VistaFlatPanel1.Name = "VistaFlatPanel1"
        Me.VistaFlatPanel1.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.VistaFlatPanel1.Size = New System.Drawing.Size(280, 496)
        Me.VistaFlatPanel1.TabIndex = 0
        '
        'lvMember
        '
        Me.lvMember.AllowColumnReorder = True
        Me.lvMember.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvMember.fnAutoSizeColumn = False
        Me.lvMember.fnAutoSort = True
        Me.lvMember.fnAutoSortEndUpdate = True
        Me.lvMember.fnCurrentIndex = -1
        Me.lvMember.fnCurrentListItemKey = ""
        Me.lvMember.fnSelectedIndex = -1
        Me.lvMember.fnSetColumnSizeSaveTF = True
        Me.lvMember.fnUseFilterTF = False
        Me.lvMember.fnUseFinderTF = False
        Me.lvMember.fnUseHideTF = False
        Me.lvMember.FullRowSelect = True
        Me.lvMember.GridLines = True
        Me.lvMember.HideSelection = False
        Me.lvMember.Location = New System.Drawing.Point(16, 40)
        Me.lvMember.Name = "lvMember"
        Me.lvMember.Size = New System.Drawing.Size(248, 304)
        Me.lvMember.TabIndex = 0
        Me.lvMember.UseCompatibleStateImageBehavior = False
        Me.lvMember.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "이름"
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "전화번호"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 120
        '
        'pnlMemberAdd
        '
        Me.pnlMemberAdd.Controls.Add(Me.Label6)
        Me.pnlMemberAdd.Controls.Add(Me.txtUserName)
        Me.pnlMemberAdd.Controls.Add(Me.txtUserMobile)
        Me.pnlMemberAdd.Controls.Add(Me.btnUserAdd)
        Me.pnlMemberAdd.Controls.Add(Me.Label8)
        Me.pnlMemberAdd.Location = New System.Drawing.Point(8, 352)
        Me.pnlMemberAdd.Name = "pnlMemberAdd"
        Me.pnlMemberAdd.Size = New System.Drawing.Size(264, 72)
        Me.pnlMemberAdd.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(0, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 23)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "대상 추가"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserName
        '
        Me.txtUserName.fnInputAutoComma = False
        Me.txtUserName.fnInputDecimalPoint = False
        Me.txtUserName.fnInputMinus = False
        Me.txtUserName.fnInputNumber = False
        Me.txtUserName.fnInputPlus = False
        Me.txtUserName.fnInputRequire = False
        Me.txtUserName.fnSetBackColorChange = True
        Me.txtUserName.fnSetEnterToTabTF = False
        Me.txtUserName.fnTextDefault = "이름"
        Me.txtUserName.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtUserName.Location = New System.Drawing.Point(96, 9)
        Me.txtUserName.MaxLength = 20
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(112, 21)
        Me.txtUserName.TabIndex = 2
        '
        'txtUserMobile
        '
        Me.txtUserMobile.BackColor = System.Drawing.Color.Transparent
        Me.txtUserMobile.fnBackColor = System.Drawing.Color.White
        Me.txtUserMobile.fnNumberType = Quariza.PriviNixPhoneValue.InputType.Mobile
        Me.txtUserMobile.fnReadOnly = False
        Me.txtUserMobile.fnSetEnterToTabTF = False
        Me.txtUserMobile.fnSetHideMidTF = False
        Me.txtUserMobile.fnSetNumber = ""
        Me.txtUserMobile.Location = New System.Drawing.Point(96, 41)
        Me.txtUserMobile.Name = "txtUserMobile"
        Me.txtUserMobile.Size = New System.Drawing.Size(112, 21)
        Me.txtUserMobile.TabIndex = 4
        '
        'btnUserAdd
        '
        Me.btnUserAdd.fnSoftButton = False
        Me.btnUserAdd.Location = New System.Drawing.Point(216, 39)
        Me.btnUserAdd.Name = "btnUserAdd"
        Me.btnUserAdd.SetImageXGap = 0
        Me.btnUserAdd.SetImageYGap = 0
        Me.btnUserAdd.SetXGap = 0
        Me.btnUserAdd.SetYGap = 0
        Me.btnUserAdd.Size = New System.Drawing.Size(40, 24)
        Me.btnUserAdd.TabIndex = 5
        Me.btnUserAdd.Text = "추가"
        Me.btnUserAdd.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(0, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 23)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "휴대폰"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSmsRecharge
        '
        Me.btnSmsRecharge.fnSoftButton = False
        Me.btnSmsRecharge.Location = New System.Drawing.Point(224, 455)
        Me.btnSmsRecharge.Name = "btnSmsRecharge"
        Me.btnSmsRecharge.SetImageXGap = 0
        Me.btnSmsRecharge.SetImageYGap = 0
        Me.btnSmsRecharge.SetXGap = 0
        Me.btnSmsRecharge.SetYGap = 0
        Me.btnSmsRecharge.Size = New System.Drawing.Size(40, 24)
        Me.btnSmsRecharge.TabIndex = 10
        Me.btnSmsRecharge.Text = "충전"
        Me.btnSmsRecharge.UseVisualStyleBackColor = True
        '
        'txtMemberCount
        '
        Me.txtMemberCount.BackColor = System.Drawing.Color.Transparent
        Me.txtMemberCount.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtMemberCount.ForeColor = System.Drawing.Color.Black
        Me.txtMemberCount.Location = New System.Drawing.Point(104, 424)
        Me.txtMemberCount.Name = "txtMemberCount"
        Me.txtMemberCount.Size = New System.Drawing.Size(112, 23)
        Me.txtMemberCount.TabIndex = 7
        Me.txtMemberCount.Text = "0명"
        Me.txtMemberCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(8, 424)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 23)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "전송 대상"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSmsMoney
        '
        Me.txtSmsMoney.BackColor = System.Drawing.Color.Transparent
        Me.txtSmsMoney.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtSmsMoney.ForeColor = System.Drawing.Color.Black
        Me.txtSmsMoney.Location = New System.Drawing.Point(104, 456)
        Me.txtSmsMoney.Name = "txtSmsMoney"
        Me.txtSmsMoney.Size = New System.Drawing.Size(112, 23)
        Me.txtSmsMoney.TabIndex = 9
        Me.txtSmsMoney.Text = "20,000원"
        Me.txtSmsMoney.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(8, 456)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 23)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "충전 잔액"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'VistaFlatPanel2
        '
        Me.VistaFlatPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.VistaFlatPanel2.Controls.Add(Me.btnSpCharAdd)
        Me.VistaFlatPanel2.Controls.Add(Me.btnAttachImage)
        Me.VistaFlatPanel2.Controls.Add(Me.chkDupliCheckTF)
        Me.VistaFlatPanel2.Controls.Add(Me.dtpReserveDate)
        Me.VistaFlatPanel2.Controls.Add(Me.dtpReserveTime)
        Me.VistaFlatPanel2.Controls.Add(Me.chkAdverTF)
        Me.VistaFlatPanel2.Controls.Add(Me.chkDelayTF)
        Me.VistaFlatPanel2.Controls.Add(Me.chkReserveTF)
        Me.VistaFlatPanel2.Controls.Add(Me.ucSender)
        Me.VistaFlatPanel2.Controls.Add(Me.Label5)
        Me.VistaFlatPanel2.Controls.Add(Me.txtSmsDiv)
        Me.VistaFlatPanel2.Controls.Add(Me.Label2)
        Me.VistaFlatPanel2.Controls.Add(Me.VistaFlatPanel4)
        Me.VistaFlatPanel2.Controls.Add(Me.btnUserNameAuth)
        Me.VistaFlatPanel2.fnColorType = VistaFlatPanel.ColorType.Blue
        Me.VistaFlatPanel2.fnSetText = "2 메시지 작성"
        Me.VistaFlatPanel2.fnTitleVisibleTF = True
        Me.VistaFlatPanel2.Location = New System.Drawing.Point(296, 8)
        Me.VistaFlatPanel2.Name = "VistaFlatPanel2"
        Me.VistaFlatPanel2.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.VistaFlatPanel2.Size = New System.Drawing.Size(328, 496)
        Me.VistaFlatPanel2.TabIndex = 1
        '
        'btnSpCharAdd
        '
        Me.btnSpCharAdd.fnSoftButton = False
        Me.btnSpCharAdd.Location = New System.Drawing.Point(112, 320)
        Me.btnSpCharAdd.Name = "btnSpCharAdd"
        Me.btnSpCharAdd.SetImageXGap = 0
        Me.btnSpCharAdd.SetImageYGap = 0
        Me.btnSpCharAdd.SetXGap = 0
        Me.btnSpCharAdd.SetYGap = 0
        Me.btnSpCharAdd.Size = New System.Drawing.Size(88, 24)
        Me.btnSpCharAdd.TabIndex = 2
        Me.btnSpCharAdd.Text = "특수 문자"
        Me.btnSpCharAdd.UseVisualStyleBackColor = True
        '
        'btnAttachImage
        '
        Me.btnAttachImage.fnSoftButton = False
        Me.btnAttachImage.Location = New System.Drawing.Point(16, 320)
        Me.btnAttachImage.Name = "btnAttachImage"
        Me.btnAttachImage.SetImageXGap = 0
        Me.btnAttachImage.SetImageYGap = 0
        Me.btnAttachImage.SetXGap = 0
        Me.btnAttachImage.SetYGap = 0
        Me.btnAttachImage.Size = New System.Drawing.Size(88, 24)
        Me.btnAttachImage.TabIndex = 1
        Me.btnAttachImage.Text = "이미지 첨부"
        Me.btnAttachImage.UseVisualStyleBackColor = True
        '
        'chkDupliCheckTF
        '
        Me.chkDupliCheckTF.BackColor = System.Drawing.Color.Transparent
        Me.chkDupliCheckTF.Location = New System.Drawing.Point(208, 456)
        Me.chkDupliCheckTF.Name = "chkDupliCheckTF"
        Me.chkDupliCheckTF.Size = New System.Drawing.Size(80, 23)
        Me.chkDupliCheckTF.TabIndex = 13
        Me.chkDupliCheckTF.Text = "중복 제거"
        Me.chkDupliCheckTF.UseVisualStyleBackColor = False
        '
        'dtpReserveDate
        '
        Me.dtpReserveDate.Enabled = False
        Me.dtpReserveDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpReserveDate.Location = New System.Drawing.Point(104, 425)
        Me.dtpReserveDate.Name = "dtpReserveDate"
        Me.dtpReserveDate.Size = New System.Drawing.Size(96, 21)
        Me.dtpReserveDate.TabIndex = 9
        '
        'dtpReserveTime
        '
        Me.dtpReserveTime.CustomFormat = "tt hh시 mm분"
        Me.dtpReserveTime.Enabled = False
        Me.dtpReserveTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpReserveTime.Location = New System.Drawing.Point(208, 425)
        Me.dtpReserveTime.Name = "dtpReserveTime"
        Me.dtpReserveTime.ShowUpDown = True
        Me.dtpReserveTime.Size = New System.Drawing.Size(104, 21)
        Me.dtpReserveTime.TabIndex = 10
        '
        'chkAdverTF
        '
        Me.chkAdverTF.BackColor = System.Drawing.Color.Transparent
        Me.chkAdverTF.Location = New System.Drawing.Point(104, 456)
        Me.chkAdverTF.Name = "chkAdverTF"
        Me.chkAdverTF.Size = New System.Drawing.Size(80, 23)
        Me.chkAdverTF.TabIndex = 12
        Me.chkAdverTF.Text = "광고 문자"
        Me.chkAdverTF.UseVisualStyleBackColor = False
        '
        'chkDelayTF
        '
        Me.chkDelayTF.BackColor = System.Drawing.Color.Transparent
        Me.chkDelayTF.Location = New System.Drawing.Point(16, 456)
        Me.chkDelayTF.Name = "chkDelayTF"
        Me.chkDelayTF.Size = New System.Drawing.Size(80, 23)
        Me.chkDelayTF.TabIndex = 11
        Me.chkDelayTF.Text = "지연 전송"
        Me.chkDelayTF.UseVisualStyleBackColor = False
        '
        'chkReserveTF
        '
        Me.chkReserveTF.BackColor = System.Drawing.Color.Transparent
        Me.chkReserveTF.Location = New System.Drawing.Point(16, 424)
        Me.chkReserveTF.Name = "chkReserveTF"
        Me.chkReserveTF.Size = New System.Drawing.Size(80, 23)
        Me.chkReserveTF.TabIndex = 8
        Me.chkReserveTF.Text = "예약 전송"
        Me.chkReserveTF.UseVisualStyleBackColor = False
        '
        'ucSender
        '
        Me.ucSender.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.ucSender.Location = New System.Drawing.Point(104, 390)
        Me.ucSender.Name = "ucSender"
        Me.ucSender.Size = New System.Drawing.Size(208, 24)
        Me.ucSender.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(8, 392)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 21)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "발신번호"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSmsDiv
        '
        Me.txtSmsDiv.BackColor = System.Drawing.Color.Transparent
        Me.txtSmsDiv.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtSmsDiv.ForeColor = System.Drawing.Color.Black
        Me.txtSmsDiv.Location = New System.Drawing.Point(104, 360)
        Me.txtSmsDiv.Name = "txtSmsDiv"
        Me.txtSmsDiv.Size = New System.Drawing.Size(208, 23)
        Me.txtSmsDiv.TabIndex = 5
        Me.txtSmsDiv.Text = "단문 메시지(SMS)"
        Me.txtSmsDiv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 360)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "메시지 구분"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'VistaFlatPanel4
        '
        Me.VistaFlatPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.VistaFlatPanel4.Controls.Add(Me.txtContents)
        Me.VistaFlatPanel4.Controls.Add(Me.pnlMmsImage)
        Me.VistaFlatPanel4.fnColorType = VistaFlatPanel.ColorType.Blue
        Me.VistaFlatPanel4.fnSetText = ""
        Me.VistaFlatPanel4.fnTitleVisibleTF = False
        Me.VistaFlatPanel4.Location = New System.Drawing.Point(16, 40)
        Me.VistaFlatPanel4.Name = "VistaFlatPanel4"
        Me.VistaFlatPanel4.Padding = New System.Windows.Forms.Padding(1)
        Me.VistaFlatPanel4.Size = New System.Drawing.Size(296, 272)
        Me.VistaFlatPanel4.TabIndex = 0
        '
        'txtContents
        '
        Me.txtContents.AcceptsReturn = True
        Me.txtContents.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtContents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtContents.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtContents.Location = New System.Drawing.Point(1, 88)
        Me.txtContents.MaxLength = 1000
        Me.txtContents.Multiline = True
        Me.txtContents.Name = "txtContents"
        Me.txtContents.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtContents.Size = New System.Drawing.Size(294, 183)
        Me.txtContents.TabIndex = 1
        '
        'pnlMmsImage
        '
        Me.pnlMmsImage.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMmsImage.Controls.Add(Me.pbUpload)
        Me.pnlMmsImage.Controls.Add(Me.txtMmsFileRemove)
        Me.pnlMmsImage.Controls.Add(Me.txtMmsFileName)
        Me.pnlMmsImage.Controls.Add(Me.picMmsImage)
        Me.pnlMmsImage.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMmsImage.Location = New System.Drawing.Point(1, 1)
        Me.pnlMmsImage.Name = "pnlMmsImage"
        Me.pnlMmsImage.Size = New System.Drawing.Size(294, 87)
        Me.pnlMmsImage.TabIndex = 0
        Me.pnlMmsImage.Visible = False
        '
        'pbUpload
        '
        Me.pbUpload.Location = New System.Drawing.Point(112, 8)
        Me.pbUpload.Name = "pbUpload"
        Me.pbUpload.Size = New System.Drawing.Size(176, 24)
        Me.pbUpload.TabIndex = 0
        Me.pbUpload.Visible = False
        '
        'txtMmsFileRemove
        '
        Me.txtMmsFileRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMmsFileRemove.BackColor = System.Drawing.Color.Transparent
        Me.txtMmsFileRemove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtMmsFileRemove.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtMmsFileRemove.ForeColor = System.Drawing.Color.DodgerBlue
        Me.txtMmsFileRemove.Image = CType(resources.GetObject("txtMmsFileRemove.Image"), System.Drawing.Image)
        Me.txtMmsFileRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtMmsFileRemove.Location = New System.Drawing.Point(112, 48)
        Me.txtMmsFileRemove.Name = "txtMmsFileRemove"
        Me.txtMmsFileRemove.Size = New System.Drawing.Size(176, 19)
        Me.txtMmsFileRemove.TabIndex = 2
        Me.txtMmsFileRemove.Text = "     이미지 삭제"
        Me.txtMmsFileRemove.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMmsFileName
        '
        Me.txtMmsFileName.BackColor = System.Drawing.Color.Transparent
        Me.txtMmsFileName.ForeColor = System.Drawing.Color.DimGray
        Me.txtMmsFileName.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtMmsFileName.Location = New System.Drawing.Point(112, 16)
        Me.txtMmsFileName.Name = "txtMmsFileName"
        Me.txtMmsFileName.Size = New System.Drawing.Size(176, 28)
        Me.txtMmsFileName.TabIndex = 1
        Me.txtMmsFileName.Text = "이미지가 첨부되었습니다."
        '
        'picMmsImage
        '
        Me.picMmsImage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picMmsImage.BackColor = System.Drawing.Color.Transparent
        Me.picMmsImage.Location = New System.Drawing.Point(8, 8)
        Me.picMmsImage.Name = "picMmsImage"
        Me.picMmsImage.Size = New System.Drawing.Size(96, 68)
        Me.picMmsImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picMmsImage.TabIndex = 32
        Me.picMmsImage.TabStop = False
        '
        'btnUserNameAuth
        '
        Me.btnUserNameAuth.fnSoftButton = False
        Me.btnUserNameAuth.Location = New System.Drawing.Point(16, 320)
        Me.btnUserNameAuth.Name = "btnUserNameAuth"
        Me.btnUserNameAuth.SetImageXGap = 0
        Me.btnUserNameAuth.SetImageYGap = 0
        Me.btnUserNameAuth.SetXGap = 0
        Me.btnUserNameAuth.SetYGap = 0
        Me.btnUserNameAuth.Size = New System.Drawing.Size(296, 24)
        Me.btnUserNameAuth.TabIndex = 3
        Me.btnUserNameAuth.Text = "본인 확인"
        Me.btnUserNameAuth.UseVisualStyleBackColor = True
        Me.btnUserNameAuth.Visible = False
        '
        'VistaFlatPanel3
        '
        Me.VistaFlatPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.VistaFlatPanel3.Controls.Add(Me.btnSaveMessageRemove)
        Me.VistaFlatPanel3.Controls.Add(Me.btnSaveCurrentMessage)
        Me.VistaFlatPanel3.Controls.Add(Me.lvMessage)
        Me.VistaFlatPanel3.Controls.Add(Me.lvMacro)
        Me.VistaFlatPanel3.fnColorType = VistaFlatPanel.ColorType.Yellow
        Me.VistaFlatPanel3.fnSetText = "3 메시지"
        Me.VistaFlatPanel3.fnTitleVisibleTF = True
        Me.VistaFlatPanel3.Location = New System.Drawing.Point(632, 8)
        Me.VistaFlatPanel3.Name = "VistaFlatPanel3"
        Me.VistaFlatPanel3.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.VistaFlatPanel3.Size = New System.Drawing.Size(344, 496)
        Me.VistaFlatPanel3.TabIndex = 2
        '
        'btnSaveMessageRemove
        '
        Me.btnSaveMessageRemove.fnSoftButton = False
        Me.btnSaveMessageRemove.Location = New System.Drawing.Point(136, 328)
        Me.btnSaveMessageRemove.Name = "btnSaveMessageRemove"
        Me.btnSaveMessageRemove.SetImageXGap = 0
        Me.btnSaveMessageRemove.SetImageYGap = 0
        Me.btnSaveMessageRemove.SetXGap = 0
        Me.btnSaveMessageRemove.SetYGap = 0
        Me.btnSaveMessageRemove.Size = New System.Drawing.Size(88, 24)
        Me.btnSaveMessageRemove.TabIndex = 2
        Me.btnSaveMessageRemove.Text = "삭제"
        Me.btnSaveMessageRemove.UseVisualStyleBackColor = True
        '
        'btnSaveCurrentMessage
        '
        Me.btnSaveCurrentMessage.fnSoftButton = False
        Me.btnSaveCurrentMessage.Location = New System.Drawing.Point(16, 328)
        Me.btnSaveCurrentMessage.Name = "btnSaveCurrentMessage"
        Me.btnSaveCurrentMessage.SetImageXGap = 0
        Me.btnSaveCurrentMessage.SetImageYGap = 0
        Me.btnSaveCurrentMessage.SetXGap = 0
        Me.btnSaveCurrentMessage.SetYGap = 0
        Me.btnSaveCurrentMessage.Size = New System.Drawing.Size(112, 24)
        Me.btnSaveCurrentMessage.TabIndex = 1
        Me.btnSaveCurrentMessage.Text = "현재 메시지 저장"
        Me.btnSaveCurrentMessage.UseVisualStyleBackColor = True
        '
        'lvMessage
        '
        Me.lvMessage.AllowColumnReorder = True
        Me.lvMessage.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvMessage.fnAutoSizeColumn = False
        Me.lvMessage.fnAutoSort = True
        Me.lvMessage.fnAutoSortEndUpdate = True
        Me.lvMessage.fnCurrentIndex = -1
        Me.lvMessage.fnCurrentListItemKey = ""
        Me.lvMessage.fnSelectedIndex = -1
        Me.lvMessage.fnSetColumnSizeSaveTF = True
        Me.lvMessage.fnUseFilterTF = False
        Me.lvMessage.fnUseFinderTF = False
        Me.lvMessage.fnUseHideTF = False
        Me.lvMessage.FullRowSelect = True
        Me.lvMessage.GridLines = True
        Me.lvMessage.HideSelection = False
        Me.lvMessage.Location = New System.Drawing.Point(16, 40)
        Me.lvMessage.Name = "lvMessage"
        Me.lvMessage.Size = New System.Drawing.Size(312, 280)
        Me.lvMessage.TabIndex = 0
        Me.lvMessage.UseCompatibleStateImageBehavior = False
        Me.lvMessage.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "자주 쓰는 문자"
        Me.ColumnHeader1.Width = 280
        '
        'lvMacro
        '
        Me.lvMacro.AllowColumnReorder = True
        Me.lvMacro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvMacro.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lvMacro.fnAutoSizeColumn = False
        Me.lvMacro.fnAutoSort = True
        Me.lvMacro.fnAutoSortEndUpdate = True
        Me.lvMacro.fnCurrentIndex = -1
        Me.lvMacro.fnCurrentListItemKey = ""
        Me.lvMacro.fnSelectedIndex = -1
        Me.lvMacro.fnSetColumnSizeSaveTF = True
        Me.lvMacro.fnUseFilterTF = False
        Me.lvMacro.fnUseFinderTF = False
        Me.lvMacro.fnUseHideTF = False
        Me.lvMacro.FullRowSelect = True
        Me.lvMacro.GridLines = True
        Me.lvMacro.HideSelection = False
        Me.lvMacro.Location = New System.Drawing.Point(16, 360)
        Me.lvMacro.Name = "lvMacro"
        Me.lvMacro.Size = New System.Drawing.Size(312, 119)
        Me.lvMacro.TabIndex = 3
        Me.lvMacro.UseCompatibleStateImageBehavior = False
        Me.lvMacro.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "매크로"
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "실제 변환 예제"
        Me.ColumnHeader6.Width = 180
        '
        'chMobile
        '
        Me.chMobile.Text = "전화번호"
        Me.chMobile.Width = 120
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "비고"
        Me.ColumnHeader4.Width = 200
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "이미지 파일|*.jpg;"
        Me.OpenFileDialog1.Title = "이미지 선택"
        '
        'frmSmsSend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(984, 544)
        Me.Controls.Add(Me.VistaFlatPanel2)
        Me.Controls.Add(Me.VistaFlatPanel1)
        Me.Controls.Add(Me.VistaFlatPanel3)
        Me.Name = "frmSmsSend"
        Me.Text = "SMS 전송"
        Me.Controls.SetChildIndex(Me.VistaFlatPanel3, 0)
        Me.Controls.SetChildIndex(Me.VistaFlatPanel1, 0)
        Me.Controls.SetChildIndex(Me.VistaFlatPanel2, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.VistaFlatPanel1.ResumeLayout(False)
        Me.pnlMemberAdd.ResumeLayout(False)
        Me.pnlMemberAdd.PerformLayout()
        Me.VistaFlatPanel2.ResumeLayout(False)
        Me.VistaFlatPanel4.ResumeLayout(False)
        Me.VistaFlatPanel4.PerformLayout()
        Me.pnlMmsImage.ResumeLayout(False)
        CType(Me.picMmsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.VistaFlatPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VistaFlatPanel1 As Quariza.VistaFlatPanel
    Friend WithEvents VistaFlatPanel2 As Quariza.VistaFlatPanel
    Friend WithEvents VistaFlatPanel3 As Quariza.VistaFlatPanel
    Friend WithEvents chMobile As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvMember As Quariza.VistaList
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VistaFlatPanel4 As Quariza.VistaFlatPanel
    Friend WithEvents txtContents As System.Windows.Forms.TextBox
    Friend WithEvents pnlMmsImage As System.Windows.Forms.Panel
    Friend WithEvents pbUpload As System.Windows.Forms.ProgressBar
    Friend WithEvents txtMmsFileRemove As System.Windows.Forms.Label
    Friend WithEvents txtMmsFileName As System.Windows.Forms.Label
    Friend WithEvents picMmsImage As System.Windows.Forms.PictureBox
    Friend WithEvents txtSmsMoney As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSmsDiv As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMemberCount As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ucSender As Quariza.ucSmsCallBackCombo
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpReserveDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpReserveTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkAdverTF As System.Windows.Forms.CheckBox
    Friend WithEvents chkDelayTF As System.Windows.Forms.CheckBox
    Friend WithEvents chkReserveTF As System.Windows.Forms.CheckBox
    Friend WithEvents btnSmsRecharge As Quariza.PriviNixButtonTop
    Friend WithEvents btnSpCharAdd As Quariza.PriviNixButtonTop
    Friend WithEvents btnAttachImage As Quariza.PriviNixButtonTop
    Friend WithEvents chkDupliCheckTF As System.Windows.Forms.CheckBox
    Friend WithEvents btnSaveMessageRemove As Quariza.PriviNixButtonTop
    Friend WithEvents btnSaveCurrentMessage As Quariza.PriviNixButtonTop
    Public WithEvents lvMessage As Quariza.VistaList
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Public WithEvents lvMacro As Quariza.VistaList
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnUserNameAuth As Quariza.PriviNixButtonTop
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pnlMemberAdd As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtUserName As Quariza.VistaBox
    Friend WithEvents txtUserMobile As Quariza.PriviNixPhoneValue
    Friend WithEvents btnUserAdd As Quariza.PriviNixButtonTop
    Friend WithEvents Label8 As System.Windows.Forms.Label

End Class
