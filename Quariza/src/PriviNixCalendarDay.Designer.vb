<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriviNixCalendarDay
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
        Me.lblHoliday = New System.Windows.Forms.Label()
        Me.pnlItems = New System.Windows.Forms.Panel()
        Me.lblDays = New System.Windows.Forms.Label()
        Me.pnlDayInfo = New System.Windows.Forms.Panel()
        Me.pnlDayInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblHoliday
        '
        Me.lblHoliday.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHoliday.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblHoliday.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblHoliday.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblHoliday.Location = New System.Drawing.Point(0, 0)
        Me.lblHoliday.Name = "lblHoliday"
        Me.lblHoliday.Size = New System.Drawing.Size(160, 16)
        Me.lblHoliday.TabIndex = 0
        Me.lblHoliday.Text = "공휴일"
        Me.lblHoliday.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlItems
        '
        Me.pnlItems.AutoScroll = True
        Me.pnlItems.BackColor = System.Drawing.Color.White
        Me.pnlItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlItems.ForeColor = System.Drawing.Color.Black
        Me.pnlItems.Location = New System.Drawing.Point(0, 17)
        Me.pnlItems.Name = "pnlItems"
        Me.pnlItems.Size = New System.Drawing.Size(160, 143)
        Me.pnlItems.TabIndex = 4
        '
        'lblDays
        '
        Me.lblDays.AutoSize = True
        Me.lblDays.BackColor = System.Drawing.Color.Transparent
        Me.lblDays.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDays.Font = New System.Drawing.Font("굴림", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblDays.ForeColor = System.Drawing.Color.Black
        Me.lblDays.Location = New System.Drawing.Point(1, 2)
        Me.lblDays.Name = "lblDays"
        Me.lblDays.Size = New System.Drawing.Size(25, 15)
        Me.lblDays.TabIndex = 1
        Me.lblDays.Text = "15"
        '
        'pnlDayInfo
        '
        Me.pnlDayInfo.BackColor = System.Drawing.Color.Transparent
        Me.pnlDayInfo.Controls.Add(Me.lblDays)
        Me.pnlDayInfo.Controls.Add(Me.lblHoliday)
        Me.pnlDayInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDayInfo.Location = New System.Drawing.Point(0, 0)
        Me.pnlDayInfo.Name = "pnlDayInfo"
        Me.pnlDayInfo.Size = New System.Drawing.Size(160, 17)
        Me.pnlDayInfo.TabIndex = 5
        '
        'PriviNixCalendarDay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnlItems)
        Me.Controls.Add(Me.pnlDayInfo)
        Me.Name = "PriviNixCalendarDay"
        Me.Size = New System.Drawing.Size(160, 160)
        Me.pnlDayInfo.ResumeLayout(False)
        Me.pnlDayInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblHoliday As System.Windows.Forms.Label
    Friend WithEvents pnlItems As System.Windows.Forms.Panel
    Friend WithEvents lblDays As System.Windows.Forms.Label
    Friend WithEvents pnlDayInfo As System.Windows.Forms.Panel

End Class
