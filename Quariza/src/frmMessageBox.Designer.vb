<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessageBox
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
        Me.components = New System.ComponentModel.Container()
        Me.txtMessage = New System.Windows.Forms.Label()
        Me.pn = New VistaFlatPanel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pn.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtMessage
        '
        Me.txtMessage.BackColor = System.Drawing.Color.Transparent
        Me.txtMessage.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtMessage.ForeColor = System.Drawing.Color.Sienna
        Me.txtMessage.Location = New System.Drawing.Point(14, 17)
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(472, 56)
        Me.txtMessage.TabIndex = 1
        Me.txtMessage.Text = "메시지"
        Me.txtMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pn
        '
        Me.pn.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.pn.Controls.Add(Me.txtMessage)
        Me.pn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pn.fnColorType = VistaFlatPanel.ColorType.Yellow
        Me.pn.fnSetText = "확인"
        Me.pn.fnTitleVisibleTF = False
        Me.pn.Location = New System.Drawing.Point(0, 0)
        Me.pn.Name = "pn"
        Me.pn.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.pn.Size = New System.Drawing.Size(500, 90)
        Me.pn.TabIndex = 60
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'frmMessageBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(500, 90)
        Me.Controls.Add(Me.pn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMessageBox"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "확인"
        Me.TopMost = True
        Me.pn.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents txtMessage As System.Windows.Forms.Label
    Friend WithEvents pn As VistaFlatPanel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
