<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuManagerRegExcel
    Inherits ObmeVex.frm1MdiChildParentNew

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenuManagerRegExcel))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.dgvExcel = New System.Windows.Forms.DataGridView()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.dgvColumn = New System.Windows.Forms.DataGridView()
        Me.ColumnName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExcelColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ANSDIV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.btnUpdateInfo = New Quariza.PriviNixButtonTop()
        Me.cboPriceGroup = New Quariza.VistaCombo()
        Me.btnDataInit = New Quariza.PriviNixButtonTop()
        Me.btnDelete = New Quariza.PriviNixButtonTop()
        Me.btnPreView = New Quariza.PriviNixButtonTop()
        Me.btnOpen = New Quariza.PriviNixButtonTop()
        Me.cboSheet = New Quariza.VistaCombo()
        Me.btnSave = New Quariza.PriviNixButtonTop()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnDeleteEmpty = New Quariza.PriviNixButtonTop()
        Me.pnlStatus.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.pnTopButton.SuspendLayout()
        Me.pnlContents.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvExcel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'pnlStatus
        '
        Me.pnlStatus.Visible = False
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.btnSave)
        Me.pnlSearch.Controls.Add(Me.lblCount)
        Me.pnlSearch.Controls.Add(Me.btnUpdateInfo)
        Me.pnlSearch.Controls.Add(Me.cboPriceGroup)
        Me.pnlSearch.Controls.Add(Me.btnDeleteEmpty)
        Me.pnlSearch.Controls.Add(Me.btnDataInit)
        Me.pnlSearch.Controls.Add(Me.btnDelete)
        Me.pnlSearch.Controls.Add(Me.btnPreView)
        Me.pnlSearch.Controls.Add(Me.btnOpen)
        Me.pnlSearch.Controls.Add(Me.cboSheet)
        Me.pnlSearch.Location = New System.Drawing.Point(0, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.txtKeyword, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.cboSheet, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnOpen, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnPreView, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnDelete, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnDataInit, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnDeleteEmpty, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.cboPriceGroup, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnUpdateInfo, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.lblCount, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnSave, 0)
        '
        'txtKeyword
        '
        Me.txtKeyword.Visible = False
        '
        'pnTopButton
        '
        Me.pnTopButton.Size = New System.Drawing.Size(1256, 0)
        '
        'pnlContents
        '
        Me.pnlContents.Controls.Add(Me.lblProgress)
        Me.pnlContents.Controls.Add(Me.ProgressBar1)
        Me.pnlContents.Controls.Add(Me.dgvExcel)
        Me.pnlContents.Controls.Add(Me.Splitter1)
        Me.pnlContents.Controls.Add(Me.dgvColumn)
        Me.pnlContents.Location = New System.Drawing.Point(8, 48)
        Me.pnlContents.Size = New System.Drawing.Size(1240, 608)
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(332, 280)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(576, 32)
        Me.ProgressBar1.TabIndex = 162
        Me.ProgressBar1.Visible = False
        '
        'dgvExcel
        '
        Me.dgvExcel.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgvExcel.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvExcel.BackgroundColor = System.Drawing.Color.White
        Me.dgvExcel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvExcel.CausesValidation = False
        Me.dgvExcel.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvExcel.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvExcel.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvExcel.DataMember = "TB_Target"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvExcel.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvExcel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvExcel.Location = New System.Drawing.Point(216, 0)
        Me.dgvExcel.Name = "dgvExcel"
        Me.dgvExcel.RowHeadersWidth = 20
        Me.dgvExcel.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvExcel.RowTemplate.Height = 23
        Me.dgvExcel.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvExcel.ShowCellErrors = False
        Me.dgvExcel.ShowCellToolTips = False
        Me.dgvExcel.ShowEditingIcon = False
        Me.dgvExcel.ShowRowErrors = False
        Me.dgvExcel.Size = New System.Drawing.Size(1024, 608)
        Me.dgvExcel.TabIndex = 159
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.White
        Me.Splitter1.Location = New System.Drawing.Point(208, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 608)
        Me.Splitter1.TabIndex = 161
        Me.Splitter1.TabStop = False
        '
        'dgvColumn
        '
        Me.dgvColumn.AllowUserToAddRows = False
        Me.dgvColumn.AllowUserToDeleteRows = False
        Me.dgvColumn.AllowUserToResizeRows = False
        Me.dgvColumn.BackgroundColor = System.Drawing.Color.White
        Me.dgvColumn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvColumn.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvColumn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvColumn.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnName, Me.ExcelColumn, Me.ColName, Me.ANSDIV})
        Me.dgvColumn.Dock = System.Windows.Forms.DockStyle.Left
        Me.dgvColumn.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvColumn.Location = New System.Drawing.Point(0, 0)
        Me.dgvColumn.Name = "dgvColumn"
        Me.dgvColumn.RowHeadersVisible = False
        Me.dgvColumn.RowTemplate.Height = 23
        Me.dgvColumn.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvColumn.ShowCellErrors = False
        Me.dgvColumn.Size = New System.Drawing.Size(208, 608)
        Me.dgvColumn.TabIndex = 160
        '
        'ColumnName
        '
        Me.ColumnName.HeaderText = "항목"
        Me.ColumnName.Name = "ColumnName"
        Me.ColumnName.ReadOnly = True
        '
        'ExcelColumn
        '
        Me.ExcelColumn.DataPropertyName = "ExcelColumn"
        Me.ExcelColumn.HeaderText = "위치"
        Me.ExcelColumn.Name = "ExcelColumn"
        Me.ExcelColumn.Width = 80
        '
        'ColName
        '
        Me.ColName.HeaderText = "ColName"
        Me.ColName.Name = "ColName"
        Me.ColName.Visible = False
        '
        'ANSDIV
        '
        Me.ANSDIV.HeaderText = "ANSDIV"
        Me.ANSDIV.Name = "ANSDIV"
        Me.ANSDIV.Visible = False
        '
        'lblProgress
        '
        Me.lblProgress.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProgress.BackColor = System.Drawing.Color.Transparent
        Me.lblProgress.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblProgress.ForeColor = System.Drawing.Color.Black
        Me.lblProgress.Location = New System.Drawing.Point(228, 320)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(800, 21)
        Me.lblProgress.TabIndex = 163
        Me.lblProgress.Text = "(12 / 13)   남은시간 05:12"
        Me.lblProgress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblProgress.Visible = False
        '
        'btnUpdateInfo
        '
        Me.btnUpdateInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.btnUpdateInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnUpdateInfo.fnSoftButton = False
        Me.btnUpdateInfo.Image = CType(resources.GetObject("btnUpdateInfo.Image"), System.Drawing.Image)
        Me.btnUpdateInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpdateInfo.Location = New System.Drawing.Point(720, 8)
        Me.btnUpdateInfo.Name = "btnUpdateInfo"
        Me.btnUpdateInfo.SetImageXGap = 0
        Me.btnUpdateInfo.SetImageYGap = 0
        Me.btnUpdateInfo.SetXGap = 0
        Me.btnUpdateInfo.SetYGap = 0
        Me.btnUpdateInfo.Size = New System.Drawing.Size(104, 24)
        Me.btnUpdateInfo.TabIndex = 202
        Me.btnUpdateInfo.Text = "상품정보추출"
        Me.btnUpdateInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUpdateInfo.UseVisualStyleBackColor = False
        Me.btnUpdateInfo.Visible = False
        '
        'cboPriceGroup
        '
        Me.cboPriceGroup.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboPriceGroup.DropDownHeight = 320
        Me.cboPriceGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPriceGroup.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboPriceGroup.FormattingEnabled = True
        Me.cboPriceGroup.IntegralHeight = False
        Me.cboPriceGroup.ItemHeight = 15
        Me.cboPriceGroup.Location = New System.Drawing.Point(744, 10)
        Me.cboPriceGroup.Margin = New System.Windows.Forms.Padding(0, 1, 8, 0)
        Me.cboPriceGroup.Name = "cboPriceGroup"
        Me.cboPriceGroup.Size = New System.Drawing.Size(96, 21)
        Me.cboPriceGroup.TabIndex = 205
        Me.cboPriceGroup.Visible = False
        '
        'btnDataInit
        '
        Me.btnDataInit.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.btnDataInit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDataInit.fnSoftButton = False
        Me.btnDataInit.Image = CType(resources.GetObject("btnDataInit.Image"), System.Drawing.Image)
        Me.btnDataInit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDataInit.Location = New System.Drawing.Point(392, 8)
        Me.btnDataInit.Name = "btnDataInit"
        Me.btnDataInit.SetImageXGap = 0
        Me.btnDataInit.SetImageYGap = 0
        Me.btnDataInit.SetXGap = 0
        Me.btnDataInit.SetYGap = 0
        Me.btnDataInit.Size = New System.Drawing.Size(88, 24)
        Me.btnDataInit.TabIndex = 203
        Me.btnDataInit.Text = "빈칸입력"
        Me.btnDataInit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDataInit.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDelete.fnSoftButton = False
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(584, 8)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.SetImageXGap = 0
        Me.btnDelete.SetImageYGap = 0
        Me.btnDelete.SetXGap = 0
        Me.btnDelete.SetYGap = 0
        Me.btnDelete.Size = New System.Drawing.Size(88, 24)
        Me.btnDelete.TabIndex = 204
        Me.btnDelete.Text = "행삭제"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnPreView
        '
        Me.btnPreView.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.btnPreView.fnSoftButton = False
        Me.btnPreView.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreView.Location = New System.Drawing.Point(296, 8)
        Me.btnPreView.Name = "btnPreView"
        Me.btnPreView.SetImageXGap = 0
        Me.btnPreView.SetImageYGap = 0
        Me.btnPreView.SetXGap = 0
        Me.btnPreView.SetYGap = 0
        Me.btnPreView.Size = New System.Drawing.Size(88, 24)
        Me.btnPreView.TabIndex = 201
        Me.btnPreView.Text = "컬럼보기"
        Me.btnPreView.UseVisualStyleBackColor = False
        '
        'btnOpen
        '
        Me.btnOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.btnOpen.fnSoftButton = False
        Me.btnOpen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpen.Location = New System.Drawing.Point(8, 8)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.SetImageXGap = 0
        Me.btnOpen.SetImageYGap = 0
        Me.btnOpen.SetXGap = 0
        Me.btnOpen.SetYGap = 0
        Me.btnOpen.Size = New System.Drawing.Size(88, 24)
        Me.btnOpen.TabIndex = 200
        Me.btnOpen.Text = "찾아보기"
        Me.btnOpen.UseVisualStyleBackColor = False
        '
        'cboSheet
        '
        Me.cboSheet.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboSheet.DropDownHeight = 320
        Me.cboSheet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSheet.Enabled = False
        Me.cboSheet.Font = New System.Drawing.Font("굴림", 10.0!)
        Me.cboSheet.FormattingEnabled = True
        Me.cboSheet.IntegralHeight = False
        Me.cboSheet.ItemHeight = 15
        Me.cboSheet.Location = New System.Drawing.Point(104, 10)
        Me.cboSheet.Name = "cboSheet"
        Me.cboSheet.Size = New System.Drawing.Size(184, 21)
        Me.cboSheet.TabIndex = 199
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSave.fnSoftButton = False
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(1160, 8)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.SetImageXGap = 0
        Me.btnSave.SetImageYGap = 0
        Me.btnSave.SetXGap = 0
        Me.btnSave.SetYGap = 0
        Me.btnSave.Size = New System.Drawing.Size(88, 24)
        Me.btnSave.TabIndex = 207
        Me.btnSave.Text = "저장"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'lblCount
        '
        Me.lblCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCount.BackColor = System.Drawing.Color.Transparent
        Me.lblCount.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblCount.ForeColor = System.Drawing.Color.White
        Me.lblCount.Location = New System.Drawing.Point(992, 8)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(160, 24)
        Me.lblCount.TabIndex = 206
        Me.lblCount.Text = "입력건수 0건"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BackgroundWorker1
        '
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'btnDeleteEmpty
        '
        Me.btnDeleteEmpty.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.btnDeleteEmpty.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDeleteEmpty.fnSoftButton = False
        Me.btnDeleteEmpty.Image = CType(resources.GetObject("btnDeleteEmpty.Image"), System.Drawing.Image)
        Me.btnDeleteEmpty.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteEmpty.Location = New System.Drawing.Point(488, 8)
        Me.btnDeleteEmpty.Name = "btnDeleteEmpty"
        Me.btnDeleteEmpty.SetImageXGap = 0
        Me.btnDeleteEmpty.SetImageYGap = 0
        Me.btnDeleteEmpty.SetXGap = 0
        Me.btnDeleteEmpty.SetYGap = 0
        Me.btnDeleteEmpty.Size = New System.Drawing.Size(88, 24)
        Me.btnDeleteEmpty.TabIndex = 203
        Me.btnDeleteEmpty.Text = "빈행삭제"
        Me.btnDeleteEmpty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteEmpty.UseVisualStyleBackColor = False
        '
        'frmMenuManagerRegExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1256, 666)
        Me.Name = "frmMenuManagerRegExcel"
        Me.Text = "메뉴 엑셀 불러오기"
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.pnTopButton.ResumeLayout(False)
        Me.pnlContents.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvExcel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvColumn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents dgvExcel As System.Windows.Forms.DataGridView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents dgvColumn As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExcelColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ANSDIV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents btnUpdateInfo As Quariza.PriviNixButtonTop
    Friend WithEvents cboPriceGroup As Quariza.VistaCombo
    Friend WithEvents btnDataInit As Quariza.PriviNixButtonTop
    Friend WithEvents btnDelete As Quariza.PriviNixButtonTop
    Friend WithEvents btnPreView As Quariza.PriviNixButtonTop
    Friend WithEvents btnOpen As Quariza.PriviNixButtonTop
    Friend WithEvents cboSheet As Quariza.VistaCombo
    Friend WithEvents btnSave As Quariza.PriviNixButtonTop
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnDeleteEmpty As Quariza.PriviNixButtonTop
End Class
