<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVistaListSize
    Inherits System.Windows.Forms.Form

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvColumns = New System.Windows.Forms.DataGridView()
        Me.colHeaderText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colShowTF = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colColumnWidth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDisplayIndex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFrozenTF = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.dgvColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvColumns
        '
        Me.dgvColumns.AllowUserToAddRows = False
        Me.dgvColumns.AllowUserToDeleteRows = False
        Me.dgvColumns.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colHeaderText, Me.colShowTF, Me.colColumnWidth, Me.colDisplayIndex, Me.colFrozenTF})
        Me.dgvColumns.Location = New System.Drawing.Point(12, 12)
        Me.dgvColumns.Name = "dgvColumns"
        Me.dgvColumns.RowHeadersVisible = False
        Me.dgvColumns.Size = New System.Drawing.Size(400, 300)
        Me.dgvColumns.TabIndex = 0
        '
        'colHeaderText
        '
        Me.colHeaderText.DataPropertyName = "HeaderText"
        Me.colHeaderText.HeaderText = "항목"
        Me.colHeaderText.Name = "colHeaderText"
        Me.colHeaderText.ReadOnly = True
        Me.colHeaderText.Width = 150
        '
        'colShowTF
        '
        Me.colShowTF.DataPropertyName = "ShowTF"
        Me.colShowTF.HeaderText = "표시"
        Me.colShowTF.Name = "colShowTF"
        Me.colShowTF.Width = 50
        '
        'colColumnWidth
        '
        Me.colColumnWidth.DataPropertyName = "ColumnWidth"
        Me.colColumnWidth.HeaderText = "너비"
        Me.colColumnWidth.Name = "colColumnWidth"
        Me.colColumnWidth.Width = 60
        '
        'colDisplayIndex
        '
        Me.colDisplayIndex.DataPropertyName = "DisplayIndex"
        Me.colDisplayIndex.HeaderText = "순서"
        Me.colDisplayIndex.Name = "colDisplayIndex"
        Me.colDisplayIndex.Width = 60
        '
        'colFrozenTF
        '
        Me.colFrozenTF.DataPropertyName = "FrozenTF"
        Me.colFrozenTF.HeaderText = "고정"
        Me.colFrozenTF.Name = "colFrozenTF"
        Me.colFrozenTF.Width = 50
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(148, 322)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(84, 26)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "저장"
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(238, 322)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(84, 26)
        Me.btnReset.TabIndex = 2
        Me.btnReset.Text = "초기화"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(328, 322)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(84, 26)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "닫기"
        '
        'frmVistaListSize
        '
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(424, 360)
        Me.Controls.Add(Me.dgvColumns)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVistaListSize"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "목록 크기 설정"
        CType(Me.dgvColumns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvColumns As System.Windows.Forms.DataGridView
    Friend WithEvents colHeaderText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colShowTF As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colColumnWidth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDisplayIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFrozenTF As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
