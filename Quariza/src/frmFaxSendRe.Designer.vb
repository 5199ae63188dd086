<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFaxSendRe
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
        Me.VistaFlatPanel2 = New Quariza.VistaFlatPanel()
        Me.txtFax = New Quariza.PriviNixPhoneValue()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtFaxTitle = New Quariza.VistaBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpReserveDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpReserveTime = New System.Windows.Forms.DateTimePicker()
        Me.chkReserveTF = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSender = New Quariza.PriviNixPhoneValue()
        Me.VistaFlatPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(152, 271)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(248, 271)
        '
        'VistaFlatPanel2
        '
        Me.VistaFlatPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.VistaFlatPanel2.Controls.Add(Me.txtSender)
        Me.VistaFlatPanel2.Controls.Add(Me.txtFax)
        Me.VistaFlatPanel2.Controls.Add(Me.Label8)
        Me.VistaFlatPanel2.Controls.Add(Me.txtFaxTitle)
        Me.VistaFlatPanel2.Controls.Add(Me.Label1)
        Me.VistaFlatPanel2.Controls.Add(Me.dtpReserveDate)
        Me.VistaFlatPanel2.Controls.Add(Me.dtpReserveTime)
        Me.VistaFlatPanel2.Controls.Add(Me.chkReserveTF)
        Me.VistaFlatPanel2.Controls.Add(Me.Label5)
        Me.VistaFlatPanel2.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.VistaFlatPanel2.fnSetText = "팩스 재전송 번호 확인"
        Me.VistaFlatPanel2.fnTitleVisibleTF = True
        Me.VistaFlatPanel2.Location = New System.Drawing.Point(8, 8)
        Me.VistaFlatPanel2.Name = "VistaFlatPanel2"
        Me.VistaFlatPanel2.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.VistaFlatPanel2.Size = New System.Drawing.Size(328, 256)
        Me.VistaFlatPanel2.TabIndex = 12
        '
        'txtFax
        '
        Me.txtFax.BackColor = System.Drawing.Color.Transparent
        Me.txtFax.fnBackColor = System.Drawing.Color.White
        Me.txtFax.fnNumberType = Quariza.PriviNixPhoneValue.InputType.Telephone
        Me.txtFax.fnReadOnly = False
        Me.txtFax.fnSetEnterToTabTF = False
        Me.txtFax.fnSetHideMidTF = False
        Me.txtFax.fnSetNumber = ""
        Me.txtFax.Location = New System.Drawing.Point(16, 176)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(296, 21)
        Me.txtFax.TabIndex = 39
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(16, 152)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 23)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "팩스번호"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFaxTitle
        '
        Me.txtFaxTitle.fnInputAutoComma = False
        Me.txtFaxTitle.fnInputDecimalPoint = False
        Me.txtFaxTitle.fnInputMinus = False
        Me.txtFaxTitle.fnInputNumber = False
        Me.txtFaxTitle.fnInputPlus = False
        Me.txtFaxTitle.fnInputRequire = False
        Me.txtFaxTitle.fnSetBackColorChange = True
        Me.txtFaxTitle.fnSetEnterToTabTF = False
        Me.txtFaxTitle.fnTextDefault = "팩스 문서 제목"
        Me.txtFaxTitle.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtFaxTitle.Location = New System.Drawing.Point(16, 64)
        Me.txtFaxTitle.MaxLength = 20
        Me.txtFaxTitle.Name = "txtFaxTitle"
        Me.txtFaxTitle.Size = New System.Drawing.Size(296, 21)
        Me.txtFaxTitle.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(16, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 23)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "제목"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpReserveDate
        '
        Me.dtpReserveDate.Enabled = False
        Me.dtpReserveDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpReserveDate.Location = New System.Drawing.Point(104, 216)
        Me.dtpReserveDate.Name = "dtpReserveDate"
        Me.dtpReserveDate.Size = New System.Drawing.Size(96, 21)
        Me.dtpReserveDate.TabIndex = 9
        '
        'dtpReserveTime
        '
        Me.dtpReserveTime.CustomFormat = "tt hh시 mm분"
        Me.dtpReserveTime.Enabled = False
        Me.dtpReserveTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpReserveTime.Location = New System.Drawing.Point(208, 216)
        Me.dtpReserveTime.Name = "dtpReserveTime"
        Me.dtpReserveTime.ShowUpDown = True
        Me.dtpReserveTime.Size = New System.Drawing.Size(104, 21)
        Me.dtpReserveTime.TabIndex = 10
        '
        'chkReserveTF
        '
        Me.chkReserveTF.BackColor = System.Drawing.Color.Transparent
        Me.chkReserveTF.Location = New System.Drawing.Point(16, 215)
        Me.chkReserveTF.Name = "chkReserveTF"
        Me.chkReserveTF.Size = New System.Drawing.Size(80, 23)
        Me.chkReserveTF.TabIndex = 8
        Me.chkReserveTF.Text = "예약 전송"
        Me.chkReserveTF.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(16, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 21)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "발신번호"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSender
        '
        Me.txtSender.BackColor = System.Drawing.Color.Transparent
        Me.txtSender.fnBackColor = System.Drawing.Color.White
        Me.txtSender.fnNumberType = Quariza.PriviNixPhoneValue.InputType.Telephone
        Me.txtSender.fnReadOnly = False
        Me.txtSender.fnSetEnterToTabTF = False
        Me.txtSender.fnSetHideMidTF = False
        Me.txtSender.fnSetNumber = ""
        Me.txtSender.Location = New System.Drawing.Point(16, 120)
        Me.txtSender.Name = "txtSender"
        Me.txtSender.Size = New System.Drawing.Size(296, 21)
        Me.txtSender.TabIndex = 39
        '
        'frmFaxSendRe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(344, 303)
        Me.Controls.Add(Me.VistaFlatPanel2)
        Me.Name = "frmFaxSendRe"
        Me.Text = "팩스 재전송"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.VistaFlatPanel2, 0)
        Me.VistaFlatPanel2.ResumeLayout(False)
        Me.VistaFlatPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents VistaFlatPanel2 As Quariza.VistaFlatPanel
    Friend WithEvents txtFaxTitle As Quariza.VistaBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpReserveDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpReserveTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkReserveTF As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFax As Quariza.PriviNixPhoneValue
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSender As Quariza.PriviNixPhoneValue
End Class
