<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriviNixCalendar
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
        Me.pnlCalendarContents = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lbl_curr = New System.Windows.Forms.Label
        Me.lblNextMonth = New System.Windows.Forms.Label
        Me.lblPreMonth = New System.Windows.Forms.Label
        Me.lblNextYear = New System.Windows.Forms.Label
        Me.lblPreYear = New System.Windows.Forms.Label
        Me.lblNow = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlCalendarContents
        '
        Me.pnlCalendarContents.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlCalendarContents.Location = New System.Drawing.Point(8, 56)
        Me.pnlCalendarContents.Name = "pnlCalendarContents"
        Me.pnlCalendarContents.Size = New System.Drawing.Size(776, 400)
        Me.pnlCalendarContents.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.lbl_curr)
        Me.Panel1.Controls.Add(Me.lblNextMonth)
        Me.Panel1.Controls.Add(Me.lblPreMonth)
        Me.Panel1.Controls.Add(Me.lblNextYear)
        Me.Panel1.Controls.Add(Me.lblPreYear)
        Me.Panel1.Controls.Add(Me.lblNow)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 40)
        Me.Panel1.TabIndex = 3
        '
        'lbl_curr
        '
        Me.lbl_curr.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lbl_curr.BackColor = System.Drawing.Color.Transparent
        Me.lbl_curr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_curr.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_curr.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl_curr.Location = New System.Drawing.Point(440, 8)
        Me.lbl_curr.Name = "lbl_curr"
        Me.lbl_curr.Size = New System.Drawing.Size(80, 24)
        Me.lbl_curr.TabIndex = 21
        Me.lbl_curr.Text = "현재월"
        Me.lbl_curr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNextMonth
        '
        Me.lblNextMonth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNextMonth.BackColor = System.Drawing.Color.Transparent
        Me.lblNextMonth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNextMonth.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblNextMonth.ForeColor = System.Drawing.Color.Gray
        Me.lblNextMonth.Location = New System.Drawing.Point(664, 8)
        Me.lblNextMonth.Name = "lblNextMonth"
        Me.lblNextMonth.Size = New System.Drawing.Size(56, 24)
        Me.lblNextMonth.TabIndex = 20
        Me.lblNextMonth.Text = "1월▷"
        Me.lblNextMonth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPreMonth
        '
        Me.lblPreMonth.BackColor = System.Drawing.Color.Transparent
        Me.lblPreMonth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPreMonth.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblPreMonth.ForeColor = System.Drawing.Color.Gray
        Me.lblPreMonth.Location = New System.Drawing.Point(80, 8)
        Me.lblPreMonth.Name = "lblPreMonth"
        Me.lblPreMonth.Size = New System.Drawing.Size(56, 24)
        Me.lblPreMonth.TabIndex = 20
        Me.lblPreMonth.Text = "◁11월"
        Me.lblPreMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNextYear
        '
        Me.lblNextYear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNextYear.BackColor = System.Drawing.Color.Transparent
        Me.lblNextYear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNextYear.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblNextYear.ForeColor = System.Drawing.Color.Gray
        Me.lblNextYear.Location = New System.Drawing.Point(720, 8)
        Me.lblNextYear.Name = "lblNextYear"
        Me.lblNextYear.Size = New System.Drawing.Size(72, 24)
        Me.lblNextYear.TabIndex = 20
        Me.lblNextYear.Text = "2014년▶"
        Me.lblNextYear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNextYear.Visible = False
        '
        'lblPreYear
        '
        Me.lblPreYear.BackColor = System.Drawing.Color.Transparent
        Me.lblPreYear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPreYear.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblPreYear.ForeColor = System.Drawing.Color.Gray
        Me.lblPreYear.Location = New System.Drawing.Point(8, 8)
        Me.lblPreYear.Name = "lblPreYear"
        Me.lblPreYear.Size = New System.Drawing.Size(72, 24)
        Me.lblPreYear.TabIndex = 20
        Me.lblPreYear.Text = "◀2012년"
        Me.lblPreYear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPreYear.Visible = False
        '
        'lblNow
        '
        Me.lblNow.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblNow.BackColor = System.Drawing.Color.Transparent
        Me.lblNow.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblNow.Location = New System.Drawing.Point(304, 8)
        Me.lblNow.Name = "lblNow"
        Me.lblNow.Size = New System.Drawing.Size(120, 24)
        Me.lblNow.TabIndex = 20
        Me.lblNow.Text = "2013년 12월"
        Me.lblNow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PriviNixCalendar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlCalendarContents)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "PriviNixCalendar"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlCalendarContents As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblNextMonth As System.Windows.Forms.Label
    Friend WithEvents lblPreMonth As System.Windows.Forms.Label
    Friend WithEvents lblNextYear As System.Windows.Forms.Label
    Friend WithEvents lblPreYear As System.Windows.Forms.Label
    Friend WithEvents lblNow As System.Windows.Forms.Label
    Friend WithEvents lbl_curr As System.Windows.Forms.Label

End Class
