<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriviNixAddressIdx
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
        Me.cboAddress1 = New Quariza.VistaCombo()
        Me.cboAddressIdx = New Quariza.VistaCombo()
        Me.SuspendLayout()
        '
        'cboAddress1
        '
        Me.cboAddress1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboAddress1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAddress1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboAddress1.FormattingEnabled = True
        Me.cboAddress1.ItemHeight = 15
        Me.cboAddress1.Location = New System.Drawing.Point(0, 0)
        Me.cboAddress1.Name = "cboAddress1"
        Me.cboAddress1.Size = New System.Drawing.Size(120, 21)
        Me.cboAddress1.TabIndex = 10
        '
        'cboAddressIdx
        '
        Me.cboAddressIdx.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboAddressIdx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAddressIdx.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboAddressIdx.FormattingEnabled = True
        Me.cboAddressIdx.ItemHeight = 15
        Me.cboAddressIdx.Location = New System.Drawing.Point(128, 0)
        Me.cboAddressIdx.Name = "cboAddressIdx"
        Me.cboAddressIdx.Size = New System.Drawing.Size(120, 21)
        Me.cboAddressIdx.TabIndex = 11
        '
        'PriviNixAddressIdx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cboAddress1)
        Me.Controls.Add(Me.cboAddressIdx)
        Me.Name = "PriviNixAddressIdx"
        Me.Size = New System.Drawing.Size(248, 21)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboAddress1 As Quariza.VistaCombo
    Friend WithEvents cboAddressIdx As Quariza.VistaCombo

End Class
