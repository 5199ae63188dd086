<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSmsSpCharInput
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
        Me.VistaFlatPanel1 = New Quariza.VistaFlatPanel()
        Me.txtChars = New Quariza.VistaBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.VistaFlatPanel2 = New Quariza.VistaFlatPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.VistaFlatPanel1.SuspendLayout()
        Me.VistaFlatPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(408, 264)
        Me.btnOk.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(504, 264)
        Me.btnCancel.TabIndex = 2
        '
        'VistaFlatPanel1
        '
        Me.VistaFlatPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.VistaFlatPanel1.Controls.Add(Me.txtChars)
        Me.VistaFlatPanel1.Controls.Add(Me.Label3)
        Me.VistaFlatPanel1.Controls.Add(Me.VistaFlatPanel2)
        Me.VistaFlatPanel1.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.VistaFlatPanel1.fnSetText = "입력할 특수 문자를 클릭하여 주세요."
        Me.VistaFlatPanel1.fnTitleVisibleTF = True
        Me.VistaFlatPanel1.Location = New System.Drawing.Point(8, 8)
        Me.VistaFlatPanel1.Name = "VistaFlatPanel1"
        Me.VistaFlatPanel1.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.VistaFlatPanel1.Size = New System.Drawing.Size(584, 248)
        Me.VistaFlatPanel1.TabIndex = 0
        '
        'txtChars
        '
        Me.txtChars.fnInputAutoComma = False
        Me.txtChars.fnInputDecimalPoint = False
        Me.txtChars.fnInputMinus = False
        Me.txtChars.fnInputNumber = False
        Me.txtChars.fnInputPlus = False
        Me.txtChars.fnInputRequire = False
        Me.txtChars.fnSetBackColorChange = True
        Me.txtChars.fnSetEnterToTabTF = False
        Me.txtChars.fnTextDefault = ""
        Me.txtChars.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtChars.Location = New System.Drawing.Point(113, 210)
        Me.txtChars.MaxLength = 20
        Me.txtChars.Name = "txtChars"
        Me.txtChars.Size = New System.Drawing.Size(455, 21)
        Me.txtChars.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(17, 209)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 23)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "입력 문자"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'VistaFlatPanel2
        '
        Me.VistaFlatPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.VistaFlatPanel2.Controls.Add(Me.Panel1)
        Me.VistaFlatPanel2.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.VistaFlatPanel2.fnSetText = "1 전송 대상"
        Me.VistaFlatPanel2.fnTitleVisibleTF = False
        Me.VistaFlatPanel2.Location = New System.Drawing.Point(16, 40)
        Me.VistaFlatPanel2.Name = "VistaFlatPanel2"
        Me.VistaFlatPanel2.Padding = New System.Windows.Forms.Padding(1)
        Me.VistaFlatPanel2.Size = New System.Drawing.Size(552, 152)
        Me.VistaFlatPanel2.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(550, 150)
        Me.Panel1.TabIndex = 0
        '
        'frmSmsSpCharInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(600, 296)
        Me.Controls.Add(Me.VistaFlatPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSmsSpCharInput"
        Me.Text = "특수 문자 입력"
        Me.Controls.SetChildIndex(Me.VistaFlatPanel1, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.VistaFlatPanel1.ResumeLayout(False)
        Me.VistaFlatPanel1.PerformLayout()
        Me.VistaFlatPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents VistaFlatPanel1 As VistaFlatPanel
    Friend WithEvents VistaFlatPanel2 As VistaFlatPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtChars As VistaBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
