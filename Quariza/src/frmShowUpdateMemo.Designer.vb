<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowUpdateMemo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShowUpdateMemo))
        Me.txtMemo = New Quariza.VistaBox()
        Me.btnMore = New Quariza.PriviNixButtonTop()
        Me.pn = New Quariza.VistaFlatPanel()
        Me.pn.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Enabled = False
        Me.btnOk.Location = New System.Drawing.Point(328, 472)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(424, 472)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "닫기"
        '
        'txtMemo
        '
        Me.txtMemo.AcceptsReturn = True
        Me.txtMemo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMemo.BackColor = System.Drawing.Color.White
        Me.txtMemo.fnInputAutoComma = False
        Me.txtMemo.fnInputDecimalPoint = False
        Me.txtMemo.fnInputMinus = False
        Me.txtMemo.fnInputNumber = False
        Me.txtMemo.fnInputPlus = False
        Me.txtMemo.fnInputRequire = False
        Me.txtMemo.fnSetBackColorChange = True
        Me.txtMemo.fnSetEnterToTabTF = False
        Me.txtMemo.fnTextDefault = ""
        Me.txtMemo.ForeColor = System.Drawing.Color.Black
        Me.txtMemo.Location = New System.Drawing.Point(16, 40)
        Me.txtMemo.MaxLength = 1000
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.ReadOnly = True
        Me.txtMemo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMemo.Size = New System.Drawing.Size(472, 400)
        Me.txtMemo.TabIndex = 0
        '
        'btnMore
        '
        Me.btnMore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMore.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnMore.Enabled = False
        Me.btnMore.fnSoftButton = True
        Me.btnMore.Image = CType(resources.GetObject("btnMore.Image"), System.Drawing.Image)
        Me.btnMore.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMore.Location = New System.Drawing.Point(8, 472)
        Me.btnMore.Name = "btnMore"
        Me.btnMore.SetImageXGap = 0
        Me.btnMore.SetImageYGap = 0
        Me.btnMore.SetXGap = 0
        Me.btnMore.SetYGap = 0
        Me.btnMore.Size = New System.Drawing.Size(88, 24)
        Me.btnMore.TabIndex = 3
        Me.btnMore.Text = "더 보기"
        Me.btnMore.UseVisualStyleBackColor = True
        Me.btnMore.Visible = False
        '
        'pn
        '
        Me.pn.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.pn.Controls.Add(Me.txtMemo)
        Me.pn.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.pn.fnSetText = "업데이트 내역 확인"
        Me.pn.fnTitleVisibleTF = True
        Me.pn.Location = New System.Drawing.Point(8, 8)
        Me.pn.Name = "pn"
        Me.pn.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.pn.Size = New System.Drawing.Size(504, 456)
        Me.pn.TabIndex = 0
        '
        'frmShowUpdateMemo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(519, 502)
        Me.Controls.Add(Me.pn)
        Me.Controls.Add(Me.btnMore)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmShowUpdateMemo"
        Me.Text = "업데이트 확인"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.btnMore, 0)
        Me.Controls.SetChildIndex(Me.pn, 0)
        Me.pn.ResumeLayout(False)
        Me.pn.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtMemo As VistaBox
    Friend WithEvents btnMore As PriviNixButtonTop
    Friend WithEvents pn As VistaFlatPanel
End Class
