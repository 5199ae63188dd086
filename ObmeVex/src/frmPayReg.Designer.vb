<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPayReg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPayReg))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvList = New Quariza.VistaGrid()
        Me.SelectTF = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DoDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayCompany = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AccountName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiptDivText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceNon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BankAccount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayClose1TF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayClose2TF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayClose3TF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EditDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AccountIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BankType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiptDiv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtpDate = New Quariza.PriviNixDateTermPicker()
        Me.pnlStatus.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.pnTopButton.SuspendLayout()
        Me.pnlContents.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'lblText5
        '
        Me.lblText5.Location = New System.Drawing.Point(808, 0)
        Me.lblText5.Size = New System.Drawing.Size(448, 26)
        '
        'lblText4
        '
        Me.lblText4.Size = New System.Drawing.Size(248, 26)
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.dtpDate)
        Me.pnlSearch.Controls.SetChildIndex(Me.txtKeyword, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.dtpDate, 0)
        '
        'txtKeyword
        '
        Me.txtKeyword.Location = New System.Drawing.Point(256, 8)
        '
        'pnlContents
        '
        Me.pnlContents.Controls.Add(Me.dgvList)
        '
        'ToolTip1
        '
        Me.ToolTip1.SetToolTip(Me.btnParentInit, "Ctrl + I")
        Me.ToolTip1.SetToolTip(Me.btnParentSave, "Ctrl + S")
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(384, 8)
        '
        'dgvList
        '
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AllowUserToDeleteRows = False
        Me.dgvList.AllowUserToOrderColumns = True
        Me.dgvList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgvList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvList.BackgroundColor = System.Drawing.Color.White
        Me.dgvList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvList.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgvList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvList.ColumnHeadersHeight = 24
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectTF, Me.DoDate, Me.PayCompany, Me.DetailMemo, Me.AccountName, Me.TypeText, Me.ReceiptDivText, Me.GoodsPrice, Me.GoodsPriceNon, Me.GoodsTax, Me.BankAccount, Me.PayClose1TF, Me.PayClose2TF, Me.PayClose3TF, Me.EditDate, Me.DateIdx, Me.PayIdx, Me.AccountIdx, Me.BankType, Me.ReceiptDiv})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvList.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvList.fnCurrentListItemKey = ""
        Me.dgvList.fnDataUpdateTF = False
        Me.dgvList.fnFullRowSelectTF = True
        Me.dgvList.fnSelectedIndex = -1
        Me.dgvList.fnSetColumnSizeSaveTF = True
        Me.dgvList.fnSetColumnSizeSaveXMLTF = False
        Me.dgvList.fnSetEnterToTabTF = False
        Me.dgvList.fnSetHearderCombineTF = False
        Me.dgvList.fnSetShowRowNumber = False
        Me.dgvList.fnUseFilterTF = False
        Me.dgvList.fnUseFinderTF = True
        Me.dgvList.fnUseHideTF = True
        Me.dgvList.fnUseTopRowTF = False
        Me.dgvList.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvList.Location = New System.Drawing.Point(0, 0)
        Me.dgvList.Name = "dgvList"
        Me.dgvList.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle4.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvList.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvList.RowHeadersVisible = False
        Me.dgvList.RowHeadersWidth = 32
        Me.dgvList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvList.RowTemplate.Height = 23
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvList.ShowCellErrors = False
        Me.dgvList.ShowEditingIcon = False
        Me.dgvList.ShowRowErrors = False
        Me.dgvList.Size = New System.Drawing.Size(1240, 536)
        Me.dgvList.TabIndex = 4
        '
        'SelectTF
        '
        Me.SelectTF.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SelectTF.DataPropertyName = "SelectTF"
        Me.SelectTF.Frozen = True
        Me.SelectTF.HeaderText = "선택"
        Me.SelectTF.Name = "SelectTF"
        Me.SelectTF.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.SelectTF.TrueValue = ""
        Me.SelectTF.Width = 40
        '
        'DoDate
        '
        Me.DoDate.DataPropertyName = "DoDate"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DoDate.DefaultCellStyle = DataGridViewCellStyle5
        Me.DoDate.Frozen = True
        Me.DoDate.HeaderText = "일자"
        Me.DoDate.Name = "DoDate"
        Me.DoDate.Width = 80
        '
        'PayCompany
        '
        Me.PayCompany.DataPropertyName = "PayCompany"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PayCompany.DefaultCellStyle = DataGridViewCellStyle6
        Me.PayCompany.Frozen = True
        Me.PayCompany.HeaderText = "거래처"
        Me.PayCompany.Name = "PayCompany"
        '
        'DetailMemo
        '
        Me.DetailMemo.DataPropertyName = "DetailMemo"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DetailMemo.DefaultCellStyle = DataGridViewCellStyle7
        Me.DetailMemo.Frozen = True
        Me.DetailMemo.HeaderText = "내용"
        Me.DetailMemo.Name = "DetailMemo"
        Me.DetailMemo.Width = 150
        '
        'AccountName
        '
        Me.AccountName.DataPropertyName = "AccountName"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.AccountName.DefaultCellStyle = DataGridViewCellStyle8
        Me.AccountName.HeaderText = "계정과목"
        Me.AccountName.Name = "AccountName"
        '
        'TypeText
        '
        Me.TypeText.DataPropertyName = "TypeText"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TypeText.DefaultCellStyle = DataGridViewCellStyle9
        Me.TypeText.HeaderText = "지불방법"
        Me.TypeText.Name = "TypeText"
        '
        'ReceiptDivText
        '
        Me.ReceiptDivText.DataPropertyName = "ReceiptDivText"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ReceiptDivText.DefaultCellStyle = DataGridViewCellStyle10
        Me.ReceiptDivText.HeaderText = "증빙방법"
        Me.ReceiptDivText.Name = "ReceiptDivText"
        Me.ReceiptDivText.Width = 60
        '
        'GoodsPrice
        '
        Me.GoodsPrice.DataPropertyName = "GoodsPrice"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsPrice.DefaultCellStyle = DataGridViewCellStyle11
        Me.GoodsPrice.HeaderText = "합계금액"
        Me.GoodsPrice.Name = "GoodsPrice"
        Me.GoodsPrice.Width = 80
        '
        'GoodsPriceNon
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsPriceNon.DefaultCellStyle = DataGridViewCellStyle12
        Me.GoodsPriceNon.HeaderText = "공급금액"
        Me.GoodsPriceNon.Name = "GoodsPriceNon"
        Me.GoodsPriceNon.ReadOnly = True
        Me.GoodsPriceNon.Width = 80
        '
        'GoodsTax
        '
        Me.GoodsTax.DataPropertyName = "GoodsTax"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsTax.DefaultCellStyle = DataGridViewCellStyle13
        Me.GoodsTax.HeaderText = "부가세"
        Me.GoodsTax.Name = "GoodsTax"
        Me.GoodsTax.Width = 80
        '
        'BankAccount
        '
        Me.BankAccount.DataPropertyName = "BankAccount"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BankAccount.DefaultCellStyle = DataGridViewCellStyle14
        Me.BankAccount.HeaderText = "계좌정보"
        Me.BankAccount.Name = "BankAccount"
        '
        'PayClose1TF
        '
        Me.PayClose1TF.DataPropertyName = "Close1TF"
        Me.PayClose1TF.HeaderText = "1차"
        Me.PayClose1TF.Name = "PayClose1TF"
        Me.PayClose1TF.ReadOnly = True
        Me.PayClose1TF.Width = 40
        '
        'PayClose2TF
        '
        Me.PayClose2TF.DataPropertyName = "Close2TF"
        Me.PayClose2TF.HeaderText = "2차"
        Me.PayClose2TF.Name = "PayClose2TF"
        Me.PayClose2TF.ReadOnly = True
        Me.PayClose2TF.Width = 40
        '
        'PayClose3TF
        '
        Me.PayClose3TF.DataPropertyName = "Close3TF"
        Me.PayClose3TF.HeaderText = "입금"
        Me.PayClose3TF.Name = "PayClose3TF"
        Me.PayClose3TF.ReadOnly = True
        Me.PayClose3TF.Width = 40
        '
        'EditDate
        '
        Me.EditDate.DataPropertyName = "EditDate"
        Me.EditDate.HeaderText = "수정일시"
        Me.EditDate.Name = "EditDate"
        Me.EditDate.ReadOnly = True
        '
        'DateIdx
        '
        Me.DateIdx.DataPropertyName = "DateIdx"
        Me.DateIdx.HeaderText = "DateIdx"
        Me.DateIdx.Name = "DateIdx"
        Me.DateIdx.Visible = False
        '
        'PayIdx
        '
        Me.PayIdx.DataPropertyName = "PayIdx"
        Me.PayIdx.HeaderText = "PayIdx"
        Me.PayIdx.Name = "PayIdx"
        Me.PayIdx.Visible = False
        '
        'AccountIdx
        '
        Me.AccountIdx.DataPropertyName = "AccountIdx"
        Me.AccountIdx.HeaderText = "AccountIdx"
        Me.AccountIdx.Name = "AccountIdx"
        Me.AccountIdx.Visible = False
        '
        'BankType
        '
        Me.BankType.DataPropertyName = "BankType"
        Me.BankType.HeaderText = "BankType"
        Me.BankType.Name = "BankType"
        Me.BankType.Visible = False
        '
        'ReceiptDiv
        '
        Me.ReceiptDiv.DataPropertyName = "ReceiptDiv"
        Me.ReceiptDiv.HeaderText = "ReceiptDiv"
        Me.ReceiptDiv.Name = "ReceiptDiv"
        Me.ReceiptDiv.Visible = False
        '
        'dtpDate
        '
        Me.dtpDate.BackColor = System.Drawing.Color.Transparent
        Me.dtpDate.fnSetCalendarEnentEnabled = False
        Me.dtpDate.fnSetCustomFormat = "yyyy-MM-dd"
        Me.dtpDate.fnSetCustomFormatUseTF = False
        Me.dtpDate.fnSetEnterToTabTF = False
        Me.dtpDate.fnSetMaxTerm = 36
        Me.dtpDate.fnSetPreNextTerm = Quariza.PriviNixDateTermPicker.PreNextTermDiv.Month
        Me.dtpDate.fnSetViewDefaultTerm = True
        Me.dtpDate.fnSetViewTermEnabled = True
        Me.dtpDate.Location = New System.Drawing.Point(8, 8)
        Me.dtpDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(240, 21)
        Me.dtpDate.TabIndex = 457
        Me.ToolTip1.SetToolTip(Me.dtpDate, "재고 실사 기준일")
        '
        'frmPayReg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1256, 666)
        Me.Name = "frmPayReg"
        Me.Text = "경비 관리"
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.pnTopButton.ResumeLayout(False)
        Me.pnlContents.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvList As Quariza.VistaGrid
    Friend WithEvents dtpDate As Quariza.PriviNixDateTermPicker
    Friend WithEvents SelectTF As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DoDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PayCompany As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DetailMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReceiptDivText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPriceNon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BankAccount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PayClose1TF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PayClose2TF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PayClose3TF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EditDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PayIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BankType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReceiptDiv As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
