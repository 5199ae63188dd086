<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWebView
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWebView))
        Me.VistaFlatPanel1 = New Quariza.VistaFlatPanel()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.VistaFlatPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.Location = New System.Drawing.Point(624, 600)
        Me.btnOk.Size = New System.Drawing.Size(160, 24)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "다른 브라우져로 보기"
        Me.btnOk.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(792, 600)
        Me.btnCancel.TabIndex = 2
        '
        'VistaFlatPanel1
        '
        Me.VistaFlatPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VistaFlatPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.VistaFlatPanel1.Controls.Add(Me.WebBrowser1)
        Me.VistaFlatPanel1.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.VistaFlatPanel1.fnSetText = ""
        Me.VistaFlatPanel1.fnTitleVisibleTF = False
        Me.VistaFlatPanel1.Location = New System.Drawing.Point(8, 8)
        Me.VistaFlatPanel1.Name = "VistaFlatPanel1"
        Me.VistaFlatPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.VistaFlatPanel1.Size = New System.Drawing.Size(872, 584)
        Me.VistaFlatPanel1.TabIndex = 0
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(1, 1)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.Size = New System.Drawing.Size(870, 582)
        Me.WebBrowser1.TabIndex = 1
        Me.WebBrowser1.WebBrowserShortcutsEnabled = False
        '
        'frmWebView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(888, 632)
        Me.Controls.Add(Me.VistaFlatPanel1)
        Me.Name = "frmWebView"
        Me.Text = "인터넷"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.VistaFlatPanel1, 0)
        Me.VistaFlatPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VistaFlatPanel1 As Quariza.VistaFlatPanel
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
End Class
