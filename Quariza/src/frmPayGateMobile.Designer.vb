<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPayGateMobile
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
        Me.VistaFlatPanel2 = New Quariza.VistaFlatPanel()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.txtSendSms = New System.Windows.Forms.Label()
        Me.txtPayUrl = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCopyUrl = New System.Windows.Forms.Label()
        Me.VistaFlatPanel1.SuspendLayout()
        Me.VistaFlatPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(400, 240)
        Me.btnOk.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(496, 240)
        '
        'VistaFlatPanel1
        '
        Me.VistaFlatPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.VistaFlatPanel1.Controls.Add(Me.btnCopyUrl)
        Me.VistaFlatPanel1.Controls.Add(Me.VistaFlatPanel2)
        Me.VistaFlatPanel1.Controls.Add(Me.txtSendSms)
        Me.VistaFlatPanel1.Controls.Add(Me.txtPayUrl)
        Me.VistaFlatPanel1.Controls.Add(Me.Label2)
        Me.VistaFlatPanel1.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.VistaFlatPanel1.fnSetText = "결제 안내"
        Me.VistaFlatPanel1.fnTitleVisibleTF = True
        Me.VistaFlatPanel1.Location = New System.Drawing.Point(8, 8)
        Me.VistaFlatPanel1.Name = "VistaFlatPanel1"
        Me.VistaFlatPanel1.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.VistaFlatPanel1.Size = New System.Drawing.Size(576, 224)
        Me.VistaFlatPanel1.TabIndex = 10
        '
        'VistaFlatPanel2
        '
        Me.VistaFlatPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.VistaFlatPanel2.Controls.Add(Me.WebBrowser1)
        Me.VistaFlatPanel2.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.VistaFlatPanel2.fnSetText = ""
        Me.VistaFlatPanel2.fnTitleVisibleTF = False
        Me.VistaFlatPanel2.Location = New System.Drawing.Point(384, 32)
        Me.VistaFlatPanel2.Name = "VistaFlatPanel2"
        Me.VistaFlatPanel2.Padding = New System.Windows.Forms.Padding(1)
        Me.VistaFlatPanel2.Size = New System.Drawing.Size(184, 184)
        Me.VistaFlatPanel2.TabIndex = 26
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(1, 1)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.ScrollBarsEnabled = False
        Me.WebBrowser1.Size = New System.Drawing.Size(182, 182)
        Me.WebBrowser1.TabIndex = 2
        Me.WebBrowser1.WebBrowserShortcutsEnabled = False
        '
        'txtSendSms
        '
        Me.txtSendSms.BackColor = System.Drawing.Color.Transparent
        Me.txtSendSms.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtSendSms.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtSendSms.ForeColor = System.Drawing.Color.Black
        Me.txtSendSms.Location = New System.Drawing.Point(96, 160)
        Me.txtSendSms.Name = "txtSendSms"
        Me.txtSendSms.Size = New System.Drawing.Size(136, 23)
        Me.txtSendSms.TabIndex = 25
        Me.txtSendSms.Text = "문자로 URL 보내기"
        Me.txtSendSms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPayUrl
        '
        Me.txtPayUrl.BackColor = System.Drawing.Color.Transparent
        Me.txtPayUrl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtPayUrl.Font = New System.Drawing.Font("맑은 고딕", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtPayUrl.ForeColor = System.Drawing.Color.Teal
        Me.txtPayUrl.Location = New System.Drawing.Point(8, 112)
        Me.txtPayUrl.Name = "txtPayUrl"
        Me.txtPayUrl.Size = New System.Drawing.Size(368, 40)
        Me.txtPayUrl.TabIndex = 24
        Me.txtPayUrl.Text = "결제 URL"
        Me.txtPayUrl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(376, 64)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "우측의 QR 코드를 스캔하여 결제 창에 접속하거나, 카카오 플러스 @samplepay를 친구로 추가하면, 결제 URL를 메시지로 받을 수 있습니다." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnCopyUrl
        '
        Me.btnCopyUrl.BackColor = System.Drawing.Color.Transparent
        Me.btnCopyUrl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCopyUrl.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnCopyUrl.ForeColor = System.Drawing.Color.Black
        Me.btnCopyUrl.Location = New System.Drawing.Point(8, 160)
        Me.btnCopyUrl.Name = "btnCopyUrl"
        Me.btnCopyUrl.Size = New System.Drawing.Size(88, 23)
        Me.btnCopyUrl.TabIndex = 27
        Me.btnCopyUrl.Text = "URL 복사하기"
        Me.btnCopyUrl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPayGateMobile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(592, 272)
        Me.Controls.Add(Me.VistaFlatPanel1)
        Me.Name = "frmPayGateMobile"
        Me.Controls.SetChildIndex(Me.VistaFlatPanel1, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.VistaFlatPanel1.ResumeLayout(False)
        Me.VistaFlatPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VistaFlatPanel1 As Quariza.VistaFlatPanel
    Friend WithEvents txtSendSms As System.Windows.Forms.Label
    Friend WithEvents txtPayUrl As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents VistaFlatPanel2 As Quariza.VistaFlatPanel
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents btnCopyUrl As System.Windows.Forms.Label
End Class
