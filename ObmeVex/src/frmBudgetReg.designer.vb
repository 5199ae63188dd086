<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBudgetReg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBudgetReg))
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvGoods = New Quariza.VistaGrid()
        Me.dtpSearchDoDate = New Quariza.PriviNixDateTermPicker()
        Me.AccountName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AccountGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceBudgetTot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceBudgetRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceRealTot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceRealRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceGapTot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceGapRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModifyTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AccountIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AccountSumText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InOutDiv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlStatus.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.pnTopButton.SuspendLayout()
        Me.pnlContents.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvGoods, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.dtpSearchDoDate)
        Me.pnlSearch.Controls.SetChildIndex(Me.txtKeyword, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.dtpSearchDoDate, 0)
        '
        'txtKeyword
        '
        Me.txtKeyword.Location = New System.Drawing.Point(256, 8)
        '
        'pnlContents
        '
        Me.pnlContents.Controls.Add(Me.dgvGoods)
        '
        'btnParentClose
        '
        Me.btnParentClose.Location = New System.Drawing.Point(360, 8)
        '
        'btnParentPrint
        '
        Me.btnParentPrint.Location = New System.Drawing.Point(184, 8)
        '
        'btnParentExcel
        '
        Me.btnParentExcel.Location = New System.Drawing.Point(272, 8)
        '
        'btnParentInit
        '
        Me.btnParentInit.Location = New System.Drawing.Point(672, 8)
        Me.btnParentInit.Visible = False
        '
        'btnParentDelete
        '
        Me.btnParentDelete.Location = New System.Drawing.Point(760, 8)
        Me.btnParentDelete.Visible = False
        '
        'btnParentSave
        '
        Me.btnParentSave.Location = New System.Drawing.Point(96, 8)
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(384, 8)
        '
        'dgvGoods
        '
        Me.dgvGoods.AllowUserToAddRows = False
        Me.dgvGoods.AllowUserToDeleteRows = False
        Me.dgvGoods.AllowUserToOrderColumns = True
        Me.dgvGoods.AllowUserToResizeRows = False
        Me.dgvGoods.BackgroundColor = System.Drawing.Color.White
        Me.dgvGoods.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvGoods.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgvGoods.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGoods.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dgvGoods.ColumnHeadersHeight = 24
        Me.dgvGoods.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvGoods.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.AccountName, Me.AccountGroup, Me.PriceBudgetTot, Me.PriceBudgetRate, Me.PriceRealTot, Me.PriceRealRate, Me.PriceGapTot, Me.PriceGapRate, Me.ModifyTF, Me.AccountIdx, Me.AccountSumText, Me.InOutDiv})
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGoods.DefaultCellStyle = DataGridViewCellStyle20
        Me.dgvGoods.Dock = System.Windows.Forms.DockStyle.Fill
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
        Me.dgvGoods.Location = New System.Drawing.Point(0, 0)
        Me.dgvGoods.Name = "dgvGoods"
        Me.dgvGoods.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGoods.RowHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.dgvGoods.RowHeadersVisible = False
        Me.dgvGoods.RowHeadersWidth = 50
        Me.dgvGoods.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvGoods.RowTemplate.Height = 23
        Me.dgvGoods.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvGoods.ShowCellErrors = False
        Me.dgvGoods.ShowEditingIcon = False
        Me.dgvGoods.ShowRowErrors = False
        Me.dgvGoods.Size = New System.Drawing.Size(1240, 536)
        Me.dgvGoods.TabIndex = 22
        '
        'dtpSearchDoDate
        '
        Me.dtpSearchDoDate.BackColor = System.Drawing.Color.Transparent
        Me.dtpSearchDoDate.fnSetCalendarEnentEnabled = False
        Me.dtpSearchDoDate.fnSetCustomFormat = "yyyy년 MM월"
        Me.dtpSearchDoDate.fnSetCustomFormatUseTF = False
        Me.dtpSearchDoDate.fnSetEnterToTabTF = False
        Me.dtpSearchDoDate.fnSetMaxTerm = 36
        Me.dtpSearchDoDate.fnSetPreNextTerm = Quariza.PriviNixDateTermPicker.PreNextTermDiv.Monthly_Plus
        Me.dtpSearchDoDate.fnSetViewDefaultTerm = True
        Me.dtpSearchDoDate.fnSetViewTermEnabled = True
        Me.dtpSearchDoDate.Location = New System.Drawing.Point(8, 8)
        Me.dtpSearchDoDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpSearchDoDate.Name = "dtpSearchDoDate"
        Me.dtpSearchDoDate.Size = New System.Drawing.Size(240, 21)
        Me.dtpSearchDoDate.TabIndex = 5
        '
        'AccountName
        '
        Me.AccountName.DataPropertyName = "AccountName"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.AccountName.DefaultCellStyle = DataGridViewCellStyle22
        Me.AccountName.Frozen = True
        Me.AccountName.HeaderText = "계정과목"
        Me.AccountName.Name = "AccountName"
        Me.AccountName.ReadOnly = True
        Me.AccountName.Width = 120
        '
        'AccountGroup
        '
        Me.AccountGroup.DataPropertyName = "AccountGroup"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.AccountGroup.DefaultCellStyle = DataGridViewCellStyle23
        Me.AccountGroup.Frozen = True
        Me.AccountGroup.HeaderText = "계정그룹"
        Me.AccountGroup.Name = "AccountGroup"
        Me.AccountGroup.ReadOnly = True
        '
        'PriceBudgetTot
        '
        Me.PriceBudgetTot.DataPropertyName = "PriceBudgetTot"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle24.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PriceBudgetTot.DefaultCellStyle = DataGridViewCellStyle24
        Me.PriceBudgetTot.Frozen = True
        Me.PriceBudgetTot.HeaderText = "예산합계"
        Me.PriceBudgetTot.Name = "PriceBudgetTot"
        Me.PriceBudgetTot.ReadOnly = True
        Me.PriceBudgetTot.Width = 90
        '
        'PriceBudgetRate
        '
        Me.PriceBudgetRate.DataPropertyName = "PriceBudgetRate"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.ForeColor = System.Drawing.Color.Gray
        Me.PriceBudgetRate.DefaultCellStyle = DataGridViewCellStyle25
        Me.PriceBudgetRate.Frozen = True
        Me.PriceBudgetRate.HeaderText = "예산비율"
        Me.PriceBudgetRate.Name = "PriceBudgetRate"
        Me.PriceBudgetRate.ReadOnly = True
        Me.PriceBudgetRate.Width = 70
        '
        'PriceRealTot
        '
        Me.PriceRealTot.DataPropertyName = "PriceRealTot"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PriceRealTot.DefaultCellStyle = DataGridViewCellStyle26
        Me.PriceRealTot.Frozen = True
        Me.PriceRealTot.HeaderText = "실적합계"
        Me.PriceRealTot.Name = "PriceRealTot"
        Me.PriceRealTot.ReadOnly = True
        Me.PriceRealTot.Width = 70
        '
        'PriceRealRate
        '
        Me.PriceRealRate.DataPropertyName = "PriceRealRate"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.ForeColor = System.Drawing.Color.Gray
        Me.PriceRealRate.DefaultCellStyle = DataGridViewCellStyle27
        Me.PriceRealRate.Frozen = True
        Me.PriceRealRate.HeaderText = "실적비율"
        Me.PriceRealRate.Name = "PriceRealRate"
        Me.PriceRealRate.ReadOnly = True
        Me.PriceRealRate.Width = 70
        '
        'PriceGapTot
        '
        Me.PriceGapTot.DataPropertyName = "PriceGapTot"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PriceGapTot.DefaultCellStyle = DataGridViewCellStyle28
        Me.PriceGapTot.Frozen = True
        Me.PriceGapTot.HeaderText = "차액합계"
        Me.PriceGapTot.Name = "PriceGapTot"
        Me.PriceGapTot.ReadOnly = True
        Me.PriceGapTot.Width = 70
        '
        'PriceGapRate
        '
        Me.PriceGapRate.DataPropertyName = "PriceGapRate"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.ForeColor = System.Drawing.Color.Gray
        Me.PriceGapRate.DefaultCellStyle = DataGridViewCellStyle29
        Me.PriceGapRate.Frozen = True
        Me.PriceGapRate.HeaderText = "차액비율"
        Me.PriceGapRate.Name = "PriceGapRate"
        Me.PriceGapRate.ReadOnly = True
        Me.PriceGapRate.Width = 70
        '
        'ModifyTF
        '
        Me.ModifyTF.DataPropertyName = "ModifyTF"
        Me.ModifyTF.HeaderText = "ModifyTF"
        Me.ModifyTF.Name = "ModifyTF"
        Me.ModifyTF.ReadOnly = True
        Me.ModifyTF.Visible = False
        '
        'AccountIdx
        '
        Me.AccountIdx.DataPropertyName = "AccountIdx"
        Me.AccountIdx.HeaderText = "AccountIdx"
        Me.AccountIdx.Name = "AccountIdx"
        Me.AccountIdx.ReadOnly = True
        Me.AccountIdx.Visible = False
        '
        'AccountSumText
        '
        Me.AccountSumText.DataPropertyName = "AccountSumText"
        Me.AccountSumText.HeaderText = "AccountSumText"
        Me.AccountSumText.Name = "AccountSumText"
        Me.AccountSumText.ReadOnly = True
        Me.AccountSumText.Visible = False
        '
        'InOutDiv
        '
        Me.InOutDiv.DataPropertyName = "InOutDiv"
        Me.InOutDiv.HeaderText = "InOutDiv"
        Me.InOutDiv.Name = "InOutDiv"
        Me.InOutDiv.Visible = False
        '
        'frmBudgetReg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1256, 666)
        Me.Name = "frmBudgetReg"
        Me.Text = "예산 등록"
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.pnTopButton.ResumeLayout(False)
        Me.pnlContents.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvGoods, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvGoods As Quariza.VistaGrid
    Friend WithEvents dtpSearchDoDate As Quariza.PriviNixDateTermPicker
    Friend WithEvents AccountName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountGroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceBudgetTot As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceBudgetRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceRealTot As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceRealRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceGapTot As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceGapRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModifyTF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountSumText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InOutDiv As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
