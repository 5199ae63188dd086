<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMemberAttendReg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMemberAttendReg))
        Me.pnMain_Right = New Quariza.VistaFlatPanel()
        Me.cboAttendDiv = New Quariza.VistaCombo()
        Me.rdoAttendDiv = New System.Windows.Forms.Panel()
        Me.rdoAttendDiv_C = New System.Windows.Forms.RadioButton()
        Me.rdoAttendDiv_B = New System.Windows.Forms.RadioButton()
        Me.rdoAttendDiv_A = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dtpAttendTime = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtEtcMemo = New Quariza.VistaBox()
        Me.txtAttendTime = New Quariza.VistaBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtIP = New Quariza.VistaBox()
        Me.pnMain_Right.SuspendLayout()
        Me.rdoAttendDiv.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(440, 231)
        Me.btnCancel.Text = "취소"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(344, 231)
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'pnMain_Right
        '
        Me.pnMain_Right.AutoScroll = True
        Me.pnMain_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.pnMain_Right.Controls.Add(Me.cboAttendDiv)
        Me.pnMain_Right.Controls.Add(Me.rdoAttendDiv)
        Me.pnMain_Right.Controls.Add(Me.Label10)
        Me.pnMain_Right.Controls.Add(Me.Label9)
        Me.pnMain_Right.Controls.Add(Me.dtpAttendTime)
        Me.pnMain_Right.Controls.Add(Me.Label7)
        Me.pnMain_Right.Controls.Add(Me.txtEtcMemo)
        Me.pnMain_Right.Controls.Add(Me.txtAttendTime)
        Me.pnMain_Right.Controls.Add(Me.Label20)
        Me.pnMain_Right.Controls.Add(Me.txtIP)
        Me.pnMain_Right.fnColorType = Quariza.VistaFlatPanel.ColorType.LightBackColor
        Me.pnMain_Right.fnSetText = ""
        Me.pnMain_Right.fnTitleVisibleTF = False
        Me.pnMain_Right.Location = New System.Drawing.Point(8, 8)
        Me.pnMain_Right.Name = "pnMain_Right"
        Me.pnMain_Right.Size = New System.Drawing.Size(520, 216)
        Me.pnMain_Right.TabIndex = 7
        '
        'cboAttendDiv
        '
        Me.cboAttendDiv.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboAttendDiv.DropDownHeight = 320
        Me.cboAttendDiv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAttendDiv.Enabled = False
        Me.cboAttendDiv.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboAttendDiv.FormattingEnabled = True
        Me.cboAttendDiv.IntegralHeight = False
        Me.cboAttendDiv.ItemHeight = 15
        Me.cboAttendDiv.Location = New System.Drawing.Point(352, 88)
        Me.cboAttendDiv.Name = "cboAttendDiv"
        Me.cboAttendDiv.Size = New System.Drawing.Size(104, 21)
        Me.cboAttendDiv.TabIndex = 8
        '
        'rdoAttendDiv
        '
        Me.rdoAttendDiv.BackColor = System.Drawing.Color.Transparent
        Me.rdoAttendDiv.Controls.Add(Me.rdoAttendDiv_C)
        Me.rdoAttendDiv.Controls.Add(Me.rdoAttendDiv_B)
        Me.rdoAttendDiv.Controls.Add(Me.rdoAttendDiv_A)
        Me.rdoAttendDiv.Location = New System.Drawing.Point(152, 88)
        Me.rdoAttendDiv.Name = "rdoAttendDiv"
        Me.rdoAttendDiv.Size = New System.Drawing.Size(200, 21)
        Me.rdoAttendDiv.TabIndex = 17
        '
        'rdoAttendDiv_C
        '
        Me.rdoAttendDiv_C.Location = New System.Drawing.Point(128, 0)
        Me.rdoAttendDiv_C.Name = "rdoAttendDiv_C"
        Me.rdoAttendDiv_C.Size = New System.Drawing.Size(56, 21)
        Me.rdoAttendDiv_C.TabIndex = 1
        Me.rdoAttendDiv_C.Text = "기타"
        Me.rdoAttendDiv_C.UseVisualStyleBackColor = True
        '
        'rdoAttendDiv_B
        '
        Me.rdoAttendDiv_B.Location = New System.Drawing.Point(64, 0)
        Me.rdoAttendDiv_B.Name = "rdoAttendDiv_B"
        Me.rdoAttendDiv_B.Size = New System.Drawing.Size(56, 21)
        Me.rdoAttendDiv_B.TabIndex = 1
        Me.rdoAttendDiv_B.Text = "퇴근"
        Me.rdoAttendDiv_B.UseVisualStyleBackColor = True
        '
        'rdoAttendDiv_A
        '
        Me.rdoAttendDiv_A.Checked = True
        Me.rdoAttendDiv_A.Location = New System.Drawing.Point(0, 0)
        Me.rdoAttendDiv_A.Name = "rdoAttendDiv_A"
        Me.rdoAttendDiv_A.Size = New System.Drawing.Size(56, 21)
        Me.rdoAttendDiv_A.TabIndex = 0
        Me.rdoAttendDiv_A.TabStop = True
        Me.rdoAttendDiv_A.Text = "출근"
        Me.rdoAttendDiv_A.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(64, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 21)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "출퇴근시간"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(64, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 21)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "구분"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpAttendTime
        '
        Me.dtpAttendTime.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.dtpAttendTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAttendTime.Location = New System.Drawing.Point(360, 120)
        Me.dtpAttendTime.Name = "dtpAttendTime"
        Me.dtpAttendTime.Size = New System.Drawing.Size(144, 21)
        Me.dtpAttendTime.TabIndex = 5
        Me.dtpAttendTime.Visible = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(64, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 21)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "IP주소"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEtcMemo
        '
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
        Me.txtEtcMemo.Location = New System.Drawing.Point(152, 152)
        Me.txtEtcMemo.MaxLength = 100
        Me.txtEtcMemo.Name = "txtEtcMemo"
        Me.txtEtcMemo.Size = New System.Drawing.Size(328, 21)
        Me.txtEtcMemo.TabIndex = 11
        Me.txtEtcMemo.TabStop = False
        '
        'txtAttendTime
        '
        Me.txtAttendTime.fnInputAutoComma = False
        Me.txtAttendTime.fnInputDecimalPoint = False
        Me.txtAttendTime.fnInputMinus = False
        Me.txtAttendTime.fnInputNumber = False
        Me.txtAttendTime.fnInputPlus = False
        Me.txtAttendTime.fnInputRequire = False
        Me.txtAttendTime.fnSetBackColorChange = True
        Me.txtAttendTime.fnSetEnterToTabTF = True
        Me.txtAttendTime.fnTextDefault = ""
        Me.txtAttendTime.ForeColor = System.Drawing.Color.Black
        Me.txtAttendTime.Location = New System.Drawing.Point(152, 120)
        Me.txtAttendTime.MaxLength = 20
        Me.txtAttendTime.Name = "txtAttendTime"
        Me.txtAttendTime.ReadOnly = True
        Me.txtAttendTime.Size = New System.Drawing.Size(200, 21)
        Me.txtAttendTime.TabIndex = 1
        Me.txtAttendTime.TabStop = False
        Me.txtAttendTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(56, 152)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(88, 21)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = "비고"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIP
        '
        Me.txtIP.fnInputAutoComma = False
        Me.txtIP.fnInputDecimalPoint = False
        Me.txtIP.fnInputMinus = False
        Me.txtIP.fnInputNumber = False
        Me.txtIP.fnInputPlus = False
        Me.txtIP.fnInputRequire = False
        Me.txtIP.fnSetBackColorChange = True
        Me.txtIP.fnSetEnterToTabTF = True
        Me.txtIP.fnTextDefault = ""
        Me.txtIP.ForeColor = System.Drawing.Color.Black
        Me.txtIP.Location = New System.Drawing.Point(152, 40)
        Me.txtIP.MaxLength = 20
        Me.txtIP.Name = "txtIP"
        Me.txtIP.ReadOnly = True
        Me.txtIP.Size = New System.Drawing.Size(200, 21)
        Me.txtIP.TabIndex = 1
        Me.txtIP.TabStop = False
        Me.txtIP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmMemberAttendReg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(536, 263)
        Me.Controls.Add(Me.pnMain_Right)
        Me.Name = "frmMemberAttendReg"
        Me.Text = "출근/퇴근 등록"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.pnMain_Right, 0)
        Me.pnMain_Right.ResumeLayout(False)
        Me.pnMain_Right.PerformLayout()
        Me.rdoAttendDiv.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnMain_Right As Quariza.VistaFlatPanel
    Friend WithEvents rdoAttendDiv As System.Windows.Forms.Panel
    Friend WithEvents rdoAttendDiv_B As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAttendDiv_A As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dtpAttendTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtEtcMemo As Quariza.VistaBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtIP As Quariza.VistaBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboAttendDiv As Quariza.VistaCombo
    Friend WithEvents rdoAttendDiv_C As System.Windows.Forms.RadioButton
    Friend WithEvents txtAttendTime As Quariza.VistaBox
End Class
