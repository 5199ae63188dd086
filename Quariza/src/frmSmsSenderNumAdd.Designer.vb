<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSmsSenderNumAdd
    Inherits Quariza.frm0ParentsShowDialog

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSmsSenderNumAdd))
        Me.VistaFlatPanel1 = New VistaFlatPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkUseTF = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtSenderName = New VistaBox()
        Me.ClDottedLine1 = New clDottedLine()
        Me.rdoPhoneDiv = New System.Windows.Forms.Panel()
        Me.rdoPhoneDiv_Sms = New System.Windows.Forms.RadioButton()
        Me.rdoPhoneDiv_Ars = New System.Windows.Forms.RadioButton()
        Me.txtAuthNum = New VistaBox()
        Me.btnSendAuthNum = New PriviNixButtonTop()
        Me.txtPhone = New PriviNixPhoneValue()
        Me.txtRemainTime = New System.Windows.Forms.Label()
        Me.Timer_1000 = New System.Windows.Forms.Timer(Me.components)
        Me.VistaFlatPanel1.SuspendLayout()
        Me.rdoPhoneDiv.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(352, 336)
        Me.btnOk.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(448, 336)
        Me.btnCancel.TabIndex = 2
        '
        'VistaFlatPanel1
        '
        Me.VistaFlatPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.VistaFlatPanel1.Controls.Add(Me.Label6)
        Me.VistaFlatPanel1.Controls.Add(Me.Label5)
        Me.VistaFlatPanel1.Controls.Add(Me.chkUseTF)
        Me.VistaFlatPanel1.Controls.Add(Me.Label4)
        Me.VistaFlatPanel1.Controls.Add(Me.Label3)
        Me.VistaFlatPanel1.Controls.Add(Me.Label2)
        Me.VistaFlatPanel1.Controls.Add(Me.Label1)
        Me.VistaFlatPanel1.Controls.Add(Me.Label8)
        Me.VistaFlatPanel1.Controls.Add(Me.txtSenderName)
        Me.VistaFlatPanel1.Controls.Add(Me.ClDottedLine1)
        Me.VistaFlatPanel1.Controls.Add(Me.rdoPhoneDiv)
        Me.VistaFlatPanel1.Controls.Add(Me.txtAuthNum)
        Me.VistaFlatPanel1.Controls.Add(Me.btnSendAuthNum)
        Me.VistaFlatPanel1.Controls.Add(Me.txtPhone)
        Me.VistaFlatPanel1.Controls.Add(Me.txtRemainTime)
        Me.VistaFlatPanel1.fnColorType = VistaFlatPanel.ColorType.Blue
        Me.VistaFlatPanel1.fnSetText = "등록할 전화번호를 입력 후 인증번호를 입력하여 주세요. "
        Me.VistaFlatPanel1.fnTitleVisibleTF = True
        Me.VistaFlatPanel1.Location = New System.Drawing.Point(8, 8)
        Me.VistaFlatPanel1.Name = "VistaFlatPanel1"
        Me.VistaFlatPanel1.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.VistaFlatPanel1.Size = New System.Drawing.Size(528, 312)
        Me.VistaFlatPanel1.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Teal
        Me.Label6.Image = Global.Quariza.My.Resources.Resources.arrow_2
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(104, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(408, 23)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "  15xx, 16xx 등의 대표번호는 지역번호없이 입력해 주세요."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Teal
        Me.Label5.Image = Global.Quariza.My.Resources.Resources.arrow_2
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(104, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(408, 23)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "  02, 031 등의 지역번호를 포함하여 입력해 주세요."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkUseTF
        '
        Me.chkUseTF.BackColor = System.Drawing.Color.Transparent
        Me.chkUseTF.Checked = True
        Me.chkUseTF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseTF.Location = New System.Drawing.Point(104, 272)
        Me.chkUseTF.Name = "chkUseTF"
        Me.chkUseTF.Size = New System.Drawing.Size(208, 23)
        Me.chkUseTF.TabIndex = 11
        Me.chkUseTF.Text = "사용"
        Me.chkUseTF.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(8, 272)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 23)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "사용 여부"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(8, 240)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 23)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "발신번호 이름"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 160)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "인증번호"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 23)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "전화번호"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(8, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 23)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "인증 방법"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSenderName
        '
        Me.txtSenderName.fnInputAutoComma = False
        Me.txtSenderName.fnInputDecimalPoint = False
        Me.txtSenderName.fnInputMinus = False
        Me.txtSenderName.fnInputNumber = False
        Me.txtSenderName.fnInputPlus = False
        Me.txtSenderName.fnInputRequire = False
        Me.txtSenderName.fnSetBackColorChange = True
        Me.txtSenderName.fnSetEnterToTabTF = False
        Me.txtSenderName.fnTextDefault = ""
        Me.txtSenderName.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSenderName.Location = New System.Drawing.Point(104, 241)
        Me.txtSenderName.MaxLength = 20
        Me.txtSenderName.Name = "txtSenderName"
        Me.txtSenderName.Size = New System.Drawing.Size(152, 21)
        Me.txtSenderName.TabIndex = 9
        Me.txtSenderName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ClDottedLine1
        '
        Me.ClDottedLine1.BackColor = System.Drawing.Color.Transparent
        Me.ClDottedLine1.BackgroundImage = CType(resources.GetObject("ClDottedLine1.BackgroundImage"), System.Drawing.Image)
        Me.ClDottedLine1.Location = New System.Drawing.Point(8, 216)
        Me.ClDottedLine1.Name = "ClDottedLine1"
        Me.ClDottedLine1.Size = New System.Drawing.Size(504, 9)
        Me.ClDottedLine1.TabIndex = 7
        Me.ClDottedLine1.TabStop = False
        '
        'rdoPhoneDiv
        '
        Me.rdoPhoneDiv.BackColor = System.Drawing.Color.Transparent
        Me.rdoPhoneDiv.Controls.Add(Me.rdoPhoneDiv_Sms)
        Me.rdoPhoneDiv.Controls.Add(Me.rdoPhoneDiv_Ars)
        Me.rdoPhoneDiv.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.rdoPhoneDiv.Location = New System.Drawing.Point(104, 41)
        Me.rdoPhoneDiv.Name = "rdoPhoneDiv"
        Me.rdoPhoneDiv.Size = New System.Drawing.Size(408, 21)
        Me.rdoPhoneDiv.TabIndex = 13
        '
        'rdoPhoneDiv_Sms
        '
        Me.rdoPhoneDiv_Sms.AutoSize = True
        Me.rdoPhoneDiv_Sms.BackColor = System.Drawing.Color.Transparent
        Me.rdoPhoneDiv_Sms.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoPhoneDiv_Sms.Location = New System.Drawing.Point(107, 0)
        Me.rdoPhoneDiv_Sms.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoPhoneDiv_Sms.Name = "rdoPhoneDiv_Sms"
        Me.rdoPhoneDiv_Sms.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoPhoneDiv_Sms.Size = New System.Drawing.Size(110, 21)
        Me.rdoPhoneDiv_Sms.TabIndex = 1
        Me.rdoPhoneDiv_Sms.Text = "SMS 문자인증"
        Me.rdoPhoneDiv_Sms.UseVisualStyleBackColor = False
        '
        'rdoPhoneDiv_Ars
        '
        Me.rdoPhoneDiv_Ars.AutoSize = True
        Me.rdoPhoneDiv_Ars.BackColor = System.Drawing.Color.Transparent
        Me.rdoPhoneDiv_Ars.Checked = True
        Me.rdoPhoneDiv_Ars.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoPhoneDiv_Ars.Location = New System.Drawing.Point(0, 0)
        Me.rdoPhoneDiv_Ars.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoPhoneDiv_Ars.Name = "rdoPhoneDiv_Ars"
        Me.rdoPhoneDiv_Ars.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoPhoneDiv_Ars.Size = New System.Drawing.Size(107, 21)
        Me.rdoPhoneDiv_Ars.TabIndex = 0
        Me.rdoPhoneDiv_Ars.TabStop = True
        Me.rdoPhoneDiv_Ars.Text = "ARS 전화인증"
        Me.rdoPhoneDiv_Ars.UseVisualStyleBackColor = False
        '
        'txtAuthNum
        '
        Me.txtAuthNum.fnInputAutoComma = False
        Me.txtAuthNum.fnInputDecimalPoint = False
        Me.txtAuthNum.fnInputMinus = False
        Me.txtAuthNum.fnInputNumber = True
        Me.txtAuthNum.fnInputPlus = False
        Me.txtAuthNum.fnInputRequire = False
        Me.txtAuthNum.fnSetBackColorChange = True
        Me.txtAuthNum.fnSetEnterToTabTF = False
        Me.txtAuthNum.fnTextDefault = ""
        Me.txtAuthNum.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAuthNum.Location = New System.Drawing.Point(104, 161)
        Me.txtAuthNum.MaxLength = 10
        Me.txtAuthNum.Name = "txtAuthNum"
        Me.txtAuthNum.Size = New System.Drawing.Size(152, 21)
        Me.txtAuthNum.TabIndex = 5
        Me.txtAuthNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSendAuthNum
        '
        Me.btnSendAuthNum.fnSoftButton = False
        Me.btnSendAuthNum.Location = New System.Drawing.Point(264, 71)
        Me.btnSendAuthNum.Name = "btnSendAuthNum"
        Me.btnSendAuthNum.SetImageXGap = 0
        Me.btnSendAuthNum.SetImageYGap = 0
        Me.btnSendAuthNum.SetXGap = 0
        Me.btnSendAuthNum.SetYGap = 0
        Me.btnSendAuthNum.Size = New System.Drawing.Size(104, 24)
        Me.btnSendAuthNum.TabIndex = 1
        Me.btnSendAuthNum.Text = "인증번호 받기"
        Me.btnSendAuthNum.UseVisualStyleBackColor = True
        '
        'txtPhone
        '
        Me.txtPhone.BackColor = System.Drawing.Color.Transparent
        Me.txtPhone.fnBackColor = System.Drawing.Color.White
        Me.txtPhone.fnNumberType = PriviNixPhoneValue.InputType.Mobile
        Me.txtPhone.fnReadOnly = False
        Me.txtPhone.fnSetEnterToTabTF = False
        Me.txtPhone.fnSetHideMidTF = False
        Me.txtPhone.fnSetNumber = ""
        Me.txtPhone.Location = New System.Drawing.Point(104, 73)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(152, 21)
        Me.txtPhone.TabIndex = 0
        '
        'txtRemainTime
        '
        Me.txtRemainTime.BackColor = System.Drawing.Color.Transparent
        Me.txtRemainTime.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtRemainTime.ForeColor = System.Drawing.Color.Black
        Me.txtRemainTime.Image = Global.Quariza.My.Resources.Resources.arrow_2
        Me.txtRemainTime.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtRemainTime.Location = New System.Drawing.Point(104, 183)
        Me.txtRemainTime.Name = "txtRemainTime"
        Me.txtRemainTime.Size = New System.Drawing.Size(272, 23)
        Me.txtRemainTime.TabIndex = 6
        Me.txtRemainTime.Text = "  입력 제한 시간이 3분 남았습니다."
        Me.txtRemainTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer_1000
        '
        Me.Timer_1000.Interval = 1000
        '
        'frmSmsSenderNumAdd
        '
        Me.AcceptButton = Me.btnSendAuthNum
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(544, 367)
        Me.Controls.Add(Me.VistaFlatPanel1)
        Me.Name = "frmSmsSenderNumAdd"
        Me.Text = "발신번호 등록"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.VistaFlatPanel1, 0)
        Me.VistaFlatPanel1.ResumeLayout(False)
        Me.VistaFlatPanel1.PerformLayout()
        Me.rdoPhoneDiv.ResumeLayout(False)
        Me.rdoPhoneDiv.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VistaFlatPanel1 As VistaFlatPanel
    Friend WithEvents txtAuthNum As VistaBox
    Friend WithEvents btnSendAuthNum As PriviNixButtonTop
    Friend WithEvents txtPhone As PriviNixPhoneValue
    Friend WithEvents txtRemainTime As System.Windows.Forms.Label
    Friend WithEvents rdoPhoneDiv As System.Windows.Forms.Panel
    Friend WithEvents rdoPhoneDiv_Sms As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPhoneDiv_Ars As System.Windows.Forms.RadioButton
    Friend WithEvents txtSenderName As VistaBox
    Friend WithEvents ClDottedLine1 As clDottedLine
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkUseTF As System.Windows.Forms.CheckBox
    Friend WithEvents Timer_1000 As System.Windows.Forms.Timer
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
