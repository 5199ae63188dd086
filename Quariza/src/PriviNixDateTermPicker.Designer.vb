<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriviNixDateTermPicker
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PriviNixDateTermPicker))
        Me.dtpEndDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.btnViewTermTF = New Quariza.PriviNixButtonMini()
        Me.btnToday = New Quariza.PriviNixButtonMini()
        Me.btnNext = New Quariza.PriviNixButtonMini()
        Me.btnPrev = New Quariza.PriviNixButtonMini()
        Me.SuspendLayout()
        '
        'dtpEndDate
        '
        Me.dtpEndDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpEndDate.CustomFormat = "~yy년 MM월 dd일"
        Me.dtpEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEndDate.Location = New System.Drawing.Point(131, 0)
        Me.dtpEndDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpEndDate.Name = "dtpEndDate"
        Me.dtpEndDate.Size = New System.Drawing.Size(118, 21)
        Me.dtpEndDate.TabIndex = 1
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpStartDate.CustomFormat = "yyyy-MM-dd"
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartDate.Location = New System.Drawing.Point(0, 0)
        Me.dtpStartDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(132, 21)
        Me.dtpStartDate.TabIndex = 0
        '
        'btnViewTermTF
        '
        Me.btnViewTermTF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnViewTermTF.BackgroundImage = CType(resources.GetObject("btnViewTermTF.BackgroundImage"), System.Drawing.Image)
        Me.btnViewTermTF.ButtonEnabled = True
        Me.btnViewTermTF.ButtonType = 20
        Me.btnViewTermTF.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeTerm
        Me.btnViewTermTF.Location = New System.Drawing.Point(248, 0)
        Me.btnViewTermTF.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnViewTermTF.Name = "btnViewTermTF"
        Me.btnViewTermTF.Size = New System.Drawing.Size(40, 21)
        Me.btnViewTermTF.TabIndex = 5
        '
        'btnToday
        '
        Me.btnToday.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnToday.BackgroundImage = CType(resources.GetObject("btnToday.BackgroundImage"), System.Drawing.Image)
        Me.btnToday.ButtonEnabled = True
        Me.btnToday.ButtonType = 3
        Me.btnToday.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeToday
        Me.btnToday.Location = New System.Drawing.Point(209, 0)
        Me.btnToday.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnToday.Name = "btnToday"
        Me.btnToday.Size = New System.Drawing.Size(40, 21)
        Me.btnToday.TabIndex = 4
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.BackgroundImage = CType(resources.GetObject("btnNext.BackgroundImage"), System.Drawing.Image)
        Me.btnNext.ButtonEnabled = True
        Me.btnNext.ButtonType = 2
        Me.btnNext.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeNext
        Me.btnNext.Location = New System.Drawing.Point(170, 0)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(40, 21)
        Me.btnNext.TabIndex = 3
        '
        'btnPrev
        '
        Me.btnPrev.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrev.BackgroundImage = CType(resources.GetObject("btnPrev.BackgroundImage"), System.Drawing.Image)
        Me.btnPrev.ButtonEnabled = True
        Me.btnPrev.ButtonType = 1
        Me.btnPrev.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypePrev
        Me.btnPrev.Location = New System.Drawing.Point(131, 0)
        Me.btnPrev.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(40, 21)
        Me.btnPrev.TabIndex = 2
        '
        'PriviNixDateTermPicker
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.btnViewTermTF)
        Me.Controls.Add(Me.dtpEndDate)
        Me.Controls.Add(Me.btnToday)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.dtpStartDate)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "PriviNixDateTermPicker"
        Me.Size = New System.Drawing.Size(288, 21)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dtpEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnViewTermTF As PriviNixButtonMini
    Friend WithEvents btnToday As PriviNixButtonMini
    Friend WithEvents btnNext As PriviNixButtonMini
    Friend WithEvents btnPrev As PriviNixButtonMini

End Class
