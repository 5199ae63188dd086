<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVistaGridReplace
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.btnCancel = New Quariza.PriviNixButtonTop
        Me.Panel1 = New Quariza.VistaFlatPanel
        Me.txtAdd = New Quariza.VistaBox
        Me.rdoDiv = New System.Windows.Forms.Panel
        Me.rdoDiv_Front = New System.Windows.Forms.RadioButton
        Me.rdoDiv_End = New System.Windows.Forms.RadioButton
        Me.txtTo = New Quariza.VistaBox
        Me.txtFrom = New Quariza.VistaBox
        Me.btnAdd = New Quariza.PriviNixButtonTop
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnReplace = New Quariza.PriviNixButtonTop
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbl = New System.Windows.Forms.Label
        Me.dgvSize = New Quariza.VistaGrid
        Me.ColumnName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SelectTF = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.HeaderText = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnOK = New Quariza.PriviNixButtonTop
        Me.Panel1.SuspendLayout()
        Me.rdoDiv.SuspendLayout()
        CType(Me.dgvSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.fnSoftButton = True
        Me.btnCancel.Image = My.Resources.Resources.cross
        Me.btnCancel.Location = New System.Drawing.Point(596, 319)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.SetImageXGap = 0
        Me.btnCancel.SetImageYGap = 0
        Me.btnCancel.SetXGap = 0
        Me.btnCancel.SetYGap = 0
        Me.btnCancel.Size = New System.Drawing.Size(88, 24)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "닫기"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel1.Controls.Add(Me.txtAdd)
        Me.Panel1.Controls.Add(Me.rdoDiv)
        Me.Panel1.Controls.Add(Me.txtTo)
        Me.Panel1.Controls.Add(Me.txtFrom)
        Me.Panel1.Controls.Add(Me.btnAdd)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.btnReplace)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lbl)
        Me.Panel1.Controls.Add(Me.dgvSize)
        Me.Panel1.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.Panel1.fnSetText = "선택한 컬럼의 내용을 변경합니다."
        Me.Panel1.fnTitleVisibleTF = True
        Me.Panel1.Location = New System.Drawing.Point(8, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.Panel1.Size = New System.Drawing.Size(676, 307)
        Me.Panel1.TabIndex = 0
        '
        'txtAdd
        '
        Me.txtAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdd.fnAutoTrimTF = False
        Me.txtAdd.fnInputAutoComma = False
        Me.txtAdd.fnInputDecimalPoint = False
        Me.txtAdd.fnInputMinus = False
        Me.txtAdd.fnInputNumber = False
        Me.txtAdd.fnInputPlus = False
        Me.txtAdd.fnInputRequire = False
        Me.txtAdd.fnSetBackColorChange = True
        Me.txtAdd.fnSetEnterToTabTF = False
        Me.txtAdd.fnTextDefault = ""
        Me.txtAdd.Location = New System.Drawing.Point(336, 176)
        Me.txtAdd.MaxLength = 100
        Me.txtAdd.Name = "txtAdd"
        Me.txtAdd.Size = New System.Drawing.Size(224, 21)
        Me.txtAdd.TabIndex = 7
        Me.txtAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rdoDiv
        '
        Me.rdoDiv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoDiv.BackColor = System.Drawing.Color.Transparent
        Me.rdoDiv.Controls.Add(Me.rdoDiv_Front)
        Me.rdoDiv.Controls.Add(Me.rdoDiv_End)
        Me.rdoDiv.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.rdoDiv.Location = New System.Drawing.Point(336, 206)
        Me.rdoDiv.Name = "rdoDiv"
        Me.rdoDiv.Size = New System.Drawing.Size(224, 24)
        Me.rdoDiv.TabIndex = 8
        Me.rdoDiv.Visible = False
        '
        'rdoDiv_Front
        '
        Me.rdoDiv_Front.BackColor = System.Drawing.Color.Transparent
        Me.rdoDiv_Front.Checked = True
        Me.rdoDiv_Front.Location = New System.Drawing.Point(0, 0)
        Me.rdoDiv_Front.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoDiv_Front.Name = "rdoDiv_Front"
        Me.rdoDiv_Front.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoDiv_Front.Size = New System.Drawing.Size(88, 24)
        Me.rdoDiv_Front.TabIndex = 0
        Me.rdoDiv_Front.TabStop = True
        Me.rdoDiv_Front.Text = "앞에 추가"
        Me.rdoDiv_Front.UseVisualStyleBackColor = False
        '
        'rdoDiv_End
        '
        Me.rdoDiv_End.BackColor = System.Drawing.Color.Transparent
        Me.rdoDiv_End.Location = New System.Drawing.Point(88, 0)
        Me.rdoDiv_End.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoDiv_End.Name = "rdoDiv_End"
        Me.rdoDiv_End.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoDiv_End.Size = New System.Drawing.Size(88, 24)
        Me.rdoDiv_End.TabIndex = 1
        Me.rdoDiv_End.Text = "뒤에 추가"
        Me.rdoDiv_End.UseVisualStyleBackColor = False
        '
        'txtTo
        '
        Me.txtTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTo.fnAutoTrimTF = False
        Me.txtTo.fnInputAutoComma = False
        Me.txtTo.fnInputDecimalPoint = False
        Me.txtTo.fnInputMinus = False
        Me.txtTo.fnInputNumber = False
        Me.txtTo.fnInputPlus = False
        Me.txtTo.fnInputRequire = False
        Me.txtTo.fnSetBackColorChange = True
        Me.txtTo.fnSetEnterToTabTF = False
        Me.txtTo.fnTextDefault = ""
        Me.txtTo.Location = New System.Drawing.Point(336, 120)
        Me.txtTo.MaxLength = 100
        Me.txtTo.Name = "txtTo"
        Me.txtTo.Size = New System.Drawing.Size(224, 21)
        Me.txtTo.TabIndex = 4
        Me.txtTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFrom
        '
        Me.txtFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFrom.fnAutoTrimTF = False
        Me.txtFrom.fnInputAutoComma = False
        Me.txtFrom.fnInputDecimalPoint = False
        Me.txtFrom.fnInputMinus = False
        Me.txtFrom.fnInputNumber = False
        Me.txtFrom.fnInputPlus = False
        Me.txtFrom.fnInputRequire = False
        Me.txtFrom.fnSetBackColorChange = True
        Me.txtFrom.fnSetEnterToTabTF = False
        Me.txtFrom.fnTextDefault = ""
        Me.txtFrom.Location = New System.Drawing.Point(336, 86)
        Me.txtFrom.MaxLength = 100
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.Size = New System.Drawing.Size(224, 21)
        Me.txtFrom.TabIndex = 2
        Me.txtFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.fnSoftButton = False
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(568, 174)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.SetImageXGap = 0
        Me.btnAdd.SetImageYGap = 0
        Me.btnAdd.SetXGap = 0
        Me.btnAdd.SetYGap = 0
        Me.btnAdd.Size = New System.Drawing.Size(88, 24)
        Me.btnAdd.TabIndex = 9
        Me.btnAdd.Text = "추가하기"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(248, 176)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 21)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "추가할 내용"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnReplace
        '
        Me.btnReplace.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReplace.fnSoftButton = False
        Me.btnReplace.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReplace.Location = New System.Drawing.Point(568, 118)
        Me.btnReplace.Name = "btnReplace"
        Me.btnReplace.SetImageXGap = 0
        Me.btnReplace.SetImageYGap = 0
        Me.btnReplace.SetXGap = 0
        Me.btnReplace.SetYGap = 0
        Me.btnReplace.Size = New System.Drawing.Size(88, 24)
        Me.btnReplace.TabIndex = 5
        Me.btnReplace.Text = "바꾸기"
        Me.btnReplace.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(248, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 21)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "바꿀 내용"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl
        '
        Me.lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl.BackColor = System.Drawing.Color.Transparent
        Me.lbl.Location = New System.Drawing.Point(256, 86)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(80, 21)
        Me.lbl.TabIndex = 1
        Me.lbl.Text = "찾을 내용"
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgvSize
        '
        Me.dgvSize.AllowUserToAddRows = False
        Me.dgvSize.AllowUserToDeleteRows = False
        Me.dgvSize.AllowUserToOrderColumns = True
        Me.dgvSize.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgvSize.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSize.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSize.BackgroundColor = System.Drawing.Color.White
        Me.dgvSize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvSize.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSize.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSize.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSize.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnName, Me.SelectTF, Me.HeaderText})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSize.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSize.fnCurrentListItemKey = ""
        Me.dgvSize.fnDataUpdateTF = False
        Me.dgvSize.fnFullRowSelectTF = True
        Me.dgvSize.fnSelectedIndex = -1
        Me.dgvSize.fnSetColumnSizeSaveTF = False
        Me.dgvSize.fnSetColumnSizeSaveXMLTF = True
        Me.dgvSize.fnSetEnterToTabTF = False
        Me.dgvSize.fnSetHearderCombineTF = False
        Me.dgvSize.fnSetShowRowNumber = False
        Me.dgvSize.fnUseFilterTF = False
        Me.dgvSize.fnUseFinderTF = True
        Me.dgvSize.fnUseHideTF = False
        Me.dgvSize.fnUseTopRowTF = False
        Me.dgvSize.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvSize.Location = New System.Drawing.Point(16, 40)
        Me.dgvSize.Name = "dgvSize"
        Me.dgvSize.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSize.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvSize.RowHeadersVisible = False
        Me.dgvSize.RowHeadersWidth = 45
        Me.dgvSize.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSize.RowTemplate.Height = 23
        Me.dgvSize.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvSize.ShowCellErrors = False
        Me.dgvSize.ShowEditingIcon = False
        Me.dgvSize.ShowRowErrors = False
        Me.dgvSize.Size = New System.Drawing.Size(218, 250)
        Me.dgvSize.TabIndex = 0
        '
        'ColumnName
        '
        Me.ColumnName.DataPropertyName = "ColumnName"
        Me.ColumnName.HeaderText = "ColumnName"
        Me.ColumnName.Name = "ColumnName"
        Me.ColumnName.ReadOnly = True
        Me.ColumnName.Visible = False
        '
        'SelectTF
        '
        Me.SelectTF.HeaderText = "선택"
        Me.SelectTF.Name = "SelectTF"
        Me.SelectTF.Width = 40
        '
        'HeaderText
        '
        Me.HeaderText.DataPropertyName = "HeaderText"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.HeaderText.DefaultCellStyle = DataGridViewCellStyle5
        Me.HeaderText.HeaderText = "컬럼명"
        Me.HeaderText.Name = "HeaderText"
        Me.HeaderText.ReadOnly = True
        Me.HeaderText.Width = 150
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.fnSoftButton = True
        Me.btnOK.Image = My.Resources.Resources.accept
        Me.btnOK.Location = New System.Drawing.Point(500, 319)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.SetImageXGap = 0
        Me.btnOK.SetImageYGap = 0
        Me.btnOK.SetXGap = 0
        Me.btnOK.SetYGap = 0
        Me.btnOK.Size = New System.Drawing.Size(88, 24)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "확인"
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnOK.Visible = False
        '
        'frmVistaGridReplace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(692, 351)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnOK)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(348, 390)
        Me.Name = "frmVistaGridReplace"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "바꾸기/추가히기"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.rdoDiv.ResumeLayout(False)
        CType(Me.dgvSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As PriviNixButtonTop
    Friend WithEvents Panel1 As VistaFlatPanel
    Friend WithEvents dgvSize As VistaGrid
    Friend WithEvents ColumnName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SelectTF As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents HeaderText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnOK As PriviNixButtonTop
    Friend WithEvents txtAdd As VistaBox
    Friend WithEvents txtTo As VistaBox
    Friend WithEvents txtFrom As VistaBox
    Friend WithEvents btnAdd As PriviNixButtonTop
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnReplace As PriviNixButtonTop
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents rdoDiv As System.Windows.Forms.Panel
    Friend WithEvents rdoDiv_Front As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDiv_End As System.Windows.Forms.RadioButton
End Class
