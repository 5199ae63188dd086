<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEstimateRegTitle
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
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEstimateRegTitle))
        Me.pnMain_Right = New Quariza.VistaFlatPanel()
        Me.txtOrderTitle = New Quariza.VistaBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnMain_Right.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(456, 208)
        Me.btnCancel.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(360, 208)
        Me.btnOK.TabIndex = 2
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
        Me.pnMain_Right.Controls.Add(Me.txtOrderTitle)
        Me.pnMain_Right.Controls.Add(Me.Label20)
        Me.pnMain_Right.fnColorType = Quariza.VistaFlatPanel.ColorType.SkyBlue
        Me.pnMain_Right.fnSetText = ""
        Me.pnMain_Right.fnTitleVisibleTF = False
        Me.pnMain_Right.Location = New System.Drawing.Point(8, 48)
        Me.pnMain_Right.Name = "pnMain_Right"
        Me.pnMain_Right.Size = New System.Drawing.Size(536, 152)
        Me.pnMain_Right.TabIndex = 1
        '
        'txtOrderTitle
        '
        Me.txtOrderTitle.fnAutoTrimTF = True
        Me.txtOrderTitle.fnInputAutoComma = False
        Me.txtOrderTitle.fnInputDecimalPoint = False
        Me.txtOrderTitle.fnInputMinus = False
        Me.txtOrderTitle.fnInputNumber = False
        Me.txtOrderTitle.fnInputPlus = False
        Me.txtOrderTitle.fnInputRequire = False
        Me.txtOrderTitle.fnSetBackColorChange = True
        Me.txtOrderTitle.fnSetEnterToTabTF = True
        Me.txtOrderTitle.fnTextDefault = ""
        Me.txtOrderTitle.ForeColor = System.Drawing.Color.Black
        Me.txtOrderTitle.Location = New System.Drawing.Point(136, 64)
        Me.txtOrderTitle.MaxLength = 100
        Me.txtOrderTitle.Name = "txtOrderTitle"
        Me.txtOrderTitle.Size = New System.Drawing.Size(320, 21)
        Me.txtOrderTitle.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(48, 64)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 21)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "발주제목"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlSearch
        '
        Me.pnlSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlSearch.BackgroundImage = CType(resources.GetObject("pnlSearch.BackgroundImage"), System.Drawing.Image)
        Me.pnlSearch.Controls.Add(Me.lblTitle)
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearch.Location = New System.Drawing.Point(0, 0)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(552, 40)
        Me.pnlSearch.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(8, 10)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(384, 21)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "제목을 입력하세요."
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmEstimateRegTitle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(552, 240)
        Me.Controls.Add(Me.pnMain_Right)
        Me.Controls.Add(Me.pnlSearch)
        Me.Name = "frmEstimateRegTitle"
        Me.Text = "발주 등록"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.pnlSearch, 0)
        Me.Controls.SetChildIndex(Me.pnMain_Right, 0)
        Me.pnMain_Right.ResumeLayout(False)
        Me.pnMain_Right.PerformLayout()
        Me.pnlSearch.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnMain_Right As Quariza.VistaFlatPanel
    Public WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtOrderTitle As Quariza.VistaBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
End Class
