<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZalsanixBankView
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZalsanixBankView))
        Me.VistaFlatPanel1 = New Quariza.VistaFlatPanel()
        Me.btnCopyNumber = New Quariza.PriviNixButtonTop()
        Me.txtPayPrice = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPayName = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ClDottedLine1 = New Quariza.clDottedLine()
        Me.txtBankName = New System.Windows.Forms.Label()
        Me.txtBankNumber = New System.Windows.Forms.Label()
        Me.txtBankTitle = New System.Windows.Forms.Label()
        Me.VistaFlatPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(304, 280)
        Me.btnOk.Size = New System.Drawing.Size(144, 24)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "국민은행 바로가기"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(456, 280)
        Me.btnCancel.TabIndex = 2
        '
        'VistaFlatPanel1
        '
        Me.VistaFlatPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.VistaFlatPanel1.Controls.Add(Me.btnCopyNumber)
        Me.VistaFlatPanel1.Controls.Add(Me.txtPayPrice)
        Me.VistaFlatPanel1.Controls.Add(Me.Label2)
        Me.VistaFlatPanel1.Controls.Add(Me.txtPayName)
        Me.VistaFlatPanel1.Controls.Add(Me.Label7)
        Me.VistaFlatPanel1.Controls.Add(Me.ClDottedLine1)
        Me.VistaFlatPanel1.Controls.Add(Me.txtBankName)
        Me.VistaFlatPanel1.Controls.Add(Me.txtBankNumber)
        Me.VistaFlatPanel1.Controls.Add(Me.txtBankTitle)
        Me.VistaFlatPanel1.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.VistaFlatPanel1.fnSetText = "아래의 계좌로 입금하여 주시면 별도로 연락을 하지않으셔도 바로 입금 처리가 됩니다."
        Me.VistaFlatPanel1.fnTitleVisibleTF = True
        Me.VistaFlatPanel1.Location = New System.Drawing.Point(8, 8)
        Me.VistaFlatPanel1.Name = "VistaFlatPanel1"
        Me.VistaFlatPanel1.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.VistaFlatPanel1.Size = New System.Drawing.Size(536, 264)
        Me.VistaFlatPanel1.TabIndex = 0
        '
        'btnCopyNumber
        '
        Me.btnCopyNumber.fnSoftButton = False
        Me.btnCopyNumber.Location = New System.Drawing.Point(384, 128)
        Me.btnCopyNumber.Name = "btnCopyNumber"
        Me.btnCopyNumber.SetImageXGap = 0
        Me.btnCopyNumber.SetImageYGap = 0
        Me.btnCopyNumber.SetXGap = 0
        Me.btnCopyNumber.SetYGap = 0
        Me.btnCopyNumber.Size = New System.Drawing.Size(128, 24)
        Me.btnCopyNumber.TabIndex = 3
        Me.btnCopyNumber.Text = "계좌번호 복사하기"
        Me.btnCopyNumber.UseVisualStyleBackColor = True
        '
        'txtPayPrice
        '
        Me.txtPayPrice.BackColor = System.Drawing.Color.Transparent
        Me.txtPayPrice.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtPayPrice.ForeColor = System.Drawing.Color.Black
        Me.txtPayPrice.Location = New System.Drawing.Point(104, 224)
        Me.txtPayPrice.Name = "txtPayPrice"
        Me.txtPayPrice.Size = New System.Drawing.Size(160, 23)
        Me.txtPayPrice.TabIndex = 8
        Me.txtPayPrice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 224)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "입금 금액"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPayName
        '
        Me.txtPayName.BackColor = System.Drawing.Color.Transparent
        Me.txtPayName.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtPayName.ForeColor = System.Drawing.Color.Black
        Me.txtPayName.Location = New System.Drawing.Point(104, 192)
        Me.txtPayName.Name = "txtPayName"
        Me.txtPayName.Size = New System.Drawing.Size(160, 23)
        Me.txtPayName.TabIndex = 6
        Me.txtPayName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(8, 192)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 23)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "입금자 성함"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ClDottedLine1
        '
        Me.ClDottedLine1.BackColor = System.Drawing.Color.Transparent
        Me.ClDottedLine1.BackgroundImage = CType(resources.GetObject("ClDottedLine1.BackgroundImage"), System.Drawing.Image)
        Me.ClDottedLine1.Location = New System.Drawing.Point(8, 168)
        Me.ClDottedLine1.Name = "ClDottedLine1"
        Me.ClDottedLine1.Size = New System.Drawing.Size(512, 9)
        Me.ClDottedLine1.TabIndex = 4
        Me.ClDottedLine1.TabStop = False
        '
        'txtBankName
        '
        Me.txtBankName.BackColor = System.Drawing.Color.Transparent
        Me.txtBankName.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtBankName.ForeColor = System.Drawing.Color.Black
        Me.txtBankName.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtBankName.Location = New System.Drawing.Point(408, 48)
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.Size = New System.Drawing.Size(104, 72)
        Me.txtBankName.TabIndex = 2
        Me.txtBankName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBankNumber
        '
        Me.txtBankNumber.BackColor = System.Drawing.Color.Transparent
        Me.txtBankNumber.Font = New System.Drawing.Font("굴림", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtBankNumber.ForeColor = System.Drawing.Color.Black
        Me.txtBankNumber.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtBankNumber.Location = New System.Drawing.Point(136, 48)
        Me.txtBankNumber.Name = "txtBankNumber"
        Me.txtBankNumber.Size = New System.Drawing.Size(264, 72)
        Me.txtBankNumber.TabIndex = 1
        Me.txtBankNumber.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBankTitle
        '
        Me.txtBankTitle.BackColor = System.Drawing.Color.Transparent
        Me.txtBankTitle.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtBankTitle.ForeColor = System.Drawing.Color.Black
        Me.txtBankTitle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtBankTitle.Location = New System.Drawing.Point(24, 48)
        Me.txtBankTitle.Name = "txtBankTitle"
        Me.txtBankTitle.Size = New System.Drawing.Size(104, 72)
        Me.txtBankTitle.TabIndex = 0
        Me.txtBankTitle.Text = "국민"
        Me.txtBankTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmZalsanixBankView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(552, 312)
        Me.Controls.Add(Me.VistaFlatPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmZalsanixBankView"
        Me.Text = "계좌 안내"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.VistaFlatPanel1, 0)
        Me.VistaFlatPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VistaFlatPanel1 As Quariza.VistaFlatPanel
    Friend WithEvents ClDottedLine1 As Quariza.clDottedLine
    Friend WithEvents txtBankName As System.Windows.Forms.Label
    Friend WithEvents txtBankNumber As System.Windows.Forms.Label
    Friend WithEvents txtBankTitle As System.Windows.Forms.Label
    Friend WithEvents btnCopyNumber As Quariza.PriviNixButtonTop
    Friend WithEvents txtPayPrice As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPayName As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label

End Class
