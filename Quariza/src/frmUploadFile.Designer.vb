<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUploadFile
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
        Me.pgbFile = New System.Windows.Forms.ProgressBar()
        Me.lblNotify = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Panel1 = New Quariza.VistaFlatPanel()
        Me.lblFileCount = New System.Windows.Forms.Label()
        Me.pgbFileAll = New System.Windows.Forms.ProgressBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pgbFile
        '
        Me.pgbFile.Location = New System.Drawing.Point(16, 72)
        Me.pgbFile.Name = "pgbFile"
        Me.pgbFile.Size = New System.Drawing.Size(424, 18)
        Me.pgbFile.TabIndex = 1
        '
        'lblNotify
        '
        Me.lblNotify.BackColor = System.Drawing.Color.Transparent
        Me.lblNotify.Image = My.Resources.Resources.arrow_2
        Me.lblNotify.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNotify.Location = New System.Drawing.Point(16, 40)
        Me.lblNotify.Name = "lblNotify"
        Me.lblNotify.Size = New System.Drawing.Size(424, 23)
        Me.lblNotify.TabIndex = 0
        Me.lblNotify.Text = "  파일 업로드 중입니다."
        Me.lblNotify.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BackgroundWorker1
        '
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblFileCount)
        Me.Panel1.Controls.Add(Me.lblNotify)
        Me.Panel1.Controls.Add(Me.pgbFileAll)
        Me.Panel1.Controls.Add(Me.pgbFile)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.Panel1.fnSetText = "파일 업로드"
        Me.Panel1.fnTitleVisibleTF = True
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.Panel1.Size = New System.Drawing.Size(456, 152)
        Me.Panel1.TabIndex = 0
        '
        'lblFileCount
        '
        Me.lblFileCount.Location = New System.Drawing.Point(16, 120)
        Me.lblFileCount.Name = "lblFileCount"
        Me.lblFileCount.Size = New System.Drawing.Size(424, 16)
        Me.lblFileCount.TabIndex = 3
        Me.lblFileCount.Text = "1 / 100"
        Me.lblFileCount.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pgbFileAll
        '
        Me.pgbFileAll.Location = New System.Drawing.Point(16, 96)
        Me.pgbFileAll.Name = "pgbFileAll"
        Me.pgbFileAll.Size = New System.Drawing.Size(424, 18)
        Me.pgbFileAll.Step = 1
        Me.pgbFileAll.TabIndex = 2
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'frmUploadFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(456, 152)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmUploadFile"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pgbFile As System.Windows.Forms.ProgressBar
    Friend WithEvents lblNotify As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel1 As Quariza.VistaFlatPanel
    Friend WithEvents pgbFileAll As System.Windows.Forms.ProgressBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblFileCount As System.Windows.Forms.Label
End Class
