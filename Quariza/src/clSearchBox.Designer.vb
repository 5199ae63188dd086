<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class clSearchBox
    Inherits System.Windows.Forms.UserControl

    'UserControl은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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
        Me.VistaFlatPanel1 = New Quariza.VistaFlatPanel()
        Me.txtKeyword = New System.Windows.Forms.TextBox()
        Me.VistaFlatPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'VistaFlatPanel1
        '
        Me.VistaFlatPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.VistaFlatPanel1.Controls.Add(Me.txtKeyword)
        Me.VistaFlatPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VistaFlatPanel1.fnColorType = Quariza.VistaFlatPanel.ColorType.SearchLeftBox
        Me.VistaFlatPanel1.fnSetText = ""
        Me.VistaFlatPanel1.fnTitleVisibleTF = False
        Me.VistaFlatPanel1.Location = New System.Drawing.Point(0, 0)
        Me.VistaFlatPanel1.Name = "VistaFlatPanel1"
        Me.VistaFlatPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.VistaFlatPanel1.Size = New System.Drawing.Size(136, 44)
        Me.VistaFlatPanel1.TabIndex = 0
        '
        'txtKeyword
        '
        Me.txtKeyword.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKeyword.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtKeyword.Location = New System.Drawing.Point(1, 16)
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(134, 14)
        Me.txtKeyword.TabIndex = 0
        '
        'clSearchBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.VistaFlatPanel1)
        Me.Name = "clSearchBox"
        Me.Size = New System.Drawing.Size(136, 44)
        Me.VistaFlatPanel1.ResumeLayout(False)
        Me.VistaFlatPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VistaFlatPanel1 As Quariza.VistaFlatPanel
    Friend WithEvents txtKeyword As System.Windows.Forms.TextBox

End Class
