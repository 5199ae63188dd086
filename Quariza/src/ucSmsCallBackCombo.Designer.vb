<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSmsCallBackCombo
    Inherits System.Windows.Forms.UserControl

    'UserControl은 구성 요소 목록을 정리하는 Dispose를 재정의합니다.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucSmsCallBackCombo))
        Me.cboCallBack = New Quariza.VistaCombo()
        Me.btnCfg = New Quariza.PriviNixButtonTop()
        Me.SuspendLayout()
        '
        'cboCallBack
        '
        Me.cboCallBack.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCallBack.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboCallBack.DropDownHeight = 320
        Me.cboCallBack.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCallBack.FormattingEnabled = True
        Me.cboCallBack.IntegralHeight = False
        Me.cboCallBack.ItemHeight = 15
        Me.cboCallBack.Location = New System.Drawing.Point(0, 2)
        Me.cboCallBack.Name = "cboCallBack"
        Me.cboCallBack.Size = New System.Drawing.Size(121, 21)
        Me.cboCallBack.TabIndex = 0
        '
        'btnCfg
        '
        Me.btnCfg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCfg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCfg.fnSoftButton = False
        Me.btnCfg.Image = CType(resources.GetObject("btnCfg.Image"), System.Drawing.Image)
        Me.btnCfg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCfg.Location = New System.Drawing.Point(128, 0)
        Me.btnCfg.Name = "btnCfg"
        Me.btnCfg.SetImageXGap = -4
        Me.btnCfg.SetImageYGap = 0
        Me.btnCfg.SetXGap = 0
        Me.btnCfg.SetYGap = 0
        Me.btnCfg.Size = New System.Drawing.Size(24, 24)
        Me.btnCfg.TabIndex = 156
        Me.btnCfg.Text = "확인"
        Me.btnCfg.UseVisualStyleBackColor = True
        '
        'ucSmsCallBackCombo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.btnCfg)
        Me.Controls.Add(Me.cboCallBack)
        Me.Name = "ucSmsCallBackCombo"
        Me.Size = New System.Drawing.Size(152, 24)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboCallBack As Quariza.VistaCombo
    Friend WithEvents btnCfg As Quariza.PriviNixButtonTop

End Class
