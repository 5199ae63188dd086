<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZalsanixNotice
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
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZalsanixNotice))
        Me.pn = New Quariza.VistaFlatPanel()
        Me.VistaFlatPanel1 = New Quariza.VistaFlatPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtNoticeContents = New Quariza.VistaBox()
        Me.pnlDetailLink = New System.Windows.Forms.Panel()
        Me.btnDetailLink = New Quariza.PriviNixButtonTop()
        Me.ClDottedLine1 = New Quariza.clDottedLine()
        Me.txtNoticeTitle = New System.Windows.Forms.Label()
        Me.lvNotice = New Quariza.VistaList()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pn.SuspendLayout
        Me.VistaFlatPanel1.SuspendLayout
        Me.Panel1.SuspendLayout
        Me.pnlDetailLink.SuspendLayout
        Me.SuspendLayout
        '
        'btnOk
        '
        Me.btnOk.Enabled = false
        Me.btnOk.Location = New System.Drawing.Point(536, 472)
        Me.btnOk.Visible = false
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(632, 472)
        '
        'pn
        '
        Me.pn.BackColor = System.Drawing.Color.FromArgb(CType(CType(227,Byte),Integer), CType(CType(243,Byte),Integer), CType(CType(242,Byte),Integer))
        Me.pn.Controls.Add(Me.VistaFlatPanel1)
        Me.pn.Controls.Add(Me.lvNotice)
        Me.pn.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.pn.fnSetText = "누리 공지 및 최신 업데이트 내역을 확인하세요."
        Me.pn.fnTitleVisibleTF = true
        Me.pn.Location = New System.Drawing.Point(8, 8)
        Me.pn.Name = "pn"
        Me.pn.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.pn.Size = New System.Drawing.Size(712, 456)
        Me.pn.TabIndex = 10
        '
        'VistaFlatPanel1
        '
        Me.VistaFlatPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227,Byte),Integer), CType(CType(243,Byte),Integer), CType(CType(242,Byte),Integer))
        Me.VistaFlatPanel1.Controls.Add(Me.Panel1)
        Me.VistaFlatPanel1.Controls.Add(Me.pnlDetailLink)
        Me.VistaFlatPanel1.Controls.Add(Me.ClDottedLine1)
        Me.VistaFlatPanel1.Controls.Add(Me.txtNoticeTitle)
        Me.VistaFlatPanel1.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.VistaFlatPanel1.fnSetText = "업데이트 내역 확인"
        Me.VistaFlatPanel1.fnTitleVisibleTF = false
        Me.VistaFlatPanel1.Location = New System.Drawing.Point(336, 40)
        Me.VistaFlatPanel1.Name = "VistaFlatPanel1"
        Me.VistaFlatPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.VistaFlatPanel1.Size = New System.Drawing.Size(360, 400)
        Me.VistaFlatPanel1.TabIndex = 17
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.txtNoticeContents)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(1, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(8)
        Me.Panel1.Size = New System.Drawing.Size(358, 311)
        Me.Panel1.TabIndex = 19
        '
        'txtNoticeContents
        '
        Me.txtNoticeContents.AcceptsReturn = true
        Me.txtNoticeContents.BackColor = System.Drawing.Color.White
        Me.txtNoticeContents.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNoticeContents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNoticeContents.fnInputAutoComma = false
        Me.txtNoticeContents.fnInputDecimalPoint = false
        Me.txtNoticeContents.fnInputMinus = false
        Me.txtNoticeContents.fnInputNumber = false
        Me.txtNoticeContents.fnInputPlus = false
        Me.txtNoticeContents.fnInputRequire = false
        Me.txtNoticeContents.fnSetBackColorChange = false
        Me.txtNoticeContents.fnSetEnterToTabTF = false
        Me.txtNoticeContents.fnTextDefault = ""
        Me.txtNoticeContents.ForeColor = System.Drawing.Color.Black
        Me.txtNoticeContents.Location = New System.Drawing.Point(8, 8)
        Me.txtNoticeContents.MaxLength = 1000
        Me.txtNoticeContents.Multiline = true
        Me.txtNoticeContents.Name = "txtNoticeContents"
        Me.txtNoticeContents.ReadOnly = true
        Me.txtNoticeContents.Size = New System.Drawing.Size(342, 295)
        Me.txtNoticeContents.TabIndex = 0
        '
        'pnlDetailLink
        '
        Me.pnlDetailLink.BackColor = System.Drawing.Color.White
        Me.pnlDetailLink.Controls.Add(Me.btnDetailLink)
        Me.pnlDetailLink.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDetailLink.Location = New System.Drawing.Point(1, 360)
        Me.pnlDetailLink.Name = "pnlDetailLink"
        Me.pnlDetailLink.Padding = New System.Windows.Forms.Padding(8)
        Me.pnlDetailLink.Size = New System.Drawing.Size(358, 39)
        Me.pnlDetailLink.TabIndex = 20
        Me.pnlDetailLink.Visible = false
        '
        'btnDetailLink
        '
        Me.btnDetailLink.fnSoftButton = false
        Me.btnDetailLink.Image = CType(resources.GetObject("btnDetailLink.Image"),System.Drawing.Image)
        Me.btnDetailLink.Location = New System.Drawing.Point(8, 7)
        Me.btnDetailLink.Name = "btnDetailLink"
        Me.btnDetailLink.SetImageXGap = 0
        Me.btnDetailLink.SetImageYGap = 0
        Me.btnDetailLink.SetXGap = 0
        Me.btnDetailLink.SetYGap = 0
        Me.btnDetailLink.Size = New System.Drawing.Size(344, 24)
        Me.btnDetailLink.TabIndex = 4
        Me.btnDetailLink.Text = "자세히"
        Me.btnDetailLink.UseVisualStyleBackColor = true
        '
        'ClDottedLine1
        '
        Me.ClDottedLine1.BackColor = System.Drawing.Color.White
        Me.ClDottedLine1.BackgroundImage = CType(resources.GetObject("ClDottedLine1.BackgroundImage"),System.Drawing.Image)
        Me.ClDottedLine1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ClDottedLine1.Location = New System.Drawing.Point(1, 40)
        Me.ClDottedLine1.Name = "ClDottedLine1"
        Me.ClDottedLine1.Size = New System.Drawing.Size(358, 9)
        Me.ClDottedLine1.TabIndex = 18
        Me.ClDottedLine1.TabStop = false
        '
        'txtNoticeTitle
        '
        Me.txtNoticeTitle.BackColor = System.Drawing.Color.White
        Me.txtNoticeTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtNoticeTitle.Font = New System.Drawing.Font("굴림", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129,Byte))
        Me.txtNoticeTitle.ForeColor = System.Drawing.Color.OrangeRed
        Me.txtNoticeTitle.Location = New System.Drawing.Point(1, 1)
        Me.txtNoticeTitle.Name = "txtNoticeTitle"
        Me.txtNoticeTitle.Padding = New System.Windows.Forms.Padding(8, 4, 0, 0)
        Me.txtNoticeTitle.Size = New System.Drawing.Size(358, 39)
        Me.txtNoticeTitle.TabIndex = 17
        Me.txtNoticeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lvNotice
        '
        Me.lvNotice.AllowColumnReorder = true
        Me.lvNotice.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvNotice.fnAutoSizeColumn = false
        Me.lvNotice.fnAutoSort = true
        Me.lvNotice.fnAutoSortEndUpdate = true
        Me.lvNotice.fnCurrentIndex = -1
        Me.lvNotice.fnCurrentListItemKey = ""
        Me.lvNotice.fnSelectedIndex = -1
        Me.lvNotice.fnSetColumnSizeSaveTF = true
        Me.lvNotice.fnUseFilterTF = false
        Me.lvNotice.fnUseFinderTF = false
        Me.lvNotice.fnUseHideTF = false
        Me.lvNotice.FullRowSelect = true
        Me.lvNotice.GridLines = true
        Me.lvNotice.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvNotice.HideSelection = false
        Me.lvNotice.Location = New System.Drawing.Point(16, 40)
        Me.lvNotice.Name = "lvNotice"
        Me.lvNotice.Size = New System.Drawing.Size(312, 400)
        Me.lvNotice.TabIndex = 15
        Me.lvNotice.UseCompatibleStateImageBehavior = false
        Me.lvNotice.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "날짜"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "제목"
        Me.ColumnHeader2.Width = 220
        '
        'frmZalsanixNotice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 12!)
        Me.ClientSize = New System.Drawing.Size(728, 504)
        Me.Controls.Add(Me.pn)
        Me.Name = "frmZalsanixNotice"
        Me.Text = "누리 공지사항"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.pn, 0)
        Me.pn.ResumeLayout(false)
        Me.VistaFlatPanel1.ResumeLayout(false)
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.pnlDetailLink.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents pn As Quariza.VistaFlatPanel
    Friend WithEvents txtNoticeContents As Quariza.VistaBox
    Friend WithEvents lvNotice As VistaList
    Friend WithEvents VistaFlatPanel1 As VistaFlatPanel
    Friend WithEvents ClDottedLine1 As clDottedLine
    Friend WithEvents txtNoticeTitle As Label
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents Panel1 As Panel
    Friend WithEvents pnlDetailLink As Panel
    Friend WithEvents btnDetailLink As PriviNixButtonTop
End Class
