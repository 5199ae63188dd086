<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintPreview
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintPreview))
        Me.txtPageAll = New Quariza.VistaBox()
        Me.pnlPage = New System.Windows.Forms.Panel()
        Me.txtPrintTo = New Quariza.VistaBox()
        Me.txtPrintFrom = New Quariza.VistaBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rdoAllTF_FALSE = New System.Windows.Forms.RadioButton()
        Me.rdoAllTF_TRUE = New System.Windows.Forms.RadioButton()
        Me.lbl = New System.Windows.Forms.Label()
        Me.pnlFax = New System.Windows.Forms.Panel()
        Me.txtRemidInfo = New System.Windows.Forms.Label()
        Me.txtTailText = New Quariza.VistaBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnFax = New Quariza.PriviNixButtonTop()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFax = New Quariza.VistaBox()
        Me.chkReserveTF = New System.Windows.Forms.CheckBox()
        Me.chkTailText = New System.Windows.Forms.CheckBox()
        Me.txtReceiveInfo = New System.Windows.Forms.Label()
        Me.txtSender = New Quariza.PriviNixPhoneValue()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtpReserveDate = New System.Windows.Forms.DateTimePicker()
        Me.txtTitle = New Quariza.VistaBox()
        Me.txtPrintCopy = New Quariza.VistaBox()
        Me.btnPageNext = New Quariza.PriviNixButtonTop()
        Me.btnPagePre = New Quariza.PriviNixButtonTop()
        Me.cboZoom = New Quariza.VistaCombo()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtPage = New Quariza.VistaBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.rdoCanDuplex_C = New System.Windows.Forms.RadioButton()
        Me.rdoEmail = New System.Windows.Forms.Panel()
        Me.rdoEmail_2 = New System.Windows.Forms.RadioButton()
        Me.rdoEmail_1 = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtEmail2 = New Quariza.VistaBox()
        Me.chkEmailPreview = New System.Windows.Forms.CheckBox()
        Me.txtEmail = New Quariza.VistaBox()
        Me.txtEmailCallBack = New Quariza.VistaBox()
        Me.txtBody = New Quariza.VistaBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.rdoEmailFileType = New System.Windows.Forms.Panel()
        Me.rdoEmailFileType_C = New System.Windows.Forms.RadioButton()
        Me.rdoEmailFileType_B = New System.Windows.Forms.RadioButton()
        Me.rdoEmailFileType_A = New System.Windows.Forms.RadioButton()
        Me.pnlEmail = New System.Windows.Forms.Panel()
        Me.btnEmail = New Quariza.PriviNixButtonTop()
        Me.txtTitleEmail = New Quariza.VistaBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pnCfg = New Quariza.VistaFlatPanel()
        Me.ClDottedLine2 = New Quariza.clDottedLine()
        Me.ClDottedLine1 = New Quariza.clDottedLine()
        Me.btnPDF = New Quariza.PriviNixButtonTop()
        Me.btnExcel = New Quariza.PriviNixButtonTop()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboPrinter = New Quariza.VistaCombo()
        Me.chkAutoClose = New System.Windows.Forms.CheckBox()
        Me.chkCanDuplex = New System.Windows.Forms.CheckBox()
        Me.chkCopyOneByOne = New System.Windows.Forms.CheckBox()
        Me.btnPrint = New Quariza.PriviNixButtonTop()
        Me.rdoCanDuplex = New System.Windows.Forms.Panel()
        Me.rdoCanDuplex_B = New System.Windows.Forms.RadioButton()
        Me.rdoCanDuplex_A = New System.Windows.Forms.RadioButton()
        Me.ppcPrint = New System.Windows.Forms.PrintPreviewControl()
        Me.btnClose2 = New Quariza.PriviNixButtonTop()
        Me.pnlPage.SuspendLayout()
        Me.pnlFax.SuspendLayout()
        Me.rdoEmail.SuspendLayout()
        Me.rdoEmailFileType.SuspendLayout()
        Me.pnlEmail.SuspendLayout()
        Me.pnCfg.SuspendLayout()
        Me.rdoCanDuplex.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtPageAll
        '
        Me.txtPageAll.Enabled = False
        Me.txtPageAll.fnInputAutoComma = True
        Me.txtPageAll.fnInputDecimalPoint = False
        Me.txtPageAll.fnInputMinus = True
        Me.txtPageAll.fnInputNumber = True
        Me.txtPageAll.fnInputPlus = False
        Me.txtPageAll.fnInputRequire = False
        Me.txtPageAll.fnSetBackColorChange = True
        Me.txtPageAll.fnSetEnterToTabTF = False
        Me.txtPageAll.fnTextDefault = ""
        Me.txtPageAll.ForeColor = System.Drawing.Color.Black
        Me.txtPageAll.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPageAll.Location = New System.Drawing.Point(536, 8)
        Me.txtPageAll.MaxLength = 10
        Me.txtPageAll.Name = "txtPageAll"
        Me.txtPageAll.ReadOnly = True
        Me.txtPageAll.Size = New System.Drawing.Size(40, 21)
        Me.txtPageAll.TabIndex = 11
        Me.txtPageAll.Text = "1"
        Me.txtPageAll.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlPage
        '
        Me.pnlPage.Controls.Add(Me.txtPrintTo)
        Me.pnlPage.Controls.Add(Me.txtPrintFrom)
        Me.pnlPage.Controls.Add(Me.Label1)
        Me.pnlPage.Enabled = False
        Me.pnlPage.Location = New System.Drawing.Point(264, 72)
        Me.pnlPage.Name = "pnlPage"
        Me.pnlPage.Size = New System.Drawing.Size(152, 24)
        Me.pnlPage.TabIndex = 4
        Me.pnlPage.Visible = False
        '
        'txtPrintTo
        '
        Me.txtPrintTo.fnInputAutoComma = True
        Me.txtPrintTo.fnInputDecimalPoint = False
        Me.txtPrintTo.fnInputMinus = True
        Me.txtPrintTo.fnInputNumber = True
        Me.txtPrintTo.fnInputPlus = False
        Me.txtPrintTo.fnInputRequire = False
        Me.txtPrintTo.fnSetBackColorChange = True
        Me.txtPrintTo.fnSetEnterToTabTF = False
        Me.txtPrintTo.fnTextDefault = ""
        Me.txtPrintTo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPrintTo.Location = New System.Drawing.Point(80, 0)
        Me.txtPrintTo.MaxLength = 10
        Me.txtPrintTo.Name = "txtPrintTo"
        Me.txtPrintTo.Size = New System.Drawing.Size(56, 21)
        Me.txtPrintTo.TabIndex = 1
        Me.txtPrintTo.Text = "1"
        Me.txtPrintTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPrintFrom
        '
        Me.txtPrintFrom.fnInputAutoComma = True
        Me.txtPrintFrom.fnInputDecimalPoint = False
        Me.txtPrintFrom.fnInputMinus = True
        Me.txtPrintFrom.fnInputNumber = True
        Me.txtPrintFrom.fnInputPlus = False
        Me.txtPrintFrom.fnInputRequire = False
        Me.txtPrintFrom.fnSetBackColorChange = True
        Me.txtPrintFrom.fnSetEnterToTabTF = False
        Me.txtPrintFrom.fnTextDefault = ""
        Me.txtPrintFrom.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPrintFrom.Location = New System.Drawing.Point(0, 0)
        Me.txtPrintFrom.MaxLength = 10
        Me.txtPrintFrom.Name = "txtPrintFrom"
        Me.txtPrintFrom.Size = New System.Drawing.Size(56, 21)
        Me.txtPrintFrom.TabIndex = 0
        Me.txtPrintFrom.Text = "1"
        Me.txtPrintFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(56, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 21)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "~"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(16, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 21)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "인쇄매수"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rdoAllTF_FALSE
        '
        Me.rdoAllTF_FALSE.BackColor = System.Drawing.Color.Transparent
        Me.rdoAllTF_FALSE.ForeColor = System.Drawing.Color.Black
        Me.rdoAllTF_FALSE.Location = New System.Drawing.Point(272, 48)
        Me.rdoAllTF_FALSE.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoAllTF_FALSE.Name = "rdoAllTF_FALSE"
        Me.rdoAllTF_FALSE.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoAllTF_FALSE.Size = New System.Drawing.Size(80, 21)
        Me.rdoAllTF_FALSE.TabIndex = 3
        Me.rdoAllTF_FALSE.Text = "부분인쇄"
        Me.rdoAllTF_FALSE.UseVisualStyleBackColor = False
        Me.rdoAllTF_FALSE.Visible = False
        '
        'rdoAllTF_TRUE
        '
        Me.rdoAllTF_TRUE.BackColor = System.Drawing.Color.Transparent
        Me.rdoAllTF_TRUE.Checked = True
        Me.rdoAllTF_TRUE.ForeColor = System.Drawing.Color.Black
        Me.rdoAllTF_TRUE.Location = New System.Drawing.Point(288, 24)
        Me.rdoAllTF_TRUE.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoAllTF_TRUE.Name = "rdoAllTF_TRUE"
        Me.rdoAllTF_TRUE.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoAllTF_TRUE.Size = New System.Drawing.Size(80, 21)
        Me.rdoAllTF_TRUE.TabIndex = 2
        Me.rdoAllTF_TRUE.TabStop = True
        Me.rdoAllTF_TRUE.Text = "모두"
        Me.rdoAllTF_TRUE.UseVisualStyleBackColor = False
        Me.rdoAllTF_TRUE.Visible = False
        '
        'lbl
        '
        Me.lbl.BackColor = System.Drawing.Color.Transparent
        Me.lbl.Location = New System.Drawing.Point(224, 32)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(64, 21)
        Me.lbl.TabIndex = 5
        Me.lbl.Text = "인쇄범위"
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl.Visible = False
        '
        'pnlFax
        '
        Me.pnlFax.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.pnlFax.Controls.Add(Me.txtRemidInfo)
        Me.pnlFax.Controls.Add(Me.txtTailText)
        Me.pnlFax.Controls.Add(Me.Label6)
        Me.pnlFax.Controls.Add(Me.btnFax)
        Me.pnlFax.Controls.Add(Me.Label5)
        Me.pnlFax.Controls.Add(Me.txtFax)
        Me.pnlFax.Controls.Add(Me.chkReserveTF)
        Me.pnlFax.Controls.Add(Me.chkTailText)
        Me.pnlFax.Controls.Add(Me.txtReceiveInfo)
        Me.pnlFax.Controls.Add(Me.txtSender)
        Me.pnlFax.Controls.Add(Me.Label2)
        Me.pnlFax.Controls.Add(Me.Label4)
        Me.pnlFax.Controls.Add(Me.Label7)
        Me.pnlFax.Controls.Add(Me.dtpReserveDate)
        Me.pnlFax.Controls.Add(Me.txtTitle)
        Me.pnlFax.Location = New System.Drawing.Point(8, 208)
        Me.pnlFax.Name = "pnlFax"
        Me.pnlFax.Size = New System.Drawing.Size(296, 248)
        Me.pnlFax.TabIndex = 10
        Me.pnlFax.Visible = False
        '
        'txtRemidInfo
        '
        Me.txtRemidInfo.BackColor = System.Drawing.Color.Transparent
        Me.txtRemidInfo.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtRemidInfo.ForeColor = System.Drawing.Color.Black
        Me.txtRemidInfo.Location = New System.Drawing.Point(128, 184)
        Me.txtRemidInfo.Name = "txtRemidInfo"
        Me.txtRemidInfo.Size = New System.Drawing.Size(96, 23)
        Me.txtRemidInfo.TabIndex = 12
        Me.txtRemidInfo.Text = "0원"
        Me.txtRemidInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTailText
        '
        Me.txtTailText.fnInputAutoComma = False
        Me.txtTailText.fnInputDecimalPoint = False
        Me.txtTailText.fnInputMinus = False
        Me.txtTailText.fnInputNumber = False
        Me.txtTailText.fnInputPlus = False
        Me.txtTailText.fnInputRequire = False
        Me.txtTailText.fnSetBackColorChange = True
        Me.txtTailText.fnSetEnterToTabTF = False
        Me.txtTailText.fnTextDefault = ""
        Me.txtTailText.Location = New System.Drawing.Point(88, 152)
        Me.txtTailText.MaxLength = 100
        Me.txtTailText.Name = "txtTailText"
        Me.txtTailText.Size = New System.Drawing.Size(200, 21)
        Me.txtTailText.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(8, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 21)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "제목"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnFax
        '
        Me.btnFax.fnSoftButton = False
        Me.btnFax.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFax.Location = New System.Drawing.Point(192, 216)
        Me.btnFax.Name = "btnFax"
        Me.btnFax.SetImageXGap = 0
        Me.btnFax.SetImageYGap = 0
        Me.btnFax.SetXGap = 0
        Me.btnFax.SetYGap = 0
        Me.btnFax.Size = New System.Drawing.Size(96, 24)
        Me.btnFax.TabIndex = 14
        Me.btnFax.Text = "팩스 전송"
        Me.btnFax.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(8, 216)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 23)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "남은 금액"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Visible = False
        '
        'txtFax
        '
        Me.txtFax.AcceptsReturn = True
        Me.txtFax.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFax.fnInputAutoComma = False
        Me.txtFax.fnInputDecimalPoint = False
        Me.txtFax.fnInputMinus = False
        Me.txtFax.fnInputNumber = False
        Me.txtFax.fnInputPlus = False
        Me.txtFax.fnInputRequire = False
        Me.txtFax.fnSetBackColorChange = True
        Me.txtFax.fnSetEnterToTabTF = False
        Me.txtFax.fnTextDefault = ""
        Me.txtFax.Location = New System.Drawing.Point(88, 72)
        Me.txtFax.MaxLength = 160
        Me.txtFax.Multiline = True
        Me.txtFax.Name = "txtFax"
        Me.txtFax.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFax.Size = New System.Drawing.Size(200, 40)
        Me.txtFax.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtFax, "한줄에 번호 하나씩 입력하세요.")
        '
        'chkReserveTF
        '
        Me.chkReserveTF.BackColor = System.Drawing.Color.Transparent
        Me.chkReserveTF.Location = New System.Drawing.Point(8, 120)
        Me.chkReserveTF.Name = "chkReserveTF"
        Me.chkReserveTF.Size = New System.Drawing.Size(72, 24)
        Me.chkReserveTF.TabIndex = 6
        Me.chkReserveTF.Text = "예약전송"
        Me.chkReserveTF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkReserveTF.UseVisualStyleBackColor = False
        '
        'chkTailText
        '
        Me.chkTailText.BackColor = System.Drawing.Color.Transparent
        Me.chkTailText.Location = New System.Drawing.Point(8, 152)
        Me.chkTailText.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.chkTailText.Name = "chkTailText"
        Me.chkTailText.Size = New System.Drawing.Size(72, 24)
        Me.chkTailText.TabIndex = 8
        Me.chkTailText.Text = "꼬리첨부"
        Me.chkTailText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTailText.UseVisualStyleBackColor = False
        '
        'txtReceiveInfo
        '
        Me.txtReceiveInfo.BackColor = System.Drawing.Color.Transparent
        Me.txtReceiveInfo.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtReceiveInfo.ForeColor = System.Drawing.Color.Black
        Me.txtReceiveInfo.Location = New System.Drawing.Point(88, 184)
        Me.txtReceiveInfo.Name = "txtReceiveInfo"
        Me.txtReceiveInfo.Size = New System.Drawing.Size(56, 23)
        Me.txtReceiveInfo.TabIndex = 11
        Me.txtReceiveInfo.Text = "1건"
        Me.txtReceiveInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSender
        '
        Me.txtSender.BackColor = System.Drawing.Color.Transparent
        Me.txtSender.fnBackColor = System.Drawing.Color.White
        Me.txtSender.fnNumberType = Quariza.PriviNixPhoneValue.InputType.OnlyNumberSp
        Me.txtSender.fnReadOnly = False
        Me.txtSender.fnSetEnterToTabTF = False
        Me.txtSender.fnSetHideMidTF = False
        Me.txtSender.fnSetNumber = ""
        Me.txtSender.Location = New System.Drawing.Point(88, 40)
        Me.txtSender.Name = "txtSender"
        Me.txtSender.Size = New System.Drawing.Size(200, 21)
        Me.txtSender.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 21)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "회신번호"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(8, 184)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 23)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "대상/잔액"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(8, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 21)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "수신번호"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpReserveDate
        '
        Me.dtpReserveDate.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.dtpReserveDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpReserveDate.Location = New System.Drawing.Point(88, 120)
        Me.dtpReserveDate.Name = "dtpReserveDate"
        Me.dtpReserveDate.Size = New System.Drawing.Size(200, 21)
        Me.dtpReserveDate.TabIndex = 7
        '
        'txtTitle
        '
        Me.txtTitle.fnInputAutoComma = False
        Me.txtTitle.fnInputDecimalPoint = False
        Me.txtTitle.fnInputMinus = False
        Me.txtTitle.fnInputNumber = False
        Me.txtTitle.fnInputPlus = False
        Me.txtTitle.fnInputRequire = False
        Me.txtTitle.fnSetBackColorChange = True
        Me.txtTitle.fnSetEnterToTabTF = False
        Me.txtTitle.fnTextDefault = ""
        Me.txtTitle.Location = New System.Drawing.Point(88, 8)
        Me.txtTitle.MaxLength = 100
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(200, 21)
        Me.txtTitle.TabIndex = 1
        '
        'txtPrintCopy
        '
        Me.txtPrintCopy.fnInputAutoComma = True
        Me.txtPrintCopy.fnInputDecimalPoint = False
        Me.txtPrintCopy.fnInputMinus = True
        Me.txtPrintCopy.fnInputNumber = True
        Me.txtPrintCopy.fnInputPlus = False
        Me.txtPrintCopy.fnInputRequire = False
        Me.txtPrintCopy.fnSetBackColorChange = True
        Me.txtPrintCopy.fnSetEnterToTabTF = False
        Me.txtPrintCopy.fnTextDefault = ""
        Me.txtPrintCopy.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPrintCopy.Location = New System.Drawing.Point(96, 72)
        Me.txtPrintCopy.MaxLength = 10
        Me.txtPrintCopy.Name = "txtPrintCopy"
        Me.txtPrintCopy.Size = New System.Drawing.Size(56, 21)
        Me.txtPrintCopy.TabIndex = 3
        Me.txtPrintCopy.Text = "1"
        Me.txtPrintCopy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnPageNext
        '
        Me.btnPageNext.Enabled = False
        Me.btnPageNext.fnSoftButton = False
        Me.btnPageNext.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnPageNext.Location = New System.Drawing.Point(584, 6)
        Me.btnPageNext.Name = "btnPageNext"
        Me.btnPageNext.SetImageXGap = 0
        Me.btnPageNext.SetImageYGap = 0
        Me.btnPageNext.SetXGap = 0
        Me.btnPageNext.SetYGap = 0
        Me.btnPageNext.Size = New System.Drawing.Size(32, 24)
        Me.btnPageNext.TabIndex = 13
        Me.btnPageNext.Text = ">"
        Me.btnPageNext.UseVisualStyleBackColor = True
        '
        'btnPagePre
        '
        Me.btnPagePre.Enabled = False
        Me.btnPagePre.fnSoftButton = False
        Me.btnPagePre.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnPagePre.Location = New System.Drawing.Point(432, 6)
        Me.btnPagePre.Name = "btnPagePre"
        Me.btnPagePre.SetImageXGap = 0
        Me.btnPagePre.SetImageYGap = 0
        Me.btnPagePre.SetXGap = 0
        Me.btnPagePre.SetYGap = 0
        Me.btnPagePre.Size = New System.Drawing.Size(32, 24)
        Me.btnPagePre.TabIndex = 9
        Me.btnPagePre.Text = "<"
        Me.btnPagePre.UseVisualStyleBackColor = True
        '
        'cboZoom
        '
        Me.cboZoom.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboZoom.DropDownHeight = 320
        Me.cboZoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZoom.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboZoom.FormattingEnabled = True
        Me.cboZoom.IntegralHeight = False
        Me.cboZoom.ItemHeight = 15
        Me.cboZoom.Location = New System.Drawing.Point(328, 8)
        Me.cboZoom.Name = "cboZoom"
        Me.cboZoom.Size = New System.Drawing.Size(96, 21)
        Me.cboZoom.TabIndex = 8
        '
        'txtPage
        '
        Me.txtPage.Enabled = False
        Me.txtPage.fnInputAutoComma = True
        Me.txtPage.fnInputDecimalPoint = False
        Me.txtPage.fnInputMinus = True
        Me.txtPage.fnInputNumber = True
        Me.txtPage.fnInputPlus = False
        Me.txtPage.fnInputRequire = False
        Me.txtPage.fnSetBackColorChange = True
        Me.txtPage.fnSetEnterToTabTF = False
        Me.txtPage.fnTextDefault = ""
        Me.txtPage.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPage.Location = New System.Drawing.Point(472, 8)
        Me.txtPage.MaxLength = 10
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Size = New System.Drawing.Size(40, 21)
        Me.txtPage.TabIndex = 12
        Me.txtPage.Text = "1"
        Me.txtPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(512, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 21)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "/"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rdoCanDuplex_C
        '
        Me.rdoCanDuplex_C.Location = New System.Drawing.Point(144, 0)
        Me.rdoCanDuplex_C.Name = "rdoCanDuplex_C"
        Me.rdoCanDuplex_C.Size = New System.Drawing.Size(48, 21)
        Me.rdoCanDuplex_C.TabIndex = 2
        Me.rdoCanDuplex_C.Text = "세로"
        Me.rdoCanDuplex_C.UseVisualStyleBackColor = True
        '
        'rdoEmail
        '
        Me.rdoEmail.BackColor = System.Drawing.Color.Transparent
        Me.rdoEmail.Controls.Add(Me.rdoEmail_2)
        Me.rdoEmail.Controls.Add(Me.rdoEmail_1)
        Me.rdoEmail.Location = New System.Drawing.Point(16, 72)
        Me.rdoEmail.Name = "rdoEmail"
        Me.rdoEmail.Size = New System.Drawing.Size(72, 56)
        Me.rdoEmail.TabIndex = 22
        '
        'rdoEmail_2
        '
        Me.rdoEmail_2.Location = New System.Drawing.Point(0, 32)
        Me.rdoEmail_2.Name = "rdoEmail_2"
        Me.rdoEmail_2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rdoEmail_2.Size = New System.Drawing.Size(64, 21)
        Me.rdoEmail_2.TabIndex = 1
        Me.rdoEmail_2.Text = "담당자"
        Me.rdoEmail_2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.rdoEmail_2.UseVisualStyleBackColor = True
        '
        'rdoEmail_1
        '
        Me.rdoEmail_1.Checked = True
        Me.rdoEmail_1.Location = New System.Drawing.Point(0, 0)
        Me.rdoEmail_1.Name = "rdoEmail_1"
        Me.rdoEmail_1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rdoEmail_1.Size = New System.Drawing.Size(64, 21)
        Me.rdoEmail_1.TabIndex = 0
        Me.rdoEmail_1.TabStop = True
        Me.rdoEmail_1.Text = "회사"
        Me.rdoEmail_1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.rdoEmail_1.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(8, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 21)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "제목"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmail2
        '
        Me.txtEmail2.AcceptsReturn = True
        Me.txtEmail2.fnInputAutoComma = False
        Me.txtEmail2.fnInputDecimalPoint = False
        Me.txtEmail2.fnInputMinus = False
        Me.txtEmail2.fnInputNumber = False
        Me.txtEmail2.fnInputPlus = False
        Me.txtEmail2.fnInputRequire = False
        Me.txtEmail2.fnSetBackColorChange = True
        Me.txtEmail2.fnSetEnterToTabTF = False
        Me.txtEmail2.fnTextDefault = ""
        Me.txtEmail2.Location = New System.Drawing.Point(88, 104)
        Me.txtEmail2.MaxLength = 2000
        Me.txtEmail2.Name = "txtEmail2"
        Me.txtEmail2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEmail2.Size = New System.Drawing.Size(200, 21)
        Me.txtEmail2.TabIndex = 18
        '
        'chkEmailPreview
        '
        Me.chkEmailPreview.AutoSize = True
        Me.chkEmailPreview.BackColor = System.Drawing.Color.Transparent
        Me.chkEmailPreview.Location = New System.Drawing.Point(88, 212)
        Me.chkEmailPreview.Name = "chkEmailPreview"
        Me.chkEmailPreview.Size = New System.Drawing.Size(72, 16)
        Me.chkEmailPreview.TabIndex = 23
        Me.chkEmailPreview.Text = "미리보기"
        Me.chkEmailPreview.UseVisualStyleBackColor = False
        '
        'txtEmail
        '
        Me.txtEmail.AcceptsReturn = True
        Me.txtEmail.fnInputAutoComma = False
        Me.txtEmail.fnInputDecimalPoint = False
        Me.txtEmail.fnInputMinus = False
        Me.txtEmail.fnInputNumber = False
        Me.txtEmail.fnInputPlus = False
        Me.txtEmail.fnInputRequire = False
        Me.txtEmail.fnSetBackColorChange = True
        Me.txtEmail.fnSetEnterToTabTF = False
        Me.txtEmail.fnTextDefault = ""
        Me.txtEmail.Location = New System.Drawing.Point(88, 72)
        Me.txtEmail.MaxLength = 2000
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEmail.Size = New System.Drawing.Size(200, 21)
        Me.txtEmail.TabIndex = 18
        '
        'txtEmailCallBack
        '
        Me.txtEmailCallBack.AcceptsReturn = True
        Me.txtEmailCallBack.fnInputAutoComma = False
        Me.txtEmailCallBack.fnInputDecimalPoint = False
        Me.txtEmailCallBack.fnInputMinus = False
        Me.txtEmailCallBack.fnInputNumber = False
        Me.txtEmailCallBack.fnInputPlus = False
        Me.txtEmailCallBack.fnInputRequire = False
        Me.txtEmailCallBack.fnSetBackColorChange = True
        Me.txtEmailCallBack.fnSetEnterToTabTF = False
        Me.txtEmailCallBack.fnTextDefault = ""
        Me.txtEmailCallBack.ForeColor = System.Drawing.Color.Black
        Me.txtEmailCallBack.Location = New System.Drawing.Point(88, 40)
        Me.txtEmailCallBack.MaxLength = 2000
        Me.txtEmailCallBack.Name = "txtEmailCallBack"
        Me.txtEmailCallBack.ReadOnly = True
        Me.txtEmailCallBack.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEmailCallBack.Size = New System.Drawing.Size(200, 21)
        Me.txtEmailCallBack.TabIndex = 16
        '
        'txtBody
        '
        Me.txtBody.AcceptsReturn = True
        Me.txtBody.fnInputAutoComma = False
        Me.txtBody.fnInputDecimalPoint = False
        Me.txtBody.fnInputMinus = False
        Me.txtBody.fnInputNumber = False
        Me.txtBody.fnInputPlus = False
        Me.txtBody.fnInputRequire = False
        Me.txtBody.fnSetBackColorChange = True
        Me.txtBody.fnSetEnterToTabTF = False
        Me.txtBody.fnTextDefault = ""
        Me.txtBody.Location = New System.Drawing.Point(88, 136)
        Me.txtBody.MaxLength = 20000
        Me.txtBody.Multiline = True
        Me.txtBody.Name = "txtBody"
        Me.txtBody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBody.Size = New System.Drawing.Size(200, 32)
        Me.txtBody.TabIndex = 20
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(8, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 21)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "회신주소"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rdoEmailFileType
        '
        Me.rdoEmailFileType.BackColor = System.Drawing.Color.Transparent
        Me.rdoEmailFileType.Controls.Add(Me.rdoEmailFileType_C)
        Me.rdoEmailFileType.Controls.Add(Me.rdoEmailFileType_B)
        Me.rdoEmailFileType.Controls.Add(Me.rdoEmailFileType_A)
        Me.rdoEmailFileType.Location = New System.Drawing.Point(88, 176)
        Me.rdoEmailFileType.Name = "rdoEmailFileType"
        Me.rdoEmailFileType.Size = New System.Drawing.Size(200, 24)
        Me.rdoEmailFileType.TabIndex = 22
        '
        'rdoEmailFileType_C
        '
        Me.rdoEmailFileType_C.Location = New System.Drawing.Point(112, 0)
        Me.rdoEmailFileType_C.Name = "rdoEmailFileType_C"
        Me.rdoEmailFileType_C.Size = New System.Drawing.Size(80, 21)
        Me.rdoEmailFileType_C.TabIndex = 2
        Me.rdoEmailFileType_C.Text = "엑셀+PDF"
        Me.rdoEmailFileType_C.UseVisualStyleBackColor = True
        '
        'rdoEmailFileType_B
        '
        Me.rdoEmailFileType_B.Location = New System.Drawing.Point(56, 0)
        Me.rdoEmailFileType_B.Name = "rdoEmailFileType_B"
        Me.rdoEmailFileType_B.Size = New System.Drawing.Size(56, 21)
        Me.rdoEmailFileType_B.TabIndex = 1
        Me.rdoEmailFileType_B.Text = "엑셀"
        Me.rdoEmailFileType_B.UseVisualStyleBackColor = True
        '
        'rdoEmailFileType_A
        '
        Me.rdoEmailFileType_A.Checked = True
        Me.rdoEmailFileType_A.Location = New System.Drawing.Point(0, 0)
        Me.rdoEmailFileType_A.Name = "rdoEmailFileType_A"
        Me.rdoEmailFileType_A.Size = New System.Drawing.Size(56, 21)
        Me.rdoEmailFileType_A.TabIndex = 0
        Me.rdoEmailFileType_A.TabStop = True
        Me.rdoEmailFileType_A.Text = "PDF"
        Me.rdoEmailFileType_A.UseVisualStyleBackColor = True
        '
        'pnlEmail
        '
        Me.pnlEmail.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.pnlEmail.Controls.Add(Me.rdoEmail)
        Me.pnlEmail.Controls.Add(Me.btnEmail)
        Me.pnlEmail.Controls.Add(Me.Label10)
        Me.pnlEmail.Controls.Add(Me.txtEmail2)
        Me.pnlEmail.Controls.Add(Me.chkEmailPreview)
        Me.pnlEmail.Controls.Add(Me.txtEmail)
        Me.pnlEmail.Controls.Add(Me.txtEmailCallBack)
        Me.pnlEmail.Controls.Add(Me.txtBody)
        Me.pnlEmail.Controls.Add(Me.Label8)
        Me.pnlEmail.Controls.Add(Me.rdoEmailFileType)
        Me.pnlEmail.Controls.Add(Me.txtTitleEmail)
        Me.pnlEmail.Controls.Add(Me.Label12)
        Me.pnlEmail.Controls.Add(Me.Label11)
        Me.pnlEmail.Location = New System.Drawing.Point(8, 488)
        Me.pnlEmail.Name = "pnlEmail"
        Me.pnlEmail.Size = New System.Drawing.Size(296, 248)
        Me.pnlEmail.TabIndex = 30
        Me.pnlEmail.Visible = False
        '
        'btnEmail
        '
        Me.btnEmail.fnSoftButton = False
        Me.btnEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEmail.Location = New System.Drawing.Point(176, 208)
        Me.btnEmail.Name = "btnEmail"
        Me.btnEmail.SetImageXGap = 0
        Me.btnEmail.SetImageYGap = 0
        Me.btnEmail.SetXGap = 0
        Me.btnEmail.SetYGap = 0
        Me.btnEmail.Size = New System.Drawing.Size(112, 24)
        Me.btnEmail.TabIndex = 24
        Me.btnEmail.Text = "이메일 전송"
        Me.btnEmail.UseVisualStyleBackColor = True
        '
        'txtTitleEmail
        '
        Me.txtTitleEmail.fnInputAutoComma = False
        Me.txtTitleEmail.fnInputDecimalPoint = False
        Me.txtTitleEmail.fnInputMinus = False
        Me.txtTitleEmail.fnInputNumber = False
        Me.txtTitleEmail.fnInputPlus = False
        Me.txtTitleEmail.fnInputRequire = False
        Me.txtTitleEmail.fnSetBackColorChange = True
        Me.txtTitleEmail.fnSetEnterToTabTF = False
        Me.txtTitleEmail.fnTextDefault = ""
        Me.txtTitleEmail.Location = New System.Drawing.Point(88, 8)
        Me.txtTitleEmail.MaxLength = 100
        Me.txtTitleEmail.Name = "txtTitleEmail"
        Me.txtTitleEmail.Size = New System.Drawing.Size(200, 21)
        Me.txtTitleEmail.TabIndex = 14
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(8, 136)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 21)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "첨부내용"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(8, 176)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 21)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "첨부파일"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnCfg
        '
        Me.pnCfg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnCfg.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.pnCfg.Controls.Add(Me.ClDottedLine2)
        Me.pnCfg.Controls.Add(Me.ClDottedLine1)
        Me.pnCfg.Controls.Add(Me.pnlEmail)
        Me.pnCfg.Controls.Add(Me.btnPDF)
        Me.pnCfg.Controls.Add(Me.btnExcel)
        Me.pnCfg.Controls.Add(Me.Label15)
        Me.pnCfg.Controls.Add(Me.Label14)
        Me.pnCfg.Controls.Add(Me.Label13)
        Me.pnCfg.Controls.Add(Me.cboPrinter)
        Me.pnCfg.Controls.Add(Me.chkAutoClose)
        Me.pnCfg.Controls.Add(Me.chkCanDuplex)
        Me.pnCfg.Controls.Add(Me.chkCopyOneByOne)
        Me.pnCfg.Controls.Add(Me.btnPrint)
        Me.pnCfg.Controls.Add(Me.rdoCanDuplex)
        Me.pnCfg.Controls.Add(Me.txtPrintCopy)
        Me.pnCfg.Controls.Add(Me.pnlPage)
        Me.pnCfg.Controls.Add(Me.Label3)
        Me.pnCfg.Controls.Add(Me.rdoAllTF_FALSE)
        Me.pnCfg.Controls.Add(Me.rdoAllTF_TRUE)
        Me.pnCfg.Controls.Add(Me.lbl)
        Me.pnCfg.Controls.Add(Me.pnlFax)
        Me.pnCfg.fnColorType = Quariza.VistaFlatPanel.ColorType.Text
        Me.pnCfg.fnSetText = ""
        Me.pnCfg.fnTitleVisibleTF = False
        Me.pnCfg.Location = New System.Drawing.Point(8, 8)
        Me.pnCfg.Name = "pnCfg"
        Me.pnCfg.Size = New System.Drawing.Size(312, 748)
        Me.pnCfg.TabIndex = 7
        '
        'ClDottedLine2
        '
        Me.ClDottedLine2.BackColor = System.Drawing.Color.Transparent
        Me.ClDottedLine2.BackgroundImage = CType(resources.GetObject("ClDottedLine2.BackgroundImage"), System.Drawing.Image)
        Me.ClDottedLine2.Location = New System.Drawing.Point(16, 456)
        Me.ClDottedLine2.Name = "ClDottedLine2"
        Me.ClDottedLine2.Size = New System.Drawing.Size(280, 9)
        Me.ClDottedLine2.TabIndex = 33
        Me.ClDottedLine2.TabStop = False
        '
        'ClDottedLine1
        '
        Me.ClDottedLine1.BackColor = System.Drawing.Color.Transparent
        Me.ClDottedLine1.BackgroundImage = CType(resources.GetObject("ClDottedLine1.BackgroundImage"), System.Drawing.Image)
        Me.ClDottedLine1.Location = New System.Drawing.Point(16, 168)
        Me.ClDottedLine1.Name = "ClDottedLine1"
        Me.ClDottedLine1.Size = New System.Drawing.Size(280, 9)
        Me.ClDottedLine1.TabIndex = 32
        Me.ClDottedLine1.TabStop = False
        '
        'btnPDF
        '
        Me.btnPDF.fnSoftButton = False
        Me.btnPDF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPDF.Location = New System.Drawing.Point(112, 136)
        Me.btnPDF.Name = "btnPDF"
        Me.btnPDF.SetImageXGap = 0
        Me.btnPDF.SetImageYGap = 0
        Me.btnPDF.SetXGap = 0
        Me.btnPDF.SetYGap = 0
        Me.btnPDF.Size = New System.Drawing.Size(88, 24)
        Me.btnPDF.TabIndex = 6
        Me.btnPDF.Text = "PDF저장"
        Me.btnPDF.UseVisualStyleBackColor = True
        '
        'btnExcel
        '
        Me.btnExcel.Enabled = False
        Me.btnExcel.fnSoftButton = False
        Me.btnExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExcel.Location = New System.Drawing.Point(16, 136)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.SetImageXGap = 0
        Me.btnExcel.SetImageYGap = 0
        Me.btnExcel.SetXGap = 0
        Me.btnExcel.SetYGap = 0
        Me.btnExcel.Size = New System.Drawing.Size(88, 24)
        Me.btnExcel.TabIndex = 6
        Me.btnExcel.Text = "엑셀"
        Me.btnExcel.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label15.Location = New System.Drawing.Point(8, 464)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 21)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "이메일"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Visible = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 184)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 21)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "팩스"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Visible = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 21)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "출력"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPrinter
        '
        Me.cboPrinter.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboPrinter.DropDownHeight = 320
        Me.cboPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrinter.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboPrinter.FormattingEnabled = True
        Me.cboPrinter.IntegralHeight = False
        Me.cboPrinter.ItemHeight = 15
        Me.cboPrinter.Location = New System.Drawing.Point(16, 40)
        Me.cboPrinter.Name = "cboPrinter"
        Me.cboPrinter.Size = New System.Drawing.Size(216, 21)
        Me.cboPrinter.TabIndex = 1
        '
        'chkAutoClose
        '
        Me.chkAutoClose.BackColor = System.Drawing.Color.Transparent
        Me.chkAutoClose.Checked = True
        Me.chkAutoClose.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoClose.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkAutoClose.Location = New System.Drawing.Point(152, 16)
        Me.chkAutoClose.Name = "chkAutoClose"
        Me.chkAutoClose.Size = New System.Drawing.Size(104, 21)
        Me.chkAutoClose.TabIndex = 4
        Me.chkAutoClose.Text = "출력후 창 닫기"
        Me.chkAutoClose.UseVisualStyleBackColor = False
        '
        'chkCanDuplex
        '
        Me.chkCanDuplex.BackColor = System.Drawing.Color.Transparent
        Me.chkCanDuplex.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkCanDuplex.Location = New System.Drawing.Point(8, 104)
        Me.chkCanDuplex.Name = "chkCanDuplex"
        Me.chkCanDuplex.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkCanDuplex.Size = New System.Drawing.Size(80, 21)
        Me.chkCanDuplex.TabIndex = 4
        Me.chkCanDuplex.Text = "양면 인쇄"
        Me.chkCanDuplex.UseVisualStyleBackColor = False
        '
        'chkCopyOneByOne
        '
        Me.chkCopyOneByOne.BackColor = System.Drawing.Color.Transparent
        Me.chkCopyOneByOne.Checked = True
        Me.chkCopyOneByOne.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCopyOneByOne.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkCopyOneByOne.Location = New System.Drawing.Point(160, 72)
        Me.chkCopyOneByOne.Name = "chkCopyOneByOne"
        Me.chkCopyOneByOne.Size = New System.Drawing.Size(96, 21)
        Me.chkCopyOneByOne.TabIndex = 4
        Me.chkCopyOneByOne.Text = "한부씩 인쇄"
        Me.chkCopyOneByOne.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.fnSoftButton = False
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(208, 136)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.SetImageXGap = 0
        Me.btnPrint.SetImageYGap = 0
        Me.btnPrint.SetXGap = 0
        Me.btnPrint.SetYGap = 0
        Me.btnPrint.Size = New System.Drawing.Size(88, 24)
        Me.btnPrint.TabIndex = 7
        Me.btnPrint.Text = "인쇄"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'rdoCanDuplex
        '
        Me.rdoCanDuplex.BackColor = System.Drawing.Color.Transparent
        Me.rdoCanDuplex.Controls.Add(Me.rdoCanDuplex_C)
        Me.rdoCanDuplex.Controls.Add(Me.rdoCanDuplex_B)
        Me.rdoCanDuplex.Controls.Add(Me.rdoCanDuplex_A)
        Me.rdoCanDuplex.Enabled = False
        Me.rdoCanDuplex.Location = New System.Drawing.Point(96, 102)
        Me.rdoCanDuplex.Name = "rdoCanDuplex"
        Me.rdoCanDuplex.Size = New System.Drawing.Size(200, 24)
        Me.rdoCanDuplex.TabIndex = 22
        '
        'rdoCanDuplex_B
        '
        Me.rdoCanDuplex_B.Location = New System.Drawing.Point(88, 0)
        Me.rdoCanDuplex_B.Name = "rdoCanDuplex_B"
        Me.rdoCanDuplex_B.Size = New System.Drawing.Size(56, 21)
        Me.rdoCanDuplex_B.TabIndex = 1
        Me.rdoCanDuplex_B.Text = "가로"
        Me.rdoCanDuplex_B.UseVisualStyleBackColor = True
        '
        'rdoCanDuplex_A
        '
        Me.rdoCanDuplex_A.Checked = True
        Me.rdoCanDuplex_A.Location = New System.Drawing.Point(0, 0)
        Me.rdoCanDuplex_A.Name = "rdoCanDuplex_A"
        Me.rdoCanDuplex_A.Size = New System.Drawing.Size(88, 21)
        Me.rdoCanDuplex_A.TabIndex = 0
        Me.rdoCanDuplex_A.TabStop = True
        Me.rdoCanDuplex_A.Text = "프린터설정"
        Me.rdoCanDuplex_A.UseVisualStyleBackColor = True
        '
        'ppcPrint
        '
        Me.ppcPrint.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ppcPrint.AutoZoom = False
        Me.ppcPrint.Location = New System.Drawing.Point(328, 40)
        Me.ppcPrint.Name = "ppcPrint"
        Me.ppcPrint.Size = New System.Drawing.Size(648, 712)
        Me.ppcPrint.TabIndex = 15
        Me.ppcPrint.Zoom = 1.0R
        '
        'btnClose2
        '
        Me.btnClose2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnClose2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose2.fnSoftButton = False
        Me.btnClose2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose2.Location = New System.Drawing.Point(888, 7)
        Me.btnClose2.Name = "btnClose2"
        Me.btnClose2.SetImageXGap = 0
        Me.btnClose2.SetImageYGap = 0
        Me.btnClose2.SetXGap = 0
        Me.btnClose2.SetYGap = 0
        Me.btnClose2.Size = New System.Drawing.Size(88, 24)
        Me.btnClose2.TabIndex = 14
        Me.btnClose2.Text = "창 닫기"
        Me.btnClose2.UseVisualStyleBackColor = True
        '
        'frmPrintPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 762)
        Me.Controls.Add(Me.txtPageAll)
        Me.Controls.Add(Me.btnClose2)
        Me.Controls.Add(Me.btnPageNext)
        Me.Controls.Add(Me.btnPagePre)
        Me.Controls.Add(Me.cboZoom)
        Me.Controls.Add(Me.txtPage)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.pnCfg)
        Me.Controls.Add(Me.ppcPrint)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrintPreview"
        Me.Text = "미리보기"
        Me.pnlPage.ResumeLayout(False)
        Me.pnlPage.PerformLayout()
        Me.pnlFax.ResumeLayout(False)
        Me.pnlFax.PerformLayout()
        Me.rdoEmail.ResumeLayout(False)
        Me.rdoEmailFileType.ResumeLayout(False)
        Me.pnlEmail.ResumeLayout(False)
        Me.pnlEmail.PerformLayout()
        Me.pnCfg.ResumeLayout(False)
        Me.pnCfg.PerformLayout()
        Me.rdoCanDuplex.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPageAll As Quariza.VistaBox
    Friend WithEvents pnlPage As System.Windows.Forms.Panel
    Friend WithEvents txtPrintTo As Quariza.VistaBox
    Friend WithEvents txtPrintFrom As Quariza.VistaBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rdoAllTF_FALSE As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAllTF_TRUE As System.Windows.Forms.RadioButton
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents pnlFax As System.Windows.Forms.Panel
    Friend WithEvents txtRemidInfo As System.Windows.Forms.Label
    Friend WithEvents txtTailText As Quariza.VistaBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnFax As Quariza.PriviNixButtonTop
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFax As Quariza.VistaBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkReserveTF As System.Windows.Forms.CheckBox
    Friend WithEvents chkTailText As System.Windows.Forms.CheckBox
    Friend WithEvents txtReceiveInfo As System.Windows.Forms.Label
    Friend WithEvents txtSender As Quariza.PriviNixPhoneValue
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtpReserveDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtTitle As Quariza.VistaBox
    Friend WithEvents txtPrintCopy As Quariza.VistaBox
    Friend WithEvents btnClose2 As Quariza.PriviNixButtonTop
    Public WithEvents btnPageNext As Quariza.PriviNixButtonTop
    Public WithEvents btnPagePre As Quariza.PriviNixButtonTop
    Friend WithEvents cboZoom As Quariza.VistaCombo
    Friend WithEvents txtPage As Quariza.VistaBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents rdoCanDuplex_C As System.Windows.Forms.RadioButton
    Friend WithEvents rdoEmail As System.Windows.Forms.Panel
    Friend WithEvents rdoEmail_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoEmail_1 As System.Windows.Forms.RadioButton
    Friend WithEvents btnEmail As Quariza.PriviNixButtonTop
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtEmail2 As Quariza.VistaBox
    Friend WithEvents chkEmailPreview As System.Windows.Forms.CheckBox
    Friend WithEvents txtEmail As Quariza.VistaBox
    Friend WithEvents txtEmailCallBack As Quariza.VistaBox
    Friend WithEvents txtBody As Quariza.VistaBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents rdoEmailFileType As System.Windows.Forms.Panel
    Friend WithEvents rdoEmailFileType_C As System.Windows.Forms.RadioButton
    Friend WithEvents rdoEmailFileType_B As System.Windows.Forms.RadioButton
    Friend WithEvents rdoEmailFileType_A As System.Windows.Forms.RadioButton
    Friend WithEvents ClDottedLine2 As Quariza.clDottedLine
    Friend WithEvents ClDottedLine1 As Quariza.clDottedLine
    Friend WithEvents pnlEmail As System.Windows.Forms.Panel
    Friend WithEvents txtTitleEmail As Quariza.VistaBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents pnCfg As Quariza.VistaFlatPanel
    Friend WithEvents btnPDF As Quariza.PriviNixButtonTop
    Friend WithEvents btnExcel As Quariza.PriviNixButtonTop
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboPrinter As Quariza.VistaCombo
    Friend WithEvents chkAutoClose As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanDuplex As System.Windows.Forms.CheckBox
    Friend WithEvents chkCopyOneByOne As System.Windows.Forms.CheckBox
    Friend WithEvents btnPrint As Quariza.PriviNixButtonTop
    Friend WithEvents rdoCanDuplex As System.Windows.Forms.Panel
    Friend WithEvents rdoCanDuplex_B As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCanDuplex_A As System.Windows.Forms.RadioButton
    Friend WithEvents ppcPrint As System.Windows.Forms.PrintPreviewControl
End Class
