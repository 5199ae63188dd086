<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSmsDetail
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
    '코드 편집기에서는 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.VistaFlatPanel1 = New Quariza.VistaFlatPanel()
        Me.txtResultDate = New System.Windows.Forms.Label()
        Me.txtSendDate = New System.Windows.Forms.Label()
        Me.txtResultDesc = New System.Windows.Forms.Label()
        Me.txtResult = New System.Windows.Forms.Label()
        Me.txtSender = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.Label()
        Me.txtSendDiv = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.VistaFlatPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Enabled = False
        Me.btnOk.Location = New System.Drawing.Point(360, 416)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(456, 416)
        Me.btnCancel.TabIndex = 2
        '
        'VistaFlatPanel1
        '
        Me.VistaFlatPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.VistaFlatPanel1.Controls.Add(Me.txtResultDate)
        Me.VistaFlatPanel1.Controls.Add(Me.txtSendDate)
        Me.VistaFlatPanel1.Controls.Add(Me.txtResultDesc)
        Me.VistaFlatPanel1.Controls.Add(Me.txtResult)
        Me.VistaFlatPanel1.Controls.Add(Me.txtSender)
        Me.VistaFlatPanel1.Controls.Add(Me.txtPhone)
        Me.VistaFlatPanel1.Controls.Add(Me.txtSendDiv)
        Me.VistaFlatPanel1.Controls.Add(Me.Label16)
        Me.VistaFlatPanel1.Controls.Add(Me.Label15)
        Me.VistaFlatPanel1.Controls.Add(Me.Label14)
        Me.VistaFlatPanel1.Controls.Add(Me.Label13)
        Me.VistaFlatPanel1.Controls.Add(Me.txtMessage)
        Me.VistaFlatPanel1.Controls.Add(Me.Label12)
        Me.VistaFlatPanel1.Controls.Add(Me.Label11)
        Me.VistaFlatPanel1.Controls.Add(Me.Label10)
        Me.VistaFlatPanel1.Controls.Add(Me.Label9)
        Me.VistaFlatPanel1.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.VistaFlatPanel1.fnSetText = "문자 전송 상세 내역"
        Me.VistaFlatPanel1.fnTitleVisibleTF = True
        Me.VistaFlatPanel1.Location = New System.Drawing.Point(8, 8)
        Me.VistaFlatPanel1.Name = "VistaFlatPanel1"
        Me.VistaFlatPanel1.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.VistaFlatPanel1.Size = New System.Drawing.Size(536, 400)
        Me.VistaFlatPanel1.TabIndex = 0
        '
        'txtResultDate
        '
        Me.txtResultDate.BackColor = System.Drawing.Color.Transparent
        Me.txtResultDate.ForeColor = System.Drawing.Color.Black
        Me.txtResultDate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtResultDate.Location = New System.Drawing.Point(112, 360)
        Me.txtResultDate.Name = "txtResultDate"
        Me.txtResultDate.Size = New System.Drawing.Size(192, 23)
        Me.txtResultDate.TabIndex = 15
        Me.txtResultDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSendDate
        '
        Me.txtSendDate.BackColor = System.Drawing.Color.Transparent
        Me.txtSendDate.ForeColor = System.Drawing.Color.Black
        Me.txtSendDate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtSendDate.Location = New System.Drawing.Point(112, 328)
        Me.txtSendDate.Name = "txtSendDate"
        Me.txtSendDate.Size = New System.Drawing.Size(192, 23)
        Me.txtSendDate.TabIndex = 13
        Me.txtSendDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtResultDesc
        '
        Me.txtResultDesc.BackColor = System.Drawing.Color.Transparent
        Me.txtResultDesc.ForeColor = System.Drawing.Color.Black
        Me.txtResultDesc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtResultDesc.Location = New System.Drawing.Point(112, 296)
        Me.txtResultDesc.Name = "txtResultDesc"
        Me.txtResultDesc.Size = New System.Drawing.Size(368, 23)
        Me.txtResultDesc.TabIndex = 11
        Me.txtResultDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtResult
        '
        Me.txtResult.BackColor = System.Drawing.Color.Transparent
        Me.txtResult.ForeColor = System.Drawing.Color.Black
        Me.txtResult.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtResult.Location = New System.Drawing.Point(112, 264)
        Me.txtResult.Name = "txtResult"
        Me.txtResult.Size = New System.Drawing.Size(152, 23)
        Me.txtResult.TabIndex = 9
        Me.txtResult.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSender
        '
        Me.txtSender.BackColor = System.Drawing.Color.Transparent
        Me.txtSender.ForeColor = System.Drawing.Color.Black
        Me.txtSender.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtSender.Location = New System.Drawing.Point(112, 96)
        Me.txtSender.Name = "txtSender"
        Me.txtSender.Size = New System.Drawing.Size(152, 23)
        Me.txtSender.TabIndex = 5
        Me.txtSender.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPhone
        '
        Me.txtPhone.BackColor = System.Drawing.Color.Transparent
        Me.txtPhone.ForeColor = System.Drawing.Color.Black
        Me.txtPhone.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtPhone.Location = New System.Drawing.Point(112, 64)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(152, 23)
        Me.txtPhone.TabIndex = 3
        Me.txtPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSendDiv
        '
        Me.txtSendDiv.BackColor = System.Drawing.Color.Transparent
        Me.txtSendDiv.ForeColor = System.Drawing.Color.Black
        Me.txtSendDiv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtSendDiv.Location = New System.Drawing.Point(112, 32)
        Me.txtSendDiv.Name = "txtSendDiv"
        Me.txtSendDiv.Size = New System.Drawing.Size(152, 23)
        Me.txtSendDiv.TabIndex = 1
        Me.txtSendDiv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(8, 360)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 21)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "응답 시간"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(8, 328)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(96, 21)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "요청 시간"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(8, 296)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(96, 21)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "결과 설명"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(8, 264)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 21)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "전송 결과"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMessage
        '
        Me.txtMessage.AcceptsReturn = True
        Me.txtMessage.BackColor = System.Drawing.SystemColors.Info
        Me.txtMessage.Location = New System.Drawing.Point(112, 128)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ReadOnly = True
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessage.Size = New System.Drawing.Size(408, 128)
        Me.txtMessage.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(8, 128)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 21)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "메시지"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(8, 96)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 21)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "보내는 사람"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(8, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 21)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "받는 사람"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(8, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 21)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "구분"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmSmsDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(552, 448)
        Me.Controls.Add(Me.VistaFlatPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSmsDetail"
        Me.Text = "문자 전송 내역"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.VistaFlatPanel1, 0)
        Me.VistaFlatPanel1.ResumeLayout(False)
        Me.VistaFlatPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VistaFlatPanel1 As VistaFlatPanel
    Friend WithEvents txtResultDate As Label
    Friend WithEvents txtSendDate As Label
    Friend WithEvents txtResultDesc As Label
    Friend WithEvents txtResult As Label
    Friend WithEvents txtSender As Label
    Friend WithEvents txtPhone As Label
    Friend WithEvents txtSendDiv As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents txtMessage As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
End Class
