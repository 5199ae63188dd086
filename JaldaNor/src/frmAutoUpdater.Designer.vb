<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutoUpdater
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.pbFile = New System.Windows.Forms.ProgressBar()
        Me.lblAll = New System.Windows.Forms.Label()
        Me.pbAll = New System.Windows.Forms.ProgressBar()
        Me.tmrProgress = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Gulim", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(12, 12)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(396, 20)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "프로그램 업데이트"
        '
        'lblFile
        '
        Me.lblFile.Location = New System.Drawing.Point(12, 40)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(396, 16)
        Me.lblFile.TabIndex = 1
        Me.lblFile.Text = "업데이트 목록을 확인하고 있습니다."
        '
        'pbFile
        '
        Me.pbFile.Location = New System.Drawing.Point(12, 58)
        Me.pbFile.Name = "pbFile"
        Me.pbFile.Size = New System.Drawing.Size(396, 18)
        Me.pbFile.TabIndex = 2
        '
        'lblAll
        '
        Me.lblAll.Location = New System.Drawing.Point(12, 86)
        Me.lblAll.Name = "lblAll"
        Me.lblAll.Size = New System.Drawing.Size(396, 16)
        Me.lblAll.TabIndex = 3
        Me.lblAll.Text = "전체"
        '
        'pbAll
        '
        Me.pbAll.Location = New System.Drawing.Point(12, 104)
        Me.pbAll.Name = "pbAll"
        Me.pbAll.Size = New System.Drawing.Size(396, 18)
        Me.pbAll.TabIndex = 4
        '
        'tmrProgress
        '
        Me.tmrProgress.Interval = 100
        '
        'frmAutoUpdater
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 136)
        Me.Controls.Add(Me.pbAll)
        Me.Controls.Add(Me.lblAll)
        Me.Controls.Add(Me.pbFile)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAutoUpdater"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "자동 업데이트"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents pbFile As System.Windows.Forms.ProgressBar
    Friend WithEvents lblAll As System.Windows.Forms.Label
    Friend WithEvents pbAll As System.Windows.Forms.ProgressBar
    Friend WithEvents tmrProgress As System.Windows.Forms.Timer
End Class
