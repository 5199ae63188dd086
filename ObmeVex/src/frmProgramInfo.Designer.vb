<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgramInfo
    Inherits ObmeVex.frm1ShowDialogParent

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProgramInfo))
        Me.lblProgramName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnWelderoHomepage = New Quariza.PriviNixButtonTop()
        Me.btnClose = New Quariza.PriviNixButtonTop()
        Me.btnHomepage = New Quariza.PriviNixButtonTop()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(504, 408)
        Me.btnCancel.Visible = False
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(408, 408)
        Me.btnOK.Visible = False
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'lblProgramName
        '
        Me.lblProgramName.BackColor = System.Drawing.Color.Transparent
        Me.lblProgramName.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblProgramName.ForeColor = System.Drawing.Color.Gray
        Me.lblProgramName.Location = New System.Drawing.Point(16, 264)
        Me.lblProgramName.Name = "lblProgramName"
        Me.lblProgramName.Size = New System.Drawing.Size(144, 21)
        Me.lblProgramName.TabIndex = 8
        Me.lblProgramName.Text = "두탑Order"
        Me.lblProgramName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(16, 288)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(568, 21)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "두탑ERP와 연동된 웹 발주 프로그램입니다."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnWelderoHomepage
        '
        Me.btnWelderoHomepage.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.btnWelderoHomepage.fnSoftButton = True
        Me.btnWelderoHomepage.Location = New System.Drawing.Point(128, 360)
        Me.btnWelderoHomepage.Name = "btnWelderoHomepage"
        Me.btnWelderoHomepage.SetImageXGap = 0
        Me.btnWelderoHomepage.SetImageYGap = 0
        Me.btnWelderoHomepage.SetXGap = 0
        Me.btnWelderoHomepage.SetYGap = 0
        Me.btnWelderoHomepage.Size = New System.Drawing.Size(104, 23)
        Me.btnWelderoHomepage.TabIndex = 15
        Me.btnWelderoHomepage.Text = "tallatra 홈페이지"
        Me.btnWelderoHomepage.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.btnClose.fnSoftButton = True
        Me.btnClose.Location = New System.Drawing.Point(240, 360)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.SetImageXGap = 0
        Me.btnClose.SetImageYGap = 0
        Me.btnClose.SetXGap = 0
        Me.btnClose.SetYGap = 0
        Me.btnClose.Size = New System.Drawing.Size(104, 23)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Text = "창 닫기"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnHomepage
        '
        Me.btnHomepage.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.btnHomepage.fnSoftButton = True
        Me.btnHomepage.Location = New System.Drawing.Point(16, 360)
        Me.btnHomepage.Name = "btnHomepage"
        Me.btnHomepage.SetImageXGap = 0
        Me.btnHomepage.SetImageYGap = 0
        Me.btnHomepage.SetXGap = 0
        Me.btnHomepage.SetYGap = 0
        Me.btnHomepage.Size = New System.Drawing.Size(104, 23)
        Me.btnHomepage.TabIndex = 13
        Me.btnHomepage.Text = "회사 홈페이지"
        Me.btnHomepage.UseVisualStyleBackColor = False
        '
        'frmProgramInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.btnWelderoHomepage)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnHomepage)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblProgramName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmProgramInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "프로그램 정보"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.lblProgramName, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.btnHomepage, 0)
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        Me.Controls.SetChildIndex(Me.btnWelderoHomepage, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblProgramName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnWelderoHomepage As Quariza.PriviNixButtonTop
    Friend WithEvents btnClose As Quariza.PriviNixButtonTop
    Friend WithEvents btnHomepage As Quariza.PriviNixButtonTop
End Class
