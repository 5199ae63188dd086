<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmNoteMsgList
    Inherits Quariza.frm0ParentsShowDialog

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNoteMsgList))
        Me.pnlArticleInfo = New Quariza.VistaFlatPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtNewMsgCnt = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAllMsgCnt = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnShowAll = New Quariza.PriviNixButtonTop()
        Me.btnNoteMsgRemove = New Quariza.PriviNixButtonTop()
        Me.btnNoteMsgKeep = New Quariza.PriviNixButtonTop()
        Me.btnNew = New Quariza.PriviNixButtonTop()
        Me.btnNoteMsgView = New Quariza.PriviNixButtonTop()
        Me.lvMsgDiv = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.imgConfigType = New System.Windows.Forms.ImageList(Me.components)
        Me.lvMsg = New Quariza.VistaList()
        Me.chCompanyTitle = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chSendName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chMsg = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chSendDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chRead = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnMsgDeny = New Quariza.PriviNixButtonTop()
        Me.btnNodify = New Quariza.PriviNixButtonTop()
        Me.pnlArticleInfo.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Enabled = False
        Me.btnOk.Location = New System.Drawing.Point(664, 504)
        Me.btnOk.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(760, 504)
        '
        'pnlArticleInfo
        '
        Me.pnlArticleInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlArticleInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.pnlArticleInfo.Controls.Add(Me.Panel1)
        Me.pnlArticleInfo.Controls.Add(Me.btnShowAll)
        Me.pnlArticleInfo.Controls.Add(Me.btnNoteMsgRemove)
        Me.pnlArticleInfo.Controls.Add(Me.btnNoteMsgKeep)
        Me.pnlArticleInfo.Controls.Add(Me.btnNew)
        Me.pnlArticleInfo.Controls.Add(Me.btnNoteMsgView)
        Me.pnlArticleInfo.fnColorType = Quariza.VistaFlatPanel.ColorType.Ctype02
        Me.pnlArticleInfo.fnSetText = ""
        Me.pnlArticleInfo.fnTitleVisibleTF = False
        Me.pnlArticleInfo.Location = New System.Drawing.Point(184, 8)
        Me.pnlArticleInfo.Name = "pnlArticleInfo"
        Me.pnlArticleInfo.Size = New System.Drawing.Size(664, 56)
        Me.pnlArticleInfo.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.txtNewMsgCnt)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtAllMsgCnt)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(440, 22)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(208, 12)
        Me.Panel1.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label9.Location = New System.Drawing.Point(17, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "새 쪽지"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNewMsgCnt
        '
        Me.txtNewMsgCnt.AutoSize = True
        Me.txtNewMsgCnt.BackColor = System.Drawing.Color.Transparent
        Me.txtNewMsgCnt.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtNewMsgCnt.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtNewMsgCnt.ForeColor = System.Drawing.Color.OrangeRed
        Me.txtNewMsgCnt.Location = New System.Drawing.Point(70, 0)
        Me.txtNewMsgCnt.Name = "txtNewMsgCnt"
        Me.txtNewMsgCnt.Size = New System.Drawing.Size(12, 12)
        Me.txtNewMsgCnt.TabIndex = 5
        Me.txtNewMsgCnt.Text = "0"
        Me.txtNewMsgCnt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label7.Location = New System.Drawing.Point(82, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "건"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label10.ForeColor = System.Drawing.Color.Silver
        Me.Label10.Location = New System.Drawing.Point(99, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Padding = New System.Windows.Forms.Padding(16, 0, 16, 0)
        Me.Label10.Size = New System.Drawing.Size(43, 12)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "|"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label6.Location = New System.Drawing.Point(142, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.Label6.Size = New System.Drawing.Size(37, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "전체"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAllMsgCnt
        '
        Me.txtAllMsgCnt.AutoSize = True
        Me.txtAllMsgCnt.BackColor = System.Drawing.Color.Transparent
        Me.txtAllMsgCnt.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtAllMsgCnt.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtAllMsgCnt.ForeColor = System.Drawing.Color.OrangeRed
        Me.txtAllMsgCnt.Location = New System.Drawing.Point(179, 0)
        Me.txtAllMsgCnt.Name = "txtAllMsgCnt"
        Me.txtAllMsgCnt.Size = New System.Drawing.Size(12, 12)
        Me.txtAllMsgCnt.TabIndex = 1
        Me.txtAllMsgCnt.Text = "0"
        Me.txtAllMsgCnt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label4.Location = New System.Drawing.Point(191, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "건"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnShowAll
        '
        Me.btnShowAll.fnSoftButton = False
        Me.btnShowAll.Image = CType(resources.GetObject("btnShowAll.Image"), System.Drawing.Image)
        Me.btnShowAll.Location = New System.Drawing.Point(344, 16)
        Me.btnShowAll.Name = "btnShowAll"
        Me.btnShowAll.SetImageXGap = 0
        Me.btnShowAll.SetImageYGap = 0
        Me.btnShowAll.SetXGap = 0
        Me.btnShowAll.SetYGap = 0
        Me.btnShowAll.Size = New System.Drawing.Size(88, 24)
        Me.btnShowAll.TabIndex = 2
        Me.btnShowAll.Text = "모두읽음"
        Me.btnShowAll.UseVisualStyleBackColor = True
        '
        'btnNoteMsgRemove
        '
        Me.btnNoteMsgRemove.fnSoftButton = False
        Me.btnNoteMsgRemove.Image = My.Resources.Resources.delete
        Me.btnNoteMsgRemove.Location = New System.Drawing.Point(264, 16)
        Me.btnNoteMsgRemove.Name = "btnNoteMsgRemove"
        Me.btnNoteMsgRemove.SetImageXGap = 0
        Me.btnNoteMsgRemove.SetImageYGap = 0
        Me.btnNoteMsgRemove.SetXGap = 0
        Me.btnNoteMsgRemove.SetYGap = 0
        Me.btnNoteMsgRemove.Size = New System.Drawing.Size(72, 24)
        Me.btnNoteMsgRemove.TabIndex = 2
        Me.btnNoteMsgRemove.Text = "삭제"
        Me.btnNoteMsgRemove.UseVisualStyleBackColor = True
        '
        'btnNoteMsgKeep
        '
        Me.btnNoteMsgKeep.fnSoftButton = False
        Me.btnNoteMsgKeep.Image = CType(resources.GetObject("btnNoteMsgKeep.Image"), System.Drawing.Image)
        Me.btnNoteMsgKeep.Location = New System.Drawing.Point(184, 16)
        Me.btnNoteMsgKeep.Name = "btnNoteMsgKeep"
        Me.btnNoteMsgKeep.SetImageXGap = 0
        Me.btnNoteMsgKeep.SetImageYGap = 0
        Me.btnNoteMsgKeep.SetXGap = 0
        Me.btnNoteMsgKeep.SetYGap = 0
        Me.btnNoteMsgKeep.Size = New System.Drawing.Size(72, 24)
        Me.btnNoteMsgKeep.TabIndex = 1
        Me.btnNoteMsgKeep.Text = "보관"
        Me.btnNoteMsgKeep.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.fnSoftButton = False
        Me.btnNew.Image = CType(resources.GetObject("btnNew.Image"), System.Drawing.Image)
        Me.btnNew.Location = New System.Drawing.Point(16, 16)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.SetImageXGap = 0
        Me.btnNew.SetImageYGap = 0
        Me.btnNew.SetXGap = 0
        Me.btnNew.SetYGap = 0
        Me.btnNew.Size = New System.Drawing.Size(80, 24)
        Me.btnNew.TabIndex = 0
        Me.btnNew.Text = "새쪽지"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnNoteMsgView
        '
        Me.btnNoteMsgView.fnSoftButton = False
        Me.btnNoteMsgView.Image = My.Resources.Resources.accept
        Me.btnNoteMsgView.Location = New System.Drawing.Point(104, 16)
        Me.btnNoteMsgView.Name = "btnNoteMsgView"
        Me.btnNoteMsgView.SetImageXGap = 0
        Me.btnNoteMsgView.SetImageYGap = 0
        Me.btnNoteMsgView.SetXGap = 0
        Me.btnNoteMsgView.SetYGap = 0
        Me.btnNoteMsgView.Size = New System.Drawing.Size(72, 24)
        Me.btnNoteMsgView.TabIndex = 0
        Me.btnNoteMsgView.Text = "확인"
        Me.btnNoteMsgView.UseVisualStyleBackColor = True
        '
        'lvMsgDiv
        '
        Me.lvMsgDiv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvMsgDiv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvMsgDiv.FullRowSelect = True
        Me.lvMsgDiv.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvMsgDiv.HideSelection = False
        Me.lvMsgDiv.Location = New System.Drawing.Point(8, 8)
        Me.lvMsgDiv.MultiSelect = False
        Me.lvMsgDiv.Name = "lvMsgDiv"
        Me.lvMsgDiv.Size = New System.Drawing.Size(168, 488)
        Me.lvMsgDiv.SmallImageList = Me.imgConfigType
        Me.lvMsgDiv.TabIndex = 2
        Me.lvMsgDiv.UseCompatibleStateImageBehavior = False
        Me.lvMsgDiv.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "설정"
        Me.ColumnHeader1.Width = 128
        '
        'imgConfigType
        '
        Me.imgConfigType.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.imgConfigType.ImageSize = New System.Drawing.Size(1, 32)
        Me.imgConfigType.TransparentColor = System.Drawing.Color.Transparent
        '
        'lvMsg
        '
        Me.lvMsg.AllowColumnReorder = True
        Me.lvMsg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvMsg.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chCompanyTitle, Me.chSendName, Me.chMsg, Me.chSendDate, Me.chRead})
        Me.lvMsg.fnAutoSizeColumn = False
        Me.lvMsg.fnAutoSort = True
        Me.lvMsg.fnAutoSortEndUpdate = True
        Me.lvMsg.fnCurrentIndex = -1
        Me.lvMsg.fnCurrentListItemKey = ""
        Me.lvMsg.fnSelectedIndex = -1
        Me.lvMsg.fnSetColumnSizeSaveTF = True
        Me.lvMsg.fnUseFilterTF = False
        Me.lvMsg.fnUseFinderTF = False
        Me.lvMsg.fnUseHideTF = False
        Me.lvMsg.FullRowSelect = True
        Me.lvMsg.GridLines = True
        Me.lvMsg.HideSelection = False
        Me.lvMsg.Location = New System.Drawing.Point(184, 72)
        Me.lvMsg.Name = "lvMsg"
        Me.lvMsg.Size = New System.Drawing.Size(664, 424)
        Me.lvMsg.TabIndex = 11
        Me.lvMsg.UseCompatibleStateImageBehavior = False
        Me.lvMsg.View = System.Windows.Forms.View.Details
        '
        'chCompanyTitle
        '
        Me.chCompanyTitle.Text = "회사"
        Me.chCompanyTitle.Width = 150
        '
        'chSendName
        '
        Me.chSendName.Text = "보낸사람"
        Me.chSendName.Width = 100
        '
        'chMsg
        '
        Me.chMsg.Text = "내용"
        Me.chMsg.Width = 400
        '
        'chSendDate
        '
        Me.chSendDate.Text = "보낸날짜"
        Me.chSendDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chSendDate.Width = 100
        '
        'chRead
        '
        Me.chRead.Text = "수신확인"
        Me.chRead.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chRead.Width = 100
        '
        'btnMsgDeny
        '
        Me.btnMsgDeny.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMsgDeny.fnSoftButton = True
        Me.btnMsgDeny.Image = CType(resources.GetObject("btnMsgDeny.Image"), System.Drawing.Image)
        Me.btnMsgDeny.Location = New System.Drawing.Point(8, 504)
        Me.btnMsgDeny.Name = "btnMsgDeny"
        Me.btnMsgDeny.SetImageXGap = 0
        Me.btnMsgDeny.SetImageYGap = 0
        Me.btnMsgDeny.SetXGap = 0
        Me.btnMsgDeny.SetYGap = 0
        Me.btnMsgDeny.Size = New System.Drawing.Size(112, 24)
        Me.btnMsgDeny.TabIndex = 0
        Me.btnMsgDeny.Text = "수신거부설정"
        Me.btnMsgDeny.UseVisualStyleBackColor = True
        '
        'btnNodify
        '
        Me.btnNodify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNodify.fnSoftButton = True
        Me.btnNodify.Image = CType(resources.GetObject("btnNodify.Image"), System.Drawing.Image)
        Me.btnNodify.Location = New System.Drawing.Point(128, 504)
        Me.btnNodify.Name = "btnNodify"
        Me.btnNodify.SetImageXGap = 0
        Me.btnNodify.SetImageYGap = 0
        Me.btnNodify.SetXGap = 0
        Me.btnNodify.SetYGap = 0
        Me.btnNodify.Size = New System.Drawing.Size(88, 24)
        Me.btnNodify.TabIndex = 0
        Me.btnNodify.Text = "공지사항"
        Me.btnNodify.UseVisualStyleBackColor = True
        Me.btnNodify.Visible = False
        '
        'frmNoteMsgList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(856, 536)
        Me.Controls.Add(Me.lvMsg)
        Me.Controls.Add(Me.lvMsgDiv)
        Me.Controls.Add(Me.pnlArticleInfo)
        Me.Controls.Add(Me.btnNodify)
        Me.Controls.Add(Me.btnMsgDeny)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNoteMsgList"
        Me.ShowIcon = True
        Me.ShowInTaskbar = True
        Me.Text = "쪽지함"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.btnMsgDeny, 0)
        Me.Controls.SetChildIndex(Me.btnNodify, 0)
        Me.Controls.SetChildIndex(Me.pnlArticleInfo, 0)
        Me.Controls.SetChildIndex(Me.lvMsgDiv, 0)
        Me.Controls.SetChildIndex(Me.lvMsg, 0)
        Me.pnlArticleInfo.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlArticleInfo As Quariza.VistaFlatPanel
    Friend WithEvents lvMsgDiv As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents imgConfigType As System.Windows.Forms.ImageList
    Friend WithEvents lvMsg As Quariza.VistaList
    Friend WithEvents chSendName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chMsg As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSendDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnNoteMsgRemove As Quariza.PriviNixButtonTop
    Friend WithEvents btnNoteMsgKeep As Quariza.PriviNixButtonTop
    Friend WithEvents btnNoteMsgView As Quariza.PriviNixButtonTop
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtNewMsgCnt As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAllMsgCnt As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chRead As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnMsgDeny As Quariza.PriviNixButtonTop
    Friend WithEvents chCompanyTitle As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnShowAll As Quariza.PriviNixButtonTop
    Friend WithEvents btnNodify As Quariza.PriviNixButtonTop
    Friend WithEvents btnNew As Quariza.PriviNixButtonTop
End Class
