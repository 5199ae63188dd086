<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSelectFoodDIvName
    Inherits ObmeVex.frm1ShowDialogParent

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectFoodDIvName))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnAdd = New Quariza.PriviNixButtonTop()
        Me.btnSearch = New Quariza.PriviNixButtonTop()
        Me.txtKeyword = New Quariza.VistaBox()
        Me.dgvList = New Quariza.VistaGrid()
        Me.SelectTF = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.FoodDIvName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FoodDivIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rdoSelect = New System.Windows.Forms.RadioButton()
        Me.rdoNew = New System.Windows.Forms.RadioButton()
        Me.txtFoodDivName = New Quariza.VistaBox()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(496, 631)
        Me.btnCancel.TabIndex = 7
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(400, 631)
        Me.btnOK.TabIndex = 6
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnAdd.fnSoftButton = False
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(496, 14)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.SetImageXGap = 0
        Me.btnAdd.SetImageYGap = 0
        Me.btnAdd.SetXGap = 0
        Me.btnAdd.SetYGap = 0
        Me.btnAdd.Size = New System.Drawing.Size(88, 24)
        Me.btnAdd.TabIndex = 8
        Me.btnAdd.TabStop = False
        Me.btnAdd.Text = "구분설정"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnSearch.fnSoftButton = False
        Me.btnSearch.Image = CType(resources.GetObject("btnSearch.Image"), System.Drawing.Image)
        Me.btnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSearch.Location = New System.Drawing.Point(256, 46)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.SetImageXGap = 0
        Me.btnSearch.SetImageYGap = 0
        Me.btnSearch.SetXGap = 8
        Me.btnSearch.SetYGap = 0
        Me.btnSearch.Size = New System.Drawing.Size(80, 24)
        Me.btnSearch.TabIndex = 4
        Me.btnSearch.Tag = "UseTF"
        Me.btnSearch.Text = "조회"
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'txtKeyword
        '
        Me.txtKeyword.fnInputAutoComma = False
        Me.txtKeyword.fnInputDecimalPoint = False
        Me.txtKeyword.fnInputMinus = False
        Me.txtKeyword.fnInputNumber = False
        Me.txtKeyword.fnInputPlus = False
        Me.txtKeyword.fnInputRequire = False
        Me.txtKeyword.fnSetBackColorChange = True
        Me.txtKeyword.fnSetEnterToTabTF = False
        Me.txtKeyword.fnTextDefault = "리스트 검색"
        Me.txtKeyword.Location = New System.Drawing.Point(96, 48)
        Me.txtKeyword.MaxLength = 100
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(152, 21)
        Me.txtKeyword.TabIndex = 3
        '
        'dgvList
        '
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AllowUserToDeleteRows = False
        Me.dgvList.AllowUserToOrderColumns = True
        Me.dgvList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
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
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectTF, Me.FoodDIvName, Me.FoodDivIdx})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvList.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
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
        Me.dgvList.Location = New System.Drawing.Point(96, 80)
        Me.dgvList.MultiSelect = False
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
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvList.ShowCellErrors = False
        Me.dgvList.ShowEditingIcon = False
        Me.dgvList.ShowRowErrors = False
        Me.dgvList.Size = New System.Drawing.Size(488, 544)
        Me.dgvList.StandardTab = True
        Me.dgvList.TabIndex = 5
        '
        'SelectTF
        '
        Me.SelectTF.DataPropertyName = "SelectTF"
        Me.SelectTF.HeaderText = "선택"
        Me.SelectTF.Name = "SelectTF"
        Me.SelectTF.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SelectTF.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.SelectTF.Visible = False
        Me.SelectTF.Width = 40
        '
        'FoodDIvName
        '
        Me.FoodDIvName.DataPropertyName = "FoodDIvName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.FoodDIvName.DefaultCellStyle = DataGridViewCellStyle5
        Me.FoodDIvName.HeaderText = "구분명"
        Me.FoodDIvName.Name = "FoodDIvName"
        Me.FoodDIvName.ReadOnly = True
        Me.FoodDIvName.Width = 200
        '
        'FoodDivIdx
        '
        Me.FoodDivIdx.DataPropertyName = "FoodDivIdx"
        Me.FoodDivIdx.HeaderText = "FoodDivIdx"
        Me.FoodDivIdx.Name = "FoodDivIdx"
        Me.FoodDivIdx.Visible = False
        '
        'rdoSelect
        '
        Me.rdoSelect.BackColor = System.Drawing.Color.Transparent
        Me.rdoSelect.Checked = True
        Me.rdoSelect.Location = New System.Drawing.Point(16, 48)
        Me.rdoSelect.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoSelect.Name = "rdoSelect"
        Me.rdoSelect.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoSelect.Size = New System.Drawing.Size(80, 21)
        Me.rdoSelect.TabIndex = 2
        Me.rdoSelect.TabStop = True
        Me.rdoSelect.Text = "선택"
        Me.rdoSelect.UseVisualStyleBackColor = False
        '
        'rdoNew
        '
        Me.rdoNew.BackColor = System.Drawing.Color.Transparent
        Me.rdoNew.Location = New System.Drawing.Point(16, 16)
        Me.rdoNew.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoNew.Name = "rdoNew"
        Me.rdoNew.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoNew.Size = New System.Drawing.Size(80, 21)
        Me.rdoNew.TabIndex = 0
        Me.rdoNew.Text = "신규입력"
        Me.rdoNew.UseVisualStyleBackColor = False
        '
        'txtFoodDivName
        '
        Me.txtFoodDivName.fnInputAutoComma = False
        Me.txtFoodDivName.fnInputDecimalPoint = False
        Me.txtFoodDivName.fnInputMinus = False
        Me.txtFoodDivName.fnInputNumber = False
        Me.txtFoodDivName.fnInputPlus = False
        Me.txtFoodDivName.fnInputRequire = False
        Me.txtFoodDivName.fnSetBackColorChange = True
        Me.txtFoodDivName.fnSetEnterToTabTF = False
        Me.txtFoodDivName.fnTextDefault = ""
        Me.txtFoodDivName.Location = New System.Drawing.Point(96, 16)
        Me.txtFoodDivName.MaxLength = 100
        Me.txtFoodDivName.Name = "txtFoodDivName"
        Me.txtFoodDivName.Size = New System.Drawing.Size(240, 21)
        Me.txtFoodDivName.TabIndex = 1
        '
        'frmSelectFoodDIvName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(592, 663)
        Me.Controls.Add(Me.txtFoodDivName)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.rdoSelect)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.rdoNew)
        Me.Controls.Add(Me.txtKeyword)
        Me.Controls.Add(Me.dgvList)
        Me.Name = "frmSelectFoodDIvName"
        Me.Text = "주/부식 구분"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.dgvList, 0)
        Me.Controls.SetChildIndex(Me.txtKeyword, 0)
        Me.Controls.SetChildIndex(Me.rdoNew, 0)
        Me.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.Controls.SetChildIndex(Me.rdoSelect, 0)
        Me.Controls.SetChildIndex(Me.btnAdd, 0)
        Me.Controls.SetChildIndex(Me.txtFoodDivName, 0)
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnAdd As Quariza.PriviNixButtonTop
    Public WithEvents btnSearch As Quariza.PriviNixButtonTop
    Friend WithEvents txtKeyword As Quariza.VistaBox
    Friend WithEvents dgvList As Quariza.VistaGrid
    Friend WithEvents rdoSelect As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNew As System.Windows.Forms.RadioButton
    Friend WithEvents txtFoodDivName As Quariza.VistaBox
    Friend WithEvents SelectTF As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents FoodDIvName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FoodDivIdx As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
