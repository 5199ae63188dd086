Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNoteDeny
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
        Me.components = New System.ComponentModel.Container()
        Me.VistaFlatPanel1 = New Quariza.VistaFlatPanel()
        Me.btnViewModify = New Quariza.PriviNixButtonTop()
        Me.lvList = New Quariza.VistaList()
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VistaFlatPanel1.SuspendLayout
        Me.SuspendLayout
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(272, 512)
        Me.btnOk.Visible = false
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(368, 512)
        '
        'VistaFlatPanel1
        '
        Me.VistaFlatPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227,Byte),Integer), CType(CType(243,Byte),Integer), CType(CType(242,Byte),Integer))
        Me.VistaFlatPanel1.Controls.Add(Me.btnViewModify)
        Me.VistaFlatPanel1.Controls.Add(Me.lvList)
        Me.VistaFlatPanel1.fnColorType = Quariza.VistaFlatPanel.ColorType.LightMode
        Me.VistaFlatPanel1.fnSetText = "메시지 수신 여부를 관리합니다."
        Me.VistaFlatPanel1.fnTitleVisibleTF = true
        Me.VistaFlatPanel1.Location = New System.Drawing.Point(8, 8)
        Me.VistaFlatPanel1.Name = "VistaFlatPanel1"
        Me.VistaFlatPanel1.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.VistaFlatPanel1.Size = New System.Drawing.Size(448, 496)
        Me.VistaFlatPanel1.TabIndex = 10
        '
        'btnViewModify
        '
        Me.btnViewModify.fnSoftButton = false
        Me.btnViewModify.Location = New System.Drawing.Point(312, 456)
        Me.btnViewModify.Name = "btnViewModify"
        Me.btnViewModify.SetImageXGap = 0
        Me.btnViewModify.SetImageYGap = 0
        Me.btnViewModify.SetXGap = 0
        Me.btnViewModify.SetYGap = 0
        Me.btnViewModify.Size = New System.Drawing.Size(120, 23)
        Me.btnViewModify.TabIndex = 47
        Me.btnViewModify.Text = "표시 변경"
        Me.btnViewModify.UseVisualStyleBackColor = true
        '
        'lvList
        '
        Me.lvList.AllowColumnReorder = true
        Me.lvList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.lvList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader21, Me.ColumnHeader1, Me.ColumnHeader18})
        Me.lvList.fnAutoSizeColumn = false
        Me.lvList.fnAutoSort = false
        Me.lvList.fnAutoSortEndUpdate = true
        Me.lvList.fnCurrentIndex = -1
        Me.lvList.fnCurrentListItemKey = ""
        Me.lvList.fnSelectedIndex = -1
        Me.lvList.fnSetColumnSizeSaveTF = true
        Me.lvList.fnUseFilterTF = false
        Me.lvList.fnUseFinderTF = true
        Me.lvList.fnUseHideTF = false
        Me.lvList.FullRowSelect = true
        Me.lvList.GridLines = true
        Me.lvList.HideSelection = false
        Me.lvList.Location = New System.Drawing.Point(16, 40)
        Me.lvList.Name = "lvList"
        Me.lvList.Size = New System.Drawing.Size(416, 408)
        Me.lvList.TabIndex = 46
        Me.lvList.UseCompatibleStateImageBehavior = false
        Me.lvList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "구분"
        Me.ColumnHeader21.Width = 130
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "수신"
        Me.ColumnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "설명"
        Me.ColumnHeader18.Width = 200
        '
        'frmNoteDeny
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 12!)
        Me.ClientSize = New System.Drawing.Size(464, 544)
        Me.Controls.Add(Me.VistaFlatPanel1)
        Me.Name = "frmNoteDeny"
        Me.Text = "메시지 수신설정"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.VistaFlatPanel1, 0)
        Me.VistaFlatPanel1.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents VistaFlatPanel1 As Quariza.VistaFlatPanel
    Public WithEvents btnViewModify As Quariza.PriviNixButtonTop
    Public WithEvents lvList As Quariza.VistaList
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
End Class
