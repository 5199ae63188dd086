<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArticleView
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmArticleView))
        Me.pnlArticleInfo = New Quariza.VistaFlatPanel()
        Me.btnPolice = New Quariza.PriviNixButtonTop()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtRegDate = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtReadCount = New System.Windows.Forms.Label()
        Me.pnlComment = New System.Windows.Forms.Panel()
        Me.lvComment = New Quariza.VistaList()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ClDottedLine2 = New Quariza.clDottedLine()
        Me.btnCommentAdd = New Quariza.PriviNixButtonTop()
        Me.txtCommentContents = New Quariza.VistaBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAuthorName = New System.Windows.Forms.Label()
        Me.txtArticleContents = New Quariza.VistaBox()
        Me.ClDottedLine1 = New Quariza.clDottedLine()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtArticleTitle = New System.Windows.Forms.Label()
        Me.btnArticleModify = New Quariza.PriviNixButtonTop()
        Me.btnArticleRemove = New Quariza.PriviNixButtonTop()
        Me.pnlArticleInfo.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlComment.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(600, 648)
        '
        'btnOK
        '
        Me.btnOK.Enabled = False
        Me.btnOK.Location = New System.Drawing.Point(504, 648)
        Me.btnOK.Visible = False
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'pnlArticleInfo
        '
        Me.pnlArticleInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.pnlArticleInfo.Controls.Add(Me.btnPolice)
        Me.pnlArticleInfo.Controls.Add(Me.Panel2)
        Me.pnlArticleInfo.Controls.Add(Me.pnlComment)
        Me.pnlArticleInfo.Controls.Add(Me.txtAuthorName)
        Me.pnlArticleInfo.Controls.Add(Me.txtArticleContents)
        Me.pnlArticleInfo.Controls.Add(Me.ClDottedLine1)
        Me.pnlArticleInfo.Controls.Add(Me.Label2)
        Me.pnlArticleInfo.Controls.Add(Me.txtArticleTitle)
        Me.pnlArticleInfo.fnColorType = Quariza.VistaFlatPanel.ColorType.LightBlue
        Me.pnlArticleInfo.fnSetText = ""
        Me.pnlArticleInfo.fnTitleVisibleTF = False
        Me.pnlArticleInfo.Location = New System.Drawing.Point(8, 8)
        Me.pnlArticleInfo.Name = "pnlArticleInfo"
        Me.pnlArticleInfo.Size = New System.Drawing.Size(680, 632)
        Me.pnlArticleInfo.TabIndex = 7
        '
        'btnPolice
        '
        Me.btnPolice.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnPolice.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnPolice.fnSoftButton = False
        Me.btnPolice.Image = CType(resources.GetObject("btnPolice.Image"), System.Drawing.Image)
        Me.btnPolice.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPolice.Location = New System.Drawing.Point(600, 14)
        Me.btnPolice.Name = "btnPolice"
        Me.btnPolice.SetImageXGap = 0
        Me.btnPolice.SetImageYGap = 0
        Me.btnPolice.SetXGap = 0
        Me.btnPolice.SetYGap = 0
        Me.btnPolice.Size = New System.Drawing.Size(64, 24)
        Me.btnPolice.TabIndex = 22
        Me.btnPolice.Text = "신고"
        Me.btnPolice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPolice.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtRegDate)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.txtReadCount)
        Me.Panel2.Location = New System.Drawing.Point(400, 52)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(264, 12)
        Me.Panel2.TabIndex = 16
        '
        'txtRegDate
        '
        Me.txtRegDate.AutoSize = True
        Me.txtRegDate.BackColor = System.Drawing.Color.Transparent
        Me.txtRegDate.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtRegDate.Location = New System.Drawing.Point(137, 0)
        Me.txtRegDate.Name = "txtRegDate"
        Me.txtRegDate.Size = New System.Drawing.Size(53, 12)
        Me.txtRegDate.TabIndex = 24
        Me.txtRegDate.Text = "작성일자"
        Me.txtRegDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label10.ForeColor = System.Drawing.Color.Silver
        Me.Label10.Location = New System.Drawing.Point(190, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Padding = New System.Windows.Forms.Padding(16, 0, 16, 0)
        Me.Label10.Size = New System.Drawing.Size(43, 12)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "|"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReadCount
        '
        Me.txtReadCount.AutoSize = True
        Me.txtReadCount.BackColor = System.Drawing.Color.Transparent
        Me.txtReadCount.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtReadCount.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtReadCount.Location = New System.Drawing.Point(233, 0)
        Me.txtReadCount.Name = "txtReadCount"
        Me.txtReadCount.Size = New System.Drawing.Size(31, 12)
        Me.txtReadCount.TabIndex = 19
        Me.txtReadCount.Text = "조회"
        Me.txtReadCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlComment
        '
        Me.pnlComment.Controls.Add(Me.lvComment)
        Me.pnlComment.Controls.Add(Me.ClDottedLine2)
        Me.pnlComment.Controls.Add(Me.btnCommentAdd)
        Me.pnlComment.Controls.Add(Me.txtCommentContents)
        Me.pnlComment.Controls.Add(Me.Label3)
        Me.pnlComment.Location = New System.Drawing.Point(8, 352)
        Me.pnlComment.Name = "pnlComment"
        Me.pnlComment.Size = New System.Drawing.Size(664, 272)
        Me.pnlComment.TabIndex = 14
        '
        'lvComment
        '
        Me.lvComment.AllowColumnReorder = True
        Me.lvComment.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvComment.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader9})
        Me.lvComment.fnAutoSizeColumn = False
        Me.lvComment.fnAutoSort = True
        Me.lvComment.fnAutoSortEndUpdate = True
        Me.lvComment.fnCurrentIndex = -1
        Me.lvComment.fnCurrentListItemKey = ""
        Me.lvComment.fnSelectedIndex = -1
        Me.lvComment.fnSetColumnSizeSaveTF = True
        Me.lvComment.fnUseFilterTF = False
        Me.lvComment.fnUseFinderTF = False
        Me.lvComment.fnUseHideTF = False
        Me.lvComment.FullRowSelect = True
        Me.lvComment.GridLines = True
        Me.lvComment.HideSelection = False
        Me.lvComment.Location = New System.Drawing.Point(8, 112)
        Me.lvComment.Name = "lvComment"
        Me.lvComment.Size = New System.Drawing.Size(648, 152)
        Me.lvComment.TabIndex = 21
        Me.lvComment.UseCompatibleStateImageBehavior = False
        Me.lvComment.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "작성자"
        Me.ColumnHeader3.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "댓글"
        Me.ColumnHeader4.Width = 400
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "일시"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader9.Width = 100
        '
        'ClDottedLine2
        '
        Me.ClDottedLine2.BackColor = System.Drawing.Color.Transparent
        Me.ClDottedLine2.BackgroundImage = CType(resources.GetObject("ClDottedLine2.BackgroundImage"), System.Drawing.Image)
        Me.ClDottedLine2.Location = New System.Drawing.Point(0, 96)
        Me.ClDottedLine2.Name = "ClDottedLine2"
        Me.ClDottedLine2.Size = New System.Drawing.Size(656, 9)
        Me.ClDottedLine2.TabIndex = 20
        Me.ClDottedLine2.TabStop = False
        '
        'btnCommentAdd
        '
        Me.btnCommentAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnCommentAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCommentAdd.fnSoftButton = False
        Me.btnCommentAdd.Image = CType(resources.GetObject("btnCommentAdd.Image"), System.Drawing.Image)
        Me.btnCommentAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCommentAdd.Location = New System.Drawing.Point(584, 32)
        Me.btnCommentAdd.Name = "btnCommentAdd"
        Me.btnCommentAdd.SetImageXGap = 0
        Me.btnCommentAdd.SetImageYGap = 0
        Me.btnCommentAdd.SetXGap = 0
        Me.btnCommentAdd.SetYGap = 0
        Me.btnCommentAdd.Size = New System.Drawing.Size(72, 56)
        Me.btnCommentAdd.TabIndex = 19
        Me.btnCommentAdd.Text = "등록"
        Me.btnCommentAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCommentAdd.UseVisualStyleBackColor = False
        '
        'txtCommentContents
        '
        Me.txtCommentContents.AcceptsReturn = True
        Me.txtCommentContents.fnInputAutoComma = False
        Me.txtCommentContents.fnInputDecimalPoint = False
        Me.txtCommentContents.fnInputMinus = False
        Me.txtCommentContents.fnInputNumber = False
        Me.txtCommentContents.fnInputPlus = False
        Me.txtCommentContents.fnInputRequire = False
        Me.txtCommentContents.fnSetBackColorChange = True
        Me.txtCommentContents.fnSetEnterToTabTF = False
        Me.txtCommentContents.fnTextDefault = ""
        Me.txtCommentContents.Location = New System.Drawing.Point(8, 32)
        Me.txtCommentContents.MaxLength = 1000
        Me.txtCommentContents.Multiline = True
        Me.txtCommentContents.Name = "txtCommentContents"
        Me.txtCommentContents.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCommentContents.Size = New System.Drawing.Size(568, 56)
        Me.txtCommentContents.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 21)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "댓글 작성"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAuthorName
        '
        Me.txtAuthorName.BackColor = System.Drawing.Color.Transparent
        Me.txtAuthorName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtAuthorName.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtAuthorName.ForeColor = System.Drawing.Color.DodgerBlue
        Me.txtAuthorName.Location = New System.Drawing.Point(80, 48)
        Me.txtAuthorName.Name = "txtAuthorName"
        Me.txtAuthorName.Size = New System.Drawing.Size(280, 21)
        Me.txtAuthorName.TabIndex = 12
        Me.txtAuthorName.Text = "작성자"
        Me.txtAuthorName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtArticleContents
        '
        Me.txtArticleContents.AcceptsReturn = True
        Me.txtArticleContents.BackColor = System.Drawing.Color.White
        Me.txtArticleContents.fnInputAutoComma = False
        Me.txtArticleContents.fnInputDecimalPoint = False
        Me.txtArticleContents.fnInputMinus = False
        Me.txtArticleContents.fnInputNumber = False
        Me.txtArticleContents.fnInputPlus = False
        Me.txtArticleContents.fnInputRequire = False
        Me.txtArticleContents.fnSetBackColorChange = True
        Me.txtArticleContents.fnSetEnterToTabTF = False
        Me.txtArticleContents.fnTextDefault = ""
        Me.txtArticleContents.ForeColor = System.Drawing.Color.Black
        Me.txtArticleContents.Location = New System.Drawing.Point(16, 104)
        Me.txtArticleContents.MaxLength = 1000
        Me.txtArticleContents.Multiline = True
        Me.txtArticleContents.Name = "txtArticleContents"
        Me.txtArticleContents.ReadOnly = True
        Me.txtArticleContents.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtArticleContents.Size = New System.Drawing.Size(648, 240)
        Me.txtArticleContents.TabIndex = 7
        '
        'ClDottedLine1
        '
        Me.ClDottedLine1.BackColor = System.Drawing.Color.Transparent
        Me.ClDottedLine1.BackgroundImage = CType(resources.GetObject("ClDottedLine1.BackgroundImage"), System.Drawing.Image)
        Me.ClDottedLine1.Location = New System.Drawing.Point(16, 80)
        Me.ClDottedLine1.Name = "ClDottedLine1"
        Me.ClDottedLine1.Size = New System.Drawing.Size(648, 9)
        Me.ClDottedLine1.TabIndex = 6
        Me.ClDottedLine1.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 21)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "작성자"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtArticleTitle
        '
        Me.txtArticleTitle.BackColor = System.Drawing.Color.Transparent
        Me.txtArticleTitle.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtArticleTitle.Location = New System.Drawing.Point(16, 16)
        Me.txtArticleTitle.Name = "txtArticleTitle"
        Me.txtArticleTitle.Size = New System.Drawing.Size(592, 21)
        Me.txtArticleTitle.TabIndex = 10
        Me.txtArticleTitle.Text = "제목"
        Me.txtArticleTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnArticleModify
        '
        Me.btnArticleModify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnArticleModify.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnArticleModify.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnArticleModify.fnSoftButton = True
        Me.btnArticleModify.Image = CType(resources.GetObject("btnArticleModify.Image"), System.Drawing.Image)
        Me.btnArticleModify.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnArticleModify.Location = New System.Drawing.Point(8, 648)
        Me.btnArticleModify.Name = "btnArticleModify"
        Me.btnArticleModify.SetImageXGap = 0
        Me.btnArticleModify.SetImageYGap = 0
        Me.btnArticleModify.SetXGap = 0
        Me.btnArticleModify.SetYGap = 0
        Me.btnArticleModify.Size = New System.Drawing.Size(88, 24)
        Me.btnArticleModify.TabIndex = 20
        Me.btnArticleModify.Text = "수정"
        Me.btnArticleModify.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnArticleModify.UseVisualStyleBackColor = False
        '
        'btnArticleRemove
        '
        Me.btnArticleRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnArticleRemove.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnArticleRemove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnArticleRemove.fnSoftButton = True
        Me.btnArticleRemove.Image = CType(resources.GetObject("btnArticleRemove.Image"), System.Drawing.Image)
        Me.btnArticleRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnArticleRemove.Location = New System.Drawing.Point(104, 648)
        Me.btnArticleRemove.Name = "btnArticleRemove"
        Me.btnArticleRemove.SetImageXGap = 0
        Me.btnArticleRemove.SetImageYGap = 0
        Me.btnArticleRemove.SetXGap = 0
        Me.btnArticleRemove.SetYGap = 0
        Me.btnArticleRemove.Size = New System.Drawing.Size(88, 24)
        Me.btnArticleRemove.TabIndex = 21
        Me.btnArticleRemove.Text = "삭제"
        Me.btnArticleRemove.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnArticleRemove.UseVisualStyleBackColor = False
        '
        'frmArticleView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(696, 680)
        Me.Controls.Add(Me.btnArticleRemove)
        Me.Controls.Add(Me.btnArticleModify)
        Me.Controls.Add(Me.pnlArticleInfo)
        Me.Name = "frmArticleView"
        Me.Text = "글 확인"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.pnlArticleInfo, 0)
        Me.Controls.SetChildIndex(Me.btnArticleModify, 0)
        Me.Controls.SetChildIndex(Me.btnArticleRemove, 0)
        Me.pnlArticleInfo.ResumeLayout(False)
        Me.pnlArticleInfo.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlComment.ResumeLayout(False)
        Me.pnlComment.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlArticleInfo As Quariza.VistaFlatPanel
    Friend WithEvents txtArticleContents As Quariza.VistaBox
    Friend WithEvents ClDottedLine1 As Quariza.clDottedLine
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtArticleTitle As System.Windows.Forms.Label
    Friend WithEvents pnlComment As System.Windows.Forms.Panel
    Friend WithEvents txtCommentContents As Quariza.VistaBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAuthorName As System.Windows.Forms.Label
    Friend WithEvents ClDottedLine2 As Quariza.clDottedLine
    Friend WithEvents btnCommentAdd As Quariza.PriviNixButtonTop
    Friend WithEvents lvComment As Quariza.VistaList
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtRegDate As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtReadCount As System.Windows.Forms.Label
    Friend WithEvents btnArticleModify As Quariza.PriviNixButtonTop
    Friend WithEvents btnArticleRemove As Quariza.PriviNixButtonTop
    Friend WithEvents btnPolice As Quariza.PriviNixButtonTop
End Class
