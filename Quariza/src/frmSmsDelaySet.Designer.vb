<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSmsDelaySet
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
        Me.VistaFlatPanel1 = New Quariza.VistaFlatPanel()
        Me.cboDelayMinute = New Quariza.VistaCombo()
        Me.cboDelayCount = New Quariza.VistaCombo()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.VistaFlatPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(232, 168)
        Me.btnOk.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(328, 168)
        Me.btnCancel.TabIndex = 2
        '
        'VistaFlatPanel1
        '
        Me.VistaFlatPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.VistaFlatPanel1.Controls.Add(Me.cboDelayMinute)
        Me.VistaFlatPanel1.Controls.Add(Me.cboDelayCount)
        Me.VistaFlatPanel1.Controls.Add(Me.Label1)
        Me.VistaFlatPanel1.Controls.Add(Me.Label2)
        Me.VistaFlatPanel1.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.VistaFlatPanel1.fnSetText = "SMS 전송간에 지연 시간을 두어 콜센터 부하를 줄일 수 있습니다."
        Me.VistaFlatPanel1.fnTitleVisibleTF = True
        Me.VistaFlatPanel1.Location = New System.Drawing.Point(8, 8)
        Me.VistaFlatPanel1.Name = "VistaFlatPanel1"
        Me.VistaFlatPanel1.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.VistaFlatPanel1.Size = New System.Drawing.Size(408, 152)
        Me.VistaFlatPanel1.TabIndex = 0
        '
        'cboDelayMinute
        '
        Me.cboDelayMinute.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboDelayMinute.DropDownHeight = 320
        Me.cboDelayMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDelayMinute.FormattingEnabled = True
        Me.cboDelayMinute.IntegralHeight = False
        Me.cboDelayMinute.ItemHeight = 15
        Me.cboDelayMinute.Location = New System.Drawing.Point(112, 73)
        Me.cboDelayMinute.Name = "cboDelayMinute"
        Me.cboDelayMinute.Size = New System.Drawing.Size(136, 21)
        Me.cboDelayMinute.TabIndex = 3
        '
        'cboDelayCount
        '
        Me.cboDelayCount.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboDelayCount.DropDownHeight = 320
        Me.cboDelayCount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDelayCount.FormattingEnabled = True
        Me.cboDelayCount.IntegralHeight = False
        Me.cboDelayCount.ItemHeight = 15
        Me.cboDelayCount.Location = New System.Drawing.Point(112, 41)
        Me.cboDelayCount.Name = "cboDelayCount"
        Me.cboDelayCount.Size = New System.Drawing.Size(136, 21)
        Me.cboDelayCount.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(16, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 23)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "시간"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(16, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "건수"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmSmsDelaySet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(424, 200)
        Me.Controls.Add(Me.VistaFlatPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimumSize = New System.Drawing.Size(0, 0)
        Me.Name = "frmSmsDelaySet"
        Me.Text = "지연 전송 설정"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.VistaFlatPanel1, 0)
        Me.VistaFlatPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VistaFlatPanel1 As Quariza.VistaFlatPanel
    Friend WithEvents cboDelayCount As Quariza.VistaCombo
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboDelayMinute As Quariza.VistaCombo
End Class
