<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSysConfig
    Inherits frm1ShowDialogParent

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
    '코드 편집기는 사용하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSysConfig))
        Me.VistaFlatPanel1 = New Quariza.VistaFlatPanel()
        Me.rdoEstimateDiv = New System.Windows.Forms.Panel()
        Me.rdoEstimateDiv_B = New System.Windows.Forms.RadioButton()
        Me.rdoEstimateDiv_A = New System.Windows.Forms.RadioButton()
        Me.btnInitListSize = New Quariza.PriviNixButtonTop()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboStratMenu = New Quariza.VistaCombo()
        Me.cboListHeight = New Quariza.VistaCombo()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.chkAutoStart = New System.Windows.Forms.CheckBox()
        Me.VistaFlatPanel1.SuspendLayout()
        Me.rdoEstimateDiv.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(425, 295)
        Me.btnCancel.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(329, 295)
        Me.btnOK.TabIndex = 1
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'VistaFlatPanel1
        '
        Me.VistaFlatPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.VistaFlatPanel1.Controls.Add(Me.rdoEstimateDiv)
        Me.VistaFlatPanel1.Controls.Add(Me.btnInitListSize)
        Me.VistaFlatPanel1.Controls.Add(Me.Label3)
        Me.VistaFlatPanel1.Controls.Add(Me.cboStratMenu)
        Me.VistaFlatPanel1.Controls.Add(Me.cboListHeight)
        Me.VistaFlatPanel1.Controls.Add(Me.Label2)
        Me.VistaFlatPanel1.Controls.Add(Me.Label1)
        Me.VistaFlatPanel1.Controls.Add(Me.Label8)
        Me.VistaFlatPanel1.Controls.Add(Me.Label33)
        Me.VistaFlatPanel1.Controls.Add(Me.chkAutoStart)
        Me.VistaFlatPanel1.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.VistaFlatPanel1.fnSetText = "두탑Order 환경설정"
        Me.VistaFlatPanel1.fnTitleVisibleTF = True
        Me.VistaFlatPanel1.Location = New System.Drawing.Point(8, 8)
        Me.VistaFlatPanel1.Name = "VistaFlatPanel1"
        Me.VistaFlatPanel1.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.VistaFlatPanel1.Size = New System.Drawing.Size(504, 280)
        Me.VistaFlatPanel1.TabIndex = 0
        '
        'rdoEstimateDiv
        '
        Me.rdoEstimateDiv.BackColor = System.Drawing.Color.Transparent
        Me.rdoEstimateDiv.Controls.Add(Me.rdoEstimateDiv_B)
        Me.rdoEstimateDiv.Controls.Add(Me.rdoEstimateDiv_A)
        Me.rdoEstimateDiv.Location = New System.Drawing.Point(168, 208)
        Me.rdoEstimateDiv.Name = "rdoEstimateDiv"
        Me.rdoEstimateDiv.Size = New System.Drawing.Size(184, 24)
        Me.rdoEstimateDiv.TabIndex = 467
        '
        'rdoEstimateDiv_B
        '
        Me.rdoEstimateDiv_B.ForeColor = System.Drawing.Color.Black
        Me.rdoEstimateDiv_B.Location = New System.Drawing.Point(72, 0)
        Me.rdoEstimateDiv_B.Name = "rdoEstimateDiv_B"
        Me.rdoEstimateDiv_B.Size = New System.Drawing.Size(72, 24)
        Me.rdoEstimateDiv_B.TabIndex = 1
        Me.rdoEstimateDiv_B.Text = "리스트형"
        Me.rdoEstimateDiv_B.UseVisualStyleBackColor = True
        '
        'rdoEstimateDiv_A
        '
        Me.rdoEstimateDiv_A.Checked = True
        Me.rdoEstimateDiv_A.ForeColor = System.Drawing.Color.Black
        Me.rdoEstimateDiv_A.Location = New System.Drawing.Point(0, 0)
        Me.rdoEstimateDiv_A.Name = "rdoEstimateDiv_A"
        Me.rdoEstimateDiv_A.Size = New System.Drawing.Size(72, 24)
        Me.rdoEstimateDiv_A.TabIndex = 0
        Me.rdoEstimateDiv_A.TabStop = True
        Me.rdoEstimateDiv_A.Text = "전표형"
        Me.rdoEstimateDiv_A.UseVisualStyleBackColor = True
        '
        'btnInitListSize
        '
        Me.btnInitListSize.fnSoftButton = False
        Me.btnInitListSize.Location = New System.Drawing.Point(168, 135)
        Me.btnInitListSize.Name = "btnInitListSize"
        Me.btnInitListSize.SetImageXGap = 0
        Me.btnInitListSize.SetImageYGap = 0
        Me.btnInitListSize.SetXGap = 0
        Me.btnInitListSize.SetYGap = 0
        Me.btnInitListSize.Size = New System.Drawing.Size(152, 23)
        Me.btnInitListSize.TabIndex = 5
        Me.btnInitListSize.Text = "항목 순서, 사이즈 초기화"
        Me.btnInitListSize.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(80, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 21)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "리스트 길이"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboStratMenu
        '
        Me.cboStratMenu.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboStratMenu.DropDownHeight = 320
        Me.cboStratMenu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStratMenu.FormattingEnabled = True
        Me.cboStratMenu.IntegralHeight = False
        Me.cboStratMenu.ItemHeight = 15
        Me.cboStratMenu.Location = New System.Drawing.Point(168, 176)
        Me.cboStratMenu.Name = "cboStratMenu"
        Me.cboStratMenu.Size = New System.Drawing.Size(152, 21)
        Me.cboStratMenu.TabIndex = 4
        '
        'cboListHeight
        '
        Me.cboListHeight.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboListHeight.DropDownHeight = 320
        Me.cboListHeight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboListHeight.FormattingEnabled = True
        Me.cboListHeight.IntegralHeight = False
        Me.cboListHeight.ItemHeight = 15
        Me.cboListHeight.Location = New System.Drawing.Point(168, 105)
        Me.cboListHeight.Name = "cboListHeight"
        Me.cboListHeight.Size = New System.Drawing.Size(152, 21)
        Me.cboListHeight.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(56, 208)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "발주 프로그램"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(56, 176)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 23)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "시작시 실행화면"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(80, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 23)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "리스트 간격"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(80, 72)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(80, 21)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "시작 옵션"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkAutoStart
        '
        Me.chkAutoStart.BackColor = System.Drawing.Color.Transparent
        Me.chkAutoStart.Location = New System.Drawing.Point(168, 70)
        Me.chkAutoStart.Name = "chkAutoStart"
        Me.chkAutoStart.Size = New System.Drawing.Size(208, 24)
        Me.chkAutoStart.TabIndex = 1
        Me.chkAutoStart.Text = "윈도우 시작시 자동 시작"
        Me.chkAutoStart.UseVisualStyleBackColor = False
        '
        'frmSysConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(521, 325)
        Me.Controls.Add(Me.VistaFlatPanel1)
        Me.Name = "frmSysConfig"
        Me.Text = "환경설정"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.VistaFlatPanel1, 0)
        Me.VistaFlatPanel1.ResumeLayout(False)
        Me.rdoEstimateDiv.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VistaFlatPanel1 As Quariza.VistaFlatPanel
    Friend WithEvents chkAutoStart As System.Windows.Forms.CheckBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cboListHeight As Quariza.VistaCombo
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnInitListSize As Quariza.PriviNixButtonTop
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboStratMenu As Quariza.VistaCombo
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rdoEstimateDiv As System.Windows.Forms.Panel
    Friend WithEvents rdoEstimateDiv_B As System.Windows.Forms.RadioButton
    Friend WithEvents rdoEstimateDiv_A As System.Windows.Forms.RadioButton
End Class
