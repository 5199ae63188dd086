<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNoteMsgView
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
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNoteMsgView))
        Me.pnlArticleInfo = New Quariza.VistaFlatPanel()
        Me.dgvGoods = New Quariza.VistaGrid()
        Me.btnFileDown = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.FileRealName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FileIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FileUrl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtSendDate = New System.Windows.Forms.Label()
        Me.txtSenderUserName = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNoteMsg = New Quariza.VistaBox()
        Me.ClDottedLine1 = New Quariza.clDottedLine()
        Me.txtRcvUSerName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnMsgDeny = New Quariza.PriviNixButtonTop()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.picPartImage3 = New System.Windows.Forms.PictureBox()
        Me.picPartImage1 = New System.Windows.Forms.PictureBox()
        Me.picPartImage2 = New System.Windows.Forms.PictureBox()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.pnlArticleInfo.SuspendLayout()
        CType(Me.dgvGoods, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.picPartImage3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPartImage1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPartImage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(728, 479)
        Me.btnOk.Text = "답장"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(824, 479)
        '
        'pnlArticleInfo
        '
        Me.pnlArticleInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.pnlArticleInfo.Controls.Add(Me.dgvGoods)
        Me.pnlArticleInfo.Controls.Add(Me.txtSendDate)
        Me.pnlArticleInfo.Controls.Add(Me.txtSenderUserName)
        Me.pnlArticleInfo.Controls.Add(Me.Label3)
        Me.pnlArticleInfo.Controls.Add(Me.txtNoteMsg)
        Me.pnlArticleInfo.Controls.Add(Me.ClDottedLine1)
        Me.pnlArticleInfo.Controls.Add(Me.txtRcvUSerName)
        Me.pnlArticleInfo.Controls.Add(Me.Label2)
        Me.pnlArticleInfo.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlArticleInfo.fnColorType = Quariza.VistaFlatPanel.ColorType.Default
        Me.pnlArticleInfo.fnSetText = ""
        Me.pnlArticleInfo.fnTitleVisibleTF = False
        Me.pnlArticleInfo.Location = New System.Drawing.Point(0, 0)
        Me.pnlArticleInfo.Name = "pnlArticleInfo"
        Me.pnlArticleInfo.Size = New System.Drawing.Size(488, 464)
        Me.pnlArticleInfo.TabIndex = 0
        '
        'dgvGoods
        '
        Me.dgvGoods.AllowUserToAddRows = False
        Me.dgvGoods.AllowUserToDeleteRows = False
        Me.dgvGoods.AllowUserToOrderColumns = True
        Me.dgvGoods.AllowUserToResizeRows = False
        Me.dgvGoods.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGoods.BackgroundColor = System.Drawing.Color.White
        Me.dgvGoods.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvGoods.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgvGoods.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle29.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGoods.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.dgvGoods.ColumnHeadersHeight = 24
        Me.dgvGoods.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvGoods.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.btnFileDown, Me.FileRealName, Me.FileIdx, Me.FileUrl})
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle30.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGoods.DefaultCellStyle = DataGridViewCellStyle30
        Me.dgvGoods.fnCurrentListItemKey = ""
        Me.dgvGoods.fnDataUpdateTF = False
        Me.dgvGoods.fnFullRowSelectTF = True
        Me.dgvGoods.fnSelectedIndex = -1
        Me.dgvGoods.fnSetColumnSizeSaveTF = False
        Me.dgvGoods.fnSetColumnSizeSaveXMLTF = False
        Me.dgvGoods.fnSetEnterToTabTF = True
        Me.dgvGoods.fnSetHearderCombineTF = False
        Me.dgvGoods.fnSetShowRowNumber = False
        Me.dgvGoods.fnUseFilterTF = True
        Me.dgvGoods.fnUseFinderTF = True
        Me.dgvGoods.fnUseHideTF = False
        Me.dgvGoods.fnUseTopRowTF = False
        Me.dgvGoods.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvGoods.Location = New System.Drawing.Point(16, 360)
        Me.dgvGoods.Name = "dgvGoods"
        Me.dgvGoods.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle31.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGoods.RowHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.dgvGoods.RowHeadersVisible = False
        Me.dgvGoods.RowHeadersWidth = 50
        Me.dgvGoods.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvGoods.RowTemplate.Height = 23
        Me.dgvGoods.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvGoods.ShowCellErrors = False
        Me.dgvGoods.ShowEditingIcon = False
        Me.dgvGoods.ShowRowErrors = False
        Me.dgvGoods.Size = New System.Drawing.Size(456, 96)
        Me.dgvGoods.TabIndex = 10
        '
        'btnFileDown
        '
        Me.btnFileDown.Frozen = True
        Me.btnFileDown.HeaderText = "내려받기"
        Me.btnFileDown.Name = "btnFileDown"
        Me.btnFileDown.Width = 80
        '
        'FileRealName
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.ForeColor = System.Drawing.Color.Black
        Me.FileRealName.DefaultCellStyle = DataGridViewCellStyle32
        Me.FileRealName.Frozen = True
        Me.FileRealName.HeaderText = "파일명"
        Me.FileRealName.Name = "FileRealName"
        Me.FileRealName.ReadOnly = True
        Me.FileRealName.Width = 350
        '
        'FileIdx
        '
        Me.FileIdx.DataPropertyName = "FileIdx"
        Me.FileIdx.HeaderText = "FileIdx"
        Me.FileIdx.Name = "FileIdx"
        Me.FileIdx.ReadOnly = True
        Me.FileIdx.Visible = False
        '
        'FileUrl
        '
        Me.FileUrl.DataPropertyName = "FileUrl"
        Me.FileUrl.HeaderText = "FileUrl"
        Me.FileUrl.Name = "FileUrl"
        Me.FileUrl.Visible = False
        '
        'txtSendDate
        '
        Me.txtSendDate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtSendDate.BackColor = System.Drawing.Color.Transparent
        Me.txtSendDate.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtSendDate.ForeColor = System.Drawing.Color.Black
        Me.txtSendDate.Location = New System.Drawing.Point(256, 16)
        Me.txtSendDate.Name = "txtSendDate"
        Me.txtSendDate.Size = New System.Drawing.Size(216, 21)
        Me.txtSendDate.TabIndex = 2
        Me.txtSendDate.Text = "전송시간"
        Me.txtSendDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSenderUserName
        '
        Me.txtSenderUserName.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtSenderUserName.BackColor = System.Drawing.Color.Transparent
        Me.txtSenderUserName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtSenderUserName.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtSenderUserName.ForeColor = System.Drawing.Color.Black
        Me.txtSenderUserName.Location = New System.Drawing.Point(80, 48)
        Me.txtSenderUserName.Name = "txtSenderUserName"
        Me.txtSenderUserName.Size = New System.Drawing.Size(216, 21)
        Me.txtSenderUserName.TabIndex = 4
        Me.txtSenderUserName.Text = "작성자"
        Me.txtSenderUserName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(16, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 21)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "보낸사람"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNoteMsg
        '
        Me.txtNoteMsg.AcceptsReturn = True
        Me.txtNoteMsg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNoteMsg.BackColor = System.Drawing.Color.White
        Me.txtNoteMsg.fnAutoTrimTF = True
        Me.txtNoteMsg.fnInputAutoComma = False
        Me.txtNoteMsg.fnInputDecimalPoint = False
        Me.txtNoteMsg.fnInputMinus = False
        Me.txtNoteMsg.fnInputNumber = False
        Me.txtNoteMsg.fnInputPlus = False
        Me.txtNoteMsg.fnInputRequire = False
        Me.txtNoteMsg.fnSetBackColorChange = True
        Me.txtNoteMsg.fnSetEnterToTabTF = False
        Me.txtNoteMsg.fnTextDefault = ""
        Me.txtNoteMsg.ForeColor = System.Drawing.Color.Black
        Me.txtNoteMsg.Location = New System.Drawing.Point(16, 96)
        Me.txtNoteMsg.MaxLength = 1000
        Me.txtNoteMsg.Multiline = True
        Me.txtNoteMsg.Name = "txtNoteMsg"
        Me.txtNoteMsg.ReadOnly = True
        Me.txtNoteMsg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNoteMsg.Size = New System.Drawing.Size(456, 256)
        Me.txtNoteMsg.TabIndex = 9
        '
        'ClDottedLine1
        '
        Me.ClDottedLine1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ClDottedLine1.BackColor = System.Drawing.Color.Transparent
        Me.ClDottedLine1.BackgroundImage = CType(resources.GetObject("ClDottedLine1.BackgroundImage"), System.Drawing.Image)
        Me.ClDottedLine1.Location = New System.Drawing.Point(16, 80)
        Me.ClDottedLine1.Name = "ClDottedLine1"
        Me.ClDottedLine1.Size = New System.Drawing.Size(456, 9)
        Me.ClDottedLine1.TabIndex = 5
        Me.ClDottedLine1.TabStop = False
        '
        'txtRcvUSerName
        '
        Me.txtRcvUSerName.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtRcvUSerName.BackColor = System.Drawing.Color.Transparent
        Me.txtRcvUSerName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtRcvUSerName.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtRcvUSerName.ForeColor = System.Drawing.Color.Black
        Me.txtRcvUSerName.Location = New System.Drawing.Point(80, 16)
        Me.txtRcvUSerName.Name = "txtRcvUSerName"
        Me.txtRcvUSerName.Size = New System.Drawing.Size(216, 21)
        Me.txtRcvUSerName.TabIndex = 1
        Me.txtRcvUSerName.Text = "작성자"
        Me.txtRcvUSerName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(16, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 21)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "받는사람"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnMsgDeny
        '
        Me.btnMsgDeny.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMsgDeny.fnSoftButton = True
        Me.btnMsgDeny.Image = CType(resources.GetObject("btnMsgDeny.Image"), System.Drawing.Image)
        Me.btnMsgDeny.Location = New System.Drawing.Point(8, 479)
        Me.btnMsgDeny.Name = "btnMsgDeny"
        Me.btnMsgDeny.SetImageXGap = 0
        Me.btnMsgDeny.SetImageYGap = 0
        Me.btnMsgDeny.SetXGap = 0
        Me.btnMsgDeny.SetYGap = 0
        Me.btnMsgDeny.Size = New System.Drawing.Size(112, 24)
        Me.btnMsgDeny.TabIndex = 13
        Me.btnMsgDeny.Text = "수신거부설정"
        Me.btnMsgDeny.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Controls.Add(Me.Splitter2)
        Me.Panel1.Controls.Add(Me.pnlArticleInfo)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(904, 464)
        Me.Panel1.TabIndex = 14
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.picPartImage3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.picPartImage1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.picPartImage2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(496, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(408, 464)
        Me.TableLayoutPanel1.TabIndex = 23
        '
        'picPartImage3
        '
        Me.picPartImage3.BackColor = System.Drawing.Color.White
        Me.picPartImage3.BackgroundImage = CType(resources.GetObject("picPartImage3.BackgroundImage"), System.Drawing.Image)
        Me.picPartImage3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picPartImage3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPartImage3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picPartImage3.Location = New System.Drawing.Point(3, 311)
        Me.picPartImage3.Name = "picPartImage3"
        Me.picPartImage3.Size = New System.Drawing.Size(402, 150)
        Me.picPartImage3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPartImage3.TabIndex = 477
        Me.picPartImage3.TabStop = False
        Me.picPartImage3.Tag = "3"
        '
        'picPartImage1
        '
        Me.picPartImage1.BackColor = System.Drawing.Color.White
        Me.picPartImage1.BackgroundImage = CType(resources.GetObject("picPartImage1.BackgroundImage"), System.Drawing.Image)
        Me.picPartImage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picPartImage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPartImage1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picPartImage1.Location = New System.Drawing.Point(3, 3)
        Me.picPartImage1.Name = "picPartImage1"
        Me.picPartImage1.Size = New System.Drawing.Size(402, 148)
        Me.picPartImage1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPartImage1.TabIndex = 471
        Me.picPartImage1.TabStop = False
        Me.picPartImage1.Tag = "1"
        '
        'picPartImage2
        '
        Me.picPartImage2.BackColor = System.Drawing.Color.White
        Me.picPartImage2.BackgroundImage = CType(resources.GetObject("picPartImage2.BackgroundImage"), System.Drawing.Image)
        Me.picPartImage2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picPartImage2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPartImage2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picPartImage2.Location = New System.Drawing.Point(3, 157)
        Me.picPartImage2.Name = "picPartImage2"
        Me.picPartImage2.Size = New System.Drawing.Size(402, 148)
        Me.picPartImage2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPartImage2.TabIndex = 474
        Me.picPartImage2.TabStop = False
        Me.picPartImage2.Tag = "2"
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.White
        Me.Splitter2.Location = New System.Drawing.Point(488, 0)
        Me.Splitter2.MinExtra = 0
        Me.Splitter2.MinSize = 0
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(8, 464)
        Me.Splitter2.TabIndex = 24
        Me.Splitter2.TabStop = False
        '
        'frmNoteMsgView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(920, 511)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnMsgDeny)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNoteMsgView"
        Me.Text = "쪽지 확인"
        Me.TopMost = True
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.btnMsgDeny, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.pnlArticleInfo.ResumeLayout(False)
        Me.pnlArticleInfo.PerformLayout()
        CType(Me.dgvGoods, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.picPartImage3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPartImage1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPartImage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlArticleInfo As Quariza.VistaFlatPanel
    Friend WithEvents txtSenderUserName As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNoteMsg As Quariza.VistaBox
    Friend WithEvents ClDottedLine1 As Quariza.clDottedLine
    Friend WithEvents txtRcvUSerName As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSendDate As System.Windows.Forms.Label
    Friend WithEvents btnMsgDeny As Quariza.PriviNixButtonTop
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents picPartImage3 As System.Windows.Forms.PictureBox
    Friend WithEvents picPartImage1 As System.Windows.Forms.PictureBox
    Friend WithEvents picPartImage2 As System.Windows.Forms.PictureBox
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents dgvGoods As Quariza.VistaGrid
    Friend WithEvents btnFileDown As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents FileRealName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FileIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FileUrl As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
