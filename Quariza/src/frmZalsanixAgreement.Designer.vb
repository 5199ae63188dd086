<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZalsanixAgreement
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
    '수정하려면 Windows Form 디자이너를 사용하세요.  
    '코드 편집기를 사용하여 수정하지 마세요.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.VistaFlatPanel1 = New Quariza.VistaFlatPanel()
        Me.btnViewSpamDeny = New Quariza.PriviNixButtonTop()
        Me.btnViewPolicy = New Quariza.PriviNixButtonTop()
        Me.btnViewAgree = New Quariza.PriviNixButtonTop()
        Me.chkSpamDeny = New System.Windows.Forms.CheckBox()
        Me.chkPolicy = New System.Windows.Forms.CheckBox()
        Me.chkAgree = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.VistaFlatPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(264, 256)
        Me.btnOk.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(360, 256)
        Me.btnCancel.TabIndex = 1
        '
        'VistaFlatPanel1
        '
        Me.VistaFlatPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.VistaFlatPanel1.Controls.Add(Me.btnViewSpamDeny)
        Me.VistaFlatPanel1.Controls.Add(Me.btnViewPolicy)
        Me.VistaFlatPanel1.Controls.Add(Me.btnViewAgree)
        Me.VistaFlatPanel1.Controls.Add(Me.chkSpamDeny)
        Me.VistaFlatPanel1.Controls.Add(Me.chkPolicy)
        Me.VistaFlatPanel1.Controls.Add(Me.chkAgree)
        Me.VistaFlatPanel1.Controls.Add(Me.Label2)
        Me.VistaFlatPanel1.Controls.Add(Me.lblTitle)
        Me.VistaFlatPanel1.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.VistaFlatPanel1.fnSetText = "(주)샘플컴퍼니 소프트웨어를 이용하기 위해서 아래의 약관에 동의하여 주세요."
        Me.VistaFlatPanel1.fnTitleVisibleTF = True
        Me.VistaFlatPanel1.Location = New System.Drawing.Point(8, 8)
        Me.VistaFlatPanel1.Name = "VistaFlatPanel1"
        Me.VistaFlatPanel1.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.VistaFlatPanel1.Size = New System.Drawing.Size(440, 240)
        Me.VistaFlatPanel1.TabIndex = 2
        '
        'btnViewSpamDeny
        '
        Me.btnViewSpamDeny.fnSoftButton = False
        Me.btnViewSpamDeny.Location = New System.Drawing.Point(320, 192)
        Me.btnViewSpamDeny.Name = "btnViewSpamDeny"
        Me.btnViewSpamDeny.SetImageXGap = 0
        Me.btnViewSpamDeny.SetImageYGap = 0
        Me.btnViewSpamDeny.SetXGap = 0
        Me.btnViewSpamDeny.SetYGap = 0
        Me.btnViewSpamDeny.Size = New System.Drawing.Size(104, 24)
        Me.btnViewSpamDeny.TabIndex = 7
        Me.btnViewSpamDeny.Text = "내용 확인"
        Me.btnViewSpamDeny.UseVisualStyleBackColor = True
        '
        'btnViewPolicy
        '
        Me.btnViewPolicy.fnSoftButton = False
        Me.btnViewPolicy.Location = New System.Drawing.Point(320, 152)
        Me.btnViewPolicy.Name = "btnViewPolicy"
        Me.btnViewPolicy.SetImageXGap = 0
        Me.btnViewPolicy.SetImageYGap = 0
        Me.btnViewPolicy.SetXGap = 0
        Me.btnViewPolicy.SetYGap = 0
        Me.btnViewPolicy.Size = New System.Drawing.Size(104, 24)
        Me.btnViewPolicy.TabIndex = 5
        Me.btnViewPolicy.Text = "내용 확인"
        Me.btnViewPolicy.UseVisualStyleBackColor = True
        '
        'btnViewAgree
        '
        Me.btnViewAgree.fnSoftButton = False
        Me.btnViewAgree.Location = New System.Drawing.Point(320, 112)
        Me.btnViewAgree.Name = "btnViewAgree"
        Me.btnViewAgree.SetImageXGap = 0
        Me.btnViewAgree.SetImageYGap = 0
        Me.btnViewAgree.SetXGap = 0
        Me.btnViewAgree.SetYGap = 0
        Me.btnViewAgree.Size = New System.Drawing.Size(104, 24)
        Me.btnViewAgree.TabIndex = 3
        Me.btnViewAgree.Text = "내용 확인"
        Me.btnViewAgree.UseVisualStyleBackColor = True
        '
        'chkSpamDeny
        '
        Me.chkSpamDeny.Location = New System.Drawing.Point(16, 192)
        Me.chkSpamDeny.Name = "chkSpamDeny"
        Me.chkSpamDeny.Size = New System.Drawing.Size(256, 24)
        Me.chkSpamDeny.TabIndex = 6
        Me.chkSpamDeny.Text = "불법스팸방지안내에 동의합니다."
        Me.chkSpamDeny.UseVisualStyleBackColor = True
        '
        'chkPolicy
        '
        Me.chkPolicy.Location = New System.Drawing.Point(16, 152)
        Me.chkPolicy.Name = "chkPolicy"
        Me.chkPolicy.Size = New System.Drawing.Size(256, 24)
        Me.chkPolicy.TabIndex = 4
        Me.chkPolicy.Text = "개인정보취급방침에 동의합니다."
        Me.chkPolicy.UseVisualStyleBackColor = True
        '
        'chkAgree
        '
        Me.chkAgree.Location = New System.Drawing.Point(16, 112)
        Me.chkAgree.Name = "chkAgree"
        Me.chkAgree.Size = New System.Drawing.Size(256, 24)
        Me.chkAgree.TabIndex = 2
        Me.chkAgree.Text = "이용약관에 동의합니다."
        Me.chkAgree.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(16, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(408, 32)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "내용 확인 버튼을 클릭하면, 체크 박스가 활성화 됩니다."
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(16, 40)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(408, 23)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "(주)샘플컴퍼니 서비스 이용 약관"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmZalsanixAgreement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(456, 288)
        Me.Controls.Add(Me.VistaFlatPanel1)
        Me.Name = "frmZalsanixAgreement"
        Me.Text = "약관 동의"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.VistaFlatPanel1, 0)
        Me.VistaFlatPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VistaFlatPanel1 As VistaFlatPanel
    Friend WithEvents btnViewSpamDeny As PriviNixButtonTop
    Friend WithEvents btnViewPolicy As PriviNixButtonTop
    Friend WithEvents btnViewAgree As PriviNixButtonTop
    Friend WithEvents chkSpamDeny As System.Windows.Forms.CheckBox
    Friend WithEvents chkPolicy As System.Windows.Forms.CheckBox
    Friend WithEvents chkAgree As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
End Class
