<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNoteMsgSend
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNoteMsgSend))
        Me.pnlArticleInfo = New Quariza.VistaFlatPanel()
        Me.dtpNotifyEndDate = New System.Windows.Forms.DateTimePicker()
        Me.lblNotifyEndDate = New System.Windows.Forms.Label()
        Me.dgvGoods = New Quariza.VistaGrid()
        Me.btnFileDelete = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.FileRealName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FilePath = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnFile = New Quariza.PriviNixButtonTop()
        Me.txtNoteMsg = New Quariza.VistaBox()
        Me.ClDottedLine1 = New Quariza.clDottedLine()
        Me.txtRcvUserName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlArticleInfo.SuspendLayout()
        CType(Me.dgvGoods, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(312, 491)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "보내기"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(408, 491)
        Me.btnCancel.TabIndex = 2
        '
        'pnlArticleInfo
        '
        Me.pnlArticleInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.pnlArticleInfo.Controls.Add(Me.dtpNotifyEndDate)
        Me.pnlArticleInfo.Controls.Add(Me.lblNotifyEndDate)
        Me.pnlArticleInfo.Controls.Add(Me.dgvGoods)
        Me.pnlArticleInfo.Controls.Add(Me.btnFile)
        Me.pnlArticleInfo.Controls.Add(Me.txtNoteMsg)
        Me.pnlArticleInfo.Controls.Add(Me.ClDottedLine1)
        Me.pnlArticleInfo.Controls.Add(Me.txtRcvUserName)
        Me.pnlArticleInfo.Controls.Add(Me.Label2)
        Me.pnlArticleInfo.fnColorType = Quariza.VistaFlatPanel.ColorType.ETCCLR1
        Me.pnlArticleInfo.fnSetText = ""
        Me.pnlArticleInfo.fnTitleVisibleTF = False
        Me.pnlArticleInfo.Location = New System.Drawing.Point(8, 8)
        Me.pnlArticleInfo.Name = "pnlArticleInfo"
        Me.pnlArticleInfo.Size = New System.Drawing.Size(488, 472)
        Me.pnlArticleInfo.TabIndex = 0
        '
        'dtpNotifyEndDate
        '
        Me.dtpNotifyEndDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNotifyEndDate.Location = New System.Drawing.Point(96, 64)
        Me.dtpNotifyEndDate.Name = "dtpNotifyEndDate"
        Me.dtpNotifyEndDate.Size = New System.Drawing.Size(120, 21)
        Me.dtpNotifyEndDate.TabIndex = 6
        Me.dtpNotifyEndDate.Visible = False
        '
        'lblNotifyEndDate
        '
        Me.lblNotifyEndDate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblNotifyEndDate.BackColor = System.Drawing.Color.Transparent
        Me.lblNotifyEndDate.Location = New System.Drawing.Point(16, 64)
        Me.lblNotifyEndDate.Name = "lblNotifyEndDate"
        Me.lblNotifyEndDate.Size = New System.Drawing.Size(72, 21)
        Me.lblNotifyEndDate.TabIndex = 5
        Me.lblNotifyEndDate.Text = "공지 기간"
        Me.lblNotifyEndDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNotifyEndDate.Visible = False
        '
        'dgvGoods
        '
        Me.dgvGoods.AllowUserToAddRows = False
        Me.dgvGoods.AllowUserToDeleteRows = False
        Me.dgvGoods.AllowUserToOrderColumns = True
        Me.dgvGoods.AllowUserToResizeRows = False
        Me.dgvGoods.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvGoods.BackgroundColor = System.Drawing.Color.White
        Me.dgvGoods.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvGoods.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgvGoods.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGoods.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGoods.ColumnHeadersHeight = 24
        Me.dgvGoods.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvGoods.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.btnFileDelete, Me.FileRealName, Me.FilePath})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGoods.DefaultCellStyle = DataGridViewCellStyle2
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
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGoods.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvGoods.RowHeadersVisible = False
        Me.dgvGoods.RowHeadersWidth = 50
        Me.dgvGoods.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvGoods.RowTemplate.Height = 23
        Me.dgvGoods.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvGoods.ShowCellErrors = False
        Me.dgvGoods.ShowEditingIcon = False
        Me.dgvGoods.ShowRowErrors = False
        Me.dgvGoods.Size = New System.Drawing.Size(384, 96)
        Me.dgvGoods.TabIndex = 8
        '
        'btnFileDelete
        '
        Me.btnFileDelete.Frozen = True
        Me.btnFileDelete.HeaderText = "삭제"
        Me.btnFileDelete.Name = "btnFileDelete"
        Me.btnFileDelete.Width = 60
        '
        'FileRealName
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        Me.FileRealName.DefaultCellStyle = DataGridViewCellStyle4
        Me.FileRealName.HeaderText = "파일명"
        Me.FileRealName.Name = "FileRealName"
        Me.FileRealName.ReadOnly = True
        Me.FileRealName.Width = 300
        '
        'FilePath
        '
        Me.FilePath.HeaderText = "FilePath"
        Me.FilePath.Name = "FilePath"
        Me.FilePath.Visible = False
        '
        'btnFile
        '
        Me.btnFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFile.fnSoftButton = True
        Me.btnFile.Image = CType(resources.GetObject("btnFile.Image"), System.Drawing.Image)
        Me.btnFile.Location = New System.Drawing.Point(408, 360)
        Me.btnFile.Name = "btnFile"
        Me.btnFile.SetImageXGap = 0
        Me.btnFile.SetImageYGap = 0
        Me.btnFile.SetXGap = 0
        Me.btnFile.SetYGap = 0
        Me.btnFile.Size = New System.Drawing.Size(64, 24)
        Me.btnFile.TabIndex = 0
        Me.btnFile.Text = "추가"
        Me.btnFile.UseVisualStyleBackColor = True
        '
        'txtNoteMsg
        '
        Me.txtNoteMsg.AcceptsReturn = True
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
        Me.txtNoteMsg.Location = New System.Drawing.Point(16, 64)
        Me.txtNoteMsg.MaxLength = 1000
        Me.txtNoteMsg.Multiline = True
        Me.txtNoteMsg.Name = "txtNoteMsg"
        Me.txtNoteMsg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNoteMsg.Size = New System.Drawing.Size(456, 288)
        Me.txtNoteMsg.TabIndex = 7
        '
        'ClDottedLine1
        '
        Me.ClDottedLine1.BackColor = System.Drawing.Color.Transparent
        Me.ClDottedLine1.BackgroundImage = CType(resources.GetObject("ClDottedLine1.BackgroundImage"), System.Drawing.Image)
        Me.ClDottedLine1.Location = New System.Drawing.Point(16, 48)
        Me.ClDottedLine1.Name = "ClDottedLine1"
        Me.ClDottedLine1.Size = New System.Drawing.Size(456, 9)
        Me.ClDottedLine1.TabIndex = 3
        Me.ClDottedLine1.TabStop = False
        '
        'txtRcvUserName
        '
        Me.txtRcvUserName.BackColor = System.Drawing.Color.Transparent
        Me.txtRcvUserName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtRcvUserName.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtRcvUserName.ForeColor = System.Drawing.Color.Black
        Me.txtRcvUserName.Location = New System.Drawing.Point(80, 16)
        Me.txtRcvUserName.Name = "txtRcvUserName"
        Me.txtRcvUserName.Size = New System.Drawing.Size(280, 21)
        Me.txtRcvUserName.TabIndex = 2
        Me.txtRcvUserName.Text = "작성자"
        Me.txtRcvUserName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(16, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 21)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "받는사람"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmNoteMsgSend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(504, 523)
        Me.Controls.Add(Me.pnlArticleInfo)
        Me.Name = "frmNoteMsgSend"
        Me.Text = "쪽지 보내기"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.pnlArticleInfo, 0)
        Me.pnlArticleInfo.ResumeLayout(False)
        Me.pnlArticleInfo.PerformLayout()
        CType(Me.dgvGoods, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlArticleInfo As Quariza.VistaFlatPanel
    Friend WithEvents txtRcvUserName As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ClDottedLine1 As Quariza.clDottedLine
    Friend WithEvents txtNoteMsg As Quariza.VistaBox
    Friend WithEvents btnFile As Quariza.PriviNixButtonTop
    Friend WithEvents dgvGoods As Quariza.VistaGrid
    Friend WithEvents btnFileDelete As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents FileRealName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FilePath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dtpNotifyEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblNotifyEndDate As System.Windows.Forms.Label
End Class
