<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMobileAuth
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
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMobileAuth))
        Me.txtAuth = New Quariza.VistaBox
        Me.txtPhone2 = New Quariza.PriviNixPhoneValue
        Me.txtPhone = New Quariza.PriviNixPhoneValue
        Me.btnAuthSend = New Quariza.PriviNixButtonTop
        Me.Timer_1000 = New System.Windows.Forms.Timer(Me.components)
        Me.VistaFlatPanel1 = New Quariza.VistaFlatPanel
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblAuthNum = New System.Windows.Forms.Label
        Me.lblRemindTime = New System.Windows.Forms.Label
        Me.VistaFlatPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(240, 152)
        Me.btnOk.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(336, 152)
        Me.btnCancel.TabIndex = 2
        '
        'txtAuth
        '
        Me.txtAuth.fnInputAutoComma = False
        Me.txtAuth.fnInputDecimalPoint = False
        Me.txtAuth.fnInputMinus = False
        Me.txtAuth.fnInputNumber = True
        Me.txtAuth.fnInputPlus = False
        Me.txtAuth.fnInputRequire = False
        Me.txtAuth.fnSetBackColorChange = True
        Me.txtAuth.fnSetEnterToTabTF = False
        Me.txtAuth.fnTextDefault = ""
        Me.txtAuth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAuth.Location = New System.Drawing.Point(113, 73)
        Me.txtAuth.MaxLength = 10
        Me.txtAuth.Name = "txtAuth"
        Me.txtAuth.Size = New System.Drawing.Size(152, 21)
        Me.txtAuth.TabIndex = 4
        Me.txtAuth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPhone2
        '
        Me.txtPhone2.BackColor = System.Drawing.Color.Transparent
        Me.txtPhone2.fnBackColor = System.Drawing.Color.White
        Me.txtPhone2.fnNumberType = Quariza.PriviNixPhoneValue.InputType.Mobile
        Me.txtPhone2.fnReadOnly = False
        Me.txtPhone2.fnSetEnterToTabTF = False
        Me.txtPhone2.fnSetHideMidTF = False
        Me.txtPhone2.fnSetNumber = "010"
        Me.txtPhone2.Location = New System.Drawing.Point(113, 73)
        Me.txtPhone2.Name = "txtPhone2"
        Me.txtPhone2.Size = New System.Drawing.Size(152, 21)
        Me.txtPhone2.TabIndex = 5
        Me.txtPhone2.Visible = False
        '
        'txtPhone
        '
        Me.txtPhone.BackColor = System.Drawing.Color.Transparent
        Me.txtPhone.fnBackColor = System.Drawing.Color.White
        Me.txtPhone.fnNumberType = Quariza.PriviNixPhoneValue.InputType.Mobile
        Me.txtPhone.fnReadOnly = False
        Me.txtPhone.fnSetEnterToTabTF = False
        Me.txtPhone.fnSetHideMidTF = False
        Me.txtPhone.fnSetNumber = "010"
        Me.txtPhone.Location = New System.Drawing.Point(113, 41)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(152, 21)
        Me.txtPhone.TabIndex = 1
        '
        'btnAuthSend
        '
        Me.btnAuthSend.fnSoftButton = False
        Me.btnAuthSend.Location = New System.Drawing.Point(272, 39)
        Me.btnAuthSend.Name = "btnAuthSend"
        Me.btnAuthSend.SetImageXGap = 0
        Me.btnAuthSend.SetImageYGap = 0
        Me.btnAuthSend.SetXGap = 0
        Me.btnAuthSend.SetYGap = 0
        Me.btnAuthSend.Size = New System.Drawing.Size(104, 24)
        Me.btnAuthSend.TabIndex = 2
        Me.btnAuthSend.Text = "인증번호 받기"
        Me.btnAuthSend.UseVisualStyleBackColor = True
        '
        'Timer_1000
        '
        Me.Timer_1000.Interval = 1000
        '
        'VistaFlatPanel1
        '
        Me.VistaFlatPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.VistaFlatPanel1.Controls.Add(Me.txtAuth)
        Me.VistaFlatPanel1.Controls.Add(Me.btnAuthSend)
        Me.VistaFlatPanel1.Controls.Add(Me.txtPhone2)
        Me.VistaFlatPanel1.Controls.Add(Me.Label5)
        Me.VistaFlatPanel1.Controls.Add(Me.txtPhone)
        Me.VistaFlatPanel1.Controls.Add(Me.lblAuthNum)
        Me.VistaFlatPanel1.Controls.Add(Me.lblRemindTime)
        Me.VistaFlatPanel1.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.VistaFlatPanel1.fnSetText = "휴대폰 번호를 입력한 후, 인증 번호를 입력하여 주세요."
        Me.VistaFlatPanel1.fnTitleVisibleTF = True
        Me.VistaFlatPanel1.Location = New System.Drawing.Point(8, 8)
        Me.VistaFlatPanel1.Name = "VistaFlatPanel1"
        Me.VistaFlatPanel1.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.VistaFlatPanel1.Size = New System.Drawing.Size(416, 136)
        Me.VistaFlatPanel1.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Image = CType(resources.GetObject("Label5.Image"), System.Drawing.Image)
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(16, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 23)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "  전화번호"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAuthNum
        '
        Me.lblAuthNum.BackColor = System.Drawing.Color.Transparent
        Me.lblAuthNum.ForeColor = System.Drawing.Color.DimGray
        Me.lblAuthNum.Image = CType(resources.GetObject("lblAuthNum.Image"), System.Drawing.Image)
        Me.lblAuthNum.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAuthNum.Location = New System.Drawing.Point(16, 72)
        Me.lblAuthNum.Name = "lblAuthNum"
        Me.lblAuthNum.Size = New System.Drawing.Size(88, 23)
        Me.lblAuthNum.TabIndex = 3
        Me.lblAuthNum.Text = "  인증번호"
        Me.lblAuthNum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRemindTime
        '
        Me.lblRemindTime.BackColor = System.Drawing.Color.Transparent
        Me.lblRemindTime.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblRemindTime.ForeColor = System.Drawing.Color.Black
        Me.lblRemindTime.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRemindTime.Location = New System.Drawing.Point(112, 96)
        Me.lblRemindTime.Name = "lblRemindTime"
        Me.lblRemindTime.Size = New System.Drawing.Size(272, 23)
        Me.lblRemindTime.TabIndex = 6
        Me.lblRemindTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmMobileAuth
        '
        Me.AcceptButton = Me.btnAuthSend
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(432, 184)
        Me.Controls.Add(Me.VistaFlatPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimumSize = New System.Drawing.Size(308, 100)
        Me.Name = "frmMobileAuth"
        Me.Text = "휴대폰 인증"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.VistaFlatPanel1, 0)
        Me.VistaFlatPanel1.ResumeLayout(False)
        Me.VistaFlatPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtAuth As VistaBox
    Friend WithEvents btnAuthSend As PriviNixButtonTop
    Friend WithEvents txtPhone2 As PriviNixPhoneValue
    Friend WithEvents txtPhone As PriviNixPhoneValue
    Friend WithEvents Timer_1000 As System.Windows.Forms.Timer
    Friend WithEvents VistaFlatPanel1 As VistaFlatPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblAuthNum As System.Windows.Forms.Label
    Friend WithEvents lblRemindTime As System.Windows.Forms.Label
End Class
