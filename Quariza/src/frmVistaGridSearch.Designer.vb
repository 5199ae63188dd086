<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVistaGridSearch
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
        Me.txtKeyword = New Quariza.VistaBox()
        Me.Panel1 = New Quariza.VistaFlatPanel()
        Me.btnPre = New Quariza.PriviNixButtonTop()
        Me.btnNext = New Quariza.PriviNixButtonTop()
        Me.rdoDiv = New System.Windows.Forms.Panel()
        Me.rdoDiv_2 = New System.Windows.Forms.RadioButton()
        Me.rdoDiv_1 = New System.Windows.Forms.RadioButton()
        Me.lbl = New System.Windows.Forms.Label()
        Me.btnClose = New Quariza.PriviNixButtonTop()
        Me.Panel1.SuspendLayout()
        Me.rdoDiv.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtKeyword
        '
        Me.txtKeyword.fnInputAutoComma = False
        Me.txtKeyword.fnInputDecimalPoint = False
        Me.txtKeyword.fnInputMinus = False
        Me.txtKeyword.fnInputNumber = False
        Me.txtKeyword.fnInputPlus = False
        Me.txtKeyword.fnInputRequire = False
        Me.txtKeyword.fnSetBackColorChange = True
        Me.txtKeyword.fnSetEnterToTabTF = False
        Me.txtKeyword.fnTextDefault = ""
        Me.txtKeyword.Location = New System.Drawing.Point(56, 40)
        Me.txtKeyword.MaxLength = 100
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(224, 21)
        Me.txtKeyword.TabIndex = 1
        Me.txtKeyword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel1.Controls.Add(Me.txtKeyword)
        Me.Panel1.Controls.Add(Me.btnPre)
        Me.Panel1.Controls.Add(Me.btnNext)
        Me.Panel1.Controls.Add(Me.rdoDiv)
        Me.Panel1.Controls.Add(Me.lbl)
        Me.Panel1.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.Panel1.fnSetText = "검색어를 입력 후 찾기를 클릭하여 주세요."
        Me.Panel1.fnTitleVisibleTF = True
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.Panel1.Size = New System.Drawing.Size(392, 152)
        Me.Panel1.TabIndex = 0
        '
        'btnPre
        '
        Me.btnPre.fnSoftButton = False
        Me.btnPre.Location = New System.Drawing.Point(288, 72)
        Me.btnPre.Name = "btnPre"
        Me.btnPre.SetImageXGap = 0
        Me.btnPre.SetImageYGap = 0
        Me.btnPre.SetXGap = 0
        Me.btnPre.SetYGap = 0
        Me.btnPre.Size = New System.Drawing.Size(88, 24)
        Me.btnPre.TabIndex = 3
        Me.btnPre.Text = "이전"
        Me.btnPre.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.fnSoftButton = False
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNext.Location = New System.Drawing.Point(288, 38)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.SetImageXGap = 0
        Me.btnNext.SetImageYGap = 0
        Me.btnNext.SetXGap = 0
        Me.btnNext.SetYGap = 0
        Me.btnNext.Size = New System.Drawing.Size(88, 24)
        Me.btnNext.TabIndex = 2
        Me.btnNext.Text = "찾기"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'rdoDiv
        '
        Me.rdoDiv.BackColor = System.Drawing.Color.Transparent
        Me.rdoDiv.Controls.Add(Me.rdoDiv_2)
        Me.rdoDiv.Controls.Add(Me.rdoDiv_1)
        Me.rdoDiv.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.rdoDiv.Location = New System.Drawing.Point(16, 72)
        Me.rdoDiv.Name = "rdoDiv"
        Me.rdoDiv.Size = New System.Drawing.Size(264, 64)
        Me.rdoDiv.TabIndex = 4
        Me.rdoDiv.Visible = False
        '
        'rdoDiv_2
        '
        Me.rdoDiv_2.AutoSize = True
        Me.rdoDiv_2.BackColor = System.Drawing.Color.Transparent
        Me.rdoDiv_2.Checked = True
        Me.rdoDiv_2.Location = New System.Drawing.Point(0, 8)
        Me.rdoDiv_2.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoDiv_2.Name = "rdoDiv_2"
        Me.rdoDiv_2.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoDiv_2.Size = New System.Drawing.Size(151, 16)
        Me.rdoDiv_2.TabIndex = 0
        Me.rdoDiv_2.TabStop = True
        Me.rdoDiv_2.Text = "찾은 위치로 커서 이동"
        Me.rdoDiv_2.UseVisualStyleBackColor = False
        '
        'rdoDiv_1
        '
        Me.rdoDiv_1.AutoSize = True
        Me.rdoDiv_1.BackColor = System.Drawing.Color.Transparent
        Me.rdoDiv_1.Location = New System.Drawing.Point(0, 32)
        Me.rdoDiv_1.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoDiv_1.Name = "rdoDiv_1"
        Me.rdoDiv_1.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoDiv_1.Size = New System.Drawing.Size(135, 16)
        Me.rdoDiv_1.TabIndex = 1
        Me.rdoDiv_1.Text = "찾은 내용만 남기기"
        Me.rdoDiv_1.UseVisualStyleBackColor = False
        '
        'lbl
        '
        Me.lbl.BackColor = System.Drawing.Color.Transparent
        Me.lbl.Location = New System.Drawing.Point(16, 41)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(80, 21)
        Me.lbl.TabIndex = 0
        Me.lbl.Text = "검색어"
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.fnSoftButton = True
        Me.btnClose.Image = Global.Quariza.My.Resources.Resources.cross
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(312, 168)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.SetImageXGap = 0
        Me.btnClose.SetImageYGap = 0
        Me.btnClose.SetXGap = 0
        Me.btnClose.SetYGap = 0
        Me.btnClose.Size = New System.Drawing.Size(88, 24)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "창 닫기"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmVistaGridSearch
        '
        Me.AcceptButton = Me.btnNext
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(408, 200)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVistaGridSearch"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "찾기"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.rdoDiv.ResumeLayout(False)
        Me.rdoDiv.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtKeyword As VistaBox
    Friend WithEvents Panel1 As VistaFlatPanel
    Friend WithEvents btnClose As Quariza.PriviNixButtonTop
    Friend WithEvents btnPre As Quariza.PriviNixButtonTop
    Friend WithEvents btnNext As Quariza.PriviNixButtonTop
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents rdoDiv As System.Windows.Forms.Panel
    Friend WithEvents rdoDiv_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDiv_1 As System.Windows.Forms.RadioButton
End Class
