<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSmsEmailAuth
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
        Me.components = New System.ComponentModel.Container()
        Me.VistaFlatPanel1 = New Quariza.VistaFlatPanel()
        Me.txtEmail = New Quariza.PriviNixEmailValue()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAuthNum = New Quariza.VistaBox()
        Me.btnSendAuthNum = New Quariza.PriviNixButtonTop()
        Me.txtRemainTime = New System.Windows.Forms.Label()
        Me.Timer_1000 = New System.Windows.Forms.Timer(Me.components)
        Me.VistaFlatPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Enabled = False
        Me.btnOk.Location = New System.Drawing.Point(296, 152)
        Me.btnOk.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(392, 152)
        Me.btnCancel.TabIndex = 2
        '
        'VistaFlatPanel1
        '
        Me.VistaFlatPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.VistaFlatPanel1.Controls.Add(Me.txtEmail)
        Me.VistaFlatPanel1.Controls.Add(Me.Label2)
        Me.VistaFlatPanel1.Controls.Add(Me.Label1)
        Me.VistaFlatPanel1.Controls.Add(Me.txtAuthNum)
        Me.VistaFlatPanel1.Controls.Add(Me.btnSendAuthNum)
        Me.VistaFlatPanel1.Controls.Add(Me.txtRemainTime)
        Me.VistaFlatPanel1.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.VistaFlatPanel1.fnSetText = "등록할 이메일을 입력 후 인증번호를 입력하여 주세요. "
        Me.VistaFlatPanel1.fnTitleVisibleTF = True
        Me.VistaFlatPanel1.Location = New System.Drawing.Point(8, 8)
        Me.VistaFlatPanel1.Name = "VistaFlatPanel1"
        Me.VistaFlatPanel1.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.VistaFlatPanel1.Size = New System.Drawing.Size(472, 136)
        Me.VistaFlatPanel1.TabIndex = 0
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.Color.Transparent
        Me.txtEmail.fnSetEmailAddress = ""
        Me.txtEmail.fnSetEnterToTabTF = False
        Me.txtEmail.fnSetMailServer = ""
        Me.txtEmail.fnSetUserID = ""
        Me.txtEmail.Location = New System.Drawing.Point(104, 41)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.SetEmailAddress = ""
        Me.txtEmail.SetMailServer = ""
        Me.txtEmail.SetUserID = ""
        Me.txtEmail.Size = New System.Drawing.Size(240, 21)
        Me.txtEmail.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "인증번호"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "이메일"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.txtAuthNum.Location = New System.Drawing.Point(104, 73)
        Me.txtAuthNum.MaxLength = 10
        Me.txtAuthNum.Name = "txtAuthNum"
        Me.txtAuthNum.Size = New System.Drawing.Size(120, 21)
        Me.txtAuthNum.TabIndex = 4
        Me.txtAuthNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSendAuthNum
        '
        Me.btnSendAuthNum.fnSoftButton = False
        Me.btnSendAuthNum.Location = New System.Drawing.Point(352, 39)
        Me.btnSendAuthNum.Name = "btnSendAuthNum"
        Me.btnSendAuthNum.SetImageXGap = 0
        Me.btnSendAuthNum.SetImageYGap = 0
        Me.btnSendAuthNum.SetXGap = 0
        Me.btnSendAuthNum.SetYGap = 0
        Me.btnSendAuthNum.Size = New System.Drawing.Size(104, 24)
        Me.btnSendAuthNum.TabIndex = 2
        Me.btnSendAuthNum.Text = "인증번호 받기"
        Me.btnSendAuthNum.UseVisualStyleBackColor = True
        '
        'txtRemainTime
        '
        Me.txtRemainTime.BackColor = System.Drawing.Color.Transparent
        Me.txtRemainTime.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtRemainTime.ForeColor = System.Drawing.Color.Black
        Me.txtRemainTime.Image = My.Resources.Resources.arrow_2
        Me.txtRemainTime.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtRemainTime.Location = New System.Drawing.Point(104, 95)
        Me.txtRemainTime.Name = "txtRemainTime"
        Me.txtRemainTime.Size = New System.Drawing.Size(272, 23)
        Me.txtRemainTime.TabIndex = 5
        Me.txtRemainTime.Text = "  입력 제한 시간이 5분 남았습니다."
        Me.txtRemainTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer_1000
        '
        Me.Timer_1000.Interval = 1000
        '
        'frmSmsEmailAuth
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(488, 184)
        Me.Controls.Add(Me.VistaFlatPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimumSize = New System.Drawing.Size(0, 0)
        Me.Name = "frmSmsEmailAuth"
        Me.Text = "이메일 인증"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.VistaFlatPanel1, 0)
        Me.VistaFlatPanel1.ResumeLayout(False)
        Me.VistaFlatPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VistaFlatPanel1 As VistaFlatPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAuthNum As VistaBox
    Friend WithEvents btnSendAuthNum As PriviNixButtonTop
    Friend WithEvents txtRemainTime As System.Windows.Forms.Label
    Friend WithEvents txtEmail As PriviNixEmailValue
    Friend WithEvents Timer_1000 As System.Windows.Forms.Timer
End Class
