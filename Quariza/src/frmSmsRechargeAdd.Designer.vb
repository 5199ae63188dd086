<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSmsRechargeAdd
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
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSmsRechargeAdd))
        Me.VistaFlatPanel1 = New Quariza.VistaFlatPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.rdoPayDiv = New System.Windows.Forms.Panel()
        Me.rdoPayDiv_Banking = New System.Windows.Forms.RadioButton()
        Me.rdoPayDiv_Mobile = New System.Windows.Forms.RadioButton()
        Me.rdoPayDiv_PG = New System.Windows.Forms.RadioButton()
        Me.txtRechargeMoney = New Quariza.VistaBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnReset = New Quariza.PriviNixButtonTop()
        Me.btn5Thousand = New Quariza.PriviNixButtonTop()
        Me.btn1Milion = New Quariza.PriviNixButtonTop()
        Me.txtSmsMoney = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtReqUserName = New Quariza.VistaBox()
        Me.ClDottedLine1 = New Quariza.clDottedLine()
        Me.txtPaymentMoney = New Quariza.VistaBox()
        Me.btn10Milion = New Quariza.PriviNixButtonTop()
        Me.txtReqUserMobile = New Quariza.PriviNixPhoneValue()
        Me.VistaFlatPanel1.SuspendLayout()
        Me.rdoPayDiv.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(376, 328)
        Me.btnOk.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(472, 328)
        Me.btnCancel.TabIndex = 2
        '
        'VistaFlatPanel1
        '
        Me.VistaFlatPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.VistaFlatPanel1.Controls.Add(Me.Label10)
        Me.VistaFlatPanel1.Controls.Add(Me.rdoPayDiv)
        Me.VistaFlatPanel1.Controls.Add(Me.txtRechargeMoney)
        Me.VistaFlatPanel1.Controls.Add(Me.Label6)
        Me.VistaFlatPanel1.Controls.Add(Me.btnReset)
        Me.VistaFlatPanel1.Controls.Add(Me.btn5Thousand)
        Me.VistaFlatPanel1.Controls.Add(Me.btn1Milion)
        Me.VistaFlatPanel1.Controls.Add(Me.txtSmsMoney)
        Me.VistaFlatPanel1.Controls.Add(Me.Label7)
        Me.VistaFlatPanel1.Controls.Add(Me.Label5)
        Me.VistaFlatPanel1.Controls.Add(Me.Label4)
        Me.VistaFlatPanel1.Controls.Add(Me.Label3)
        Me.VistaFlatPanel1.Controls.Add(Me.Label2)
        Me.VistaFlatPanel1.Controls.Add(Me.Label1)
        Me.VistaFlatPanel1.Controls.Add(Me.txtReqUserName)
        Me.VistaFlatPanel1.Controls.Add(Me.ClDottedLine1)
        Me.VistaFlatPanel1.Controls.Add(Me.txtPaymentMoney)
        Me.VistaFlatPanel1.Controls.Add(Me.btn10Milion)
        Me.VistaFlatPanel1.Controls.Add(Me.txtReqUserMobile)
        Me.VistaFlatPanel1.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.VistaFlatPanel1.fnSetText = "충전 금액을 입력하고, 결제하기를 진행하여 주세요."
        Me.VistaFlatPanel1.fnTitleVisibleTF = True
        Me.VistaFlatPanel1.Location = New System.Drawing.Point(8, 8)
        Me.VistaFlatPanel1.Name = "VistaFlatPanel1"
        Me.VistaFlatPanel1.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.VistaFlatPanel1.Size = New System.Drawing.Size(552, 312)
        Me.VistaFlatPanel1.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Teal
        Me.Label10.Image = My.Resources.Resources.arrow_2
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Location = New System.Drawing.Point(104, 208)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(432, 23)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "  무통장 입금시 입금자가 다르면 입금 확인이 되지 않습니다."
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdoPayDiv
        '
        Me.rdoPayDiv.BackColor = System.Drawing.Color.Transparent
        Me.rdoPayDiv.Controls.Add(Me.rdoPayDiv_Banking)
        Me.rdoPayDiv.Controls.Add(Me.rdoPayDiv_Mobile)
        Me.rdoPayDiv.Controls.Add(Me.rdoPayDiv_PG)
        Me.rdoPayDiv.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.rdoPayDiv.Location = New System.Drawing.Point(104, 273)
        Me.rdoPayDiv.Name = "rdoPayDiv"
        Me.rdoPayDiv.Size = New System.Drawing.Size(408, 21)
        Me.rdoPayDiv.TabIndex = 18
        '
        'rdoPayDiv_Banking
        '
        Me.rdoPayDiv_Banking.AutoSize = True
        Me.rdoPayDiv_Banking.BackColor = System.Drawing.Color.Transparent
        Me.rdoPayDiv_Banking.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoPayDiv_Banking.Location = New System.Drawing.Point(270, 0)
        Me.rdoPayDiv_Banking.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoPayDiv_Banking.Name = "rdoPayDiv_Banking"
        Me.rdoPayDiv_Banking.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoPayDiv_Banking.Size = New System.Drawing.Size(95, 21)
        Me.rdoPayDiv_Banking.TabIndex = 1
        Me.rdoPayDiv_Banking.Text = "무통장 입금"
        Me.rdoPayDiv_Banking.UseVisualStyleBackColor = False
        '
        'rdoPayDiv_Mobile
        '
        Me.rdoPayDiv_Mobile.AutoSize = True
        Me.rdoPayDiv_Mobile.BackColor = System.Drawing.Color.Transparent
        Me.rdoPayDiv_Mobile.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoPayDiv_Mobile.Location = New System.Drawing.Point(141, 0)
        Me.rdoPayDiv_Mobile.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoPayDiv_Mobile.Name = "rdoPayDiv_Mobile"
        Me.rdoPayDiv_Mobile.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoPayDiv_Mobile.Size = New System.Drawing.Size(129, 21)
        Me.rdoPayDiv_Mobile.TabIndex = 2
        Me.rdoPayDiv_Mobile.Text = "전자 결제(모바일)"
        Me.rdoPayDiv_Mobile.UseVisualStyleBackColor = False
        '
        'rdoPayDiv_PG
        '
        Me.rdoPayDiv_PG.AutoSize = True
        Me.rdoPayDiv_PG.BackColor = System.Drawing.Color.Transparent
        Me.rdoPayDiv_PG.Checked = True
        Me.rdoPayDiv_PG.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoPayDiv_PG.Location = New System.Drawing.Point(0, 0)
        Me.rdoPayDiv_PG.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoPayDiv_PG.Name = "rdoPayDiv_PG"
        Me.rdoPayDiv_PG.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoPayDiv_PG.Size = New System.Drawing.Size(141, 21)
        Me.rdoPayDiv_PG.TabIndex = 0
        Me.rdoPayDiv_PG.TabStop = True
        Me.rdoPayDiv_PG.Text = "전자 결제(신용카드)"
        Me.rdoPayDiv_PG.UseVisualStyleBackColor = False
        '
        'txtRechargeMoney
        '
        Me.txtRechargeMoney.fnInputAutoComma = True
        Me.txtRechargeMoney.fnInputDecimalPoint = False
        Me.txtRechargeMoney.fnInputMinus = False
        Me.txtRechargeMoney.fnInputNumber = True
        Me.txtRechargeMoney.fnInputPlus = False
        Me.txtRechargeMoney.fnInputRequire = False
        Me.txtRechargeMoney.fnSetBackColorChange = True
        Me.txtRechargeMoney.fnSetEnterToTabTF = False
        Me.txtRechargeMoney.fnTextDefault = ""
        Me.txtRechargeMoney.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtRechargeMoney.Location = New System.Drawing.Point(104, 97)
        Me.txtRechargeMoney.MaxLength = 10
        Me.txtRechargeMoney.Name = "txtRechargeMoney"
        Me.txtRechargeMoney.Size = New System.Drawing.Size(152, 21)
        Me.txtRechargeMoney.TabIndex = 4
        Me.txtRechargeMoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(8, 240)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 23)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "휴대폰"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnReset
        '
        Me.btnReset.fnSoftButton = False
        Me.btnReset.ForeColor = System.Drawing.Color.Red
        Me.btnReset.Location = New System.Drawing.Point(432, 95)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.SetImageXGap = 0
        Me.btnReset.SetImageYGap = 0
        Me.btnReset.SetXGap = 0
        Me.btnReset.SetYGap = 0
        Me.btnReset.Size = New System.Drawing.Size(48, 24)
        Me.btnReset.TabIndex = 8
        Me.btnReset.Text = "정정"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btn5Thousand
        '
        Me.btn5Thousand.fnSoftButton = False
        Me.btn5Thousand.Location = New System.Drawing.Point(376, 95)
        Me.btn5Thousand.Name = "btn5Thousand"
        Me.btn5Thousand.SetImageXGap = 0
        Me.btn5Thousand.SetImageYGap = 0
        Me.btn5Thousand.SetXGap = 0
        Me.btn5Thousand.SetYGap = 0
        Me.btn5Thousand.Size = New System.Drawing.Size(48, 24)
        Me.btn5Thousand.TabIndex = 7
        Me.btn5Thousand.Text = "오천"
        Me.btn5Thousand.UseVisualStyleBackColor = True
        '
        'btn1Milion
        '
        Me.btn1Milion.fnSoftButton = False
        Me.btn1Milion.Location = New System.Drawing.Point(320, 95)
        Me.btn1Milion.Name = "btn1Milion"
        Me.btn1Milion.SetImageXGap = 0
        Me.btn1Milion.SetImageYGap = 0
        Me.btn1Milion.SetXGap = 0
        Me.btn1Milion.SetYGap = 0
        Me.btn1Milion.Size = New System.Drawing.Size(48, 24)
        Me.btn1Milion.TabIndex = 6
        Me.btn1Milion.Text = "일만"
        Me.btn1Milion.UseVisualStyleBackColor = True
        '
        'txtSmsMoney
        '
        Me.txtSmsMoney.BackColor = System.Drawing.Color.Transparent
        Me.txtSmsMoney.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtSmsMoney.ForeColor = System.Drawing.Color.Black
        Me.txtSmsMoney.Location = New System.Drawing.Point(104, 40)
        Me.txtSmsMoney.Name = "txtSmsMoney"
        Me.txtSmsMoney.Size = New System.Drawing.Size(160, 23)
        Me.txtSmsMoney.TabIndex = 1
        Me.txtSmsMoney.Text = "20,000원"
        Me.txtSmsMoney.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(8, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 23)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "충전 잔액"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Teal
        Me.Label5.Image = My.Resources.Resources.arrow_2
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(104, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(432, 23)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "  충전할 문자 이용 금액을 입력하여 주세요. 최소 금액은 5,000원입니다."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(8, 272)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 23)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "결제 방법"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(8, 184)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 23)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "입금자"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 152)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "결제할 금액"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 23)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "충전 금액"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtReqUserName
        '
        Me.txtReqUserName.fnInputAutoComma = False
        Me.txtReqUserName.fnInputDecimalPoint = False
        Me.txtReqUserName.fnInputMinus = False
        Me.txtReqUserName.fnInputNumber = False
        Me.txtReqUserName.fnInputPlus = False
        Me.txtReqUserName.fnInputRequire = False
        Me.txtReqUserName.fnSetBackColorChange = True
        Me.txtReqUserName.fnSetEnterToTabTF = False
        Me.txtReqUserName.fnTextDefault = ""
        Me.txtReqUserName.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtReqUserName.Location = New System.Drawing.Point(104, 185)
        Me.txtReqUserName.MaxLength = 20
        Me.txtReqUserName.Name = "txtReqUserName"
        Me.txtReqUserName.Size = New System.Drawing.Size(152, 21)
        Me.txtReqUserName.TabIndex = 13
        Me.txtReqUserName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ClDottedLine1
        '
        Me.ClDottedLine1.BackColor = System.Drawing.Color.Transparent
        Me.ClDottedLine1.BackgroundImage = CType(resources.GetObject("ClDottedLine1.BackgroundImage"), System.Drawing.Image)
        Me.ClDottedLine1.Location = New System.Drawing.Point(8, 72)
        Me.ClDottedLine1.Name = "ClDottedLine1"
        Me.ClDottedLine1.Size = New System.Drawing.Size(528, 9)
        Me.ClDottedLine1.TabIndex = 2
        Me.ClDottedLine1.TabStop = False
        '
        'txtPaymentMoney
        '
        Me.txtPaymentMoney.fnInputAutoComma = True
        Me.txtPaymentMoney.fnInputDecimalPoint = False
        Me.txtPaymentMoney.fnInputMinus = False
        Me.txtPaymentMoney.fnInputNumber = True
        Me.txtPaymentMoney.fnInputPlus = False
        Me.txtPaymentMoney.fnInputRequire = False
        Me.txtPaymentMoney.fnSetBackColorChange = True
        Me.txtPaymentMoney.fnSetEnterToTabTF = False
        Me.txtPaymentMoney.fnTextDefault = ""
        Me.txtPaymentMoney.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPaymentMoney.Location = New System.Drawing.Point(104, 153)
        Me.txtPaymentMoney.MaxLength = 10
        Me.txtPaymentMoney.Name = "txtPaymentMoney"
        Me.txtPaymentMoney.Size = New System.Drawing.Size(152, 21)
        Me.txtPaymentMoney.TabIndex = 11
        Me.txtPaymentMoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn10Milion
        '
        Me.btn10Milion.fnSoftButton = False
        Me.btn10Milion.Location = New System.Drawing.Point(264, 95)
        Me.btn10Milion.Name = "btn10Milion"
        Me.btn10Milion.SetImageXGap = 0
        Me.btn10Milion.SetImageYGap = 0
        Me.btn10Milion.SetXGap = 0
        Me.btn10Milion.SetYGap = 0
        Me.btn10Milion.Size = New System.Drawing.Size(48, 24)
        Me.btn10Milion.TabIndex = 5
        Me.btn10Milion.Text = "십만"
        Me.btn10Milion.UseVisualStyleBackColor = True
        '
        'txtReqUserMobile
        '
        Me.txtReqUserMobile.BackColor = System.Drawing.Color.Transparent
        Me.txtReqUserMobile.fnBackColor = System.Drawing.Color.White
        Me.txtReqUserMobile.fnNumberType = Quariza.PriviNixPhoneValue.InputType.Mobile
        Me.txtReqUserMobile.fnReadOnly = False
        Me.txtReqUserMobile.fnSetEnterToTabTF = False
        Me.txtReqUserMobile.fnSetHideMidTF = False
        Me.txtReqUserMobile.fnSetNumber = ""
        Me.txtReqUserMobile.Location = New System.Drawing.Point(104, 241)
        Me.txtReqUserMobile.Name = "txtReqUserMobile"
        Me.txtReqUserMobile.Size = New System.Drawing.Size(152, 21)
        Me.txtReqUserMobile.TabIndex = 16
        '
        'frmSmsRechargeAdd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(568, 360)
        Me.Controls.Add(Me.VistaFlatPanel1)
        Me.Name = "frmSmsRechargeAdd"
        Me.Text = "SMS 문자 충전"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.VistaFlatPanel1, 0)
        Me.VistaFlatPanel1.ResumeLayout(False)
        Me.VistaFlatPanel1.PerformLayout()
        Me.rdoPayDiv.ResumeLayout(False)
        Me.rdoPayDiv.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VistaFlatPanel1 As Quariza.VistaFlatPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtReqUserName As Quariza.VistaBox
    Friend WithEvents ClDottedLine1 As Quariza.clDottedLine
    Friend WithEvents txtPaymentMoney As Quariza.VistaBox
    Friend WithEvents btn10Milion As Quariza.PriviNixButtonTop
    Friend WithEvents txtReqUserMobile As Quariza.PriviNixPhoneValue
    Friend WithEvents rdoPayDiv As System.Windows.Forms.Panel
    Friend WithEvents rdoPayDiv_Banking As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPayDiv_PG As System.Windows.Forms.RadioButton
    Friend WithEvents txtRechargeMoney As Quariza.VistaBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnReset As Quariza.PriviNixButtonTop
    Friend WithEvents btn5Thousand As Quariza.PriviNixButtonTop
    Friend WithEvents btn1Milion As Quariza.PriviNixButtonTop
    Friend WithEvents txtSmsMoney As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents rdoPayDiv_Mobile As System.Windows.Forms.RadioButton
End Class
