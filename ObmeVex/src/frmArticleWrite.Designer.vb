<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArticleWrite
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmArticleWrite))
        Me.pnlArticleInfo = New Quariza.VistaFlatPanel()
        Me.chkCommentTF = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtArticleContents = New Quariza.VistaBox()
        Me.ClDottedLine1 = New Quariza.clDottedLine()
        Me.chkAuthorHideTF = New System.Windows.Forms.CheckBox()
        Me.txtAuthorName = New Quariza.VistaBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboBoardCode = New Quariza.VistaCombo()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtArticleTitle = New Quariza.VistaBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.pnlArticleInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(600, 440)
        Me.btnCancel.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(504, 440)
        Me.btnOK.TabIndex = 1
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'pnlArticleInfo
        '
        Me.pnlArticleInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.pnlArticleInfo.Controls.Add(Me.chkCommentTF)
        Me.pnlArticleInfo.Controls.Add(Me.Label3)
        Me.pnlArticleInfo.Controls.Add(Me.txtArticleContents)
        Me.pnlArticleInfo.Controls.Add(Me.ClDottedLine1)
        Me.pnlArticleInfo.Controls.Add(Me.chkAuthorHideTF)
        Me.pnlArticleInfo.Controls.Add(Me.txtAuthorName)
        Me.pnlArticleInfo.Controls.Add(Me.Label2)
        Me.pnlArticleInfo.Controls.Add(Me.cboBoardCode)
        Me.pnlArticleInfo.Controls.Add(Me.Label1)
        Me.pnlArticleInfo.Controls.Add(Me.txtArticleTitle)
        Me.pnlArticleInfo.Controls.Add(Me.Label30)
        Me.pnlArticleInfo.fnColorType = Quariza.VistaFlatPanel.ColorType.标车13
        Me.pnlArticleInfo.fnSetText = ""
        Me.pnlArticleInfo.fnTitleVisibleTF = False
        Me.pnlArticleInfo.Location = New System.Drawing.Point(8, 8)
        Me.pnlArticleInfo.Name = "pnlArticleInfo"
        Me.pnlArticleInfo.Size = New System.Drawing.Size(680, 424)
        Me.pnlArticleInfo.TabIndex = 0
        '
        'chkCommentTF
        '
        Me.chkCommentTF.BackColor = System.Drawing.Color.Transparent
        Me.chkCommentTF.Checked = True
        Me.chkCommentTF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCommentTF.Location = New System.Drawing.Point(120, 112)
        Me.chkCommentTF.Name = "chkCommentTF"
        Me.chkCommentTF.Size = New System.Drawing.Size(160, 21)
        Me.chkCommentTF.TabIndex = 5
        Me.chkCommentTF.Text = "댓글 허용"
        Me.chkCommentTF.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(16, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 21)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "댓글"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtArticleContents
        '
        Me.txtArticleContents.AcceptsReturn = True
        Me.txtArticleContents.fnInputAutoComma = False
        Me.txtArticleContents.fnInputDecimalPoint = False
        Me.txtArticleContents.fnInputMinus = False
        Me.txtArticleContents.fnInputNumber = False
        Me.txtArticleContents.fnInputPlus = False
        Me.txtArticleContents.fnInputRequire = False
        Me.txtArticleContents.fnSetBackColorChange = True
        Me.txtArticleContents.fnSetEnterToTabTF = False
        Me.txtArticleContents.fnTextDefault = ""
        Me.txtArticleContents.Location = New System.Drawing.Point(16, 168)
        Me.txtArticleContents.MaxLength = 1000
        Me.txtArticleContents.Multiline = True
        Me.txtArticleContents.Name = "txtArticleContents"
        Me.txtArticleContents.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtArticleContents.Size = New System.Drawing.Size(648, 240)
        Me.txtArticleContents.TabIndex = 7
        '
        'ClDottedLine1
        '
        Me.ClDottedLine1.BackColor = System.Drawing.Color.Transparent
        Me.ClDottedLine1.BackgroundImage = CType(resources.GetObject("ClDottedLine1.BackgroundImage"), System.Drawing.Image)
        Me.ClDottedLine1.Location = New System.Drawing.Point(16, 144)
        Me.ClDottedLine1.Name = "ClDottedLine1"
        Me.ClDottedLine1.Size = New System.Drawing.Size(648, 9)
        Me.ClDottedLine1.TabIndex = 6
        Me.ClDottedLine1.TabStop = False
        '
        'chkAuthorHideTF
        '
        Me.chkAuthorHideTF.BackColor = System.Drawing.Color.Transparent
        Me.chkAuthorHideTF.Location = New System.Drawing.Point(280, 80)
        Me.chkAuthorHideTF.Name = "chkAuthorHideTF"
        Me.chkAuthorHideTF.Size = New System.Drawing.Size(160, 21)
        Me.chkAuthorHideTF.TabIndex = 3
        Me.chkAuthorHideTF.Text = "작성자 비공개"
        Me.chkAuthorHideTF.UseVisualStyleBackColor = False
        '
        'txtAuthorName
        '
        Me.txtAuthorName.fnInputAutoComma = False
        Me.txtAuthorName.fnInputDecimalPoint = False
        Me.txtAuthorName.fnInputMinus = False
        Me.txtAuthorName.fnInputNumber = False
        Me.txtAuthorName.fnInputPlus = False
        Me.txtAuthorName.fnInputRequire = False
        Me.txtAuthorName.fnSetBackColorChange = True
        Me.txtAuthorName.fnSetEnterToTabTF = False
        Me.txtAuthorName.fnTextDefault = ""
        Me.txtAuthorName.ForeColor = System.Drawing.Color.Black
        Me.txtAuthorName.Location = New System.Drawing.Point(120, 80)
        Me.txtAuthorName.MaxLength = 20
        Me.txtAuthorName.Name = "txtAuthorName"
        Me.txtAuthorName.ReadOnly = True
        Me.txtAuthorName.Size = New System.Drawing.Size(152, 21)
        Me.txtAuthorName.TabIndex = 2
        Me.txtAuthorName.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(16, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 21)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "작성자"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboBoardCode
        '
        Me.cboBoardCode.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboBoardCode.DropDownHeight = 320
        Me.cboBoardCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBoardCode.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboBoardCode.FormattingEnabled = True
        Me.cboBoardCode.IntegralHeight = False
        Me.cboBoardCode.ItemHeight = 15
        Me.cboBoardCode.Location = New System.Drawing.Point(120, 16)
        Me.cboBoardCode.Name = "cboBoardCode"
        Me.cboBoardCode.Size = New System.Drawing.Size(152, 21)
        Me.cboBoardCode.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(16, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 21)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "제목"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtArticleTitle
        '
        Me.txtArticleTitle.fnInputAutoComma = False
        Me.txtArticleTitle.fnInputDecimalPoint = False
        Me.txtArticleTitle.fnInputMinus = False
        Me.txtArticleTitle.fnInputNumber = False
        Me.txtArticleTitle.fnInputPlus = False
        Me.txtArticleTitle.fnInputRequire = False
        Me.txtArticleTitle.fnSetBackColorChange = True
        Me.txtArticleTitle.fnSetEnterToTabTF = True
        Me.txtArticleTitle.fnTextDefault = ""
        Me.txtArticleTitle.Location = New System.Drawing.Point(120, 48)
        Me.txtArticleTitle.MaxLength = 100
        Me.txtArticleTitle.Name = "txtArticleTitle"
        Me.txtArticleTitle.Size = New System.Drawing.Size(544, 21)
        Me.txtArticleTitle.TabIndex = 0
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(16, 16)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(96, 21)
        Me.Label30.TabIndex = 8
        Me.Label30.Text = "카테고리"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmArticleWrite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(696, 472)
        Me.Controls.Add(Me.pnlArticleInfo)
        Me.Name = "frmArticleWrite"
        Me.Text = "글 쓰기"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.pnlArticleInfo, 0)
        Me.pnlArticleInfo.ResumeLayout(False)
        Me.pnlArticleInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlArticleInfo As Quariza.VistaFlatPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtArticleTitle As Quariza.VistaBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtAuthorName As Quariza.VistaBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboBoardCode As Quariza.VistaCombo
    Friend WithEvents chkCommentTF As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtArticleContents As Quariza.VistaBox
    Friend WithEvents ClDottedLine1 As Quariza.clDottedLine
    Friend WithEvents chkAuthorHideTF As System.Windows.Forms.CheckBox
End Class
