<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDoOutputCartModify
    Inherits Global.ObmeVex.frm1ShowDialogParent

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDoOutputCartModify))
        Me.pnMain_Right = New Quariza.VistaFlatPanel()
        Me.rdoRequestTF = New System.Windows.Forms.Panel()
        Me.rdoRequestTF_FALSE = New System.Windows.Forms.RadioButton()
        Me.rdoRequestTF_TRUE = New System.Windows.Forms.RadioButton()
        Me.rdoDoc = New System.Windows.Forms.Panel()
        Me.rdoDoc_False = New System.Windows.Forms.RadioButton()
        Me.rdoDoc_True = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpModifyReserveDate = New System.Windows.Forms.DateTimePicker()
        Me.txtModifyGoodsCount = New Quariza.VistaBox()
        Me.txtReserveDate = New Quariza.VistaBox()
        Me.txtTargetName = New Quariza.VistaBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSchoolName = New Quariza.VistaBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDetailMemo = New Quariza.VistaBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtGoodsName = New Quariza.VistaBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtGoodsCount = New Quariza.VistaBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtOrderDDay = New Quariza.VistaBox()
        Me.pnMain_Right.SuspendLayout()
        Me.rdoRequestTF.SuspendLayout()
        Me.rdoDoc.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(440, 320)
        Me.btnCancel.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(344, 320)
        Me.btnOK.TabIndex = 1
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
        Me.pnMain_Right.Controls.Add(Me.rdoRequestTF)
        Me.pnMain_Right.Controls.Add(Me.rdoDoc)
        Me.pnMain_Right.Controls.Add(Me.Label12)
        Me.pnMain_Right.Controls.Add(Me.Label9)
        Me.pnMain_Right.Controls.Add(Me.Label5)
        Me.pnMain_Right.Controls.Add(Me.Label3)
        Me.pnMain_Right.Controls.Add(Me.dtpModifyReserveDate)
        Me.pnMain_Right.Controls.Add(Me.txtModifyGoodsCount)
        Me.pnMain_Right.Controls.Add(Me.txtReserveDate)
        Me.pnMain_Right.Controls.Add(Me.txtTargetName)
        Me.pnMain_Right.Controls.Add(Me.Label8)
        Me.pnMain_Right.Controls.Add(Me.Label6)
        Me.pnMain_Right.Controls.Add(Me.Label2)
        Me.pnMain_Right.Controls.Add(Me.txtSchoolName)
        Me.pnMain_Right.Controls.Add(Me.Label1)
        Me.pnMain_Right.Controls.Add(Me.Label7)
        Me.pnMain_Right.Controls.Add(Me.txtDetailMemo)
        Me.pnMain_Right.Controls.Add(Me.txtOrderDDay)
        Me.pnMain_Right.Controls.Add(Me.Label20)
        Me.pnMain_Right.Controls.Add(Me.txtGoodsName)
        Me.pnMain_Right.Controls.Add(Me.Label4)
        Me.pnMain_Right.Controls.Add(Me.txtGoodsCount)
        Me.pnMain_Right.fnColorType = Quariza.VistaFlatPanel.ColorType.Command
        Me.pnMain_Right.fnSetText = ""
        Me.pnMain_Right.fnTitleVisibleTF = False
        Me.pnMain_Right.Location = New System.Drawing.Point(8, 8)
        Me.pnMain_Right.Name = "pnMain_Right"
        Me.pnMain_Right.Size = New System.Drawing.Size(520, 304)
        Me.pnMain_Right.TabIndex = 0
        '
        'rdoRequestTF
        '
        Me.rdoRequestTF.BackColor = System.Drawing.Color.Transparent
        Me.rdoRequestTF.Controls.Add(Me.rdoRequestTF_FALSE)
        Me.rdoRequestTF.Controls.Add(Me.rdoRequestTF_TRUE)
        Me.rdoRequestTF.Enabled = False
        Me.rdoRequestTF.Location = New System.Drawing.Point(120, 264)
        Me.rdoRequestTF.Name = "rdoRequestTF"
        Me.rdoRequestTF.Size = New System.Drawing.Size(176, 21)
        Me.rdoRequestTF.TabIndex = 19
        Me.rdoRequestTF.Visible = False
        '
        'rdoRequestTF_FALSE
        '
        Me.rdoRequestTF_FALSE.Location = New System.Drawing.Point(80, 0)
        Me.rdoRequestTF_FALSE.Name = "rdoRequestTF_FALSE"
        Me.rdoRequestTF_FALSE.Size = New System.Drawing.Size(80, 21)
        Me.rdoRequestTF_FALSE.TabIndex = 1
        Me.rdoRequestTF_FALSE.Text = "정산안함"
        Me.rdoRequestTF_FALSE.UseVisualStyleBackColor = True
        '
        'rdoRequestTF_TRUE
        '
        Me.rdoRequestTF_TRUE.Checked = True
        Me.rdoRequestTF_TRUE.Location = New System.Drawing.Point(0, 0)
        Me.rdoRequestTF_TRUE.Name = "rdoRequestTF_TRUE"
        Me.rdoRequestTF_TRUE.Size = New System.Drawing.Size(80, 21)
        Me.rdoRequestTF_TRUE.TabIndex = 0
        Me.rdoRequestTF_TRUE.TabStop = True
        Me.rdoRequestTF_TRUE.Text = "정산"
        Me.rdoRequestTF_TRUE.UseVisualStyleBackColor = True
        '
        'rdoDoc
        '
        Me.rdoDoc.BackColor = System.Drawing.Color.Transparent
        Me.rdoDoc.Controls.Add(Me.rdoDoc_False)
        Me.rdoDoc.Controls.Add(Me.rdoDoc_True)
        Me.rdoDoc.Location = New System.Drawing.Point(120, 240)
        Me.rdoDoc.Name = "rdoDoc"
        Me.rdoDoc.Size = New System.Drawing.Size(176, 21)
        Me.rdoDoc.TabIndex = 17
        '
        'rdoDoc_False
        '
        Me.rdoDoc_False.Location = New System.Drawing.Point(88, 0)
        Me.rdoDoc_False.Name = "rdoDoc_False"
        Me.rdoDoc_False.Size = New System.Drawing.Size(80, 21)
        Me.rdoDoc_False.TabIndex = 1
        Me.rdoDoc_False.Text = "미반영"
        Me.rdoDoc_False.UseVisualStyleBackColor = True
        '
        'rdoDoc_True
        '
        Me.rdoDoc_True.Checked = True
        Me.rdoDoc_True.Location = New System.Drawing.Point(0, 0)
        Me.rdoDoc_True.Name = "rdoDoc_True"
        Me.rdoDoc_True.Size = New System.Drawing.Size(80, 21)
        Me.rdoDoc_True.TabIndex = 0
        Me.rdoDoc_True.TabStop = True
        Me.rdoDoc_True.Text = "서류 반영"
        Me.rdoDoc_True.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(40, 264)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 21)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "정산"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(32, 240)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 21)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "서류"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(272, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 21)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "→"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(272, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 21)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "→"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtpModifyReserveDate
        '
        Me.dtpModifyReserveDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpModifyReserveDate.Location = New System.Drawing.Point(304, 80)
        Me.dtpModifyReserveDate.Name = "dtpModifyReserveDate"
        Me.dtpModifyReserveDate.Size = New System.Drawing.Size(144, 21)
        Me.dtpModifyReserveDate.TabIndex = 5
        '
        'txtModifyGoodsCount
        '
        Me.txtModifyGoodsCount.fnInputAutoComma = True
        Me.txtModifyGoodsCount.fnInputDecimalPoint = True
        Me.txtModifyGoodsCount.fnInputMinus = True
        Me.txtModifyGoodsCount.fnInputNumber = True
        Me.txtModifyGoodsCount.fnInputPlus = False
        Me.txtModifyGoodsCount.fnInputRequire = False
        Me.txtModifyGoodsCount.fnSetBackColorChange = True
        Me.txtModifyGoodsCount.fnSetEnterToTabTF = True
        Me.txtModifyGoodsCount.fnTextDefault = ""
        Me.txtModifyGoodsCount.ForeColor = System.Drawing.Color.Black
        Me.txtModifyGoodsCount.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtModifyGoodsCount.Location = New System.Drawing.Point(304, 112)
        Me.txtModifyGoodsCount.MaxLength = 10
        Me.txtModifyGoodsCount.Name = "txtModifyGoodsCount"
        Me.txtModifyGoodsCount.Size = New System.Drawing.Size(144, 21)
        Me.txtModifyGoodsCount.TabIndex = 9
        Me.txtModifyGoodsCount.TabStop = False
        Me.txtModifyGoodsCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtReserveDate
        '
        Me.txtReserveDate.fnInputAutoComma = False
        Me.txtReserveDate.fnInputDecimalPoint = False
        Me.txtReserveDate.fnInputMinus = False
        Me.txtReserveDate.fnInputNumber = False
        Me.txtReserveDate.fnInputPlus = False
        Me.txtReserveDate.fnInputRequire = False
        Me.txtReserveDate.fnSetBackColorChange = True
        Me.txtReserveDate.fnSetEnterToTabTF = True
        Me.txtReserveDate.fnTextDefault = ""
        Me.txtReserveDate.ForeColor = System.Drawing.Color.Black
        Me.txtReserveDate.Location = New System.Drawing.Point(120, 80)
        Me.txtReserveDate.MaxLength = 20
        Me.txtReserveDate.Name = "txtReserveDate"
        Me.txtReserveDate.ReadOnly = True
        Me.txtReserveDate.Size = New System.Drawing.Size(112, 21)
        Me.txtReserveDate.TabIndex = 3
        Me.txtReserveDate.TabStop = False
        '
        'txtTargetName
        '
        Me.txtTargetName.fnInputAutoComma = False
        Me.txtTargetName.fnInputDecimalPoint = False
        Me.txtTargetName.fnInputMinus = False
        Me.txtTargetName.fnInputNumber = False
        Me.txtTargetName.fnInputPlus = False
        Me.txtTargetName.fnInputRequire = False
        Me.txtTargetName.fnSetBackColorChange = True
        Me.txtTargetName.fnSetEnterToTabTF = True
        Me.txtTargetName.fnTextDefault = ""
        Me.txtTargetName.ForeColor = System.Drawing.Color.Black
        Me.txtTargetName.Location = New System.Drawing.Point(120, 208)
        Me.txtTargetName.MaxLength = 20
        Me.txtTargetName.Name = "txtTargetName"
        Me.txtTargetName.Size = New System.Drawing.Size(176, 21)
        Me.txtTargetName.TabIndex = 15
        Me.txtTargetName.TabStop = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(24, 208)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 21)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "발주처"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(32, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 21)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "원래일자"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSchoolName
        '
        Me.txtSchoolName.fnInputAutoComma = False
        Me.txtSchoolName.fnInputDecimalPoint = False
        Me.txtSchoolName.fnInputMinus = False
        Me.txtSchoolName.fnInputNumber = False
        Me.txtSchoolName.fnInputPlus = False
        Me.txtSchoolName.fnInputRequire = False
        Me.txtSchoolName.fnSetBackColorChange = True
        Me.txtSchoolName.fnSetEnterToTabTF = True
        Me.txtSchoolName.fnTextDefault = ""
        Me.txtSchoolName.ForeColor = System.Drawing.Color.Black
        Me.txtSchoolName.Location = New System.Drawing.Point(120, 176)
        Me.txtSchoolName.MaxLength = 20
        Me.txtSchoolName.Name = "txtSchoolName"
        Me.txtSchoolName.Size = New System.Drawing.Size(176, 21)
        Me.txtSchoolName.TabIndex = 13
        Me.txtSchoolName.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(24, 176)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 21)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "학교"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(32, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 21)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "상품명"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDetailMemo
        '
        Me.txtDetailMemo.fnInputAutoComma = False
        Me.txtDetailMemo.fnInputDecimalPoint = False
        Me.txtDetailMemo.fnInputMinus = False
        Me.txtDetailMemo.fnInputNumber = False
        Me.txtDetailMemo.fnInputPlus = False
        Me.txtDetailMemo.fnInputRequire = False
        Me.txtDetailMemo.fnSetBackColorChange = True
        Me.txtDetailMemo.fnSetEnterToTabTF = True
        Me.txtDetailMemo.fnTextDefault = ""
        Me.txtDetailMemo.ForeColor = System.Drawing.Color.Black
        Me.txtDetailMemo.Location = New System.Drawing.Point(120, 144)
        Me.txtDetailMemo.MaxLength = 100
        Me.txtDetailMemo.Name = "txtDetailMemo"
        Me.txtDetailMemo.Size = New System.Drawing.Size(328, 21)
        Me.txtDetailMemo.TabIndex = 11
        Me.txtDetailMemo.TabStop = False
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(24, 144)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(88, 21)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = "비고"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtGoodsName
        '
        Me.txtGoodsName.fnInputAutoComma = False
        Me.txtGoodsName.fnInputDecimalPoint = False
        Me.txtGoodsName.fnInputMinus = False
        Me.txtGoodsName.fnInputNumber = False
        Me.txtGoodsName.fnInputPlus = False
        Me.txtGoodsName.fnInputRequire = False
        Me.txtGoodsName.fnSetBackColorChange = True
        Me.txtGoodsName.fnSetEnterToTabTF = True
        Me.txtGoodsName.fnTextDefault = ""
        Me.txtGoodsName.ForeColor = System.Drawing.Color.Black
        Me.txtGoodsName.Location = New System.Drawing.Point(120, 16)
        Me.txtGoodsName.MaxLength = 20
        Me.txtGoodsName.Name = "txtGoodsName"
        Me.txtGoodsName.ReadOnly = True
        Me.txtGoodsName.Size = New System.Drawing.Size(328, 21)
        Me.txtGoodsName.TabIndex = 1
        Me.txtGoodsName.TabStop = False
        Me.txtGoodsName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(32, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 21)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "원래수량"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtGoodsCount
        '
        Me.txtGoodsCount.fnInputAutoComma = True
        Me.txtGoodsCount.fnInputDecimalPoint = True
        Me.txtGoodsCount.fnInputMinus = True
        Me.txtGoodsCount.fnInputNumber = True
        Me.txtGoodsCount.fnInputPlus = False
        Me.txtGoodsCount.fnInputRequire = False
        Me.txtGoodsCount.fnSetBackColorChange = True
        Me.txtGoodsCount.fnSetEnterToTabTF = True
        Me.txtGoodsCount.fnTextDefault = ""
        Me.txtGoodsCount.ForeColor = System.Drawing.Color.Black
        Me.txtGoodsCount.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtGoodsCount.Location = New System.Drawing.Point(120, 112)
        Me.txtGoodsCount.MaxLength = 10
        Me.txtGoodsCount.Name = "txtGoodsCount"
        Me.txtGoodsCount.ReadOnly = True
        Me.txtGoodsCount.Size = New System.Drawing.Size(112, 21)
        Me.txtGoodsCount.TabIndex = 7
        Me.txtGoodsCount.TabStop = False
        Me.txtGoodsCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(24, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 21)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "발주마감:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrderDDay
        '
        Me.txtOrderDDay.fnInputAutoComma = False
        Me.txtOrderDDay.fnInputDecimalPoint = False
        Me.txtOrderDDay.fnInputMinus = False
        Me.txtOrderDDay.fnInputNumber = False
        Me.txtOrderDDay.fnInputPlus = False
        Me.txtOrderDDay.fnInputRequire = False
        Me.txtOrderDDay.fnSetBackColorChange = True
        Me.txtOrderDDay.fnSetEnterToTabTF = True
        Me.txtOrderDDay.fnTextDefault = ""
        Me.txtOrderDDay.ForeColor = System.Drawing.Color.Black
        Me.txtOrderDDay.Location = New System.Drawing.Point(120, 48)
        Me.txtOrderDDay.MaxLength = 20
        Me.txtOrderDDay.Name = "txtOrderDDay"
        Me.txtOrderDDay.ReadOnly = True
        Me.txtOrderDDay.Size = New System.Drawing.Size(328, 21)
        Me.txtOrderDDay.TabIndex = 1
        Me.txtOrderDDay.TabStop = False
        Me.txtOrderDDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmDoOutputCartModify
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(536, 352)
        Me.Controls.Add(Me.pnMain_Right)
        Me.Name = "frmDoOutputCartModify"
        Me.Text = "납품 변경 처리"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.pnMain_Right, 0)
        Me.pnMain_Right.ResumeLayout(False)
        Me.pnMain_Right.PerformLayout()
        Me.rdoRequestTF.ResumeLayout(False)
        Me.rdoDoc.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnMain_Right As Quariza.VistaFlatPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpModifyReserveDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtModifyGoodsCount As Quariza.VistaBox
    Friend WithEvents txtReserveDate As Quariza.VistaBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDetailMemo As Quariza.VistaBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtGoodsName As Quariza.VistaBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtGoodsCount As Quariza.VistaBox
    Friend WithEvents rdoDoc As System.Windows.Forms.Panel
    Friend WithEvents rdoDoc_False As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDoc_True As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents rdoRequestTF As System.Windows.Forms.Panel
    Friend WithEvents rdoRequestTF_FALSE As System.Windows.Forms.RadioButton
    Friend WithEvents rdoRequestTF_TRUE As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtTargetName As Quariza.VistaBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSchoolName As Quariza.VistaBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtOrderDDay As Quariza.VistaBox
End Class
